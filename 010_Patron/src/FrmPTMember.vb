Imports BelsaVik
Imports BelsaVik.Database

''' <summary>
''' A patron: the person (lib_ptmember: names, ID card, contacts, photo) over one tab per card
''' (lib_ptuser, a UCUser each). Opened from the menu to add a patron, from the search to edit one,
''' and by other parts through ItfPatronMember and ItfPatronUser. Save writes the person, then each
''' card; a new card is added with its patron type (FrmAddPTTYPE).
''' </summary>
Public Class FrmPTMember
    Implements ItfPatronMember, ItfPatronUser

    Private Const FormID As Integer = 2
    Public mode As OpenMode = OpenMode.Add
    Protected memberid As String = ""
    ''' <summary>The card asked for by the caller; its tab opens first.</summary>
    Private userid As String = ""
    ''' <summary>False shows the person alone, without cards (FrmPTAddMember).</summary>
    Protected withUsers As Boolean = True
    Private member As New PTMember
    ''' <summary>A photo chosen and not yet sent to the file server.</summary>
    Private newPhoto As Image

    Public Sub New()
        InitializeComponent()
    End Sub

    Public Sub New(ByVal mode As OpenMode, ByVal memberid As String)
        Me.New()
        Me.mode = mode
        Me.memberid = memberid
    End Sub

    Public Function getForm(ByVal openmode As OpenMode, ByVal userid As String, ByVal memberid As String) As Form Implements ItfPatronMember.getForm
        mode = openmode
        Me.userid = userid
        Me.memberid = If(memberid <> "", memberid, PTUser.getMemberid(userid))
        Return Me
    End Function

    Public Function getForm(ByVal openmode As OpenMode, ByVal userid As String) As Form Implements ItfPatronUser.getForm
        Return getForm(openmode, userid, "")
    End Function

    Public ReadOnly Property sMemberid As String Implements ItfPatronMember.sMemberid
        Get
            Return memberid
        End Get
    End Property

    ''' <summary>The card of the open tab.</summary>
    Public ReadOnly Property sUserID As String Implements ItfPatronUser.sUserID
        Get
            If tabUsers.SelectedTab IsNot Nothing Then Return CType(tabUsers.SelectedTab.Controls(0), UCUser).sUserID
            Return userid
        End Get
    End Property

    Private Sub FrmPTMember_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Load_combo()
        If memberid <> "" Then
            member = New PTMember(memberid)
            ShowMember()
            If withUsers Then
                Dim dt As DataTable = member.GetUser
                If dt IsNot Nothing Then
                    For Each r As DataRow In dt.Rows
                        Dim tp = AddUserTab(New UCUser(If(mode = OpenMode.View, OpenMode.View, OpenMode.Edit), memberid, r("userid").ToString), r("barcode").ToString)
                        If r("userid").ToString = userid Then tabUsers.SelectedTab = tp
                    Next
                End If
            End If
        ElseIf withUsers Then
            AddUserTab(New UCUser(OpenMode.New, ""), getMessage("บัตรใหม่"))
        End If
        tabUsers.Visible = withUsers
        tsbAddUser.Visible = withUsers
        tsbCard.Visible = withUsers
        tsbDeleteUser.Visible = withUsers
        tsbSave.Enabled = (mode <> OpenMode.View)
        tsbAddUser.Enabled = (mode <> OpenMode.View)
        tsbDeleteUser.Enabled = (mode <> OpenMode.View)
        If Not withUsers Then ClientSize = New Size(ClientSize.Width, pnlMember.Height + tsMember.Height + 40)
    End Sub

    Private Function AddUserTab(ByVal uc As UCUser, ByVal title As String) As TabPage
        Dim tp As New TabPage(title)
        uc.Dock = DockStyle.Fill
        tp.Controls.Add(uc)
        tabUsers.TabPages.Add(tp)
        Return tp
    End Function

    Private Sub Load_combo()
        Dim db As New DbExecute
        Dim culture As String = If(LocalSettings.Default.SysCulture.ToString = "en", "eng", "thai")
        cboPrefix.DataSource = db.GetRows("select prefixid, prefixname" & culture & " as prefixname from lib_prefix where prefixstatus = 1 order by prefixid")
        cboPrefix.ValueMember = "prefixid"
        cboPrefix.DisplayMember = "prefixname"
        cboPrefix.SelectedIndex = -1
        Dim gender As New DataTable
        gender.Columns.Add("id")
        gender.Columns.Add("name")
        gender.Rows.Add("M", getMessage("ชาย"))
        gender.Rows.Add("F", getMessage("หญิง"))
        cboGender.DataSource = gender
        cboGender.ValueMember = "id"
        cboGender.DisplayMember = "name"
        cboGender.SelectedIndex = -1
        For Each cbo In {cboProvince, cboContactProvince}
            Dim dt As DataTable = db.GetRows("select provid, " & If(culture = "eng", "nvl(provengname, provthname)", "provthname") & " as provname from lib_province order by provname")
            If dt IsNot Nothing Then dt.Rows.InsertAt(dt.NewRow, 0)
            cbo.DataSource = dt
            cbo.ValueMember = "provid"
            cbo.DisplayMember = "provname"
        Next
    End Sub

    Private Sub ShowMember()
        With member
            txtIdenID.Text = .IdenID
            cboPrefix.SelectedValue = CDec(.PrefixID)
            txtFnameThai.Text = .FnameThai
            txtLnameThai.Text = .LnameThai
            txtFnameEng.Text = .FnameEng
            txtLnameEng.Text = .LnameEng
            cboGender.SelectedValue = If(.Gender, "")
            If .BirthDate <> "" Then
                dtpBirthDate.Value = CDate(Dates.DateTime.to_ShortDate(.BirthDate))
                dtpBirthDate.Checked = True
            End If
            txtEmail.Text = .Email
            txtMobile.Text = .Mobile
            txtTelOffice.Text = .TelOffice
            txtTelHome.Text = .TelHome
            txtAddress.Text = .Address
            cboProvince.SelectedValue = .Province
            txtPostcode.Text = .Postcode
            txtContactAddress.Text = .ContactAddress
            cboContactProvince.SelectedValue = .ContactProvince
            txtContactPostcode.Text = .ContactPostcode
        End With
        picPhoto.Image = My.Resources.User
        If member.Picpath <> "" Then
            Try
                Dim wc As New Net.WebClient
                wc.Credentials = New Net.NetworkCredential(PtMod.picUser, PtMod.picPass)
                picPhoto.Image = Image.FromStream(New IO.MemoryStream(wc.DownloadData(PtMod.picPath & "/" & member.Picpath)))
            Catch ex As Exception
                picPhoto.Image = My.Resources.no_image
            End Try
        End If
    End Sub

    ''' <summary>Prefix and a first name are required; an ID card number belongs to one person only.</summary>
    Private Function CheckMember() As Boolean
        If cboPrefix.SelectedIndex = -1 Then
            MessageBox.Show(getMessage("โปรดระบุคำนำหน้า"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            cboPrefix.Select()
            Return False
        End If
        If txtFnameThai.Text.Trim = "" AndAlso txtFnameEng.Text.Trim = "" Then
            MessageBox.Show(getMessage("โปรดระบุชื่อสมาชิก"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txtFnameThai.Select()
            Return False
        End If
        If txtIdenID.Text.Trim <> "" Then
            Dim other As String = (New DbExecute).GetResult("select memberid from lib_ptmember where idenid = :idenid and memberid <> :memberid",
                                                            {New SQLParam(":idenid", txtIdenID.Text.Trim), New SQLParam(":memberid", If(memberid = "", "0", memberid))})
            If other <> "" Then
                MessageBox.Show(getMessage("เลขที่บัตรประชาชนซ้ำกับสมาชิกเลขที่ {0}", other), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                txtIdenID.Select()
                Return False
            End If
        End If
        Return True
    End Function

    ''' <summary>Writes the person (a new one gets the next member number), then every card tab.</summary>
    Public Function SaveMember() As Boolean
        If Not CheckMember() Then Return False
        With member
            .IdenID = txtIdenID.Text.Trim
            .PrefixID = CInt(cboPrefix.SelectedValue)
            .FnameThai = txtFnameThai.Text.Trim
            .LnameThai = txtLnameThai.Text.Trim
            .FnameEng = txtFnameEng.Text.Trim
            .LnameEng = txtLnameEng.Text.Trim
            .Gender = If(cboGender.SelectedValue, "").ToString
            .BirthDate = If(dtpBirthDate.Checked, dtpBirthDate.Value.ToString("yyyyMMdd"), "")
            .Email = txtEmail.Text.Trim
            .Mobile = txtMobile.Text.Trim
            .TelOffice = txtTelOffice.Text.Trim
            .TelHome = txtTelHome.Text.Trim
            .Address = txtAddress.Text.Trim
            .Province = If(cboProvince.SelectedValue, "").ToString
            .Postcode = txtPostcode.Text.Trim
            .ContactAddress = txtContactAddress.Text.Trim
            .ContactProvince = If(cboContactProvince.SelectedValue, "").ToString
            .ContactPostcode = txtContactPostcode.Text.Trim
        End With
        If memberid = "" Then
            member.Memberid = PTMember.GenMemberID()
            If member.Memberid = "" Then Return False
            ' A patron without a photo has the server's default one (the card screens know its name).
            member.Picpath = If(UploadPhoto(member.Memberid), "default.jpg")
            If Not member.Insert() Then Return False
            memberid = member.Memberid
        Else
            member.Picpath = UploadPhoto(memberid)
            If Not member.Update() Then Return False
        End If
        If mode = OpenMode.Add Then mode = OpenMode.Edit
        For Each tp As TabPage In tabUsers.TabPages
            Dim uc As UCUser = CType(tp.Controls(0), UCUser)
            ' A card whose tab was never opened was never loaded, so nothing of it changed.
            If Not uc.Created Then Continue For
            uc.PTMemberID = memberid
            If Not uc.SaveUserCheck() Then
                tabUsers.SelectedTab = tp
                Return False
            End If
            tp.Text = uc.UserCode
        Next
        Return True
    End Function

    ''' <summary>Sends a newly chosen photo to the photo folder as memberid.jpg; Nothing when there is none or it failed.</summary>
    Private Function UploadPhoto(ByVal id As String) As String
        If newPhoto Is Nothing Then Return Nothing
        Try
            Dim ms As New IO.MemoryStream
            newPhoto.Save(ms, Imaging.ImageFormat.Jpeg)
            Dim wc As New Net.WebClient
            wc.Credentials = New Net.NetworkCredential(PtMod.picUser, PtMod.picPass)
            wc.UploadData(PtMod.picPath & "/" & id & ".jpg", ms.ToArray)
            newPhoto = Nothing
            Return id & ".jpg"
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", FormID, 3, "1") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return Nothing
        End Try
    End Function

    Private Sub tsbSave_Click(sender As Object, e As EventArgs) Handles tsbSave.Click
        If SaveMember() Then
            MessageBox.Show(getMessage("บันทึกข้อมูลสำเร็จ"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            If Modal Then DialogResult = DialogResult.OK
        End If
    End Sub

    Private Sub tsbAddUser_Click(sender As Object, e As EventArgs) Handles tsbAddUser.Click
        Dim frm As New FrmAddPTTYPE()
        If frm.ShowDialog() = DialogResult.OK Then
            tabUsers.SelectedTab = AddUserTab(New UCUser(OpenMode.New, memberid, "", frm.PatrontypeID), getMessage("บัตรใหม่"))
        End If
    End Sub

    Private Sub tsbCard_Click(sender As Object, e As EventArgs) Handles tsbCard.Click
        If sUserID = "" Then
            MessageBox.Show(getMessage("โปรดบันทึกข้อมูลสมาชิกก่อน"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        Dim frm As New FrmCardPreview(sUserID)
        frm.ShowDialog()
    End Sub

    ''' <summary>Deletes the card of the open tab (UCUser's delete: its checks, userstatus 4) and closes its tab.</summary>
    Private Sub tsbDeleteUser_Click(sender As Object, e As EventArgs) Handles tsbDeleteUser.Click
        If tabUsers.SelectedTab Is Nothing Then Exit Sub
        Dim uc As UCUser = CType(tabUsers.SelectedTab.Controls(0), UCUser)
        If uc.sUserID = "" Then
            MessageBox.Show(getMessage("กรุณาระบุผู้ใช้ที่ต้องการลบข้อมูล"), "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        uc.TsbDeleteUser_Click(sender, e)
        If New PTUser(uc.sUserID).UserStatus <> 4 Then Exit Sub
        ' Another tab is shown before the card's is taken out: Mono kept painting the removed index.
        Dim tp As TabPage = tabUsers.SelectedTab
        tabUsers.SelectedIndex = If(tabUsers.SelectedIndex > 0, 0, Math.Min(1, tabUsers.TabCount - 1))
        tabUsers.TabPages.Remove(tp)
    End Sub

    Private Sub btnPhoto_Click(sender As Object, e As EventArgs) Handles btnPhoto.Click
        If OpenFileDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub
        Dim img As Image = Image.FromStream(New IO.MemoryStream(IO.File.ReadAllBytes(OpenFileDialog1.FileName)))
        Dim frm As New FrmPTEditImage(img, img)
        If frm.ShowDialog() = DialogResult.OK AndAlso frm.GetImg IsNot Nothing Then
            newPhoto = frm.GetImg
            picPhoto.Image = newPhoto
        End If
    End Sub
End Class
