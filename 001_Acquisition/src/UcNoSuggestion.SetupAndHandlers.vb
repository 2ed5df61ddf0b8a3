' Drives a Windows Forms user control that lists acquisition suggestions and offers filter combos,
' a search box that highlights matches, paging, export, and a bulk action that sets checked
' suggestions back to status 1. Refresh, which the constructor also runs, fills each filter combo
' from the database, adds a "9999" row standing for all, puts a new UcBook view into pnlDetail,
' and then calls Query_Suggestion and Load_Suggestion with default filters. The search handlers
' pass the combos' SelectedValue into those same two calls. Class fields carry state between
' handlers: each loader reuses strSQL, export reads SGDT, List and SGIDList hold the checked IDs,
' and ModeSearch turns match highlighting on.
Imports WALAILib
Imports BelsaVik
Partial Public Class UcNoSuggestion
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' formID forms the second part of the "06.formID.n.1" code shown in each loader's error box,
    ''' so together with n the code tells which screen and which loader failed.
    ''' </summary>
    Dim formID As String = GlobalVar._UcNoSuggestion
    Private objResource As New Resource
    Private objSuggestion As New AcqSuggestionClass
    Private objClass As New AcqClass
    Private objPolicy As New Policy
    Private objItem As New AcqMgnItem
    Private WarningTextTH As String = MessageLanguage.getMessage(Me.GetType, "ไม่ระบุ")
    Private WarningTextENG As String = MessageLanguage.getMessage(Me.GetType, "ไม่ระบุ")
    Private WarningResponse As Boolean = True
    Private editmode As Boolean = False
    ''' <summary>
    ''' The export handler walks SGDT row by row, so an export holds what SGDT holds rather than
    ''' what the grid currently displays.
    ''' </summary>
    Private SGDT As DataTable = New DataTable
    Private BudgetID As String = ""
    ''' <summary>
    ''' Holds the member ID returned by the patron dialog; the approver name and email boxes are
    ''' filled from it.
    ''' </summary>
    Private UserID As String = ""
    ''' <summary>
    ''' Every loader below overwrites this shared field before running its query, so no loader can
    ''' rely on SQL left by another.
    ''' </summary>
    Private strSQL As String = "" 'กำหนดตัวแปร
    Private SGMode As String = "New"
    Private cPage As Integer = 1
    ''' <summary>
    ''' Select_SGIDList rebuilds this list on every call and BtnACQ_Click reads it; SGIDList then
    ''' holds the same IDs joined by commas.
    ''' </summary>
    Private List As ArrayList = New ArrayList
    Private SGIDList As String = ""
    Private SGID As String = ""
    Private result As Integer = 0
    Private SGIDFlag As Integer = 0
    ''' <summary>
    ''' Set to True by both search handlers; while it is False the cell painter returns at once, so
    ''' matches are never highlighted before the first search.
    ''' </summary>
    Private ModeSearch As Boolean = False
    ''' <summary>
    ''' objBook starts as a plain UserControl, so the first Refresh has an instance to dispose
    ''' before it puts a UcBook in its place.
    ''' </summary>
    Private objBook As New UserControl
    Private objComputer As New UserControl
    Private objMap As New UserControl
    Private NODT As New DataTable

    ''' <summary>
    ''' Selects the first item of the list size and search type combos and hides the second split
    ''' panel, then Refresh repeats those steps and loads the data, so a new control shows the
    ''' default list straight away.
    ''' </summary>
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()
        cmbListNum.SelectedIndex = 0
        cmbSearchType.SelectedIndex = 0
        SplitContainer1.Panel2Collapsed = True
        Me.Refresh()
    End Sub
    Public Overrides Sub Refresh()
        cmbListNum.SelectedIndex = 0
        cmbSearchType.SelectedIndex = 0
        SplitContainer1.Panel2Collapsed = True

        ' Each of these six loaders catches its own exceptions and shows a coded message, so one
        ' failing list stops neither the others nor the query that follows.
        Call Load_location()
        Call Load_MaterialType()
        Call Load_SearchPriority()
        Call Load_BudgetSearch()
        Call Load_PatronSearch()
        Call Load_CycleSearch()
        Try
            If objBook IsNot Nothing Then

                ' Clearing pnlDetail before disposing the old view detaches it, so the panel never
                ' holds a disposed control; any exception in this block is swallowed and leaves
                ' the detail panel as it was.
                pnlDetail.Controls.Clear()
                objBook.Dispose()

            End If
            ' UcBook is built with "view" and docked to fill, and pnlDetail first takes its size.
            objBook = New UcBook("view")
            pnlDetail.Size = objBook.Size
            pnlDetail.Controls.Add(objBook)
            objBook.Dock = DockStyle.Fill
        Catch ex As Exception

        End Try

        ' Default query: search type 0, empty text, the current user's officer location from
        ' GetOfficerLocation, "9999" (the all value the combos use) for budget, cycle, patron and
        ' priority, and empty dates; Load_Suggestion(0) then shows the first page.
        Call Query_Suggestion(0, "", 0, "", objClass.GetOfficerLocation(Member.Users.UserID), "9999", "9999", "9999", "", "", "9999")
        Call Load_Suggestion(0)

    End Sub
    ''' <summary>
    ''' Lists each distinct user who has a suggestion with status 0 by joining suggestion to user to
    ''' member, and names each user by first and last name.
    ''' </summary>
    Private Sub Load_PatronSearch()
        Dim db As New Database.DbExecute

        Try
            Dim dt As New DataTable

            ' In the en culture nvl takes the English name parts and falls back to Thai, otherwise
            ' Thai comes first, so a member named in one language still gets a name; for example,
            ' a null fnameeng with FNAMETHAI set shows the Thai first name.
            If LocalSettings.Default.SysCulture.ToString() = "en" Then
                strSQL = "select distinct a.SUGGESTUSERID ,nvl(p.fnameeng,p.FNAMETHAI) || ' ' || nvl(p.lnameeng,p.LNAMETHAI) as USERSUGGEST "
                strSQL += " from lib_acqsuggestion a,lib_ptmember p,lib_ptuser u"
                strSQL += " where a.SUGGESTUSERID = u.userid and u.memberid=p.memberid"
                strSQL += " And a.sgstatus=0"
                strSQL += " order by USERSUGGEST"
            Else
                strSQL = "select distinct a.SUGGESTUSERID ,nvl(p.FNAMETHAI,p.fnameeng) || ' ' || nvl(p.LNAMETHAI,p.lnameeng) as USERSUGGEST "
                strSQL += " from lib_acqsuggestion a,lib_ptmember p,lib_ptuser u"
                strSQL += " where a.SUGGESTUSERID = u.userid and u.memberid=p.memberid"
                strSQL += " And a.sgstatus=0"
                strSQL += " order by USERSUGGEST"
            End If

            dt = db.GetRows(strSQL)


            Dim nr As DataRow

            ' Both branches append the same all row with value "9999" after the query rows and
            ' select it, so an empty result still leaves the combo one usable choice.
            If dt Is Nothing OrElse dt.Rows.Count() = 0 Then

                nr = dt.NewRow()
                nr("SUGGESTUSERID") = "9999"
                nr("USERSUGGEST") = MessageLanguage.getMessage(Me.GetType, "[ทั้งหมด]")

                dt.Rows.Add(nr)

                cmbPatron.DataSource = dt
                cmbPatron.DisplayMember = dt.Columns("USERSUGGEST").ToString
                cmbPatron.ValueMember = dt.Columns("SUGGESTUSERID").ToString
                SelectValue(cmbPatron, "9999")
            Else
                nr = dt.NewRow()
                nr("SUGGESTUSERID") = "9999"
                nr("USERSUGGEST") = MessageLanguage.getMessage(Me.GetType, "[ทั้งหมด]")

                dt.Rows.Add(nr)

                cmbPatron.DataSource = dt
                cmbPatron.DisplayMember = dt.Columns("USERSUGGEST").ToString
                cmbPatron.ValueMember = dt.Columns("SUGGESTUSERID").ToString
                SelectValue(cmbPatron, "9999")
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 1, 1) + vbNewLine + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

#Region "Lists and events"
    ''' <summary>
    ''' The cycle SQL comes from objPolicy.QuerySuggestCycle; as with patrons, the "9999" all row is
    ''' added and selected whether or not any rows came back.
    ''' </summary>
    Private Sub Load_CycleSearch()
        Try
            Dim dataTable As DataTable = New DataTable()
            Dim dbExec As DbExecute = New DbExecute()
            strSQL = objPolicy.QuerySuggestCycle()
            dataTable = dbExec.GetRows(strSQL)

            If dataTable.Rows.Count > 0 Then
                Dim dr As DataRow = dataTable.NewRow
                dr("CYCID") = "9999"
                dr("CYCDESC") = BelsaVik.MessageLanguage.getMessage(Me.GetType, "[ทั้งหมด]")
                dataTable.Rows.Add(dr)
                cmbCycle.DataSource = dataTable
                cmbCycle.DisplayMember = dataTable.Columns("CYCDESC").ToString()
                cmbCycle.ValueMember = dataTable.Columns("CYCID").ToString()
                SelectValue(cmbCycle, "9999")
            Else
                Dim dr As DataRow = dataTable.NewRow
                dr("CYCID") = "9999"
                dr("CYCDESC") = BelsaVik.MessageLanguage.getMessage(Me.GetType, "[ทั้งหมด]")
                dataTable.Rows.Add(dr)
                cmbCycle.DataSource = dataTable
                cmbCycle.DisplayMember = dataTable.Columns("CYCDESC").ToString()
                cmbCycle.ValueMember = dataTable.Columns("CYCID").ToString()
                SelectValue(cmbCycle, "9999")
            End If
        Catch ex As Exception
            Dim sMessage As String = String.Format("{0}.{1}.{2}.{3}", "06", formID, 1, 1)
            MessageBox.Show(sMessage & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    ''' <summary>
    ''' Lists each distinct budget year and unit policy used by suggestions with status 1; the label
    ''' is the year, a colon and a space, then the unit name, with the newest year first, and the
    ''' combo value is UPID.
    ''' </summary>
    Private Sub Load_BudgetSearch()
        Try
            Dim dataTable As DataTable = New DataTable()
            Dim dbExec As DbExecute = New DbExecute()
            If LocalSettings.Default.SysCulture.ToString = "en" Then
                strSQL = "select distinct b.year,a.upid,b.year || ': ' || nvl(u.unitnameeng,u.unitnamethai)  as unitname"
                strSQL += " from lib_acqsuggestion a,lib_acqunit u,lib_acqunitpolicy uc,lib_acqbudget b"
                strSQL += " where a.upid = uc.upid"
                strSQL += " and uc.unitid = u.unitid"
                strSQL += " and uc.budgetid=b.budgetid"
                strSQL += " and a.sgstatus=1"
                strSQL += " order by b.year desc,b.year || ': ' || nvl(u.unitnameeng,u.unitnamethai)"
            Else
                strSQL = "select distinct b.year,a.upid,b.year || ': ' || nvl(u.unitnamethai,u.unitnameeng)  as unitname"
                strSQL += " from lib_acqsuggestion a,lib_acqunit u,lib_acqunitpolicy uc,lib_acqbudget b"
                strSQL += " where a.upid = uc.upid"
                strSQL += " and uc.unitid = u.unitid"
                strSQL += " and uc.budgetid=b.budgetid"
                strSQL += " and a.sgstatus=1"
                strSQL += " order by b.year desc,b.year || ': ' || nvl(u.unitnamethai,u.unitnameeng)"
            End If
            dataTable = dbExec.GetRows(strSQL)
            If dataTable.Rows.Count > 0 Then
                Dim dr As DataRow = dataTable.NewRow
                dr("UPID") = "9999"
                dr("UNITNAME") = BelsaVik.MessageLanguage.getMessage(Me.GetType, "[ทั้งหมด]")
                dataTable.Rows.Add(dr)
                cmbSearchBudget.DataSource = dataTable
                cmbSearchBudget.DisplayMember = dataTable.Columns("UNITNAME").ToString()
                cmbSearchBudget.ValueMember = dataTable.Columns("UPID").ToString()
                SelectValue(cmbSearchBudget, "9999")
            Else
                Dim dr As DataRow = dataTable.NewRow
                dr("UPID") = "9999"
                dr("UNITNAME") = BelsaVik.MessageLanguage.getMessage(Me.GetType, "[ทั้งหมด]")
                dataTable.Rows.Add(dr)
                cmbSearchBudget.DataSource = dataTable
                cmbSearchBudget.DisplayMember = dataTable.Columns("UNITNAME").ToString()
                cmbSearchBudget.ValueMember = dataTable.Columns("UPID").ToString()
                SelectValue(cmbSearchBudget, "9999")
            End If
        Catch ex As Exception
            Dim sMessage As String = String.Format("{0}.{1}.{2}.{3}", "06", formID, 3, 1)
            MessageBox.Show(sMessage & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    ''' <summary>
    ''' Unlike the patron, cycle and budget loaders, this one adds the all row only when the query
    ''' returns rows; on an empty result the combo keeps whatever binding it had before.
    ''' </summary>
    Private Sub Load_location()
        Try
            Dim dataTable As DataTable = New DataTable()
            Dim dbExec As DbExecute = New DbExecute()
            strSQL = Me.objPolicy.Location()
            dataTable = dbExec.GetRows(strSQL)
            If dataTable.Rows.Count > 0 Then
                Dim dr As DataRow = dataTable.NewRow
                dr("LOCATIONID") = "9999"
                dr("LOCATIONNAME") = BelsaVik.MessageLanguage.getMessage(Me.GetType, "[ทั้งหมด]")
                dataTable.Rows.Add(dr)
                cmblocation.DataSource = dataTable
                cmblocation.DisplayMember = dataTable.Columns("LOCATIONNAME").ToString()
                cmblocation.ValueMember = dataTable.Columns("LOCATIONID").ToString()
                SelectValue(cmblocation, "9999")
            End If
        Catch ex As Exception
            Dim sMessage As String = String.Format("{0}.{1}.{2}.{3}", "06", formID, 4, 1)
            MessageBox.Show(sMessage & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    ''' <summary>
    ''' Material types come from objResource.MatType with no all row, so the first type in the table
    ''' is selected; an empty table leaves the combo unbound.
    ''' </summary>
    Private Sub Load_MaterialType()
        Try
            Dim dataTable As DataTable = New DataTable()
            dataTable = objResource.MatType()
            If dataTable.Rows.Count > 0 Then
                cmbMatType.DataSource = dataTable
                cmbMatType.DisplayMember = dataTable.Columns("MATTYPENAME").ToString()
                cmbMatType.ValueMember = dataTable.Columns("MATTYPEID").ToString()
                cmbMatType.SelectedIndex = 0
            End If
        Catch ex As Exception
            Dim sMessage As String = String.Format("{0}.{1}.{2}.{3}", "06", formID, 5, 1)
            MessageBox.Show(sMessage & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    ''' <summary>
    ''' Follows the location pattern: the "9999" all row is added and selected only when the
    ''' priority query returns rows.
    ''' </summary>
    Private Sub Load_SearchPriority()
        Try
            Dim dataTable As DataTable = New DataTable()
            Dim dbExec As DbExecute = New DbExecute()
            strSQL = Me.objPolicy.Priority()
            dataTable = dbExec.GetRows(strSQL)
            If dataTable.Rows.Count > 0 Then
                Dim dr As DataRow = dataTable.NewRow
                dr("PRIOID") = "9999"
                dr("PRIONAME") = BelsaVik.MessageLanguage.getMessage(Me.GetType, "[ทั้งหมด]")
                dataTable.Rows.Add(dr)
                cmbSearchPriority.DataSource = dataTable
                cmbSearchPriority.DisplayMember = dataTable.Columns("PRIONAME").ToString()
                cmbSearchPriority.ValueMember = dataTable.Columns("PRIOID").ToString()
                SelectValue(cmbSearchPriority, "9999")
            End If
        Catch ex As Exception
            Dim sMessage As String = String.Format("{0}.{1}.{2}.{3}", "06", formID, 6, 1)
            MessageBox.Show(sMessage & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try

    End Sub

    ''' <summary>
    ''' Keeps ckbAll in step with the checkbox column, cell 0. EndEdit runs first to commit the
    ''' pending click, so the loop reads the new checkbox value rather than the old one.
    ''' </summary>
    Private Sub dgvSuggestion_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvSuggestion.CellContentClick
        Try
            Me.Cursor = Cursors.WaitCursor
            dgvSuggestion.EndEdit()
            If dgvSuggestion.Rows.Count > 0 Then
                Dim count As Integer = 0
                Dim tmpCurrentSelect As String = dgvSuggestion.CurrentRow.Cells("ColSGID").Value.ToString

                ' While select-all is on, the first row whose checkbox is null or false turns it
                ' off and ends the method.
                If Me.ckbAll.Checked = True Then
                    For i As Integer = 0 To dgvSuggestion.RowCount - 1
                        If dgvSuggestion.Rows(i).Cells(0).Value Is Nothing Then
                            Me.ckbAll.Checked = False
                            Me.Cursor = Cursors.Default
                            Return
                        End If

                        If CBool(dgvSuggestion.Rows(i).Cells(0).Value) = False Then
                            Me.ckbAll.Checked = False
                            Me.Cursor = Cursors.Default
                            Return
                        End If
                    Next
                Else
                    ' While select-all is off, null cells are skipped, the first false cell ends
                    ' the method, and true cells are counted; select-all turns on only when the
                    ' count equals the row count. For example, three rows all true give count 3
                    ' and set it, while one null cell keeps the count at 2 and leaves it off.
                    If Me.ckbAll.Checked = False Then
                        For i As Integer = 0 To dgvSuggestion.RowCount - 1
                            If dgvSuggestion.Rows(i).Cells(0).Value Is Nothing Then
                                Continue For
                            End If

                            If CBool(dgvSuggestion.Rows(i).Cells(0).Value) = False Then
                                Me.Cursor = Cursors.Default
                                Return
                            End If
                            If CBool(dgvSuggestion.Rows(i).Cells(0).Value) = True Then
                                count += 1
                            End If

                        Next
                        If count = dgvSuggestion.Rows.Count Then
                            Me.ckbAll.Checked = True
                        End If
                    End If
                End If
            Else

            End If
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Loads Patron.exe from the application folder by reflection and looks up FrmPTSearch under
    ''' that assembly's own name, so the patron module is needed only when this button is used.
    ''' </summary>
    Private Sub btnSelectUser_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectUser.Click
        If System.IO.File.Exists(My.Application.Info.DirectoryPath & "\Patron\Patron.exe") = True Then
            Dim owningAsm As Reflection.Assembly = Reflection.Assembly.LoadFrom(My.Application.Info.DirectoryPath & "\Patron\Patron.exe")
            Dim objtype As Type = owningAsm.GetType(owningAsm.GetName().Name & ".FrmPTSearch")
            Dim okBO As New Boolean

            ' The type is used only if it implements ItfPatronSearch; otherwise the click does
            ' nothing and shows no message.
            okBO = GetType(BelsaVik.ItfPatronSearch).IsAssignableFrom(objtype)

            If okBO = True Then
                Dim objInt As ItfPatronSearch = CType(Activator.CreateInstance(objtype), ItfPatronSearch)
                Dim objFrm As Form = objInt.getForm
                objInt.sSearchType = BelsaVik.GlobalVar.sPatron.COno

                ' Only an OK result changes UserID and the two text boxes; a cancelled dialog
                ' keeps the earlier values.
                If objFrm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    UserID = objInt.sMemberID
                    Me.txtApprover.Text = Me.objClass.GetUserNameByUserID(UserID)
                    Me.txtEmail.Text = Me.objClass.GetUserEmailbyUserid(UserID)
                End If
            End If
        Else
            MessageBox.Show("The system does not support the Patron module.", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

    Private Sub dgvSuggestion_CellPainting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles dgvSuggestion.CellPainting
        If ModeSearch = False Then Return
        ' Only column index 8 is drawn by hand; header cells (index -1) and all other columns
        ' paint normally.
        If e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 AndAlso e.ColumnIndex = 8 Then
            e.Handled = True

            e.PaintBackground(e.CellBounds, True)
            Dim currentKey As String = Me.currentKey

            If Not String.IsNullOrEmpty(currentKey) Then
                Dim value As String = e.FormattedValue.ToString()
                ' The match ignores case because both sides go through ToLower, and only the first
                ' occurrence in the cell is highlighted.
                Dim index As Integer = value.ToLower().IndexOf(currentKey.ToLower())

                If index >= 0 Then
                    Dim hit_bound As Rectangle = New Rectangle()
                    hit_bound.Y = e.CellBounds.Y + 2
                    hit_bound.Height = e.CellBounds.Height - 5
                    Dim pre_text As String = value.Substring(0, index)
                    Dim hit_text As String = value.Substring(index, currentKey.Length)
                    Dim pre_size As Size = TextRenderer.MeasureText(e.Graphics, pre_text, e.CellStyle.Font, e.CellBounds.Size, TextFormatFlags.NoPrefix)
                    Dim hit_size As Size = TextRenderer.MeasureText(e.Graphics, hit_text, e.CellStyle.Font, e.CellBounds.Size, TextFormatFlags.NoPrefix)

                    ' If the text before the match is wider than 5 pixels, the box starts 5 pixels
                    ' before that text ends: CellBounds.X 100 and a pre width of 40 give X 135,
                    ' and a hit width of 30 gives a box 24 wide. A match at the very start begins
                    ' 2 pixels inside the cell.
                    If pre_size.Width > 5 Then
                        hit_bound.X = e.CellBounds.X + pre_size.Width - 5
                        hit_bound.Width = hit_size.Width - 6
                        hit_bound.Height = hit_size.Height - 2
                    Else
                        hit_bound.X = e.CellBounds.X + 2
                        hit_bound.Width = hit_size.Width - 6
                        hit_bound.Height = hit_size.Height - 2
                    End If

                    Dim backColorBrush As SolidBrush

                    ' Both branches use gold, so a selected row is highlighted the same as any
                    ' other row.
                    If (e.State And DataGridViewElementStates.Selected) <> 0 Then
                        backColorBrush = New SolidBrush(Color.Gold)
                    Else
                        backColorBrush = New SolidBrush(Color.Gold)
                    End If

                    e.Graphics.FillRectangle(backColorBrush, hit_bound)
                    backColorBrush.Dispose()
                End If
            End If

            ' Content is drawn after the fill so the text sits on top of the gold box, and
            ' e.Handled keeps the grid's default painting from covering both.
            e.PaintContent(e.CellBounds)
        End If

    End Sub

    ''' <summary>
    ''' The highlight key goes through ReTextToInsert, but Query_Suggestion gets the raw box text;
    ''' SGIDFlag is set to 1 before the query runs.
    ''' </summary>
    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        ModeSearch = True
        currentKey = Me.objClass.ReTextToInsert(txtSearch.Text)
        SGIDFlag = 1
        ' With ckDate checked, both pickers are sent as yyyyMMdd strings; when it is unchecked,
        ' two empty strings are sent, as in the default query.
        If ckDate.Checked Then
            Query_Suggestion(0, "", Me.cmbSearchType.SelectedIndex, txtSearch.Text, Me.cmblocation.SelectedValue.ToString, Me.cmbSearchBudget.SelectedValue.ToString, Me.cmbCycle.SelectedValue.ToString, Me.cmbPatron.SelectedValue.ToString, Me.dtpFrom.Value.ToString("yyyyMMdd"), Me.dtpTo.Value.ToString("yyyyMMdd"), Me.cmbSearchPriority.SelectedValue.ToString)
        Else
            Query_Suggestion(0, "", Me.cmbSearchType.SelectedIndex, txtSearch.Text, Me.cmblocation.SelectedValue.ToString, Me.cmbSearchBudget.SelectedValue.ToString, Me.cmbCycle.SelectedValue.ToString, Me.cmbPatron.SelectedValue.ToString, "", "", Me.cmbSearchPriority.SelectedValue.ToString)
        End If

        Load_Suggestion(0)
    End Sub

    ''' <summary>
    ''' Enter runs the same steps as btnSearch_Click but shows a wait cursor; any other key is
    ''' ignored.
    ''' </summary>
    Private Sub txtSearch_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSearch.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                Me.Cursor = Cursors.WaitCursor
                ModeSearch = True
                currentKey = Me.objClass.ReTextToInsert(txtSearch.Text)
                SGIDFlag = 1
                If ckDate.Checked Then
                    Query_Suggestion(0, "", Me.cmbSearchType.SelectedIndex, txtSearch.Text, Me.cmblocation.SelectedValue.ToString, Me.cmbSearchBudget.SelectedValue.ToString, Me.cmbCycle.SelectedValue.ToString, Me.cmbPatron.SelectedValue.ToString, Me.dtpFrom.Value.ToString("yyyyMMdd"), Me.dtpTo.Value.ToString("yyyyMMdd"), Me.cmbSearchPriority.SelectedValue.ToString)
                Else
                    Query_Suggestion(0, "", Me.cmbSearchType.SelectedIndex, txtSearch.Text, Me.cmblocation.SelectedValue.ToString, Me.cmbSearchBudget.SelectedValue.ToString, Me.cmbCycle.SelectedValue.ToString, Me.cmbPatron.SelectedValue.ToString, "", "", Me.cmbSearchPriority.SelectedValue.ToString)
                End If

                Load_Suggestion(0)
                Me.Cursor = Cursors.Default
            Case Else
        End Select

    End Sub

    Private Sub tsbExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbExport.Click
        ' An empty grid ends the method before the cursor changes, so there is nothing to restore.
        If dgvSuggestion.RowCount = 0 Then
            Return
        End If
        Me.Cursor = Cursors.WaitCursor

        ' Rows.Add with plain values goes by position, so these ten values must stay in the column
        ' order of the table that CreateDatatableForExport("book") returns; the last value turns
        ' each suggester's ID into a name.
        Dim tmpTable As DataTable = Me.objClass.CreateDatatableForExport("book")

        For Each dr As DataRow In SGDT.Rows
            tmpTable.Rows.Add(dr("sglist").ToString, _
                            dr("sgisbn").ToString, _
                            dr("sgedition").ToString, _
                            dr("sgyear").ToString, _
                            dr("publisher").ToString, _
                            dr("langcode").ToString, _
                            dr("sgquantity").ToString, _
                            dr("sgprice").ToString, _
                            dr("sgrepeat").ToString, _
                            Me.objClass.GetUserNameByUserID(dr("suggestuserid").ToString))
        Next

        ' The dialog's result is not used, and the cursor is restored whatever the user chose.
        Dim frmExp As New FrmExportItem(tmpTable)
        Dim res As DialogResult = frmExp.ShowDialog
        If res = Windows.Forms.DialogResult.OK Then

        End If
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Runs the default query with the officer's location without reloading the filter combos, so
    ''' they keep their current selections even though the query ignores them.
    ''' </summary>
    Private Sub tsbRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbRefresh.Click
        Query_Suggestion(0, "", 0, "", Me.objClass.GetOfficerLocation(BelsaVik.Member.Users.UserID), "9999", "9999", "9999", "", "", "9999")
        Load_Suggestion(0)
    End Sub

    ''' <summary>
    ''' SGIDs of the checked rows.
    ''' </summary>
    Private Sub Select_SGIDList()
        ' CBool(Nothing) gives False, so checkbox cells that were never touched count as
        ' unchecked; rows whose ColSGID is empty are skipped as well.
        List = New ArrayList()
        For Each row As DataGridViewRow In dgvSuggestion.Rows
            If CBool(row.Cells(0).Value) AndAlso row.Cells("ColSGID").Value.ToString <> "" Then List.Add(row.Cells("ColSGID").Value.ToString)
        Next
    End Sub

    ''' <summary>
    ''' Brings the checked suggestions back to the suggestion list (status 1) to be judged again.
    ''' </summary>
    Private Sub BtnACQ_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnACQ.Click
        Select_SGIDList()
        If List.Count = 0 Then
            MessageBox.Show(BelsaVik.MessageLanguage.getMessage(Me.GetType, "เลือกทรัพยากรที่ต้องการนำกลับมาพิจารณาใหม่"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        ' The joined text is kept in SGIDList even though the UPDATE below builds its own list.
        SGIDList = String.Join(",", List.ToArray())
        If MessageBox.Show(BelsaVik.MessageLanguage.getMessage(Me.GetType, "ยืนยันการนำกลับมาพิจารณาใหม่หรือไม่"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then Exit Sub
        Dim ids As New List(Of String)
        For Each id As String In List
            ' Each ID goes through CLng and back to text, so the IN list holds only integer text;
            ' a non-numeric ID throws here before any update runs.
            ids.Add(CLng(id).ToString)
        Next
        Dim db As New BelsaVik.Database.DbExecute
        ' IDs 12 and 7, for example, produce "UPDATE LIB_ACQSUGGESTION SET SGSTATUS=1,
        ' CAUSEID=null WHERE SGID in (12,7)". On success the grid reloads with the default
        ' filters; when Execute returns False, no message appears and the grid stays as it was.
        If db.Execute("UPDATE LIB_ACQSUGGESTION SET SGSTATUS=1, CAUSEID=null WHERE SGID in (" & String.Join(",", ids) & ")") Then
            MessageBox.Show(BelsaVik.MessageLanguage.getMessage(Me.GetType, "บันทึกข้อมูลเรียบร้อยแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Query_Suggestion(0, "", 0, "", objClass.GetOfficerLocation(Member.Users.UserID), "9999", "9999", "9999", "", "", "9999")
            Load_Suggestion(0)
        End If
    End Sub

    Private Sub ckDate_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ckDate.CheckedChanged
        ' The date pickers are enabled only while ckDate is checked, which matches the search
        ' handlers sending dates only in that case.
        dtpFrom.Enabled = ckDate.Checked
        dtpTo.Enabled = ckDate.Checked
    End Sub

    Private Sub tsbSearch_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbSearch.Click
        ' Shows or hides the search condition panel each time it is clicked.
        pnCondition1.Visible = Not pnCondition1.Visible
    End Sub

    Private Sub txtPage_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtPage.KeyDown
        Dim page As Integer
        ' The box is 1-based and Load_Suggestion takes a 0-based page: "3" loads page index 2, and
        ' "0" is clamped to 0; pasted text that fails TryParse loads nothing.
        If e.KeyCode = Keys.Enter AndAlso Integer.TryParse(txtPage.Text, page) Then Load_Suggestion(Math.Max(page - 1, 0))
    End Sub

    Private Sub txtPage_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtPage.KeyPress
        ' Blocks typed characters that are neither digits nor control keys, so Backspace and Enter
        ' still reach the box.
        If Not Char.IsControl(e.KeyChar) AndAlso Not Char.IsDigit(e.KeyChar) Then e.Handled = True
    End Sub

#End Region

End Class
