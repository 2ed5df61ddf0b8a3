''' <summary>
''' Shows one title of the acquisition lists in the screens' detail panel: the view control there
''' (UcBook, UcMap or UcComputerFile, by material type) gets the title's fields, and the budget
''' boxes get its budget unit. Columns may carry the suggestion's "sg" prefix (lib_acqsuggestion)
''' or none (lib_acqbib and lib_acqitem).
''' </summary>
Module ResourceDetail

    Public Function Cell(ByVal row As DataRow, ByVal ParamArray names() As String) As String
        For Each n As String In names
            If row.Table.Columns.Contains(n) AndAlso Not IsDBNull(row(n)) Then Return row(n).ToString
        Next
        Return ""
    End Function

    Private Function Money(ByVal value As String) As String
        If value = "" Then Return ""
        Return CDbl(value).ToString("#,##0.00")
    End Function

    Public Sub ShowResource(ByVal pnlDetail As Panel, ByVal row As DataRow)
        Dim publisher As String = Cell(row, "PUBLISHERID", "SGPUBLISHER")
        If publisher = "" Then publisher = "9999"
        For Each ctl As Control In pnlDetail.Controls
            If TypeOf ctl Is UcBook Then
                With DirectCast(ctl, UcBook)
                    .txtBookTitle.Text = Cell(row, "TITLE", "SGTITLE") : .txtAuthor.Text = Cell(row, "AUTHOR", "SGAUTHOR")
                    .txtISBN.Text = Cell(row, "ISBN", "SGISBN") : .txtEdition.Text = Cell(row, "EDITION", "SGEDITION")
                    .txtUnit.Text = Cell(row, "UNIT") : .txtYear.Text = Cell(row, "YEAR", "SGYEAR")
                    SelectValue(.cmbPublisher, publisher) : SelectValue(.cmbLanguage, Cell(row, "LANGCODE"))
                    SelectValue(.cmbPriority, Cell(row, "PRIOID")) : .txtQuantity.Text = Cell(row, "QUANTITY", "SGQUANTITY")
                    .txtReason.Text = Cell(row, "REASON", "SGREASON") : .txtNote.Text = Cell(row, "NOTE")
                    .txtPrice.Text = Money(Cell(row, "PRICE", "SGPRICE")) : .txtNetprice.Text = Money(Cell(row, "NETPRICE", "SGNETPRICE"))
                End With
            ElseIf TypeOf ctl Is UcMap Then
                With DirectCast(ctl, UcMap)
                    .txtBookTitle.Text = Cell(row, "TITLE", "SGTITLE") : .txtAuthor.Text = Cell(row, "AUTHOR", "SGAUTHOR")
                    .txtISBN.Text = Cell(row, "ISBN", "SGISBN") : .txtEdition.Text = Cell(row, "EDITION", "SGEDITION")
                    .txtUnit.Text = Cell(row, "UNIT") : .txtYear.Text = Cell(row, "YEAR", "SGYEAR")
                    SelectValue(.cmbPublisher, publisher) : SelectValue(.cmbLanguage, Cell(row, "LANGCODE"))
                    SelectValue(.cmbPriority, Cell(row, "PRIOID")) : .txtQuantity.Text = Cell(row, "QUANTITY", "SGQUANTITY")
                    .txtReason.Text = Cell(row, "REASON", "SGREASON")
                    .txtPrice.Text = Money(Cell(row, "PRICE", "SGPRICE")) : .txtNetprice.Text = Money(Cell(row, "NETPRICE", "SGNETPRICE"))
                    .txtSystem.Text = Cell(row, "SYSTEMREQUIRE") : SelectValue(.cmbType, Cell(row, "MEDIATYPE"))
                End With
            ElseIf TypeOf ctl Is UcComputerFile Then
                With DirectCast(ctl, UcComputerFile)
                    .txtBookTitle.Text = Cell(row, "TITLE", "SGTITLE") : .txtAuthor.Text = Cell(row, "AUTHOR", "SGAUTHOR")
                    .txtISBN.Text = Cell(row, "ISBN", "SGISBN") : .txtEdition.Text = Cell(row, "EDITION", "SGEDITION")
                    .txtUnit.Text = Cell(row, "UNIT") : .txtYear.Text = Cell(row, "YEAR", "SGYEAR")
                    SelectValue(.cmbPublisher, publisher) : SelectValue(.cmbLanguage, Cell(row, "LANGCODE"))
                    SelectValue(.cmbPriority, Cell(row, "PRIOID")) : .txtQuantity.Text = Cell(row, "QUANTITY", "SGQUANTITY")
                    .txtReason.Text = Cell(row, "REASON", "SGREASON")
                    .txtPrice.Text = Money(Cell(row, "PRICE", "SGPRICE")) : .txtNetprice.Text = Money(Cell(row, "NETPRICE", "SGNETPRICE"))
                    .txtSystem.Text = Cell(row, "SYSTEMREQUIRE") : SelectValue(.cmbType, Cell(row, "MEDIATYPE"))
                End With
            End If
        Next
    End Sub

    ''' <summary>
    ''' The budget unit's name, code, amount and balances; all blank when the title has no unit.
    ''' </summary>
    Public Sub ShowBudget(ByVal row As DataRow, ByVal txtBName As TextBox, ByVal txtBCode As TextBox, ByVal txtBAmount As TextBox, ByVal txtBBalance As TextBox, ByVal txtBBalanceTemp As TextBox)
        Dim hasUnit As Boolean = Cell(row, "UPID") <> ""
        txtBName.Text = If(hasUnit, Cell(row, "UNITNAME"), "")
        txtBCode.Text = If(hasUnit, Cell(row, "UNITCODE"), "")
        txtBAmount.Text = If(hasUnit, Money(If(Cell(row, "AMOUNT") = "", "0", Cell(row, "AMOUNT"))), "")
        txtBBalance.Text = If(hasUnit, Money(If(Cell(row, "BALANCE") = "", "0", Cell(row, "BALANCE"))), "")
        txtBBalanceTemp.Text = If(hasUnit, Money(If(Cell(row, "BALANCETEMP") = "", "0", Cell(row, "BALANCETEMP"))), "")
    End Sub
End Module
