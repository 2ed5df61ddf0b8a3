' Validates and saves the patron-user editor, and handles its buttons, links and selectors.
' SaveUserCheck runs field checks in a fixed order. Each failing check shows a message, focuses
' the offending control and returns False; after all checks pass it confirms any status change and
' hands off to SaveUser. Lookup helpers query the patron tables through DbExecute, read its
' GetError after each call and show a numbered error text. The other handlers lock and unlock
' controls, swap the panel shown for the chosen patron group and reload dependent combos, sharing
' the control's userid, user, mode and OPACLoginType fields.
Imports BelsaVik.Database
Imports BelsaVik.Library.OracleType
Imports BelsaVik
Imports BelsaVik.DatagridView.DatagridCheckBoxHeader
Imports System.Linq
Imports BelsaVik.Library
Imports BelsaVik.MessageLanguage
Imports BelsaVik.Report
Imports BelsaVik.Dates
Imports Patron.PtMod
Imports Patron.UCUser


Partial Public Class UCUser
    Inherits UserControl

#Region "global variable"
    ''' <summary>
    ''' Returns True only when every check passes and SaveUser succeeds. The first failing check
    ''' ends the run, so the user sees one message at a time. The field checks sit inside Try, so an
    ''' exception there is reported and yields False. The status-change confirmation further down
    ''' sits outside it.
    ''' </summary>
    Function SaveUserCheck() As Boolean
        SaveUserCheck = False

        Try
            If Trim(txtUsercode.Text) = "" Then
                MessageBox.Show(BelsaVik.MessageLanguage.getMessage(Me.[GetType](), "โปรดระบุ") + lblUserbarcode.Text)
                txtUsercode.Select()
                Return False
            End If

            ' The current userid is passed so that an existing record does not clash with its own
            ' barcode. A database error inside containUsercode also comes back as True, which
            ' blocks the save.
            If containUsercode(txtUsercode.Text, userid) Then
                MessageBox.Show(BelsaVik.MessageLanguage.getMessage(Me.[GetType](), "รหัสสมาชิกซ้ำ โปรดระบุใหม่"))
                txtUsercode.Select()
                Return False
            End If
            ' Username is required unless login type 3 is active. With type 3, the next check
            ' requires it only when LDAPReturnUsername is set, matching which fields the group
            ' handler shows.
            If Not OPACLoginType = 3 And Trim(txtUsername.Text) = "" Then
                MessageBox.Show(BelsaVik.MessageLanguage.getMessage(Me.[GetType](), "โปรดระบุ") + lblusername.Text)
                txtUsername.Select()
                Return False
            End If
            If OPACLoginType = 3 And LDAPReturnUsername = True And Trim(txtUsername.Text) = "" Then
                MessageBox.Show(BelsaVik.MessageLanguage.getMessage(Me.[GetType](), "โปรดระบุ") + lblusername.Text)
                txtUsername.Select()
                Return False
            End If
            ' Password fields are checked only for a new record (empty userid) and only for login
            ' types 1 and 2. Every other type skips them. Existing users change passwords through
            ' the change-password link instead.
            If userid = "" Then
                Select Case OPACLoginType
                    Case 1, 2
                        If Trim(txtpwd.Text) = "" Then
                            MessageBox.Show(BelsaVik.MessageLanguage.getMessage(Me.[GetType](), "โปรดระบุ") + lblpwd.Text)
                            txtpwd.Select()
                            Return False
                        End If
                        If Trim(txtRePwd.Text) = "" Then
                            MessageBox.Show(BelsaVik.MessageLanguage.getMessage(Me.[GetType](), "โปรดระบุ") + lblstarpwd.Text)
                            txtRePwd.Select()
                            Return False
                        End If
                        ' Length is measured on the untrimmed text, so spaces count: five letters
                        ' plus a trailing space is 6 and passes, while 21 characters fails.
                        If ((txtpwd.Text.Length < 6) Or (txtpwd.Text.Length > 20)) And txtpwd.Text <> "" Then
                            MessageBox.Show(BelsaVik.MessageLanguage.getMessage(Me.[GetType](), "โปรดระบุรหัสผ่านในช่วง 6-20 ตัวอักษร"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            txtpwd.Select()
                            Return False
                        End If
                        ' Both sides are trimmed before comparing, so "abc123 " matches "abc123".
                        ' On a mismatch both boxes are cleared so that the pair is typed again.
                        If Trim(txtpwd.Text) <> Trim(txtRePwd.Text) Then
                            MessageBox.Show(BelsaVik.MessageLanguage.getMessage(Me.[GetType](), "โปรดระบุรหัสผ่านใหม่อีกครั้ง"))
                            txtpwd.Text = ""
                            txtRePwd.Text = ""
                            txtpwd.Select()
                            Return False
                        End If
                    Case Else
                End Select
            End If
            If cboLocation.SelectedIndex = -1 Then
                MessageBox.Show(BelsaVik.MessageLanguage.getMessage(Me.[GetType](), "โปรดระบุสาขาห้องสมุด"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                cboLocation.Select()
                Return False
            End If
            If cboPTType.Text = "" Then
                MessageBox.Show(BelsaVik.MessageLanguage.getMessage(Me.[GetType](), "โปรดระบุประเภทสมาชิก"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                cboPTType.Select()
                Return False
            End If
            ' The self-check password is optional. When something is entered it must be 4 to 20
            ' characters long, so 3 characters is rejected and 4 is accepted.
            If Trim(txtsip2pwd.Text) <> "" Then
                If ((txtsip2pwd.Text.Length < 4) Or (txtsip2pwd.Text.Length > 20)) And txtsip2pwd.Text <> "" Then
                    MessageBox.Show(BelsaVik.MessageLanguage.getMessage(Me.[GetType](), "โปรดระบุรหัสผ่านในช่วง 4-20 ตัวอักษร"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    txtsip2pwd.Select()
                    Return False
                End If
            End If

            ' When PartDD is set, a document delivery point is required. The check reads
            ' txtddLocation.Tag, which btnEditDDlocation_Click fills, not the visible text.
            If PartDD = True Then
                If IsNothing(txtddLocation.Tag) Then
                    MessageBox.Show(BelsaVik.MessageLanguage.getMessage(Me.[GetType](), "โปรดระบุจุดบริการ Document Delivery"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    btnEditDDlocation.Select()
                    Return False
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", 3, 13, "0") + vbNewLine + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try

        ' user is Nothing for a new record, so the confirmation below applies only when an
        ' existing patron's status combo differs from the stored status.
        If Not IsNothing(user) Then
            If user.UserStatus <> CInt(Me.cbostatus.SelectedValue) Then
                ' Status value 4 is handled as deletion. If AbletoDelete refuses, its reason is
                ' appended to the message, and the combo is re-enabled and reset to the stored
                ' status before returning False.
                If CInt(Me.cbostatus.SelectedValue) = 4 Then
                    Dim msg As String = ""
                    If user.AbletoDelete(msg) = False Then

                        MessageBox.Show("ไม่อนุญาตให้ลบสมาชิก เนื่องจาก" & msg)
                        cbostatus.Enabled = True
                        cbostatus.SelectedValue = CDec(user.UserStatus)
                        cbostatus.Focus()
                        Return False
                    End If
                End If

                ' Both status ids are turned into names through GetUserstatusname for the prompt.
                ' Answering No leaves the record unsaved with focus on the status combo.
                If MessageBox.Show(BelsaVik.MessageLanguage.getMessage(Me.[GetType](), "ต้องการเปลี่ยนสถานะสมาชิกจาก {0} เป็น {1} ใช่หรือไม่", GetUserstatusname(user.UserStatus.ToString), GetUserstatusname(cbostatus.SelectedValue.ToString)), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.No Then
                    cbostatus.Select()
                    Return False
                End If
            End If

        End If
        ' Reached only after every check passes; SaveUser's result becomes this function's result.
        SaveUserCheck = SaveUser()
    End Function
    ''' <summary>
    ''' Starts with the raw id as the result, so the prompt still shows something when no name is
    ''' found. When a table comes back, the NAME column of its first row replaces the id.
    ''' </summary>
    Function GetUserstatusname(ByVal statusid As String) As String
        GetUserstatusname = statusid
        Dim result As DataTable = GetDTPTStatus(statusid)

        Dim PtDB As New DbExecute

        If PtDB.GetError <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", 3, 0, "0") + vbNewLine + PtDB.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            If Not IsNothing(result) Then
                GetUserstatusname = result.Rows(0)("NAME").ToString

            End If
        End If
    End Function

    ''' <summary>
    ''' Deletion needs a loaded user with a non-empty Userid, AbletoDelete approval and a Yes
    ''' answer, in that order. The success message appears only when Delete returns True.
    ''' </summary>
    Friend Sub TsbDeleteUser_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        If user.Userid <> "" Then
            Dim msg As String = ""
            If user.AbletoDelete(msg) = False Then

                MessageBox.Show("ไม่อนุญาตให้ลบสมาชิก เนื่องจาก" & msg)
                Exit Sub
            End If
            If MessageBox.Show(BelsaVik.MessageLanguage.getMessage(Me.[GetType](), "ท่านต้องการลบการเป็นสมาชิก: รหัสสมาชิก {0} หรือไม่? ", user.Barcode), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
                If user.Delete Then
                    MessageBox.Show(BelsaVik.MessageLanguage.getMessage(Me.[GetType](), "ลบข้อมูลสมาชิกสำเร็จ"))
                End If
            End If
        Else
            MessageBox.Show(BelsaVik.MessageLanguage.getMessage(Me.[GetType](), "กรุณาระบุผู้ใช้ที่ต้องการลบข้อมูล"), "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub
#End Region
#Region "Button Agencies Event"
    ''' <summary>
    ''' Opens the agency tree picker. On OK, it rebuilds lsvAgencies as an indented chain of agency
    ''' names for the chosen key.
    ''' </summary>
    Private Sub btnSelectAgencies_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSelectAgencies.Click

        Me.Cursor = Cursors.WaitCursor
        Dim treeSeachAgencies As FrmTrvSearchAgencies = New FrmTrvSearchAgencies
        treeSeachAgencies.Text = BelsaVik.MessageLanguage.getMessage(Me.[GetType](), "กำหนดหน่วยงาน")
        Me.Cursor = Cursors.Default
        Select Case treeSeachAgencies.ShowDialog

            Case DialogResult.OK
                ' A single space is the picker's no-selection value; in that case the current list
                ' is left untouched.
                If treeSeachAgencies.selectedNode <> " " Then

                    lsvAgencies.Items.Clear()
                    Dim selectKey As String = treeSeachAgencies.selectedNode
                    ' The selected key is stored on the list itself and on every item, so it can
                    ' be read from either place.
                    lsvAgencies.Tag = selectKey
                    Dim hierachyAgencies As List(Of String) = getHierachyAgenciesName(selectKey)
                    ' The name chain is reversed before display, so its last entry is shown first
                    ' with the least indentation.
                    hierachyAgencies.Reverse()
                    Dim sSpacing As String = "- "
                    For Each str As String In hierachyAgencies
                        Dim lvi As New ListViewItem(sSpacing & str)
                        lvi.Tag = selectKey
                        lsvAgencies.Items.Add(lvi)
                        ' Each further row gets two more leading spaces, giving "- A", "  - B", "
                        ' - C".
                        sSpacing = "  " + sSpacing
                    Next
                End If
            Case DialogResult.Retry
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", 3, 15, 0) + vbNewLine + "ลองใหม่อีกครั้ง", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

        End Select
        treeSeachAgencies.Close()
    End Sub
    Private Sub btnFaculty_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFaculty.Click
        Me.Cursor = Cursors.WaitCursor
        Dim treeSeach As FrmTrvSearchFaculty = New FrmTrvSearchFaculty
        treeSeach.Text = "กำหนดคณะ/สำนักวิชา"
        Me.Cursor = Cursors.Default
        Select Case treeSeach.ShowDialog

            Case DialogResult.OK
                ' The same single-space value as in the agency picker means nothing was chosen.
                If treeSeach.selectedNode <> " " Then

                    Dim selectKey As String = treeSeach.selectedNode

                    ' The key is split on spaces. Exactly two parts, such as "F01 P05", fill both
                    ' faculty and program. Any other count uses only the first part for faculty
                    ' and leaves the program box as it was.
                    Dim selectkeyarr = selectKey.Split(" "c)
                    If selectkeyarr.Length = 2 Then
                        Dim facID As String = selectkeyarr(0)
                        Dim progID As String = selectkeyarr(1)
                        txtfacultyName.Text = getFacultyName(facID)
                        txtProgramName.Text = getProgramName(progID)
                        ' The ids are kept in Tag beside the display names in Text.
                        txtfacultyName.Tag = facID
                        txtProgramName.Tag = progID
                    Else
                        Dim facID As String = selectkeyarr(0)
                        txtfacultyName.Text = getFacultyName(facID)
                        txtfacultyName.Tag = facID
                    End If
                End If


            Case DialogResult.Retry
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", 3, 16, 0) + vbNewLine + "ลองใหม่อีกครั้ง", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

        End Select
        treeSeach.Close()
    End Sub
    ''' <summary>
    ''' Builds a parameterised query through PtMod.GetFacultySQL, which fills sqlparam0, and returns
    ''' FACULTYNAME from the first row. On an error or zero rows it shows a message and returns an
    ''' empty string.
    ''' </summary>
    Function getFacultyName(ByVal facID As String) As String
        getFacultyName = ""
        Dim sqlstr As String = ""
        Dim sqlparam0 As BelsaVik.Database.SQLParam() = Nothing
        sqlstr = PtMod.GetFacultySQL(facID, sqlparam0)
        Dim PtDB As New DbExecute

        Dim retrieve As DataTable = PtDB.GetRows(sqlstr, sqlparam0)
        If PtDB.GetError <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", 3, 17, 0) + vbNewLine + PtDB.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        ElseIf retrieve.Rows.Count = 0 Then
            MessageBox.Show(BelsaVik.MessageLanguage.getMessage(Me.[GetType](), "ค้นพบ จำนวน {0} รายการ", lblFaculty.Text))
        Else
            getFacultyName = retrieve.Rows(0)("FACULTYNAME").ToString

        End If
    End Function
    ''' <summary>
    ''' Mirrors getFacultyName: PtMod.GetProgramSQL builds the query and fills the parameters, and
    ''' PROGRAMNAME from the first row is returned. An error or no rows returns an empty string.
    ''' </summary>
    Function getProgramName(ByVal ProgID As String) As String
        getProgramName = ""
        Dim sqlparam0 As BelsaVik.Database.SQLParam() = Nothing
        Dim sqlstr As String

        sqlstr = PtMod.GetProgramSQL(ProgID, sqlparam0)

        Dim PtDB As New DbExecute

        Dim retrieve As DataTable = PtDB.GetRows(sqlstr, sqlparam0)
        If PtDB.GetError <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", 3, 18, 0) + vbNewLine + PtDB.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        ElseIf retrieve.Rows.Count = 0 Then
            MessageBox.Show(BelsaVik.MessageLanguage.getMessage(Me.[GetType](), "ค้นพบ จำนวน {0} รายการ", lblProgram.Text))
        Else
            getProgramName = retrieve.Rows(0)("PROGRAMNAME").ToString

        End If

    End Function
#End Region
#Region "others button Event"
    ''' <summary>
    ''' On OK, the external-person type combo is reloaded so that it reflects whatever the dialog
    ''' changed.
    ''' </summary>
    Private Sub btnAddExtPerson_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAddExtPerson.Click
        Dim FrmEPT As FrmExtType = New FrmExtType
        FrmEPT.Text = BelsaVik.MessageLanguage.getMessage(Me.[GetType](), "ข้อมูลสมาชิก")
        Select Case FrmEPT.ShowDialog
            Case DialogResult.OK
                Load_comboExtPersonType()
            Case DialogResult.Retry
                MsgBox(BelsaVik.MessageLanguage.getMessage(Me.[GetType](), "ลองอีกครั้ง"))
        End Select
    End Sub

    Private Sub btnGenBarcode_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnGenBarcode.Click
        txtUsercode.Text = AutoGenBarcode()
    End Sub
    ''' <summary>
    ''' Builds the next barcode as a four-character year prefix followed by a running number padded
    ''' with zeros to codelengh digits. With codelengh 5 and a highest match of "202400041", the
    ''' slice from index 4 is "00041", so the result is "2024" + "00042". With no match, the result
    ''' is "2024" + "00001".
    ''' </summary>
    Function AutoGenBarcode() As String
        AutoGenBarcode = ""
        ' Takes the first space-separated part of the formatted date; its first four characters
        ' form the prefix.
        Dim currentDate As String() = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd", True).Split(" "c)
        AutoGenBarcode = currentDate(0).Substring(0, 4)

        Dim sqlstr As String
        ' Max on the text column compares strings. Fixed-width zero padding is what makes the
        ' highest number sort last.
        sqlstr = "SELECT Max(barcode) FROM LIB_PTUSER"
        sqlstr = sqlstr + " WHERE(UPPER(barcode) LIKE UPPER ('" + AutoGenBarcode + "%'))"
        sqlstr = sqlstr + " and(barcode is not null)"
        Dim ptDB As New DbExecute
        Dim result As String = ptDB.GetResult(sqlstr)
        If ptDB.GetError <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", 3, 20, 0) + vbNewLine + ptDB.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
        If result = "" Then
            AutoGenBarcode = AutoGenBarcode + Fillcode(1)
        Else
            ' Takes codelengh characters after the four-character prefix. A matching barcode
            ' shorter than 4 + codelengh makes Substring throw, and a non-numeric slice makes
            ' Double.Parse throw.
            result = result.Substring(4, codelengh)
            AutoGenBarcode = AutoGenBarcode + Fillcode(Double.Parse(result) + 1)
        End If

    End Function
    ''' <summary>
    ''' Left-pads with zeros up to codelengh characters; 7 with codelengh 4 gives "0007". Numbers
    ''' already that long are returned as they are.
    ''' </summary>
    Private Function Fillcode(ByVal p1 As Double) As String
        Fillcode = p1.ToString
        While Fillcode.Length < codelengh
            Fillcode = "0" + Fillcode
        End While
    End Function

    ''' <summary>
    ''' Returns True when another record already holds this barcode, compared case-insensitively. A
    ''' query error is also returned as True, so the caller refuses the save.
    ''' </summary>
    Private Function containUsercode(ByVal barcode As String, ByVal currentuserid As String) As Boolean
        containUsercode = False
        Dim sqlstr As String
        Dim sqlparams As New List(Of SQLParam)
        sqlstr = "SELECT barcode FROM LIB_PTUSER"
        sqlstr = sqlstr + " WHERE(UPPER(barcode) = UPPER (:barcode))"
        sqlparams.Add(New SQLParam(":barcode", barcode, OracleDbType.Varchar2, 4000))
        ' Whether the current record is excluded depends on the control's userid field being set.
        ' The value bound to :currentuserid comes from the argument.
        If userid <> "" Then
            sqlstr = sqlstr + " and userid <> :currentuserid"
            sqlparams.Add(New SQLParam(":currentuserid", currentuserid, OracleDbType.Varchar2, 4000))
        End If
        sqlstr = sqlstr + " and(barcode is not null)"
        Dim ptDB As New DbExecute
        Dim result As String = ptDB.GetResult(sqlstr, sqlparams.ToArray)
        If ptDB.GetError <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", 3, 21, 0) + vbNewLine + ptDB.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return True
        End If
        ' An empty result is read as no matching barcode.
        If result = "" Then
            containUsercode = False
        Else
            containUsercode = True
        End If

    End Function

    ''' <summary>
    ''' Reads a per-branch setting whose key matches case-insensitively, for the branch in
    ''' LibConfig.LocationID. A database error is reported, but the result is still returned.
    ''' </summary>
    Private Function getLocationParameter(ByVal keyname As String) As String
        Dim sqlstr As String = "select value from lib_locationparameter"
        sqlstr = sqlstr + " WHERE lower(key) = lower(:keyname) and locationid = :locationid"
        Dim ptDB As New DbExecute
        Dim result As String = ptDB.GetResult(sqlstr, {New SQLParam(":keyname", keyname, OracleDbType.Varchar2, 4000), New SQLParam(":locationid", LibConfig.LocationID, OracleDbType.Varchar2, 100)})
        If ptDB.GetError <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", 3, 0, 0) + vbNewLine + ptDB.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If

        Return result

    End Function
#End Region
    ''' <summary>
    ''' True when another user under the same member (the memberid of the given userid) already has
    ''' this priority level. The given user is excluded by the :userid2 condition.
    ''' </summary>
    Private Function ExistPriority(ByVal level As String, ByVal userid As String) As Boolean
        ExistPriority = False
        Dim result As String = ""
        Dim sqlstr As String = "select u.userid , u.barcode, u.PRIORITY , u.memberid  from lib_ptuser u, lib_ptmember m  "
        sqlstr = sqlstr + " where u.memberid = m.memberid and u.memberid = (select memberid from lib_ptuser where userid = :userid1)"
        sqlstr = sqlstr + " and u.priority = :priority and u.userid <> :userid2 "

        Dim ptDB As New DbExecute
        result = ptDB.GetResult(sqlstr, {New SQLParam(":userid1", userid, OracleDbType.Varchar2, 4000), New SQLParam(":priority", level, OracleDbType.Varchar2, 4000), New SQLParam(":userid2", userid, OracleDbType.Varchar2, 4000)})
        If ptDB.GetError <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", 3, 22, 0) + vbNewLine + ptDB.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
        If result <> "" Then
            ExistPriority = True
        End If
    End Function

#Region "------------ Change KeyBoard ------------"
    ''' <summary>
    ''' Note fields switch the input language to Thai on focus; the barcode field below switches it
    ''' to English.
    ''' </summary>
    Private Sub textboxThai_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtUserNote.GotFocus, txtOfficerNote.GotFocus
        ChangeKeyBoard("T")
    End Sub
    Private Sub textboxEng_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtUsercode.GotFocus
        ChangeKeyBoard("E")
    End Sub
    ''' <summary>
    ''' Activates a keyboard layout by its identifier string through LoadKeyboardLayout with
    ''' KLF_ACTIVATE. Any argument other than "T" (case-insensitive) selects English.
    ''' </summary>
    Public Sub ChangeKeyBoard(ByVal PressKey As String)
        Dim val As Integer
        Dim i As String
        If UCase(PressKey) = "T" Then
            'TH
            i = "0000041e"
            val = LoadKeyboardLayout(i, KLF_ACTIVATE)
        Else
            'EN
            i = "00000409"
            val = LoadKeyboardLayout(i, KLF_ACTIVATE)
        End If
    End Sub

#End Region

#Region "Button Priority"
    ''' <summary>
    ''' Each click cycles the image index 0 → 1 → 2 → 0; the index is the only state changed.
    ''' </summary>
    Private Sub btnPriority_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPriority.Click
        Select Case btnPriority.ImageIndex
            Case 0
                btnPriority.ImageIndex = 1
            Case 1
                btnPriority.ImageIndex = 2
            Case 2
                btnPriority.ImageIndex = 0
        End Select

    End Sub
#End Region
#Region "lklbChangePassword_LinkClicked"
    ''' <summary>
    ''' A separate dialog handles password changes and needs a saved userid. The trimmed username is
    ''' passed to it.
    ''' </summary>
    Private Sub lblChangePwd_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lklbChangePassword.LinkClicked
        If userid = "" Then
            MessageBox.Show(BelsaVik.MessageLanguage.getMessage(Me.[GetType](), "โปรดระบุรหัสสมาชิกใหม่อีกครั้ง"))
            Exit Sub
        End If
        Dim frm As New FrmPTChangePassword(userid, txtUsername.Text.Trim)
        frm.ShowDialog()
    End Sub
#End Region

#Region "not specific event"
#Region "expiredate"
    ''' <summary>
    ''' Choosing "not specified" disables the expiry picker and its edit button; choosing the other
    ''' option enables both.
    ''' </summary>
    Private Sub rbtNotSpfExpiredate_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtNotSpfExpiredate.CheckedChanged
        If rbtNotSpfExpiredate.Checked = True Then

            dtpExpiredate.Enabled = False
            btneditexpiredate.Enabled = False

        Else
            dtpExpiredate.Enabled = True
            btneditexpiredate.Enabled = True

        End If
    End Sub
    ''' <summary>
    ''' Toggles the picker. Enabling it shows the save icon and disabling it shows the edit icon, so
    ''' the icon shows what the next click does.
    ''' </summary>
    Private Sub btneditstartdate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btneditstartdate.Click
        If dtpStartDate.Enabled = False Then
            dtpStartDate.Enabled = True
            btneditstartdate.BackgroundImage = My.Resources.Save16

        Else
            dtpStartDate.Enabled = False
            btneditstartdate.BackgroundImage = My.Resources.Edit24
        End If
    End Sub
    ''' <summary>
    ''' Same toggle as the start-date button, applied to the expiry date picker.
    ''' </summary>
    Private Sub btneditexpiredate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btneditexpiredate.Click
        If dtpExpiredate.Enabled = False Then
            dtpExpiredate.Enabled = True
            btneditexpiredate.BackgroundImage = My.Resources.Save16

        Else
            dtpExpiredate.Enabled = False
            btneditexpiredate.BackgroundImage = My.Resources.Edit24

        End If
    End Sub
#End Region

#Region "Edit status"
    ''' <summary>
    ''' Same toggle for the status combo, whose value SaveUserCheck compares with the stored status.
    ''' </summary>
    Private Sub btnEditStatus_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEditStatus.Click
        If cbostatus.Enabled = False Then
            cbostatus.Enabled = True
            btnEditStatus.BackgroundImage = My.Resources.Save16
        Else
            cbostatus.Enabled = False
            btnEditStatus.BackgroundImage = My.Resources.Edit24
        End If
    End Sub
#End Region

#Region "Button Refill"
    ''' <summary>
    ''' After a refill returns OK, user is rebuilt from userid so that the shown deposit is read
    ''' from the new object.
    ''' </summary>
    Private Sub mnuReill_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuReill.Click
        If userid <> "" Then
            Dim frm As New FrmPTRefill(userid)
            If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                user = New PTUser(userid)
                lblcurrentDeposit.Text = user.CurrentDeposit
            End If
        End If
    End Sub
#End Region

#Region "Button DocumentDeliveryLocation"
    ''' <summary>
    ''' The name goes to Text and the id to Tag. SaveUserCheck tests that Tag when PartDD is set.
    ''' </summary>
    Private Sub btnEditDDlocation_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEditDDlocation.Click
        Dim frm As New FrmPTDDLocation
        If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
            txtddLocation.Text = frm.ddlocationname
            txtddLocation.Tag = frm.ddlocationid
        End If
    End Sub
#End Region
#End Region
#Region "PT Type"
    ''' <summary>
    ''' Indexes 0, 1 and 2 each show one of the three group panels, fill that panel's combo and set
    ''' GroupTypeID to index + 1. Any other index hides all three panels and uses the index itself.
    ''' The patron-type combo is reloaded last so that it follows the new group.
    ''' </summary>
    Private Sub cboPTGroup_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboPTGroup.SelectionChangeCommitted
        Select Case cboPTGroup.SelectedIndex
            Case Is = 0
                gbEmp.Visible = True
                gbEmp.Dock = DockStyle.Fill
                gbstud.Visible = False
                gbstud.Dock = DockStyle.None
                GbExt.Visible = False
                GbExt.Dock = DockStyle.None
                Load_comboPosition()
                GroupTypeID = 1
            Case Is = 1
                gbEmp.Visible = False
                gbstud.Visible = True
                gbstud.Dock = DockStyle.Fill
                GbExt.Visible = False
                Load_comboLevel()
                GroupTypeID = 2
            Case Is = 2
                gbEmp.Visible = False
                gbstud.Visible = False
                GbExt.Visible = True
                GbExt.Dock = DockStyle.Fill
                Load_comboExtPersonType()
                GroupTypeID = 3
            Case Else
                GroupTypeID = cboPTGroup.SelectedIndex
                gbEmp.Visible = False
                gbstud.Visible = False
                GbExt.Visible = False
        End Select
        Load_comboPTType()
    End Sub
#End Region
#Region "Student"

    ''' <summary>
    ''' "Not specified" disables the student end-date picker; the other option enables it.
    ''' </summary>
    Private Sub rbtNotSpecifyStudEnd_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbtNotSpecifyStudEnd.CheckedChanged
        If rbtNotSpecifyStudEnd.Checked = True Then
            dtpStudEnd.Enabled = False
        Else
            dtpStudEnd.Enabled = True
        End If
    End Sub

#End Region
#Region "TAE"
    ''' <summary>
    ''' The employee start and expiry options below follow the same rule for their own pickers.
    ''' </summary>
    Private Sub rbtNotSpfEmpstartdate_CheckedChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtNotSpfEmpstartdate.CheckedChanged
        If rbtNotSpfEmpstartdate.Checked = True Then
            dtpEmpStartdate.Enabled = False
        Else
            dtpEmpStartdate.Enabled = True
        End If
    End Sub
    Private Sub rbtNotSpfEmpExpire_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbtNotSpfEmpExpire.CheckedChanged
        If rbtNotSpfEmpExpire.Checked = True Then
            dtpEmpExpiredate.Enabled = False
        Else
            dtpEmpExpiredate.Enabled = True
        End If
    End Sub

#End Region


#Region "lklbChangeSelfcheckPassword_LinkClicked"
    ''' <summary>
    ''' Like the password link, this requires a saved userid first.
    ''' </summary>
    Private Sub lklbChangeSelfcheckPassword_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lklbChangeSelfcheckPassword.LinkClicked
        If userid = "" Then
            MessageBox.Show(BelsaVik.MessageLanguage.getMessage(Me.[GetType](), "โปรดระบุรหัสสมาชิกใหม่อีกครั้ง"))
            Exit Sub
        End If
        Dim frm As New FrmPTChangeSelfcheckPassword(userid)
        frm.ShowDialog()
    End Sub
#End Region
    ''' <summary>
    ''' When SelectedValue is a DataRowView rather than a plain value, the handler exits without
    ''' changing anything.
    ''' </summary>
    Private Sub cboPTGroup_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboPTGroup.SelectedIndexChanged
        Dim OPACTypecombobox As ComboBox = CType(sender, ComboBox)
        Dim ptgrouptypecombobox As Integer = OPACTypecombobox.SelectedIndex
        If TypeOf OPACTypecombobox.SelectedValue Is DataRowView Then
            Exit Sub
        End If
        Dim groupvaluec As Integer = CInt(OPACTypecombobox.SelectedValue)
        If IsNothing(ptgrouptypecombobox) Then
            Exit Sub
        End If
        ' For this group, mode 1 shows password entry and hides the change-password link; other
        ' modes do the reverse. This applies whatever the login type is.
        If groupvaluec = 3 Then 'External person
            lblstarusername.Visible = True
            lblusername.Text = BelsaVik.MessageLanguage.getMessage(Me.[GetType](), "ชื่อผู้ใช้")
            lblusername.Visible = True
            txtUsername.Visible = True
            Dim cmmandB As Boolean = mode = 1
            lklbChangePassword.Visible = Not cmmandB
            lblpwd.Visible = cmmandB
            txtpwd.Visible = cmmandB
            pbpwdhelp.Visible = cmmandB

            lblrePwd.Visible = cmmandB
            txtRePwd.Visible = cmmandB
            pbrepwdhelp.Visible = cmmandB
            lblstarpwd.Visible = cmmandB
            lblstarRePwd.Visible = cmmandB
            editpanel(pnlOpaclogin, 1)
            Exit Sub
        End If
        ' For other groups the login type decides. Types 1 and 2 use the same mode rule. Types 3
        ' and 4 hide every password control and the change-password link.
        Select Case OPACLoginType
            Case 1, 2 'firstmethod or secand method
                lblusername.Visible = True
                txtUsername.Visible = True
                lblstarusername.Visible = True
                Dim cmmandB As Boolean = mode = 1
                lblpwd.Visible = cmmandB
                txtpwd.Visible = cmmandB
                lblstarpwd.Visible = cmmandB
                pbpwdhelp.Visible = cmmandB
                lblrePwd.Visible = cmmandB
                txtRePwd.Visible = cmmandB
                lblstarRePwd.Visible = cmmandB
                pbrepwdhelp.Visible = cmmandB
                lklbChangePassword.Visible = Not cmmandB
                If cmmandB Then
                    editpanel(pnlOpaclogin, 1)
                End If
            Case 3, 4 'ldap 3 or ad 4
                ' AD always shows the username. LDAP shows it only when LDAPReturnUsername is set,
                ' which is the same condition SaveUserCheck uses to require it.
                If OPACLoginType = 4 Then 'ad
                    lblusername.Visible = True
                    lblusername.Text = "AD Username"
                    txtUsername.Visible = True
                    lblstarusername.Visible = True
                Else 'ldap
                    lblusername.Visible = LDAPReturnUsername
                    lblusername.Text = "AD Username"
                    txtUsername.Visible = LDAPReturnUsername
                    lblstarusername.Visible = LDAPReturnUsername
                End If
                lblpwd.Visible = False
                txtpwd.Visible = False
                lblstarpwd.Visible = False
                pbpwdhelp.Visible = False
                lblrePwd.Visible = False
                txtRePwd.Visible = False
                lblstarRePwd.Visible = False
                pbrepwdhelp.Visible = False
                lklbChangePassword.Visible = False
                editpanel(pnlOpaclogin, 1)
        End Select
    End Sub

#Region "mouse wheel"
    ''' <summary>
    ''' Marks wheel events as handled, so scrolling over these four combos does not change their
    ''' selection.
    ''' </summary>
    Private Sub ComboBox1_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cboPTType.MouseWheel, cboPTGroup.MouseWheel, cboLocation.MouseWheel, cbostatus.MouseWheel
        Dim My_Arg As HandledMouseEventArgs = CType(e, HandledMouseEventArgs)
        My_Arg.Handled = True
    End Sub

#End Region

#Region "rbtnewlock_CheckedChanged"
    ''' <summary>
    ''' Choosing lock asks for a reason. An empty answer, which includes pressing Cancel in
    ''' InputBox, switches back to the not-locked option.
    ''' </summary>
    Private Sub rbtnewlock_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If rbtnewlock.Checked = True Then
            lockcause = InputBox("โปรดระบุสาเหตุการล็อก")
            If lockcause.ToString = "" Then
                rbtnewnotlock.Checked = True
            End If
        End If
    End Sub

#End Region
End Class
