' Lets a user cancel or restart the purchase of the lines checked in the DgvReceipt grid, and
' keeps the filter combos and grid in step with that. Cancel_Examine and New_Examine follow one
' pattern: open an Oracle connection, run every change for all checked rows on a single command
' inside one transaction, commit, then do follow-up work outside the transaction (mail, and for
' New_Examine search indexing). For each checked row they resolve its acquisition items, update
' their examination and item records, and post one budget transaction plus one balance credit per
' item. New_Examine also clones each item into a new LIB_ACQITEM row that links back through
' ORIGINID, and creates a library item for it. btnCancel_Click drives Cancel_Examine and reloads
' every list once it succeeds.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports Oracle.ManagedDataAccess.Client
Imports Oracle.ManagedDataAccess.Types
Imports System.Math
Imports En = BelsaVik.Members.EntranceSearching
Partial Public Class UcNoReceiptOrder
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Cancels purchasing for every checked grid row and returns True once the commit has happened.
    ''' Each checked row is matched to ResourceDT by its Colacqbibid value, so each checked row
    ''' needs a ResourceDT row, or dtrow(0) raises and everything is rolled back.
    ''' </summary>
    Private Function Cancel_Examine() As Boolean
        Dim d As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd", True)
        Dim t As String = objClass.GetServerTime
        Dim ExamC As String = ""
        Dim receiveDate As String
        ' committed separates failures before the commit from failures after it. Once it is set,
        ' the Catch no longer rolls back and the function still reports success, because the
        ' database work is already permanent even if mailing fails.
        Dim committed As Boolean = False
        Dim db As New BelsaVik.Database.DbExecute()
        With db
            Dim cnn As OracleConnection
            cnn = Nothing
            If .OpenConn(cnn) Then
                Dim dbc As OracleCommand = db.Conn.CreateCommand()
                Dim dbtran As OracleTransaction
                ' One transaction spans all checked rows, so a failure on any row also undoes the
                ' updates already made for earlier rows.
                dbtran = db.Conn.BeginTransaction()
                dbc.Transaction = dbtran
                Try
                    For Each Row As DataGridViewRow In DgvReceipt.Rows
                        If CBool(Row.Cells("Colcheck1").Value) Then
                            Dim condition As String = "acqbibid = " & Row.Cells("Colacqbibid").Value.ToString & ""
                            Dim filename As String = ""
                            strSQL = "select bibid from lib_acqbib where acqbibid=:acqbibid"
                            dbc.CommandText = strSQL
                            ' dbc is reused for every statement, so each query clears Parameters
                            ' right after running. A leftover parameter would otherwise be bound
                            ' to the next statement.
                            dbc.Parameters.Add("acqbibid", Row.Cells("Colacqbibid").Value.ToString)
                            Dim dr As OracleDataReader = dbc.ExecuteReader
                            If dr.HasRows Then
                                dr.Read()
                                filename = dr("bibid").ToString
                            End If
                            dr.Close()
                            dbc.Parameters.Clear()
                            Dim dtrow() As DataRow
                            Dim tempdt As New DataTable
                            Dim arrayList As New ArrayList
                            ' CInt on the cell text raises if a quantity cell is empty or not
                            ' numeric, and that aborts the whole run through the Catch.
                            Dim ReqQty As Integer = CInt(Row.Cells("ColreqQty").Value.ToString)
                            Dim RecpQty As Integer = CInt(Row.Cells("ColrecpQty").Value.ToString)
                            Dim ItemQty As Integer = 0
                            ' condition is a DataTable.Select filter built from the grid value
                            ' without quotes, so the acqbibid cell must hold a value that is valid
                            ' as a bare literal in a filter expression.
                            dtrow = ResourceDT.Select(condition)
                            ' The item query is given dbc, so it runs on the same command and
                            ' transaction as the updates around it.
                            tempdt = objResource.QueryBIBandITEMRecepit(Resource.ResourceType.BookResource, dtrow(0).Item("acqbibid").ToString, dbc)
                            For k As Integer = 0 To tempdt.Rows.Count - 1
                                arrayList.Add(tempdt.Rows(k).Item("acqitemid").ToString)
                            Next
                            Dim AcqItemList As String = ""
                            For Each k As String In arrayList
                                AcqItemList = AcqItemList & k.ToString & ","
                            Next
                            ' Drops the trailing comma: items 11 and 12 give "11,12," and then
                            ' "11,12". With no items, Len is 0, the length argument becomes -1,
                            ' Mid raises and the Catch rolls back. Each checked row therefore
                            ' needs at least one item.
                            AcqItemList = Mid(AcqItemList, 1, Len(AcqItemList) - 1)
                            ' For each item, the examination and item records are updated, the id
                            ' is kept in cancelList for the later mail, and the status change is
                            ' logged through UpdateAcqItemStatusWithComm. All of this runs on the
                            ' transactional command.
                            For Each sAcqItem As String In arrayList
                                strSQL = "update lib_acqexamine set STATUS=2"
                                strSQL &= " where acqitemid=:acqitemid"
                                dbc.CommandText = strSQL
                                dbc.Parameters.Add("acqitemid", sAcqItem.ToString)
                                dbc.ExecuteNonQuery()
                                dbc.Parameters.Clear()

                                strSQL = "UPDATE LIB_ACQITEM SET"
                                strSQL &= " PROCESSID=604"
                                strSQL &= ",EXAMINEFLAG=3"
                                strSQL &= ",ITEMSTATUS=16"
                                strSQL &= " WHERE ACQITEMID = :acqitemid"
                                dbc.CommandText = strSQL
                                dbc.Parameters.Add("acqitemid", sAcqItem.ToString)
                                dbc.ExecuteNonQuery()
                                dbc.Parameters.Clear()

                                cancelList.Add(sAcqItem.ToString)
                                objResource.UpdateAcqItemStatusWithComm(sAcqItem.ToString, Resource.ResourceStatus.ACQ_EXAMINE_CANCEL, dbc)
                            Next

                            ' Finds the budget policy (upid), budget and unit behind the row's
                            ' items. GROUP BY folds items that share a policy into one result row.
                            ' Only Rows(0) is used below, so if the items span several policies,
                            ' every posting goes to the first one. An empty result makes Rows(0)
                            ' raise and rolls back.
                            strSQL = "select i.upid ,b.budgetid,uc.unitid "
                            strSQL &= " from lib_acqitem i,lib_acqbudget b,lib_acqunit u,lib_acqunitpolicy uc "
                            strSQL &= " where i.acqitemid in (" & AcqItemList & ")"
                            strSQL &= " and i.upid = uc.upid"
                            strSQL &= " and uc.budgetid = b.budgetid"
                            strSQL &= " and uc.unitid = u.unitid"
                            strSQL &= " group by  i.upid ,b.budgetid,uc.unitid"

                            Dim tdt As New DataTable
                            Dim tda As New OracleDataAdapter(strSQL, db.Conn)
                            tda.Fill(tdt)
                            Dim totalPrice As Double = 0
                            Dim examC_ As String = ""
                            Dim pursYear As Integer = 0
                            ' For each item: read its examination number, post a type "15" budget
                            ' transaction for the row's ColPrice1 with a remark, then credit the
                            ' same amount back to the policy balance with "plus". A row with 3
                            ' items and a price of 250 posts three transactions and raises the
                            ' balance by 750.
                            For Each parsItem As String In arrayList
                                strSQL = "select excno from lib_acqexamine where acqitemid=:acqitemid"
                                dbc.CommandText = strSQL
                                dbc.Parameters.Add("acqitemid", parsItem.ToString)
                                dr = dbc.ExecuteReader
                                If dr.HasRows Then
                                    dr.Read()
                                    ' examC_ is not reset between items, so an item without an
                                    ' examine row reuses the previous item's excno (or the empty
                                    ' string for the first item).
                                    examC_ = dr("excno").ToString
                                End If
                                dr.Close()
                                dbc.Parameters.Clear()
                                ' INSERT_TRANSACTION and UpdateBalance return SQL text, which is
                                ' then run here on dbc so that it stays inside the transaction.
                                strSQL = objPolicy.INSERT_TRANSACTION(parsItem.ToString, tdt.Rows(0).Item("unitid").ToString, tdt.Rows(0).Item("budgetid").ToString, CDbl(Row.Cells("ColPrice1").Value.ToString), "15", examC_, "ยกเลิกการจัดซื้อ", dbc, tdt.Rows(0).Item("upid").ToString, False)
                                dbc.CommandText = strSQL
                                dbc.ExecuteNonQuery()
                                strSQL = objPolicy.UpdateBalance(tdt.Rows(0).Item("upid").ToString, CDbl(Row.Cells("ColPrice1").Value.ToString), "plus", dbc)
                                dbc.CommandText = strSQL
                                dbc.ExecuteNonQuery()
                            Next
                        End If
                    Next
                    ' The commit is reached only after every checked row has succeeded. The
                    ' connection is closed at once, and Finally calls CloseConn again.
                    dbtran.Commit()
                    committed = True
                    .CloseConn(Nothing)

                    ' Send mail ยกเลิกการจัดซื้อ
                    If cancelList.Count Then
                        ' The cancelled ids are joined comma-separated and passed with process
                        ' code 604, the same PROCESSID written to the items above. The Boolean
                        ' result of SendMailProcess is not acted on.
                        acqitemCancel = ""
                        For Each count As String In cancelList
                            acqitemCancel &= count.ToString & ","
                        Next
                        acqitemCancel = Mid(acqitemCancel, 1, Len(acqitemCancel) - 1)
                        If objPolicy.SendMailProcess(604, acqitemCancel, Policy.mailType.user, 1) Then
                        End If
                    End If

                    Return True
                Catch ex As Exception
                    ' Rollback runs only before the commit, since a committed transaction can no
                    ' longer be rolled back. Returning committed means a failure after the commit,
                    ' such as in mailing, still counts as success. The message code carries 10
                    ' here and 11 in New_Examine, which tells the two paths apart.
                    If Not committed Then dbtran.Rollback()
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 10, 1) + ControlChars.CrLf + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Return committed
                Finally
                    .CloseConn(Nothing)
                End Try
            End If
        End With
    End Function

    ''' <summary>
    ''' Restarts purchasing for the checked rows. It follows Cancel_Examine, but each old item also
    ''' gets a replacement LIB_ACQITEM row and a library item, and the bib records involved are
    ''' re-indexed after the commit. Returns True once the commit has happened.
    ''' </summary>
    Private Function New_Examine() As Boolean
        Dim d As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd", True)
        Dim t As String = objClass.GetServerTime
        Dim ExamC As String = ""
        Dim receiveDate As String
        Dim statusItem As Boolean = False
        ' The server date and time strings are read once and shared by every addItem call, so all
        ' items created in one run carry the same timestamps.
        Dim xDate As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMddhh24miss.ff1", False)
        Dim strNumDate As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyMMdd", False)
        Dim arrDate() As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd hh24miss", True).Split(" ")
        Dim filename As String = ""
        ' langcode starts as "tha" and is overwritten only when lib_acqbib matches. Unlike
        ' filename it is not reset for each row, so a row with no match keeps the previous row's
        ' language code.
        Dim langcode As String = "tha"
        Dim committed As Boolean = False
        Dim bibList As New ArrayList

        Dim db As New BelsaVik.Database.DbExecute()
        Dim cnn As New OracleConnection
        With db
            Dim cnndb As OracleConnection
            cnndb = Nothing
            If .OpenConn(cnndb) Then
                Dim dbc As OracleCommand = db.Conn.CreateCommand()
                Dim dbtran As OracleTransaction
                dbtran = db.Conn.BeginTransaction()
                dbc.Transaction = dbtran
                Try
                    For Each Row As DataGridViewRow In DgvReceipt.Rows
                        If CBool(Row.Cells("Colcheck1").Value) Then
                            Dim condition As String = "acqbibid = " & Row.Cells("Colacqbibid").Value.ToString & ""
                            filename = ""
                            strSQL = "select bibid, LANGCODE from lib_acqbib where acqbibid=:acqbibid"
                            dbc.CommandText = strSQL
                            dbc.Parameters.Add("acqbibid", Row.Cells("Colacqbibid").Value.ToString)
                            Dim dr As OracleDataReader = dbc.ExecuteReader
                            If dr.HasRows Then
                                dr.Read()
                                filename = dr("bibid").ToString
                                langcode = dr("LANGCODE").ToString
                            End If
                            dr.Close()
                            dbc.Parameters.Clear()
                            ' bibList holds each non-empty bibid once. Three rows on the same bib
                            ' add it a single time, so Add_Index runs once for that bib.
                            If filename <> "" AndAlso Not bibList.Contains(filename) Then bibList.Add(filename)
                            Dim dtrow() As DataRow
                            Dim tempdt As New DataTable
                            Dim arrayList As New ArrayList
                            Dim ReqQty As Integer = CInt(Row.Cells("ColreqQty").Value.ToString)
                            Dim RecpQty As Integer = CInt(Row.Cells("ColrecpQty").Value.ToString)
                            Dim ItemQty As Integer = 0
                            dtrow = ResourceDT.Select(condition)
                            tempdt = objResource.QueryBIBandITEMRecepit(Resource.ResourceType.BookResource, dtrow(0).Item("acqbibid").ToString, dbc)
                            For k As Integer = 0 To tempdt.Rows.Count - 1
                                arrayList.Add(tempdt.Rows(k).Item("acqitemid").ToString)
                            Next
                            Dim AcqItemList As String = ""
                            For Each k As String In arrayList
                                AcqItemList = AcqItemList & k.ToString & ","
                            Next
                            AcqItemList = Mid(AcqItemList, 1, Len(AcqItemList) - 1)
                            For Each sAcqItem As String In arrayList
                                strSQL = "update lib_acqexamine set STATUS=2"
                                strSQL &= " where acqitemid=:acqitemid"
                                dbc.CommandText = strSQL
                                dbc.Parameters.Add("acqitemid", sAcqItem.ToString)
                                dbc.ExecuteNonQuery()
                                dbc.Parameters.Clear()

                                Dim dtAcqitem As New DataTable
                                ' Reads the old item's data on the transactional command. An item
                                ' with no row here skips the clone, history, flag update and
                                ' recoverList entry, but still gets the examine update above and
                                ' the budget posting below.
                                dtAcqitem = objResource.QueryAcqItemByACQITEMIDwithComm(Resource.ResourceType.BookResource, sAcqItem, dbc)
                                If dtAcqitem.Rows.Count > 0 Then
                                    '########insert lib_acqitem new##########
                                    strSQL = "INSERT INTO LIB_ACQITEM(acqitemid,ACQBIBID,PRICE,LOCATIONID,PROCESSID"
                                    ' The column list and the VALUES list are built in step. UNIT
                                    ' and UPID are added to both only when the old item has them,
                                    ' and PRICE is always a column whose value is either the bound
                                    ' price or the literal 0. Changing one condition without the
                                    ' other breaks the column/value count.
                                    If dtAcqitem.Rows(0).Item("unit").ToString <> "" Then
                                        strSQL &= ",UNIT"
                                    End If
                                    strSQL &= ",ORIGINID"
                                    strSQL &= ",ORIGIN"
                                    If dtAcqitem.Rows(0).Item("upid").ToString <> "" Then
                                        strSQL &= ",UPID"
                                    End If
                                    strSQL &= ")"

                                    strSQL &= " VALUES("
                                    ' The new id comes from lib_acqitem_seq, the literal 2 fills
                                    ' PROCESSID, 'REC' fills ORIGIN, and ORIGINID links the new
                                    ' row back to the old item.
                                    strSQL &= "lib_acqitem_seq.nextval"
                                    strSQL &= ",:acqbibid"
                                    ' ODP.NET binds parameters by position unless BindByName is
                                    ' set, so they are added in the same order as their
                                    ' placeholders: acqbibid, price, locationid, unit, originid,
                                    ' upid.
                                    dbc.Parameters.Add("acqbibid", dtAcqitem.Rows(0).Item("ACQBIBID"))
                                    If dtAcqitem.Rows(0).Item("PRICE").ToString <> "" Then
                                        strSQL &= ",:price"
                                        dbc.Parameters.Add("price", dtAcqitem.Rows(0).Item("PRICE"))
                                    Else
                                        strSQL &= ",0"
                                    End If
                                    strSQL &= ",:locationid"
                                    dbc.Parameters.Add("locationid", BelsaVik.Library.LibConfig.LocationID)
                                    strSQL &= ",2"

                                    If dtAcqitem.Rows(0).Item("UNIT").ToString <> "" Then
                                        strSQL &= ",:unit"
                                        dbc.Parameters.Add("unit", dtAcqitem.Rows(0).Item("UNIT").ToString)
                                    End If

                                    strSQL &= ",:originid"
                                    dbc.Parameters.Add("originid", sAcqItem.ToString)
                                    strSQL &= ",'REC'"
                                    If dtAcqitem.Rows(0).Item("upid").ToString <> "" Then
                                        strSQL &= ",:upid"
                                        dbc.Parameters.Add("upid", dtAcqitem.Rows(0).Item("upid"))
                                    End If
                                    strSQL &= ")"

                                    dbc.CommandText = strSQL
                                    dbc.ExecuteNonQuery()
                                    dbc.Parameters.Clear()

                                    ' Writes history for the old item, then marks it with
                                    ' PROCESSID 9, the same code later passed to SendMailProcess.
                                    strSQL = objResource.Insert_ResourceHistory(sAcqItem.ToString, 4, "")
                                    dbc.CommandText = strSQL
                                    dbc.ExecuteNonQuery()

                                    strSQL = "UPDATE LIB_ACQITEM SET"
                                    strSQL &= " PROCESSID=9"
                                    strSQL &= ",EXAMINEFLAG=3"
                                    strSQL &= ",ITEMSTATUS=16"
                                    strSQL &= " WHERE ACQITEMID = :acqitemid"
                                    dbc.CommandText = strSQL
                                    dbc.Parameters.Add("acqitemid", sAcqItem.ToString)
                                    dbc.ExecuteNonQuery()
                                    dbc.Parameters.Clear()

                                    recoverList.Add(sAcqItem.ToString)
                                    ' The old item's status is logged as ACQ_EXAMINE_CANCEL, the
                                    ' same status the cancel path uses, before the new id is read
                                    ' back.
                                    objResource.UpdateAcqItemStatusWithComm(sAcqItem.ToString, Resource.ResourceStatus.ACQ_EXAMINE_CANCEL, dbc)

                                    'Add ITEM
                                    strSQL = "SELECT lib_acqitem_seq.currval as acqitemid FROM dual"
                                    ' currval gives the value this session last drew from
                                    ' lib_acqitem_seq, which is the id of the row inserted above.
                                    ' This read must therefore stay after that INSERT and on the
                                    ' same connection. ExamC then holds the new item's id.
                                    dbc.CommandText = strSQL
                                    dr = dbc.ExecuteReader
                                    If dr.HasRows Then
                                        dr.Read()
                                        ExamC = dr("acqitemid").ToString
                                    End If
                                    dr.Close()
                                    strSQL = objResource.Insert_ResourceHistory(ExamC, 3, "")
                                    dbc.CommandText = strSQL
                                    dbc.ExecuteNonQuery()

                                    Dim iteminlib As String = ""
                                    Dim recpnoitem As String = ""
                                    ' iteminlib is passed to addItem and then written as the new
                                    ' row's itemid with ITEMSTATUS 200, but only when addItem
                                    ' returns True. A False return leaves the new row without an
                                    ' itemid and does not roll anything back.
                                    If objItem.addItem(ExamC, filename, iteminlib, recpnoitem, dbc, statusItem, xDate, strNumDate, arrDate(0), arrDate(1), langcode, "") Then
                                        '##UPDATE ITEMID##
                                        strSQL = "update lib_acqitem set itemid=:itemid"
                                        strSQL &= " ,ITEMSTATUS=200"
                                        strSQL &= " where acqitemid=:acqitemid"
                                        dbc.CommandText = strSQL
                                        ' Parameters are added itemid first and acqitemid second,
                                        ' matching their placeholder order as positional binding
                                        ' requires.
                                        dbc.Parameters.Add("itemid", iteminlib)
                                        dbc.Parameters.Add("acqitemid", ExamC)
                                        dbc.ExecuteNonQuery()
                                        dbc.Parameters.Clear()
                                    End If
                                End If
                            Next

                            ' Same policy lookup as in Cancel_Examine. AcqItemList holds only the
                            ' old item ids, so the newly inserted rows do not change which upid is
                            ' used.
                            strSQL = "select i.upid ,b.budgetid,uc.unitid "
                            strSQL &= " from lib_acqitem i,lib_acqbudget b,lib_acqunit u,lib_acqunitpolicy uc "
                            strSQL &= " where i.acqitemid in (" & AcqItemList & ")"
                            strSQL &= " and i.upid = uc.upid"
                            strSQL &= " and uc.budgetid = b.budgetid"
                            strSQL &= " and uc.unitid = u.unitid"
                            strSQL &= " group by  i.upid ,b.budgetid,uc.unitid"

                            Dim tdt As New DataTable
                            Dim tda As New OracleDataAdapter(strSQL, db.Conn)
                            tda.Fill(tdt)
                            Dim totalPrice As Double = 0
                            Dim examC_ As String = ""
                            Dim pursYear As Integer = 0
                            ' Budget postings mirror Cancel_Examine, including the "plus" balance
                            ' credit per item; only the remark text differs.
                            For Each parsItem As String In arrayList
                                strSQL = "select excno from lib_acqexamine where acqitemid=:acqitemid"
                                dbc.CommandText = strSQL
                                dbc.Parameters.Add("acqitemid", parsItem.ToString)
                                dr = dbc.ExecuteReader
                                If dr.HasRows Then
                                    dr.Read()
                                    examC_ = dr("excno").ToString
                                End If
                                dr.Close()
                                dbc.Parameters.Clear()
                                strSQL = objPolicy.INSERT_TRANSACTION(parsItem.ToString, tdt.Rows(0).Item("unitid").ToString, tdt.Rows(0).Item("budgetid").ToString, CDbl(Row.Cells("ColPrice1").Value.ToString), "15", examC_, "เริ่มจัดซื้อใหม่", dbc, tdt.Rows(0).Item("upid").ToString, False)
                                dbc.CommandText = strSQL
                                dbc.ExecuteNonQuery()
                                strSQL = objPolicy.UpdateBalance(tdt.Rows(0).Item("upid").ToString, CDbl(Row.Cells("ColPrice1").Value.ToString), "plus", dbc)
                                dbc.CommandText = strSQL
                                dbc.ExecuteNonQuery()
                            Next
                        End If
                    Next
                    dbtran.Commit()
                    committed = True
                    ' Indexing runs after the commit, so it works on saved data and a failure in
                    ' it cannot undo the restart. Finally closes the connection again.
                    .CloseConn(cnn)
                    ' Every bibid of the checked rows is indexed here.
                    For Each bib As String In bibList
                        objItem.Add_Index(bib)
                    Next

                    ' recoverList ids are joined like cancelList and mailed with process code 9,
                    ' matching the PROCESSID set on the old items.
                    If recoverList.Count Then
                        acqitemRecover = ""
                        For Each count As String In recoverList
                            acqitemRecover &= count.ToString & ","
                        Next
                        acqitemRecover = Mid(acqitemRecover, 1, Len(acqitemRecover) - 1)
                        If objPolicy.SendMailProcess(9, acqitemRecover, Policy.mailType.user, 1) Then
                        End If
                    End If

                    Return True
                Catch ex As Exception
                    If Not committed Then dbtran.Rollback()
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 11, 1) + ControlChars.CrLf + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Return committed
                Finally
                    .CloseConn(cnn)
                End Try
            End If
        End With
    End Function

    ''' <summary>
    ''' Picking a vendor resets the BRC and CRT combos to "0" and reloads the grid for that vendor.
    ''' The value "0" is passed to Query_Order as an empty string rather than as a vendor id.
    ''' </summary>
    Private Sub cmbVendor_SelectionChangeCommitted(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbVendor.SelectionChangeCommitted
        SelectValue(cmbCRT, "0")
        SelectValue(cmbBRC, "0")
        Query_AcqItem("vd", cmbVendor.SelectedValue.ToString, TabNo)
        If cmbVendor.SelectedValue.ToString = "0" Then
            Query_Order("")
        Else
            Query_Order(cmbVendor.SelectedValue.ToString)
        End If
    End Sub

    ''' <summary>
    ''' Picking a PO also clears BRCFLAG, then resets the cash combos and reloads the items for that
    ''' order.
    ''' </summary>
    Private Sub cmbPO_SelectionChangeCommitted(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbPO.SelectionChangeCommitted
        BRCFLAG = False
        SelectValue(cmbCRT, "0")
        SelectValue(cmbBRC, "0")
        Query_AcqItem("po", cmbPO.SelectedValue.ToString, TabNo)
    End Sub

    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        If dlgOpen.ShowDialog() = Windows.Forms.DialogResult.OK Then
            txtPath.Text = dlgOpen.FileName
        End If
    End Sub

    ''' <summary>
    ''' Sets the first cell of every row to match ckbAll1. DoEvents after each row keeps the window
    ''' responsive on long grids, and the cursor is restored on both success and error.
    ''' </summary>
    Private Sub ckbAll1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckbAll1.Click
        If DgvReceipt.RowCount > 0 Then
            Try
                Me.Cursor = Cursors.WaitCursor
                If ckbAll1.Checked Then
                    For i = 0 To DgvReceipt.RowCount - 1
                        DgvReceipt.Rows(i).Cells(0).Value = True
                        Application.DoEvents()
                    Next
                Else
                    For i = 0 To DgvReceipt.RowCount - 1
                        DgvReceipt.Rows(i).Cells(0).Value = False
                        Application.DoEvents()
                    Next
                End If
                Me.Cursor = Cursors.Default
            Catch ex As Exception
                MessageBox.Show("Error while checking all items", "", MessageBoxButtons.OK)
                Me.Cursor = Cursors.Default
            End Try
        Else
        End If
    End Sub

    ''' <summary>
    ''' Requires at least one selection from Select_ACQBIBIDList, asks the user to confirm, then
    ''' runs Cancel_Examine. Only on success are all combo sources reloaded, every filter reset to
    ''' "0", the grid reloaded with "clear" and the text boxes emptied.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Select_ACQBIBIDList()
        If List.Count = 0 Then
            MessageBox.Show(BelsaVik.MessageLanguage.getMessage(Me.GetType, "เลือกทรัพยากรที่ต้องการยกเลิกการจัดซื้อ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
            Me.Cursor = Cursors.Default
        Else
            AcqItemList = ""
            For Each count As String In List
                AcqItemList &= count.ToString & ","
            Next
            ' Same trailing-comma trim as in the examine methods. List is non-empty on this
            ' branch, so the length passed to Mid is never negative.
            AcqItemList = Mid(AcqItemList, 1, Len(AcqItemList) - 1)
            If (MessageBox.Show(BelsaVik.MessageLanguage.getMessage(Me.GetType, "ยืนยันการยกเลิกการจัดซื้อหรือไม่"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question)) = Windows.Forms.DialogResult.Yes Then
                If Cancel_Examine() Then
                    MessageBox.Show(BelsaVik.MessageLanguage.getMessage(Me.GetType, "บันทึกข้อมูลการตรวจรับเรียบร้อย"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Query_Vendor()
                    Query_Order("")
                    Query_BRCash()
                    Query_CRTCash()
                    SelectValue(cmbVendor, "0")
                    SelectValue(cmbPO, "0")
                    SelectValue(cmbBRC, "0")
                    SelectValue(cmbCRT, "0")
                    Query_AcqItem("clear", cmbVendor.SelectedValue.ToString, TabNo)
                    txtINVCode.Text = ""
                    txtPath.Text = ""
                    txtReceiptNo.Text = ""
                End If
            End If
        End If
    End Sub

    Private Sub DgvReceipt_SelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DgvReceipt.SelectionChanged
        Try
        Catch ex As Exception

        End Try
    End Sub

End Class
