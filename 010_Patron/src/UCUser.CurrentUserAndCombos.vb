Imports Patron.PtMod
Imports BelsaVik
Imports BelsaVik.Data
Imports BelsaVik.Dates.DateTime
Imports BelsaVik.Database
Imports BelsaVik.Structure

Partial Public Class UCUser
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Reads the userid field and writes the user, memberid, GroupTypeID and UserEmp, UserStud or
    ''' UserExt fields as well as the controls.
    ''' </summary>
    Private Sub CurrentUser()
        Dim ptgdt As DataTable = PTUser.GetUserPatronGroup(userid)
        Try
            user = New PTUser(userid)

            ' The value is given as Decimal so it can match the bound ID values. If UserStatus is
            ' not numeric, CDec throws, the outer catch runs and every later field keeps its old
            ' content.
            cbostatus.SelectedValue = CDec(user.UserStatus)
            txtUsercode.Text = user.Barcode
            memberid = user.Memberid

            ' Only priorities 0, 1 and 2 change the image; any other value leaves the image from
            ' the previously shown user.
            Select Case user.Priority
                Case 0
                    btnPriority.ImageIndex = 0
                Case 1
                    btnPriority.ImageIndex = 1
                Case 2
                    btnPriority.ImageIndex = 2
            End Select

            Try
                ' A stored start date locks the picker; an empty one leaves it editable.
                If user.UserStartDate <> "" Then
                    dtpStartDate.Enabled = False
                    dtpStartDate.Value = to_ShortDate(user.UserStartDate)
                Else
                    dtpStartDate.Enabled = True
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", 3, 2, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End Try

            Try
                ' A stored expiry date selects the "specified" radio and enables the picker; an
                ' empty one selects the other radio and disables it.
                If user.UserExpireDate <> "" Then
                    rbtSpfExpiredate.Checked = True
                    dtpExpiredate.Enabled = True
                    dtpExpiredate.Value = to_ShortDate(user.UserExpireDate)
                Else
                    rbtNotSpfExpiredate.Checked = True
                    dtpExpiredate.Enabled = False
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", 3, 2, 2) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End Try

            txtUserNote.Text = user.UserMark
            txtOfficerNote.Text = user.OfficerMark

            ' The button image is the opposite of the caption: Locked = 1 shows Unlock24, any
            ' other value shows Lock24.
            If user.Locked = 1 Then
                lblLock.Text = MessageLanguage.getMessage(Me.GetType(), "ล็อก")
                btnLock.BackgroundImage = My.Resources.Unlock24
            Else
                lblLock.Text = MessageLanguage.getMessage(Me.GetType(), "ไม่ล็อก")
                btnLock.BackgroundImage = My.Resources.Lock24
            End If


            cboLocation.SelectedValue = CDec(user.LocationID)
            ' The group is matched as a string, unlike the Decimal values used for the other
            ' combos.
            cboPTGroup.SelectedValue = user.PTGroupID.ToString
            ' SelectionChangeCommitted is raised only by user changes, not by setting
            ' SelectedValue in code, so the handler is called here directly, before the type is
            ' selected.
            cboPTGroup_SelectionChangeCommitted(cboPTGroup, New EventArgs)
            Try
                cboPTType.SelectedValue = CDec(user.PTTypeID)
            Catch ex As Exception
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", 3, 2, 3) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End Try

            txtUsername.Text = user.Username
            ' When Email is empty the box is not written and keeps whatever text it already had.
            If user.Email <> "" Then
                txtopacemail.Text = user.UserEmail
            End If
            ' Each flag is stored as text; only "1" checks its box, and any other value, including
            ' empty, unchecks it.
            If user.ADMINFLAG = "1" Then
                chkADMINFLAG.Checked = True
            Else
                chkADMINFLAG.Checked = False
            End If
            If user.DASHBOARDFLAG = "1" Then
                chkDASHBOARDFLAG.Checked = True
            Else
                chkDASHBOARDFLAG.Checked = False
            End If
            If user.LIBRARIANFLAG = "1" Then
                chkLIBRARIANFLAG.Checked = True
            Else
                chkLIBRARIANFLAG.Checked = False
            End If
            If user.APPROVEFLAG = "1" Then
                chkAPPROVEFLAG.Checked = True
            Else
                chkAPPROVEFLAG.Checked = False
            End If

            ' The text box shows the location name and its Tag keeps the id. getDDName reads
            ' dtddlocation, so Load_DDLocation must have run first.
            If PtMod.PartDD Then
                If user.DDLocationID <> "" Then
                    txtddLocation.Text = getDDName(user.DDLocationID)
                    txtddLocation.Tag = user.DDLocationID
                Else
                    txtddLocation.Text = ""
                    txtddLocation.Tag = ""
                End If
            End If

            If Parameters.getParamBool("CirPartDeposit") Then
                ' An empty deposit is shown as "0".
                If user.CurrentDeposit <> "" Then
                    lblcurrentDeposit.Text = user.CurrentDeposit
                Else
                    lblcurrentDeposit.Text = "0"
                End If
            End If

            ' A type id of 0 only raises a prompt showing the barcode; loading continues.
            If user.PTTypeID = 0 Then
                MessageBox.Show(MessageLanguage.getMessage(Me.GetType(), "โปรดระบุประเภทสมาชิก รหัสสมาชิก {0}", user.Barcode))
            End If

            ' The first row's ptgid selects the detail record. Only 1, 2 and 3 are handled, which
            ' matches the filter in Load_comboPTGroup.
            If ptgdt.Rows.Count > 0 Then
                GroupTypeID = ptgdt.Rows(0)("ptgid")
                Select Case GroupTypeID
                    Case 1
                        UserEmp = New PTEmployee(userid)
                        txtEmpID.Text = UserEmp.EmpID

                        Try
                            If UserEmp.EmpStartDate <> "" Then
                                rbtSpfEmpstartdate.Checked = True
                                dtpEmpStartdate.Value = to_ShortDate(UserEmp.EmpStartDate)
                            Else
                                rbtSpfEmpstartdate.Checked = False
                            End If
                        Catch ex As Exception
                            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", 3, 2, 4) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        End Try

                        Try
                            If UserEmp.EmpEndDate <> "" Then
                                rbtSpfEmpExpiredate.Checked = True
                                dtpEmpExpiredate.Value = to_ShortDate(UserEmp.EmpEndDate)
                            Else
                                rbtSpfEmpExpiredate.Checked = False
                            End If
                        Catch ex As Exception
                            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", 3, 2, 5) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        End Try

                        Try
                            If UserEmp.Position <> "" Then
                                cboPosition.SelectedValue = CDec(UserEmp.Position)
                            Else
                                cboPosition.SelectedValue = CDec(0)
                            End If
                        Catch ex As Exception
                            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", 3, 2, 6) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        End Try
                        ' When Agencies is empty the list is not cleared and keeps the previous
                        ' user's items.
                        If UserEmp.Agencies <> "" Then
                            lsvAgencies.Items.Clear()
                            lsvAgencies.Tag = UserEmp.Agencies
                            ' The helper lists names from this agency up to the root. They are
                            ' reversed so the root comes first, and each deeper level gets two
                            ' more leading spaces. For a chain C→B→A the list is [C,B,A], reversed
                            ' to [A,B,C], and shown as "- A", "  - B", "    - C".
                            Dim lstAgencies As List(Of String) = getHierachyAgenciesName(UserEmp.Agencies)
                            lstAgencies.Reverse()
                            Dim prefix As String = "- "
                            For Each agen As String In lstAgencies
                                Dim lsvItem As New ListViewItem(prefix & agen)
                                ' Every row's Tag holds the same leaf agency id as the list's Tag.
                                lsvItem.Tag = UserEmp.Agencies
                                lsvAgencies.Items.Add(lsvItem)
                                prefix = "  " & prefix
                            Next

                        End If

                    Case 2 'student
                        UserStud = New PTStudent(userid)
                        txtStudentIDen.Text = UserStud.StudentIDen
                        Try
                            ' With no admit date the picker keeps its previous value.
                            If UserStud.Admitdate <> "" Then
                                dtpStudStart.Value = to_ShortDate(UserStud.Admitdate)
                            End If
                        Catch ex As Exception
                            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", 3, 2, 7) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        End Try

                        Try
                            If UserStud.Finisheddate <> "" Then
                                rbtSpecifyStudEndDate.Checked = True
                                dtpStudEnd.Value = to_ShortDate(UserStud.Finisheddate)
                            Else
                                rbtSpecifyStudEndDate.Checked = False
                            End If
                        Catch ex As Exception
                            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", 3, 2, 8) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        End Try
                        If UserStud.Level <> "" Then
                            cboLevel.SelectedValue = CDec(UserStud.Level)
                        End If
                        ' The faculty is filled only when a program id is present. Tags keep the
                        ' ids and Text shows the names.
                        If UserStud.ProgramID <> "" Then
                            txtfacultyName.Tag = UserStud.FacultyID
                            txtProgramName.Tag = UserStud.ProgramID
                            txtfacultyName.Text = getFacultyName(UserStud.FacultyID)
                            txtProgramName.Text = getProgramName(UserStud.ProgramID)
                        End If
                    Case 3 'extperson
                        UserExt = New PTExtPerson(userid)
                        If Not IsNothing(UserExt.ExtType) Then
                            ' Val turns non-numeric text into 0 and reads a leading number
                            ' (Val("3a") is 3), so CDec gets a number here.
                            cboExtPersonType.SelectedValue = CDec(Val(UserExt.ExtType))
                        End If

                        txtexthost.Text = UserExt.HostName
                        txtPulinetID.Text = UserExt.ExtPulinetID
                End Select
            End If

            'Last action
            Dim aryLastAct() As String = getLastContact(userid)
            ' getLastContact always returns two elements, both empty when there is no action row
            ' or the query fails.
            txtLastContactAct.Text = aryLastAct(0)
            txtLastContactDate.Text = aryLastAct(1)
        Catch ex As Exception
            ' Any failure not caught by an inner Try stops the load here; controls already set
            ' keep their new values.
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", 3, 2, 0) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
    'Return string(0) = Actname
    'Return string(1) = Datetime
    Public Function getLastContact(ByVal userid As String) As String()
        ' Both elements start empty so callers can index 0 and 1 whatever the query returns.
        Dim rtn() As String = {"", ""}
        Dim dt As New DataTable
        Dim sql As String
        sql = " SELECT * from (SELECT l.CIRACTID,a.CIRACTNAME,a.CIRACTDESC,u.USERID,l.LASTACTDATE,l.LASTACTTIME "
        sql &= " FROM LIB_PTUSER U, lib_ciraction a, lib_cirlastaction l "
        sql &= " WHERE U.USERID = l.userid and l.ciractid = a.ciractid AND u.USERID = '" & Replace(userid, "'", "''") & "' "
        ' Ordering is done in the inner query because Oracle assigns ROWNUM before ORDER BY at the
        ' same level. The outer rownum = 1 therefore picks the newest action by date, then by
        ' time.
        sql &= " ORDER BY l.lastACTDATE DESC, l.lastACTTIME DESC) where rownum = 1 "
        Dim db As New DbExecute
        dt = db.GetRows(sql)
        ' On a database error the message is shown and the empty pair is returned.
        If db.GetError <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", 3, 3, 0) & vbNewLine & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        ElseIf dt.Rows.Count > 0 Then
            Dim Row As DataRow = dt.Rows(0)
            rtn(0) = Row("CIRACTNAME").ToString
            ' Date and time are formatted separately and joined with one space.
            rtn(1) = to_ShortDate(Row("LASTACTDATE").ToString) & " " & to_LongTime(Row("LASTACTTIME").ToString)
            Row = Nothing
        End If
        Return rtn
    End Function

    Private Sub Load_comboLocation()
        Dim db As New DbExecute
        Dim dt As DataTable = db.GetRows(PtMod.GetLocationIDNameSQL)

        If db.GetError <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", 3, 4, "0") & vbNewLine & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        If Not IsNothing(dt) Then
            cboLocation.DataSource = dt
            cboLocation.ValueMember = "LOCATIONID"
            cboLocation.DisplayMember = "displaylocation"
            ' Index -1 leaves no location selected until CurrentUser or the user picks one.
            cboLocation.SelectedIndex = -1
        End If
    End Sub

    Private Sub Load_comboPTStatus()
        Dim dt As DataTable = PtMod.GetDTPTStatus("")

        Dim db As New DbExecute
        If db.GetError <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", 3, 5, "0") & vbNewLine & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        If Not IsNothing(dt) Then
            cbostatus.DataSource = dt
            cbostatus.ValueMember = "ID"
            cbostatus.DisplayMember = "NAME"
            ' Status 1 is the default, given as Decimal to match CurrentUser's CDec assignment.
            cbostatus.SelectedValue = CDec(1)
        End If

    End Sub

    Private Sub Load_comboPTGroup()
        Dim db As New DbExecute
        Dim dt = db.GetRows(PtMod.GetPTGroupSQL)

        If db.GetError <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", 3, 6, "0") & vbNewLine & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        If Not IsNothing(dt) Then
            ' Keeps only groups 1, 2 and 3, the ones CurrentUser has detail loading for.
            ' CopyToDataTable raises an exception when no row matches, and nothing here catches
            ' it.
            dt = dt.Select("ptgid in ('1','2','3')").CopyToDataTable
            cboPTGroup.DataSource = dt
            cboPTGroup.ValueMember = "PTGID"
            cboPTGroup.DisplayMember = "PTGROUPNAME"
            cboPTGroup.SelectedIndex = 0
        End If
    End Sub

    Private Sub Load_comboPTType()
        Dim para() As SQLParam = Nothing
        Dim dt As DataTable
        Dim sql As String = ""
        Dim db As New DbExecute

        ' The query depends on the selected group, so cboPTGroup must be bound and have a
        ' selection. A Nothing SelectedValue makes ToString throw. para goes to GetPTTypeSQL and
        ' then to GetRows together with the SQL text.
        sql = PtMod.GetPTTypeSQL(cboPTGroup.SelectedValue.ToString, "", para)
        dt = db.GetRows(sql, para)
        If IsNothing(dt) Then
            If db.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", 3, 7, "0") & vbNewLine & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        Else
            ' An empty result leaves the previous type list bound.
            If dt.Rows.Count > 0 Then
                cboPTType.DataSource = dt
                cboPTType.ValueMember = "PTTYPEID"
                cboPTType.DisplayMember = "PTTYPENAME"
                cboPTType.SelectedIndex = 0
            End If
        End If
    End Sub

    ''' <summary>
    ''' Builds a one-column table of ids "1" to "4" with ID as primary key, so Rows.Find can look up
    ''' an id and a duplicate Add raises a constraint exception.
    ''' </summary>
    Private Function getDtPrioiry() As DataTable
        Dim dt As New DataTable
        dt.Columns.Add("ID")
        dt.Columns("ID").Unique = True
        dt.PrimaryKey = {dt.Columns("ID")}
        Dim ary() As String = {"1", "2", "3", "4"}
        For i As Integer = 0 To ary.Length - 1
            dt.Rows.Add(ary(i))
        Next
        Return dt
    End Function

    Private Sub Load_comboPosition()
        Dim sql As String = ""

        sql = " SELECT POSITIONID, LINEID,"
        ' The English or Thai column is aliased to POSITIONNAME, so DisplayMember and the ORDER BY
        ' stay the same for both cultures.
        If LocalSettings.Default.SysCulture.ToString = "en" Then
            sql &= " POSITIONNAMEENG as POSITIONNAME"
        Else
            sql &= " POSITIONNAMETHAI as POSITIONNAME"
        End If
        sql &= " FROM LIB_PTPOSITION "
        ' Only positions with status '1' are listed, sorted by the shown name.
        sql &= " WHERE POSITIONSTATUS = '1' order by POSITIONNAME "

        Dim db As New DbExecute
        Dim dt As DataTable = db.GetRows(sql)
        If db.GetError <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", 3, 9, "0") & vbNewLine & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        If Not IsNothing(dt) Then
            cboPosition.DataSource = dt
            cboPosition.ValueMember = "POSITIONID"
            cboPosition.DisplayMember = "POSITIONNAME"
            cboPosition.SelectedIndex = 0
        End If
    End Sub

    Private Sub Load_comboExtPersonType()
        Dim sql As String = ""
        sql = " SELECT EXTPERSONTYPEID, "
        If LocalSettings.Default.SysCulture.ToString = "en" Then
            sql &= " EXTPERSONNAMEENG as EXTPERSONNAME"
        Else
            sql &= " EXTPERSONNAMETHAI as EXTPERSONNAME"
        End If
        sql &= " FROM LIB_PTEXTPERSONTYPE"


        Dim db As New DbExecute
        Dim dt As DataTable = db.GetRows(sql)
        If db.GetError <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", 3, 10, "0") & vbNewLine & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        If Not IsNothing(dt) Then
            cboExtPersonType.DataSource = dt
            cboExtPersonType.ValueMember = "EXTPERSONTYPEID"
            cboExtPersonType.DisplayMember = "EXTPERSONNAME"
            ' No external-person type is preselected; CurrentUser sets one only when ExtType is
            ' not Nothing.
            cboExtPersonType.SelectedIndex = -1
        End If
    End Sub

    Private Sub Load_comboLevel()
        Dim sql As String = ""
        Dim db As New DbExecute
        Dim dt = db.GetRows(PtMod.GetEduLevel)

        If db.GetError <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", 3, 11, "0") & vbNewLine & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        If Not IsNothing(dt) Then
            cboLevel.DataSource = dt
            cboLevel.ValueMember = "LEVELID"
            cboLevel.DisplayMember = "LEVELNAME"
            cboLevel.SelectedIndex = -1
        End If
    End Sub

    Public Sub Load_DDLocation()
        ' Replaces the dtddlocation cache that getDDName searches. Only locations with status 1
        ' are loaded, so a user's inactive location resolves to an empty name.
        dtddlocation = New DataTable
        Dim sql As String
        sql = " select DDLOCATIONID, DDLOCATIONNAME from lib_ddlocation WHERE DDLOCATIONSTATUS = 1  ORDER BY DDLOCATIONNAME"
        Dim db As New DbExecute
        ' On a database error the cache holds whatever GetRows returned.
        dtddlocation = db.GetRows(sql)
        If db.GetError <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", 3, 23, "0") & vbNewLine & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    Public Function getDDName(ByVal ddlocationid As String) As String
        Dim rtn As String = ""
        ' An empty id returns "" without touching the cache.
        If ddlocationid = "" Then
            Return rtn
        End If

        ' The lookup runs in memory on the cached table. Quotes are doubled for the filter
        ' expression, so an id O'X becomes 'O''X'.
        Dim ary() As DataRow = dtddlocation.Select("ddlocationid = '" & Replace(ddlocationid, "'", "''") & "'")
        If ary.Count > 0 Then
            rtn = ary(0)("ddlocationname").ToString
        End If
        Return rtn
    End Function

    Private Function getHierachyAgenciesName(ByVal agenciesid As String) As List(Of String)
        Dim ary() As String = {"", ""}
        Dim lstAgenciesName As New List(Of String)
        ' Walks up through parentid until it reaches "0" or "". When getAgenciesName finds no row
        ' or fails, it returns {"",""}; an empty name is added and the loop ends.
        While agenciesid <> "0" AndAlso agenciesid <> ""
            ary = {"", ""}
            ary = getAgenciesName(agenciesid)
            agenciesid = ary(0)
            lstAgenciesName.Add(ary(1))
        End While
        Return lstAgenciesName
    End Function

    ''' <summary>
    ''' Returns {parentid, name}, or {"",""} when nothing is found or the query fails.
    ''' </summary>
    Public Function getAgenciesName(ByVal agenciesid As String) As String()
        Dim rtn() As String = {"", ""}

        Dim sql As String = " select agenciesid, parentid, "
        If LocalSettings.Default.SysCulture.ToString = "en" Then
            ' In English the English name is used and nvl falls back to the Thai one. The column
            ' is aliased namethai so the read below works in both cultures.
            sql &= " nvl(nameeng,namethai) namethai"
        Else
            sql &= " namethai"
        End If
        sql &= " from lib_ptagencies "
        sql &= " where agenciesid = '" & Replace(agenciesid, "'", "''") & "'"

        Dim dt As New DataTable
        Dim db As New DbExecute
        dt = db.GetRows(sql)
        If db.GetError <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", 3, 12, "0") & vbNewLine & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return rtn
        End If
        If dt.Rows.Count > 0 Then
            Dim dr As DataRow = dt.Rows(0)
            rtn(0) = dr("parentid").ToString
            rtn(1) = dr("namethai").ToString
            dr = Nothing
        End If

        Return rtn
    End Function

    Private Sub btnLock_Click(sender As Object, e As EventArgs) Handles btnLock.Click
        Dim lockid As String = ""
        ' With no userid the lock form gets an empty id.
        If userid <> "" Then
            lockid = userid
        End If

        Dim frmPTlock As New FrmPTLock(lockid)
        frmPTlock.Text = MessageLanguage.getMessage(Me.GetType(), "ข้อมูลสมาชิก")
        ' OK reloads the whole user through CurrentUser, which refreshes the lock caption and
        ' image. Retry only shows a message, and any other result does nothing.
        Select Case frmPTlock.ShowDialog
            Case Windows.Forms.DialogResult.OK
                CurrentUser()
            Case Windows.Forms.DialogResult.Retry
                MsgBox(MessageLanguage.getMessage(Me.GetType(), "ลองอีกครั้ง"))
        End Select
    End Sub

End Class
