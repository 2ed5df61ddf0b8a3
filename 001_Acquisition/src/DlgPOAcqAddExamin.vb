' Lets the user create or edit an acquisition examination team: its description, its in-use and
' default flags, and its officers, each with a position. The constructor takes a team id and an
' OpenMode. In edit mode it fills the position list, then the team header, then the member grid
' from the database. Officers are picked through a search form loaded at run time from a separate
' executable, checked for duplicates and appended to the grid. On save the inputs are validated,
' and Insert_Examine or Update_Examine writes the header and members in one Oracle transaction,
' with Get_PositionID turning each chosen position name back into its id on the same command.
Imports BelsaVik
Imports BelsaVik.Database
Public Class DlgPOAcqAddExamin
    ''' <summary>
    ''' Third part of every error code this form shows; the second number names the method. For
    ''' example, a failure in Load_ExamineTeam shows "06.&lt;formID&gt;.2.1" above the exception
    ''' text, and the numbers run from 1 (Load_Position) to 7 (Update_Examine).
    ''' </summary>
    Private formID As Integer = GlobalVar._DlgPOAcqAddExamin
    ''' <summary>
    ''' Team key held as text. Edit-mode loading concatenates it into SQL and Update_Examine binds
    ''' it as a parameter, while Insert_Examine ignores it and uses the key the database returns.
    ''' </summary>
    Private teamid As String = ""
    ''' <summary>
    ''' Shared scratch text that every method overwrites, so each one assigns it right before
    ''' setting CommandText. Get_PositionID overwrites it in the middle of the save loops.
    ''' </summary>
    Private strSQL As String = ""
    Private objClass As New AcqClass
    ''' <summary>
    ''' Decides in btnSave_Click whether Insert_Examine or Update_Examine runs.
    ''' </summary>
    Private mode As OpenMode
    Private UserID As String = ""
    Private OfficerID As String = ""
    Public Sub New(ByVal _teamid As String, ByVal _mode As OpenMode)
        ' Must run first so the controls exist before the mode-specific setup touches them.
        Call InitializeComponent()
        mode = _mode
        teamid = _teamid
        Select Case _mode
            Case OpenMode.New_Record
                txtTeam.ReadOnly = False
                txtTeam.BorderStyle = BorderStyle.Fixed3D
                txtTeam.BackColor = SystemColors.Window
                txtTeam.Select()
                ' A new record starts with an empty member grid and reads nothing from the
                ' database.
                dgvExamineInTeam.Rows.Clear()
            Case OpenMode.Edit_Record
                txtTeam.ReadOnly = False
                txtTeam.BorderStyle = BorderStyle.Fixed3D
                txtTeam.BackColor = SystemColors.Window
                txtTeam.Select()
                ' Position names must be in the combo column's Items before Load_ExaminInTeam
                ' writes values into ColPosition, because a combo box cell does not accept a value
                ' missing from its list. Keep this call ahead of the grid load.
                Call Load_Position()
                Call Load_ExamineTeam()
                Call Load_ExaminInTeam()
        End Select
    End Sub
    Private Sub Load_Position()
        Dim dbExec As New DbExecute
        Try
            Dim dt As New DataTable
            ' In English culture the English name is shown, falling back to the Thai name when it
            ' is null. The alias keeps the column name the same for the loop below, and
            ' Get_PositionID uses the same nvl expression so a displayed name maps back to its id.
            If LocalSettings.Default.SysCulture.ToString = "en" Then
                strSQL = "select nvl(POSITIONNAMEENG,positionnamethai) as positionnamethai from lib_acqposition"
            Else
                strSQL = "select positionnamethai from lib_acqposition"
            End If
            dt = dbExec.GetRows(strSQL)
            ' Clearing first means the repeated calls from btnAddPatron_Click replace the list
            ' instead of appending duplicates.
            ColPosition.Items.Clear()
            For i As Integer = 0 To dt.Rows.Count - 1
                ColPosition.Items.Add(dt.Rows(i)("positionnamethai").ToString)
            Next
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 1, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
    Private Sub Load_ExamineTeam()
        Dim dbExec As New DbExecute
        Try
            Dim dt As New DataTable
            strSQL = "select * from lib_acqexaminteam where EXCTEAMID=" & teamid & ""
            dt = dbExec.GetRows(strSQL)
            ' When no team matches, the controls keep their designer defaults.
            If dt Is Nothing OrElse dt.Rows.Count = 0 Then

            Else
                txtTeam.Text = dt.Rows(0)("EXCTEAMDESC").ToString
                ' Only the values "0" and "1" change the radio buttons, so any other useflag
                ' leaves them as they were. DEFAULTFLAG is handled the same way for the check box.
                If dt.Rows(0)("useflag").ToString = "0" Then
                    rbnNoUse.Checked = True
                    rbnUse.Checked = False
                End If
                If dt.Rows(0)("useflag").ToString = "1" Then
                    rbnUse.Checked = True
                    rbnNoUse.Checked = False
                End If
                If dt.Rows(0)("DEFAULTFLAG").ToString = "1" Then
                    ckbDefault.Checked = True
                End If
                If dt.Rows(0)("DEFAULTFLAG").ToString = "0" Then
                    ckbDefault.Checked = False
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 2, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
    Private Sub Load_ExaminInTeam()
        Dim dbExec As New DbExecute
        Try
            Dim dt As New DataTable
            If LocalSettings.Default.SysCulture.ToString = "en" Then
                ' Joins the member, prefix, membership, position and team tables, ordered by
                ' position id. The English branch aliases its English columns to the Thai column
                ' names, so the loop below reads the same columns in both cultures.
                strSQL = "select  a.MEMBERID,a.FNAMEENG as FNAMETHAI,a.LNAMEENG as LNAMETHAI,b.PREFIXNAMEENG as PREFIXNAMETHAI"
                strSQL &= " ,nvl(p.POSITIONNAMEENG,p.positionnamethai) as positionnamethai,e.EXCTEAMDESC,p.positionid"
                strSQL &= " FROM LIB_PTMEMBER a,LIB_PREFIX b,lib_acqinteam i"
                strSQL &= " ,lib_acqposition p,lib_acqexaminteam e"
                strSQL &= " WHERE(a.PREFIXID = b.PREFIXID)"
                strSQL &= " and i.officerid=a.memberid"
                strSQL &= " and i.position=p.positionid"
                strSQL &= " and i.EXCTEAMID=e.EXCTEAMID"
                strSQL &= " and i.EXCTEAMID=" & teamid & ""
                strSQL &= " order by p.POSITIONID"
            Else
                strSQL = "select  a.MEMBERID,a.FNAMETHAI,a.LNAMETHAI,b.PREFIXNAMETHAI"
                strSQL &= " ,p.positionnamethai,e.EXCTEAMDESC,p.positionid"
                strSQL &= " FROM LIB_PTMEMBER a,LIB_PREFIX b,lib_acqinteam i"
                strSQL &= " ,lib_acqposition p,lib_acqexaminteam e"
                strSQL &= " WHERE(a.PREFIXID = b.PREFIXID)"
                strSQL &= " and i.officerid=a.memberid"
                strSQL &= " and i.position=p.positionid"
                strSQL &= " and i.EXCTEAMID=e.EXCTEAMID"
                strSQL &= " and i.EXCTEAMID=" & teamid & ""
                strSQL &= " order by p.POSITIONID"
            End If

            dt = dbExec.GetRows(strSQL)
            If dt Is Nothing OrElse dt.Rows.Count = 0 Then
                dgvExamineInTeam.Rows.Clear()
            Else
                With dt
                    dgvExamineInTeam.Rows.Clear()
                    For i As Integer = 0 To .Rows.Count - 1
                        ' The displayed name comes from GetUserNameByMemberid; it overwrites the
                        ' joined first-name column before that column is read.
                        .Rows(i)("fnamethai") = objClass.GetUserNameByMemberid(.Rows(i)("memberid").ToString)
                        ' Numbering is 1-based, so the third result row gets "3". Because the grid
                        ' was just cleared, grid row i matches table row i, which lets the
                        ' position cell be set by index right after the add.
                        dgvExamineInTeam.Rows.Add((i + 1).ToString, .Rows(i)("fnamethai").ToString, .Rows(i)("memberid").ToString, Nothing)
                        dgvExamineInTeam.Rows(i).Cells("ColPosition").Value = .Rows(i)("positionnamethai").ToString
                    Next
                End With
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 3, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
    ''' <summary>
    ''' Looks up a position id by its displayed name using the caller's command, so the query runs
    ''' on the same connection and inside the caller's transaction. Returns an empty string when
    ''' nothing matches; with several matches the first row read wins. Parameters are cleared before
    ''' and after, so the caller's next statement starts with an empty collection.
    ''' </summary>
    Private Function Get_PositionID(ByVal posname As String, ByRef Comm As Oracle.ManagedDataAccess.Client.OracleCommand) As String
        Try
            Dim _ID As String = ""
            If LocalSettings.Default.SysCulture.ToString = "en" Then
                strSQL = "select positionid from lib_acqposition where nvl(POSITIONNAMEENG,POSITIONNAMETHAI) = :posname"
            Else
                strSQL = "select positionid from lib_acqposition where POSITIONNAMETHAI = :posname"
            End If
            Comm.CommandText = strSQL
            Comm.Parameters.Clear()
            Comm.Parameters.Add(New Oracle.ManagedDataAccess.Client.OracleParameter("posname", posname))
            Dim Reader As Oracle.ManagedDataAccess.Client.OracleDataReader = Comm.ExecuteReader
            If Reader.HasRows Then
                Reader.Read()
                _ID = (Reader("positionid")).ToString
            End If
            ' Closed before returning because the caller runs further statements on the same
            ' command.
            Reader.Close()
            Comm.Parameters.Clear()
            Return _ID
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 4, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ' Rethrowing after the message lets the caller's handler roll back its transaction.
            Throw
        End Try
    End Function
    Private Function Del_Examine(ByVal officerid As String) As Boolean
        Dim dbExec As New DbExecute
        If teamid = "" OrElse officerid = "" Then
            Return False
        End If
        If Not dbExec.OpenConn Then
            Return False
        End If
        Try
            Dim comm As Oracle.ManagedDataAccess.Client.OracleCommand = dbExec.Conn.CreateCommand
            strSQL = "delete from lib_acqinteam where EXCTEAMID=:teamid and OFFICERID=:officerid"
            comm.CommandText = strSQL
            comm.Parameters.Add(New Oracle.ManagedDataAccess.Client.OracleParameter("teamid", teamid))
            comm.Parameters.Add(New Oracle.ManagedDataAccess.Client.OracleParameter("officerid", officerid))
            comm.ExecuteNonQuery()
            Return True
        Catch ex As Oracle.ManagedDataAccess.Client.OracleException
            Return False
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 5, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            dbExec.CloseConn()
        End Try
    End Function
    ''' <summary>
    ''' Creates a team and its members in one transaction: clear other defaults, insert the header,
    ''' read back its generated id, then insert one membership row per grid row. Commits only after
    ''' every row succeeds; any exception rolls back, shows error 6 and returns False.
    ''' </summary>
    Private Function Insert_Examine() As Boolean
        Dim db As New DbExecute
        With db
            If .OpenConn Then
                Dim comm As Oracle.ManagedDataAccess.Client.OracleCommand = db.Conn.CreateCommand
                Dim tr As Oracle.ManagedDataAccess.Client.OracleTransaction = db.Conn.BeginTransaction
                comm.Transaction = tr
                Try
                    Dim rs As Oracle.ManagedDataAccess.Client.OracleDataReader
                    Dim _UseFlag As String = ""
                    Dim _DefaultFlag As String = ""
                    ' The use flag follows whichever radio button is checked, and the default flag
                    ' is "1" or "0" from the check box.
                    If rbnUse.Checked Then _UseFlag = "1"
                    If rbnNoUse.Checked Then _UseFlag = "0"
                    If ckbDefault.Checked Then
                        _DefaultFlag = "1"
                    Else
                        _DefaultFlag = "0"
                    End If
                    ' Clearing DEFAULTFLAG on every flagged team before the insert means a team
                    ' saved as default is the only one this statement leaves flagged.
                    If _DefaultFlag = "1" Then
                        comm.CommandText = "update lib_acqexaminteam set DEFAULTFLAG=0 where DEFAULTFLAG=1"
                        comm.ExecuteNonQuery()
                    End If
                    strSQL = "insert into lib_acqexaminteam(EXCTEAMDESC,DEFAULTFLAG,USEFLAG) values("
                    strSQL &= "'" & objClass.ReTextToInsert(txtTeam.Text) & "'"
                    strSQL &= "," & _DefaultFlag & ""
                    ' The RETURNING clause writes the new EXCTEAMID into the output parameter
                    ' :exid, which links the member rows inserted below.
                    strSQL &= "," & _UseFlag & ") returning EXCTEAMID into :exid"
                    comm.CommandText = strSQL
                    Dim pExid As New Oracle.ManagedDataAccess.Client.OracleParameter("exid", Oracle.ManagedDataAccess.Client.OracleDbType.Decimal)
                    pExid.Direction = ParameterDirection.Output
                    comm.Parameters.Clear()
                    comm.Parameters.Add(pExid)
                    comm.ExecuteNonQuery()
                    ' Read before the parameters are cleared, since clearing removes the output
                    ' parameter.
                    Dim _exid As String = pExid.Value.ToString
                    comm.Parameters.Clear()
                    For Each row As DataGridViewRow In dgvExamineInTeam.Rows
                        Dim _memberid As String = row.Cells("Colmemberid").Value.ToString
                        ' Get_PositionID replaces the CommandText and parameters on comm, so the
                        ' insert text and its parameters must be set after this call, as the next
                        ' lines do.
                        Dim _positionid As String = Get_PositionID(row.Cells("ColPosition").Value.ToString, comm)
                        strSQL = "insert into lib_acqinteam(EXCTEAMID,OFFICERID,POSITION) values(:exid,:officerid,:position)"
                        comm.CommandText = strSQL
                        comm.Parameters.Clear()
                        comm.Parameters.Add(New Oracle.ManagedDataAccess.Client.OracleParameter("exid", _exid))
                        comm.Parameters.Add(New Oracle.ManagedDataAccess.Client.OracleParameter("officerid", _memberid))
                        comm.Parameters.Add(New Oracle.ManagedDataAccess.Client.OracleParameter("position", _positionid))
                        comm.ExecuteNonQuery()
                        comm.Parameters.Clear()
                    Next
                    tr.Commit()

                    db.CloseConn()
                    Return True
                Catch ex As Exception
                    tr.Rollback()
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 6, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Return False
                Finally
                    db.CloseConn()
                End Try
            End If
        End With
    End Function
    ''' <summary>
    ''' Rewrites an existing team in one transaction: clear other defaults, update the header,
    ''' delete all its membership rows, then insert the grid's rows again. Any exception rolls back,
    ''' shows error 7 and returns False.
    ''' </summary>
    Private Function Update_Examine() As Boolean
        Dim db As New DbExecute
        With db
            If .OpenConn Then
                Dim comm As Oracle.ManagedDataAccess.Client.OracleCommand = db.Conn.CreateCommand
                Dim tr As Oracle.ManagedDataAccess.Client.OracleTransaction = db.Conn.BeginTransaction
                comm.Transaction = tr
                Try
                    Dim _UseFlag As String = ""
                    Dim _DefaultFlag As String = ""
                    If rbnUse.Checked Then _UseFlag = "1"
                    If rbnNoUse.Checked Then _UseFlag = "0"
                    If ckbDefault.Checked Then
                        _DefaultFlag = "1"
                    Else
                        _DefaultFlag = "0"
                    End If
                    ' Finds every team currently flagged as default and clears each one by id, so
                    ' a team saved with the box checked ends as the only default this update
                    ' leaves.
                    If _DefaultFlag = "1" Then
                        strSQL = "select EXCTEAMID from lib_acqexaminteam where DEFAULTFLAG=1"
                        Dim dt2 As New DataTable
                        Dim da2 As New Oracle.ManagedDataAccess.Client.OracleDataAdapter(strSQL, db.Conn)
                        da2.Fill(dt2)
                        If dt2.Rows.Count > 0 Then
                            For i As Integer = 0 To dt2.Rows.Count - 1
                                strSQL = "update lib_acqexaminteam set DEFAULTFLAG=0"
                                strSQL &= " where EXCTEAMID=" & dt2.Rows(i)("EXCTEAMID").ToString
                                comm.CommandText = strSQL
                                comm.ExecuteNonQuery()
                            Next
                        End If

                    End If
                    ' The description and flags are written inline, while the team id is bound as
                    ' :teamid.
                    strSQL = "update lib_acqexaminteam set "
                    strSQL &= " EXCTEAMDESC='" & objClass.ReTextToInsert(txtTeam.Text) & "'"
                    strSQL &= ",DEFAULTFLAG=" & _DefaultFlag
                    strSQL &= ",USEFLAG=" & _UseFlag
                    strSQL &= " where EXCTEAMID=:teamid"
                    comm.CommandText = strSQL
                    comm.Parameters.Clear()
                    comm.Parameters.Add(New Oracle.ManagedDataAccess.Client.OracleParameter("teamid", teamid))
                    comm.ExecuteNonQuery()
                    comm.Parameters.Clear()

                    ' Membership is replaced rather than compared. For example, a team with
                    ' officers A and B that is edited to B and C ends with exactly B and C, so
                    ' rows removed from the grid disappear from the database.
                    strSQL = "delete from lib_acqinteam where EXCTEAMID=:teamid"
                    comm.CommandText = strSQL
                    comm.Parameters.Add(New Oracle.ManagedDataAccess.Client.OracleParameter("teamid", teamid))
                    comm.ExecuteNonQuery()
                    comm.Parameters.Clear()

                    For Each row As DataGridViewRow In dgvExamineInTeam.Rows
                        Dim _memberid As String = row.Cells("Colmemberid").Value.ToString
                        ' The insert text and parameters are set after this call for the same
                        ' reason as in Insert_Examine.
                        Dim _positionid As String = Get_PositionID(row.Cells("ColPosition").Value.ToString, comm)
                        strSQL = "insert into lib_acqinteam(EXCTEAMID,OFFICERID,POSITION) values(:teamid,:officerid,:position)"
                        comm.CommandText = strSQL
                        comm.Parameters.Clear()
                        comm.Parameters.Add(New Oracle.ManagedDataAccess.Client.OracleParameter("teamid", teamid))
                        comm.Parameters.Add(New Oracle.ManagedDataAccess.Client.OracleParameter("officerid", _memberid))
                        comm.Parameters.Add(New Oracle.ManagedDataAccess.Client.OracleParameter("position", _positionid))
                        comm.ExecuteNonQuery()
                        comm.Parameters.Clear()
                    Next
                    tr.Commit()

                    db.CloseConn()
                    Return True
                Catch ex As Exception
                    tr.Rollback()
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 7, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Return False
                Finally
                    db.CloseConn()
                End Try
            End If
        End With
    End Function
    ''' <summary>
    ''' Column index 4 acts as the delete column, and only a Yes answer removes the row. The row
    ''' leaves only the grid; the database changes on save, and the remaining rows keep their
    ''' numbers.
    ''' </summary>
    Private Sub dgvExamineInTeam_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvExamineInTeam.CellContentClick
        If e.ColumnIndex = 4 Then
            If MessageBox.Show(getMessage("ต้องการลบ รายการนี้หรือไม่"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                dgvExamineInTeam.Rows.RemoveAt(e.RowIndex)

            End If
        End If
    End Sub
    ''' <summary>
    ''' Loads the Patron executable from the Patron subfolder of the application directory through
    ''' reflection. Its FrmPTSearch type is created only if it implements ItfPatronSearch, and it
    ''' opens in officer-search mode. On OK, the selected member id is added to the grid unless it
    ''' is already there.
    ''' </summary>
    Private Sub btnAddPatron_Click(sender As System.Object, e As System.EventArgs) Handles btnAddPatron.Click
        ' Reset so that a cancelled or unavailable search stops at the UserID check below.
        UserID = ""
        If IO.File.Exists(My.Application.Info.DirectoryPath & "\Patron\Patron.exe") Then
            'นี่เป็นการโหลด Project Patron
            Dim asm As Reflection.Assembly = Reflection.Assembly.LoadFrom(My.Application.Info.DirectoryPath & "\Patron\Patron.exe")
            ' The type name is built from the assembly's own name; an assembly named Patron gives
            ' "Patron.FrmPTSearch".
            Dim type As Type = asm.GetType(asm.GetName.Name & ".FrmPTSearch")
            Dim iTest As Boolean = GetType(ItfPatronSearch).IsAssignableFrom(type)
            If iTest Then
                Dim obj As ItfPatronSearch = DirectCast(Activator.CreateInstance(type), ItfPatronSearch)
                Dim frm As Form = obj.getForm
                obj.sSearchType = ItfPatronSearch.SearchType.OfficerSearch
                If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    UserID = obj.sMemberID
                    Call Load_Position()
                End If
            End If
        Else
            MessageBox.Show(getMessage("ไม่พบ Project Patron"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
        ' The position list is reloaded in every case, before the early exit.
        Call Load_Position()
        If UserID = "" Then Exit Sub
        If is_Repeat(UserID) Then
            MessageBox.Show(getMessage("คณะกรรมการตรวจรับซ้ำ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Else
            ' New rows are numbered count + 1, so with two rows the new officer gets "3". The
            ' position cell is left empty for the user to pick, and btnSave_Click refuses to save
            ' until it is set.
            dgvExamineInTeam.Rows.Add((dgvExamineInTeam.Rows.Count + 1).ToString, objClass.GetUserNameByMemberid(UserID), UserID.ToString, Nothing)
        End If
    End Sub
    ''' <summary>
    ''' Scans the member id cells and returns True at the first match. If reading a cell throws, the
    ''' empty handler lets the function return False.
    ''' </summary>
    Private Function is_Repeat(ByVal officerid As String) As Boolean
        Try
            Dim bln As Boolean = False
            For Each row As DataGridViewRow In dgvExamineInTeam.Rows
                If row.Cells("Colmemberid").Value.ToString = officerid Then
                    bln = True
                    Return bln
                Else
                    bln = False
                End If
            Next
            Return bln
        Catch ex As Exception

        End Try
    End Function
    Private Sub dgvExamineInTeam_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvExamineInTeam.SelectionChanged
        Try
            ' When there is no current row, for example after the last row is removed, the
            ' exception is swallowed and OfficerID keeps its previous value.
            OfficerID = dgvExamineInTeam.CurrentRow.Cells("Colmemberid").Value.ToString
        Catch ex As Exception

        End Try
    End Sub
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Cancel reports Retry, the same result as a failed save; only a successful save returns
        ' OK.
        DialogResult = Windows.Forms.DialogResult.Retry
        Close()
    End Sub

    ''' <summary>
    ''' Checks in order that the team has a name, at least one member and a position on every row,
    ''' stopping at the first failure, then saves according to mode. Either save outcome closes the
    ''' dialog: OK on success, Retry on failure.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        If txtTeam.Text = "" Then
            MessageBox.Show(getMessage("โปรดระบุชื่อทีมตรวจรับทรัพยากร"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            txtTeam.Select()
            Exit Sub
        End If
        If dgvExamineInTeam.Rows.Count = 0 Then
            MessageBox.Show(getMessage("โปรดระบุคณะกรรมการตรวจรับทรัพยากร"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            btnAddPatron.Select()
            Exit Sub
        End If
        For Each row As DataGridViewRow In dgvExamineInTeam.Rows
            ' The message names the row by its ColNo text, for example the row numbered "2".
            If row.Cells("ColPosition").Value Is Nothing Then
                MessageBox.Show(getMessage("รายการที่ {0} โปรดระบุตำแหน่งกรรมการตรวจรับทรัพยากร", row.Cells("ColNo").Value.ToString), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        Next
        If mode = OpenMode.New_Record Then
            If Insert_Examine() Then
                MessageBox.Show(getMessage("บันทึกข้อมูลเรียบร้อยแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                DialogResult = Windows.Forms.DialogResult.OK
                Close()
            Else
                DialogResult = Windows.Forms.DialogResult.Retry
                Close()
            End If
        ElseIf mode = OpenMode.Edit_Record Then
            If Update_Examine() Then
                MessageBox.Show(getMessage("บันทึกข้อมูลเรียบร้อยแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                DialogResult = Windows.Forms.DialogResult.OK
                Close()
            Else
                DialogResult = Windows.Forms.DialogResult.Retry
                Close()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Passed to the constructor: New_Record (1) starts blank and inserts, while Edit_Record (2)
    ''' loads teamid and updates.
    ''' </summary>
    Public Enum OpenMode As Integer
        New_Record = 1
        Edit_Record = 2
    End Enum
End Class
