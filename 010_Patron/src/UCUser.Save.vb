Imports BelsaVik
Imports BelsaVik.Database

''' <summary>
''' The rest of UCUser: one card (lib_ptuser) of a patron, opened new or on a saved card, its lists
''' loaded from the database, and its save (SaveUser, reached through SaveUserCheck) as a staff,
''' student or outside-person card in one transaction with its history row.
''' </summary>
Partial Public Class UCUser
    ''' <summary>The patron type a new card starts with (chosen in FrmAddPTTYPE).</summary>
    Private newPTTypeID As String = ""

    ''' <summary>mode is an OpenMode: 1 new card (passwords asked), 2 edit, 3 view.</summary>
    Public Sub New(ByVal mode As Integer, ByVal memberid As String, Optional ByVal userid As String = "", Optional ByVal pttypeid As String = "")
        InitializeComponent()
        Me.mode = mode
        Me.memberid = memberid
        Me.userid = userid
        newPTTypeID = pttypeid
        OPACLoginType = CInt(Val(Parameters.getParam("OPACLoginType")))
        If OPACLoginType < 1 OrElse OPACLoginType > 4 Then OPACLoginType = logintype.mailLogin
        LDAPReturnUsername = Parameters.getParamBool("LDAPReturnUsername")
        codelengh = CInt(Val(Parameters.getParam("PTCodeLength")))
        If codelengh <= 0 Then codelengh = 5
        useselfcheck = (getLocationParameter("useselfcheck") = "1")
    End Sub

    ''' <summary>The patron the card belongs to; the host sets it once the person is saved.</summary>
    Public Property PTMemberID As String
        Get
            Return memberid
        End Get
        Set(value As String)
            memberid = value
        End Set
    End Property

    Public ReadOnly Property sUserID As String
        Get
            Return userid
        End Get
    End Property

    Public ReadOnly Property UserCode As String
        Get
            Return txtUsercode.Text
        End Get
    End Property

    Private Sub UCUser_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Load_comboLocation()
        Load_comboPTStatus()
        Load_comboPTGroup()
        If PartDD Then Load_DDLocation()
        pnlDD.Visible = PartDD
        pnlDeposit.Visible = Parameters.getParamBool("CirPartDeposit")
        gbxSelfcheck.Visible = useselfcheck
        If userid <> "" Then
            CurrentUser()
            rbtnewnotlock.Visible = False
            rbtnewlock.Visible = False
            cbostatus.Enabled = False
        Else
            cboLocation.SelectedValue = CDec(Val(Library.LibConfig.LocationID))
            If newPTTypeID <> "" Then
                Dim dt As DataTable = (New DbExecute).GetRows("select to_char(ptgid) ptgid from lib_pttype where pttypeid = :pttypeid", New SQLParam(":pttypeid", newPTTypeID))
                If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then cboPTGroup.SelectedValue = dt.Rows(0)("ptgid").ToString
            End If
            cboPTGroup_SelectionChangeCommitted(cboPTGroup, EventArgs.Empty)
            cboPTGroup_SelectedIndexChanged(cboPTGroup, EventArgs.Empty)
            If newPTTypeID <> "" Then cboPTType.SelectedValue = CDec(newPTTypeID)
            rbtNotSpfExpiredate.Checked = True
            rbtnewnotlock.Checked = True
            lblLock.Visible = False
            btnLock.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Writes the card as its group's kind (1 staff, 2 student, 3 outside person): a new card gets the
    ''' next user id and its passwords; a saved one keeps its lock. The user name and e-mail belong to
    ''' one card only, and a priority above 0 to one card of the patron.
    ''' </summary>
    Function SaveUser() As Boolean
        Dim isNew As Boolean = (userid = "")
        Dim msg As String = ""
        If txtUsername.Text.Trim <> "" AndAlso PTUser.IsDuplicateUsername(txtUsername.Text.Trim, userid) <> "" Then
            msg = "ชื่อผู้ใช้ซ้ำ โปรดระบุใหม่"
        ElseIf txtopacemail.Text.Trim <> "" AndAlso PTUser.IsDuplicateEmail(txtopacemail.Text.Trim, userid) <> "" Then
            msg = "อีเมลซ้ำ โปรดระบุใหม่"
        ElseIf btnPriority.ImageIndex > 0 AndAlso Not isNew AndAlso ExistPriority(btnPriority.ImageIndex.ToString, userid) Then
            msg = "ลำดับความสำคัญซ้ำกับบัตรอื่นของสมาชิก"
        ElseIf GroupTypeID < 1 OrElse GroupTypeID > 3 Then
            msg = "โปรดระบุกลุ่มสมาชิก"
        End If
        If msg <> "" Then
            MessageBox.Show(MessageLanguage.getMessage(Me.GetType(), msg), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If

        Dim emp As New PTEmployee, stud As New PTStudent, ext As New PTExtPerson
        Dim ptu As PTUser = If(GroupTypeID = 1, emp, If(GroupTypeID = 2, CType(stud, PTUser), ext))
        With ptu
            .Userid = If(isNew, PTUser.GenUserid(), userid)
            .Memberid = memberid
            .Username = txtUsername.Text.Trim
            .Password = If(txtpwd.Text.Trim = "", "", MD5.GetHast(txtpwd.Text.Trim))
            .UserStartDate = dtpStartDate.Value.ToString("yyyyMMdd")
            .UserExpireDate = If(rbtSpfExpiredate.Checked, dtpExpiredate.Value.ToString("yyyyMMdd"), "")
            .UserStatus = CInt(cbostatus.SelectedValue)
            .UserMark = txtUserNote.Text
            .OfficerMark = txtOfficerNote.Text
            .Priority = Math.Max(0, btnPriority.ImageIndex)
            .Barcode = txtUsercode.Text.Trim
            .Locked = If(isNew, 0, user.Locked)
            .PTTypeID = CInt(cboPTType.SelectedValue)
            .LocationID = CInt(cboLocation.SelectedValue)
            .UserEmail = txtopacemail.Text.Trim
            .DDLocationID = If(PartDD, If(txtddLocation.Tag, "").ToString, If(isNew, "", user.DDLocationID))
            .ADMINFLAG = If(chkADMINFLAG.Checked, "1", "0")
            .DASHBOARDFLAG = If(chkDASHBOARDFLAG.Checked, "1", "0")
            .LIBRARIANFLAG = If(chkLIBRARIANFLAG.Checked, "1", "0")
            .APPROVEFLAG = If(chkAPPROVEFLAG.Checked, "1", "0")
            .historyActtype = PTUser.PTACTType.EDIT
        End With
        emp.EmpID = txtEmpID.Text.Trim
        emp.FinNumber = ""
        emp.EmpStartDate = If(rbtSpfEmpstartdate.Checked, dtpEmpStartdate.Value.ToString("yyyyMMdd"), "")
        emp.EmpEndDate = If(rbtSpfEmpExpiredate.Checked, dtpEmpExpiredate.Value.ToString("yyyyMMdd"), "")
        emp.EmpStatus = "1"
        emp.Agencies = If(lsvAgencies.Tag, "").ToString
        emp.Position = If(cboPosition.SelectedValue, "").ToString
        stud.StudentIDen = txtStudentIDen.Text.Trim
        stud.Level = If(cboLevel.SelectedValue, "").ToString
        stud.ProgramID = If(txtProgramName.Tag, "").ToString
        stud.Admitdate = dtpStudStart.Value.ToString("yyyyMMdd")
        stud.Finisheddate = If(rbtSpecifyStudEndDate.Checked, dtpStudEnd.Value.ToString("yyyyMMdd"), "")
        stud.StudentStatus = "1"
        ext.ExtType = If(cboExtPersonType.SelectedValue, "").ToString
        ext.HostName = txtexthost.Text.Trim
        ext.ExtPulinetID = txtPulinetID.Text.Trim
        ext.ExtStatus = "1"

        Dim saved As Boolean
        Select Case GroupTypeID
            Case 1 : saved = If(isNew, emp.Insert(), emp.Update())
            Case 2 : saved = If(isNew, stud.Insert(), stud.Update())
            Case Else : saved = If(isNew, ext.Insert(), ext.Update())
        End Select
        If Not saved Then Return False

        userid = ptu.Userid
        If isNew Then
            If txtsip2pwd.Text <> "" Then
                Call (New DbExecute).Execute("update lib_ptuser set sip2pwd = :sip2pwd where userid = :userid",
                                        {New SQLParam(":sip2pwd", MD5.GetHast(txtsip2pwd.Text)), New SQLParam(":userid", userid)})
            End If
            If rbtnewlock.Checked Then ptu.SaveLock(If(lockcause, ""))
            mode = OpenMode.Edit
            rbtnewnotlock.Visible = False
            rbtnewlock.Visible = False
            lblLock.Visible = True
            btnLock.Visible = True
        End If
        CurrentUser()
        Return True
    End Function
End Class
