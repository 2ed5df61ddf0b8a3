' Lets an officer browse acquisition-record edit history for a date range, compare each edited
' record's before and after values, and undo the latest edit. btnSearch_Click fills dgvHistory.
' getdetail and LoadTransec then load the chosen edit's per-record transactions into dgvTransec
' and into the shared dtTransec table. A double-click sends one transaction's pipe-delimited pre
' and post data through splitData and UpdateRollback into a comparison dialog. btRollback_Click
' checks that the loaded rows belong to the newest edit and to the current officer, then calls
' RollBackRecord or RollBackExamine, which rewrite lib_acqrecord from the predata and mark the
' history row inside one Oracle transaction. Both rollback paths read dtTransec, so LoadTransec
' must first have run for the selected history row.
Imports BelsaVik.Database
Public Class FrmAcqRollBack
    Inherits BelsaVik._inheritForm
    Dim acqRecord As New ACQ_RECORD
    Dim objClass As New AcqClass
    ''' <summary>
    ''' Captured once when the form is created; btRollback_Click compares it with the officer id
    ''' stored on the selected history row.
    ''' </summary>
    Dim OfficerID As String = BelsaVik.Member.Users.UserID
    ''' <summary>
    ''' Field order of the pipe-delimited predata and postdata strings: piece i of a split string is
    ''' stored under col(i). The 34 names also serve as lib_acqrecord column names in the rollback
    ''' UPDATEs, except that "name" is written to the title column and "VTCID" is skipped by
    ''' RollBackRecord and by the last update loop of RollBackExamine.
    ''' </summary>
    Dim col() As String = {"createdate", "createtime", "name", "author", "isbnissn", "quantity", "coverprice", "netprice", "completeflag", "budgetid", "unit", "prioid", "createofficer", "ordernumber", _
                           "orderevdpath", "invoicenumber", "invoiceevdpath", "acqreccode", "unitid", "acqrecstatusid", "publisherid", "vdid", "acqrecsourceid", "langcode", "expiredate", "acqrectypeid", "note", _
                           "year", "edition", "locationid", "reason", "processid", "userid", "VTCID"}
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Property dtHistory As DataTable

    ''' <summary>
    ''' Transactions of the history row last loaded by LoadTransec. The rollback methods and
    ''' btRollback_Click iterate this table rather than the grid, so the rows rolled back are those
    ''' of the edit loaded most recently.
    ''' </summary>
    Private Property dtTransec As DataTable

    ''' <summary>
    ''' Refills dgvTransec for one edit id, numbering rows from 1. The cells hold, in order: number,
    ''' name, edittransacid, predata, postdata, acqrecid and editid. dgvTransec_CellDoubleClick_1
    ''' reads predata, postdata and acqrecid back by index 3, 4 and 5, so the order here and there
    ''' must change together.
    ''' </summary>
    Public Sub LoadTransec(ByVal Editid As String)

        dgvTransec.Rows.Clear()
        dtTransec = acqRecord.GetTransecFormClick(Editid)
        ' A Nothing or empty result leaves the grid cleared but still replaces dtTransec.
        If (Not dtTransec Is Nothing) AndAlso dtTransec.Rows.Count <> 0 Then
            Dim i As Integer = 1
            For Each row As DataRow In dtTransec.Rows
                dgvTransec.Rows.Add(i, row("name").ToString, row("edittransacid").ToString, row("predata").ToString, row("postdata").ToString, row("acqrecid").ToString, row("editid").ToString)
                i += 1
            Next

        End If

    End Sub
    ''' <summary>
    ''' Maps a pipe-delimited record onto col by position. If there are more than 34 pieces, col(i)
    ''' throws. If there are fewer, the trailing names get no key, and Item returns Nothing for
    ''' them. Empty pieces are kept: "a||b" gives createdate "a", createtime empty and name "b".
    ''' </summary>
    Public Function splitData(ByVal DtRecord As String) As Hashtable
        Dim i As Integer = 0
        Dim ht As New Hashtable
        For Each u As String In DtRecord.Split("|"c)
            ht.Add(col(i), u)
            i += 1
        Next

        Return ht
    End Function

    Public Sub Datainfo(ByVal dtpre As String, ByVal dtpost As String, ByVal acqrecid As String)
        Dim inforOld As Hashtable = splitData(dtpre)
        Dim infoNew As Hashtable = splitData(dtpost)

        ' strMark lists the changed field names for the dialog to use, and the attachment table is
        ' fetched for the record's acqrecid.
        Dim strMark As String = UpdateRollback(inforOld, infoNew)
        Dim dtAttachfile As DataTable = acqRecord.GetDataFromFlag(acqrecid)
        Dim DlgEditTran As New DlginfoUpdate
        DlgEditTran.dgvinfo.Columns(1).HeaderText = "PreData"
        DlgEditTran.dgvinfo.Columns(2).HeaderText = "PostData"
        DlgEditTran.ColMark = strMark

        ' The arguments go new first and old second, the reverse of the order in which they were
        ' split above.
        DlgEditTran.RollbackDatainfo(infoNew, inforOld, dtAttachfile)

        DlgEditTran.ShowDialog()
    End Sub
    ''' <summary>
    ''' Returns the names of the fields whose values differ, wrapped in slashes. If only quantity
    ''' and note differ, the result is "/quantity/note/"; with no difference it stays empty. A
    ''' missing key gives Nothing, which VB string comparison treats as equal to an empty value.
    ''' </summary>
    Public Function UpdateRollback(ByVal infoOld As Hashtable, ByVal infoNew As Hashtable) As String

        Dim strMark As String = ""
        Dim New_Data, Old_Data As String
        Dim bFound As Boolean = False
        For Each u As String In col
            New_Data = CType(infoNew.Item(u), String)
            Old_Data = CType(infoOld.Item(u), String)

            If Old_Data <> New_Data Then

                ' The leading slash is written once, before the first changed name, so each name
                ' ends up enclosed by slashes.
                If Not bFound Then
                    strMark &= "/"
                    bFound = True
                End If
                Old_Data = CType(infoOld.Item(u), String)

                strMark &= String.Format("{0}/", u)
            End If
        Next
        Return strMark
    End Function
    ''' <summary>
    ''' Adds a Varchar2 parameter named from the current parameter count and returns its
    ''' placeholder; with two parameters already bound it adds p2 and returns ":p2". Callers clear
    ''' Parameters before each statement, so numbering restarts per statement and placeholders
    ''' appear in the SQL in the same order as the parameters are added.
    ''' </summary>
    Private Function BindValue(ByVal cmd As Oracle.ManagedDataAccess.Client.OracleCommand, ByVal value As String) As String
        Dim name As String = String.Format("p{0}", cmd.Parameters.Count)
        cmd.Parameters.Add(name, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2).Value = value
        Return ":" & name
    End Function

    Function RollBackRecord(ByVal Officeidedit As String) As Boolean
        Dim Editid As String = ""
        RollBackRecord = False
        Dim strSQL As String = ""
        Dim db As New DbExecute

        Dim _mName As Integer = 1
        With db
            If .OpenConn Then
                Dim _Cmd As Oracle.ManagedDataAccess.Client.OracleCommand = db.Conn.CreateCommand
                Dim oTran As Oracle.ManagedDataAccess.Client.OracleTransaction = db.Conn.BeginTransaction
                _Cmd.Transaction = oTran
                Try
                    ' One UPDATE per transaction row. After the loop, Editid holds the last row's
                    ' editid, and that is the id marked in the history table.
                    For Each dr As DataRow In dtTransec.Rows

                        Dim hTrans As Hashtable = splitData(dr("predata").ToString)
                        Dim IsComma As Boolean = False
                        Editid = dr("editid").ToString

                        ' Clearing here restarts BindValue numbering at p0 for this statement.
                        _Cmd.Parameters.Clear()
                        strSQL = "Update lib_acqrecord SET "
                        For Each u As String In col

                            If u = "VTCID" Then
                                Continue For
                            End If

                            ' The comma goes before each assignment except the first emitted, so
                            ' the skipped VTCID leaves no stray separator.
                            If IsComma = True Then
                                strSQL &= " ,"
                            Else
                                IsComma = True
                            End If
                            ' Non-empty values are bound as parameters, and empty ones are written
                            ' as the literal '', which Oracle stores as NULL. A key absent from
                            ' hTrans, from predata with too few pieces, makes ToString throw, and
                            ' that rolls back the whole transaction.
                            If hTrans.Item(u).ToString <> "" Then

                                ' The history field "name" maps to the title column of
                                ' lib_acqrecord.
                                If u = "name" Then
                                    Dim sTitle As String = hTrans.Item(u).ToString
                                    strSQL &= String.Format("title = {0}", BindValue(_Cmd, sTitle))
                                ElseIf u = "author" Then
                                    Dim sAuthor As String = hTrans.Item(u).ToString
                                    strSQL &= String.Format("{0} = {1}", u, BindValue(_Cmd, sAuthor))
                                Else
                                    strSQL &= String.Format("{0} = {1}", u, BindValue(_Cmd, hTrans.Item(u).ToString))

                                End If

                            Else
                                If u = "name" Then
                                    strSQL &= "title = ''"
                                Else
                                    strSQL &= String.Format("{0} = ''", u)
                                End If

                            End If

                        Next

                        ' The row's acqrecid is bound last, so it takes the highest parameter
                        ' number in this statement.
                        strSQL &= String.Format(" WHERE acqrecid = {0} ", BindValue(_Cmd, dr("acqrecid").ToString))
                        _Cmd.CommandText = strSQL
                        _Cmd.ExecuteNonQuery()
                        _Cmd.Parameters.Clear()
                    Next

                    ' EDITFORMAT 3 is the code that btnSearch_Click shows as "Rollback"; EDITFLAG
                    ' is set to 0 along with it.
                    strSQL = String.Format("Update LIB_ACQRECEDITHISTORY SET EDITFORMAT=3,EDITFLAG = 0 WHERE EDITID={0}", BindValue(_Cmd, Editid))
                    _Cmd.CommandText = strSQL
                    _Cmd.ExecuteNonQuery()
                    _Cmd.Parameters.Clear()
                    oTran.Commit()
                    RollBackRecord = True
                Catch ex As Exception
                    oTran.Rollback()
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", _mName, 102, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Finally
                    .CloseConn()
                End Try
            End If
        End With
    End Function

    ''' <summary>
    ''' Undoes an "Examine" edit. It reverses the cost transactions written at the moment of that
    ''' edit, then restores the records from predata and marks the history row. All of this runs in
    ''' one transaction, with the same error handling as RollBackRecord. The Editid argument drives
    ''' the transaction lookup, and the record loop then overwrites it with each row's editid before
    ''' the history update.
    ''' </summary>
    Function RollBackExamine(Editid As String, ByVal Officeidedit As String) As Boolean
        RollBackExamine = False
        Dim strSQL As String = ""
        Dim db As New DbExecute

        Dim _mName As Integer = 1
        Dim MessageErr As Boolean = False
        Dim dt As New DataTable
        Dim dt_Cost As New DataTable
        ' Date and time come from the server, so the reversing transactions carry the server's
        ' clock.
        Dim TransacDate As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd", True).ToString
        Dim TransacTime As String = objClass.GetServerTime()
        With db
            If .OpenConn Then
                Dim _Cmd As Oracle.ManagedDataAccess.Client.OracleCommand = db.Conn.CreateCommand
                Dim oTran As Oracle.ManagedDataAccess.Client.OracleTransaction = db.Conn.BeginTransaction
                _Cmd.Transaction = oTran
                Try

                    '------------------------------------------------------------------------------------
                    '-- For Rollback
                    '------------------------------------------------------------------------------------
                    If MessageErr Then

                        For Each dr As DataRow In dtTransec.Rows

                            Dim hTrans As Hashtable = splitData(dr("predata").ToString)
                            Dim IsComma As Boolean = False
                            Editid = dr("editid").ToString

                            _Cmd.Parameters.Clear()
                            strSQL = "Update lib_acqrecord SET "
                            For Each u As String In col

                                If IsComma Then
                                    strSQL &= " ,"
                                Else
                                    IsComma = True
                                End If
                                If hTrans.Item(u).ToString <> "" Then

                                    If u = "name" Then
                                        Dim sTitle As String = hTrans.Item(u).ToString
                                        strSQL &= String.Format("title = {0}", BindValue(_Cmd, sTitle))
                                    ElseIf u = "author" Then
                                        Dim sAuthor As String = hTrans.Item(u).ToString
                                        strSQL &= String.Format("{0} = {1}", u, BindValue(_Cmd, sAuthor))
                                    Else
                                        strSQL &= String.Format("{0} = {1}", u, BindValue(_Cmd, hTrans.Item(u).ToString))

                                    End If

                                Else
                                    If u = "name" Then
                                        strSQL &= "title = ''"
                                    Else
                                        strSQL &= String.Format("{0} = ''", u)
                                    End If

                                End If

                            Next

                            strSQL &= String.Format(" WHERE acqrecid = {0} ", BindValue(_Cmd, dr("acqrecid").ToString))
                            _Cmd.CommandText = strSQL
                            _Cmd.ExecuteNonQuery()
                            _Cmd.Parameters.Clear()
                        Next

                    End If

                    '------------------------------------------------------------------------------------
                    '-- For Transec**
                    '------------------------------------------------------------------------------------
                    strSQL = String.Format("select * from lib_acqrectransac WHERE acqitemid in (SELECT acqrecid FROM lib_acqrecedittransac WHERE editid = {0}) ", Editid)
                    strSQL &= String.Format("AND TRANSACDATE = (SELECT EDITDATE FROM LIB_ACQRECEDITHISTORY WHERE editid = {0}) ", Editid)
                    strSQL &= String.Format("AND TRANSACTIME = (SELECT EDITTIME FROM LIB_ACQRECEDITHISTORY WHERE editid = {0})", Editid)

                    ' Selects the cost transactions of the edited records whose TRANSACDATE and
                    ' TRANSACTIME equal the edit's EDITDATE and EDITTIME, that is, those written
                    ' together with the examined edit.
                    dt = .GetRows(strSQL)
                    Try
                        ' dt_Cost caches one row of balances per UNITID for the length of this
                        ' call, keyed on UNITID so that Rows.Find can look a unit up.
                        dt_Cost.Columns.Add("UNITID", GetType(String))
                        dt_Cost.Columns.Add("acqtransacid", GetType(String))
                        dt_Cost.Columns.Add("availableamount", GetType(String))
                        dt_Cost.Columns.Add("actualbalance", GetType(String))
                        Dim pk(1) As DataColumn
                        pk(0) = dt_Cost.Columns("UNITID")

                        dt_Cost.PrimaryKey = pk
                    Catch ex As Exception
                    End Try


                    For Each ROW As DataRow In dt.Rows
                        ' Removing "-" before conversion means the amount passed on carries no
                        ' minus sign.
                        Dim ActualCost As Decimal = acqRecord.CStoDec(String.Format("{0}", ROW("ACTUALCOST").ToString.Replace("-", "")))

                        ' The same amount text is sent below as both the forecast and the actual
                        ' figure.
                        Dim strPrice As String = CStr(ActualCost).Replace(",", "")

                        Dim strAvailAmount As String = ""
                        Dim strActualAmount As String = ""
                        Dim dtActemp As New DataTable
                        Dim Unit As String = ROW("UNITID").ToString
                        Dim dr_Cost As DataRow = Nothing
                        ' Rows.Find is tried only once the cache holds at least one row.
                        If dt_Cost.Rows.Count <> 0 Then
                            dr_Cost = dt_Cost.Rows.Find(Unit)

                        Else
                            dr_Cost = Nothing
                        End If

                        ' On the first sight of a unit, its balances are taken from that unit's
                        ' row with the highest acqtransacid. If the unit has no rows, dtActemp.Rows(0)
                        ' throws and the transaction rolls back.
                        If dr_Cost Is Nothing Then
                            strSQL = "Select acqtransacid, availableamount, actualbalance
                                from lib_acqrectransac
                                where acqtransacid =  (select max(acqtransacid) from lib_acqrectransac where unitid = '" & Replace(Unit, "'", "''") & "')"
                            dtActemp = db.GetRows(strSQL)
                            Dim drAcotemp As DataRow = dtActemp.Rows(0)

                            Dim drCostNew As DataRow = dt_Cost.NewRow
                            drCostNew("UNITID") = Unit
                            drCostNew("acqtransacid") = drAcotemp("acqtransacid").ToString
                            drCostNew("availableamount") = drAcotemp("availableamount").ToString
                            drCostNew("actualbalance") = drAcotemp("actualbalance").ToString
                            dt_Cost.Rows.Add(drCostNew)

                            drAcotemp = Nothing
                        End If
                        If dt_Cost.Rows.Count <> 0 Then
                            Dim strCost As String = String.Format(" UNITID = '{0}'", Unit)
                            Dim dvCost As New DataView(dt_Cost, strCost, "", DataViewRowState.CurrentRows)
                            ' A blank cached balance is sent as "0.00".
                            If dvCost(0)("availableamount").ToString.Length = 0 Then
                                strAvailAmount = "0.00"
                            Else
                                strAvailAmount = dvCost(0)("availableamount").ToString
                            End If

                            If dvCost(0)("actualbalance").ToString.Length = 0 Then
                                strActualAmount = "0.00"
                            Else
                                strActualAmount = dvCost(0)("actualbalance").ToString
                            End If
                        End If


                        Debug.Write(String.Format("{0}| {1}>>B", strAvailAmount, strActualAmount))
                        ' ProcessTransection returns SQL text that runs inside this transaction.
                        ' It receives the original row's ACQTRANSACID along with the cached
                        ' balances for the unit.
                        _Cmd.CommandText = acqRecord.ProcessTransection(TransacDate, TransacTime, ROW("UNITID").ToString, _
                                                       ActionTran.RollForecastSlashActual, ROW("ACQITEMID").ToString, "", _
                                                      strPrice, strAvailAmount, _
                                                     strPrice, strActualAmount, _
                                                     "", ROW("ACQTRANSACID").ToString, "")
                        _Cmd.ExecuteNonQuery()

                        Debug.Write(String.Format("{0}| {1}>>A", strAvailAmount, strActualAmount))

                        ' Stores the balances just sent back into the cache, with blanks stored as
                        ' "0.00", so later rows of the same unit use them instead of querying
                        ' again.
                        If dt_Cost.Rows.Count <> 0 Then
                            Dim strCost As String = String.Format(" UNITID = '{0}'", Unit)
                            Dim dvCost As New DataView(dt_Cost, strCost, "", DataViewRowState.CurrentRows)
                            dvCost(0)("availableamount") = strAvailAmount
                            dvCost(0)("actualbalance") = strActualAmount
                        End If
                    Next
                    '------------------------------------------------------------------------------------
                    '-- Examine Transec History
                    '------------------------------------------------------------------------------------

                    For Each dr As DataRow In dtTransec.Rows

                        ' Same record restore as RollBackRecord, including skipping VTCID and
                        ' mapping name to title.
                        Dim hTrans As Hashtable = splitData(dr("predata").ToString)
                        Dim IsComma As Boolean = False
                        Editid = dr("editid").ToString

                        _Cmd.Parameters.Clear()
                        strSQL = "Update lib_acqrecord SET "
                        For Each u As String In col

                            If u = "VTCID" Then
                                Continue For
                            End If

                            If IsComma = True Then
                                strSQL &= " ,"
                            Else
                                IsComma = True
                            End If
                            If hTrans.Item(u).ToString <> "" Then

                                If u = "name" Then
                                    Dim sTitle As String = hTrans.Item(u).ToString
                                    strSQL &= String.Format("title = {0}", BindValue(_Cmd, sTitle))
                                ElseIf u = "author" Then
                                    Dim sAuthor As String = hTrans.Item(u).ToString
                                    strSQL &= String.Format("{0} = {1}", u, BindValue(_Cmd, sAuthor))
                                Else
                                    strSQL &= String.Format("{0} = {1}", u, BindValue(_Cmd, hTrans.Item(u).ToString))

                                End If

                            Else
                                If u = "name" Then
                                    strSQL &= "title = ''"
                                Else
                                    strSQL &= String.Format("{0} = ''", u)
                                End If

                            End If

                        Next

                        strSQL &= String.Format(" WHERE acqrecid = {0} ", BindValue(_Cmd, dr("acqrecid").ToString))
                        _Cmd.CommandText = strSQL
                        _Cmd.ExecuteNonQuery()
                        _Cmd.Parameters.Clear()
                    Next

                    ' Editid here is the editid of the last row in dtTransec.
                    strSQL = String.Format("Update LIB_ACQRECEDITHISTORY SET EDITFORMAT=3,EDITFLAG = 0 WHERE EDITID={0}", BindValue(_Cmd, Editid))
                    _Cmd.CommandText = strSQL
                    _Cmd.ExecuteNonQuery()
                    _Cmd.Parameters.Clear()
                    oTran.Commit()
                    RollBackExamine = True
                Catch ex As Exception
                    oTran.Rollback()
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", _mName, 102, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Finally
                    .CloseConn()
                End Try
            End If
        End With
    End Function

    ''' <summary>
    ''' Searches history between the two pickers' dates, formatted yyyyMMdd. It resets the detail
    ''' grid, header labels and rollback button until a row is selected.
    ''' </summary>
    Private Sub btnSearch_Click(sender As System.Object, e As System.EventArgs) Handles btnSearch.Click
        Dim strFrom As String = dtpFrom.Value.ToString("yyyyMMdd")
        Dim strTo As String = dtpTo.Value.ToString("yyyyMMdd")

        Dim strTime As String = ""
        Dim strHeader As String = ""

        dgvHistory.Rows.Clear()
        dgvTransec.Rows.Clear()
        btRollback.Visible = False
        HeaderNameL1.Visible = False
        HeaderNameL2.Visible = False
        dtHistory = acqRecord.GetHistotyFormSearch(strFrom, strTo)
        If (Not dtHistory Is Nothing) AndAlso dtHistory.Rows.Count <> 0 Then
            Dim i As Integer = 1
            For Each row As DataRow In dtHistory.Rows
                ' The display time is the converted date plus the first four characters of
                ' edittime as hours.minutes, so "0930" shows as 09.30.
                strTime = String.Format("{0}  {1}.{2} น.", objClass.ConvertLongDate(row("editdate").ToString), Mid(row("edittime").ToString, 1, 2), Mid(row("edittime").ToString, 3, 2))

                ' strHeader is declared outside the loop, so an editformat outside 0 to 4 shows
                ' the previous row's label, or a blank on the first row. btRollback_Click later
                ' compares against these labels.
                Select Case row("editformat").ToString
                    Case "1"
                        strHeader = "Edit each record"
                    Case "2"
                        strHeader = "Global update"
                    Case "3"
                        strHeader = "Rollback"
                    Case "4"
                        strHeader = "Examine"
                    Case "0"
                        strHeader = "Reject"
                End Select
                ' Cells 4 and 5 hold editid and officerid, and getdetail and btRollback_Click read
                ' them by position.
                dgvHistory.Rows.Add(i, strTime, row("name").ToString, strHeader, row("editid").ToString, row("officerid").ToString)
                i += 1
            Next

        End If

        ' After a search, the current row's detail is loaded so that dgvTransec and dtTransec
        ' match the highlighted history row.
        If dgvHistory.Rows.Count <> 0 Then
            Dim Rid As Integer = dgvHistory.CurrentRow.Index
            getdetail(Rid)
        End If
    End Sub

    ''' <summary>
    ''' Reacts to the left button only; a header row's index of -1 makes getdetail fail quietly.
    ''' </summary>
    Private Sub dgvHistory_CellMouseUp(sender As Object, e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgvHistory.CellMouseUp
        If e.Button = MouseButtons.Left Then
            getdetail(e.RowIndex)
        End If
    End Sub
    ''' <summary>
    ''' Selects the given history row, shows its date, format and editor in the header labels,
    ''' reveals the rollback button and loads its transactions. Any exception, such as one from an
    ''' index of -1, is swallowed.
    ''' </summary>
    Private Sub getdetail(RowIndex As Integer)
        Try
            Dim drMatch As DataGridViewRow = dgvHistory.Rows(RowIndex)
            dgvHistory.ClearSelection()
            dgvHistory.CurrentCell = dgvHistory.Rows(RowIndex).Cells(0)
            dgvHistory.Rows(RowIndex).Selected = True
            HeaderNameL1.Text = String.Format("วันที่ : {0} รูปแบบ : {1}", drMatch.Cells(1).Value.ToString, drMatch.Cells(3).Value.ToString)
            HeaderNameL2.Text = String.Format("แก้ไขโดย : {0}", drMatch.Cells(2).Value.ToString)

            btRollback.Visible = True
            HeaderNameL1.Visible = True
            HeaderNameL2.Visible = True

            LoadTransec(drMatch.Cells(4).Value.ToString)

            drMatch = Nothing
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Shows the before and after comparison for the double-clicked transaction, passing predata,
    ''' postdata and acqrecid from cells 3, 4 and 5. Errors, including those from a header
    ''' double-click, are ignored.
    ''' </summary>
    Private Sub dgvTransec_CellDoubleClick_1(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvTransec.CellDoubleClick
        Try
            dgvTransec.ClearSelection()
            dgvTransec.CurrentCell = dgvTransec.Rows(e.RowIndex).Cells(0)
            dgvTransec.Rows(e.RowIndex).Selected = True
            Dim drMatch As DataGridViewRow = dgvTransec.Rows(e.RowIndex)
            Datainfo(drMatch.Cells(3).Value.ToString, drMatch.Cells(4).Value.ToString, drMatch.Cells(5).Value.ToString)

            drMatch = Nothing
        Catch ex As Exception
        End Try
    End Sub


    ''' <summary>
    ''' Rolls back the selected history entry once checks pass. EditFormat is the display label from
    ''' the grid, not the numeric code.
    ''' </summary>
    Private Sub btRollback_Click(sender As System.Object, e As System.EventArgs) Handles btRollback.Click
        Dim Rid As Integer = dgvHistory.CurrentRow.Index
        Dim Result As Boolean
        ' The newest edit id: each loaded transaction must belong to it, so only the latest edit
        ' can be undone.
        Dim strEditid As String = acqRecord.GetEditIDMaxSHow()

        Dim EditFormat As String = dgvHistory.Rows(Rid).Cells(ColFormat.Name).Value.ToString
        Dim db As New DbExecute

        'Only 1 Editid can Rollback
        For Each dr As DataRow In dtTransec.Rows
            ' These checks run inside the loop over dtTransec, so they apply only when at least
            ' one transaction is loaded. An "Examine" entry stops here with a message whenever it
            ' has rows.
            If strEditid <> dr("editid").ToString Then
                MessageBox.Show("Record you select not last Transection")
                Exit Sub
            End If

            If dgvHistory.Rows(Rid).Cells(5).Value.ToString <> OfficerID Then
                MessageBox.Show("Record you select Not the same person")
                Exit Sub
            End If

            If EditFormat = "Examine" Then
                MessageBox.Show("Activate Examine rollback Please contact your administrator.")

                Exit Sub
            End If
        Next


        ' For "Examine", each affected unit is locked with flag "1" before the confirmation and
        ' unlocked with "0" at the end, whether or not the user confirms or the rollback succeeds.
        If EditFormat = "Examine" Then
            For Each dr As DataRow In dtTransec.Rows

                'Lock Unit 
                Dim StrUnitSql As String = String.Format("select unitid from lib_acqrecord where acqrecid = {0} group by unitid", dr("acqrecid").ToString)
                acqRecord.LockUnit(db.GetResult(StrUnitSql), "1")
            Next
        End If

        ' The officer id and edit id are read through the grid's named columns.
        If MessageBox.Show("ยืนยันการRollbackข้อมูลหรือไม่", "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then

            If EditFormat <> "Examine" Then

                Result = RollBackRecord(dgvHistory.Rows(Rid).Cells(ColOfficerid.Name).Value.ToString)
            Else
                Result = RollBackExamine(dgvHistory.Rows(Rid).Cells(ColEditID.Name).Value.ToString, dgvHistory.Rows(Rid).Cells(ColOfficerid.Name).Value.ToString)
            End If

            If Result Then
                MessageBox.Show(getMessage("บันทึกข้อมูลเรียบร้อยแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                ' Re-running the search refreshes both grids and reloads the detail of the current
                ' history row.
                btnSearch_Click(sender, e)
            End If
        End If

        If EditFormat = "Examine" Then
            For Each dr As DataRow In dtTransec.Rows

                'Lock Unit 
                Dim StrUnitSql As String = String.Format("select unitid from lib_acqrecord where acqrecid = {0} group by unitid", dr("acqrecid").ToString)
                acqRecord.LockUnit(db.GetResult(StrUnitSql), "0")
            Next
        End If

    End Sub

    ''' <summary>
    ''' Loads history for the pickers' starting dates as soon as the form opens.
    ''' </summary>
    Private Sub FrmAcqRollBack_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        btnSearch_Click(sender, e)
    End Sub

    Private Sub dgvHistory_CellClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvHistory.CellClick

    End Sub
End Class
