' Handles four actions a user can start from selected serial issues in the check-in control:
' adding a resource item for one issue, viewing its articles, linking imported articles, and
' sending issues to binding. Each action first calls SelectCheck, then splits the comma lists
' StrList, StrIssue and StrStatus into arrays, so it works from the current selection. The actions
' share the class fields SrlDS (mainly its "AllCheck" table), strSQL, Comm, DR and DA. Status and
' type codes are checked against the cached rows and against LIB_SRLCHECKIN. Each message is in
' English when LocalSettings.Default.SysCulture is "en", and in Thai otherwise.
Imports BelsaVik.Database
Imports BelsaVik
Imports Oracle.ManagedDataAccess.Client

Partial Public Class MCheckin
    Inherits UserControl

    ''' <summary>
    ''' Adds a resource item only when exactly one issue is selected and passes every gate below;
    ''' otherwise it shows a message and returns.
    ''' </summary>
    Private Sub Item()

        SelectCheck()
        ' An empty selection still splits into one element, "", which is why CIds(0) is tested
        ' rather than Length; for example "12,15" gives Length 2 and reaches the one-at-a-time
        ' message.
        Dim CIds As String() = Fc.subSymbol(StrList).Split(","c)
        Dim Issues As String() = Fc.subSymbol(StrIssue).Split(","c)
        If CIds(0) <> "" Then

            Select Case CIds.Length
                Case 1  'รายการเดียว

                    '------------------------------------ตัวเล่ม---------------------------
                    If CIds(0).IndexOf("/"c) <> -1 Then

                        If LocalSettings.Default.SysCulture.ToLower = "en" Then
                            MessageBox.Show("Can not add item to this issue.", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Else
                            MessageBox.Show("ไม่สามารถลงรายการวารสารฉบับนี้ได้", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        End If
                        Exit Sub
                    End If


                    Dim Issue As DataRow()
                    ' Issue(0) assumes the id is present in the cached AllCheck table, so the
                    ' cache must match the current selection.
                    Issue = SrlDS.Tables("AllCheck").Select("checkinid='" & CIds(0) & "'")
                    Dim strType As String = Issue(0)("issuetype").ToString
                    Select Case strType
                        ' Type "50" rows with status "46" are refused here, even though status 46
                        ' is otherwise accepted below; so 46 passes only for other issue types.
                        Case "50"
                            If Issue(0)("checkstatus").ToString = "46" Then
                                If LocalSettings.Default.SysCulture.ToLower = "en" Then
                                    MessageBox.Show("Can not add item to this issue.", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                Else
                                    MessageBox.Show("ไม่สามารถลงรายการวารสารที่ยังไม่ส่งเย็บเล่มได้", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                End If
                                Exit Sub
                            End If
                    End Select

                    Dim Status As String = Issue(0)("checkstatus").ToString
                    Select Case Status

                        ' Only statuses 29, 46 and 48 go on to the item check; every other status
                        ' gets the Case Else message.
                        Case "29", "46", "48"

                            '-----------เช็คก่อนว่าได้ลงรายการทรัพยากรยัง
                            strSQL = "select itemid from Lib_srlcheckinitem where checkinid=:checkinid"
                            Dim sysDb As New DbExecute
                            sysDb.OpenConn()
                            Comm = New OracleCommand(strSQL, sysDb.Conn)
                            Comm.Parameters.Add(New OracleParameter("checkinid", CIds(0)))
                            DR = Comm.ExecuteReader
                            ' Only the first row's itemid is read; a DBNull becomes "" through
                            ' ToString, so a null itemid counts as not yet added and leads to
                            ' AddItem.
                            DR.Read()
                            Dim itemid As String = DR("itemid").ToString
                            If itemid = "" Then 'ยังไม่ได้ลงรายการ
                                AddItem(CIds(0))
                            Else
                                MessageBox.Show("วารสารฉบับนี้ได้ลงรายการทรัพยากรเรียบร้อยแล้ว", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            End If
                            ' The connection is closed before the reader; both happen after the
                            ' message or the AddItem call.
                            sysDb.CloseConn()
                            DR.Close()
                            '-----------------------------------------------------------------

                        Case Else
                            If LocalSettings.Default.SysCulture.ToLower = "en" Then
                                MessageBox.Show("Can not add item to this issue.", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            Else
                                MessageBox.Show("ไม่สามารถลงรายการวารสารที่ยังไม่ลงทะเบียนได้", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            End If
                    End Select

                Case Else
                    If LocalSettings.Default.SysCulture.ToLower = "en" Then
                        MessageBox.Show("Can select 1 issue for add item.", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Else
                        MessageBox.Show("สามารถเลือกรายการที่ต้องการลงรายการได้ครั้งละ 1 รายการ", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End If

            End Select

        Else
            If LocalSettings.Default.SysCulture.ToLower = "en" Then
                MessageBox.Show("Please select issue for add item.", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Else
                MessageBox.Show("กรุณาเลือกรายการที่ต้องการลงรายการ", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens the article viewer for one selected issue, but only when every selected row has
    ''' idxfinishstatus 44 or 45.
    ''' </summary>
    Private Sub showindex()

        SelectCheck()
        Dim CIds As String() = Fc.subSymbol(StrList).Split(","c)
        Dim Issues As String() = Fc.subSymbol(StrIssue).Split(","c)
        Dim Statuss As String() = Fc.subSymbol(StrStatus).Split(","c)
        If CIds(0) <> "" Then
            Dim cnt As Integer
            ' Compute returns an Object that is converted to Integer. The filter uses the raw id
            ' list as the IN set. Example: two ids with idxfinishstatus 44 and 40 give cnt 1, so
            ' the no-article message shows and no dialog opens.
            cnt = SrlDS.Tables("AllCheck").Compute("count(checkinid)", "checkinid in (" & Fc.subSymbol(StrList) & ") and idxfinishstatus not in (44,45)")
            ' This count gate runs before the selection-size check, so a multi-row selection with
            ' an unfinished row gets the no-article message, not the one-at-a-time message.
            If cnt > 0 Then
                If LocalSettings.Default.SysCulture.ToLower = "en" Then
                    MessageBox.Show("Without article in this issue. ", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Else
                    MessageBox.Show("ไม่มีบทความในฉบับนี้ ", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If

            Else
                Select Case CIds.Length
                    Case 1  'รายการเดียว

                        Dim Issue As DataRow()
                        Issue = SrlDS.Tables("AllCheck").Select("checkinid='" & CIds(0) & "'")
                        ' The dialog gets the whole selection list, which at this point holds
                        ' exactly one id, plus the control's Title and _ISSN.
                        Dim FShowAtc As New FrmShowArticles(Fc.subSymbol(StrList), Title, _ISSN)
                        FShowAtc.ShowDialog()

                    Case Else
                        If LocalSettings.Default.SysCulture.ToLower = "en" Then
                            MessageBox.Show("Can select 1 issue.", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Else
                            MessageBox.Show("สามารถเลือกได้เพียง 1 รายการ", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        End If

                End Select
            End If

        Else
            If LocalSettings.Default.SysCulture.ToLower = "en" Then
                MessageBox.Show("Please select issue.", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Else
                MessageBox.Show("กรุณาเลือกรายการที่ต้องการ", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If

        End If
    End Sub

    ''' <summary>
    ''' Uses the same idxfinishstatus gate as showindex, then refuses statuses 28, 30, 31, 47 and 49
    ''' before opening the article-link dialog for one issue.
    ''' </summary>
    Private Sub LinkArticel()

        SelectCheck()
        Dim CIds As String() = Fc.subSymbol(StrList).Split(","c)
        Dim Issues As String() = Fc.subSymbol(StrIssue).Split(","c)
        Dim Statuss As String() = Fc.subSymbol(StrStatus).Split(","c)
        If CIds(0) <> "" Then
            Dim cnt As Integer
            cnt = SrlDS.Tables("AllCheck").Compute("count(checkinid)", "checkinid in (" & Fc.subSymbol(StrList) & ") and idxfinishstatus not in (44,45)")
            If cnt > 0 Then
                If LocalSettings.Default.SysCulture.ToLower = "en" Then
                    MessageBox.Show("Without article in this issue. ", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Else
                    MessageBox.Show("ไม่มีบทความในฉบับนี้ ", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
            Else
                Select Case CIds.Length
                    Case 1  'รายการเดียว

                        Dim Issue As DataRow()
                        Issue = SrlDS.Tables("AllCheck").Select("checkinid='" & CIds(0) & "'")
                        Select Case Issue(0)("checkstatus").ToString
                            Case "28", "30", "31", "47", "49"

                                If LocalSettings.Default.SysCulture.ToLower = "en" Then
                                    MessageBox.Show("Please checkin issue before link import article.", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                Else
                                    MessageBox.Show("รายการที่เลือกอยู่ในสถานะที่ไม่สามารถเชื่อมโยงรายการบทความได้ กรุณาลงทะเบียนตัวเล่มและลงรายการทรัพยากรให้เรียบร้อย", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                End If
                                Exit Sub

                            ' Any status not listed above falls through to open the link dialog.
                            Case Else

                        End Select

                        Dim FLinkIdx As New FrmLinkImportIdx(Fc.subSymbol(StrList))
                        ' Only an OK result reloads; on cancel the cached AllCheck rows stay as
                        ' they were.
                        If FLinkIdx.ShowDialog() = Windows.Forms.DialogResult.OK Then
                            ' AllCheck is emptied before NewLoad is called, so rows from before
                            ' the link are not kept alongside the reload.
                            SrlDS.Tables("AllCheck").Rows.Clear()
                            NewLoad()
                        End If
                    Case Else
                        If LocalSettings.Default.SysCulture.ToLower = "en" Then
                            MessageBox.Show("Can select 1 issue.", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Else
                            MessageBox.Show("สามารถเลือกได้เพียง 1 รายการ", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        End If
                End Select
            End If
        Else
            If LocalSettings.Default.SysCulture.ToLower = "en" Then
                MessageBox.Show("Please select issue.", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Else
                MessageBox.Show("กรุณาเลือกรายการที่ต้องการ", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        End If
    End Sub


    ''' <summary>
    ''' Checks that the selected issues can go to binding and, when some share an existing binding,
    ''' checks that they form an unbroken run in the holding. It then opens the binding dialog and
    ''' refreshes the view.
    ''' </summary>
    Private Sub BindfromCk()

        ' trFr holds the row index of the first issue marked for binding (-1 until found), and
        ' bindFr collects marked checkin ids with a trailing comma after each.
        Dim idxHold As Integer = -1
        Dim trFr As Integer = -1
        Dim bindFr As String = ""

        Dim CIds As String()
        Dim Issues As String()
        Dim Statuss As String()

        Dim chkNum As Integer = 0
        Dim bdNum As Integer = 0
        Dim oldBind As String = ""
        Dim appendbind As String = ""

        SelectCheck()
        CIds = Fc.subSymbol(StrList).Split(","c)
        Issues = Fc.subSymbol(StrIssue).Split(","c)
        Statuss = Fc.subSymbol(StrStatus).Split(","c)

        Dim SQL As String
        Dim sysDb As New DbExecute
        ' appendbind gathers the selected type-26 issues with status 46, each followed by a comma,
        ' such as "9,10,".
        strSQL = "select checkinid from lib_srlcheckin where checkinid in (" & Fc.subSymbol(StrList) & ") and issuetype ='26' and checkstatus=46"
        sysDb.OpenConn()
        Comm = New OracleCommand(strSQL, sysDb.Conn)
        DR = Comm.ExecuteReader
        While DR.Read
            appendbind &= DR("checkinid").ToString & ","
        End While
        sysDb.CloseConn()

        strSQL = "select count(issuetype) as cnt from lib_srlcheckin where checkinid in (" & Fc.subSymbol(StrList) & ") and issuetype ='26'"
        sysDb.OpenConn()
        Comm = New OracleCommand(strSQL, sysDb.Conn)
        ' If no selected issue has type 26, all the database checks are skipped and the raw
        ' selection is passed on as SQL.
        chkNum = Comm.ExecuteScalar
        sysDb.CloseConn()

        If chkNum <> 0 Then

            strSQL = "select bindid from lib_srlcheckin where checkinid in (" & Fc.subSymbol(StrList) & ") and bindid is not null"
            sysDb.OpenConn()
            Comm = New OracleCommand(strSQL, sysDb.Conn)
            DR = Comm.ExecuteReader
            ' A single Read finds whether any selected issue already has a bindid; only that first
            ' bindid is used below. The reader stays open because later steps still read
            ' DR("bindid").
            DR.Read()

            If DR.HasRows Then

                ' Status-48 issues that share the bindid are put in front of the new ones; for
                ' example oldBind "7,8," plus appendbind "9," gives "7,8,9,".
                strSQL = "select checkinid from lib_srlcheckin where bindid =:bindid and checkstatus=48"
                Comm = New OracleCommand(strSQL, sysDb.Conn)
                Comm.Parameters.Add(New OracleParameter("bindid", DR("bindid").ToString))
                Dim DRbind As OracleDataReader
                DRbind = Comm.ExecuteReader
                While DRbind.Read
                    oldBind &= DRbind("checkinid").ToString & ","
                End While
                appendbind = oldBind & appendbind

                'เคลียร์ก่อน
                If SrlDS.Tables.IndexOf("ThisHold") <> -1 Then
                    ' The old table is removed so that Fill builds a fresh one instead of merging
                    ' into rows from an earlier run.
                    SrlDS.Tables.Remove("ThisHold")
                End If

                '-------------------------------ของเก่าใน Holding
                strSQL = "select LIB_SRLCHECKIN.*,'Color' from LIB_SRLCHECKIN where holdingid=:holdingid and issuetype=26 order by orderno"
                DA = New OracleDataAdapter(strSQL, sysDb.Conn)
                ' A Nothing Hold is sent as "".
                DA.SelectCommand.Parameters.Add(New OracleParameter("holdingid", If(Hold, "")))
                DA.Fill(SrlDS, "ThisHold")

                If SrlDS.Tables.IndexOf("CreateBind") <> -1 Then
                    SrlDS.Tables.Remove("CreateBind")
                End If
                strSQL = "select * from LIB_SRLCHECKIN "
                ' Replace turns "7,8,9," into "'7','8','9',''", so the trailing comma becomes one
                ' extra empty item in the IN list.
                strSQL &= "where checkinid in ('" & appendbind.Replace(",", "','") & "') and issuetype=26 and checkstatus=46 "
                strSQL &= "order by orderno, issuetype"
                DA = New OracleDataAdapter(strSQL, sysDb.Conn)
                DA.Fill(SrlDS, "CreateBind")

                ' Adds a row with -1 in its first column and every other field empty.
                SrlDS.Tables("CreateBind").Rows.Add(New Object() {-1})

                '-----เหมือนกัน จะ Color
                Dim ChkColor As Integer = 0
                ' Both tables are in orderno order, so ChkColor only moves forward. It grows for
                ' each ThisHold row skipped and stays put on a match. Example: ThisHold A,B,C,D
                ' with CreateBind B,C marks B after skipping A, then starts C's search at B and
                ' marks C.
                For Each ColorRow As DataRow In SrlDS.Tables("CreateBind").Rows
                    For indx As Integer = ChkColor To SrlDS.Tables("ThisHold").Rows.Count - 1
                        If ColorRow("checkinid").ToString = SrlDS.Tables("ThisHold").Rows(indx)("checkinid").ToString Then

                            SrlDS.Tables("ThisHold").Rows(indx).Item("'Color'") = "blue"
                            Exit For
                        End If
                        ChkColor += 1
                    Next
                Next
                '------------------------------------------

                Dim dt As DataTable = SrlDS.Tables("ThisHold")
                ' Walks the holding in order and checks that the marked issues have no unmarked
                ' issue between them.
                For dtrow As Integer = 0 To dt.Rows.Count - 1
                    Select Case dt.Rows(dtrow)("'Color'").ToString
                        Case "blue"
                            If trFr = -1 Then
                                trFr = dtrow
                                bindFr &= dt.Rows(dtrow)("checkinid").ToString & ","
                            Else
                                ' A marked row whose first column is "-1" records the index before
                                ' it instead of adding its id to bindFr.
                                If dt.Rows(dtrow)(0).ToString = "-1" Then
                                    idxHold = dtrow - 1
                                Else
                                    bindFr &= dt.Rows(dtrow)("checkinid").ToString & ","
                                End If
                            End If
                            Continue For

                        Case Else
                            Dim aftBind As DataRow()
                            aftBind = dt.Select("['Color']= 'blue' and orderno > " & dt.Rows(dtrow)("orderno").ToString)
                            ' An unmarked row after the first marked one, with a marked row of
                            ' higher orderno, breaks the run unless it already belongs to the old
                            ' binding. The leading comma makes the match exact, so id 7 does not
                            ' match inside "17,".
                            If trFr <> -1 AndAlso aftBind.Length > 0 AndAlso Not ("," & oldBind).Contains("," & dt.Rows(dtrow)("checkinid").ToString & ",") Then
                                If LocalSettings.Default.SysCulture.ToLower = "en" Then
                                    MessageBox.Show("Please select continue issue.", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                Else
                                    MessageBox.Show("กรุณาเลือกฉบับที่ต่อเนื่องกัน", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                End If
                                Exit Sub
                            End If

                            ' Unmarked rows before the first marked row are skipped; after it,
                            ' idxHold records the row index just before the current row.
                            If trFr <> -1 Then
                                idxHold = dtrow - 1
                            Else
                                Continue For
                            End If

                    End Select
                Next


                '-----------------------------------
                dt = Nothing

                ' BindByName is set so the parameters that AddInParams adds to this command are
                ' matched by name.
                Comm = New OracleCommand("", sysDb.Conn)
                Comm.BindByName = True
                ' Counts selected issues that are not in status 46 or 48 and are not of type "50";
                ' only a zero count goes on to undo the existing binding.
                strSQL = "select count(checkstatus) as cnt from lib_srlcheckin where checkinid in (" & AddInParams(Comm, "id", Fc.subSymbol(StrList).Split(",")) & ") and checkstatus not in(46, 48) and (issuetype is null or issuetype <> '50')"
                Comm.CommandText = strSQL
                bdNum = Comm.ExecuteScalar
                If bdNum = 0 Then
                ' Oracle stores '' as NULL, so this clears bindid while returning the old bound
                ' issues of this holding from 48 to 46. It runs before the deletes, while DR still
                ' holds the bindid.
                strSQL = "update LIB_SRLCHECKIN set checkstatus=46, bindid='' "
                strSQL &= "where holdingid=:holdingid and bindid=:bindid and checkstatus=48"
                Comm = New OracleCommand(strSQL, sysDb.Conn)
                Comm.Parameters.Add(New OracleParameter("holdingid", If(Hold, "")))
                Comm.Parameters.Add(New OracleParameter("bindid", DR("bindid").ToString))
                Comm.ExecuteNonQuery()
                ' Selected type-"50" rows are deleted, and the LIB_SRLBINDING row for the same
                ' bindid is deleted after them.
                strSQL = "delete LIB_SRLCHECKIN where checkinid in (" & Fc.subSymbol(StrList) & ") and issuetype='50'"
                Comm = New OracleCommand(strSQL, sysDb.Conn)
                Comm.ExecuteNonQuery()
                strSQL = "delete LIB_SRLBINDING where bindid=:bindid"
                Comm = New OracleCommand(strSQL, sysDb.Conn)
                Comm.Parameters.Add(New OracleParameter("bindid", DR("bindid").ToString))
                Comm.ExecuteNonQuery()
                End If
            End If

            sysDb.CloseConn()

            ' Checked again after the undo, now counting type-50 rows too; any selected issue
            ' outside statuses 46 and 48 stops the send.
            strSQL = "select count(checkstatus) as cnt from lib_srlcheckin where checkinid in (" & Fc.subSymbol(StrList) & ") and checkstatus not in(46, 48)"
            sysDb.OpenConn()
            Comm = New OracleCommand(strSQL, sysDb.Conn)
            bdNum = Comm.ExecuteScalar
            sysDb.CloseConn()

            If bdNum > 0 Then
                If LocalSettings.Default.SysCulture.ToLower = "en" Then
                    MessageBox.Show("Can not send to binding.", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Else
                    MessageBox.Show("ไม่สามารถส่งเย็บเล่มได้", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
                Exit Sub
            Else
                ' CreateBind gets the combined old and new id list, and its result becomes the
                ' list that the dialog will use.
                SQL = CreateBind(appendbind)
            End If
        Else
            SQL = StrList
        End If

        If CIds(0) <> "" Then
            Dim cnt As Integer
            ' A second gate runs on the cached AllCheck rows, using the same 46/48 rule against
            ' the list that will actually be sent.
            cnt = SrlDS.Tables("AllCheck").Compute("count(checkinid)", "checkinid in (" & Fc.subSymbol(SQL) & ") and checkstatus not in (46, 48)")
            If cnt > 0 Then
                If LocalSettings.Default.SysCulture.ToLower = "en" Then
                    MessageBox.Show("Can not send to binding.", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Else
                    MessageBox.Show("ไม่สามารถส่งเย็บเล่มได้", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
                Exit Sub
            Else
                ' The dialog gets the holding, the title, the final id list and
                ' SerialMode.BindingStatus.
                Dim FBindCk As New FrmBindCheckin(Hold, Title, Fc.subSymbol(SQL), SerialMode.BindingStatus)
                If FBindCk.ShowDialog() = Windows.Forms.DialogResult.OK Then

                    SrlDS.Tables("AllCheck").Rows.Clear()
                    NewLoad()

                    ' The cast is tried only when the parent form is named FrmMainCheckin. Its T1
                    ' area is cleared and given a new UscMARCHoldEditor, filled through getForm
                    ' with Bibid, Hold and 4, so the holding view matches the reloaded data.
                    If Me.ParentForm.Name = "FrmMainCheckin" Then
                        CType(Me.ParentForm, FrmMainCheckin).T1.Controls.Clear()
                        Dim frm1 As New UscMARCHoldEditor()
                        frm1.getForm(Bibid, Hold, 4)
                        frm1.Dock = DockStyle.Fill
                        CType(Me.ParentForm, FrmMainCheckin).T1.Controls.Add(frm1)
                    End If
                End If

            End If

        End If
    End Sub

End Class
