' Manages four settings areas of the acquisition form: request priorities, inspection-committee
' positions, inspection teams with their members, and document templates. Each grid is filled by a
' Load_ routine that runs SQL through DbExecute and then either binds the DataTable or copies its
' rows into the grid with a running number. Add, edit and delete go through small dialog forms
' built with an ID and a mode number (1 to add, 3 to edit, 4 to delete, as used here), and the
' matching Load_ routine runs again after success. Tab changes load their lists on demand. Every
' query is built in the shared form field strSQL, which each routine overwrites.
Imports BelsaVik.Database
Imports BelsaVik.Library
Imports BelsaVik
Imports System.Text.RegularExpressions

Partial Public Class FrmPOAcqMain
    Inherits BelsaVik._inheritForm
    Implements BelsaVik.ItfAcqDocumentTemplate

#Region "ช่องใส่ค่าลำดับความต้องการ"
    ''' <summary>
    ''' Moves the selected priority one place down by swapping its PRIOID with the next row's
    ''' through SwapPriority. The selection then moves to the next index so the moved item stays
    ''' highlighted.
    ''' </summary>
    Private Sub btnDownPriority_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDownPriority.Click
        Dim rowID As Integer
        ' The next row exists only when the current index plus one is still below Rows.Count. For
        ' example, at index 2 of 4 rows, it swaps with index 3.
        If dgvPriority.CurrentRow.Index + 1 < dgvPriority.Rows.Count Then
            Dim id1 As Integer = dgvPriority.Item("PRIOID", dgvPriority.CurrentRow.Index).Value
            Dim id2 As Integer = dgvPriority.Item("PRIOID", dgvPriority.CurrentRow.Index + 1).Value
            rowID = dgvPriority.CurrentRow.Index + 1
            SwapPriority(id1, id2)
        Else
            MessageBox.Show(getMessage("ไม่สามารถบันทึกข้อมูลได้"), "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
        dgvPriority.Rows(rowID).Selected = True
        dgvPriority.CurrentCell = dgvPriority.Rows(rowID).Cells(0)
    End Sub

    ''' <summary>
    ''' Column 2 acts as the edit link and column 3 as the delete link. Clicks on any other column
    ''' do nothing.
    ''' </summary>
    Private Sub dgvPriority_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvPriority.CellContentClick
        If e.ColumnIndex = 2 Then
            ' Mode 3 opens the priority dialog on an existing PRIOID. The list is reloaded only
            ' when the dialog returns OK, so a cancel leaves the grid as it was.
            Dim frm As New FrmPOACQPriority(dgvPriority.Item("PRIOID", e.RowIndex).Value.ToString, 3)
            frm.Text = getMessage("แก้ไขระดับความต้องการ")
            If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                Load_Priority()
            End If

        ElseIf e.ColumnIndex = 3 Then
            ' The delete is confirmed first, and the prompt shows the priority name.
            If MessageBox.Show(getMessage("ต้องการลบระดับความต้องการ : {0} หรือไม่ ", dgvPriority.CurrentRow.Cells("PRIONAME").Value.ToString), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                DelPriorityItem(dgvPriority.Item("PRIOID", e.RowIndex).Value.ToString)
            End If
        End If
    End Sub

    ''' <summary>
    ''' The mode-4 form is created but never shown. Building it performs the delete, and delResponse
    ''' reports the outcome: 1 reloads the list, 0 means the item is in use, and any other value is
    ''' ignored silently.
    ''' </summary>
    Private Sub DelPriorityItem(ByVal prioid As String)
        Dim frm As New FrmPOACQPriority(prioid, 4)
        If frm.delResponse = 1 Then
            Load_Priority()
        ElseIf frm.delResponse = 0 Then
            MessageBox.Show(getMessage("ไม่สามารถลบข้อมูลได้ เนื่องจากมีการใช้งานอยู่"), "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub
#End Region


#Region "ชื่อตำแหน่งกรรมการตรวจรับพัสดุ"
    ''' <summary>
    ''' Binds all committee positions, sorted by Thai name, straight to dgvAcqPosition. A query
    ''' failure shows an error code prefix followed by the DbExecute error text. Exceptions are
    ''' swallowed, so the grid keeps its previous contents.
    ''' </summary>
    Private Sub Load_position()
        Try
            strSQL = "select positionid,positionnamethai,positionnameeng "
            strSQL += " from lib_acqposition "
            strSQL += " order by positionnamethai "
            Dim objDB As New DbExecute
            Dim dt As DataTable = objDB.GetRows(strSQL)
            ' GetRows returns Nothing on failure. The message appears only when GetError also has
            ' text.
            If dt Is Nothing Then
                If objDB.GetError <> "" Then
                    Me.DialogResult = Windows.Forms.DialogResult.Retry
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3} ", "01", 5, 5, "1") & objDB.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            Else
                dgvAcqPosition.DataSource = dt
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub tsbAddPosition_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbAddPosition.Click
        ' An empty ID with mode 1 opens the position dialog for a new entry.
        Dim frm As New FrmPOACQPOSITION("", 1)
        frm.Text = getMessage("เพิ่มตำแหน่งกรรมการตรวจรับ")
        If frm.ShowDialog = DialogResult.OK Then
            Load_position()
        End If
    End Sub

    ''' <summary>
    ''' Uses the same column layout as the priority grid: column 2 edits and column 3 deletes. Both
    ''' take POSITIONID from the clicked row.
    ''' </summary>
    Private Sub dgvAcqPosition_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvAcqPosition.CellContentClick
        If e.ColumnIndex = 2 Then
            Dim frm As New FrmPOACQPOSITION(dgvAcqPosition.Item("POSITIONID", e.RowIndex).Value.ToString, 3)
            frm.Text = getMessage("แก้ไขชื่อตำแหน่งกรรมการตรวจรับ")
            If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                Load_position()
            End If

        ElseIf e.ColumnIndex = 3 Then
            If MessageBox.Show(getMessage("ต้องการลบตำแหน่งกรรมการตรวจรับ {0} หรือไม่", dgvAcqPosition.CurrentRow.Cells("POSITIONNAMETHAI").Value.ToString), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                DelPositionItem(dgvAcqPosition.Item("POSITIONID", e.RowIndex).Value.ToString)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Follows the same unshown-dialog pattern as DelPriorityItem. Only delResponse 1 or 0 leads to
    ''' a visible result.
    ''' </summary>
    Private Sub DelPositionItem(ByVal positionid As String)
        Dim frm As New FrmPOACQPOSITION(positionid, 4)
        If frm.delResponse = 1 Then
            Load_position()
        ElseIf frm.delResponse = 0 Then
            MessageBox.Show(getMessage("ไม่สามารถลบข้อมูลได้ เนื่องจากมีการใช้งานอยู่"), "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

#End Region

#Region "กลุ่มตรวจรับพัสดุ"
    ''' <summary>
    ''' Rebuilds the team grid row by row instead of binding it, because two display columns are
    ''' computed first. Sorting by defaultflag descending puts any team flagged 1 at the top.
    ''' </summary>
    Private Sub Load_ExamineTeam()
        Try
            Dim objDB As New DbExecute
            Dim dt As New DataTable
            strSQL = "select * from lib_acqexaminteam order by defaultflag desc"
            dt = (objDB.GetRows(strSQL))
            ' The grid is cleared before the result is read, so an empty result leaves it empty.
            dgvExaimeTeam.Rows.Clear()
            If dt Is Nothing Then
                If objDB.GetError <> "" Then
                    MessageBox.Show(objDB.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
                Exit Sub
            End If
            If dt.Rows.Count > 0 Then
                ' Both columns start as DBNull. A flag other than "0" or "1" leaves its cell
                ' empty, because DBNull.ToString gives "".
                dt.Columns.Add("default", GetType(String))
                dt.Columns.Add("status", GetType(String))
                With dt
                    Dim n As Integer = .Rows.Count - 1
                    For i As Integer = 0 To n
                        If .Rows(i)("useflag").ToString = "0" Then
                            .Rows(i)("status") = getMessage("ไม่ใช้งาน")
                        End If
                        If .Rows(i)("useflag").ToString = "1" Then
                            .Rows(i)("status") = getMessage("ใช้งาน")
                        End If

                        If .Rows(i)("DEFAULTFLAG").ToString = "0" Then
                            .Rows(i)("default") = ""
                        End If
                        If .Rows(i)("DEFAULTFLAG").ToString = "1" Then
                            .Rows(i)("default") = "Default"
                        End If
                        ' Cells in order: the checkbox text "False", the running number (i + 1),
                        ' the description, the hidden EXCTEAMID that later handlers read from
                        ' ColEXCTEAMID1, the default label and the status label.
                        Me.dgvExaimeTeam.Rows.Add(CStr(False), (i + 1).ToString, .Rows(i)("EXCTEAMDESC").ToString, .Rows(i)("EXCTEAMID").ToString, .Rows(i)("default").ToString, .Rows(i)("status").ToString)
                    Next
                End With
            End If
        Catch ex As Exception

        End Try

    End Sub


    ''' <summary>
    ''' Lists the members of one team, joined through lib_acqinteam to their prefix, position and
    ''' team rows, ordered by position ID.
    ''' </summary>
    Private Sub Load_ExamineInTeam(ByVal teamid As String)

        Dim dt As New DataTable
        ' Under the "en" culture, the English columns are aliased to the Thai column names, so the
        ' loop below reads the same names in both languages.
        If LocalSettings.Default.SysCulture.ToString = "en" Then
            strSQL = "select  a.memberid,a.fnameeng as fnamethai,a.lnameeng as lnamethai,b.prefixnameeng as prefixnamethai"
            strSQL += " ,p.positionnameeng as positionnamethai,e.excteamdesc,p.positionid"
        Else
            strSQL = "select  a.memberid,a.fnamethai,a.lnamethai,b.prefixnamethai"
            strSQL += " ,p.positionnamethai,e.excteamdesc,p.positionid"
        End If
        Dim objDB As New DbExecute
        strSQL += " from lib_ptmember a,lib_prefix b,lib_acqinteam i"
        strSQL += " ,lib_acqposition p,lib_acqexaminteam e"
        strSQL += " where(a.prefixid = b.prefixid)"
        strSQL += " and i.officerid=a.memberid"
        strSQL += " and i.position=p.positionid"
        strSQL += " and i.excteamid=e.excteamid"
        strSQL += " and i.excteamid= :teamid"
        strSQL += " order by p.positionid"

        ' The team ID is bound as a parameter rather than concatenated into the SQL.
        Dim Param() As SQLParam = {New SQLParam(":teamid", teamid, , 100)}
        dt = objDB.GetRows(strSQL, Param)

        ' The grid is cleared first, so an empty team shows no members.
        dgvExamineInTeam.Rows.Clear()
        If dt.Rows.Count > 0 Then
            With dt
                Dim n As Integer = .Rows.Count - 1
                For i As Integer = 0 To n
                    ' The displayed name comes from objClass.GetUserNameByMemberid and replaces
                    ' the fnamethai value from the query. The queried name and prefix columns are
                    ' therefore not shown.
                    .Rows(i)("fnamethai") = objClass.GetUserNameByMemberid(.Rows(i)("memberid").ToString)
                    Me.dgvExamineInTeam.Rows.Add((i + 1).ToString, _
                                                    .Rows(i)("fnamethai").ToString, _
                                                    .Rows(i)("positionnamethai").ToString)
                Next
            End With
        End If
    End Sub

    ''' <summary>
    ''' Each sub-tab reloads its list when selected: index 0 loads positions and index 1 loads
    ''' teams.
    ''' </summary>
    Private Sub tabSubExamine_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tabSubExamine.SelectedIndexChanged
        Select Case tabSubExamine.SelectedIndex
            Case 0
                Load_position()

            Case 1
                Load_ExamineTeam()

        End Select
    End Sub

    ''' <summary>
    ''' Keeps the member grid in step with the selected team. Exceptions are swallowed, which covers
    ''' moments when CurrentRow is Nothing, such as while the team grid is being cleared.
    ''' </summary>
    Private Sub dgvExaimeTeam_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvExaimeTeam.SelectionChanged
        Try
            Load_ExamineInTeam(dgvExaimeTeam.CurrentRow.Cells("ColEXCTEAMID1").Value.ToString)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Deletes a team and its member links in one transaction, so either both deletes persist or
    ''' neither does. The single :teamid parameter is reused by both statements. If OpenConn fails,
    ''' no branch returns, so the function yields the Boolean default of False.
    ''' </summary>
    Private Function Del_ExaminTeam(ByVal teamid As String) As Boolean

        Dim Db As New DbExecute
        Dim Conn As Oracle.ManagedDataAccess.Client.OracleConnection = Nothing
        Dim comd As Oracle.ManagedDataAccess.Client.OracleCommand
        Dim tran As Oracle.ManagedDataAccess.Client.OracleTransaction
        Dim dr As Oracle.ManagedDataAccess.Client.OracleDataReader
        If Db.OpenConn(Conn) Then
            comd = Db.Conn.CreateCommand
            tran = Db.Conn.BeginTransaction()
            comd.Transaction = tran
            Try
                comd.Parameters.Add(New Oracle.ManagedDataAccess.Client.OracleParameter("teamid", teamid))
                strSQL = "delete from lib_acqexaminteam where excteamid=:teamid"
                comd.CommandText = strSQL
                comd.ExecuteNonQuery()
                strSQL = "delete from lib_acqinteam where excteamid=:teamid"
                comd.CommandText = strSQL
                comd.ExecuteNonQuery()

                ' The commit happens only after both deletes succeed.
                tran.Commit()

                Call Db.CloseConn(Nothing)
                Return True
            Catch ex As Exception
                ' Any failure in either delete rolls back both. The user sees the "in use" message
                ' and the function returns False, which makes the caller skip its reload.
                tran.Rollback()
                MessageBox.Show(getMessage("ไม่สามารถลบข้อมูลได้ เนื่องจากมีการใช้งานอยู่"), "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            Finally
                Db.CloseConn(Nothing)
            End Try
        End If
    End Function

    ''' <summary>
    ''' In the team grid, column 6 opens the team dialog in edit mode and column 7 deletes after a
    ''' confirmation.
    ''' </summary>
    Private Sub dgvExaimeTeam_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvExaimeTeam.CellContentClick
        If e.ColumnIndex = 6 Then
            Dim frm As New FrmPOAcqAddExamin(dgvExaimeTeam.Item("ColEXCTEAMID1", e.RowIndex).Value.ToString, 3)
            frm.Text = getMessage("แก้ไขกลุ่มตรวจรับทรัพยากร")
            If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                Load_ExamineTeam()
            End If

        ElseIf e.ColumnIndex = 7 Then
            If MessageBox.Show(getMessage("ต้องการลบ รายการนี้หรือไม่"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                ' The grid is reloaded only when Del_ExaminTeam reports success.
                If Del_ExaminTeam(dgvExaimeTeam.Item("ColEXCTEAMID1", e.RowIndex).Value.ToString) Then
                    Load_ExamineTeam()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens the team dialog with an empty ID and mode 1, then reloads the teams on OK.
    ''' </summary>
    Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click
        Dim frm As New FrmPOAcqAddExamin("", 1)
        If frm.ShowDialog = DialogResult.OK Then
            Load_ExamineTeam()
        End If
    End Sub
#End Region
#Region "เอกสารใบสั่งซื้อ"
    ''' <summary>
    ''' Sub-tab 0 fills the location combo and resets the language and type combos to index 0.
    ''' Setting SelectedIndex in code does not raise SelectionChangeCommitted, so Load_Document is
    ''' called explicitly. Tabs 1 and 2 hand off to their own loaders.
    ''' </summary>
    Private Sub tabSubDoc_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tabSubDoc.SelectedIndexChanged
        Select Case tabSubDoc.SelectedIndex
            Case 0
                Load_doclocation()
                cmbDocLang.SelectedIndex = 0
                cmbDocType.SelectedIndex = 0
                Call Load_Document()
            Case 1
                Call Load_Setting()
                Call getControl()

            Case 2
                Call loadSourceDORLAVEX()
        End Select
    End Sub
    ''' <summary>
    ''' Fills the location combo with the active locations other than ID 0, plus one extra row with
    ''' ID 9999. Load_Document treats 9999 as "no location filter".
    ''' </summary>
    Private Sub Load_doclocation()

        Try
            Dim objDB As New DbExecute
            Dim dt As New DataTable
            strSQL = "select l.locationid,l.locationinitial"
            strSQL += " from lib_location l"
            strSQL += " where l.locationid<>0 and l.LOCATIONSTATUS=1"
            dt = objDB.GetRows(strSQL)
            Dim drNew As DataRow
            ' If the query returns no rows, the combo is left unbound, and the 9999 entry is not
            ' added.
            If dt.Rows.Count > 0 Then
                drNew = dt.NewRow
                drNew("LOCATIONID") = "9999"
                drNew("LOCATIONINITIAL") = getMessage("[ทั้งหมด]")
                dt.Rows.Add(drNew)
                Me.cmbDocLocation.DataSource = dt
                Me.cmbDocLocation.DisplayMember = dt.Columns("LOCATIONINITIAL").ToString
                Me.cmbDocLocation.ValueMember = dt.Columns("LOCATIONID").ToString
                ' The configured location is converted with CDec, so it is compared as a Decimal
                ' against the numeric ID column when the default item is selected.
                Me.cmbDocLocation.SelectedValue = CDec(LibConfig.LocationID)

            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Only user-committed changes to the type, language or location combos reload the list.
    ''' </summary>
    Private Sub cmbDocType_SelectionChangeCommitted(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbDocType.SelectionChangeCommitted
        Load_Document()
    End Sub

    Private Sub cmbDocLang_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbDocLang.SelectionChangeCommitted, cmbDocLocation.SelectionChangeCommitted
        Load_Document()
    End Sub

    ''' <summary>
    ''' Builds the template query from three combos: location (9999 means all), language (index 0 =
    ''' tha, 1 = en, 2 = any) and type (index 0 = doctype 1, 1 = doctype 2). Saving is disabled
    ''' first, so only a fresh edit click can enable it.
    ''' </summary>
    Private Sub Load_Document()
        Me.tsbSave.Enabled = False
        Try
            strSQL = " select doctype, docname ,docid from lib_acqdocumenttemplate "
            Dim Param() As SQLParam = New SQLParam() {}
            ' With every location selected, no WHERE clause exists yet. The first condition
            ' therefore has to open one: the language if it is chosen, otherwise the type. For
            ' example, all locations with language index 1 and type index 0 give " where
            ' language='en' and doctype=1 order by docid".
            If cmbDocLocation.SelectedValue.ToString = "9999" Then
                Select Case cmbDocLang.SelectedIndex
                    Case 0
                        strSQL += " where language='tha'"
                    Case 1
                        strSQL += " where language='en'"

                End Select
                If cmbDocLang.SelectedIndex = 2 Then
                    ' ประเภทเอกสาร
                    Select Case cmbDocType.SelectedIndex
                        Case 0
                            strSQL += " where doctype=1"
                        Case 1
                            strSQL += " where doctype=2"
                    End Select
                Else
                    Select Case cmbDocType.SelectedIndex
                        Case 0
                            strSQL += " and doctype=1"
                        Case 1
                            strSQL += " and doctype=2"
                    End Select
                End If
            Else
                ' For a specific location, the location parameter always opens the WHERE clause,
                ' and the language and type conditions are appended with "and". For example,
                ' location 5 with language index 2 and type index 1 give " where locationid=
                ' :locationid and doctype=2". Here both type branches append the same text.
                strSQL += " where locationid= :locationid"
                Param = New SQLParam() {New SQLParam(":locationid", cmbDocLocation.SelectedValue.ToString, , 100)}
                Select Case cmbDocLang.SelectedIndex
                    Case 0
                        strSQL += " and language='tha'"
                    Case 1
                        strSQL += " and language='en'"
                End Select
                If cmbDocLang.SelectedIndex = 2 Then
                    ' ประเภทเอกสาร
                    Select Case cmbDocType.SelectedIndex
                        Case 0
                            strSQL += " and doctype=1"
                        Case 1
                            strSQL += " and doctype=2"
                    End Select
                Else
                    Select Case cmbDocType.SelectedIndex
                        Case 0
                            strSQL += " and doctype=1"
                        Case 1
                            strSQL += " and doctype=2"
                    End Select
                End If
            End If

            strSQL += " order by docid"


            Dim objDB As New DbExecute
            Dim dt As DataTable = objDB.GetRows(strSQL, Param)

            If dt Is Nothing Then
                If objDB.GetError <> "" Then
                    Me.DialogResult = Windows.Forms.DialogResult.Retry
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", 5, functionID.fn_Load_Document, "1") & objDB.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            Else
                ' typename is filled only for doctype 1 (document) and 2 (email). Any other
                ' doctype gets an empty type cell.
                dt.Columns.Add("typename", GetType(String))
                If dt.Rows.Count > 0 Then
                    Me.dgvDocList.Rows.Clear()
                    With dt
                        Dim n As Integer = .Rows.Count - 1
                        For i As Integer = 0 To n
                            If .Rows(i)("doctype").ToString = "1" Then
                                .Rows(i)("typename") = getMessage("เอกสาร")
                            End If
                            If .Rows(i)("doctype").ToString = "2" Then
                                .Rows(i)("typename") = getMessage("อีเมล")
                            End If

                            ' The row number is the position in the result. The hidden columns
                            ' carry docid and doctype for the click handlers. The row is filled
                            ' before it is added (Mono's Rows.Add(values) adds it first, and the
                            ' first row's SelectionChanged then read no DOCID).
                            Dim docRow As New DataGridViewRow
                            docRow.CreateCells(Me.dgvDocList, CStr(False), (i + 1).ToString, .Rows(i)("docname").ToString, .Rows(i)("typename").ToString, .Rows(i)("docid").ToString, .Rows(i)("doctype").ToString)
                            Me.dgvDocList.Rows.Add(docRow)
                        Next
                    End With
                Else
                    ' An empty result still clears the grid, so stale templates from an earlier
                    ' filter do not remain.
                    Me.dgvDocList.Rows.Clear()
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' This looks up the template by docid and LibConfig.LocationID, not by the location chosen in
    ''' the combo. If no row matches, the text boxes are cleared.
    ''' </summary>
    Private Sub CurrentDocument(ByVal docid As Integer)

        ' Loads one template into the edit panel. docid is passed as a string parameter.
        strSQL = " select * from lib_acqdocumenttemplate "
        strSQL += " where docid = :docid"
        strSQL += " and locationid= :locationid"
        Dim objDB As New DbExecute
        Dim Param() As SQLParam = {New SQLParam(":docid", docid.ToString),
                                   New SQLParam(":locationid", LibConfig.LocationID)}
        Dim dt As DataTable = objDB.GetRows(strSQL, Param)
        If dt Is Nothing Then
            If objDB.GetError <> "" Then
                Me.DialogResult = Windows.Forms.DialogResult.Retry
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3} ", "01", 5, 8, "1") & objDB.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        Else
            If dt.Rows.Count > 0 Then
                With dt.Rows(0)
                    ' Every tag-like run such as "<br>" or "<p>" becomes a newline. For example,
                    ' "A<br>B" shows as A and B on two lines.
                    txtDocName.Text = Regex.Replace(.Item("docname").ToString, "<[^>]*>", ControlChars.NewLine)
                    txtSubject.Text = Regex.Replace(.Item("SUBJECT").ToString, "<[^>]*>", ControlChars.NewLine)
                    txtPatron.Text = Regex.Replace(.Item("Patron").ToString, "<[^>]*>", ControlChars.NewLine)
                    txtPosition.Text = Regex.Replace(.Item("position").ToString, "<[^>]*>", ControlChars.NewLine)
                    ' The body is converted differently: only "<br>" becomes a newline and "<tab>"
                    ' becomes a tab character, so any other tag stays visible in the text.
                    txtbody.Text = Regex.Replace(Regex.Replace(.Item("BODY").ToString, "<br>", ControlChars.NewLine), "<tab>", ControlChars.Tab)
                    txtfooter.Text = Regex.Replace(.Item("footer").ToString, "<[^>]*>", ControlChars.NewLine)
                    ' Tel and fax are shown as stored, with no tag replacement.
                    txtTel.Text = .Item("tel").ToString
                    txtFax.Text = .Item("fax").ToString
                    lblDescription.Text = Regex.Replace(.Item("description").ToString, "<[^>]*>", ControlChars.NewLine)
                End With
            Else
                txtDocName.Text = ""
                txtSubject.Text = ""
                txtPatron.Text = ""
                txtPosition.Text = ""
                txtbody.Text = ""
                txtfooter.Text = ""
                txtTel.Text = ""
                txtFax.Text = ""
                lblDescription.Text = ""
            End If
        End If
    End Sub

    ''' <summary>
    ''' Only column 6 opens the template for editing: it sets the panel with mode 1, loads the
    ''' fields and enables tsbSave. A click on any other cell disables saving, so a save always
    ''' follows an edit click.
    ''' </summary>
    Private Sub dgvDocList_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvDocList.CellContentClick
        Try
            If e.ColumnIndex = 6 Then
                Call editpanel(pnldata, 1)
                CurrentDocument(dgvDocList.Item("DOCID", e.RowIndex).Value)
                Me.tsbSave.Enabled = True

            Else
                Me.tsbSave.Enabled = False
            End If


        Catch ex As Exception
            ' The last part of the error code ("2" here, "3" for a double-click) tells which
            ' handler failed.
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3} ", "01", 5, 8, "2") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' A double-click loads the same template but calls editpanel with 0 instead of 1, and leaves
    ''' tsbSave unchanged.
    ''' </summary>
    Private Sub dgvDocList_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvDocList.CellDoubleClick
        Try
            Call editpanel(pnldata, 0)
            CurrentDocument(dgvDocList.Item("DOCID", e.RowIndex).Value)

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3} ", "01", 5, 8, "3") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Validates the required fields in order (name, subject, body) and stops at the first empty
    ''' one. Patron, position, footer, tel and fax may be blank.
    ''' </summary>
    Private Sub btnSaveDoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If txtDocName.Text = "" Then
            MessageBox.Show(getMessage("กรุณาระบุชื่อเอกสาร"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        If txtSubject.Text = "" Then
            MessageBox.Show(getMessage("กรุณาระบุชื่อเรื่อง"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If txtbody.Text = "" Then
            MessageBox.Show(getMessage("กรุณาระบุเนื้อความ"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' Update_Document saves against the form-level documentid. On success, saving is disabled
        ' again and the list is reloaded, which also resets tsbSave through Load_Document.
        If Update_Document(documentid) Then
            MessageBox.Show(getMessage("บันทึกข้อมูลเรียบร้อย"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)

            Me.tsbSave.Enabled = False
            Load_Document()
        End If

    End Sub


#End Region
End Class
