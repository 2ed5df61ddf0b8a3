' Shows the electronic-database items of one request document, lets the user approve or reject
' each item, and saves the result for one of three request kinds: Trial, Order or Renewal. The
' constructor takes the kind and the document id, sets the query status, and fills dgvApprove
' through the matching Load_ method. BtnSave_Click checks the grid and then calls the matching
' Save_ method. Each Save_ method reads back the grid's approve checkbox, EDBID, UPID and price
' cells and writes its updates in one Oracle transaction. The Order and Renewal savers also check
' budget dates and balance through ApprovedTotal and objpolicy before charging the budget.
Imports System.Data.OleDb
Imports Acquisition.ServiceAcq
Imports BelsaVik
Imports Oracle.ManagedDataAccess.Client
Public Class FrmEDBApprove
    Inherits BelsaVik._inheritForm
    ''' <summary>
    ''' Forms the second part of every error code shown by this form: "06.formId.n.1", where n names
    ''' the failing method (1 to 3 for the loaders, 4 to 6 for the savers).
    ''' </summary>
    Dim formId As Integer = GlobalVar._FrmEDBApprove
    Dim objEDb As New EDB
    Dim objpolicy As New Policy
    Dim objClass As New AcqClass
    ''' <summary>
    ''' Status code passed as the first filter to the detail query; the constructor sets it from the
    ''' request kind, and it stays "" when the kind matches none of the three cases.
    ''' </summary>
    Dim status As String = ""
    ''' <summary>
    ''' Id of the request document; every query and every UPDATE in this form is limited to it.
    ''' </summary>
    Dim _DOCID As String = ""
    ''' <summary>
    ''' Shared SQL buffer reused by all three save methods; each statement overwrites it before it
    ''' is assigned to cmd.CommandText.
    ''' </summary>
    Dim strSQL As String = ""
    ''' <summary>
    ''' Request kind passed to the constructor; BtnSave_Click dispatches on it, so it must be
    ''' exactly "Trial", "Order" or "Renewal" for anything to load or save.
    ''' </summary>
    Dim _TYPE As String = ""
    ''' <summary>
    ''' The status and _DOCID fields must be set before the Load_ call, because each loader passes
    ''' them to its query; for an unknown type no loader runs and the grid stays empty.
    ''' </summary>
    Sub New(ByVal docid As String, ByVal type As String)
        ''This call is required by the Windows Form Designer.
        InitializeComponent()
        _DOCID = docid
        _TYPE = type
        ''Add any initialization after the InitializeComponent() call.
        Select Case type
            Case "Trial"
                status = "201"
                Me.Text = "บันทึกผลการขออนุมัติทดลองใช้ฐานข้อมูลอิเล็กทรอนิกส์"
                Load_TrialDetail()
            Case "Order"
                status = "211"
                Me.Text = "บันทึกผลการขออนุมัติจัดซื้อฐานข้อมูลอิเล็กทรอนิกส์"
                Load_OrderDetail()
            Case "Renewal"
                status = "220"
                Me.Text = "บันทึกผลการขออนุมัติต่ออายุฐานข้อมูลอิเล็กทรอนิกส์"
                Load_RenewalDetail()
        End Select

        ' Sets every loaded row to approved, not rejected and with an empty reason, so saving
        ' without changes approves all items.
        For i As Integer = 0 To dgvApprove.RowCount - 1
            dgvApprove.Rows(i).Cells("Colapprove").Value = CBool("True")
            dgvApprove.Rows(i).Cells("Colnotapprove").Value = CBool("False")
            dgvApprove.Rows(i).Cells("Colapvreason").Value = ""
        Next
    End Sub
    ''' <summary>
    ''' The total price of the approved rows of budget unit upid.
    ''' </summary>
    Private Function ApprovedTotal(ByVal upid As String) As Double
        ' Keeps only rows whose approve cell reads "True" and whose UPID matches, and sums their
        ' prices; for example, approved rows of one unit priced 6000 and 5000 give 11000, and a
        ' rejected row of that unit is left out.
        Return dgvApprove.Rows.Cast(Of DataGridViewRow).Where(Function(r) r.Cells("Colapprove").Value.ToString = "True" AndAlso r.Cells("ColUPID").Value.ToString = upid).Sum(Function(r) CDbl(r.Cells("ColEDBPRICE").Value.ToString))
    End Function
    ''' <summary>
    ''' Fills the grid with the items of a renewal document, ten cells per row, the last being
    ''' OLDEDBID.
    ''' </summary>
    Private Sub Load_RenewalDetail()
        Try
            Dim tb As New DataTable
            tb = objEDb.QueryEDBRenewalApprove(status, "", _DOCID, "", "9999", "9999", "", False, True)
            Dim i As Integer = 0
            dgvApprove.Rows.Clear()
            With tb
                For i = 0 To .Rows.Count - 1
                    ' Cell order must match the grid's column order, because the save methods read
                    ' these values back by column name (ColEDBID, ColUPID, ColEDBPRICE); CDbl
                    ' throws on an empty or non-numeric price, which ends the loop and shows the
                    ' error with the rows added so far.
                    dgvApprove.Rows.Add(CStr(False), (i + 1).ToString, .Rows(i).Item("EDBTITLE").ToString, CBool("True"), CBool("False"), "", .Rows(i).Item("EDBID").ToString, .Rows(i).Item("upid").ToString, CDbl(.Rows(i).Item("EDBPRICE").ToString), .Rows(i).Item("OLDEDBID").ToString)
                Next
            End With
            grbDetail.Text = "รายการฐานข้อมูลที่ขออนุมัติต่ออายุ"
        Catch ex As Exception
            ' Error code 06.formId.1.1 identifies a failure while loading renewal items.
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 1, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
    ''' <summary>
    ''' Fills the grid with the items of an order document; the rows have nine cells, with no
    ''' OLDEDBID.
    ''' </summary>
    Private Sub Load_OrderDetail()
        Try
            Dim tb As New DataTable
            tb = objEDb.QueryEDBApprove(status, "", _DOCID, "", "9999", False, "9999")
            Dim i As Integer = 0
            dgvApprove.Rows.Clear()
            With tb
                For i = 0 To .Rows.Count - 1
                    ' The numbering cell is i + 1, so the first item shows as 1; BtnSave_Click
                    ' quotes this number when a rejection reason is missing.
                    dgvApprove.Rows.Add(CStr(False), (i + 1).ToString, .Rows(i).Item("EDBTITLE").ToString, CBool("True"), CBool("False"), "", .Rows(i).Item("EDBID").ToString, .Rows(i).Item("upid").ToString, CDbl(.Rows(i).Item("EDBPRICE").ToString))
                Next
            End With
            grbDetail.Text = "รายการฐานข้อมูลที่ขออนุมัติจัดซื้อ"
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 2, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the grid with the items of a trial document; only title and EDBID are needed, since
    ''' trial approval touches no budget.
    ''' </summary>
    Private Sub Load_TrialDetail()
        Try
            Dim tb As New DataTable
            ' Trial rows fill only the first seven columns, so ColUPID and ColEDBPRICE stay empty.
            ' Save_ApproveTrial never reads them.
            tb = objEDb.QueryEDBApproveTrial(status, "", _DOCID, "", "9999", False, "9999", "", True)
            Dim i As Integer = 0
            dgvApprove.Rows.Clear()
            With tb
                For i = 0 To .Rows.Count - 1
                    dgvApprove.Rows.Add(CStr(False), (i + 1).ToString, .Rows(i).Item("EDBTITLE").ToString, CBool("True"), CBool("False"), "", .Rows(i).Item("EDBID").ToString)
                Next
            End With
            grbDetail.Text = "รายการฐานข้อมูลที่ขออนุมัติทดลองใช้"
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 3, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    ''' <summary>
    ''' Writes trial results for every grid row inside one transaction: approved items get flag 1
    ''' and status 202, all other items get flag 3 and status 203, and each row also updates the
    ''' trial document header.
    ''' </summary>
    Private Function Save_ApproveTrial() As Boolean
        Dim db As New Database.DbExecute
        With db
            Dim conn As OracleConnection = Nothing
            ' OpenConn gives the connection through db.Conn; if it fails, nothing runs and the
            ' function ends with no explicit return value.
            If .OpenConn(conn) Then
                Dim cmd As OracleCommand = db.Conn.CreateCommand
                Dim transaction As OracleTransaction
                transaction = db.Conn.BeginTransaction()
                cmd.Transaction = transaction
                Try
                    ' Every row is written, approved or not, so the items of the document get a
                    ' result in one pass.
                    For Each row As DataGridViewRow In dgvApprove.Rows
                        If row.Cells("Colapprove").Value.ToString = "True" Then
                            strSQL = "update lib_acqedb set EDBTRIALAPPROVEFLAG=" & 1 & ",EDBSTATUS=202"
                            strSQL &= " where EDBTRID=:docid and EDBID=:edbid"
                            cmd.CommandText = strSQL
                            ' ODP.NET binds parameters by position unless BindByName is set, so
                            ' the Add calls follow the order in which :docid and :edbid appear in
                            ' the SQL.
                            cmd.Parameters.Add("docid", _DOCID)
                            cmd.Parameters.Add("edbid", row.Cells("ColEDBID").Value.ToString)
                            cmd.ExecuteNonQuery()
                            ' The same command object is reused for the next statement, so its
                            ' parameters must be cleared; otherwise the next Add calls would be
                            ' appended to the old ones.
                            cmd.Parameters.Clear()

                            strSQL = "update lib_acqedbtrialorder set EDBTRSTATUS=202"
                            strSQL &= " where EDBTRID=:docid"
                            cmd.CommandText = strSQL
                            cmd.Parameters.Add("docid", _DOCID)
                            cmd.ExecuteNonQuery()
                            cmd.Parameters.Clear()

                        Else
                            strSQL = "update lib_acqedb set EDBTRIALAPPROVEFLAG=" & 3 & ",EDBSTATUS=203"
                            strSQL &= " where EDBTRID=:docid and EDBID=:edbid"
                            cmd.CommandText = strSQL
                            cmd.Parameters.Add("docid", _DOCID)
                            cmd.Parameters.Add("edbid", row.Cells("ColEDBID").Value.ToString)
                            cmd.ExecuteNonQuery()
                            cmd.Parameters.Clear()

                            strSQL = "update lib_acqedbtrialorder set EDBTRSTATUS=203"
                            strSQL &= " where EDBTRID=:docid"
                            cmd.CommandText = strSQL
                            cmd.Parameters.Add("docid", _DOCID)
                            cmd.ExecuteNonQuery()
                            cmd.Parameters.Clear()
                        End If
                    Next
                    ' Commit happens only after every row has been written, so an exception on any
                    ' row rolls back the updates of all earlier rows too.
                    transaction.Commit()
                    db.CloseConn(conn)
                    Return True
                Catch ex As Exception
                    ' Rolls back every update of this save before showing error code
                    ' 06.formId.4.1.
                    transaction.Rollback()
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 4, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Return False
                Finally
                    db.CloseConn(conn)
                End Try
            End If
        End With
    End Function

    ''' <summary>
    ''' For each approved row, checks the row's budget (status, date window, balance), then records
    ''' a budget transaction, lowers the balance, and marks the item and order document approved
    ''' (212); rejected rows get flag 2 and status 213. The first failed check returns False before
    ''' the commit.
    ''' </summary>
    Private Function Save_ApproveOrder() As Boolean
        ' serveryear holds the server date as yyyyMMdd text, for example "20240315", and is
        ' compared as a string with the budget dates below.
        Dim unit As String = "", servertime As String = objClass.GetServerTime, serveryear As String = Dates.DateTime.GetServerDateTime("yyyyMMdd", True)
        Dim db As New Database.DbExecute
        With db
            Dim conn As OracleConnection = Nothing
            If .OpenConn(conn) Then
                Dim cmd As OracleCommand = db.Conn.CreateCommand
                Dim transaction As OracleTransaction
                transaction = db.Conn.BeginTransaction()
                cmd.Transaction = transaction
                Try
                    For Each row As DataGridViewRow In dgvApprove.Rows
                        If row.Cells("Colapprove").Value.ToString = "True" Then
                            Dim tb As New DataTable
                            Dim status_bg As String, unitid As String, budgetid As String, start_date As String, end_date As String, last_usedate As String, last_transacdate As String, budgetbalance As Double
                            ' Joins the unit policy given by the row's UPID to its budget and
                            ' unit; the first row of the result supplies the budget status, unit
                            ' name, unit id and budget id.
                            strSQL = "select b.*,u.UNITNAMETHAI,u.unitid from lib_acqbudget b,lib_acqunitpolicy uc,lib_acqunit u where uc.upid=:upid"
                            strSQL &= " and uc.budgetid=b.budgetid and u.unitid=uc.unitid"
                            Dim oda As New OracleDataAdapter(strSQL, .Conn)
                            oda.SelectCommand.Parameters.Add("upid", row.Cells("ColUPID").Value.ToString)
                            oda.Fill(tb)
                            status_bg = tb.Rows(0).Item("status").ToString
                            unit = tb.Rows(0).Item("UNITNAMETHAI").ToString
                            unitid = tb.Rows(0).Item("UNITID").ToString
                            budgetid = tb.Rows(0).Item("BUDGETID").ToString
                            If tb.Rows.Count > 0 Then
                                start_date = tb.Rows(0).Item("startdate").ToString
                                end_date = tb.Rows(0).Item("enddate").ToString
                                last_usedate = tb.Rows(0).Item("lastusedate").ToString
                                last_transacdate = tb.Rows(0).Item("LASTTRANSACDATE").ToString
                                ' Only budget status "1" lets the save go on; "3" returns False
                                ' without a message, and any other status shows the warning naming
                                ' the unit.
                                If status_bg <> "1" Then
                                    If status_bg = "3" Then
                                        Return False
                                    Else
                                        MessageBox.Show(getMessage("งบประมาณ : ") & unit & vbCrLf & _
                                                                        getMessage("ไม่อยู่ในสถานะให้ใช้งานได้"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                        Return False
                                    End If
                                Else
                                    ' These are string comparisons, which follow date order only
                                    ' when the stored dates use the same yyyyMMdd form; for
                                    ' example, with serveryear "20240315" and lastusedate
                                    ' "20240301" the first check refuses the save.
                                    If serveryear > last_usedate Then
                                        MessageBox.Show(getMessage("งบประมาณ : ") & unit & vbCrLf & _
                                                        getMessage("ไม่อยู่ในช่วงเวลาการอนุญาตให้ใช้งบประมาณ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                        Return False
                                    ElseIf serveryear > end_date Then
                                        MessageBox.Show(getMessage("งบประมาณ : ") & unit & vbCrLf & _
                                         getMessage("ไม่สามารถตัดงบประมาณได้ เนื่องจากเกินวันสิ้นสุดงบประมาณแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                        Return False
                                    ElseIf serveryear < start_date Then
                                        MessageBox.Show(getMessage("งบประมาณ : ") & unit & vbCrLf & _
                                                        getMessage("ไม่สามารถตัดงบประมาณได้ เนื่องจากยังไม่ถึงวันใช้งบประมาณ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                        Return False
                                    End If
                                End If
                            End If

                            ' CheckBalance reads the committed balance on a connection of its own, so
                            ' it is compared with the total of the approved rows of this row's unit.
                            budgetbalance = objpolicy.CheckBalance(row.Cells("ColUPID").Value.ToString, 0, cmd)
                            If status_bg = "3" Then
                            Else
                                ' A balance of zero or less is refused first; otherwise the
                                ' balance must cover the whole approved total of this unit, for
                                ' example balance 10000 against approved rows of 6000 and 5000
                                ' (11000) is refused at the first of them.
                                If budgetbalance <= 0 Then
                                    MessageBox.Show(getMessage("งบประมาณ : ") & unit & vbCrLf & _
                                        getMessage("มีงบประมาณไม่เพียงพอในการอนุมัติสั่งซื้อ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                    Return False
                                ElseIf budgetbalance < ApprovedTotal(row.Cells("ColUPID").Value.ToString) Then
                                    MessageBox.Show(getMessage("งบประมาณ : ") & unit & vbCrLf & _
                                            getMessage("มีงบประมาณไม่เพียงพอในการอนุมัติสั่งซื้อ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                    Return False
                                End If
                            End If

                            'trans insert
                            strSQL = objpolicy.INSERT_TRANSACTION(row.Cells("ColEDBID").Value.ToString, unitid, budgetid, CDbl(row.Cells("ColEDBPRICE").Value.ToString), "9", _DOCID, "ตัดงบประมาณประมาณการ (E-DB)", cmd, row.Cells("ColUPID").Value.ToString, True)
                            cmd.CommandText = strSQL
                            cmd.ExecuteNonQuery()

                            'update budget balance
                            strSQL = objpolicy.UpdateBalance(row.Cells("ColUPID").Value.ToString, CDbl(row.Cells("ColEDBPRICE").Value.ToString), "temp", cmd)
                            cmd.CommandText = strSQL
                            cmd.ExecuteNonQuery()

                            ' Marks this item approved (flag 1, status 212) and the order document
                            ' 212; any approved row is enough to set the document to 212.
                            strSQL = "update lib_acqedb set EDBORAPPROVEFLAG=" & 1 & ",EDBSTATUS=212"
                            strSQL &= " where EDBORID=:docid and EDBID=:edbid"
                            cmd.CommandText = strSQL
                            cmd.Parameters.Add("docid", _DOCID)
                            cmd.Parameters.Add("edbid", row.Cells("ColEDBID").Value.ToString)
                            cmd.ExecuteNonQuery()
                            cmd.Parameters.Clear()

                            strSQL = "update lib_acqedborder set EDBORSTATUS=212"
                            strSQL &= " where EDBORID=:docid"
                            cmd.CommandText = strSQL
                            cmd.Parameters.Add("docid", _DOCID)
                            cmd.ExecuteNonQuery()
                            cmd.Parameters.Clear()

                            '************************************************************************************************
                        Else
                            ' Rejected item gets flag 2 and status 213.
                            strSQL = "update lib_acqedb set EDBORAPPROVEFLAG=" & 2 & ",EDBSTATUS=213"
                            strSQL &= " where EDBORID=:docid and EDBID=:edbid"
                            cmd.CommandText = strSQL
                            cmd.Parameters.Add("docid", _DOCID)
                            cmd.Parameters.Add("edbid", row.Cells("ColEDBID").Value.ToString)
                            cmd.ExecuteNonQuery()
                            cmd.Parameters.Clear()

                            ' The EDBORSTATUS<>212 filter keeps a document that already has an
                            ' approved row at 212; for example, with rows approved then rejected,
                            ' the document stays 212, and with rejected then approved it ends at
                            ' 212 as well.
                            strSQL = "update lib_acqedborder set EDBORSTATUS=213"
                            strSQL &= " where EDBORID=:docid and EDBORSTATUS<>212"
                            cmd.CommandText = strSQL
                            cmd.Parameters.Add("docid", _DOCID)
                            cmd.ExecuteNonQuery()
                            cmd.Parameters.Clear()
                        End If
                    Next
                    ' Commit covers the budget transactions, balance updates and status updates of
                    ' all rows together.
                    transaction.Commit()
                    db.CloseConn(conn)
                    Return True
                Catch ex As Exception
                    transaction.Rollback()
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 5, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Return False
                Finally
                    db.CloseConn(conn)
                End Try
            End If
        End With
    End Function
    ''' <summary>
    ''' Same budget checks and charges as Save_ApproveOrder, applied to a renewal document: approved
    ''' items get status 221 and flag 1, rejected items status 222 and flag 2, and the renewal
    ''' header is updated for each row.
    ''' </summary>
    Private Function Save_ApproveRenewal() As Boolean
        Dim unit As String = "", servertime As String = objClass.GetServerTime, serveryear As String = Dates.DateTime.GetServerDateTime("yyyyMMdd", True)
        Dim db As New Database.DbExecute
        With db
            Dim conn As OracleConnection = Nothing
            If .OpenConn(conn) Then
                Dim cmd As OracleCommand = db.Conn.CreateCommand
                Dim transaction As OracleTransaction
                transaction = db.Conn.BeginTransaction()
                cmd.Transaction = transaction
                Try
                    For Each row As DataGridViewRow In dgvApprove.Rows
                        ' Only approved rows reach the budget lookup and checks; rejected rows go
                        ' straight to the status updates.
                        If row.Cells("Colapprove").Value.ToString = "True" Then
                            Dim tb As New DataTable
                            Dim status_bg As String, unitid As String, budgetid As String, start_date As String, end_date As String, last_usedate As String, last_transacdate As String, budgetbalance As Double
                            strSQL = "select b.*,u.UNITNAMETHAI,u.unitid from lib_acqbudget b,lib_acqunitpolicy uc,lib_acqunit u where uc.upid=:upid"
                            strSQL &= " and uc.budgetid=b.budgetid and u.unitid=uc.unitid"
                            Dim oda As New OracleDataAdapter(strSQL, .Conn)
                            oda.SelectCommand.Parameters.Add("upid", row.Cells("ColUPID").Value.ToString)
                            oda.Fill(tb)
                            status_bg = tb.Rows(0).Item("status").ToString
                            unit = tb.Rows(0).Item("UNITNAMETHAI").ToString
                            unitid = tb.Rows(0).Item("UNITID").ToString
                            budgetid = tb.Rows(0).Item("BUDGETID").ToString
                            If tb.Rows.Count > 0 Then
                                start_date = tb.Rows(0).Item("startdate").ToString
                                end_date = tb.Rows(0).Item("enddate").ToString
                                last_usedate = tb.Rows(0).Item("lastusedate").ToString
                                last_transacdate = tb.Rows(0).Item("LASTTRANSACDATE").ToString
                                If status_bg <> "1" Then
                                    If status_bg = "3" Then
                                        Return False
                                    Else
                                        MessageBox.Show(getMessage("งบประมาณ : ") & unit & vbCrLf & _
                                                                        getMessage("ไม่อยู่ในสถานะให้ใช้งานได้"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                        Return False
                                    End If
                                Else
                                    If serveryear > last_usedate Then
                                        MessageBox.Show(getMessage("งบประมาณ : ") & unit & vbCrLf & _
                                                        getMessage("ไม่อยู่ในช่วงเวลาการอนุญาตให้ใช้งบประมาณ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                        Return False
                                    ElseIf serveryear > end_date Then
                                        MessageBox.Show(getMessage("งบประมาณ : ") & unit & vbCrLf & _
                                         getMessage("ไม่สามารถตัดงบประมาณได้ เนื่องจากเกินวันสิ้นสุดงบประมาณแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                        Return False
                                    ElseIf serveryear < start_date Then
                                        MessageBox.Show(getMessage("งบประมาณ : ") & unit & vbCrLf & _
                                                        getMessage("ไม่สามารถตัดงบประมาณได้ เนื่องจากยังไม่ถึงวันใช้งบประมาณ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                        Return False
                                    End If
                                End If
                            End If

                            ' Here too, the balance is compared with the total of the approved rows
                            ' of this row's unit.
                            budgetbalance = objpolicy.CheckBalance(row.Cells("ColUPID").Value.ToString, 0, cmd)
                            If status_bg = "3" Then
                            Else
                                If budgetbalance <= 0 Then
                                    MessageBox.Show(getMessage("งบประมาณ : ") & unit & vbCrLf & _
                                        getMessage("มีงบประมาณไม่เพียงพอในการอนุมัติสั่งซื้อ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                    Return False
                                ElseIf budgetbalance < ApprovedTotal(row.Cells("ColUPID").Value.ToString) Then
                                    MessageBox.Show(getMessage("งบประมาณ : ") & unit & vbCrLf & _
                                            getMessage("มีงบประมาณไม่เพียงพอในการอนุมัติสั่งซื้อ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                    Return False
                                End If
                            End If

                            'trans insert
                            strSQL = objpolicy.INSERT_TRANSACTION(row.Cells("ColEDBID").Value.ToString, unitid, budgetid, CDbl(row.Cells("ColEDBPRICE").Value.ToString), "9", _DOCID, "ตัดงบประมาณประมาณการ (E-DB)", cmd, row.Cells("ColUPID").Value.ToString, True)
                            cmd.CommandText = strSQL
                            cmd.ExecuteNonQuery()

                            'update budget balance
                            strSQL = objpolicy.UpdateBalance(row.Cells("ColUPID").Value.ToString, CDbl(row.Cells("ColEDBPRICE").Value.ToString), "temp", cmd)
                            cmd.CommandText = strSQL
                            cmd.ExecuteNonQuery()

                            ' Binds _DOCID twice, first as :newdocid and then as :docid, matching
                            ' the positional order of the placeholders in this statement.
                            strSQL = "update lib_acqedb set EDBSTATUS=221,EDBRNAPPROVELFLAG=1 , EDBRNID=:newdocid"
                            strSQL &= " where EDBRNID=:docid and EDBID=:edbid"
                            cmd.CommandText = strSQL
                            cmd.Parameters.Add("newdocid", _DOCID)
                            cmd.Parameters.Add("docid", _DOCID)
                            cmd.Parameters.Add("edbid", row.Cells("ColEDBID").Value.ToString)
                            cmd.ExecuteNonQuery()
                            cmd.Parameters.Clear()

                            ' Sets the renewal document header to 221 on the same transaction as
                            ' the item update above.
                            strSQL = "update lib_acqedbrenewal set EDBRNSTATUS=221"
                            strSQL &= " where EDBRNID=:docid"
                            cmd.CommandText = strSQL
                            cmd.Parameters.Add("docid", _DOCID)
                            cmd.ExecuteNonQuery()
                            cmd.Parameters.Clear()

                            '************************************************************************************************
                        Else
                            ' Rejected renewal item keeps the same positional binding: :newdocid,
                            ' then :docid, then :edbid.
                            strSQL = "update lib_acqedb set EDBSTATUS=222,EDBRNAPPROVELFLAG=2 , EDBRNID=:newdocid"
                            strSQL &= " where EDBRNID=:docid and EDBID=:edbid"
                            cmd.CommandText = strSQL
                            cmd.Parameters.Add("newdocid", _DOCID)
                            cmd.Parameters.Add("docid", _DOCID)
                            cmd.Parameters.Add("edbid", row.Cells("ColEDBID").Value.ToString)
                            cmd.ExecuteNonQuery()
                            cmd.Parameters.Clear()

                            strSQL = "update lib_acqedbrenewal set EDBRNSTATUS=222"
                            strSQL &= " where EDBRNID=:docid"
                            cmd.CommandText = strSQL
                            cmd.Parameters.Add("docid", _DOCID)
                            cmd.ExecuteNonQuery()
                            cmd.Parameters.Clear()
                        End If
                    Next
                    transaction.Commit()
                    db.CloseConn(conn)
                    Return True
                Catch ex As Exception
                    transaction.Rollback()
                    ' Error code 06.formId.6.1 identifies a failed renewal save; all of its
                    ' updates have been rolled back by then.
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 6, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Return False
                Finally
                    db.CloseConn(conn)
                End Try
            End If
        End With
    End Function
    ''' <summary>
    ''' Checks the grid and the chosen date, asks for confirmation, then runs the save method for
    ''' _TYPE.
    ''' </summary>
    Private Sub BtnSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnSave.Click
        ' Every rejected row must carry a reason; the first row without one stops the save and is
        ' named by its displayed number.
        For i As Integer = 0 To dgvApprove.RowCount - 1
            If dgvApprove.Rows(i).Cells("Colnotapprove").Value.ToString = "True" Then
                If dgvApprove.Rows(i).Cells("Colapvreason").Value.ToString = "" Then
                    MessageBox.Show(getMessage("รายการที่ ") & dgvApprove.Rows(i).Cells("ColNO").Value.ToString & getMessage("ต้องระบุเหตุผลการพิจารณากรณีไม่อนุมัติ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If
            End If
        Next
        ' Both dates are turned into yyyyMMdd integers, so 20240316 against server date 20240315
        ' is refused while the same day passes.
        If CInt(Format(DateTimePicker.Value, "yyyyMMdd").ToString) > CInt(Dates.DateTime.GetServerDateTime("yyyyMMdd", True)) Then
            MessageBox.Show(getMessage("เลือกวันที่พิจารณาอนุมัติต้องไม่เกินวันที่ปัจจุบัน"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            DateTimePicker.Select()
            Exit Sub
        End If
        ' The default button is No (Button2), so pressing Enter cancels the save.
        If MessageBox.Show(getMessage("ยืนยันการบันทึกผลการอนุมัติหรือไม่"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
            Select Case _TYPE
                Case "Trial"
                    ' The form closes with DialogResult OK whether the save succeeds or fails;
                    ' only the success message differs, and a failure has already shown its own
                    ' warning.
                    If Save_ApproveTrial() Then
                        MessageBox.Show(getMessage("บันทึกผลการอนุมัติขอทดลองใช้เรียบร้อยแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Me.DialogResult = Windows.Forms.DialogResult.OK
                        Me.Close()
                    Else
                        Me.DialogResult = Windows.Forms.DialogResult.OK
                        Me.Close()
                    End If
                Case "Order"
                    If Save_ApproveOrder() Then
                        MessageBox.Show(getMessage("บันทึกผลการอนุมัติสั่งซื้อเรียบร้อยแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Me.DialogResult = Windows.Forms.DialogResult.OK
                        Me.Close()
                    Else
                        Me.DialogResult = Windows.Forms.DialogResult.OK
                        Me.Close()
                    End If
                Case "Renewal"
                    If Save_ApproveRenewal() Then
                        MessageBox.Show(getMessage("บันทึกผลการอนุมัติต่ออายุเรียบร้อยแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Me.DialogResult = Windows.Forms.DialogResult.OK
                        Me.Close()
                    Else
                        Me.DialogResult = Windows.Forms.DialogResult.OK
                        Me.Close()
                    End If
            End Select
        End If

    End Sub

    ''' <summary>
    ''' Keeps the approve and reject checkboxes of a row mutually exclusive by setting the pair on
    ''' each click.
    ''' </summary>
    Private Sub dgvApprove_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvApprove.CellClick
        Try
            If dgvApprove.Columns(e.ColumnIndex).Name = "Colapprove" Then
                ' Stores the text "True"/"False" rather than Booleans; the readers compare
                ' Value.ToString with "True", which gives the same result for both forms.
                dgvApprove.Item("Colapprove", e.RowIndex).Value = "True"
                dgvApprove.Item("Colnotapprove", e.RowIndex).Value = "False"
            End If
            ' Clicks on headers give an index of -1, which makes the lookups throw; the empty
            ' Catch ignores those clicks.
            If dgvApprove.Columns(e.ColumnIndex).Name = "Colnotapprove" Then
                dgvApprove.Item("Colnotapprove", e.RowIndex).Value = "True"
                dgvApprove.Item("Colapprove", e.RowIndex).Value = "False"
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Returns DialogResult Retry, so the caller can tell a close without saving from the OK set
    ''' after a save attempt.
    ''' </summary>
    Private Sub BtnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnClose.Click
        Me.DialogResult = Windows.Forms.DialogResult.Retry
        Me.Close()
    End Sub
End Class
