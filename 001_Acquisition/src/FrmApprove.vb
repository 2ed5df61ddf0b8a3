' Shows the item titles of one approve order in a grid, lets the user approve or reject each title
' and set an approved quantity, and then writes the decision to Oracle in one transaction. The
' constructor fills the grid through Load_Detail in insert mode or Load_Edit otherwise, and both
' store the query result in ResourceDT and the first row's upid in _UPID. BtnSave_Click checks
' quantities, reasons and the chosen date before it calls Save_Approve. For each grid row,
' Save_Approve approves and charges the first N item records of the title and rejects the rest,
' then marks the order header, commits, and sends mail for the approved and rejected item ids.
' CellClick keeps the two decision checkboxes opposite to each other and keeps the approved
' quantity in step with them.
Imports BelsaVik.DataGridViewInheritControl
Imports BelsaVik.Database
Imports Oracle.ManagedDataAccess.Client

Public Class FrmApprove

    Inherits BelsaVik._inheritForm

    ''' <summary>
    ''' Forms part of the error codes "06.formId.method.1" shown in the catch blocks, which tell
    ''' which method failed.
    ''' </summary>
    Private formId As Integer = GlobalVar._FrmApprove
    Dim objResource As New Resource
    Dim objApv As New Approve
    Dim objPolicy As New Policy
    Private objclass As New AcqClass  'Added 02/10/2561
    ''' <summary>
    ''' Key of the approve order. It is passed to every load, item lookup and update in this form.
    ''' </summary>
    Dim _APPORID As String = ""
    Dim strSQL As String = ""
    Dim APVList As New ArrayList
    Dim NoAPVList As New ArrayList
    Dim ItemIDList As String = ""
    Dim ACQITEMAPVList As New ArrayList
    Dim ACQITEMNoAPVList As New ArrayList
    Dim ACQBIBList As String = ""
    ''' <summary>
    ''' Rows returned by the last load. Save_Approve selects from it by acqbibid to find the source
    ''' row for each grid line.
    ''' </summary>
    Dim ResourceDT As New DataTable
    ''' <summary>
    ''' Taken from the first loaded row only, and used for every QueryBIBandITEMAPV call in
    ''' Save_Approve.
    ''' </summary>
    Dim _UPID As String = ""
    Private objDbExecute As DbExecute

    ''' <summary>
    ''' The mode decides which load runs. Load_Detail reads with arguments 0, 99 and Load_Edit with
    ''' 2, 99 for the same order.
    ''' </summary>
    Public Sub New(ByVal APPORID As String, ByVal mode As BelsaVik.OpenMode)
        Me.InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        _APPORID = APPORID
        If mode = BelsaVik.OpenMode.Insert Then
            Load_Detail()
            ' Load_Detail already adds rows as approved with an empty reason. This loop sets those
            ' cells again, so every row opens fully approved.
            For i As Integer = 0 To dgvApprove.RowCount - 1
                dgvApprove.Rows(i).Cells("Colapprove").Value = CType("True", Boolean)
                dgvApprove.Rows(i).Cells("Colnotapprove").Value = CType("False", Boolean)
                dgvApprove.Rows(i).Cells("Colapvreason").Value = ""
            Next
        Else
            ' Every mode other than Insert reloads a saved decision, including the stored
            ' APVCOMMENT as the reason.
            Load_Edit()
        End If
    End Sub

    Private Sub Load_Edit()
        Try
            ' If the result is empty the grid is cleared and _UPID keeps its previous value, so a
            ' later save finds no rows to process.
            ResourceDT = objApv.QueryAcqiteminAPVDOC(_APPORID, 2, 99)
            If ResourceDT Is Nothing OrElse ResourceDT.Rows.Count = 0 Then
                dgvApprove.Rows.Clear()
            Else
                With ResourceDT
                    _UPID = .Rows(0).Item("upid").ToString
                    For i As Integer = 0 To ResourceDT.Rows.Count - 1
                        ' Cell order is a text "False", the sequence number i+1, acqbibid, upid,
                        ' an empty unit cell, budgetid, price, title, approve True, not-approve
                        ' False, qty twice and the stored comment. Because qty fills both quantity
                        ' cells, the approved quantity starts equal to the requested one. Price
                        ' goes through CDbl and "#,##0.00", so 1234.5 shows as "1,234.50". A price
                        ' that cannot be converted throws and reaches the catch below.
                        dgvApprove.Rows.Add(New Object() {CStr(False), (i + 1).ToString, .Rows(i).Item("acqbibid").ToString, .Rows(i).Item("upid").ToString,
                                                      "", .Rows(i).Item("budgetid").ToString, CDbl(.Rows(i).Item("price").ToString).ToString("#,##0.00"), .Rows(i).Item("itemTitle").ToString, CType("True", Boolean), CType("False", Boolean), .Rows(i).Item("qty").ToString, .Rows(i).Item("qty").ToString, .Rows(i).Item("APVCOMMENT").ToString})
                    Next
                End With
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 1, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
    Private Sub Load_Detail()
        Try
            ResourceDT = objApv.QueryAcqiteminAPVDOC(_APPORID, 0, 99)
            If ResourceDT Is Nothing OrElse ResourceDT.Rows.Count = 0 Then
                dgvApprove.Rows.Clear()
            Else
                With ResourceDT
                    _UPID = .Rows(0).Item("upid").ToString
                    For i As Integer = 0 To ResourceDT.Rows.Count - 1
                        ' Same cell layout as Load_Edit, except that the unit cell holds unitid
                        ' and the reason cell starts empty.
                        dgvApprove.Rows.Add(New Object() {CStr(False), (i + 1).ToString, .Rows(i).Item("acqbibid").ToString, .Rows(i).Item("upid").ToString, .Rows(i).Item("unitid").ToString, .Rows(i).Item("budgetid").ToString, CDbl(.Rows(i).Item("price").ToString).ToString("#,##0.00"), .Rows(i).Item("itemTitle").ToString, CType("True", Boolean), CType("False", Boolean), .Rows(i).Item("qty").ToString, .Rows(i).Item("qty").ToString, ""})
                    Next
                End With
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 2, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Sub Select_ACQBIBIDList()
        APVList = New ArrayList
        For Each dgv_Row As DataGridViewRow In dgvApprove.Rows
            APVList.Add(dgv_Row.Cells("Colacqbibid").Value.ToString)
        Next
        If APVList.Count = 0 Then
            Me.Cursor = Cursors.Default
            Exit Sub
        End If
        ACQBIBList = ""
        For Each str As String In APVList
            ACQBIBList += str.ToString & ","
        Next
        ACQBIBList = Mid(ACQBIBList, 1, Len(ACQBIBList) - 1)
    End Sub

    ''' <summary>
    ''' Returns True only after the transaction commits. A failed connection returns False with no
    ''' message. For each grid row it loads the title's item records and compares them with the
    ''' row's approved quantity, so each item either passes the budget checks, is charged and
    ''' becomes 304, or is written as 303 with the row's reason.
    ''' </summary>
    Private Function Save_Approve() As Boolean
        Dim S_Itemid As String = ""
        Dim F_Itemid As String = ""
        Dim ItemUnitList As New ArrayList
        Dim ServerTime As String = objclass.GetServerTime
        ' The server date in yyyyMMdd form. The budget dates are compared with it as strings, and
        ' for eight-digit strings this comparison follows calendar order.
        Dim usedate As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd", True)  'Added 02/10/2561
        Dim DBExec As New DbExecute
        If DBExec.OpenConn(Nothing) Then
            Dim CMD As OracleCommand = DBExec.Conn.CreateCommand
            ' Every write below runs on CMD under this transaction, so the catch block can undo
            ' all rows together.
            Dim TRUN As OracleTransaction = DBExec.Conn.BeginTransaction
            CMD.Transaction = TRUN
            Try
                ACQITEMAPVList = New ArrayList
                For Each dgv_row As DataGridViewRow In dgvApprove.Rows
                    ' An approved quantity of "0" sends the row to the Else branch, where every
                    ' item of the title is rejected.
                    If dgv_row.Cells("ColacpQty").Value.ToString <> "0" Then
                        Dim qty As Integer = CInt(dgv_row.Cells("ColacpQty").Value.ToString)
                        Dim Req_qty As Integer = CInt(dgv_row.Cells("Colqty").Value.ToString)
                        Dim cnt As Integer = 0
                        Dim ACQITEMDT As New DataTable
                        Dim RowItemList As New ArrayList
                        Dim UnitFilter As String = "acqbibid = " & dgv_row.Cells("Colacqbibid").Value.ToString & ""
                        Dim ResourceROW() As DataRow = ResourceDT.Select(UnitFilter)
                        ' Fetches the individual item records (302) of this title within the order
                        ' and _UPID, through the transaction's command.
                        ACQITEMDT = objApv.QueryBIBandITEMAPV(302, _APPORID, ResourceROW(0).Item("acqbibid").ToString, _UPID, CMD)
                        For a As Integer = 0 To ACQITEMDT.Rows.Count - 1
                            RowItemList.Add(ACQITEMDT.Rows(a).Item("acqitemid").ToString)
                        Next
                        Dim dt As New DataTable
                        S_Itemid = ""
                        For Each dgv_BibID As String In RowItemList
                            ' The first qty records in query order are approved and the rest are
                            ' rejected. For example, with 5 records and qty 3, records 1 to 3
                            ' become 304 and records 4 and 5 become 303 with the row's reason.
                            If cnt < qty Then
                                ' Per-item details: upid, unitid, budgetid, netprice and unitname.
                                ' The budget checks and the charge below use them.
                                dt = objResource.QueryAcqItemIDFromAcqBibID("302", "", dgv_BibID.ToString, "", "")
                                '------------------------------ Added 02/10/2561 ----------------------------------------------
                                Dim dtStatus As New DataTable
                                ' Reads the budget row linked to the item's unit policy (upid)
                                ' through lib_acqunitpolicy.
                                strSQL = "select b.* from lib_acqbudget b,lib_acqunitpolicy uc where uc.upid=:upid"
                                strSQL &= " and uc.budgetid=b.budgetid"
                                Dim da As New OracleDataAdapter(strSQL, DBExec.Conn)
                                da.SelectCommand.Parameters.Add(":upid", dt.Rows(0).Item("upid").ToString)
                                da.Fill(dtStatus)
                                Dim status As String = dtStatus.Rows(0).Item("status").ToString
                                If dtStatus.Rows.Count > 0 Then
                                    Dim startdate As String = dtStatus.Rows(0).Item("startdate").ToString
                                    Dim enddate As String = dtStatus.Rows(0).Item("enddate").ToString
                                    Dim lastusedate As String = dtStatus.Rows(0).Item("lastusedate").ToString
                                    Dim LASTTRANSACDATE As String = dtStatus.Rows(0).Item("LASTTRANSACDATE").ToString

                                    ' Status "1" goes on to the date checks. Status "3" ends the
                                    ' save with no message. Any other status warns and ends it.
                                    If status = "1" Then
                                    ElseIf status = "3" Then 'หมดอายุ
                                        Return False
                                    Else
                                        MessageBox.Show(getMessage("งบประมาณ : ") & dt.Rows(0).Item("unitname").ToString & vbNewLine & getMessage("ไม่อยู่ในสถานะให้ใช้งานได้"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                        Return False
                                    End If

                                    ' The date checks run in this order: last use date, end date,
                                    ' then start date. The first one that fails shows its warning
                                    ' and the save returns False.
                                    If usedate > lastusedate Then
                                        MessageBox.Show(getMessage("งบประมาณ : ") & dt.Rows(0).Item("unitname").ToString & vbNewLine & getMessage("ไม่อยู่ในช่วงเวลาการอนุญาตให้ใช้งบประมาณ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                        Return False
                                    End If
                                    If usedate > enddate Then
                                        MessageBox.Show(getMessage("งบประมาณ : ") & dt.Rows(0).Item("unitname").ToString & vbNewLine & getMessage("ไม่สามารถตัดงบประมาณได้ เนื่องจากเกินวันสิ้นสุดงบประมาณแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                        Return False
                                    End If
                                    If usedate < startdate Then
                                        MessageBox.Show(getMessage("งบประมาณ : ") & dt.Rows(0).Item("unitname").ToString & vbNewLine & getMessage("ไม่สามารถตัดงบประมาณได้ เนื่องจากยังไม่ถึงวันใช้งบประมาณ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                        Return False
                                    End If
                                End If
                                '----------------------------------------------------------------------------------------------
                                Dim balance As Double = objPolicy.CheckBalance(dt.Rows(0).Item("upid").ToString, 0, CMD)
                                If status <> "3" Then
                                    If balance <= 0 Then
                                        MessageBox.Show(getMessage("งบประมาณ : ") & dt.Rows(0).Item("unitname").ToString & vbNewLine & getMessage("มีงบประมาณไม่เพียงพอในการอนุมัติสั่งซื้อ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                        Return False
                                    ElseIf balance < CDbl(dt.Rows(0).Item("netprice").ToString) Then
                                        MessageBox.Show(getMessage("งบประมาณ : ") & dt.Rows(0).Item("unitname").ToString & vbNewLine & getMessage("มีงบประมาณไม่เพียงพอในการอนุมัติสั่งซื้อ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                        Return False
                                    End If
                                End If
                                ' ------------ ตัดงบ ------------------
                                strSQL = objPolicy.INSERT_TRANSACTION(dgv_BibID.ToString, dt.Rows(0).Item("unitid").ToString,
                                                                 dt.Rows(0).Item("budgetid").ToString, CDbl(dt.Rows(0).Item("netprice").ToString), "9",
                                                                 _APPORID, "ตัดงบประมาณประมาณการ", CMD, dt.Rows(0).Item("upid").ToString, False)
                                CMD.CommandText = strSQL
                                CMD.ExecuteNonQuery()
                                strSQL = objPolicy.UpdateBalance(dt.Rows(0).Item("upid").ToString, CDbl(dt.Rows(0).Item("netprice").ToString), "temp", CMD)
                                CMD.CommandText = strSQL
                                CMD.ExecuteNonQuery()
                                '------------------------------------------------------------------
                                strSQL = "update lib_acqitem set"
                                strSQL += " APPROVEFLAG=1"
                                strSQL += " ,PROCESSID=304"
                                strSQL += " where acqitemid = :itemid"
                                CMD.CommandText = strSQL
                                ' CMD is reused for every statement, so the previous statement's
                                ' parameters are cleared before new ones are bound.
                                CMD.Parameters.Clear()
                                CMD.Parameters.Add(":itemid", dgv_BibID.ToString)
                                CMD.ExecuteNonQuery()
                                ' Collected for the approval mail that is sent after commit.
                                ACQITEMAPVList.Add(dgv_BibID.ToString)
                            Else
                                ' Records past the approved quantity are written as not approved
                                ' (303), with the grid row's reason as APVCOMMENT.
                                strSQL = "update lib_acqitem set"
                                strSQL += " APPROVEFLAG=0"
                                strSQL += " ,PROCESSID=303"
                                strSQL += ",APVCOMMENT= :reason"
                                strSQL += " where acqitemid = :itemid"
                                CMD.CommandText = strSQL
                                CMD.Parameters.Clear()
                                CMD.Parameters.Add(":reason", dgv_row.Cells("Colapvreason").Value.ToString)
                                CMD.Parameters.Add(":itemid", dgv_BibID.ToString)
                                CMD.ExecuteNonQuery()
                                ' Collected for the rejection mail.
                                ACQITEMNoAPVList.Add(dgv_BibID.ToString)
                            End If
                            cnt += 1
                        Next
                    Else
                        Dim ACQITEMDT As New DataTable
                        Dim UnitFilter As String = "acqbibid = " & dgv_row.Cells("Colacqbibid").Value.ToString & ""
                        Dim ResourceROW() As DataRow = ResourceDT.Select(UnitFilter)
                        ' A title with quantity 0 has all of its records rejected in a single
                        ' statement.
                        ACQITEMDT = objApv.QueryBIBandITEMAPV(302, _APPORID, ResourceROW(0).Item("acqbibid").ToString, _UPID, CMD)
                        For a As Integer = 0 To ACQITEMDT.Rows.Count - 1
                            ACQITEMNoAPVList.Add(ACQITEMDT.Rows(a).Item("acqitemid").ToString)
                        Next
                        F_Itemid = ""
                        For a As Integer = 0 To ACQITEMDT.Rows.Count - 1
                            F_Itemid += ACQITEMDT.Rows(a).Item("acqitemid").ToString & ","
                        Next
                        ' The ids are joined with commas, and Mid drops the trailing comma, so
                        ' "11,12," becomes "11,12" for the IN list.
                        F_Itemid = Mid(F_Itemid, 1, Len(F_Itemid) - 1)
                        strSQL = "update lib_acqitem set"
                        strSQL += " APPROVEFLAG=0"
                        strSQL += " ,PROCESSID=303"
                        strSQL += ",APVCOMMENT= :reason"
                        strSQL += " where acqitemid in (" & F_Itemid & ")"
                        CMD.CommandText = strSQL
                        CMD.Parameters.Clear()
                        CMD.Parameters.Add(":reason", dgv_row.Cells("Colapvreason").Value.ToString)
                        CMD.ExecuteNonQuery()
                    End If
                Next

                ' After all rows are processed, the order header gets status 1, the date picked in
                ' the form and the server time.
                strSQL = "update LIB_ACQAPPROVEORDER set"
                strSQL += " APPORSTATUS=1"
                strSQL += ",APPORDATE= :appordate"
                strSQL += ", APPORTIME= :apportime"
                strSQL += " where APPORID= :apporid"
                CMD.CommandText = strSQL
                CMD.Parameters.Clear()
                CMD.Parameters.Add(":appordate", DateTimePicker.Value.ToString("yyyyMMdd"))
                CMD.Parameters.Add(":apportime", ServerTime)
                CMD.Parameters.Add(":apporid", _APPORID)
                CMD.ExecuteNonQuery()
                ' Commit happens before any mail is sent, so mail is built only from work that was
                ' saved.
                TRUN.Commit()
                DBExec.CloseConn(Nothing)

                If ACQITEMAPVList.Count <> 0 Then
                    S_Itemid = ""
                    For Each str As String In ACQITEMAPVList
                        S_Itemid += str.ToString & ","
                    Next
                    S_Itemid = Mid(S_Itemid, 1, Len(S_Itemid) - 1)

                    ' Approved ids are mailed with process 304 and rejected ids with 303. The
                    ' result of SendMailProcess does not change what this method returns.
                    If objPolicy.SendMailProcess(304, S_Itemid, Policy.mailType.user, 1) = True Then
                    End If
                End If
                If ACQITEMNoAPVList.Count <> 0 Then
                    F_Itemid = ""
                    For Each str As String In ACQITEMNoAPVList
                        F_Itemid += str.ToString & ","
                    Next
                    F_Itemid = Mid(F_Itemid, 1, Len(F_Itemid) - 1)
                    If objPolicy.SendMailProcess(303, F_Itemid, Policy.mailType.user, 1) = True Then
                    End If
                End If
                Return True
            Catch ex As Exception
                ' Any exception in the loop rolls back every charge and status change, then shows
                ' code 06.formId.3.1.
                TRUN.Rollback()
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 3, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            Finally
                DBExec.CloseConn(Nothing)
            End Try
        End If
        Return False
    End Function

    ''' <summary>
    ''' The checks stop at the first row that fails. The quantity must be numeric, and a quantity of
    ''' 0 needs a reason. With no reason, the approved quantity must equal the requested one, so
    ''' requested 5 with approved 3 is blocked until a reason is typed in.
    ''' </summary>
    Private Sub BtnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSave.Click
        For i As Integer = 0 To dgvApprove.RowCount - 1
            If Not IsNumeric(dgvApprove.Rows(i).Cells("ColacpQty").Value.ToString) Then
                MessageBox.Show(getMessage("รายการที่ ") & dgvApprove.Rows(i).Cells("ColNO").Value.ToString & getMessage("โปรดระบุจำนวนเป็นตัวเลข"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            Else
                If dgvApprove.Rows(i).Cells("ColacpQty").Value.ToString = "0" Then  ' update 0 ให้เก็บค่า ไม่อนุมัติของหน่วยงานนั้น
                    If dgvApprove.Rows(i).Cells("Colapvreason").Value.ToString = "" Then
                        MessageBox.Show(getMessage("รายการที่ ") & dgvApprove.Rows(i).Cells("ColNO").Value.ToString & getMessage("ต้องระบุเหตุผลการพิจารณากรณีไม่อนุมัติ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    End If
                Else
                    If dgvApprove.Rows(i).Cells("Colapvreason").Value.ToString = "" Then
                        If CInt(dgvApprove.Rows(i).Cells("ColacpQty").Value.ToString) > CInt(dgvApprove.Rows(i).Cells("Colqty").Value.ToString) Then
                            MessageBox.Show(getMessage("รายการที่ ") & dgvApprove.Rows(i).Cells("ColNO").Value.ToString & getMessage("จำนวนที่อนุมัติต้องไม่เกินจำนวนที่ขออนุมัติ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            Exit Sub
                        Else
                            If Not CInt(dgvApprove.Rows(i).Cells("Colqty").Value.ToString) = CInt(dgvApprove.Rows(i).Cells("ColacpQty").Value.ToString) Then
                                MessageBox.Show(getMessage("รายการที่ ") & dgvApprove.Rows(i).Cells("ColNO").Value.ToString & getMessage("ต้องระบุเหตุผลการพิจารณากรณีจำนวนที่อนุมัติไม่เท่ากับจำนวนที่ขออนุมัติ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                Exit Sub
                            End If
                        End If
                    End If
                End If
            End If
        Next

        ' Both dates are compared as yyyyMMdd integers, so an approval date later than the
        ' server's current date is rejected and focus returns to the picker.
        If CInt(Format(DateTimePicker.Value, "yyyyMMdd").ToString) > CInt(BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd", True)) Then
            MessageBox.Show(getMessage("เลือกวันที่พิจารณาอนุมัติต้องไม่เกินวันที่ปัจจุบัน"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            DateTimePicker.Select()
            Exit Sub
        End If
        ' The confirmation defaults to No. A successful save closes the form with OK, and a failed
        ' one closes it with Retry.
        If MessageBox.Show(getMessage("ยืนยันการบันทึกผลการอนุมัติหรือไม่"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
            If Save_Approve() Then
                MessageBox.Show(getMessage("บันทึกผลการอนุมัติสั่งซื้อเรียบร้อยแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Me.DialogResult = Windows.Forms.DialogResult.OK
                Me.Close()
            Else
                Me.DialogResult = Windows.Forms.DialogResult.Retry
                Me.Close()
            End If
        End If

    End Sub
    ''' <summary>
    ''' The checkbox values are set as text. Clicking approve copies the requested quantity into the
    ''' approved quantity, and clicking not-approve sets it to "0", which sends Save_Approve down
    ''' the reject-all path. Exceptions, such as a click on the header row with index -1, are
    ''' ignored.
    ''' </summary>
    Private Sub dgvApprove_CellClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgvApprove.CellClick
        Try
            If dgvApprove.Columns(e.ColumnIndex).Name = "Colapprove" Then
                Me.dgvApprove.Item("Colapprove", e.RowIndex).Value = "True"
                Me.dgvApprove.Item("Colnotapprove", e.RowIndex).Value = "False"
                dgvApprove.Item("ColacpQty", e.RowIndex).Value = dgvApprove.Item("Colqty", e.RowIndex).Value.ToString
            End If
            If dgvApprove.Columns(e.ColumnIndex).Name = "Colnotapprove" Then
                Me.dgvApprove.Item("Colnotapprove", e.RowIndex).Value = "True"
                Me.dgvApprove.Item("Colapprove", e.RowIndex).Value = "False"
                dgvApprove.Item("ColacpQty", e.RowIndex).Value = "0"
            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Closes with Retry, the same result that a failed save returns.
    ''' </summary>
    Private Sub BtnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnClose.Click
        Me.DialogResult = Windows.Forms.DialogResult.Retry
        Me.Close()
    End Sub
End Class
