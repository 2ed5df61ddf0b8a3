' Handles the checkin actions for one serial holding (Hold): receiving selected outstanding
' issues, undoing receipts, and opening an insert dialog at a chosen position. Each action calls
' SelectCheck, cleans StrList and StrIssue with Fc.subSymbol, and splits them on commas into
' parallel arrays of checkin ids and issue labels. It then looks each id up in the AllCheck table
' of SrlDS. Database work uses a DbExecute whose connection is opened and closed around each
' command, sharing the strSQL, Comm, DR and DR1 fields. After a change, AllCheck is cleared and
' loadCheck rebuilds the display from the database.
Imports Oracle.ManagedDataAccess.Client

Partial Public Class MCheckin
    Inherits System.Windows.Forms.UserControl

#Region " Main "
    ''' <summary>
    ''' Receives every selected issue whose status is outstanding and whose issue type is listed.
    ''' For each one it sets the new status, adds a placeholder checkinitem row, records history and
    ''' updates the tag line. Issue type 50 also updates the items of its linked type-26 checkins.
    ''' After the loop it refreshes the leader, may renew the holding, reloads the grid and rebuilds
    ''' the host form's tabs.
    ''' </summary>
    Private Sub Checkin()
        Dim Chk As Boolean = False
        Dim SelectedCheck, SelectedIssue As String()
        Dim SrcRow As DataRow()
        Dim IndexFlag As String
        Dim strBibid As String = ""

        ' This lookup runs outside the Try, so a failure here is not caught by the handler below.
        ' It requires Hold to match a holding row. strBibid is used later to rebuild the item list
        ' and the MARC editor.
        strSQL = "select bibid from lib_srlmarcholding where holdingid=:pHold "
        Dim db As New BelsaVik.Database.DbExecute
        db.OpenConn()
        Comm = New OracleCommand(strSQL, db.Conn)
        Comm.Parameters.Add("pHold", Hold)
        DR = Comm.ExecuteReader
        DR.Read()
        strBibid = DR("bibid").ToString
        DR.Close()
        db.CloseConn()

        Try
            SelectCheck()
            ' The two arrays are parallel: SelectedIssue(i) is the label shown in messages for
            ' checkin id SelectedCheck(i). Splitting an empty string gives one empty element,
            ' which is why the test below looks at element 0.
            SelectedCheck = Fc.subSymbol(StrList).Split(",")
            SelectedIssue = Fc.subSymbol(StrIssue).Split(",")
            If SelectedCheck(0) <> "" Then
                For i As Integer = 0 To SelectedCheck.Length - 1

                    ' Ids containing a slash are refused with a message and skipped before any
                    ' table lookup or database work.
                    If SelectedCheck(i).IndexOf("/"c) <> -1 Then
                        MessageBox.Show("วารสาร " & SelectedIssue(i) & vbNewLine & " ไม่สามารถลงทะเบียนได้", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Continue For
                    End If

                    ' The filter puts the id inside quotes in a DataTable expression. SrcRow(0)
                    ' assumes the id is present in AllCheck.
                    SrcRow = SrlDS.Tables("AllCheck").Select("checkinid='" & SelectedCheck(i) & "'")
                    ' Only outstanding issues (expected 28, late 30, claimed 31) reach the update;
                    ' received, bound, cancelled or merged ones are refused. Issue types not listed
                    ' below fall through the Select with no message and leave Chk unchanged.
                    If SrcRow(0).Item("checkstatus").ToString = "28" _
                        OrElse SrcRow(0).Item("checkstatus").ToString = "30" _
                        OrElse SrcRow(0).Item("checkstatus").ToString = "31" Then
                        ' Only these issue types are received. The update below runs the same way
                        ' for each of them.
                        Select Case SrcRow(0).Item("issuetype").ToString
                            Case "26", "50", "52", "53", "54", "55", "58"
                                ' Sets status 29 and stamps receivedate with Fc.systemDate as
                                ' yyyyMMdd. prevstatusdate keeps the old status and expected date
                                ' joined by a comma, so a row with status 31 and expectdate X
                                ' stores "31,X".
                                strSQL = "update lib_srlcheckin set "
                                strSQL &= "checkstatus=29, prevstatusdate=:pPrev, "
                                strSQL &= "receivedate='" & Format(Fc.systemDate, "yyyyMMdd") & "' "
                                ' Issue type 50 also gets a fixed note appended before the where
                                ' clause.
                                If SrcRow(0).Item("issuetype").ToString = "50" Then
                                    strSQL &= ", note='ฉบับเย็บเล่ม' "
                                End If
                                strSQL &= "where checkinid=:pChk"
                                db.OpenConn()
                                Comm = New OracleCommand(strSQL, db.Conn)
                                ' BindByName makes ODP.NET match :pPrev and :pChk by name;
                                ' otherwise parameters bind by position in the order they were
                                ' added.
                                Comm.BindByName = True
                                Comm.Parameters.Add("pPrev", SrcRow(0).Item("checkstatus").ToString & "," & SrcRow(0).Item("expectdate").ToString)
                                Comm.Parameters.Add("pChk", SelectedCheck(i))
                                Comm.ExecuteNonQuery()
                                db.CloseConn()
                                ' For issue type 50, ReadSelectedFile runs first, and then the
                                ' values Status, ItemClassSelected, CollectionSelected,
                                ' LocationSelected and CurrLocationSelected are written to items.
                                ' The items touched are those of every checkin that shares this
                                ' checkin's bindid and has status 48 and issue type 26.
                                If SrcRow(0).Item("issuetype").ToString = "50" Then
                                    ReadSelectedFile()
                                    strSQL = "select bindid from lib_srlcheckin where checkinid=:pChk"
                                    db.OpenConn()
                                    Comm = New OracleCommand(strSQL, db.Conn)
                                    Comm.Parameters.Add("pChk", SelectedCheck(i))
                                    DR = Comm.ExecuteReader
                                    DR.Read()
                                    Dim bindid As String = DR("bindid").ToString
                                    DR.Close()
                                    db.CloseConn()
                                    strSQL = "select checkinid from lib_srlcheckin where bindid in (:pBind) "
                                    strSQL &= "and  checkstatus=48 and issuetype=26"
                                    db.OpenConn()
                                    Comm = New OracleCommand(strSQL, db.Conn)
                                    Comm.Parameters.Add("pBind", bindid)
                                    ' With CommandBehavior.CloseConnection, closing DR also closes
                                    ' its connection.
                                    DR = Comm.ExecuteReader(CommandBehavior.CloseConnection)
                                    While DR.Read
                                        strSQL = "select itemid from lib_srlcheckinitem where checkinid=:pChk"
                                        db.OpenConn()
                                        Comm = New OracleCommand(strSQL, db.Conn)
                                        Comm.Parameters.Add("pChk", DR("checkinid").ToString)
                                        DR1 = Comm.ExecuteReader(CommandBehavior.CloseConnection)
                                        While DR1.Read
                                            ' Every item of the current linked checkin is given
                                            ' the same status, class, collection, location and
                                            ' current location.
                                            strSQL = "update lib_item set itemstatusid= :pStatus , itemclassid= :pClass, collectionid= :pColl, " & _
                                            "locationid = :pLoc, currentlocationid=:pCurrLoc " & _
                                            "where itemid=:pItem"
                                            db.OpenConn()
                                            Comm = New OracleCommand(strSQL, db.Conn)
                                            Comm.BindByName = True
                                            Comm.Parameters.Add("pStatus", Status)
                                            Comm.Parameters.Add("pClass", ItemClassSelected)
                                            Comm.Parameters.Add("pColl", CollectionSelected)
                                            Comm.Parameters.Add("pLoc", LocationSelected)
                                            Comm.Parameters.Add("pCurrLoc", CurrLocationSelected)
                                            Comm.Parameters.Add("pItem", DR1("itemid").ToString)
                                            Comm.ExecuteNonQuery()
                                            db.CloseConn()
                                        End While
                                        DR1.Close()
                                    End While
                                    DR.Close()
                                    db.CloseConn()

                                    ' The DelItem parameter decides whether the same linked items
                                    ' keep their barcodes. When its value is "0", their barcodes
                                    ' are set to '-'. Any other value leaves them unchanged.
                                    strSQL = "select value from lib_parameter where key='DelItem'"
                                    db.OpenConn()
                                    Comm = New OracleCommand(strSQL, db.Conn)
                                    DR = Comm.ExecuteReader(CommandBehavior.CloseConnection)
                                    DR.Read()
                                    If DR("value").ToString = "0" Then
                                        ' The nested subqueries rebuild the same item set as the
                                        ' loop above, starting from this checkin's bindid.
                                        strSQL = "update lib_item set BARCODE='-' where itemid in "
                                        strSQL &= "(select itemid from lib_srlcheckinitem where checkinid in "
                                        strSQL &= "(select checkinid from lib_srlcheckin where bindid ="
                                        strSQL &= "(select bindid from lib_srlcheckin where checkinid=:pChk) "
                                        strSQL &= "and issuetype=26 and checkstatus=48))"
                                        db.OpenConn()
                                        Comm = New OracleCommand(strSQL, db.Conn)
                                        Comm.Parameters.Add("pChk", SelectedCheck(i))
                                        Comm.ExecuteNonQuery()
                                        db.CloseConn()
                                    End If
                                    DR.Close()
                                    db.CloseConn()

                                    ' CDbl requires indexingflag to be numeric. Only a value of
                                    ' exactly 1 marks this checkin's idxfinishstatus as '56'.
                                    strSQL = "select indexingflag from lib_srlmarcholding where holdingid=:pHold"
                                    db.OpenConn()
                                    Comm = New OracleCommand(strSQL, db.Conn)
                                    Comm.Parameters.Add("pHold", Hold)
                                    DR = Comm.ExecuteReader()
                                    DR.Read()
                                    IndexFlag = DR("indexingflag").ToString
                                    DR.Close()
                                    db.CloseConn()
                                    If CDbl(IndexFlag) = 1 Then
                                        strSQL = "update lib_srlcheckin set idxfinishstatus ='56' where checkinid=:pChk" & ""
                                        db.OpenConn()
                                        Comm = New OracleCommand(strSQL, db.Conn)
                                        Comm.Parameters.Add("pChk", SelectedCheck(i))
                                        Comm.ExecuteNonQuery()
                                        db.CloseConn()
                                    End If
                                End If

                                ' A placeholder checkinitem row with empty itemid and jmarcid is
                                ' added for every received issue. Oracle stores empty strings as
                                ' NULL. UndoCheckin refuses to undo only when one of these columns
                                ' holds a value.
                                strSQL = "insert into lib_srlcheckinitem(checkinid, itemid, jmarcid) " & _
                                        "values(:pChk,'','')"
                                db.OpenConn()
                                Comm = New OracleCommand(strSQL, db.Conn)
                                Comm.Parameters.Add("pChk", SelectedCheck(i))
                                Comm.ExecuteNonQuery()
                                db.CloseConn()
                                Chk = True

                                ' History code 18, BindPrepare and UpTag run once per received
                                ' issue, inside the loop, using this row's tagline.
                                Fc.saveHistory(SelectedCheck(i), 18)
                                Fc.BindPrepare(Hold, SRLFunction.ActType.Checkin)
                                Fc.UpTag(Hold, SrcRow(0).Item("tagline").ToString)

                                ' When hosted in FrmMainCheckin, tab T4 is emptied and refilled
                                ' with a fresh ItemList for the holding's bibid. This happens
                                ' after each received issue.
                                If Me.ParentForm.Name = "FrmMainCheckin" Then
                                    DirectCast(Me.ParentForm, FrmMainCheckin).T4.Controls.Clear()
                                    Dim NewListItem As New ItemList(strBibid)
                                    NewListItem.Dock = DockStyle.Fill
                                    DirectCast(Me.ParentForm, FrmMainCheckin).T4.Controls.Add(NewListItem)
                                End If
                        End Select
                    Else
                        ' Statuses other than 28, 30 and 31 reach this message.
                        MessageBox.Show("วารสาร" & SelectedIssue(i) & vbNewLine & " ไม่สามารถลงทะเบียนได้", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End If
                Next


                ' The leader is updated after the loop even when no issue was received.
                Fc.UpdateLeader(Hold)

                ' Chk is true when at least one issue was received. Otherwise no success message,
                ' renewal or reload happens.
                If Chk Then
                    If BelsaVik.LocalSettings.Default.SysCulture.ToLower = "en" Then
                        MessageBox.Show("Save complete", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Else
                        MessageBox.Show("บันทึกการลงทะเบียนเรียบร้อยแล้ว", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                    ' Unless Fc.SplitSubF returns "x" or "k" for subfield w position 2 of fields,
                    ' the holding's outstanding checkins (statuses 28, 30, 31) are counted.
                    If Fc.SplitSubF(fields, "w", 2) <> "x" And Fc.SplitSubF(fields, "w", 2) <> "k" Then
                        strSQL = "select count(checkinid) from lib_srlcheckin where holdingid=:pHold and checkstatus in (28, 30, 31)"
                        db.OpenConn()
                        Comm = New OracleCommand(strSQL, db.Conn)
                        Comm.Parameters.Add("pHold", Hold)
                        IntNoChk = Comm.ExecuteScalar
                        db.CloseConn()
                        ' IntNoChk holds the count of outstanding checkins. With zero remaining,
                        ' Current853 and Fc.Renew run, then CIC.createCIC in Renew mode. History
                        ' 21 is saved and the grid reloads only when createCIC returns True. When
                        ' it returns False, the grid is not reloaded.
                        If IntNoChk = 0 Then
                            Dim sunday = 0
                            Current853()
                            Fc.Renew(Hold)
                            If CIC.createCIC(Hold, line, BelsaVik.SerialMode.Renew, sunday) Then
                                Fc.saveHistory(Hold, 21)
                                SrlDS.Tables("AllCheck").Rows.Clear()
                                loadCheck()
                            End If
                        Else
                            SrlDS.Tables("AllCheck").Rows.Clear()
                            loadCheck()
                        End If
                    Else
                        SrlDS.Tables("AllCheck").Rows.Clear()
                        loadCheck()
                    End If

                    ' Tab T1 is rebuilt with a MARC holding editor in Edit mode for strBibid and
                    ' Hold.
                    If Me.ParentForm.Name = "FrmMainCheckin" Then
                        DirectCast(Me.ParentForm, FrmMainCheckin).T1.Controls.Clear()
                        Dim Marc As New UscMARCHoldEditor
                        Marc.getForm(strBibid, Hold, BelsaVik.SerialMode.Edit)
                        Marc.Dock = DockStyle.Fill
                        DirectCast(Me.ParentForm, FrmMainCheckin).T1.Controls.Add(Marc)

                    End If

                End If
            Else
                ' Nothing was selected. The prompt follows SysCulture: "en" gives English, any
                ' other value gives Thai.
                If BelsaVik.LocalSettings.Default.SysCulture.ToLower = "en" Then
                    MessageBox.Show("Please select issue for checkin!", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Else
                    MessageBox.Show("กรุณาเลือกวารสารที่ต้องการลงทะเบียน", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
            End If
        Catch ex As Exception
            ' The grid is reloaded first. The db.GetError text is shown when present; otherwise
            ' the exception's own message is shown.
            loadCheck()
            errors = db.GetError
            If errors <> "" Then
                ' The error text starts with a code such as "05.<formID>.2.1". UndoCheckin uses 3
                ' in the third position.
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "05", formID, 2, "1") & vbNewLine & errors, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return
            Else
                MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        End Try


    End Sub


    ''' <summary>
    ''' Reverts selected received issues through Fc.UndoCheck after a Yes on the confirmation
    ''' dialog. An issue is skipped when it already has an item or article attached.
    ''' </summary>
    Private Sub UndoCheckin()
        Dim Chk As Boolean = False
        Dim SelectedCheck, SelectedIssue As String()
        Dim SrcRow As DataRow()
        Dim db As New BelsaVik.Database.DbExecute
        Try
            SelectCheck()
            SelectedCheck = Fc.subSymbol(StrList).Split(",")
            SelectedIssue = Fc.subSymbol(StrIssue).Split(",")
            If SelectedCheck(0) <> "" Then
                ' The confirmation prompt is always Thai. Any answer other than Yes ends the
                ' method without changes or a reload.
                If MessageBox.Show("ท่านต้องการยกเลิกการลงทะเบียนวารสารเล่มนี้ใช่หรือไม่", "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    For i As Integer = 0 To SelectedCheck.Length - 1

                        ' Slash-containing ids are refused and skipped, just as in Checkin.
                        If SelectedCheck(i).IndexOf("/"c) <> -1 Then
                            If BelsaVik.LocalSettings.Default.SysCulture.ToLower = "en" Then
                                MessageBox.Show("Can not undo checkin " & SelectedIssue(i) & vbNewLine & "", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            Else
                                MessageBox.Show("วารสาร " & SelectedIssue(i) & vbNewLine & " ไม่สามารถยกเลิกการลงทะเบียนได้", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            End If
                            Continue For
                        End If

                        SrcRow = SrlDS.Tables("AllCheck").Select("checkinid='" & SelectedCheck(i) & "'")
                        ' In VB, And binds tighter than Or. So status 29 passes for any issue
                        ' type, while status 46 passes only when the issue type is not 50.
                        If SrcRow(0).Item("checkstatus").ToString = "29" Or SrcRow(0).Item("checkstatus").ToString = "46" And SrcRow(0).Item("issuetype").ToString <> "50" Then    'status=checkedin
                            ' Only the first checkinitem row is read. A value in its itemid or
                            ' jmarcid blocks the undo for this issue.
                            strSQL = "select * from Lib_srlcheckinitem where checkinid =(:pChk)"
                            db.OpenConn()
                            Comm = New OracleCommand(strSQL, db.Conn)
                            Comm.Parameters.Add("pChk", SelectedCheck(i))
                            DR = Comm.ExecuteReader
                            DR.Read()
                            If DR.HasRows Then
                                If DR("itemid").ToString <> "" Or DR("jmarcid").ToString <> "" Then
                                    If BelsaVik.LocalSettings.Default.SysCulture.ToLower = "en" Then
                                        MessageBox.Show("Can not undo checkin issue! Because this issue has Item or Article", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                    Else
                                        MessageBox.Show("ไม่สามารถยกเลิกการลงทะเบียนได้ เนื่องจากวารสารฉบับนี้ได้มีการลงรายการหรือจัดทำดรรชนีบทความแล้ว", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                    End If

                                Else
                                    ' The placeholder rows are deleted first, then Fc.UndoCheck
                                    ' reverts the checkin. Chk is set so the summary steps run
                                    ' after the loop.
                                    strSQL = "delete lib_srlcheckinitem where checkinid = (:pChk)"
                                    Comm = New OracleCommand(strSQL, db.Conn)
                                    Comm.Parameters.Add("pChk", SelectedCheck(i))
                                    Comm.ExecuteNonQuery()

                                    'status = forecasted
                                    Fc.UndoCheck(SelectedCheck(i))
                                    Fc.UpTag(Hold, SrcRow(0).Item("tagline").ToString)
                                    Chk = True
                                End If
                            Else
                                ' When no checkinitem row exists, the checkin is reverted
                                ' directly.
                                Fc.UndoCheck(SelectedCheck(i))
                                Fc.UpTag(Hold, SrcRow(0).Item("tagline").ToString)
                                Chk = True
                            End If
                            db.CloseConn()
                        Else
                            If BelsaVik.LocalSettings.Default.SysCulture.ToLower = "en" Then
                                MessageBox.Show(SelectedIssue(i) & vbNewLine & " Can not undo checkin", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            Else
                                MessageBox.Show("วารสาร" & SelectedIssue(i) & vbNewLine & " ไม่สามารถยกเลิกการลงทะเบียนได้", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            End If
                        End If
                    Next

                    ' As in Checkin, the leader is updated whether or not any issue was reverted.
                    Fc.UpdateLeader(Hold)

                    If Chk Then
                        Chk = False
                        ' Unlike Checkin, BindPrepare runs once after the loop with the
                        ' UndoCheckin act type, and only when something was reverted.
                        Fc.BindPrepare(Hold, SRLFunction.ActType.UndoCheckin)

                        If BelsaVik.LocalSettings.Default.SysCulture.ToLower = "en" Then
                            MessageBox.Show("Save complete.", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Else
                            MessageBox.Show("บันทึกการยกเลิกการลงทะเบียนเรียบร้อยแล้ว", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        End If

                        ' The rows are cleared before the editor is rebuilt. loadCheck refills
                        ' them at the end. The editor here is built from the Bibid field rather
                        ' than a freshly queried bibid.
                        SrlDS.Tables("AllCheck").Rows.Clear()
                        If Me.ParentForm.Name = "FrmMainCheckin" Then
                            DirectCast(Me.ParentForm, FrmMainCheckin).T1.Controls.Clear()
                            Dim Marc As New UscMARCHoldEditor
                            Marc.getForm(Bibid, Hold, BelsaVik.SerialMode.Edit)
                            Marc.Dock = DockStyle.Fill
                            DirectCast(Me.ParentForm, FrmMainCheckin).T1.Controls.Add(Marc)

                        End If

                        loadCheck()
                    End If
                End If
            Else

                If BelsaVik.LocalSettings.Default.SysCulture.ToLower = "en" Then
                    MessageBox.Show("Please select issue.", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Else
                    MessageBox.Show("กรุณาเลือกวารสารที่ต้องการยกเลิกการลงทะเบียน", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If

            End If

        Catch ex As Exception
            errors = db.GetError
            If errors <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "05", formID, 3, "1") & vbNewLine & errors, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return
            Else
                MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If

        End Try

    End Sub

    ''' <summary>
    ''' Opens FrmInsertCheckin to insert an issue. With one selection, the insert goes at that
    ''' checkin and its orderno. With no selection, it goes at the last checkin of the current tab
    ''' page. The grid reloads only when the dialog returns OK.
    ''' </summary>
    Private Sub AddList()
        Dim InsertID As Integer
        Dim InsertOrder As Integer

        SelectCheck()
        Dim SelectedCheck As String() = Fc.subSymbol(StrList).Split(",")
        If SelectedCheck(0) <> "" Then
            Dim SelectedRow = SelectedCheck.Length
            ' More than one selected id is refused, because the dialog takes a single position.
            If SelectedRow > 1 Then
                If BelsaVik.LocalSettings.Default.SysCulture.ToLower = "en" Then
                    MessageBox.Show("Please select one position for inset issue.", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Else
                    MessageBox.Show("สามารถเลือกตำแหน่งที่ต้องการแทรกได้เพียงตำแหน่งเดียว", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
                Exit Sub
            End If
            If SelectedCheck(0).IndexOf("/"c) <> -1 Then
                If BelsaVik.LocalSettings.Default.SysCulture.ToLower = "en" Then
                    MessageBox.Show("Can not insert issue at this position.", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Else
                    MessageBox.Show("ไม่สามารถแทรกวารสารที่ตำแหน่งนี้ได้", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
                Exit Sub
            End If
            Dim SrcRow As DataRow() = SrlDS.Tables("AllCheck").Select("checkinid='" & SelectedCheck(0) & "'")
            ' orderno must parse as an integer. The checkin id itself is passed through CInt.
            Dim InsertOrderOr As Integer = CInt(SrcRow(0).Item("orderno").ToString)
            Dim Ins As New FrmInsertCheckin(Hold, line, CInt(SelectedCheck(0)), InsertOrderOr, SRLFunction.AddType.Normal)
            If Ins.ShowDialog() = DialogResult.OK Then
                SrlDS.Tables("AllCheck").Rows.Clear()
                loadCheck()
            End If
        Else
            ' Disp picks the page type. Grid pages expose the last checkin as a row with ColChk
            ' and ColOrder cells. Other pages expose it with checkinid and orderno fields.
            ' ObjCheckPage is indexed by the selected tab of tbpCheckin.
            Select Case Disp
                Case SRLFunction.DisplayMode.Grid
                    InsertID = CInt(DirectCast(ObjCheckPage(tbpCheckin.SelectedIndex), CheckinPage).GetLastCheckin.Cells("ColChk").Value)
                    InsertOrder = CInt(DirectCast(ObjCheckPage(tbpCheckin.SelectedIndex), CheckinPage).GetLastCheckin.Cells("ColOrder").Value)
                Case Else
                    InsertID = CInt(DirectCast(ObjCheckPage(tbpCheckin.SelectedIndex), CheckinPage2).GetLastCheckin("checkinid").ToString)
                    InsertOrder = CInt(DirectCast(ObjCheckPage(tbpCheckin.SelectedIndex), CheckinPage2).GetLastCheckin("orderno").ToString)
            End Select
            Dim Ins As New FrmInsertCheckin(Hold, line, InsertID, InsertOrder, SRLFunction.AddType.Normal)
            If Ins.ShowDialog() = DialogResult.OK Then
                SrlDS.Tables("AllCheck").Rows.Clear()
                loadCheck()
            End If
        End If
    End Sub

#End Region

End Class
