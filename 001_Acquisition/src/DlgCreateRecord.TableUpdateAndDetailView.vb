' Moves a purchase request between this dialog and the in-memory table dtRecord, in both
' directions. EditUpdateDT copies the values already gathered in _DataTosql, plus the title,
' author and ISBN/ISSN text boxes, into dtRecord. When FlagForm is 1 it appends a new row;
' otherwise it overwrites each row whose ACQRECID matches. GetDetailRecordView works the other
' way: it loads the saved record for ACQRECCODE and fills the controls from it. Two key-press
' handlers limit what can be typed into the price and count boxes. _DataTosql must be filled
' before EditUpdateDT runs, because every non-text-box column is read from it.
Imports BelsaVik
Partial Public Class DlgCreateRecord
    Inherits BelsaVik._inheritForm

    'ตัวแปรส่ง
    Private Function EditUpdateDT() As Boolean
        ' The row is created from the table's schema but stays detached. Only the FlagForm = 1
        ' branch adds it, and only after every column has been set.
        Dim newRow As DataRow = dtRecord.NewRow
        Dim editRow As DataRow = Nothing
        Try
            ' FlagForm 1 appends a row; any other value edits the existing row or rows.
            If Me.FlagForm = 1 Then
                With Me._DataTosql
                    newRow("ACQRECTYPEID") = .ACQRECTYPEID
                    newRow("TYPENAME") = .ACQRECTYPENAME
                    newRow("ACQRECID") = .ACQID
                    newRow("COMPLETEFLAG") = 1D
                    newRow("DUPDATA") = Me._DupField
                    newRow("ACQRECCODE") = .ACQRECCODE
                    newRow("PRIOID") = .PRIOID
                    newRow("PRIORITY") = .PRIONAME
                    newRow("CREATEDATE") = .CREATEDATE
                    newRow("CREATETIME") = .CREATETIME
                    newRow("TITLE") = tbxname.Text
                    newRow("AUTHOR") = tbxauthor.Text
                    newRow("ISBNISSN") = tbxisn.Text
                    newRow("LANGCODE") = .LANGCODE
                    newRow("LANGUAGE") = .LANGCODENAME
                    ' Only Nothing becomes DBNull here. An empty PUBLISHERID is stored as it is,
                    ' unlike in the edit branch.
                    If Not .PUBLISHERID Is Nothing Then
                        newRow("PUBLISHERID") = .PUBLISHERID
                    Else
                        newRow("PUBLISHERID") = DBNull.Value
                    End If
                    newRow("PUBLISHER") = .PUBLISHERIDNAME
                    ' Optional numeric fields follow one rule: an empty string becomes DBNull, and
                    ' anything else goes through CDec. For example, YEAR "2566" is stored as 2566D
                    ' and "" as DBNull. A value like "20a", or a property that is Nothing, throws
                    ' into the Catch, so the function returns False and no row is added.
                    If .YEAR.Length <> 0 Then
                        newRow("YEAR") = CDec(.YEAR)
                    Else
                        newRow("YEAR") = DBNull.Value
                    End If
                    newRow("EDITION") = .EDITION
                    If .UNIT.Length <> 0 Then
                        newRow("UNIT") = CDec(.UNIT)
                    Else
                        newRow("UNIT") = DBNull.Value
                    End If
                    ' COPY has no empty check. An empty string makes CDec throw, so the whole add
                    ' fails with a message box. QUANTITY below behaves the same way.
                    newRow("COPY") = CDec(.Copy)
                    newRow("EXPIREDATE") = .EXPIREDATE
                    If .LOCATIONID.Length <> 0 Then
                        newRow("LOCATIONID") = CDec(.LOCATIONID)
                    Else
                        newRow("LOCATIONID") = DBNull.Value
                    End If

                    newRow("LOCATIONNAME") = .LOCATIONNAME
                    newRow("REASON") = .REASON
                    If .VDID.Length <> 0 Then
                        newRow("VDID") = CDec(.VDID)
                    Else
                        newRow("VDID") = DBNull.Value
                    End If
                    newRow("VENDOR") = .VDIDNAME
                    newRow("COVERPRICE") = .COVERPRICE
                    newRow("NETPRICE") = .NETPRICE
                    newRow("QUANTITY") = CDec(.QUANTITY)
                    If .BUDGETID.Length <> 0 Then
                        newRow("BUDGETID") = CDec(.BUDGETID)
                    Else
                        newRow("BUDGETID") = DBNull.Value
                    End If
                    newRow("BUDGETNAME") = .BUDGETNAME
                    If .UNITID.Length <> 0 Then
                        newRow("UNITID") = CDec(.UNITID)
                    Else
                        newRow("UNITID") = DBNull.Value
                    End If
                    newRow("UNITNAME") = .UNITIDNAME
                    newRow("NOTE") = .NOTE
                    ' CREATEOFFICER is always the logged-in user ID, not a value from _DataTosql.
                    newRow("CREATEOFFICER") = FunctionFormID.P_UserID
                    newRow("USERNAME") = .CREATEOFFICERNAME
                    If .USERID.Length <> 0 Then
                        newRow("USERID") = CDec(.USERID)
                    Else
                        newRow("USERID") = DBNull.Value
                    End If
                    newRow("SUGGESTNAME") = .USERNAME
                    newRow("ORDERNUMBER") = .ORDERNUMBER
                    newRow("ORDEREVDPATH") = .ORDEREVDPATH
                    newRow("INVOICENUMBER") = .INVOICENUMBER
                    newRow("INVOICEEVDPATH") = .INVOICEEVDPATH
                    newRow("ACQRECSOURCEID") = .ACQRECSOURCEID
                    newRow("ACQRECSOURCE") = .ACQRECSOURCEIDNAME
                    ' PROCESSID is the one numeric field that is checked for both Nothing and ""
                    ' before conversion.
                    If Not .PROCESSID Is Nothing AndAlso .PROCESSID <> "" Then newRow("PROCESSID") = CDec(.PROCESSID) Else newRow("PROCESSID") = DBNull.Value
                    newRow("PROCESSNAME") = .PROCESSNAME
                    ' Both duplicate flags are stored as the strings "1" or "0", not as numbers or
                    ' booleans.
                    If Me.DupACQ Then
                        newRow("DupACQFlag") = "1"
                    Else
                        newRow("DupACQFlag") = "0"
                    End If
                    If Me.DupDB Then
                        newRow("DupDBFlag") = "1"
                    Else
                        newRow("DupDBFlag") = "0"
                    End If
                    ' Because the row is added last, a conversion failure anywhere above leaves
                    ' dtRecord unchanged.
                    Me.dtRecord.Rows.Add(newRow)
                End With
                Return True
            Else
                With Me._DataTosql
                    ' Rows are matched by comparing the text form of ACQRECID, and the loop does
                    ' not stop at the first hit, so every matching row is overwritten. If none
                    ' match, the function returns its default False and shows no message.
                    For Each row As DataRow In Me.dtRecord.Rows
                        If row("ACQRECID").ToString = Me.ACQRECID Then
                            ' editRow is remembered so the Catch can roll back a half-written row.
                            editRow = row
                            ' BeginEdit holds the assignments below as proposed values until
                            ' EndEdit, which is what lets CancelEdit restore the old values.
                            row.BeginEdit()
                            row("ACQRECTYPEID") = .ACQRECTYPEID
                            row("TYPENAME") = .ACQRECTYPENAME
                            row("COMPLETEFLAG") = 1D
                            row("DUPDATA") = Me.DupField
                            row("ACQRECCODE") = .ACQRECCODE
                            row("PRIOID") = .PRIOID
                            row("PRIORITY") = .PRIONAME
                            row("CREATEDATE") = .CREATEDATE
                            row("CREATETIME") = .CREATETIME
                            row("TITLE") = tbxname.Text
                            row("AUTHOR") = tbxauthor.Text
                            row("ISBNISSN") = tbxisn.Text
                            row("LANGCODE") = .LANGCODE
                            row("LANGUAGE") = .LANGCODENAME
                            If Not .PUBLISHERID Is Nothing AndAlso .PUBLISHERID.Length <> 0 Then
                                row("PUBLISHERID") = .PUBLISHERID
                            Else
                                row("PUBLISHERID") = DBNull.Value
                            End If
                            row("PUBLISHER") = .PUBLISHERIDNAME
                            If .YEAR.Length <> 0 Then
                                row("YEAR") = CDec(.YEAR)
                            Else
                                row("YEAR") = DBNull.Value
                            End If
                            row("EDITION") = .EDITION
                            If .UNIT.Length <> 0 Then
                                row("UNIT") = CDec(.UNIT)
                            Else
                                row("UNIT") = DBNull.Value
                            End If
                            row("COPY") = CDec(.Copy)
                            row("EXPIREDATE") = .EXPIREDATE
                            If .LOCATIONID.Length <> 0 Then
                                row("LOCATIONID") = CDec(.LOCATIONID)
                            Else
                                row("LOCATIONID") = DBNull.Value
                            End If

                            row("LOCATIONNAME") = .LOCATIONNAME
                            row("REASON") = .REASON
                            If .VDID.Length <> 0 Then
                                row("VDID") = CDec(.VDID)
                            Else
                                row("VDID") = DBNull.Value
                            End If
                            row("VENDOR") = .VDIDNAME
                            row("COVERPRICE") = .COVERPRICE
                            row("NETPRICE") = .NETPRICE
                            row("QUANTITY") = CDec(.QUANTITY)
                            If .BUDGETID.Length <> 0 Then
                                row("BUDGETID") = CDec(.BUDGETID)
                            Else
                                row("BUDGETID") = DBNull.Value
                            End If
                            row("BUDGETNAME") = .BUDGETNAME
                            If .UNITID.Length <> 0 Then
                                row("UNITID") = CDec(.UNITID)
                            Else
                                row("UNITID") = DBNull.Value
                            End If
                            row("UNITNAME") = .UNITIDNAME
                            row("NOTE") = .NOTE
                            ' Editing also replaces CREATEOFFICER with the current user, so the
                            ' row shows whoever last saved it.
                            row("CREATEOFFICER") = FunctionFormID.P_UserID
                            row("USERNAME") = .CREATEOFFICERNAME
                            If .USERID.Length <> 0 Then
                                row("USERID") = CDec(.USERID)
                            Else
                                row("USERID") = DBNull.Value
                            End If
                            row("SUGGESTNAME") = .USERNAME
                            row("ORDERNUMBER") = .ORDERNUMBER
                            row("ORDEREVDPATH") = .ORDEREVDPATH
                            row("INVOICENUMBER") = .INVOICENUMBER
                            row("INVOICEEVDPATH") = .INVOICEEVDPATH
                            row("ACQRECSOURCEID") = .ACQRECSOURCEID
                            row("ACQRECSOURCE") = .ACQRECSOURCEIDNAME
                            If Not .PROCESSID Is Nothing Then
                                If .PROCESSID = "" Then
                                    row("PROCESSID") = DBNull.Value
                                Else
                                    row("PROCESSID") = CDec(.PROCESSID)
                                End If
                            Else
                                row("PROCESSID") = DBNull.Value
                            End If
                            row("PROCESSNAME") = .PROCESSNAME
                            If Me.DupACQ Then
                                row("DupACQFlag") = "1"
                            Else
                                row("DupACQFlag") = "0"
                            End If
                            If Me.DupDB Then
                                row("DupDBFlag") = "1"
                            Else
                                row("DupDBFlag") = "0"
                            End If
                            row.EndEdit()
                            ' Clearing editRow after EndEdit stops a later failure on another
                            ' matching row from cancelling this committed one.
                            editRow = Nothing
                            ' This only sets the return value; the loop keeps checking the
                            ' remaining rows.
                            EditUpdateDT = True
                        End If
                    Next

                End With
            End If
        Catch ex As Exception
            ' Any conversion failure lands here. In the new-row branch nothing has been added yet.
            ' In the edit branch, the matched row being written reverts to its earlier values.
            If editRow IsNot Nothing Then editRow.CancelEdit()
            EditUpdateDT = False
            MessageBox.Show(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Setting Handled drops the keystroke. Control characters pass, so Backspace and clipboard
    ''' shortcuts still work. This handler also accepts the dot, so prices can carry decimals.
    ''' </summary>
    Private Sub tbx_KeyPress(sender As Object, e As KeyPressEventArgs) Handles tbxnetprice.KeyPress, tbxprice.KeyPress 'ยอมรับตัวเลข 0-9 กับปุ่ม Backspace
        If Not Char.IsControl(e.KeyChar) AndAlso Not Char.IsDigit(e.KeyChar) AndAlso e.KeyChar <> "."c Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Only digits and control characters are accepted here, so unit, quantity and year take whole
    ''' numbers.
    ''' </summary>
    Private Sub tbxDot_KeyPress(sender As Object, e As KeyPressEventArgs) Handles tbxunit.KeyPress, tbxquantity.KeyPress, tbxyear.KeyPress 'ยอมรับตัวเลข 0-9 กับปุ่ม Backspace
        If Not Char.IsControl(e.KeyChar) AndAlso Not Char.IsDigit(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    Private Sub GetDetailRecordView()
        Try

            ' Rows(0) below is the only row used, even if the lookup returns more than one.
            Dim data = acqRecord.GetCurrentRecordData(Me.ACQRECCODE)
            ' An ACQRECCODE with no saved row throws here. The outer Catch then reports the error
            ' and leaves every field as it was.
            Dim row As DataRow = data.Rows(0)
            Dim user = row("USERID").ToString
            ' The suggester's details are looked up by the USERID stored on the record. If nothing
            ' is found, the name, phone and email boxes keep their earlier text.
            Dim info = acqRecord.GetInfo(user)
            Dim userid As String = user


            If info.Rows.Count > 0 Then
                ' Prefix and first name are joined with no space, and two spaces come before the
                ' last name. For example, "Dr.", "A" and "B" give "Dr.A  B".
                Me.tbxSugPer.Text = String.Format("{0}{1}  {2}", info.Rows(0)("prefix"), info.Rows(0)("fname"), info.Rows(0)("lname"))
                Me.tbxtel.Text = info.Rows(0)("tel").ToString
                Me.tbxemail.Text = info.Rows(0)("email").ToString
            End If
            ' CInt throws on an empty type ID. The outer Catch then reports the error and skips
            ' every field below, so the dialog shows a partly loaded request.
            SelectValue(Me.cbbType, CInt(row("ACQRECTYPEID").ToString))
            Me.tbxname.Text = row("TITLE").ToString
            Me.tbxauthor.Text = row("AUTHOR").ToString
            Me.tbxisn.Text = row("ISBNISSN").ToString

            ' If selecting the stored language code fails, the combo falls back to the string
            ' "-1".
            Try
                SelectValue(Me.cbbLanguage, row("LANGCODE").ToString)
            Catch ex As Exception
                SelectValue(Me.cbbLanguage, "-1")
            End Try

            ' The publisher, vendor, budget, unit and process IDs go into form members rather than
            ' visible controls. A later save can reuse them alongside the displayed names.
            Me.Publisherid = row("PUBLISHERID").ToString
            Me.tbxpublisher.Text = row("publisher").ToString
            Me.tbxyear.Text = row("year").ToString
            Me.tbxedition.Text = row("edition").ToString
            Try
                ' "#,##0" adds thousands separators and drops decimals. For example, 1234 shows as
                ' "1,234" and 2.6 as "3". An empty or null unit makes CDec throw, and the box is
                ' left blank.
                Me.tbxunit.Text = Format(CDec(row("unit").ToString), "#,##0")
            Catch ex As Exception
                Me.tbxunit.Text = ""
            End Try

            Try
                ' The stored expiry is expected as yyyyMMdd text, such as "20240131". If it is
                ' empty, the server's current date is used instead.
                If row("expiredate").ToString <> "" Then
                    Dim tha = "tha"
                    Me.cbbExpire.Value = DateTime.ParseExact(row("expiredate").ToString, "yyyyMMdd", Nothing)
                Else

                    ' The server date is requested as yyyyMMdd text and parsed back into a
                    ' DateTime for the picker.
                    Me.cbbExpire.Value = DateTime.ParseExact(Dates.DateTime.GetServerDateTime("yyyyMMdd", True).ToString, "yyyyMMdd", Nothing)

                End If

            Catch ex As Exception

            End Try

            Me.tbxnote.Text = row("note").ToString

            Try
                ' An empty or non-numeric location makes CInt throw, and the combo is set to -1.
                ' Priority and process below follow the same pattern.
                SelectValue(Me.cbbLocation, CInt(row("locationid").ToString))
            Catch ex As Exception
                SelectValue(Me.cbbLocation, -1)
            End Try
            Try
                SelectValue(Me.cbbPrio, CInt(row("prioid").ToString))
            Catch ex As Exception
                SelectValue(Me.cbbPrio, -1)
            End Try
            Me.Vendorid = row("vdid").ToString
            Me.tbxreason.Text = row("reason").ToString
            Me.tbxvendor.Text = row("vendor").ToString
            ' These three conversions have no local Try. An empty price or quantity throws to the
            ' outer Catch, which skips the budget, process and order/invoice fields. For example,
            ' 1234.5 displays as "1,234.50".
            Me.tbxprice.Text = Format(CDec(row("coverprice").ToString), "#,##0.00")
            Me.tbxnetprice.Text = Format(CDec(row("netprice").ToString), "#,##0.00")
            Me.tbxquantity.Text = Format(CDec(row("quantity").ToString), "#,##0")
            Me.BudgetID = row("budgetid").ToString
            Me.BudgetNAME = row("budgetname").ToString
            Me.UnitID = row("unitid").ToString
            Me.tbxbudgetunit.Text = row("unitname").ToString
            Try
                SelectValue(Me.cbbProcess, CInt(row("processid").ToString))

            Catch ex As Exception
                SelectValue(Me.cbbProcess, -1)

            End Try
            Me.ProcessNAME = row("processname").ToString

            ' Each order and invoice field is read in its own Try. If its column is not in the
            ' returned row, that box is blanked and the rest still load.
            Try
                Me.tbxOnum.Text = row("ordernumber").ToString
            Catch ex As Exception
                Me.tbxOnum.Text = ""

            End Try
            Try
                Me.tbxOEvi.Text = row("orderevdpath").ToString
            Catch ex As Exception
                Me.tbxOEvi.Text = ""
            End Try
            Try
                Me.tbxInum.Text = row("invoicenumber").ToString
            Catch ex As Exception
                Me.tbxInum.Text = ""
            End Try
            Try
                Me.tbxIEvi.Text = row("invoiceevdpath").ToString
            Catch ex As Exception
                Me.tbxIEvi.Text = ""
            End Try


            row = Nothing
        Catch ex As Exception
            ' Failures not caught locally, such as no saved row or an empty type or price, end
            ' here with only a message. Controls set before the failure keep their new values.
            MessageBox.Show(ex.Message)
        End Try
    End Sub
End Class
