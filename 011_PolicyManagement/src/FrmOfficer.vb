' Provides a modal form for creating or editing an officer login that is tied to a library member.
' The constructor decides the mode: it fills the group and status combos, and when given an
' officer ID it loads that Officer into the controls. The member is picked or added through forms
' loaded by reflection from Patron.exe, and its display name is then read back from the member and
' prefix tables. Save checks the required fields, username uniqueness and password rules. It then
' inserts or updates depending on whether officerID is empty, and sets DialogResult so the caller
' can react.
Imports BelsaVik
Imports BelsaVik.Database
Imports Oracle.ManagedDataAccess.Client

Public Class FrmOfficer
    Inherits _inheritForm
    Implements ItfOfficer
    Const formID As Integer = 50
    Dim DbExecute As BelsaVik.Database.DbExecute

    Public ReadOnly Property getForm As System.Windows.Forms.Form Implements BelsaVik.ItfOfficer.getForm
        Get
            Return Me
        End Get
    End Property


    ''' <summary>
    ''' Exposes the private officerID through ItfOfficer, so a caller can read which officer is
    ''' being edited.
    ''' </summary>
    Public Property sofficerid As String Implements BelsaVik.ItfOfficer.sofficerid
        Get
            Return officerID
        End Get
        Set(value As String)
            officerID = value
        End Set
    End Property

    Dim objOfficer As New Officer
    
    ''' <summary>
    ''' An empty ID opens the form for a new officer, where a password is required and the
    ''' required-marks are shown. A non-empty ID opens it for editing: member search is disabled and
    ''' the password may stay blank. The combos are filled before CurrentOfficer runs so that its
    ''' SelectedValue assignments can match bound items.
    ''' </summary>
    Public Sub New(Optional ByVal _OfficerID As String = "")
        InitializeComponent()
        If _OfficerID <> "" Then
            officerID = _OfficerID
            btnSearchMember.Enabled = False
            lbPassStar.Visible = False
            lbCfPassStar.Visible = False
        Else
            lbPassStar.Visible = True
            lbCfPassStar.Visible = True

        End If
        Load_comboOfficergroup()
        Load_combostatus()

        If officerID <> "" Then
            objOfficer = New Officer(officerID)
            Call CurrentOfficer()
        End If
    End Sub

    ''' <summary>
    ''' Binds cboOfficerGroup to the officer group table by name and ID. An empty table leaves the
    ''' combo unbound, which avoids setting SelectedIndex 0 on an empty list, since that would
    ''' throw.
    ''' </summary>
    Private Sub Load_comboOfficergroup()
        Dim code As Integer = 1
        Dim _ofg As New DataTable
        _ofg = Officer.getOfficergroup("")
        If _ofg.Rows.Count = 0 Then

        
        ElseIf _ofg.Rows.Count > 0 Then
            cboOfficerGroup.DataSource = _ofg
            cboOfficerGroup.DisplayMember = _ofg.Columns("OFFGRPNAME").ToString
            cboOfficerGroup.ValueMember = _ofg.Columns("OFFGRPID").ToString
            cboOfficerGroup.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' Returns True when another officer with status 1 already uses the username. When editing, the
    ''' current officer ID is excluded, so keeping one's own username is not a conflict. Inactive
    ''' officers never count as conflicts. On a database error or exception the message is shown and
    ''' False is returned, so the save goes on.
    ''' </summary>
    Private Function isExistUsername(ByVal username As String, ByVal excludeOfficerID As String) As Boolean
        Dim ret As Boolean = False
        Dim subcode As String = "2"
        Dim sql As String


        Dim params As New List(Of BelsaVik.Database.SqlParam)
        Dim DbExecute As BelsaVik.Database.DbExecute

        Try
            '-- createsql
            sql = "select * from lib_ptofficer where username = :username and officerstatus = 1"
            params.Add(New BelsaVik.Database.SqlParam(":username", username, OracleDbType.Varchar2, 100))
            If excludeOfficerID <> "" Then
                sql &= " and officerid <> :officerid"
                params.Add(New BelsaVik.Database.SqlParam(":officerid", excludeOfficerID, OracleDbType.Varchar2, 100))
            End If

            '-- execute sql
            DbExecute = New BelsaVik.Database.DbExecute
            Dim dt As DataTable

            ' The :officerid parameter is added only when the matching clause was appended, so the
            ' SQL and the parameter list stay in step.
            dt = DbExecute.GetRows(sql, params.ToArray)

            '-- check error.
            If DbExecute.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", New String() {"01", formID, subcode, "1"}) & ControlChars.NewLine & DbExecute.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Function
            End If

            '-- show data
            If dt.Rows.Count > 0 Then
                ret = True
            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", New String() {"01", formID, subcode, "2"}) & ControlChars.NewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        Return ret
    End Function

    '-- Load Window Member
    Private Function LoadAddMember(ByVal memberid As String) As String
        Dim path As String = My.Application.Info.DirectoryPath + "\Patron\Patron.exe"
        Dim frm As Form
        '-- Load Dll
        If System.IO.File.Exists(path) Then

            Dim dll As System.Reflection.Assembly = System.Reflection.Assembly.LoadFrom(path)
            Dim formType As Type = dll.GetType(dll.GetName.Name & ".FrmPTAddMember")

            ' IsAssignableFrom returns False when GetType found no such type, so a missing form is
            ' silently skipped and the input ID is returned.
            If GetType(ItfPMember).IsAssignableFrom(formType) Then
                '-- deploy parameter
                Dim formContract As ItfPMember = DirectCast(Activator.CreateInstance(formType, New Object() {memberid}), ItfPMember)

                Try
                    frm = formContract.getForm(memberid)
                    '-- show form
                    Dim diagResult As DialogResult = frm.ShowDialog

                    If diagResult = DialogResult.OK Then
                        memberid = formContract.sMemberID
                    End If
                Catch ex As Exception
                    MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            End If
        Else
            MessageBox.Show(getMessage("ไม่พบ Project Patron"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

        End If
        Return memberid
    End Function

    Dim memberid As String = ""

    Dim officerID As String = ""

    Dim dtStatus As New DataTable
    ''' <summary>
    ''' Builds the status list in code: value "1" for the first entry and "0" for the second. The
    ''' values are strings, and Save turns them into an integer with CInt.
    ''' </summary>
    Private Sub Load_combostatus()
        dtStatus = New System.Data.DataTable
        dtStatus.Columns.Add("ID")
        dtStatus.Columns.Add("Name")
        dtStatus.Rows.Add(New Object() {"1", getMessage("ใช้งาน")})
        dtStatus.Rows.Add(New Object() {"0", getMessage("ปิดการใช้งาน")})

        cboStatus.DataSource = dtStatus
        cboStatus.DisplayMember = dtStatus.Columns("Name").ToString
        cboStatus.ValueMember = dtStatus.Columns("ID").ToString
        cboStatus.SelectedIndex = 0
    End Sub

    Private Sub btnViewOfficerGroup_Click(sender As Object, e As EventArgs)

        Dim f As Form
        If Me.cboOfficerGroup.SelectedIndex >= 0 Then
            f = New FrmOfficerGroup(OpenMode.View_Record, Me.cboOfficerGroup.SelectedValue.ToString)
            f.Show()
        End If


    End Sub

    ''' <summary>
    ''' Puts the form back into new-officer mode. Because officerID is cleared, the next Save
    ''' inserts rather than updates, and member search is enabled again.
    ''' </summary>
    Private Sub btnClear_Click(sender As System.Object, e As System.EventArgs) Handles btnClear.Click
        objOfficer = New Officer
        officerID = ""
        memberid = ""
        txtMemberName.Text = ""

        txtUsername.Text = ""
        txtPassword.Text = ""
        cboOfficerGroup.SelectedIndex = 0
        cboStatus.SelectedIndex = 0
        rbtNotlock.Checked = True
        rbtlock.Checked = False
        btnSearchMember.Enabled = True
    End Sub

    ''' <summary>
    ''' Copies the loaded Officer into the controls. A Lockflag other than "1" or "0" leaves the
    ''' radio buttons as they were.
    ''' </summary>
    Private Sub CurrentOfficer()
        txtMemberName.Text = objOfficer.officerName
        txtUsername.Text = objOfficer.Username
        cboOfficerGroup.SelectedValue = objOfficer.OfficerGroupID
        cboStatus.SelectedValue = objOfficer.officerstatusID
        If objOfficer.Lockflag = "1" Then
            rbtlock.Checked = True
            rbtNotlock.Checked = False
        ElseIf objOfficer.Lockflag = "0" Then
            rbtlock.Checked = False
            rbtNotlock.Checked = True
        End If
    End Sub


    '-- Load Window Member
    Private Function LoadSearchMember() As String
        Dim ret As String = ""
        Dim path As String = My.Application.Info.DirectoryPath + "\Patron\Patron.exe"
        Dim frm As Form
        '-- Load Dll
        If System.IO.File.Exists(path) Then

            Dim dll As System.Reflection.Assembly = System.Reflection.Assembly.LoadFrom(path)
            Dim formType As Type = dll.GetType(dll.GetName.Name & ".FrmPTSearch")

            If GetType(ItfPatronSearch).IsAssignableFrom(formType) Then
                '-- deploy parameter
                Dim formContract As ItfPatronSearch = DirectCast(Activator.CreateInstance(formType), ItfPatronSearch)
                frm = formContract.getForm

                formContract.sSearchType = 2  'Officer

                '-- show form
                Dim diagResult As DialogResult = frm.ShowDialog

                If diagResult = DialogResult.OK Then
                    ret = formContract.sMemberID
                End If
            End If
        Else
            MessageBox.Show(getMessage("ไม่พบ Project Patron"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

        End If

        Return ret
    End Function

    ''' <summary>
    ''' After a member is picked, reads its prefix and names in the current UI culture and shows
    ''' them. A lookup that returns no rows leaves the name box unchanged.
    ''' </summary>
    Private Sub btnSearchMember_Click(sender As Object, e As EventArgs) Handles btnSearchMember.Click
        Dim subCode As String = "3"

        memberid = ""
        memberid = LoadSearchMember()
        If memberid <> "" Then

            Dim sql As String = ""
            sql = "select memberid, m.picpath,"
            ' Only the culture "en" selects the English columns; every other culture uses the Thai
            ' columns. Unlike the add-member lookup, no fallback is applied here, so blank English
            ' names stay blank.
            If LocalSettings.Default.SysCulture.ToString = "en" Then
                sql &= " f.prefixabbnameeng as prefix,"
                sql &= " m.fnameeng as fname,"
                sql &= " m.lnameeng as lname"
            Else
                sql &= " f.prefixabbnamethai as prefix, "
                sql &= " m.fnamethai as fname,"
                sql &= " m.lnamethai as lname"
            End If

            sql &= " from lib_ptmember m, lib_prefix f"
            sql &= " where m.prefixid = f.prefixid"
            sql &= " and m.memberid = :memberid"


            '-- execute sql
            Dim DbExecute As BelsaVik.Database.DbExecute
            DbExecute = New BelsaVik.Database.DbExecute
            Dim dt As DataTable

            dt = DbExecute.GetRows(sql, New SqlParam(":memberid", memberid, OracleDbType.Varchar2, 100))

            '-- check error.
            If DbExecute.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", New String() {"01", formID, subCode, 0}) & ControlChars.NewLine & DbExecute.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            '-- show data
            If dt.Rows.Count = 0 Then

            Else
                If dt.Rows.Count > 0 Then
                    With dt.Rows(0)
                        ' The prefix is joined to the first name with no space: "Mr." + "John" + "
                        ' " + "Smith" gives "Mr.John Smith".
                        txtMemberName.Text = dt.Rows(0)("prefix").ToString & dt.Rows(0)("fname").ToString & " " & dt.Rows(0)("lname").ToString
                    End With
                End If
            End If


        End If
    End Sub

    ''' <summary>
    ''' The checks run in order: member name, username, username uniqueness, then the password
    ''' rules. The first failure shows a message, focuses the field at fault and stops.
    ''' </summary>
    Private Sub btnSave_Click(sender As System.Object, e As System.EventArgs) Handles btnSave.Click
        If txtMemberName.Text = "" Then
            MessageBox.Show(getMessage("กรุณาระบุ {0}", New String() {lblMemberName.Text}))

            btnSearchMember.Select()
            Exit Sub
        ElseIf txtUsername.Text = "" Then
            MessageBox.Show(getMessage("กรุณาระบุ {0}", New String() {lblUsername.Text}))
            txtUsername.Select()
            Exit Sub
        End If

        If isExistUsername(POMod.cleanstr(txtUsername.Text), officerID) Then
            MessageBox.Show(getMessage("มีชื่อผู้ใช้นี้อยู่แล้ว กรุณาระบุชื่อผู้ใช้ใหม่"))
            txtUsername.Select()
            Exit Sub
        End If

        ' A new officer needs a non-blank password that matches its confirmation, both compared
        ' after Trim. When editing, both fields may be blank, but filling only one, or two that
        ' differ, is rejected.
        If officerID = "" Then

            '---Start เพิ่ม Password
            If Trim(txtPassword.Text) = "" Then
                MessageBox.Show(getMessage("กรุณาระบุรหัสผ่าน"))
                txtPassword.Select()
                Exit Sub

            ElseIf Trim(txtconfirmPassword.Text) = "" Then
                MessageBox.Show(getMessage("กรุณาระบุยินยันรหัสผ่าน"))
                txtconfirmPassword.Select()
                Exit Sub
            ElseIf Trim(txtPassword.Text) <> Trim(txtconfirmPassword.Text) Then
                MessageBox.Show(getMessage("กรุณาระบุรหัสผ่านใหม่"))
                txtPassword.Text = ""
                txtconfirmPassword.Text = ""
                txtPassword.Select()
                Exit Sub
            End If
            '--End เพิ่ม Password

        Else
            If Trim(txtPassword.Text) <> "" And Trim(txtconfirmPassword.Text) = "" Then
                MessageBox.Show(getMessage("กรุณาระบุยืนยันรหัสผ่าน"))
                txtPassword.Select()
                Exit Sub
            ElseIf Trim(txtPassword.Text) = "" And Trim(txtconfirmPassword.Text) <> "" Then
                MessageBox.Show(getMessage("กรุณาระบุรหัสผ่าน"))
                txtPassword.Select()
                Exit Sub
            ElseIf Trim(txtPassword.Text) <> Trim(txtconfirmPassword.Text) Then
                MessageBox.Show(getMessage("ระบุรหัสผ่าน/ยืนยันรหัสผ่านไม่ถูกต้อง กรุณาระบุใหม่อีกครั้ง"))
                txtPassword.Text = ""
                txtconfirmPassword.Text = ""
                txtPassword.Select()
                Exit Sub
            End If
        End If
        '--End เพิ่ม Password

        If officerID = "" Then
            '-- insert
            objOfficer = New Officer
            ' The member ID comes from the last search or add, not from the name box; only the
            ' name box is checked above.
            objOfficer.memberid = memberid
            objOfficer.Username = POMod.cleanstr(txtUsername.Text)

            '--Password MD5--
            objOfficer.Password = BelsaVik.MD5.GetHast(txtPassword.Text.Trim)
            objOfficer.OfficerGroupID = cboOfficerGroup.SelectedValue.ToString

            If rbtlock.Checked Then
                objOfficer.Lockflag = "1"
            ElseIf rbtNotlock.Checked Then
                objOfficer.Lockflag = "0"
            End If

            objOfficer.officerstatusID = CInt(cboStatus.SelectedValue)
            If objOfficer.Insert Then
                MessageBox.Show(getMessage("บันทึกข้อมูลสำเร็จ"))
                ' Setting DialogResult closes the form when it is shown modally. Retry tells the
                ' caller that the insert failed.
                Me.DialogResult = DialogResult.OK
            Else
                Me.DialogResult = DialogResult.Retry
            End If

        Else
            '-- update 
            objOfficer.Username = POMod.cleanstr(txtUsername.Text)
            ' When no new password is entered, an empty Password is passed to Update rather than a
            ' hash.
            If Trim(txtPassword.Text) = "" Then
                objOfficer.Password = ""
            Else
                objOfficer.Password = BelsaVik.MD5.GetHast(txtPassword.Text.Trim)
            End If
            objOfficer.OfficerGroupID = cboOfficerGroup.SelectedValue.ToString

            If rbtlock.Checked Then
                objOfficer.Lockflag = "1"
            ElseIf rbtNotlock.Checked Then
                objOfficer.Lockflag = "0"
            End If
            objOfficer.officerstatusID = CInt(cboStatus.SelectedValue)

            If objOfficer.Update Then
                MessageBox.Show(getMessage("บันทึกข้อมูลสำเร็จ"))
                Me.DialogResult = DialogResult.OK
            Else
                Me.DialogResult = DialogResult.Retry
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens the member add/edit form. When editing, the member ID is reloaded from the stored
    ''' officer, so the dialog edits the member linked to that officer. The name box is then
    ''' refreshed from the database, or cleared when no member ID comes back.
    ''' </summary>
    Private Sub btnAddmember_Click(sender As Object, e As System.EventArgs) Handles btnAddmember.Click


        Dim subCode As String = "4"
        If officerID <> "" Then
            Dim memberOfficer As New Officer(officerID)
            memberid = memberOfficer.memberid
        ElseIf officerID = "" And memberid <> "" Then

        End If

        memberid = LoadAddMember(memberid)


        If memberid <> "" Then

            Dim sql As String = ""
            sql = "select memberid, m.picpath,"
            ' In English, nvl falls back to the Thai first and last name when the English one is
            ' null, so the name box is not left blank for members who lack English names.
            If LocalSettings.Default.SysCulture.ToString = "en" Then
                sql &= " f.prefixabbnameeng as prefix,"
                sql &= " nvl(m.fnameeng,m.fnamethai) as fname,"
                sql &= " nvl(m.lnameeng,m.lnamethai) as lname"
            Else
                sql &= " f.prefixabbnamethai as prefix, "
                sql &= " m.fnamethai as fname,"
                sql &= " m.lnamethai as lname"
            End If

            sql &= " from lib_ptmember m, lib_prefix f"
            sql &= " where m.prefixid = f.prefixid"
            sql &= " and m.memberid = :memberid"


            '-- execute sql
            Dim DbExecute As BelsaVik.Database.DbExecute
            DbExecute = New BelsaVik.Database.DbExecute
            Dim dt As DataTable

            dt = DbExecute.GetRows(sql, New SqlParam(":memberid", memberid, OracleDbType.Varchar2, 100))

            '-- check error.
            If DbExecute.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", New String() {"01", formID, subCode, 0}) & ControlChars.NewLine & DbExecute.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            '-- show data
            If dt.Rows.Count = 0 Then

            Else
                If dt.Rows.Count > 0 Then
                    With dt.Rows(0)
                        ' Built the same way as in the search handler: prefix and first name
                        ' joined with no space, then a space before the last name.
                        txtMemberName.Text = dt.Rows(0)("prefix").ToString & dt.Rows(0)("fname").ToString & " " & dt.Rows(0)("lname").ToString
                    End With
                End If
            End If
        Else
            txtMemberName.Text = ""
        End If

    End Sub


End Class
