' Maintains acquisition lookup settings on a tabbed form: which material types and languages are
' flagged for acquisition, and the ordered list of priority levels, with the remaining tabs handed
' to other loaders. Choosing a tab or sub-tab calls the matching Load_ routine, which queries the
' database and binds the result to a grid. Select and deselect buttons gather the ids ticked in
' column 0 of a grid, flip acqflag for all of them in one update, then reload both grids so the
' rows change sides. Priority order lives in a weight column; moving a row up changes two weights
' in one transaction and reloads. Every query routine overwrites the shared strSQL field before
' using it.
Imports BelsaVik.Database
Imports BelsaVik.Library.CommonLib
Imports BelsaVik.Parameter
Imports BelsaVik.Acquisition
Imports PolicyManagement.AcqDocument
Imports PolicyManagement.Rpt

Partial Public Class FrmPOAcqMain
    Inherits BelsaVik._inheritForm
    Implements BelsaVik.ItfAcqDocumentTemplate

    ''' <summary>
    ''' Shared by every load and update routine here; each one rebuilds the whole text before
    ''' running it, so no value carries over between calls.
    ''' </summary>
    Dim strSQL As String = ""
    Dim objClass As New AcqPolicy

    Private documentid As String = ""
    Dim logo_r As Boolean = False
    Dim logo_l As Boolean = False
    Dim logo_c As Boolean = False
    Dim title_r As Boolean = False
    Dim title_l As Boolean = False
    Dim title_c As Boolean = False
    Dim title_reg As Boolean = False
    Dim title_bold As Boolean = False
    Dim title_italic As Boolean = False
    Dim title_under As Boolean = False
    Dim title_size As Integer = 14
    Dim no_r As Boolean = False
    Dim no_l As Boolean = False
    Dim no_c As Boolean = False
    Dim no_reg As Boolean = False
    Dim no_bold As Boolean = False
    Dim no_italic As Boolean = False
    Dim no_under As Boolean = False
    Dim no_size As Integer = 14
    Dim date_r As Boolean = False
    Dim date_l As Boolean = False
    Dim date_c As Boolean = False
    Dim date_reg As Boolean = False
    Dim date_bold As Boolean = False
    Dim date_italic As Boolean = False
    Dim date_under As Boolean = False
    Dim date_size As Integer = 14

    Public ReadOnly Property getForm(ByVal idocid As Integer) As System.Windows.Forms.Form Implements BelsaVik.ItfAcqDocumentTemplate.getForm
        Get
            ' The getter has a side effect: it stores the requested document id on the form and
            ' then returns this same form instance, not a new one.
            _idocid = idocid
            Return Me
        End Get
    End Property

    Public Sub New()
        InitializeComponent()
        ' Pages are removed, not hidden, so the indices of the pages after them shift down;
        ' TCPOACQMain_SelectedIndexChanged repeats this parameter test to pick the right index
        ' map.
        If Not BelsaVik.Parameters.getParamBool("UseAcqSerial") Then
            TCPOACQMain.TabPages("tbSerial").Dispose()
        End If

        If Not BelsaVik.Parameters.getParamBool("UseEDatabase") Then
            TCPOACQMain.TabPages("tbEDB").Dispose()
        End If

        If BelsaVik.Library.LibConfig.OrgCode.ToLower <> "dorlavex" Then
            ' The organisation code is compared in lower case. Any code other than "dorlavex" drops the
            ' third page of tabSubDoc.
            tabSubDoc.TabPages(2).Dispose()
        End If

        ' Index 0 of the main tab control loads material types, and SelectedIndexChanged does not
        ' fire for the tab that is already selected when the form opens, so the first page is
        ' filled here.
        Call Load_MaterialType()
    End Sub

    ''' <summary>
    ''' Sets the tick box in column 0 of every row to match ChbAllItem. DoEvents after each row
    ''' keeps the window responsive on long grids, and the cursor is reset on both the success path
    ''' and the error path.
    ''' </summary>
    Private Sub datagridview_MouseCaptureChanged(ByVal dgv As DataGridView)

        If dgv.RowCount > 0 Then
            Try

                Me.Cursor = Cursors.WaitCursor
                If ChbAllItem.Checked = True Then
                    For i As Integer = 0 To dgv.RowCount() - 1
                        dgv.Rows(i).Cells(0).Value = True
                        Application.DoEvents()
                    Next i
                Else
                    For i As Integer = 0 To dgv.RowCount() - 1
                        dgv.Rows(i).Cells(0).Value = False
                        Application.DoEvents()
                    Next i
                End If

                Me.Cursor = Cursors.Default
            Catch ex As Exception
                MessageBox.Show("Error while checking all items", "", MessageBoxButtons.OK)
                Me.Cursor = Cursors.Default
            End Try

        End If
    End Sub

    ''' <summary>
    ''' Makes the grid act as single-choice: every tick in column 0 is cleared first, so the current
    ''' row's value is always False when tested below and the clicked row always ends up as the only
    ''' ticked row.
    ''' </summary>
    Private Sub dgv_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgvPriority.Click, dgvAcqPosition.Click, dgvSelectedSugPosition.Click, dgvDocList.Click, dgvCause.Click, dgvESuggest.Click, dgvExaimeTeam.Click
        Dim dgv As DataGridView = DirectCast(sender, DataGridView)
        If dgv.RowCount > 0 Then
            'uncheck all checkbox
            For i As Integer = 0 To dgv.RowCount - 1
                dgv.Rows(i).Cells(0).Value = False
            Next i

            If CBool(dgv.CurrentRow.Cells(0).Value) = True Then
                dgv.CurrentRow.Cells(0).Value = False
            Else
                dgv.CurrentRow.Cells(0).Value = True
            End If
        End If
    End Sub

    Private Sub datagridview_RowPrePaint(sender As Object, e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles dgvUnSelectMattype.RowPrePaint, dgvSelectedMatType.RowPrePaint, dgvUnSelectLang.RowPrePaint, dgvSelectedLang.RowPrePaint, dgvPriority.RowPrePaint, dgvAcqPosition.RowPrePaint, dgvUnselectStatus.RowPrePaint, dgvSelectedStatus.RowPrePaint, dgvSelectedSugPosition.RowPrePaint, dgvDocList.RowPrePaint, dgvESuggest.RowPrePaint
        Dim dgv As DataGridView = DirectCast(sender, DataGridView)
        ' Column 1 holds a 1-based row number, e.g. row index 0 shows 1. Comparing first means the
        ' cell is written only when the number is wrong, such as after a sort or reload, not on
        ' every repaint.
        If CStr(dgv.Rows(e.RowIndex).Cells(1).Value) <> CStr(e.RowIndex + 1) Then dgv.Rows(e.RowIndex).Cells(1).Value = e.RowIndex + 1
    End Sub

    ''' <summary>
    ''' Mode 1 shows the panel and makes its fields editable; mode 0 makes them read-only but leaves
    ''' the panel's visibility alone; any other mode changes nothing. Both modes clear the text.
    ''' Only controls sitting directly inside a TableLayoutPanel on the panel are touched, and the
    ''' control named lblDescription keeps its text and state.
    ''' </summary>
    Public Sub editpanel(ByVal panelID As Panel, ByVal mode As Integer)
        If mode = 1 Then
            panelID.Visible = True
            For Each ctl As Control In panelID.Controls
                If TypeOf ctl Is TableLayoutPanel Then
                    For Each Item As Control In ctl.Controls
                        If TypeOf Item Is TextBox Then
                            If Item.Name <> "lblDescription" Then
                                Item.Text = ""
                                Item.BackColor = SystemColors.Window
                                Dim oText As TextBox = DirectCast(Item, TextBox)
                                oText.BorderStyle = BorderStyle.Fixed3D
                                oText.ReadOnly = False
                            End If
                        ElseIf TypeOf Item Is ComboBox Then
                            Dim oCombo As ComboBox = DirectCast(Item, ComboBox)
                            oCombo.Enabled = True
                        End If
                    Next
                End If
            Next
        ElseIf mode = 0 Then
            For Each ctl As Control In panelID.Controls
                If TypeOf ctl Is TableLayoutPanel Then
                    For Each Item As Control In ctl.Controls
                        If TypeOf Item Is TextBox Then
                            If Item.Name <> "lblDescription" Then
                                Item.Text = ""
                                Item.BackColor = SystemColors.Control
                                Dim oText As TextBox = DirectCast(Item, TextBox)
                                oText.BorderStyle = BorderStyle.FixedSingle
                                oText.ReadOnly = True
                            End If
                        ElseIf TypeOf Item Is ComboBox Then
                            Dim oCombo As ComboBox = DirectCast(Item, ComboBox)
                            oCombo.Enabled = False
                        End If
                    Next
                End If
            Next
        End If
    End Sub

#Region "Section01"
    Private Sub TCPOACQMain_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TCPOACQMain.SelectedIndexChanged
        ' Without the serial page, index 8 is the e-suggestion position page. With it, the serial
        ' page occupies index 8 and the e-suggestion page moves to 9.
        If Not BelsaVik.Parameters.getParamBool("UseAcqSerial") Then
            Select Case Me.TCPOACQMain.SelectedIndex
                Case 0
                    Call Load_MaterialType()
                Case 1
                    Call Load_Language()
                Case 2
                    Call Load_Priority()
                Case 3
                    Call Load_position()
                Case 4
                    Call Load_doclocation()
                    ' The document list is filtered by these two combos, so both are reset to
                    ' their first entry before Load_Document runs.
                    cmbDocLang.SelectedIndex = 0
                    cmbDocType.SelectedIndex = 0
                    Call Load_Document()
                Case 5
                    Call Load_MaxRepeat()
                    Call Load_CashPolicy()
                Case 6
                    Call Load_Processstatus()
                Case 7
                    Call Load_Currency()
                Case 8
                    Call Load_ESuggestPosition()
            End Select
        Else
            Select Case Me.TCPOACQMain.SelectedIndex
                Case 0
                    Call Load_MaterialType()
                Case 1
                    Call Load_Language()
                Case 2
                    Call Load_Priority()
                Case 3
                    Call Load_position()
                Case 4
                    Call Load_doclocation()
                    cmbDocLang.SelectedIndex = 0
                    cmbDocType.SelectedIndex = 0
                    Call Load_Document()
                Case 5
                    Call Load_MaxRepeat()
                    Call Load_CashPolicy()
                Case 6
                    Call Load_Processstatus()
                Case 7
                    Call Load_Currency()
                Case 8
                    Call Load_SerialPolicy()
                Case 9
                    Call Load_ESuggestPosition()
            End Select
        End If

    End Sub

    Private Sub tabSubCash_SelectedIndexChanged(sender As Object, e As EventArgs) Handles tabSubCash.SelectedIndexChanged
        ' Each sub-page of tabSubCash reloads its own data whenever it is selected, so the grids
        ' always show the current database state.
        Select Case Me.tabSubCash.SelectedIndex
            Case 0
                Call Load_MaxRepeat()
            Case 1
                Call Load_OrderPolicy()
            Case 2
                Call Load_CashPolicy()
            Case 3
                Call Load_SuggestionCycle()
            Case 4
                Call Load_ClaimPolicy()
            Case 5
                Call Load_PTPosition()
            Case 6
                Call LoadNotOrderCause()
        End Select
    End Sub

    ''' <summary>
    ''' Fills two grids from lib_materialtype: acqflag 0 goes to the unselected grid and acqflag 1
    ''' to the selected grid, each ordered by name. Ids of zero or below are left out of both. A
    ''' failed query leaves that grid's previous data in place, and exceptions are swallowed.
    ''' </summary>
    Private Sub Load_MaterialType()
        Try
            strSQL = "select mattypeid,mattypename"
            strSQL &= " from lib_materialtype "
            strSQL &= " where mattypeid > 0 "
            strSQL &= " and acqflag = 0"
            strSQL &= " order by mattypename"

            Dim db As New DbExecute
            'For UnSelect
            Dim dt As DataTable = db.GetRows(strSQL)
            If dt Is Nothing Then
                If db.GetError <> "" Then
                    DialogResult = Windows.Forms.DialogResult.Retry
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3} ", "01", 5, 1, "1") & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            Else
                dgvUnSelectMattype.DataSource = dt
            End If

            'For Selected
            strSQL = "select mattypeid,mattypename"
            strSQL &= " from lib_materialtype "
            strSQL &= " where mattypeid > 0 "
            strSQL &= " and acqflag = 1"
            strSQL &= " order by mattypename"

            Dim dt1 As DataTable = db.GetRows(strSQL)
            If dt1 Is Nothing Then
                If db.GetError <> "" Then
                    DialogResult = Windows.Forms.DialogResult.Retry
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3} ", "01", 5, FrmPOAcqMain.functionID.fn_Load_MatType, "2") & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            Else
                dgvSelectedMatType.DataSource = dt1
            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Builds a comma list from the ids ticked in column 0, e.g. ids 3 and 7 give "3,7," and then
    ''' "3,7" once the trailing comma is cut. With no ticks it exits before touching the database.
    ''' </summary>
    Private Sub btnSelect_Click(sender As Object, e As EventArgs) Handles btnSelect.Click
        Dim db As New DbExecute
        If dgvUnSelectMattype.Rows.Count = 0 Then Exit Sub

        Dim strID As String = ""
        For Each dgr As DataGridViewRow In dgvUnSelectMattype.Rows
            If CBool(dgr.Cells(0).Value) Then
                strID &= dgr.Cells("MATTYPEID").Value.ToString.Trim & ","
            End If
        Next
        If strID.Trim.Length > 0 Then strID = Mid(strID, 1, strID.Trim.Length - 1)
        If strID.Trim.Length = 0 Then Exit Sub

        strSQL = "update lib_materialtype "
        strSQL &= " set acqflag = 1"
        strSQL &= " where mattypeid in (" & strID & ")"
        ' Setting acqflag to 1 is all it takes to move a type into the selected grid; the reload
        ' after a successful update redraws both grids.
        db.Execute(strSQL)
        If db.GetError <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", 5, 1, "3") & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            Call Load_MaterialType()
        End If

    End Sub

    ''' <summary>
    ''' Mirrors btnSelect_Click for the selected grid, reading ids from its SelectedMatTypeID column
    ''' and setting acqflag back to 0.
    ''' </summary>
    Private Sub btnDeSelect_Click(sender As Object, e As EventArgs) Handles btnDeSelect.Click
        If dgvSelectedMatType.Rows.Count = 0 Then Exit Sub

        Dim strID As String = ""
        For Each dgr As DataGridViewRow In dgvSelectedMatType.Rows
            If CBool(dgr.Cells(0).Value) Then
                strID &= dgr.Cells("SelectedMatTypeID").Value.ToString.Trim & ","
            End If
        Next
        If strID.Trim.Length > 0 Then strID = Mid(strID, 1, strID.Trim.Length - 1)
        If strID.Trim.Length = 0 Then Exit Sub

        strSQL = "update lib_materialtype "
        strSQL &= " set acqflag = 0"
        strSQL &= " where mattypeid in (" & strID & ")"
        Dim db As New DbExecute
        db.Execute(strSQL)
        If db.GetError <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", 5, 1, "4") & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            Call Load_MaterialType()
        End If

    End Sub

    ''' <summary>
    ''' Same two-grid split as Load_MaterialType, keyed on lib_language.acqflag and ordered by
    ''' English name, with no filter on the code.
    ''' </summary>
    Private Sub Load_Language()
        Try
            Dim db As New DbExecute
            'for unselect
            strSQL = "select langcode,langnameeng"
            strSQL &= " from lib_language "
            strSQL &= " where acqflag = 0 "
            strSQL &= " order by langnameeng"

            Dim dt As DataTable = db.GetRows(strSQL)
            If dt Is Nothing Then
                If db.GetError <> "" Then
                    DialogResult = Windows.Forms.DialogResult.Retry
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3} ", "01", 5, 2, "1") & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            Else
                dgvUnSelectLang.DataSource = dt
            End If

            strSQL = "select langcode,langnameeng"
            strSQL &= " from lib_language "
            strSQL &= " where acqflag = 1 "
            strSQL &= " order by langnameeng"
            Dim dt1 As DataTable = db.GetRows(strSQL)

            If dt1 Is Nothing Then
                If db.GetError <> "" Then
                    DialogResult = Windows.Forms.DialogResult.Retry
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3} ", "01", 5, 2, "2") & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            Else
                dgvSelectedLang.DataSource = dt1
            End If

        Catch ex As Exception

        End Try

    End Sub

    Private Sub btnSelectLang_Click(sender As Object, e As EventArgs) Handles btnSelectLang.Click
        If dgvUnSelectLang.Rows.Count = 0 Then Exit Sub

        Dim strID As String = ""
        For Each dgr As DataGridViewRow In dgvUnSelectLang.Rows
            If CBool(dgr.Cells(0).Value) Then
                ' Language codes are text, so each one is quoted and any embedded single quote is
                ' doubled; codes ab and cd give "'ab','cd'" after the trailing comma is removed.
                strID &= "'" & dgr.Cells("LANGCODE").Value.ToString.Trim.Replace("'", "''") & "',"
            End If
        Next
        If strID.Trim.Length > 0 Then strID = Mid(strID, 1, strID.Trim.Length - 1)
        If strID.Trim.Length = 0 Then Exit Sub

        Dim db As New DbExecute

        strSQL = "update lib_language "
        strSQL &= " set acqflag = 1"
        strSQL &= " where langcode in (" & strID & ")"
        db.Execute(strSQL)
        If db.GetError <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", 5, 2, "4") & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            Call Load_Language()
        End If
    End Sub

    ''' <summary>
    ''' Reverse of btnSelectLang_Click: takes codes from the SELECTEDLANGCODE column of the selected
    ''' grid and clears their acqflag.
    ''' </summary>
    Private Sub btnDeSelectLang_Click(sender As Object, e As EventArgs) Handles btnDeSelectLang.Click
        If dgvSelectedLang.Rows.Count = 0 Then Exit Sub

        Dim strID As String = ""
        For Each dgr As DataGridViewRow In dgvSelectedLang.Rows
            If CBool(dgr.Cells(0).Value) Then
                strID &= "'" & dgr.Cells("SELECTEDLANGCODE").Value.ToString.Trim.Replace("'", "''") & "',"
            End If
        Next
        If strID.Trim.Length > 0 Then strID = Mid(strID, 1, strID.Trim.Length - 1)
        If strID.Trim.Length = 0 Then Exit Sub

        strSQL = "update lib_language "
        strSQL &= " set acqflag = 0"
        strSQL &= " where langcode in (" & strID & ")"
        Dim db As New DbExecute
        db.Execute(strSQL)
        If db.GetError <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", 5, 2, "5") & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            Call Load_Language()
        End If
    End Sub
    ''' <summary>
    ''' Rows are ordered by weight, so a row's grid position matches its weight order;
    ''' btnUpPriority_Click depends on this when it reads the row above.
    ''' </summary>
    Private Sub Load_Priority()
        Try
            strSQL = "select prioid,prioname,prionameeng,priodescript "
            strSQL &= " from lib_acqprio "
            strSQL &= " order by weight "

            Dim db As New DbExecute
            Dim dt As DataTable = db.GetRows(strSQL)
            If dt Is Nothing Then
                If db.GetError <> "" Then
                    DialogResult = Windows.Forms.DialogResult.Retry
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3} ", "01", 5, 3, "1") & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            Else
                dgvPriority.DataSource = dt
            End If

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' y's weight goes down by one and x's goes up by one. When the two weights are adjacent, e.g.
    ''' x at 3 and y at 4, they become 4 and 3 and the two rows trade places. Both updates share one
    ''' transaction, so either both apply or neither does.
    ''' </summary>
    Private Sub SwapPriority(ByVal x As Integer, ByVal y As Integer)
        Dim db As New DbExecute
        If db.OpenConn Then
            Dim cmd As Oracle.ManagedDataAccess.Client.OracleCommand
            cmd = db.Conn.CreateCommand
            Dim trans As Oracle.ManagedDataAccess.Client.OracleTransaction
            trans = db.Conn.BeginTransaction
            cmd.Transaction = trans

            Try
                strSQL = " update lib_acqprio "
                strSQL &= " set weight = weight - 1"
                strSQL &= " where prioid = " & y
                cmd.CommandText = strSQL
                cmd.ExecuteNonQuery()

                strSQL = " update lib_acqprio "
                strSQL &= " set weight = weight + 1"
                strSQL &= " where prioid =  " & x
                cmd.CommandText = strSQL
                cmd.ExecuteNonQuery()

                trans.Commit()
                db.CloseConn()
            Catch ex As Exception
                trans.Rollback()
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", 5, 4, "1") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Finally
                db.CloseConn()
            End Try
        End If
        ' Runs whether or not the connection opened or the swap succeeded, so the grid always
        ' reflects what is stored.
        Call Load_Priority()
    End Sub

    ''' <summary>
    ''' True only when lib_acqprio holds between 1 and 9 rows. A null result, an empty table, 10 or
    ''' more rows, or any exception all return False.
    ''' </summary>
    Private Function CheckPrioLevel() As Boolean
        Try
            Dim dt As New DataTable
            Dim db As New DbExecute
            strSQL = "select * from lib_acqprio"

            dt = db.GetRows(strSQL)
            If dt Is Nothing OrElse dt.Rows.Count = 0 Then
                Return False
            Else
                If dt.Rows.Count < 10 Then
                    Return True
                Else
                    Return False
                End If
            End If
        Catch ex As Exception
            Return False
        End Try

    End Function

    Private Sub tsbAddPriority_Click(sender As Object, e As EventArgs) Handles tsbAddPriority.Click
        If CheckPrioLevel() Then
            ' The list is reloaded only when the dialog closes with OK, so a cancelled add leaves
            ' the grid as it was.
            Dim oFrm As New FrmPOACQPriority("", 1)
            oFrm.Text = getMessage("เพิ่มระดับความต้องการ")
            If oFrm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Call Load_Priority()
            End If
        Else
            ' Shown whenever CheckPrioLevel returns False, which covers an empty table and a
            ' failed query as well as a full one.
            MessageBox.Show(getMessage("ไม่สามารถเพิ่มระดับความต้องการได้ vbCrLf เนื่องจากมีการกำหนดระดับความต้องการครบ 10 ระดับแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub

    Private Sub btnUpPriority_Click(sender As Object, e As EventArgs) Handles btnUpPriority.Click
        Dim x As Integer
        Dim y As Integer
        Dim pos As Integer
        ' The top row has no row above it to swap with, so it gets an error message instead.
        If dgvPriority.CurrentRow.Index <> 0 Then
            ' x is the id of the row above and y is the id of the current row; the swap raises the
            ' current row by one place.
            x = CInt(dgvPriority.Item("PRIOID", dgvPriority.CurrentRow.Index - 1).Value)
            y = CInt(dgvPriority.Item("PRIOID", dgvPriority.CurrentRow.Index).Value)
            pos = dgvPriority.CurrentRow.Index - 1
            Call SwapPriority(x, y)
        Else
            MessageBox.Show(getMessage("ไม่สามารถบันทึกข้อมูลได้"), "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

        ' Load_Priority rebinds the grid and loses the selection, so the row one place higher,
        ' where the moved item now sits, is selected again. On the top-row path pos is still 0, so
        ' the first row is selected.
        dgvPriority.Rows(pos).Selected = True
        dgvPriority.CurrentCell = dgvPriority.Rows(pos).Cells(0)
    End Sub

#End Region

End Class
