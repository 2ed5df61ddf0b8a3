' Lists the titles awaiting price comparison in one grid and, for the selected title, each
' vendor's quotation in a second grid, then writes the chosen vendor split back to lib_acqitem and
' lib_acqresponse. Load_CompareResource fills the title grid from ResourceDT and forces a detail
' load. dgvCompareResource_SelectionChanged copies the title's needed quantity into rQTY and its
' acqbibid into _ACQBIBID, then calls Load_QuotationDetail, which spreads rQTY across the vendors
' in query order. Clicking a title leaves it as the only ticked row. Saving reloads the detail for
' each ticked title, checks the per-vendor quantities and issues the updates, and a successful
' save or an OK from the edit dialog reloads both grids.
Imports BelsaVik

<System.ComponentModel.ToolboxItem(False)> _
Public Class UcCompare
    ''' <summary>
    ''' Every error box in this control starts with a code of the form
    ''' "06.&lt;formID&gt;.&lt;step&gt;.1", where the step is 1 for the title load, 2 for the detail
    ''' load and 3 for the save.
    ''' </summary>
    Private formID As Integer = GlobalVar._UcCompare
    Private objQuotation As New Quotation
    Private objClass As New AcqClass
    Private objResource As New Resource
    Private objBudget As New Budget
    Private strSQL As String = ""

    Dim _ACQITEMID As String = ""
    ''' <summary>
    ''' Holds the acqbibid of the current title row. SelectionChanged sets it and
    ''' Load_QuotationDetail reads it.
    ''' </summary>
    Dim _ACQBIBID As String = ""
    ''' <summary>
    ''' Rebuilt from scratch by Select_ACQBIBIDList on every save, so ticks from an earlier save
    ''' attempt do not linger.
    ''' </summary>
    Dim BIBIDList As New ArrayList
    Dim ItemIDList As String = ""
    ''' <summary>
    ''' Keeps the last title query so the save can find a title's data row by acqbibid without
    ''' running the query again.
    ''' </summary>
    Dim ResourceDT As New DataTable
    ''' <summary>
    ''' Quantity still to hand out while Load_QuotationDetail walks the vendors. The loop consumes
    ''' it down to zero, so it must be reloaded from ColQTY before each detail load;
    ''' SelectionChanged does this.
    ''' </summary>
    Dim rQTY As Integer = 0

    ''' <summary>
    ''' Refresh runs after InitializeComponent because it fills the grids, which only exist once the
    ''' designer code has run.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Refresh()
    End Sub

    ''' <summary>
    ''' Overridden so that refreshing the control reloads both grids from the database.
    ''' MyBase.Refresh is not called here.
    ''' </summary>
    Public Overrides Sub Refresh()
        Load_CompareResource()
    End Sub

    Private Sub Load_CompareResource()

        Try

            ResourceDT = objQuotation.QueryCompareCount("")
            ' A missing or empty result clears both grids, so no vendor rows stay behind for a
            ' title that is no longer listed.
            If ResourceDT Is Nothing OrElse ResourceDT.Rows.Count = 0 Then
                dgvCompareResource.Rows.Clear()
                dgvCompareResourceDetail.Rows.Clear()
            Else
                '6-21-1 โหลดรายการ Response เปรียบเทียบราคา
                dgvCompareResource.Rows.Clear()
                With ResourceDT
                    Dim I As Integer
                    For I = 0 To .Rows.Count - 1
                        ' The values must follow the grid's column order, ending with acqbibid.
                        ' The leading False is stored as the text "False", so every reloaded row
                        ' starts unticked. Row numbers are 1-based.
                        dgvCompareResource.Rows.Add(New String() {False, (I + 1).ToString, .Rows(I).Item("prioname").ToString, .Rows(I).Item("LISTS").ToString,
                                                        .Rows(I).Item("isbn").ToString, objClass.ConvertShortDate(.Rows(I).Item("qtenddate").ToString),
                                                        .Rows(I).Item("qty").ToString,
                                                        .Rows(I).Item("quantity").ToString, .Rows(I).Item("vdqty").ToString,
                                                        .Rows(I).Item("acqbibid").ToString})
                    Next
                End With
                ' Mono raises no SelectionChanged for the first row added, so its vendors are loaded here.
                dgvCompareResource_SelectionChanged(Nothing, EventArgs.Empty)
            End If

        Catch ex As Exception
            ' The box shows, for example, "06.<formID>.1.1", then a line break and the exception
            ' text.
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 1, 1) + vbCrLf + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

    End Sub

    Private Sub Load_QuotationDetail()
        Try
            Dim ResponseDT As New DataTable
            ' Loads the vendor responses for the title whose acqbibid SelectionChanged stored in
            ' _ACQBIBID.
            ResponseDT = objQuotation.QueryCompareDetail(_ACQBIBID, "")
            If ResponseDT Is Nothing OrElse ResponseDT.Rows.Count = 0 Then
                dgvCompareResourceDetail.Rows.Clear()
            Else
                '6-21-2 โหลดรายการ Response เปรียบเทียบราคา ตัวแทนเสนอราคา
                dgvCompareResourceDetail.Rows.Clear()
                With ResponseDT
                    Dim I As Integer
                    ' Greedy split: each vendor in query order gets the lesser of its quoted
                    ' quantity and what is left of rQTY. Example: rQTY=5 and quantities 3, 4, 2
                    ' give 3 (2 left), then 2 (0 left), then 0.
                    For I = 0 To .Rows.Count - 1

                        ' With an exact match the vendor takes all that is left and rQTY drops to
                        ' 0, so later vendors get 0.
                        If CInt(.Rows(I).Item("quantity").ToString) = rQTY Then
                            .Rows(I).Item("qtyitem") = rQTY
                            rQTY -= CInt(.Rows(I).Item("quantity").ToString)
                        ElseIf rQTY > CInt(.Rows(I).Item("quantity").ToString) Then
                            .Rows(I).Item("qtyitem") = CInt(.Rows(I).Item("quantity").ToString)
                            rQTY -= CInt(.Rows(I).Item("quantity").ToString)
                        ElseIf rQTY < CInt(.Rows(I).Item("quantity").ToString) Then
                            ' Once rQTY is 0, every remaining vendor is assigned 0 and rQTY stays
                            ' 0.
                            If rQTY = 0 Then
                                .Rows(I).Item("qtyitem") = rQTY
                            Else
                                .Rows(I).Item("qtyitem") = rQTY
                                rQTY = 0
                            End If
                        End If
                    Next

                    ' Second pass over the same rows, which now carry the computed qtyitem values.
                    For i = 0 To ResponseDT.Rows.Count - 1
                        ' An empty offer becomes "0" so the CDbl call below can convert it. Price
                        ' and offer are shown as "#,##0.00", so 1234.5 displays as "1,234.50".
                        If .Rows(i).Item("offer").ToString = "" Then
                            .Rows(i).Item("offer") = "0"
                        End If

                        ' The last two values carry acqbibid and qtid, which btnEdit_Click reads
                        ' back through Colacqbibid2 and Colqtid.
                        dgvCompareResourceDetail.Rows.Add((i + 1).ToString, .Rows(i).Item("vdid").ToString,
                                                                .Rows(i).Item("vdname").ToString,
                                                                CDbl(.Rows(i).Item("price").ToString).ToString("#,##0.00"),
                                                                 .Rows(i).Item("discount").ToString,
                                                                CDbl(.Rows(i).Item("offer").ToString).ToString("#,##0.00"),
                                                                  .Rows(i).Item("quantity").ToString,
                                                                  .Rows(i).Item("qtyitem").ToString,
                                                                  .Rows(i).Item("transfertime").ToString,
                                                                  objClass.ConvertShortDate(.Rows(i).Item("priceuntil").ToString),
                                                                  .Rows(i).Item("acqbibid").ToString,
                                                                  .Rows(i).Item("qtid").ToString)

                    Next
                End With
            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 2, 1) + vbCrLf + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

    End Sub

    ''' <summary>
    ''' Collects the acqbibid of every row whose first cell, the check column, is true.
    ''' </summary>
    Private Sub Select_ACQBIBIDList()
        BIBIDList = New ArrayList
        For Each dgvR As DataGridViewRow In dgvCompareResource.Rows
            If CBool(dgvR.Cells(0).Value) Then
                BIBIDList.Add(dgvR.Cells("Colacqbibid").Value.ToString)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Changing the current title resets rQTY to that title's needed quantity and reloads its
    ''' vendors. Any exception, such as there being no current row, is ignored, and the detail grid
    ''' keeps whatever it showed before.
    ''' </summary>
    Private Sub dgvCompareResource_SelectionChanged(sender As Object, e As EventArgs) Handles dgvCompareResource.SelectionChanged

        Try
            rQTY = CInt(dgvCompareResource.CurrentRow.Cells("ColQTY").Value.ToString)
            _ACQBIBID = dgvCompareResource.CurrentRow.Cells("Colacqbibid").Value.ToString
            Load_QuotationDetail()
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Unticks every row and then ticks the current one, so at most one title is ticked after a
    ''' click.
    ''' </summary>
    Private Sub dgvCompareResource_Click(sender As Object, e As EventArgs) Handles dgvCompareResource.Click
        If dgvCompareResource.RowCount > 0 Then
            For I As Integer = 0 To dgvCompareResource.RowCount - 1
                dgvCompareResource.Rows(I).Cells("ColCheck").Value = False
            Next
            ' Every row was just unticked, so this test finds False and the Else branch ticks the
            ' current row.
            If CBool(dgvCompareResource.CurrentRow.Cells("ColCheck").Value) = True Then
                dgvCompareResource.CurrentRow.Cells("ColCheck").Value = False
            Else
                dgvCompareResource.CurrentRow.Cells("ColCheck").Value = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Wired to btnSave despite its name. For each ticked title it validates the vendor quantities
    ''' in the detail grid, asks for confirmation and then updates the title's items.
    ''' </summary>
    Private Sub btnEnd_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        Select_ACQBIBIDList()
        ' With nothing ticked, a message is shown and nothing is saved.
        If BIBIDList.Count = 0 Then
            MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "เลือกรายการทรัพยากรที่ต้องการเปรียบเทียบราคา"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            Exit Sub
        Else
            ItemIDList = ""
            ' Joins the ids with commas; for example, "12" and "15" give "12,15" once Mid drops
            ' the trailing comma.
            For Each s As String In BIBIDList
                ItemIDList &= s.ToString & ","
            Next
            ItemIDList = Mid(ItemIDList, 1, Len(ItemIDList) - 1)
            Dim AcqitemList As New ArrayList
            Dim sum As Integer = 0
            Try
                For Each dgvR As DataGridViewRow In dgvCompareResource.Rows
                    If CBool(dgvR.Cells("ColCheck").Value) = True Then
                        Dim CompareDT As New DataTable
                        AcqitemList = New ArrayList
                        Dim RelistID As String = ""
                        Dim bibid As String = ""
                        Dim vdid As String = ""
                        Dim SumQTY As Integer = 0
                        Dim SumVD As Integer = 0
                        Dim QtyVd As Integer = 0

                        ' Making dgvR the current row reloads the detail grid for this title.
                        If dgvR IsNot dgvCompareResource.CurrentRow Then dgvCompareResource.CurrentCell = dgvR.Cells(0)
                        ' Needed and quoted totals are read from dgvR.
                        SumQTY = CInt(dgvR.Cells("ColQTY").Value.ToString)
                        SumVD = CInt(dgvR.Cells("ColQuoQTY").Value.ToString)
                        QtyVd = 0
                        Dim rowB() As DataRow
                        Dim Str As String
                        ' Builds a DataTable.Select filter such as "acqbibid = 57". The value is
                        ' unquoted, so it is compared as a number.
                        Str = "acqbibid = " + dgvR.Cells("Colacqbibid").Value.ToString + ""
                        rowB = ResourceDT.Select(Str)
                        ' Starts empty for each title. Once an item is marked as selected it holds
                        ' that acqitemid, and later vendors' QueryCompare2ItemnBIB calls receive
                        ' it as their third argument.
                        Dim processid As String = ""
                        Try
                            Dim mydb As New BelsaVik.Database.DbExecute
                            For Each dgvD As DataGridViewRow In dgvCompareResourceDetail.Rows
                                ' An empty quantity cell counts as 0.
                                If dgvD.Cells("Colqtyitem").Value Is Nothing Then dgvD.Cells("Colqtyitem").Value = "0"
                                If Not IsNumeric(dgvD.Cells("Colqtyitem").Value) Then
                                    MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "รายการที่ {0} โปรดระบุจำนวนเป็นตัวเลข", dgvD.Cells("ColDNo").Value.ToString), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                    Exit Sub
                                Else
                                    ' Totals the quantities assigned across all vendor rows so
                                    ' they can be checked against the needed and quoted totals.
                                    sum += CInt(dgvD.Cells("Colqtyitem").Value.ToString)
                                End If
                            Next
                            ' An OK-only box always returns OK, so an over-allocation always stops
                            ' the save. For example, a need of 5 with a total of 6 stops here.
                            If sum > SumQTY Then
                                If MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "จำนวนที่สั่งซื้อทั้งหมดต้องมากกว่า 0 และไม่เกินจำนวนที่ต้องการ ( {0} เล่ม )", (SumQTY)), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation) = DialogResult.OK Then
                                    Exit Sub
                                End If
                            End If
                            ' An under-allocation, such as 3 of 5, is allowed only if the user
                            ' answers Yes.
                            If sum < SumQTY Then
                                If MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "จำนวนที่สั่งซื้อทั้งหมดน้อยกว่าจำนวนที่ต้องการ  vbCrLf ต้องการบันทึกผลการเปรียบเทียบราคาหรือไม่"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                                    Exit Sub
                                End If
                            End If
                            ' The total may not exceed what the vendors quoted in total, read from
                            ' ColQuoQTY.
                            If sum > SumVD Then
                                If MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "จำนวนที่สั่งซื้อมากกว่าจำนวนที่ตัวแทนจำหน่ายเสนอราคา"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation) = DialogResult.OK Then
                                    Exit Sub
                                End If
                            End If
                            ' The default button is No, so pressing Enter does not save.
                            If MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "ยืนยันการบันทึกการเปรียบเทียบราคาหรือไม่"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.Yes Then

                                For Each dgvD As DataGridViewRow In dgvCompareResourceDetail.Rows

                                    vdid = dgvD.Cells("Colvdid").Value.ToString

                                    ' Fetches this title's items that belong to this vendor. Each
                                    ' vendor row is handled on its own with its own assigned
                                    ' quantity.
                                    CompareDT = objQuotation.QueryCompare2ItemnBIB(rowB(0).Item("acqbibid").ToString, vdid, processid)
                                    ' QtyVd is the number of this vendor's items to mark as
                                    ' selected.
                                    QtyVd = CInt(dgvD.Cells("Colqtyitem").Value.ToString)
                                    Dim Nprice As Double = CDbl(dgvD.Cells("Colprice").Value.ToString)
                                    Dim Noffer As Double = CDbl(dgvD.Cells("Coloffer").Value.ToString)
                                    Dim Ndiscount As Double = CDbl(dgvD.Cells("Coldiscount").Value.ToString)
                                    If CompareDT.Rows.Count > 0 Then
                                        AcqitemList = New ArrayList
                                        For J As Integer = 0 To CompareDT.Rows.Count - 1
                                            AcqitemList.Add(CompareDT.Rows(J).Item("acqitemid").ToString)
                                            ' Items with no upid get process 300. Otherwise the
                                            ' budget lookup on upid decides between 300 and 301.
                                            If CompareDT.Rows(J).Item("upid").ToString = "" Then
                                                strSQL = "update lib_acqitem set "
                                                strSQL &= " PROCESSID=300"
                                                strSQL &= " where acqitemid = " & CompareDT.Rows(J).Item("acqitemid").ToString & ""
                                                mydb.Execute(strSQL)
                                            Else
                                                RelistID = objBudget.QueryCurrentBudgetID(CompareDT.Rows(J).Item("upid").ToString)
                                                ' Only a budget result of exactly "1" gives 301; any
                                                ' other text gives 300.
                                                If RelistID <> "1" Then
                                                    strSQL = "update lib_acqitem set "
                                                    strSQL &= " PROCESSID=300"
                                                    strSQL &= " where acqitemid = " & CompareDT.Rows(J).Item("acqitemid").ToString & ""
                                                Else
                                                    strSQL = "update lib_acqitem set "
                                                    strSQL &= " PROCESSID=301"
                                                    strSQL &= " where acqitemid = " & CompareDT.Rows(J).Item("acqitemid").ToString & ""
                                                End If
                                                mydb.Execute(strSQL)
                                            End If
                                        Next
                                        Dim iC As Integer = 0
                                        ' Every item gets the vendor's price, offer (written as
                                        ' netprice), discount, vdid and ITEMSTATUS 13. After that,
                                        ' the first QtyVd items are marked as selected for this
                                        ' vendor, and the rest are set to process 406, which
                                        ' overwrites the 300 or 301 set above.
                                        For Each I As String In AcqitemList
                                            strSQL = "update lib_acqitem set "
                                            strSQL &= " price = " & Nprice
                                            strSQL &= ",netprice=" & Noffer
                                            strSQL &= ",discount=" & Ndiscount
                                            ' CLng turns vdid into a number before it is put into
                                            ' the SQL text, so a non-numeric vdid throws and is
                                            ' reported by the catch below.
                                            strSQL &= ",vdid=" & CLng(vdid).ToString
                                            strSQL &= ",ITEMSTATUS=13"
                                            strSQL &= " where acqitemid = " & I.ToString & ""
                                            mydb.Execute(strSQL)
                                            ' Example: with QtyVd=2 and four items, items 0 and 1
                                            ' get selectflag=1 and items 2 and 3 get 406. With
                                            ' QtyVd=0, all of them get 406.
                                            If iC >= QtyVd Then
                                                strSQL = "update lib_acqitem set "
                                                strSQL &= " PROCESSID=406"
                                                strSQL &= " where acqitemid = " & I.ToString & ""
                                                mydb.Execute(strSQL)
                                            Else
                                                If QtyVd <> 0 Then
                                                    ' Records the last selected acqitemid for the next
                                                    ' vendor's query.
                                                    processid = I.ToString
                                                    strSQL = "update lib_acqresponse set "
                                                    strSQL &= " selectflag=1"
                                                    strSQL &= " where acqitemid = " & I.ToString & ""
                                                    strSQL &= " and vdid=" & CLng(vdid).ToString
                                                    mydb.Execute(strSQL)
                                                End If
                                            End If
                                            iC += 1
                                        Next
                                    End If

                                Next
                                ' Reloading clears both grids, so the saved title disappears from
                                ' the list if the query no longer returns it. The rows it adds are
                                ' unticked, so no other title is left to save.
                                MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "บันทึกข้อมูลเรียบร้อยแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                Load_CompareResource()
                                Exit For
                            End If

                        Catch ex As Exception
                            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 3, 1) + vbCrLf + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        End Try
                    End If
                Next
            Catch ex As Exception
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 3, 1) + vbCrLf + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End Try

        End If
    End Sub

    Private Sub btnEdit_Click(sender As Object, e As EventArgs) Handles btnEdit.Click

        ' With no vendor rows there is nothing to edit.
        If dgvCompareResourceDetail.RowCount = 0 Then Exit Sub

        Dim Supname As String = dgvCompareResourceDetail.CurrentRow.Cells("Colvdname").Value.ToString
        Dim quid As String = dgvCompareResourceDetail.CurrentRow.Cells("Colqtid").Value.ToString
        ' Passes the current vendor's name, quotation id, vdid and acqbibid, together with the
        ' current title's needed quantity.
        Dim FrmSub As New FrmResponseEdit(Supname, quid, dgvCompareResourceDetail.CurrentRow.Cells("Colvdid").Value.ToString, dgvCompareResourceDetail.CurrentRow.Cells("Colacqbibid2").Value.ToString, CInt(dgvCompareResource.CurrentRow.Cells("ColQTY").Value.ToString))

        ' Only an OK result reloads, which clears both grids and rebuilds them from the database.
        If FrmSub.ShowDialog = Windows.Forms.DialogResult.OK Then
            Load_CompareResource()
        End If
        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here.
        FrmSub.Dispose()

    End Sub

End Class
