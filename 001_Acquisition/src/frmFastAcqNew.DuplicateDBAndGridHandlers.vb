' Duplicate detection for acquisition records and the grid and menu handlers that surface it.
' DuplicateDB runs on a BackgroundWorker over a whole table and sets its DupDBFlag and DupACQFlag
' columns row by row. DuplicateRecord re-checks one grid row, then writes the result to the row's
' cells, the shared dt table, the ACQBIB and ACQID fields and the CodeDupReport table. The
' right-click handler later reads CodeDupReport to decide which duplicate menu items to show.
' InfoOld and InfoNew build hashtables keyed by the same column names, and GetColUpdate compares
' the two to list which columns changed.
Imports BelsaVik
Imports System.Data.SqlClient
Imports System.ComponentModel
Imports Acquisition.clsConstant
Imports Microsoft.Reporting.WinForms

Partial Public Class frmFastAcqNew
    Inherits BelsaVik._inheritForm
    ''' <summary>
    ''' Runs on the worker thread, so sender must be the BackgroundWorker and e.Argument must
    ''' convert to Integer. The rows of dtDup are changed in place and the same table object is
    ''' returned. dtDup needs the columns DUPDATA, ACQRECTYPEID, ACQRECID, TITLE, AUTHOR, ISBNISSN,
    ''' DupDBFlag and DupACQFlag.
    ''' </summary>
    Public Function DuplicateDB(dtDup As DataTable, sender As Object, e As DoWorkEventArgs) As DataTable
        Dim bw As BackgroundWorker = DirectCast(sender, BackgroundWorker)
        Dim P As Integer = CInt(e.Argument)
        Dim i As Integer = 0
        Dim dtRecType As DataTable = acqRecord.GetTypePolicy()
        Dim Check_Field As New Hashtable
        Dim Check_PreCat As New Hashtable
        Dim duplicatetext As New Hashtable
        Dim dupresult As String = ""
        Dim dtdup2 As New DataTable
        Dim dvdup As New DataView
        Dim select_dup As String
        Dim dupList As New ArrayList
        Dim dupList2 As New ArrayList
        Dim dupList3 As New ArrayList

        ' Both lookups are keyed by record type id. Hashtable.Add throws on a repeated key, so the
        ' policy table must hold at most one row per type.
        For Each dr As DataRow In dtRecType.Rows
            Check_Field.Add(dr("ACQRECTYPEID").ToString, dr("DUPCHECKFIELD").ToString)
            Check_PreCat.Add(dr("ACQRECTYPEID").ToString, dr("PRECATFLAG").ToString)
        Next
        Dim strtext As String = ""
        For Each dr As DataRow In dtDup.Rows
            strtext = dr("DUPDATA").ToString
            ' Single quotes are doubled so the text can sit inside the quoted literal of the
            ' DataView filter built below.
            If (strtext.Length <> 0) Then strtext = Replace(strtext, "'", "''")
            ' The Hashtable indexer yields Nothing for an unknown key, so each row's type must
            ' appear in the policy table. Only types whose PRECATFLAG is "1" are checked against
            ' the database; every other type gets DupDBFlag "0".
            If Check_PreCat(dr("ACQRECTYPEID").ToString).ToString = "1" Then
                dupList2 = acqRecord.Duplicatecheck(dr("TITLE").ToString, dr("AUTHOR").ToString, dr("ISBNISSN").ToString)
                If dupList2 Is Nothing OrElse dupList2.Count = 0 Then
                    dr("DupDBFlag") = "0"
                Else
                    dr("DupDBFlag") = "1"
                End If
            Else
                dr("DupDBFlag") = "0"
            End If
            strtext = acqRecord.RepleceForFilter(strtext)
            ' Example: type 3, id 17 and text abc give "ACQRECTYPEID = 3 AND ACQRECID <> 17 AND
            ' DUPDATA like '%abc%'". That matches other rows of the same type whose text contains
            ' this row's text, excluding the row itself. The test is one-sided: a row with "ab"
            ' matches a row with "abc", but not the other way round.
            select_dup = String.Format("ACQRECTYPEID = {0} AND ACQRECID <> {1} AND DUPDATA like '%{2}%' ", dr("ACQRECTYPEID"), dr("ACQRECID"), strtext)
            dvdup = New DataView(dtDup, select_dup, "", DataViewRowState.CurrentRows)
            If dvdup.Count <> 0 Then
                For Each x As DataRowView In dvdup
                    dupList3.Add(x.Row("ACQRECID").ToString)
                Next
                dr("DupACQFlag") = "1"
            Else
                dr("DupACQFlag") = "0"
            End If
            ' An empty DUPDATA produces like '%%', which matches every other row of the same type.
            ' Both flags are therefore forced back to "0" here, after the checks above have run.
            If dr("DUPDATA").ToString = "" Then
                dupresult = "ไม่ซ้ำ"
                dr("DupACQFlag") = "0"
                dr("DupDBFlag") = "0"
            End If
            ' Progress is a running row count, not a percentage: after the nth row, n is reported.
            ' ReportProgress throws unless the worker was created with WorkerReportsProgress
            ' enabled.
            i += 1
            bw.ReportProgress(i)
            ' Cancellation is checked only after a row is complete. Rows not yet reached keep
            ' their earlier flag values, and the partly updated table is still returned.
            If bw.CancellationPending Then
                e.Cancel = True
                Exit For
            End If
        Next

        Return dtDup
    End Function
    ''' <summary>
    ''' Takes a snapshot of one grid row's values, keyed by every name in ColName, in the shape
    ''' GetColUpdate compares against InfoNew. Id columns fall back to "-1" and other columns to ""
    ''' when reading the cell throws. A cell holding DBNull converts to "" without throwing, so it
    ''' gets no fallback.
    ''' </summary>
    Private Function InfoOld(rowindex As Integer) As Hashtable
        Dim useridtext As String = ""
        Dim useridinfo As String = ""
        Dim infohs As New Hashtable
        Dim checklang As String = "tha"

        With dgvProcurement.Rows(rowindex)
            For Each col As String In ColName
                Select Case col
                    Case "ColSuggestionPerson"
                        ' The suggestion person is not read from its own cell. It is rebuilt from
                        ' the user id through GetInfo, and when that returns no rows the key is
                        ' left out of the table.
                        useridtext = .Cells(ColUserID.Name).Value.ToString
                        Dim dt As DataTable = acqRecord.GetInfo(useridtext)
                        If dt.Rows.Count > 0 Then
                            ' The prefix is joined to the first name with no space. Example:
                            ' prefix "Mr.", first name "A" and last name "B" give "Mr.A B". An
                            ' empty first name gives "".
                            If dt.Rows(0)("fname").ToString <> "" Then useridinfo = String.Format("{0}{1} {2}", dt.Rows(0)("prefix"), dt.Rows(0)("fname"), dt.Rows(0)("lname")) Else useridinfo = ""
                            infohs.Add(col, useridinfo)
                        End If
                    Case "ColLangcode_ID"
                        Try
                            infohs.Add(col, .Cells("ColLangcode_ID").Value.ToString)
                        Catch ex As Exception
                            infohs.Add(col, "-1")
                        End Try
                    Case "ColExpiredate"
                        Try
                            ' The expiry date is passed through ReDate in "Month" form with the
                            ' "tha" language setting. Any failure during that conversion stores
                            ' "".
                            infohs.Add(col, acqRecord.ReDate(.Cells("ColExpiredate").Value.ToString, "Month", checklang, ""))
                        Catch ex As Exception
                            infohs.Add(col, "")
                        End Try
                    Case "ColLocation_ID"
                        Try
                            infohs.Add(col, .Cells("ColLocation_ID").Value.ToString)
                        Catch ex As Exception
                            infohs.Add(col, "-1")
                        End Try
                    Case "ColPrio_ID"
                        Try
                            infohs.Add(col, .Cells("ColPrio_ID").Value.ToString)
                        Catch ex As Exception
                            infohs.Add(col, "-1")
                        End Try
                    Case Else
                        Try
                            ' The column name is used directly as the grid cell name. A name with
                            ' no matching grid column throws, and that failure is stored as "".
                            infohs.Add(col, .Cells(col).Value.ToString)
                        Catch ex As Exception
                            infohs.Add(col, "")
                        End Try
                End Select
            Next
        End With
        Return infohs
    End Function
    ''' <summary>
    ''' Reloads the record from the database into the dtinfomation field and maps its columns onto
    ''' the same Col keys that InfoOld uses, plus a RecTypeID key. The query must return at least
    ''' one row, because Rows(0) throws otherwise.
    ''' </summary>
    Private Function InfoNew(acqid As String) As Hashtable
        Dim useridtext As String = ""
        Dim infohs As New Hashtable

        dtinfomation = acqRecord.Getinfomation(acqid)
        With dtinfomation.Rows(0)
            infohs.Add("RecTypeID", .Item("acqrectypeid").ToString)
            infohs.Add("ColRecTypeName", .Item("typename").ToString)
            infohs.Add("ColACQID", .Item("acqrecid").ToString)
            infohs.Add("ColAcqCode", .Item("acqreccode").ToString)
            infohs.Add("ColPrio_ID", .Item("prioid").ToString)
            infohs.Add("ColPrio", .Item("priority").ToString)
            infohs.Add("ColTitle", .Item("title").ToString)
            infohs.Add("ColAuthor", .Item("author").ToString)
            infohs.Add("ColISN", .Item("ISBNISSN").ToString)
            infohs.Add("ColLangcode_ID", .Item("LANGCODE").ToString)
            infohs.Add("ColLanguage", .Item("Language").ToString)
            infohs.Add("ColPublisher_ID", .Item("publisherid").ToString)
            infohs.Add("ColPublisher", .Item("Publisher").ToString)
            infohs.Add("ColYear", .Item("year").ToString)
            infohs.Add("ColEdition", .Item("edition").ToString)
            Try
                ' Numbers are formatted with thousands separators and no decimals, for example
                ' 1234 becomes "1,234". On failure, unit falls back to "" and copy falls back to
                ' "0".
                infohs.Add("ColUnit", Format(CDec(.Item("unit").ToString), "#,##0"))
            Catch ex As Exception
                infohs.Add("ColUnit", "")
            End Try
            Try
                infohs.Add("ColCopy", Format(CDec(.Item("copy").ToString), "#,##0"))
            Catch ex As Exception
                infohs.Add("ColCopy", "0")
            End Try

            infohs.Add("ColExpiredate", .Item("expiredate").ToString)
            infohs.Add("ColLocation_ID", .Item("locationid").ToString)
            infohs.Add("ColLocation", .Item("locationname").ToString)
            infohs.Add("ColReason", .Item("reason").ToString)
            infohs.Add("ColVendor_ID", .Item("vdid").ToString)
            infohs.Add("ColVendor", .Item("vendor").ToString)
            ' Unlike unit and copy, the prices and quantity have no fallback: an empty value makes
            ' CDec throw and the whole call fails. Example: 1500 becomes "1,500.00".
            infohs.Add("ColCoverPrice", Format(CDec(.Item("coverprice").ToString), "#,##0.00"))
            infohs.Add("ColNetPrice", Format(CDec(.Item("netprice").ToString), "#,##0.00"))
            infohs.Add("ColQuantity", Format(CDec(.Item("quantity").ToString), "#,##0"))
            infohs.Add("ColBudget_ID", .Item("budgetid").ToString)
            infohs.Add("ColBudget", .Item("Budgetname").ToString)
            infohs.Add("ColUnitID_ID", .Item("unitid").ToString)
            infohs.Add("ColUnitName", .Item("UnitName").ToString)
            infohs.Add("ColNote", .Item("note").ToString)
            infohs.Add("ColUserID", .Item("userid").ToString)
            infohs.Add("ColSuggestionPerson", .Item("SuggestName").ToString)
            infohs.Add("ColOnum", .Item("ordernumber").ToString)
            infohs.Add("ColOEvi", .Item("orderevdpath").ToString)
            infohs.Add("ColINum", .Item("invoicenumber").ToString)
            infohs.Add("ColIEvi", .Item("invoiceevdpath").ToString)
            infohs.Add("ColProcessID", .Item("processid").ToString)
            infohs.Add("ColProcess", .Item("PROCESSNAME").ToString)
        End With
        Return infohs
    End Function
    ''' <summary>
    ''' Each key in ColName is read from both tables and compared as strings. VB string comparison
    ''' treats Nothing as equal to "", so a key missing on one side equals an empty value on the
    ''' other. The changed names come out slash-delimited with one leading slash. Example: if Title
    ''' and Note changed, the result is "/ColTitle/ColNote/". If nothing changed, the result is "".
    ''' </summary>
    Private Function GetColUpdate(infoOld As Hashtable, infoNew As Hashtable) As String
        Dim colupdatetext As String = ""
        Dim value1 As String
        Dim value2 As String
        Dim checkstatus As Boolean = False

        For Each col As String In ColName
            value1 = infoNew(col)
            If value1 <> CStr(infoOld(col)) Then
                If Not checkstatus Then
                    colupdatetext &= "/"
                    checkstatus = True
                End If
                value2 = infoOld(col)
                colupdatetext &= String.Format("{0}/", col)
            End If
        Next
        Return colupdatetext
    End Function
    ''' <summary>
    ''' A double-click behaves exactly like the edit toolbar command.
    ''' </summary>
    Private Sub dgvProcurement_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvProcurement.CellDoubleClick
        tsEdit_Click(sender, e)
    End Sub
    ''' <summary>
    ''' Right-click selects the clicked row and shows the context menu, with duplicate items
    ''' matching the row's flags. Clicking the header row gives index -1, and that failure is
    ''' swallowed silently.
    ''' </summary>
    Private Sub dgvProcurement_CellMouseUp(sender As Object, e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgvProcurement.CellMouseUp
        Try
            If e.Button = System.Windows.Forms.MouseButtons.Right Then
                dgvProcurement.ClearSelection()
                dgvProcurement.CurrentCell = dgvProcurement.Rows(e.RowIndex).Cells(0)

                Dim DupACQ As String = dgvProcurement.Rows(e.RowIndex).Cells(ColDuplicateFlagACQ.Name).Value.ToString
                Dim DupDB As String = dgvProcurement.Rows(e.RowIndex).Cells(ColDuplicateFlagDB.Name).Value.ToString

                ' These are cleared first so values from the previously clicked row cannot carry
                ' over when this row has no database duplicate.
                BIBMASTER = ""
                ACQREC_Select = ""

                If DupACQ = "1" Then SeeRecTSM.Visible = True Else SeeRecTSM.Visible = False
                If DupDB = "1" Then
                    SeeDBTSM.Visible = True
                    ACQREC_Select = dgvProcurement.Rows(e.RowIndex).Cells(ColACQID.Name).Value.ToString
                    ' Rows.Find needs a primary key on CodeDupReport, matched against the record
                    ' id. The master setting stored there by DuplicateRecord decides the mode:
                    ' SETMASTERFLAG "0" gives "Error" and anything else gives "New".
                    Dim dr As DataRow = CodeDupReport.Rows.Find(ACQREC_Select)
                    If dr IsNot Nothing Then
                        BIBMASTER = dr("SETMASTER").ToString
                        If dr("SETMASTERFLAG").ToString = "0" Then NewBIBorError = "Error" Else NewBIBorError = "New"
                    End If
                Else
                    SeeDBTSM.Visible = False
                End If
                ' The combined view appears only when both kinds of duplicate are flagged. The
                ' separator appears when either kind is flagged.
                If DupACQ = "1" And DupDB = "1" Then
                    SeeALLTSM.Visible = True
                Else
                    SeeALLTSM.Visible = False
                End If

                If DupACQ = "1" Or DupDB = "1" Then TSSDup.Visible = True Else TSSDup.Visible = False
                Debug.WriteLine(BIBMASTER)
                dgvProcurement.Rows(e.RowIndex).Selected = True
                CMS.Show(dgvProcurement, e.Location)
                CMS.Show(Cursor.Position)
            End If
        Catch ex As Exception
        End Try

    End Sub
    Private Sub tsmEdit_Click(sender As Object, e As System.EventArgs) Handles tsmEdit.Click
        Try
            ' If no row is current, CurrentRow is Nothing, and the exception message is shown to
            ' the user.
            Dim index As Integer = dgvProcurement.CurrentRow.Index
            EditRecord(index)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    Private Sub tsbHistory_Click(sender As Object, e As System.EventArgs) Handles tsbHistory.Click
        Try
            ' Any failure here, including having no current row, is ignored without a message.
            Dim index As Integer = dgvProcurement.CurrentRow.Index
            HistoryRecord(index)
        Catch ex As Exception
        End Try
    End Sub
    Private Sub tsmHistory_Click(sender As Object, e As System.EventArgs) Handles tsmHistory.Click
        Try
            Dim index As Integer = dgvProcurement.CurrentRow.Index
            HistoryRecord(index)
        Catch ex As Exception
        End Try
    End Sub
    Private Sub dgvMessageError_CellMouseDoubleClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgvMessageError.CellMouseDoubleClick
        Try
            ' The code cell of the clicked error row is matched against the acquisition code of
            ' every grid row. Each match clears the selection first, so only the last matching row
            ' stays selected.
            Dim index As String = dgvMessageError.Rows(e.RowIndex).Cells(ColCode.Name).Value.ToString
            For Each dr As DataGridViewRow In dgvProcurement.Rows
                If dr.Cells(ColAcqCode.Name).Value.ToString.Equals(index) Then
                    dgvProcurement.ClearSelection()
                    dgvProcurement.CurrentCell = dgvProcurement.Rows(dr.Index).Cells(0)
                    dgvProcurement.Rows(dr.Index).Selected = True
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Re-runs the duplicate check for the current row, using the type policies and the
    ''' merge-master map. A message is shown when CheckRecord returns False. ErrorWarningClick runs
    ''' in either case.
    ''' </summary>
    Private Sub DupACQBIBRecord_Click(sender As Object, e As EventArgs) Handles DupACQBIBRecord.Click
        Try
            Dim _dt As DataTable = acqRecord.GetTypePolicy()
            Dim _ht As Hashtable = acqRecord.GetMERGEMASTER()
            Dim index As Integer = dgvProcurement.CurrentRow.Index
            Dim RecType As String = dgvProcurement.Rows(index).Cells(RecTypeID.Name).Value.ToString
            If CheckRecord(RecType, index, _dt, _ht) = False Then
                MessageBox.Show("ไม่มีข้อมูลซ้ำในระบบ")
            End If

            ErrorWarningClick()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' _TypeDup is a slash-delimited field list. Example: "/Title/ISN/" sends the title and
    ''' ISBN/ISSN and passes the author as "". An empty list returns False and leaves every cell and
    ''' table untouched. _TypePre "1" also enables the database check. The result is True when
    ''' either check finds something.
    ''' </summary>
    Private Function DuplicateRecord(indexrecord As Integer, _TypeDup As String, _TypePre As String, MergeMaster As Hashtable) As Boolean
        Dim DuplicateDup As Boolean = False
        Dim Tdup, Adup, ISNdup As String
        Dim dupList1 As New ArrayList
        Dim dupList2 As New ArrayList
        Dim dbappliedresult As Boolean
        Dim acqappliedresult As Boolean
        Dim acqcode As String = ""
        Dim acqamount As Integer
        Dim bibamount As Integer

        With dgvProcurement.Rows(indexrecord)
            ' The surrounding slashes make the match exact, so a list holding "/SubTitle/" does
            ' not select the title.
            If (InStr(_TypeDup, "/Title/") > 0) Then
                Tdup = .Cells(ColTitle.Name).Value.ToString
            Else
                Tdup = ""
            End If
            If (InStr(_TypeDup, "/Author/") > 0) Then
                Adup = .Cells(ColAuthor.Name).Value.ToString
            Else
                Adup = ""
            End If
            If (InStr(_TypeDup, "/ISN/") > 0) Then
                ISNdup = .Cells(ColISN.Name).Value.ToString
            Else
                ISNdup = ""
            End If
            If _TypeDup.Length = 0 Then
                DuplicateDup = False
            Else
                ' When the database check is skipped, dbappliedresult is False, but the row's
                ' database flag cell and image keep their previous values.
                If _TypePre = "1" Then
                    dupList1 = acqRecord.Duplicatecheck(Tdup, Adup, ISNdup, _TypeDup)
                    If dupList1 Is Nothing OrElse dupList1.Count = 0 Then
                        dbappliedresult = False
                        .Cells(ColDuplicateFlagDB.Name).Value = "0"
                        .Cells(ColDuplicateDBPic.Name).Value = ImgDup
                    Else
                        dbappliedresult = True
                        .Cells(ColDuplicateFlagDB.Name).Value = "1"
                        .Cells(ColDuplicateDBPic.Name).Value = ImgDupWarning
                    End If
                    ' The cell flag is copied into the dt row with the same ACQRECID, found by a
                    ' full scan of dt.
                    For Each dr As DataRow In dt.Rows
                        If dr("ACQRECID").ToString = .Cells(ColACQID.Name).Value.ToString Then
                            dr("DupDBFlag") = .Cells(ColDuplicateFlagDB.Name).Value.ToString
                        End If
                    Next
                Else
                    dbappliedresult = False
                End If
                ' Each entry returned here has the form "id|code". It is split further below.
                dupList2 = acqRecord.DuplicateACQRecord(Tdup, Adup, ISNdup, .Cells(RecTypeID.Name).Value.ToString, CInt(.Cells(ColACQID.Name).Value.ToString), _TypeDup, "ACQRECCODE")
                If dupList2.Count = 0 Then
                    acqappliedresult = False
                    .Cells(ColDuplicateFlagACQ.Name).Value = "0"
                    .Cells(ColDuplicateACQPic.Name).Value = ImgDup
                Else
                    acqappliedresult = True
                    .Cells(ColDuplicateFlagACQ.Name).Value = "1"
                    .Cells(ColDuplicateACQPic.Name).Value = ImgDupWarning
                End If
                For Each dr As DataRow In dt.Rows
                    If dr("ACQRECID").ToString = .Cells(ColACQID.Name).Value.ToString Then
                        dr("DupACQFlag") = .Cells(ColDuplicateFlagACQ.Name).Value.ToString
                    End If
                Next
                If acqappliedresult = False And dbappliedresult = False Then
                    DuplicateDup = False
                    ' With no duplicate found, both fields are cleared and both counts stay at 0.
                    ACQBIB = ""
                    ACQID = ""
                    acqcode = ""
                Else
                    DuplicateDup = True
                    ACQBIB = ""
                    ACQID = ""
                    ' Example: entries "12|A001" and "15|A002" build ACQID "12,15," and acqcode
                    ' "A001,A002,", and the trailing commas are then trimmed. When the database
                    ' check was skipped, dupList1 is the empty list created above, so ACQBIB stays
                    ' "".
                    For Each x As String In dupList1
                        ACQBIB &= x.ToString + ","
                    Next
                    For Each x As String In dupList2
                        Dim pos() As String = x.ToString.Split("|")
                        ACQID &= pos(0) + ","
                        acqcode &= pos(1) + ","
                    Next

                    If ACQBIB.Length <> 0 Then ACQBIB = Mid(ACQBIB, 1, Len(ACQBIB) - 1)
                    If ACQID.Length <> 0 Then
                        ACQID = Mid(ACQID, 1, Len(ACQID) - 1)
                        acqcode = Mid(acqcode, 1, Len(acqcode) - 1)
                    End If

                    acqamount = dupList2.Count
                    bibamount = dupList1.Count
                End If

                Dim _acqid As String = .Cells(ColACQID.Name).Value.ToString
                Dim _acqcode As String = .Cells(ColAcqCode.Name).Value.ToString
                ' CodeDupReport holds one row per record id with duplicates. That row is deleted
                ' when nothing was found, updated when it exists, and added when it is new and has
                ' duplicates. The values passed to Rows.Add must follow the table's column order.
                ' SETMASTER is filled in afterwards.
                If CodeDupReport.Rows.Count <> 0 Then
                    Dim dr As DataRow = CodeDupReport.Rows.Find(_acqid)
                    If dr IsNot Nothing Then
                        If ACQID = "" And ACQBIB = "" Then
                            dr.Delete()
                        Else
                            dr("ACQID") = ACQID
                            dr("ACQCODEs") = acqcode
                            dr("ACQAmount") = acqamount
                            dr("BIB") = ACQBIB
                            dr("BIBAmount") = bibamount
                        End If
                    Else
                        If ACQID <> "" Or ACQBIB <> "" Then
                            CodeDupReport.Rows.Add(_acqcode, _acqid, ACQID, acqcode, acqamount, ACQBIB, bibamount)
                        End If
                    End If
                Else
                    If ACQID <> "" Or ACQBIB <> "" Then
                        CodeDupReport.Rows.Add(_acqcode, _acqid, ACQID, acqcode, acqamount, ACQBIB, bibamount)
                    End If
                End If
                ' The row is looked up again after the insert or update. A record present in
                ' MergeMaster gets its master value and flag "1". Any other record gets "" and
                ' "0", which the right-click handler reads as "Error".
                If CodeDupReport.Rows.Count <> 0 Then
                    Dim dr As DataRow = CodeDupReport.Rows.Find(_acqid)
                    If dr IsNot Nothing Then
                        If MergeMaster.ContainsKey(_acqid) Then
                            dr("SETMASTER") = MergeMaster(_acqid).ToString
                            dr("SETMASTERFLAG") = "1"
                        Else
                            dr("SETMASTER") = ""
                            dr("SETMASTERFLAG") = "0"
                        End If
                    End If
                End If
            End If
        End With
        Return DuplicateDup
    End Function
End Class
