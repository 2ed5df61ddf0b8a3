' Maintains one acquisition examining team and its committee members. The constructor picks add
' mode (1) or edit mode (3). In edit mode it fills the position list, the team's name and flags,
' and the member grid from the database. Members are added to the grid through a patron search
' form loaded from a separate executable, get a position from the grid's combo column, and can be
' deleted. On save the form validates the grid, then writes the team header and every member row
' inside one Oracle transaction, with Get_PositionID turning position names back into ids on the
' same command.
Option Explicit On
Imports Oracle.ManagedDataAccess.Client
Imports Oracle.ManagedDataAccess.Types
Imports System
Imports System.IO
Imports System.Data
Imports BelsaVik.Database

Imports BelsaVik
Imports System.Reflection

Public Class FrmPOAcqAddExamin
    Inherits BelsaVik._inheritForm

    Private formID As Integer = 128
    ''' <summary>
    ''' 1 means add a new team and 3 means edit team teamid; btnSave_Click does nothing for any
    ''' other value.
    ''' </summary>
    Private mode As Integer
    ''' <summary>
    ''' strSQL is shared by every query method and overwritten by each, so a caller must rebuild its
    ''' command text after calling another method such as Get_PositionID.
    ''' </summary>
    Private teamid As String = "", strSQL As String = ""
    Private objClass As New AcqPolicy
    ''' <summary>
    ''' Member id returned by the last patron search; it is emptied before each search so a
    ''' cancelled search leaves it empty.
    ''' </summary>
    Private UserID As String = ""
    ''' <summary>
    ''' Member id of the grid's current row, kept up to date by SelectionChanged and used as the
    ''' member to delete.
    ''' </summary>
    Private OfficerID As String = ""
    ''' <summary>
    ''' In add mode the grid starts empty and the position list is only filled when a member is
    ''' first added. In edit mode positions load before members because each member's position cell
    ''' is set to a name that should already be an item of the combo column.
    ''' </summary>
    Public Sub New(ByVal _teamid As String, ByVal _mode As Integer)

        ' This call is required by designer.
        InitializeComponent()

        mode = _mode
        teamid = _teamid
        Select Case mode
            Case 1
                Me.Text = getMessage("เพิ่มกลุ่มตรวจรับทรัพยากร")
                txtTeam.ReadOnly = False
                txtTeam.BorderStyle = BorderStyle.Fixed3D
                txtTeam.BackColor = System.Drawing.SystemColors.Window
                txtTeam.Select()
                dgvExamineInTeam.Rows.Clear()

            Case 3
                Me.Text = getMessage("แก้ไขกลุ่มตรวจรับทรัพยากร")
                txtTeam.ReadOnly = False
                txtTeam.BorderStyle = BorderStyle.Fixed3D
                txtTeam.BackColor = System.Drawing.SystemColors.Window
                txtTeam.Select()

                Load_Position()
                Load_ExamineTeam()

                Load_ExaminInTeam()
        End Select


    End Sub
    ''' <summary>
    ''' English culture reads the English name, falling back to the Thai one when it is null. It
    ''' aliases the result to positionnamethai so the same loop serves both cultures.
    ''' </summary>
    Private Sub Load_Position()
        Dim db As New DbExecute
        Try
            Dim dt As New DataTable
            If LocalSettings.Default.SysCulture.ToString = "en" Then
                strSQL = "select nvl(positionnameeng,positionnamethai) as positionnamethai from lib_acqposition"
            Else
                strSQL = "select positionnamethai from lib_acqposition"
            End If

            dt = db.GetRows(strSQL)
            ColPosition.Items.Clear()
            For i As Integer = 0 To dt.Rows.Count - 1
                ColPosition.Items.Add(dt.Rows(i)("positionnamethai").ToString)
            Next
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 1, 1) + vbNewLine + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
    ''' <summary>
    ''' The flag columns are compared with "0" and "1" as text; any other value leaves the radio
    ''' buttons and the check box as they already were.
    ''' </summary>
    Private Sub Load_ExamineTeam()
        Dim db As New DbExecute
        Try
            Dim dt As New DataTable
            Dim dataparam(0) As SQLParam


            strSQL = "select * from lib_acqexaminteam where EXCTEAMID= :teamid"

            dataparam(0) = New SQLParam(":teamid", teamid, OracleDbType.Varchar2, 100)
            dt = db.GetRows(strSQL, dataparam)
            If dt.Rows.Count > 0 Then
                txtTeam.Text = dt.Rows(0)("EXCTEAMDESC").ToString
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
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 2, 1) + vbNewLine + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
    ''' <summary>
    ''' Joins member, prefix, membership, position and team tables for teamid, ordered by position
    ''' id. It then rebuilds the grid with 1-based numbers, so the third member gets "3".
    ''' </summary>
    Private Sub Load_ExaminInTeam()

        Try
            Dim db As New DbExecute
            Dim dt As New DataTable
            If LocalSettings.Default.SysCulture.ToString = "en" Then
                strSQL = "select  a.memberid,a.fnameeng as fnamethai,a.lnameeng as lnamethai,b.prefixnameeng as prefixnamethai"
                strSQL &= " ,nvl(p.positionnameeng,p.positionnamethai) as positionnamethai,e.excteamdesc,p.positionid"
                strSQL &= " from lib_ptmember a,lib_prefix b,lib_acqinteam i"
                strSQL &= " ,lib_acqposition p,lib_acqexaminteam e"
                strSQL &= " where(a.prefixid = b.prefixid)"
                strSQL &= " and i.officerid=a.memberid"
                strSQL &= " and i.position=p.positionid"
                strSQL &= " and i.excteamid=e.excteamid"
                strSQL &= " and i.excteamid= :teamid"
                strSQL &= " order by p.positionid"

            Else
                strSQL = "select  a.memberid,a.fnamethai,a.lnamethai,b.prefixnamethai"
                strSQL &= " ,p.positionnamethai,e.excteamdesc,p.positionid"
                strSQL &= " from lib_ptmember a,lib_prefix b,lib_acqinteam i"
                strSQL &= " ,lib_acqposition p,lib_acqexaminteam e"
                strSQL &= " where(a.prefixid = b.prefixid)"
                strSQL &= " and i.officerid=a.memberid"
                strSQL &= " and i.position=p.positionid"
                strSQL &= " and i.excteamid=e.excteamid"
                strSQL &= " and i.excteamid= :teamid"
                strSQL &= " order by p.positionid"

            End If


            Dim dataparam(0) As SQLParam

            dataparam(0) = New SQLParam(":teamid", teamid, OracleDbType.Varchar2, 100)

            dt = db.GetRows(strSQL, dataparam)
            ' A missing table and an empty result both just leave the grid empty.
            If dt Is Nothing OrElse dt.Rows.Count = 0 Then
                dgvExamineInTeam.Rows.Clear()
            Else
                With dt
                    dgvExamineInTeam.Rows.Clear()
                    For i As Integer = 0 To .Rows.Count - 1
                        ' The displayed name comes from objClass rather than from the joined name
                        ' columns, so both culture branches show a name built the same way.
                        .Rows(i).Item("fnamethai") = objClass.GetUserNameByMemberid(.Rows(i).Item("memberid").ToString)
                        dgvExamineInTeam.Rows.Add((i + 1).ToString, .Rows(i).Item("fnamethai").ToString, .Rows(i).Item("memberid").ToString, Nothing)
                        ' The value is a position name, which the combo column can only show if
                        ' Load_Position has already added it to its items.
                        dgvExamineInTeam.Rows(i).Cells("ColPosition").Value = .Rows(i).Item("positionnamethai").ToString
                    Next
                End With
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 3, 1) + vbNewLine + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
    ''' <summary>
    ''' Uses the caller's command, so the lookup runs on the caller's connection and transaction.
    ''' Parameters are cleared before and after so the caller must set its own again. Returns ""
    ''' when no position has that name. After showing the message it rethrows, so the caller's Catch
    ''' rolls the whole save back.
    ''' </summary>
    Private Function Get_PositionID(ByVal posname As String, ByRef Comm As OracleCommand) As String
        Try
            Dim db As New DbExecute
            Dim posid As String = ""
            If LocalSettings.Default.SysCulture.ToString = "en" Then


                ' In English culture the English name is matched, or the Thai name when the English name is null.
                strSQL = "select positionid from lib_acqposition where nvl(positionnameeng,positionnamethai) = :posname"
            Else

                strSQL = "select positionid from lib_acqposition where positionnamethai = :posname"
            End If

            Comm.CommandText = strSQL
            Comm.Parameters.Clear()
            Comm.Parameters.Add("posname", OracleDbType.Varchar2).Value = posname
            ' Only the first returned row is read; if two positions share a name, whichever the
            ' database returns first wins.
            Dim dr As OracleDataReader = Comm.ExecuteReader()
            If dr.HasRows Then
                dr.Read()
                posid = dr.Item("positionid").ToString
            End If
            dr.Close()
            Comm.Parameters.Clear()
            Return posid
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 4, 1) + vbNewLine + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Throw
        End Try
    End Function
    ''' <summary>
    ''' Deletes one stored membership at once, outside any save transaction. Returns False when
    ''' teamid or officerid is empty, the connection fails to open, or Oracle rejects the delete.
    ''' Other exceptions show a message and leave the default False.
    ''' </summary>
    Private Function Del_Examine(ByVal officerid As String) As Boolean
        Try
            Dim db As New DbExecute
            Dim dt As New DataTable
            Dim dataparam(1) As SQLParam


            strSQL = "select * from lib_acqinteam where excteamid= :teamid and officerid= :officerid"
            dataparam(0) = New SQLParam(":teamid", teamid, OracleDbType.Varchar2, 100)
            dataparam(1) = New SQLParam(":officerid", officerid, OracleDbType.Varchar2, 100)
            dt = db.GetRows(strSQL, dataparam)

            ' Only Nothing is tested, not the row count, so a member not stored for this team
            ' still reaches the delete, which removes zero rows and returns True.
            If dt Is Nothing OrElse String.IsNullOrEmpty(teamid) OrElse String.IsNullOrEmpty(officerid) Then
                Return False
            Else

                strSQL = "delete from lib_acqinteam where excteamid= :teamid and officerid= :officerid"
                If Not db.OpenConn Then Return False
                Try
                    Dim Comm As OracleCommand = db.Conn.CreateCommand
                    Comm.CommandText = strSQL
                    Comm.Parameters.Add("teamid", OracleDbType.Varchar2).Value = teamid
                    Comm.Parameters.Add("officerid", OracleDbType.Varchar2).Value = officerid
                    Comm.ExecuteNonQuery()
                    Return True
                Catch exDel As OracleException
                    Return False
                Finally
                    ' Runs after the Return above as well, so the connection is closed on success
                    ' and on an Oracle error.
                    db.CloseConn()
                End Try

            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 5, 1) + vbNewLine + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Function
    ''' <summary>
    ''' Creates the team and its members in one transaction and returns True on commit. Any
    ''' exception rolls everything back and returns False, and a connection that fails to open also
    ''' yields False.
    ''' </summary>
    Private Function Insert_Examine() As Boolean
        Dim dbExec2 As New DbExecute
        If dbExec2.OpenConn Then
            Dim trans As OracleTransaction
            Dim Comm As OracleCommand = dbExec2.Conn.CreateCommand
            'add transaction
            trans = dbExec2.Conn.BeginTransaction()
            Comm.Transaction = trans
            Try
                Dim useflag As String = ""
                Dim defaultflag As String = ""
                Dim newid As String = ""

                ' Both flags become "0" or "1" and are concatenated into the SQL text rather than
                ' bound as parameters.
                If rbnUse.Checked = True Then useflag = "1"
                If rbnNoUse.Checked = True Then useflag = "0"

                If ckbDefault.Checked = True Then
                    defaultflag = "1"
                Else
                    defaultflag = "0"
                End If

                ' Clearing every existing default before the insert keeps at most one team marked
                ' as default.
                If defaultflag = "1" Then
                    strSQL = "update lib_acqexaminteam set DEFAULTFLAG=0 where DEFAULTFLAG=1"
                    Comm.CommandText = strSQL
                    Comm.Parameters.Clear()
                    Comm.ExecuteNonQuery()
                End If

                'เพิ่มข้อมูล
                strSQL = "insert into lib_acqexaminteam(EXCTEAMDESC,DEFAULTFLAG,USEFLAG) values("
                strSQL &= ":excteamdesc"
                strSQL &= "," & defaultflag & ""
                strSQL &= "," & useflag & ")"
                ' RETURNING INTO hands back the key the database assigned to the new header row
                ' through the output parameter :newid.
                strSQL &= " returning EXCTEAMID into :newid"
                Comm.CommandText = strSQL
                Comm.Parameters.Clear()
                Comm.Parameters.Add("excteamdesc", OracleDbType.Varchar2).Value = txtTeam.Text
                Comm.Parameters.Add("newid", OracleDbType.Decimal).Direction = ParameterDirection.Output
                Comm.ExecuteNonQuery()
                ' The new key is read back as text and bound as Varchar2 for each member row
                ' below.
                newid = Comm.Parameters("newid").Value.ToString
                Comm.Parameters.Clear()

                'เพิ่มคณะกรรมการ
                For Each row As DataGridViewRow In dgvExamineInTeam.Rows
                    ' Called before building the insert because it replaces Comm's text and
                    ' parameters. btnSave_Click has already refused any row whose position cell is
                    ' empty.
                    Dim posid As String = Get_PositionID(row.Cells("ColPosition").Value.ToString, Comm)
                    strSQL = "insert into lib_acqinteam(EXCTEAMID,OFFICERID,POSITION) values("
                    strSQL &= ":excteamid"
                    strSQL &= ",:officerid"
                    strSQL &= ",:position"
                    strSQL &= ")"
                    Comm.CommandText = strSQL
                    Comm.Parameters.Clear()
                    Comm.Parameters.Add("excteamid", OracleDbType.Varchar2).Value = newid
                    Comm.Parameters.Add("officerid", OracleDbType.Varchar2).Value = row.Cells("Colmemberid").Value.ToString
                    Comm.Parameters.Add("position", OracleDbType.Varchar2).Value = posid
                    Comm.ExecuteNonQuery()
                    Comm.Parameters.Clear()
                Next


                ' Commit happens only after every member row is inserted, so a failure on any row,
                ' including a rethrow from Get_PositionID, also undoes the header insert.
                trans.Commit()

                dbExec2.CloseConn()

                Return True
            Catch ex As Exception
                trans.Rollback()
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 6, 1) + vbNewLine + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            Finally
                dbExec2.CloseConn()
            End Try

        End If
    End Function
    ''' <summary>
    ''' Rewrites team teamid in one transaction: the same default handling, a header update, then
    ''' the membership is replaced by deleting all rows and reinserting the grid's rows.
    ''' </summary>
    Private Function Update_Examine() As Boolean
        Dim dbExec2 As New DbExecute
        If dbExec2.OpenConn Then
            Dim trans As OracleTransaction
            Dim Comm As OracleCommand = dbExec2.Conn.CreateCommand
            'add transaction
            trans = dbExec2.Conn.BeginTransaction()
            Comm.Transaction = trans

            Try
                Dim useflag As String = ""
                Dim defaultflag As String = ""

                If rbnUse.Checked = True Then useflag = "1"
                If rbnNoUse.Checked = True Then useflag = "0"

                If ckbDefault.Checked = True Then
                    defaultflag = "1"
                Else
                    defaultflag = "0"
                End If
                If defaultflag = "1" Then
                    ' Existing defaults are read through a separate adapter on the same connection
                    ' and cleared one id at a time. If this team is among them, the header update
                    ' below sets its flag back to 1.
                    strSQL = "select excteamid from lib_acqexaminteam where defaultflag=1"
                    Dim dt_user As New DataTable
                    Dim da_user As New OracleDataAdapter(strSQL, dbExec2.Conn)
                    da_user.Fill(dt_user)
                    If dt_user.Rows.Count > 0 Then
                        For i As Integer = 0 To dt_user.Rows.Count - 1
                            strSQL = "update lib_acqexaminteam set DEFAULTFLAG=0"
                            strSQL &= " where EXCTEAMID= :excteamid"

                            Comm.CommandText = strSQL
                            Comm.Parameters.Clear()
                            Comm.Parameters.Add("excteamid", OracleDbType.Varchar2).Value = dt_user.Rows(i).Item("EXCTEAMID").ToString()
                            Comm.ExecuteNonQuery()
                            Comm.Parameters.Clear()
                        Next
                    End If

                End If

                ' The description and team id are bound; the two flags are concatenated as text.
                strSQL = "update lib_acqexaminteam set "
                strSQL &= " excteamdesc= :excteamdesc"
                strSQL &= ",defaultflag=" & defaultflag
                strSQL &= ",useflag=" & useflag & ""
                strSQL &= " where excteamid= :excteamid"


                Comm.CommandText = strSQL
                Comm.Parameters.Clear()
                Comm.Parameters.Add("excteamdesc", OracleDbType.Varchar2).Value = txtTeam.Text
                Comm.Parameters.Add("excteamid", OracleDbType.Varchar2).Value = teamid
                Comm.ExecuteNonQuery()
                Comm.Parameters.Clear()


                ' Deleting every membership and reinserting from the grid drops members removed
                ' from the grid and re-resolves each position from its displayed name.
                strSQL = "delete from lib_acqinteam where excteamid= :excteamid"
                Comm.CommandText = strSQL
                Comm.Parameters.Add("excteamid", OracleDbType.Varchar2).Value = teamid
                Comm.ExecuteNonQuery()
                Comm.Parameters.Clear()

                'เพิ่มคณะกรรมการ
                For Each row As DataGridViewRow In dgvExamineInTeam.Rows
                    Dim posid As String = Get_PositionID(row.Cells("ColPosition").Value.ToString, Comm)
                    strSQL = "insert into lib_acqinteam(EXCTEAMID,OFFICERID,POSITION) values("
                    strSQL &= ":excteamid"
                    strSQL &= ",:officerid"
                    strSQL &= ",:position"
                    strSQL &= ")"
                    Comm.CommandText = strSQL
                    Comm.Parameters.Clear()
                    Comm.Parameters.Add("excteamid", OracleDbType.Varchar2).Value = teamid
                    Comm.Parameters.Add("officerid", OracleDbType.Varchar2).Value = row.Cells("Colmemberid").Value.ToString
                    Comm.Parameters.Add("position", OracleDbType.Varchar2).Value = posid
                    Comm.ExecuteNonQuery()
                    Comm.Parameters.Clear()
                Next
                ' Commits the header update, the delete and all inserts together; any earlier
                ' exception reaches the Catch and rolls all of them back.
                trans.Commit()

                dbExec2.CloseConn()
                Return True
            Catch ex As Exception
                trans.Rollback()
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 7, 1) + vbNewLine + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            Finally
                dbExec2.CloseConn()
            End Try

        End If
    End Function

    ''' <summary>
    ''' Column 4 is the delete column. The member in OfficerID is deleted from the database, and on
    ''' success the grid is reloaded from stored data. When Del_Examine returns False, for example
    ''' because teamid is empty, only the clicked grid row is removed.
    ''' </summary>
    Private Sub dgvExamineInTeam_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvExamineInTeam.CellContentClick
        If e.ColumnIndex = 4 Then 'Deleted Column 

            If MessageBox.Show(getMessage("ต้องการลบ รายการนี้หรือไม่"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                If Del_Examine(OfficerID) Then
                    Load_ExaminInTeam()
                Else
                    dgvExamineInTeam.Rows.RemoveAt(e.RowIndex)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Loads Patron.exe from the Patron folder beside the application by reflection. It creates its
    ''' FrmPTSearch type only if that type implements ItfPatronSearch, and shows its form as search
    ''' type 2. A confirmed choice is read from sMemberID.
    ''' </summary>
    Private Sub btnAddPatron_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddPatron.Click
        If System.IO.File.Exists(My.Application.Info.DirectoryPath & "\Patron\Patron.exe") Then
            Dim assem As Assembly = Assembly.LoadFrom(My.Application.Info.DirectoryPath & "\Patron\Patron.exe")
            Dim t As Type = assem.GetType(assem.GetName.Name & ".FrmPTSearch")
            Dim isITF As Boolean = GetType(BelsaVik.ItfPatronSearch).IsAssignableFrom(t)
            If isITF Then
                Dim o As ItfPatronSearch = Activator.CreateInstance(t)
                Dim frm As Form = o.getForm
                o.sSearchType = 2
                UserID = ""

                If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                    UserID = o.sMemberID
                    Load_Position()

                End If
            End If
        Else
            MessageBox.Show(getMessage("ไม่พบ Project Patron"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
        ' Refills the position list after every search; in add mode this is what first fills it.
        Load_Position()
        ' UserID is a field and is cleared before each search, so a cancelled search adds no
        ' member.
        If UserID = "" Then Exit Sub
        ' A member already in the grid is refused, so each member appears at most once per team.
        If is_Repeat(UserID) Then
            MessageBox.Show(getMessage("คณะกรรมการตรวจรับซ้ำ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Else

            ' The new row is numbered one past the current count and its position is left empty;
            ' save refuses until a position is chosen.
            dgvExamineInTeam.Rows.Add((dgvExamineInTeam.Rows.Count + 1).ToString, objClass.GetUserNameByMemberid(UserID), UserID.ToString, Nothing)


        End If

    End Sub
    ''' <summary>
    ''' Returns True at the first row whose member id equals officerid, otherwise False. An
    ''' exception leaves the value False, because True is only set immediately before returning.
    ''' </summary>
    Private Function is_Repeat(ByVal officerid As String) As Boolean
        Try
            is_Repeat = False
            For Each row As DataGridViewRow In dgvExamineInTeam.Rows
                If row.Cells("Colmemberid").Value.ToString = officerid Then
                    is_Repeat = True
                    Return is_Repeat
                Else
                    is_Repeat = False

                End If
            Next
            Return is_Repeat
        Catch ex As Exception

        End Try
    End Function
    ''' <summary>
    ''' An exception, such as when there is no current row, is ignored and keeps the previous
    ''' OfficerID.
    ''' </summary>
    Private Sub dgvExamineInTeam_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvExamineInTeam.SelectionChanged
        Try
            OfficerID = dgvExamineInTeam.CurrentRow.Cells("Colmemberid").Value.ToString

        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' Retry is also the result of a failed save, so the caller sees the same value for a cancel as
    ''' for a failed save.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Retry
        Me.Close()
    End Sub

    ''' <summary>
    ''' Checks run in order: the team name, at least one member, then a position on every row. Only
    ''' then does it insert (mode 1) or update (mode 3). A failed save has already shown its error
    ''' inside the method and closes with Retry.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSave.Click
        If txtTeam.Text = "" Then
            MessageBox.Show(getMessage("กรุณาระบุชื่อทีมตรวจรับทรัพยากร"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            txtTeam.Select()
            Exit Sub
        End If
        If dgvExamineInTeam.Rows.Count = 0 Then
            MessageBox.Show(getMessage("กรุณาระบุคณะกรรมการตรวจรับทรัพยากร"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            btnAddPatron.Select()
            Exit Sub
        End If
        For Each row As DataGridViewRow In dgvExamineInTeam.Rows
            If row.Cells("ColPosition").Value Is Nothing Then
                ' The row number comes from the ColNo cell; for the second row the message names
                ' "2".
                MessageBox.Show(getMessage("รายการที่ {0} กรุณาระบุตำแหน่งกรรมการตรวจรับทรัพยากร", row.Cells("ColNo").Value.ToString), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        Next


        If mode = 1 Then

            'เพิ่มข้อมูล
            If Insert_Examine() Then
                MessageBox.Show(getMessage("บันทึกข้อมูลเรียบร้อย"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Me.DialogResult = Windows.Forms.DialogResult.OK
                Me.Close()
            Else
                Me.DialogResult = Windows.Forms.DialogResult.Retry
                Me.Close()
            End If
        ElseIf mode = 3 Then

            If Update_Examine() Then
                MessageBox.Show(getMessage("บันทึกข้อมูลเรียบร้อย"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Me.DialogResult = Windows.Forms.DialogResult.OK
                Me.Close()
            Else
                Me.DialogResult = Windows.Forms.DialogResult.Retry
                Me.Close()
            End If

        End If

    End Sub


End Class
