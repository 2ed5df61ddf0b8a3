' Handles closing of the journal-index worksheet and paging of the main index list on this search
' form. On close, when the detail tab holds the index editor, the selected grid row's ID is looked
' up in lib_srljmarcindex and the issue's check-in ID and finish status are read from
' lib_srlcheckin. The officer is then asked whether indexing is complete, or whether to save, and
' the answer sets the status columns and removes this workstation's lock row in lib_bibhandle.
' Each reader and update step opens db itself and closes it in Finally, reusing the form-level
' strSQL, Comm and dr fields. The paging handlers set pageNo1 and pageMax and pass the page to
' loadMainIndex.
Imports Oracle.ManagedDataAccess.Client
Partial Public NotInheritable Class FrmMainJindxSearch
    Inherits BelsaVik._inheritForm
    Implements BelsaVik.ItfJindxSearch

    ''' <summary>
    ''' Deletes the lock row of bibid held by this workstation and officer, on the connection db
    ''' has open. Locks held elsewhere are left untouched.
    ''' </summary>
    Private Sub DeleteOwnBibHandle(db As BelsaVik.Database.DbExecute, bibid As String)
        strSQL = "delete from lib_bibhandle where(bibid=:bibid)"
        strSQL += " and (ipaddress = :ipaddress)"
        strSQL += " and (officerid = :officerid)"
        ' Uses db.Conn as it is, so the caller must already have opened db; ReleaseOwnBibHandle
        ' and both answers of the completion prompt do this before calling.
        Comm = New OracleCommand(strSQL, db.Conn)
        Comm.Parameters.Add(New OracleParameter("bibid", bibid))
        Comm.Parameters.Add(New OracleParameter("ipaddress", BelsaVik.getIP.IP))
        Comm.Parameters.Add(New OracleParameter("officerid", BelsaVik.Member.Users.UserID))
        Comm.ExecuteNonQuery()
    End Sub

    ''' <summary>
    ''' Opens db, deletes this workstation's and officer's lock on bibid, closes db and reloads the
    ''' list page. A failure shows warning 05.formID.10.stepNo; the list is reloaded either way.
    ''' </summary>
    Private Sub ReleaseOwnBibHandle(db As BelsaVik.Database.DbExecute, bibid As String, stepNo As String)
        ' If the connection cannot be opened, nothing happens: no delete, no warning and no reload
        ' of the list.
        If db.OpenConn() Then
            Try
                DeleteOwnBibHandle(db, bibid)

            Catch ex As Exception
                ' The code reads as 05.formID.10.stepNo, so stepNo "3" gives 05.<formID>.10.3,
                ' followed by the exception text on a new line.
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "05", formID, 10, stepNo) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Finally
                db.CloseConn()
                loadMainIndex(pageNo1)
            End Try
        End If
    End Sub

    Private Sub FrmMainJindxSearch_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Dim bibidcheckin As String = ""
        Dim checkinid As String = ""
        Dim db As New BelsaVik.Database.DbExecute
        Dim idxfinishstatus As Integer
        ' An empty result grid or the list tab being selected lets the form close with no prompts
        ' and no database work.
        If tgvSearch.Rows.Count = 0 Then : Exit Sub : End If

        If TabMainIdx.SelectedIndex = 0 Then : Exit Sub : End If

        ' Only a worksheet hosted in the detail tab gets the save and lock handling; otherwise
        ' closing goes ahead untouched.
        If TpJDetial.Controls.Contains(Idxeditor) Then
            Dim checkin_id As String = Idxeditor.GetCheckin
            Dim bibId As String = Idxeditor.GetJmarcid

            ' If the grid cell is empty, bibidcheckin stays "", its first character is "", and the
            ' Select below exits, so the form closes with no prompt.
            If tgvSearch.CurrentRow.Cells("ColallId").Value.ToString <> "" Then
                bibidcheckin = tgvSearch.CurrentRow.Cells("ColallId").Value.ToString
            End If
            Dim cntrow As Integer = 0
            Dim id1numcode As String
            id1numcode = Mid(bibidcheckin, 1, 1)
            Select Case id1numcode
                Case "j" 'เเบบจัดทำดรรชนี
                    ' Counts index rows for this jmarcid, with single quotes doubled inside the
                    ' literal. Only a count of exactly 1 goes on to the status lookup; 0 or more
                    ' than 1 falls through to the close-worksheet prompt.
                    strSQL = "select count(checkinid) from lib_srljmarcindex where jmarcid = '" & Replace(bibidcheckin, "'", "''") & "'"
                    cntrow = db.ExecuteScalar(strSQL)

                Case Else
                    Exit Sub
            End Select

            Dim afterjmarc As String

            If cntrow = 1 Then
                afterjmarc = bibidcheckin.Substring(0, 1)
                Select Case afterjmarc
                    Case "h"
                        Exit Sub

                    Case "j"
                        If db.OpenConn Then
                            Try
                                strSQL = "select checkinid from lib_srljmarcindex where jmarcid = :jmarcid"
                                Comm = New OracleCommand(strSQL, db.Conn)
                                Comm.Parameters.Add(New OracleParameter("jmarcid", bibidcheckin))
                                dr = Comm.ExecuteReader()
                                ' The result of Read is not checked, so if no row matches, the
                                ' column access throws. That shows warning step 1 and returns
                                ' without setting e.Cancel, so the close continues.
                                dr.Read()
                                checkinid = dr("checkinid").ToString
                            Catch ex As Exception
                                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "05", formID, 10, "1") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                Exit Sub
                            Finally
                                db.CloseConn()
                            End Try
                        End If
                        If db.OpenConn Then
                            Try
                                strSQL = "select idxfinishstatus from lib_srlcheckin where checkinid=:checkinid"
                                Comm = New OracleCommand(strSQL, db.Conn)
                                Comm.Parameters.Add(New OracleParameter("checkinid", checkinid))
                                dr = Comm.ExecuteReader()
                                dr.Read()
                                ' The status comes back as text and is implicitly converted into
                                ' the Integer idxfinishstatus, which is compared with 45 below.
                                idxfinishstatus = dr("idxfinishstatus").ToString
                                ' Mode is captured here so the save check below can tell a
                                ' cancelled editor session apart.
                                Mode = Idxeditor.GetMode
                            Catch ex As Exception
                                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "05", formID, 10, "2") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                Exit Sub
                            Finally
                                db.CloseConn()
                            End Try
                        End If
                    Case "c"
                        If tgvSearch.CurrentRow.Cells("Colcnt").Value.ToString = 0 = True And TabMainIdx.SelectedIndex = 0 And Idxeditor.GetSave = False Then
                            Exit Sub
                        End If
                        ' Here the check-in ID comes from the editor rather than from
                        ' lib_srljmarcindex.
                        Mode = Idxeditor.GetMode
                        Dim buf As String = Idxeditor.GetCheckin
                        checkinid = buf
                        If db.OpenConn Then
                            Try
                                strSQL = "select idxfinishstatus from lib_srlcheckin where checkinid=:checkinid"
                                Comm = New OracleCommand(strSQL, db.Conn)
                                Comm.Parameters.Add(New OracleParameter("checkinid", checkinid))
                                dr = Comm.ExecuteReader()
                                dr.Read()
                                idxfinishstatus = dr("idxfinishstatus").ToString
                                Mode = Idxeditor.GetMode
                            Catch ex As Exception
                                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "05", formID, 10, "2") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                Exit Sub
                            Finally
                                db.CloseConn()
                            End Try
                        End If

                    Case Else
                        ' Here the grid row's ID itself is used as the check-in ID for the status
                        ' lookup.
                        checkinid = bibidcheckin
                        If db.OpenConn Then
                            Try
                                strSQL = "select idxfinishstatus from lib_srlcheckin where checkinid=:checkinid"
                                Comm = New OracleCommand(strSQL, db.Conn)
                                Comm.Parameters.Add(New OracleParameter("checkinid", checkinid))
                                dr = Comm.ExecuteReader()
                                dr.Read()
                                idxfinishstatus = dr("idxfinishstatus").ToString
                                Mode = Idxeditor.GetMode
                            Catch ex As Exception
                                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "05", formID, 10, "2") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                Exit Sub
                            Finally
                                db.CloseConn()
                            End Try
                        End If
                End Select

                ' Reaches the completion prompt only when the editor reports a save and its mode
                ' is not cancel. Every other case takes the save-or-discard prompt further down.
                If (Idxeditor.GetSave = True) And Mode <> BelsaVik.OpenBibMode.cancel Then
                    ' The Yes answer writes 45, so an issue already at 45 is not asked again. In
                    ' that case only the lock is released and the form closes.
                    If idxfinishstatus <> 45 Then
                        ' Asks whether indexing of the articles in this issue is complete. Yes
                        ' marks it finished, No marks it in progress, and Cancel keeps the
                        ' worksheet open.
                        Select Case MessageBox.Show("คุณจัดทำดรรชนีบทความในฉบับนี้เสร็จสมบูรณ์แล้วหรือไม่", "", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                            Case Windows.Forms.DialogResult.Yes
                                Cursor = Cursors.WaitCursor
                                If db.OpenConn() Then
                                    Try
                                        ' The updates use checin_id read from the editor at the
                                        ' start of the handler, not the checkinid read from the
                                        ' database above.
                                        strSQL = "update lib_srlcheckin set idxfinishstatus=45 where checkinid= :checkinid"
                                        Comm = New OracleCommand(strSQL, db.Conn)
                                        Comm.Parameters.Add(New OracleParameter("checkinid", checkin_id))
                                        Comm.ExecuteNonQuery()
                                        ' Sets the physical item linked to this check-in to item
                                        ' status 34 through a subquery on lib_srlcheckin. If no
                                        ' check-in matches, the subquery yields no itemid and no
                                        ' item row is updated.
                                        strSQL = "update lib_item set itemstatusid=34 where itemid =(select itemid from lib_srlcheckin where  checkinid=:checkinid)"
                                        Comm = New OracleCommand(strSQL, db.Conn)
                                        Comm.Parameters.Add(New OracleParameter("checkinid", checkin_id))
                                        Comm.ExecuteNonQuery()

                                        ' The lock is removed on the same open connection, after
                                        ' both status updates. An exception in any of the three
                                        ' statements skips the rest, shows step 1, and still
                                        ' closes db and reloads the list in Finally.
                                        DeleteOwnBibHandle(db, bibId)

                                    Catch ex As Exception
                                        MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "05", formID, 10, "1") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                        Exit Sub
                                    Finally
                                        db.CloseConn()
                                        loadMainIndex(pageNo1)
                                    End Try
                                    Cursor = Cursors.Default
                                End If

                            Case Windows.Forms.DialogResult.No
                                Cursor = Cursors.WaitCursor
                                If db.OpenConn() Then
                                    Try
                                        ' The No answer records status 44 only. The item status is
                                        ' left as it is, and the lock is still released.
                                        strSQL = "update lib_srlcheckin set idxfinishstatus=44 where checkinid=:checkinid"
                                        Comm = New OracleCommand(strSQL, db.Conn)
                                        Comm.Parameters.Add(New OracleParameter("checkinid", checkin_id))
                                        Comm.ExecuteNonQuery()

                                        DeleteOwnBibHandle(db, bibId)

                                    Catch ex As Exception
                                        MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "05", formID, 10, "2") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                        Exit Sub
                                    Finally
                                        db.CloseConn()
                                        loadMainIndex(pageNo1)
                                    End Try
                                    Cursor = Cursors.Default
                                End If

                            Case Else
                                ' Cancelling keeps the form open, and the lock row and the
                                ' statuses stay as they were.
                                e.Cancel = True
                        End Select
                    Else
                        ReleaseOwnBibHandle(db, bibId, "1")
                    End If

                Else ' เเบบไม่ตรงสถานะ
                    ' Asks whether to save the data. Both Yes and No release the lock, while
                    ' Cancel keeps the form open.
                    Select Case MessageBox.Show("คุณต้องการบันทึกข้อมูลใช่หรือไม่", "", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                        Case Windows.Forms.DialogResult.Yes
                            ' Calls the editor's save handler directly with no sender or event
                            ' arguments, and waits for it before the lock is released.
                            Idxeditor.btnSave_Click(Nothing, Nothing)

                            'ลบ bibhandle
                            ReleaseOwnBibHandle(db, bibId, "3")

                        Case Windows.Forms.DialogResult.No
                            ' Setting e.Cancel to False makes the decision to close explicit
                            ' before the lock is released.
                            e.Cancel = False

                            'ลบ bibhandle
                            ReleaseOwnBibHandle(db, bibId, "4")

                        Case Else
                            e.Cancel = True
                    End Select
                End If
            Else    '  หลังจาก switch case   น่าจะไม่มี record   ให้ ลบ bibhandle ทิ้งไป
                ' Reached when the index count is not exactly 1. Yes releases the lock and lets
                ' the form close; No cancels the close.
                Select Case MessageBox.Show("คุณต้องการปิดหน้า worksheet ใช่หรือไม่?", "", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                    Case Windows.Forms.DialogResult.Yes
                        'ลบ bibhandle
                        ' This branch uses the grid's ID, because the editor's ID is only read in
                        ' the branches above.
                        ReleaseOwnBibHandle(db, bibidcheckin, "4")
                    Case Windows.Forms.DialogResult.No
                        e.Cancel = True
                End Select
            End If
        Else
        End If


    End Sub

    Private Sub tsbRefresh_Click(sender As System.Object, e As System.EventArgs) Handles tsbRefresh.Click
        Cursor = Cursors.WaitCursor
        ' A refresh always returns to the first page, whatever page was shown before.
        pageNo1 = 1
        loadMainIndex(pageNo1)
        Cursor = Cursors.Default
    End Sub

    Private Sub tscPage1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tscPage1.SelectedIndexChanged
        If dgvMainIndex.Rows.Count > 0 Then
            ' The page count rounds up. For example, 45 records at 20 per page gives 2.25, which
            ' becomes 3. CInt needs the combo text to be numeric.
            pageMax = Math.Ceiling(totalRecord / CInt(tscPage1.Text))
            ' With no records the division gives 0, so pageMax is held at 1 to keep page 1 valid.
            If pageMax = 0 Then : pageMax = 1 : End If
            ' This clamps the current page when a larger page size shrinks the page count. For
            ' example, page 5 of 5 at size 10 becomes page 3 once the size is 20 and pageMax is 3.
            If pageMax < pageNo1 Then : pageNo1 = pageMax : End If
            loadMainIndex(pageNo1)
        End If
    End Sub

    Private Sub Navigate1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles tsbFirst1.Click, _
           tsbLast1.Click, _
           tsbNext1.Click, _
           tsbPrev1.Click
        Cursor = Cursors.WaitCursor
        ' Select Case True runs the first branch whose sender test is true. Last uses pageMax as
        ' last computed for the form. Prev and Next change pageNo1 by one with no range check in
        ' this handler.
        Select Case True
            Case sender Is tsbFirst1 : pageNo1 = 1
            Case sender Is tsbPrev1 : pageNo1 -= 1
            Case sender Is tsbNext1 : pageNo1 += 1
            Case sender Is tsbLast1 : pageNo1 = pageMax
        End Select
        loadMainIndex(pageNo1)
        Cursor = Cursors.Default
    End Sub

End Class
