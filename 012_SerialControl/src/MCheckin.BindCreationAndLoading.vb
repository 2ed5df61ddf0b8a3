' Creates a binding issue from a run of selected serial check-in issues, cancels one, and reloads
' the holding's check-in data for the MCheckin control. CreateBind checks the selection, marks the
' selected issues on a copy of the holding's check-ins, and merges the enumeration and chronology
' levels of each unbroken run of marked rows. It then writes a lib_srlbinding row, links the
' member issues to it with status 48, and inserts a new issue of type 50 with status 46.
' CancelBindPrepare undoes those three writes for each selected type-50 issue. loadCheck,
' SetVisible, loadHold and NewLoad refresh the shared SrlDS tables, chkType and the grid pages
' after such changes.
Imports BelsaVik
Imports BelsaVik.Database
Imports Oracle.ManagedDataAccess.Client
Imports System.Data
Partial Public Class MCheckin
    Inherits UserControl

    ''' <summary>
    ''' Builds a bind-by-name IN list: each value gets a parameter named prefix plus its index, and
    ''' the placeholder list is returned. For example, prefix "id" with values {"12","15"} adds id0
    ''' and id1 and returns ":id0,:id1". The command needs BindByName set so the names match.
    ''' </summary>
    Private Function AddInParams(ByVal cmd As OracleCommand, ByVal prefix As String, ByVal values() As String) As String
        Dim names(values.Length - 1) As String
        For i As Integer = 0 To values.Length - 1
            names(i) = ":" & prefix & i.ToString
            cmd.Parameters.Add(prefix & i.ToString, values(i))
        Next
        Return String.Join(",", names)
    End Function
    ''' <summary>
    ''' Returns the new binding check-in id as a string, or "" when a check fails or nothing is
    ''' created. An empty Allcheckin means an interactive call that takes the grid selection and
    ''' shows a result message.
    ''' </summary>
    Private Function CreateBind(ByVal Allcheckin As String) As String
        Dim blSe As Boolean = False
        Dim StrID0, StrID1 As Integer : StrID0 = -1 : StrID1 = -1
        Dim HoldPass, SubBind, BindingID, bindID As String : HoldPass = "" : SubBind = "" : BindingID = "" : bindID = ""
        Dim CountBind, CountPre, intHold As Integer : CountBind = 0 : CountPre = 0 : intHold = 0
        Dim Db As New DbExecute
        ' SelectCheck is expected to fill StrList from the grid; otherwise the caller's comma list
        ' is used as is.
        If Allcheckin = "" Then SelectCheck() Else StrList = Allcheckin
        Dim sp() As String = Fc.subSymbol(StrList).Split(",")
        ' An empty selection splits to a single empty element, so it also ends here with the "2 or
        ' more" warning.
        If sp.Length = 1 Then
            If BelsaVik.LocalSettings.Default.SysCulture.ToLower = "en" Then
                MessageBox.Show("Please select 2 or more issue to binding issue.", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)

            Else
                MessageBox.Show("กรุณาเลือกรายการที่ต้องการเตรียมเย็บเล่ม 2 ฉบับขึ้นไป", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
            Return ""
        Else
            ' This branch is only reached with two or more elements, so the "Please select issue"
            ' message needs a list whose first element is empty.
            If sp(0) <> "" Then
                Comm = New OracleCommand()
                Comm.BindByName = True
                ' Any selected issue that is already a binding issue (issuetype 50) stops the
                ' whole operation.
                strSQL = "select count(issuetype) as cnt from lib_srlcheckin where checkinid in (" & AddInParams(Comm, "id", Fc.subSymbol(StrList).Split(",")) & ") "
                strSQL += "and issuetype= 50"
                Comm.CommandText = strSQL
                Db.OpenConn()
                Comm.Connection = Db.Conn

                CountBind = Comm.ExecuteScalar
                Db.CloseConn()
                If CountBind > 0 Then
                    If BelsaVik.LocalSettings.Default.SysCulture.ToLower = "en" Then
                        MessageBox.Show("This issue is prepare to binding! can not create binding issue.", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Else
                        MessageBox.Show("ไม่สามารถสร้างรายการเย็บเล่มได้ เนื่องจากเป็นฉบับเตรียมเย็บเล่มแล้ว", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    End If
                    Return ""
                End If

                'เช็คสถานะของฉบับ (ถ้ามีสถานะไม่ใช่ 'พร้อมใช้บริการ' 'ระเบียบ' 'กำลังย้าย' จะไม่สามารถทำรายการได้
                Comm = New OracleCommand()
                Comm.BindByName = True
                strSQL = "select count(checkstatus) as cnt from lib_srlcheckin where checkinid in  (" & AddInParams(Comm, "id", Fc.subSymbol(StrList).Split(",")) & ")"
                ' Selected issues with statuses 29, 46 and 48 pass this check, but only 29 and 46
                ' are loaded into CreateBind below, so status-48 issues are never marked.
                strSQL += " and checkstatus not in(29,46,48)"
                Comm.CommandText = strSQL
                Db.OpenConn()
                Comm.Connection = Db.Conn
                CountPre = Comm.ExecuteScalar
                Db.CloseConn()
                If CountPre > 0 Then
                    If BelsaVik.LocalSettings.Default.SysCulture.ToLower = "en" Then
                        MessageBox.Show("Can not create binding issue.", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Else
                        MessageBox.Show("ไม่สามารถสร้างรายการเย็บเล่มได้", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    End If
                    Return ""
                End If

                ' The old table is removed so that Fill creates the table fresh rather than
                ' appending to earlier rows.
                If SrlDS.Tables.IndexOf("ThisHold") <> -1 Then SrlDS.Tables.Remove("ThisHold")

                ' The selected literal becomes a column named 'Color', quotes included, holding
                ' the text Color on every row; it is overwritten with "blue" for selected rows.
                strSQL = "select lib_srlcheckin.*, 'Color' from lib_srlcheckin where holdingid=:hold order by orderno"
                Db.OpenConn()
                DA = New OracleDataAdapter(strSQL, Db.Conn)
                DA.SelectCommand.Parameters.Add("hold", Hold)
                DA.Fill(SrlDS, "ThisHold")
                Db.CloseConn()

                If SrlDS.Tables.IndexOf("CreateBind") <> -1 Then SrlDS.Tables.Remove("CreateBind")
                Comm = New OracleCommand()
                Comm.BindByName = True
                strSQL = "select * from lib_srlcheckin "
                ' Both tables are ordered by orderno, which lets the marking loop below move
                ' forward through ThisHold without restarting at zero.
                strSQL += "where checkinid in (" & AddInParams(Comm, "id", StrList.Split(",")) & ") and checkstatus in (29,46) "
                strSQL += "order by orderno, issuetype"
                Comm.CommandText = strSQL
                Db.OpenConn()
                Comm.Connection = Db.Conn
                DA = New OracleDataAdapter(Comm)
                DA.Fill(SrlDS, "CreateBind")
                Db.CloseConn()
                ' Adds one extra row whose first column is -1; the marking loop scans it like any
                ' other row.
                SrlDS.Tables("CreateBind").Rows.Add(-1)
                Dim rowc As DataRow
                Dim nStart As Integer = 0
                ' nStart grows only when a ThisHold row does not match, so each search resumes at
                ' the last matched position. This assumes CreateBind rows appear in the same
                ' orderno order as ThisHold.
                For Each rowc In SrlDS.Tables("CreateBind").Rows
                    For i As Integer = nStart To SrlDS.Tables("ThisHold").Rows.Count - 1
                        If rowc("checkinid").ToString = SrlDS.Tables("ThisHold").Rows(i)("checkinid").ToString Then
                            SrlDS.Tables("ThisHold").Rows(i)("'Color'") = "blue"
                            Exit For
                        End If
                        nStart += 1
                    Next
                Next
                ' sub1 collects one text per enumeration level and sub2 one per chronology level;
                ' each run of marked rows appends ", value" or ", first-last".
                Dim sub1() As String = New String(5) {"", "", "", "", "", ""}
                Dim sub2() As String = New String(3) {"", "", "", ""}
                Dim enumLevel() As String = New String(5) {"enumlev1", "enumlev2", "enumlev3", "enumlev4", "enumlev5", "enumlev6"}
                Dim chroLevel() As String = New String(3) {"chrolev1", "chrolev2", "chrolev3", "chrolev4"}

                ' Walks the holding in orderno order, tracking one run of consecutive blue rows:
                ' StrID0 is its first index and StrID1 its last. SubBind collects every blue
                ' checkinid.
                With SrlDS.Tables("ThisHold")
                    For b As Integer = 0 To .Rows.Count - 1
                        Dim thisColor As String = .Rows(b)("'Color'").ToString
                        Select Case thisColor
                            Case "blue" 'เข้าเงื่อนไขing

                                ' A run that starts on the final row is both opened and closed
                                ' here.
                                If StrID0 = -1 Then
                                    StrID0 = b
                                    If b = SrlDS.Tables("ThisHold").Rows.Count - 1 Then StrID1 = b
                                    SubBind &= .Rows(b)("checkinid").ToString & ","
                                Else
                                    If b = SrlDS.Tables("ThisHold").Rows.Count - 1 Then
                                        If StrID1 = -1 Then
                                            StrID1 = SrlDS.Tables("ThisHold").Rows.Count - 1
                                        Else
                                            StrID1 = b - 1
                                        End If
                                    End If
                                    SubBind &= .Rows(b)("checkinid").ToString & ","
                                End If

                            Case Else
                                ' A non-blue row closes an open run at the row before it.
                                If StrID0 <> -1 Then StrID1 = b - 1
                        End Select

                        ' For each level, a first-row value of "0" gives ", 0"; equal first and
                        ' last values give the single value; otherwise a range is written. For
                        ' example, enumlev2 values 1 and 3 give ", 1-3", and a second run from 6
                        ' to 7 makes it ", 1-3, 6-7".
                        If StrID0 <> -1 And StrID1 <> -1 Then

                            For j As Integer = 0 To 5
                                Select Case .Rows(StrID0).Item(enumLevel(j)).ToString
                                    Case "0"
                                        sub1(j) &= ", 0"
                                    Case Else
                                        Select Case .Rows(StrID0).Item(enumLevel(j)).ToString = .Rows(StrID1).Item(enumLevel(j)).ToString
                                            Case True
                                                sub1(j) &= ", " & .Rows(StrID0).Item(enumLevel(j)).ToString
                                            Case False
                                                sub1(j) &= ", " & .Rows(StrID0).Item(enumLevel(j)).ToString & "-" & .Rows(StrID1).Item(enumLevel(j)).ToString
                                        End Select
                                End Select
                            Next

                            For k As Integer = 0 To 3

                                Select Case .Rows(StrID0).Item(chroLevel(k)).ToString
                                    Case "0"
                                        sub2(k) &= ", 0"
                                    Case Else
                                        Select Case .Rows(StrID0).Item(chroLevel(k)).ToString = .Rows(StrID1).Item(chroLevel(k)).ToString
                                            Case True
                                                sub2(k) &= ", " & .Rows(StrID0).Item(chroLevel(k)).ToString
                                            Case False
                                                sub2(k) &= ", " & .Rows(StrID0).Item(chroLevel(k)).ToString & "-" & .Rows(StrID1).Item(chroLevel(k)).ToString
                                        End Select
                                End Select
                            Next

                            StrID0 = -1 : StrID1 = -1
                        End If
                    Next
                End With

                ' Substring(1) drops only the first comma of the leading ", ". The pieces are then
                ' passed through Fc.RemoveDuplicates and joined with commas again.
                For i As Integer = 0 To sub1.Length - 1

                    If sub1(i) <> "" Then

                        sub1(i) = sub1(i).Substring(1)

                        sub1(i) = String.Join(",", Fc.RemoveDuplicates(sub1(i).Split(",")))
                    End If
                Next
                For j As Integer = 0 To sub2.Length - 1

                    If sub2(j) <> "" Then

                        sub2(j) = sub2(j).Substring(1)

                        sub2(j) = String.Join(",", Fc.RemoveDuplicates(sub2(j).Split(",")))
                    End If
                Next
                ' The id for the new binding issue is taken before any write, and it is what
                ' CreateBind returns on success.
                Dim genID As Integer = Fc.genCheckID
                strSQL = "select a.expectdate, orderno, tagline, indexingflag, groupbind, issuetype from lib_srlcheckin a, lib_srlmarcholding b "
                Comm = New OracleCommand()
                Comm.BindByName = True
                ' SubBind ends with a comma, so its split has an empty last element that is bound
                ' as one more :idN value.
                strSQL += "where a.holdingid=:hold and a.holdingid=b.holdingid and checkinid in (" & AddInParams(Comm, "id", SubBind.Split(",")) & ") "
                strSQL += "order by issuetype, orderno"
                Comm.Parameters.Add("hold", Hold)
                Comm.CommandText = strSQL
                Db.OpenConn()
                Comm.Connection = Db.Conn
                DR = Comm.ExecuteReader
                ' Only the first row is read, ordered by issuetype then orderno; the new binding
                ' issue copies its expectdate, tagline, orderno and groupbind. The return value of
                ' Read is not checked.
                DR.Read()
                Dim ExpectNo As String = DR("expectdate").ToString
                Dim TagLine As String = DR("tagline").ToString
                Dim OrderNO As Integer = DR("orderno")
                Dim GroupBind As String = DR("groupbind").ToString

                Dim IdxFlag As String = DR("indexingflag").ToString
                Dim CheckStatus As Integer
                ' An indexingflag of "0" on the holding gives _regSuppressed as the new row's
                ' idxfinishstatus; any other value gives _regDelete.
                If IdxFlag = "0" Then
                    CheckStatus = JMarcStatus._regSuppressed
                Else
                    CheckStatus = JMarcStatus._regDelete
                End If

                DR.Close()
                Db.CloseConn()
                'generate id ของ bindid
                Dim BindidGen As Integer = Fc.genBindID
                'insert ข้อมูลลง table binding
                strSQL = "insert into  lib_srlbinding(bindid,holdingid) values(:bindid, :hold)"
                Db.OpenConn()
                Comm = New OracleCommand(strSQL, Db.Conn)
                Comm.BindByName = True
                ' The same BindidGen links the binding row, the member issues and the new type-50
                ' issue, and CancelBindPrepare uses it to find all three.
                Comm.Parameters.Add("bindid", OracleDbType.Int32).Value = BindidGen
                Comm.Parameters.Add("hold", Hold)
                Comm.ExecuteNonQuery()
                Db.CloseConn()

                'update  สถานะและ bindid ของฉบับที่ต้องการ ลงใน table จัดเก็บวารสาร
                Comm = New OracleCommand()
                Comm.BindByName = True
                ' In the SET list, checkstatus and receivedate are read before the update, so
                ' prevstatusdate keeps the old status and date, for example "29,<receivedate>".
                strSQL = "update lib_srlcheckin set checkstatus=48, bindid=:bindid, prevstatusdate=checkstatus||','||receivedate "
                strSQL += "where holdingid=:hold and checkinid in (" & AddInParams(Comm, "id", SubBind.Split(",")) & ")"
                Comm.Parameters.Add("bindid", OracleDbType.Int32).Value = BindidGen
                Comm.Parameters.Add("hold", Hold)
                Comm.CommandText = strSQL
                Db.OpenConn()
                Comm.Connection = Db.Conn
                Comm.ExecuteNonQuery()
                Db.CloseConn()
                'insert ข้อมูลเข้า lib_checkin เพื่อสร้างรายการ เย็บเล่ม
                If sub1(0).IndexOf(",") <> -1 Then

                    ' For enumlev1 only, hyphens become commas so every range end is a separate
                    ' piece for Fc.RemoveDuplicates, and the commas are then turned back into
                    ' hyphens, giving one hyphen-joined value.
                    sub1(0) = sub1(0).Replace("-", ",")


                    sub1(0) = String.Join(",", Fc.RemoveDuplicates(sub1(0).Split(",")))

                    sub1(0) = sub1(0).Replace(",", "-")
                End If

                ' The new row is the binding issue itself: issuetype 50, checkstatus 46, with
                ' empty itemid, note and receivedate, and the merged level texts from sub1 and
                ' sub2.
                strSQL = "insert into lib_srlcheckin(checkinid, itemid, expectdate, issuetype, checkstatus, holdingid, "
                strSQL += "idxfinishstatus, tagline, enumlev1, enumlev2, enumlev3, enumlev4, enumlev5, enumlev6, "
                strSQL += "enumalt1, enumalt2, prevstatusdate, chrolev1, chrolev2, chrolev3, chrolev4, chroalt, note, "
                strSQL += "bindid, groupbind, orderno, receivedate) "
                strSQL += "values(:genid, '', :expectdate, 50, 46, :hold, "
                strSQL += ":idxstatus, :tagline, :en1, :en2, :en3, "
                strSQL += ":en4, :en5, :en6, '0', '0', '', "
                strSQL += ":ch1, :ch2, :ch3, :ch4, '0', '', "
                strSQL += ":bindid, :groupbind, :orderno, '')"
                Db.OpenConn()
                Comm = New OracleCommand(strSQL, Db.Conn)
                Comm.BindByName = True
                Comm.Parameters.Add("genid", OracleDbType.Int32).Value = genID
                Comm.Parameters.Add("expectdate", ExpectNo)
                Comm.Parameters.Add("hold", Hold)
                Comm.Parameters.Add("idxstatus", OracleDbType.Int32).Value = CheckStatus
                Comm.Parameters.Add("tagline", TagLine)
                For e As Integer = 0 To 5
                    Comm.Parameters.Add("en" & (e + 1).ToString, sub1(e))
                Next
                For c As Integer = 0 To 3
                    Comm.Parameters.Add("ch" & (c + 1).ToString, sub2(c))
                Next
                Comm.Parameters.Add("bindid", OracleDbType.Int32).Value = BindidGen
                Comm.Parameters.Add("groupbind", GroupBind)
                Comm.Parameters.Add("orderno", OracleDbType.Int32).Value = OrderNO
                ' blSe records whether exactly one row was inserted, and it controls the reload
                ' below.
                If Comm.ExecuteNonQuery = 1 Then blSe = True
                Db.CloseConn()
                'update orderno
                Fc.SP_UpdOrderNo(Hold, genID, OrderNO, True)
                Fc.UpTag(Hold, TagLine)
                ' Set only on this path, so each early return above yields "".
                HoldPass = genID.ToString
                ' When hosted in FrmMainCheckin, the T1 panel is replaced by a new holding editor
                ' in edit mode so that it shows the changed holding.
                If Me.ParentForm.Name = "FrmMainCheckin" Then
                    CType(Me.ParentForm, FrmMainCheckin).T1.Controls.Clear()
                    Dim mre As New UscMARCHoldEditor
                    mre.getForm(Bibid, Hold, SerialMode.Edit)
                    mre.Dock = DockStyle.Fill
                    CType(Me.ParentForm, FrmMainCheckin).T1.Controls.Add(mre)
                End If

                ' Calls that pass a list get no message and no reload; they only use the returned
                ' id.
                If Allcheckin = "" Then
                    If BelsaVik.LocalSettings.Default.SysCulture.ToLower = "en" Then
                        MessageBox.Show("Complete to create.", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Else
                        MessageBox.Show("สร้างรายการเย็บเล่มเรียบร้อยแล้ว", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                    If blSe = True Then loadCheck()
                End If
            Else
                If BelsaVik.LocalSettings.Default.SysCulture.ToLower = "en" Then
                    MessageBox.Show("Please select issue.", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Else
                    MessageBox.Show("กรุณาเลือกรายการที่ต้องการเย็บเล่ม", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If
            End If
        End If
        ' The string is "" unless the binding path ran to its end.
        Return HoldPass
    End Function
    ''' <summary>
    ''' Undoes CreateBind for each selected binding issue: members go back to status 29 without a
    ''' bindid, and the type-50 row and its lib_srlbinding row are deleted.
    ''' </summary>
    Private Sub CancelBindPrepare()
        Dim blSe As Boolean = False
        Dim bindID As String : bindID = ""
        Dim Db As New DbExecute
        SelectCheck()
        Dim sp() As String = Fc.subSymbol(StrList).Split(",")
        If sp(0) <> "" Then
            ' The check runs against the cached AllCheck table, not the database; one type-50
            ' issue in the selection is enough to continue.
            Dim countBind As Integer = SrlDS.Tables("AllCheck").Compute("count(checkinid)", "checkinid in (" & Fc.subSymbol(StrList) & ") and issuetype= 50")
            If countBind = 0 Then
                If BelsaVik.LocalSettings.Default.SysCulture.ToLower = "en" Then
                    MessageBox.Show("Can not cancel this issue.", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Else
                    MessageBox.Show("วารสารฉบับปกติไม่สามารถยกเลิกการเตรียมเย็บเล่มได้", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If
                Exit Sub
            End If


            ' This confirmation text is Thai only, whatever SysCulture is set to.
            Dim re As DialogResult = MessageBox.Show("ท่านต้องการยกเลิกการเตรียมเย็บเล่มรายการนี้ใช่หรือไม่", "", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If re = Windows.Forms.DialogResult.Yes Then

                For i As Integer = 0 To sp.Length() - 1
                    strSQL = "select issuetype, checkstatus, bindid from LIB_SRLCHECKIN where checkinid=:checkinid"
                    Db.OpenConn()
                    Comm = New OracleCommand(strSQL, Db.Conn)
                    Comm.Parameters.Add("checkinid", sp(i))
                    DR = Comm.ExecuteReader
                    DR.Read()
                    ' Only type-50 rows that are still at status 46 are cancelled; other selected
                    ' ids are skipped.
                    If DR("issuetype").ToString = "50" And DR("checkstatus").ToString = "46" Then
                        bindID = DR("bindid").ToString
                    Else
                        Db.CloseConn()
                        Continue For
                    End If
                    DR.Close()
                    Db.CloseConn()
                    'update checkstatus
                    strSQL = "update lib_srlcheckin set checkstatus=29, bindid='' "
                    ' Members are found by holding, bindid and status 48 and are set to 29;
                    ' prevstatusdate is not read here.
                    strSQL += "where holdingid=:hold and bindid=:bindid and checkstatus=48 "
                    Db.OpenConn()
                    Comm = New OracleCommand(strSQL, Db.Conn)
                    Comm.BindByName = True
                    Comm.Parameters.Add("hold", Hold)
                    Comm.Parameters.Add("bindid", bindID)
                    Comm.ExecuteNonQuery()
                    Db.CloseConn()

                    'ลบรายการ
                    strSQL = "delete lib_srlcheckin where checkinid=:checkinid"
                    ' The binding issue row is removed by its own checkinid once its members are
                    ' unlinked.
                    Db.OpenConn()
                    Comm = New OracleCommand(strSQL, Db.Conn)
                    Comm.Parameters.Add("checkinid", sp(i))
                    Comm.ExecuteNonQuery()
                    Db.CloseConn()

                    'ลบ binding
                    strSQL = "delete  lib_srlbinding  where bindid=:bindid"
                    Db.OpenConn()
                    Comm = New OracleCommand(strSQL, Db.Conn)
                    Comm.Parameters.Add("bindid", bindID)
                    Comm.ExecuteNonQuery()
                    Db.CloseConn()
                    blSe = True

                    ' The tagline always comes from the first selected id in the cached AllCheck
                    ' table, even on later passes.
                    Dim rowUpTag As DataRow() = SrlDS.Tables("AllCheck").Select("checkinid='" & sp(0) & "'")
                    Fc.UpTag(Hold, rowUpTag(0)("tagline").ToString)
                    ' The grid pages are reloaded after each cancelled issue, not once at the end.
                    NewLoad()
                Next


                ' The completion message appears even when every selected id was skipped; blSe
                ' only controls the reload.
                If BelsaVik.LocalSettings.Default.SysCulture.ToLower = "en" Then
                    MessageBox.Show("Complete to cancel.", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Else
                    MessageBox.Show("ยกเลิกการเตรียมเย็บเล่มเรียบร้อยแล้ว", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If

                If blSe = True Then
                    txtNote.Clear()
                    loadCheck()
                End If

                If Me.ParentForm.Name = "FrmMainCheckin" Then
                    CType(Me.ParentForm, FrmMainCheckin).T1.Controls.Clear()
                    Dim mre As New UscMARCHoldEditor
                    mre.getForm(Bibid, Hold, SerialMode.Edit)
                    mre.Dock = DockStyle.Fill
                    CType(Me.ParentForm, FrmMainCheckin).T1.Controls.Add(mre)
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Sets chkType from the subfields in fields, where ChrW(31) is the MARC subfield delimiter,
    ''' and stores the $a and $i texts in LabelLev1.
    ''' </summary>
    Private Sub SetVisible()
        Dim LeVal1 As Boolean = False
        Dim LeVal2 As Boolean = False

        If fields.IndexOf(ChrW(31) & "a") <> -1 Then
            LeVal1 = True 'ให้แสดง textboxของ label 1
            LabelLev1(0) = Fc.subSymbol(Fc.SplitSubF(fields, "a", 2))
        End If
        If fields.IndexOf(ChrW(31) & "i") <> -1 Then
            LeVal2 = True 'ให้แสดง textboxของ label 2
            LabelLev1(1) = Fc.subSymbol(Fc.SplitSubF(fields, "i", 2))
        End If

        ' IndexOf gives -1 when $u is missing, which is below any found $b. For example, with $b
        ' present and no $u, or with no $b at all, LeVal1 is forced off.
        If fields.IndexOf(ChrW(31) & "u") < fields.IndexOf(ChrW(31) & "b") Or fields.IndexOf(ChrW(31) & "b") = -1 Then
            LeVal1 = False
            LeVal2 = True
        End If
        ' Chronology is chosen only when LeVal1 is off and LeVal2 is on; every other mix gives
        ' EnumOrBoth.
        chkType = IIf(LeVal1 = False And LeVal2 = True, SRLFunction.CnType.Chronology, SRLFunction.CnType.EnumOrBoth)
    End Sub
    ''' <summary>
    ''' Reads the title and bibid for Hold, then builds the control's tables with CreateTable. Read
    ''' is not checked, so a missing holding fails at the field access.
    ''' </summary>
    Private Sub loadHold()
        Dim db As New DbExecute
        strSQL = "select b.bibid,title from lib_bibinfo a, lib_srlmarcholding b "
        strSQL += "where a.bibid=b.bibid and b.holdingid=:hold"
        db.OpenConn()
        Comm = New OracleCommand(strSQL, db.Conn)
        Comm.Parameters.Add("hold", Hold)
        DR = Comm.ExecuteReader
        DR.Read()
        Title = DR("title").ToString
        Bibid = DR("bibid").ToString
        DR.Close()
        db.CloseConn()
        CreateTable()
    End Sub

    ''' <summary>
    ''' PageLoad is a comma list of page indexes passed to ChkPage; each must convert with CInt.
    ''' Only Grid display mode reloads anything.
    ''' </summary>
    Private Sub NewLoad()
        Dim mypage() As String = Fc.subSymbol(PageLoad).Split(",")
        For i As Integer = 0 To mypage.Length - 1

            Select Case Disp
                Case SRLFunction.DisplayMode.Grid
                    ChkPage(CInt(mypage(i))).LoadData()

            End Select
        Next
        tbpCheckin.Focus()
    End Sub
    ''' <summary>
    ''' Rebuilds EnCh with the first enumeration and chronology level of every issue in the holding,
    ''' then refreshes chkType, the volume list and the search result.
    ''' </summary>
    Private Sub loadCheck()
        Dim Db As New DbExecute
        Try
            If SrlDS.Tables.IndexOf("EnCh") <> -1 Then SrlDS.Tables.Remove("EnCh")
            strSQL = "select enumlev1 as en1, chrolev1 as ch1 from lib_srlcheckin "
            strSQL += "where holdingid=:hold order by orderno, checkinid"
            Db.OpenConn()
            DA = New OracleDataAdapter(strSQL, Db.Conn)
            DA.SelectCommand.Parameters.Add("hold", Hold)
            DA.Fill(SrlDS, "EnCh")
            Db.CloseConn()

        Catch ex As Exception
            errors = Db.GetError
            If errors <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "05", formID, 4, "1") & vbNewLine & errors, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        End Try
        ' SetVisible runs before DistinctVolume and getSearchResult, so chkType is up to date
        ' before they run.
        SetVisible()
        DistinctVolume()
        getSearchResult()
        tbpCheckin.Focus()
    End Sub

End Class
