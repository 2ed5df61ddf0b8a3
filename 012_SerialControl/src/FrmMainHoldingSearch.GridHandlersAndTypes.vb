' Handles the holdings search grid's clicks, double-clicks and context menu, and declares small
' data and control-holder classes for the search form. Clicks and menu commands follow the same
' steps. They read the row's ColBibID and ColHoldID cells, stop at rows whose ColHHit count sorts
' above "1", and consult IsHandled for the holding. Then they either open FrmMainCheckin in
' editing mode as a maximized MDI child, or, after a yes/no prompt, delete the holding through Fc,
' save history and call NavigatePage for the current page. cmsSearch_Opening decides which menu
' items are usable before cmsSearch_ItemClicked runs. cmiOpenBib loads the cataloging executable
' at run time and opens its MARC editor on the row's bibliographic record.
Imports System.IO
Imports BelsaVik

Partial Public NotInheritable Class FrmMainHoldingSearch
    Inherits _inheritForm
    Implements ItfHoldingsSearch

#Region " Handling Functions "

    ''' <summary>
    ''' Acts on single clicks in the ColEdit and ColDel columns; a click in any other column reads
    ''' the IDs and checks IsHandled, then does nothing. The same read, check and act steps repeat
    ''' in three branches: basic searches in the bibliographic list, basic searches in the holding
    ''' list, and advanced searches. A basic search type in neither list, such as the call-number or
    ''' volume searches, falls out of the Select Case and the click is ignored.
    ''' </summary>
    Private Sub tgvSearch_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles tgvSearch.CellClick
        ' Both guards are needed: CurrentRow is Nothing when the grid has no current row, and a
        ' RowIndex of -1 is the column header, which has no cells to read.
        If tgvSearch.CurrentRow Is Nothing Then Exit Sub
        If e.RowIndex = -1 Then Exit Sub
        Dim index As Integer = tgvSearch.CurrentRow.Index
        Dim BibID As String = ""
        Dim HoldID As String = ""

        ' ColHHit is compared as text, not as a number. "2" and "10" both sort above "1", so those
        ' rows are skipped, while "1", "0" or an empty value pass through.
        If CStr(tgvSearch.Rows(e.RowIndex).Cells("ColHHit").Value) > "1" Then
            Exit Sub
        End If

        If isBasicSearch Then
            Select Case searchBasic.searchPart.searchType
                Case SearchFrom.Title, SearchFrom.Subject, SearchFrom.FirstTitle, SearchFrom.FirstSubject, SearchFrom.BibID, SearchFrom.HoldingID, SearchFrom.ISSN, SearchFrom.TitleSearch, SearchFrom.ContributorSearch, SearchFrom.SubjectSearch, SearchFrom.CallNumberSearch, _
                     SearchFrom.ISSNSearch, SearchFrom.ISBNSearch, _
                     SearchFrom.BarcodeSearch, _
                     SearchFrom.OwnerLibrarySearch, SearchFrom.OwnerProvinceSearch, SearchFrom.LocationSearch 'Bibliographic section
                    ' BibID and HoldID stay empty when the row has no holding ID, and IsHandled is
                    ' then called with an empty string.
                    If CStr(tgvSearch.Rows(e.RowIndex).Cells("ColHoldID").Value) <> "" Then
                        BibID = tgvSearch.Rows(e.RowIndex).Cells("ColBibID").Value
                        HoldID = tgvSearch.Rows(e.RowIndex).Cells("ColHoldID").Value
                    End If

                    ' When IsHandled returns True for this holding, the handler stops before
                    ' looking at the column, so neither edit nor delete runs.
                    If IsHandled(HoldID) Then Exit Sub

                    Dim columnName As String = tgvSearch.Columns(e.ColumnIndex).Name

                    If columnName = tgvSearch.Columns("ColEdit").Name Then  'แก้ไข
                        Dim frm As New FrmMainCheckin
                        ' The IDs are handed to the check-in form through getForm before it gets
                        ' its MDI parent and is shown maximized inside PublicVar.MainForm.
                        frm.getForm(BibID, HoldID, SerialMode.Editing)
                        frm.MdiParent = PublicVar.MainForm
                        frm.WindowState = FormWindowState.Maximized
                        frm.Show()
                    ElseIf columnName = tgvSearch.Columns("ColDel").Name Then 'ลบ
                        ' The delete runs only on Yes. History is then saved for the same HoldID
                        ' with code 31, and NavigatePage is called with the current pageNo so the
                        ' grid is rebuilt for that page.
                        If MessageBox.Show("ท่านต้องการลบระเบียน MARC Holdings นี้ใช่หรือไม่ ?", "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                            Fc.UpdateHold_DeleteHold(HoldID)
                            Fc.saveHistory(HoldID, 31)
                            NavigatePage(pageNo)
                        End If
                    End If
                ' Holding-section search types. LocationBibSearch is accepted here on click but is
                ' absent from the matching list in the double-click handler.
                Case SearchFrom.LocationBibSearch, SearchFrom.HoldingLocationSearch, SearchFrom.HoldingStatSearch, SearchFrom.ItemLocationSearch, SearchFrom.ItemStatSearch 'Holding Section
                    If CStr(tgvSearch.Rows(e.RowIndex).Cells("ColHoldID").Value) <> "" Then
                        BibID = tgvSearch.Rows(e.RowIndex).Cells("ColBibID").Value
                        HoldID = tgvSearch.Rows(e.RowIndex).Cells("ColHoldID").Value
                    End If


                    If IsHandled(HoldID) Then Exit Sub

                    Dim columnName As String = tgvSearch.Columns(e.ColumnIndex).Name

                    If columnName = tgvSearch.Columns("ColEdit").Name Then  'แก้ไข
                        Dim frm As New FrmMainCheckin
                        frm.getForm(BibID, HoldID, SerialMode.Editing)
                        frm.MdiParent = PublicVar.MainForm
                        frm.WindowState = FormWindowState.Maximized
                        frm.Show()
                    ElseIf columnName = tgvSearch.Columns("ColDel").Name Then 'ลบ
                        If MessageBox.Show("ท่านต้องการลบระเบียน MARC Holdings นี้ใช่หรือไม่ ?", "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                            Fc.UpdateHold_DeleteHold(HoldID)
                            Fc.saveHistory(HoldID, 31)
                            NavigatePage(pageNo)
                        End If
                    End If
            End Select
        Else
            ' Advanced searches skip the search-type check and always take the same edit and
            ' delete path.
            If CStr(tgvSearch.Rows(e.RowIndex).Cells("ColHoldID").Value) <> "" Then
                BibID = tgvSearch.Rows(e.RowIndex).Cells("ColBibID").Value
                HoldID = tgvSearch.Rows(e.RowIndex).Cells("ColHoldID").Value
            End If

            If IsHandled(HoldID) Then Exit Sub

            Dim columnName As String = tgvSearch.Columns(e.ColumnIndex).Name

            If columnName = tgvSearch.Columns("ColEdit").Name Then  'แก้ไข
                Dim frm As New FrmMainCheckin
                frm.getForm(BibID, HoldID, SerialMode.Editing)
                frm.MdiParent = PublicVar.MainForm
                frm.WindowState = FormWindowState.Maximized
                frm.Show()
            ElseIf columnName = tgvSearch.Columns("ColDel").Name Then 'ลบ
                If MessageBox.Show("ท่านต้องการลบระเบียน MARC Holdings นี้ใช่หรือไม่ ?", "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                    Fc.UpdateHold_DeleteHold(HoldID)
                    Fc.saveHistory(HoldID, 31)
                    NavigatePage(pageNo)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Reads CurrentRow without a Nothing check; cmsSearch_Opening cancels the menu when there is
    ''' no current row, so the menu only opens with one.
    ''' </summary>
    Private Sub cmsSearch_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles cmsSearch.ItemClicked
        Dim BibID As String = tgvSearch.CurrentRow.Cells("ColBibID").Value
        Dim HoldID As String = tgvSearch.CurrentRow.Cells("ColHoldID").Value

        ' Rows without a holding ID get no command at all, History included.
        If HoldID = "" Then Exit Sub

        ' Select Case True runs the first Case whose expression is True; each Case compares the
        ' clicked item by reference with one menu item.
        Select Case True
            Case e.ClickedItem Is cmiEdit
                If IsHandled(HoldID) Then Exit Sub
                Dim frm As New FrmMainCheckin
                frm.getForm(BibID, HoldID, SerialMode.Editing)
                frm.MdiParent = PublicVar.MainForm
                frm.WindowState = FormWindowState.Maximized
                frm.Show()
            Case e.ClickedItem Is cmiDelete
                If IsHandled(HoldID) Then Exit Sub
                If MessageBox.Show("ท่านต้องการลบระเบียน MARC Holdings นี้ใช่หรือไม่ ?", "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    Fc.UpdateHold_DeleteHold(HoldID)
                    Fc.saveHistory(HoldID, 31)
                    NavigatePage(pageNo)
                End If
            ' Unlike Edit and Delete, History does not consult IsHandled. It opens DlgRecHistory
            ' modally for the holding ID, with an empty second argument.
            Case e.ClickedItem Is cmiHistory
                Dim dlg As New DlgRecHistory(tgvSearch.CurrentRow.Cells("ColHoldID").Value, "")
                dlg.ShowDialog()
        End Select
    End Sub

    ''' <summary>
    ''' Opens the row's bibliographic record in the cataloging module, loaded from
    ''' Cataloging\Cataloging.exe under the application folder at run time rather than referenced at
    ''' build time.
    ''' </summary>
    Private Sub cmiOpenBib_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmiOpenBib.Click
        Dim BibID As String = tgvSearch.CurrentRow.Cells("ColBibID").Value
        If BibID = "" Then Exit Sub

        If File.Exists(My.Application.Info.DirectoryPath & "\Cataloging\Cataloging.exe") = False Then
            MessageBox.Show(getMessage("ระบบไม่รองรับงานจัดทำรายการ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        Dim ass As System.Reflection.Assembly = System.Reflection.Assembly.LoadFrom(My.Application.Info.DirectoryPath & "\Cataloging\Cataloging.exe")
        ' The type name is the assembly's own simple name plus ".FrmMarcEditor". If no such type
        ' exists, GetType returns Nothing and IsAssignableFrom(Nothing) is False, so nothing
        ' opens.
        Dim t As Type = ass.GetType(ass.GetName().Name & ".FrmMarcEditor")
        Dim IsLoadableModule As Boolean = GetType(BelsaVik.ItfMarcEditor).IsAssignableFrom(t)
        If IsLoadableModule Then
            ' Keeps a single editor of that type: the first control of the same type among the
            ' parent's controls is disposed before a new one is made.
            For Each con As Windows.Forms.Control In Me.Parent.Controls
                If con.GetType() Is t Then con.Dispose() : Exit For
            Next
            ' The instance is used only through ItfMarcEditor, so this code depends on the shared
            ' interface, not on the cataloging types.
            Dim obj As BelsaVik.ItfMarcEditor = Activator.CreateInstance(t)
            Dim frm As Windows.Forms.Form = obj.getForm(BibID, BelsaVik.OpenBibMode.HoldingMode)
            ' The editor's MDI parent is ParentForm, whereas the check-in forms use
            ' PublicVar.MainForm.
            frm.MdiParent = ParentForm
            frm.Dock = DockStyle.Fill
            frm.Show()
        End If

    End Sub

    ''' <summary>
    ''' Runs before the menu appears and can stop it. It is cancelled when there is no current row,
    ''' or when ColHHit sorts above "1" as text, matching the click handlers.
    ''' </summary>
    Private Sub cmsSearch_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cmsSearch.Opening
        If tgvSearch.CurrentRow Is Nothing Then
            e.Cancel = True
            Exit Sub
        End If

        If CStr(tgvSearch.CurrentRow.Cells(ColHHit.Name).Value) > "1" Then
            e.Cancel = True
            Exit Sub
        End If

        If isBasicSearch Then
            Select Case searchBasic.searchPart.searchType
                ' For call-number, volume/chronology and year searches on holdings or items, Edit,
                ' Delete and History are disabled. cmiOpenBib is not touched here, so it keeps
                ' whatever state it last had.
                Case SearchFrom.HoldingCallNoSearch, SearchFrom.HoldingVolChrnSearch, SearchFrom.HoldingYearSearch, SearchFrom.ItemCallNoSearch, SearchFrom.ItemVolChrnSearch, SearchFrom.ItemYearSearch
                    cmiEdit.Enabled = False
                    cmiDelete.Enabled = False
                    cmiHistory.Enabled = False
                Case Else
                    cmiEdit.Enabled = True
                    cmiDelete.Enabled = True
                    cmiHistory.Enabled = True
            End Select
        Else
            cmiEdit.Enabled = True
            cmiDelete.Enabled = True
            cmiHistory.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Differs from the click handler in three ways. A row whose ColHHit sorts above "1" is
    ''' expanded rather than ignored, editing is tied to ColKey instead of ColEdit, and in the two
    ''' basic-search branches a delete also calls Fc.deleteBibHandle.
    ''' </summary>
    Private Sub tgvSearch_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles tgvSearch.CellDoubleClick
        ' Only column index 1, the heading, reacts to a double-click: it opens a one-holding row's
        ' check-in. A RowIndex of -1 is the header row.
        If e.ColumnIndex <> 1 Then Exit Sub
        If e.RowIndex = -1 Then Exit Sub
        Dim index As Integer = tgvSearch.CurrentRow.Index
        Dim BibID As String = ""
        Dim HoldID As String = ""

        If CStr(tgvSearch.Rows(e.RowIndex).Cells("ColHHit").Value) > "1" Then
            ' The row is treated as a TreeGridNode and expanded to show its child rows; no form is
            ' opened for it.
            CType(tgvSearch.Rows(e.RowIndex), TreeGridNode).Expand()
            Exit Sub
        End If

        If isBasicSearch Then
            Select Case searchBasic.searchPart.searchType
                Case SearchFrom.Title, SearchFrom.Subject, SearchFrom.FirstTitle, SearchFrom.FirstSubject, SearchFrom.BibID, SearchFrom.HoldingID, SearchFrom.ISSN, SearchFrom.TitleSearch, SearchFrom.ContributorSearch, SearchFrom.SubjectSearch, SearchFrom.CallNumberSearch, _
                     SearchFrom.ISSNSearch, SearchFrom.ISBNSearch, _
                     SearchFrom.BarcodeSearch, _
                     SearchFrom.OwnerLibrarySearch, SearchFrom.OwnerProvinceSearch, SearchFrom.LocationSearch 'Bibliographic section
                    If CStr(tgvSearch.Rows(e.RowIndex).Cells("ColHoldID").Value) <> "" Then
                        BibID = tgvSearch.Rows(e.RowIndex).Cells("ColBibID").Value
                        HoldID = tgvSearch.Rows(e.RowIndex).Cells("ColHoldID").Value
                    End If

                    If IsHandled(HoldID) Then Exit Sub

                    Dim columnName As String = tgvSearch.Columns(e.ColumnIndex).Name

                    If columnName = ColKey.Name Then  'แก้ไข
                        Dim frm As New FrmMainCheckin
                        frm.getForm(BibID, HoldID, SerialMode.Editing)
                        frm.MdiParent = PublicVar.MainForm
                        frm.WindowState = FormWindowState.Maximized
                        frm.Show()
                    ElseIf columnName = tgvSearch.Columns("ColDel").Name Then 'ลบ
                        If MessageBox.Show("ท่านต้องการลบระเบียน MARC Holdings นี้ใช่หรือไม่ ?", "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                            Fc.UpdateHold_DeleteHold(HoldID)
                            ' Here the handle entry for the holding is removed between the holding
                            ' delete and the history entry. The advanced-search branch below does
                            ' not make this call.
                            Fc.deleteBibHandle(HoldID)
                            Fc.saveHistory(HoldID, 31)
                            NavigatePage(pageNo)
                        End If
                    End If
                ' This holding list has no LocationBibSearch, so on double-click that search type
                ' falls out of the Select Case and nothing happens.
                Case SearchFrom.HoldingLocationSearch, SearchFrom.HoldingStatSearch, SearchFrom.ItemLocationSearch, SearchFrom.ItemStatSearch 'Holding Section
                    If CStr(tgvSearch.Rows(e.RowIndex).Cells("ColHoldID").Value) <> "" Then
                        BibID = tgvSearch.Rows(e.RowIndex).Cells("ColBibID").Value
                        HoldID = tgvSearch.Rows(e.RowIndex).Cells("ColHoldID").Value
                    End If

                    If IsHandled(HoldID) Then Exit Sub

                    Dim columnName As String = tgvSearch.Columns(e.ColumnIndex).Name

                    If columnName = ColKey.Name Then  'แก้ไข
                        Dim frm As New FrmMainCheckin
                        frm.getForm(BibID, HoldID, SerialMode.Editing)
                        frm.MdiParent = PublicVar.MainForm
                        frm.WindowState = FormWindowState.Maximized
                        frm.Show()
                    ElseIf columnName = tgvSearch.Columns("ColDel").Name Then 'ลบ
                        ' This prompt passes its text through getMessage, while the other delete
                        ' prompts show the text directly.
                        If MessageBox.Show(getMessage("ท่านต้องการลบระเบียน MARC Holdings นี้ใช่หรือไม่ ?"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                            Fc.UpdateHold_DeleteHold(HoldID)
                            Fc.deleteBibHandle(HoldID)
                            Fc.saveHistory(HoldID, 31)
                            NavigatePage(pageNo)
                        End If
                    End If
            End Select
        Else
            If CStr(tgvSearch.Rows(e.RowIndex).Cells("ColHoldID").Value) <> "" Then
                BibID = tgvSearch.Rows(e.RowIndex).Cells("ColBibID").Value
                HoldID = tgvSearch.Rows(e.RowIndex).Cells("ColHoldID").Value
            End If

            If IsHandled(HoldID) Then Exit Sub

            Dim columnName As String = tgvSearch.Columns(e.ColumnIndex).Name

            If columnName = ColKey.Name Then  'แก้ไข
                Dim frm As New FrmMainCheckin
                frm.getForm(BibID, HoldID, SerialMode.Editing)
                frm.MdiParent = PublicVar.MainForm
                frm.WindowState = FormWindowState.Maximized
                frm.Show()
            ElseIf columnName = tgvSearch.Columns("ColDel").Name Then 'ลบ
                If MessageBox.Show("ท่านต้องการลบระเบียน MARC Holdings นี้ใช่หรือไม่ ?", "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                    Fc.UpdateHold_DeleteHold(HoldID)
                    Fc.saveHistory(HoldID, 31)
                    NavigatePage(pageNo)
                End If
            End If
        End If
    End Sub

#End Region
#Region "Supporting class"


    ''' <summary>
    ''' Pairs a location's ID with its name, both as auto-implemented properties.
    ''' </summary>
    Class Locations
        Public Property LocationID As String
        Public Property LocationName As String
    End Class

    ''' <summary>
    ''' Pairs a language code with its name as public fields.
    ''' </summary>
    Class Languages
        Public LangCode As String
        Public LangName As String
    End Class


    ''' <summary>
    ''' Holds three SQL texts for one search, for results, total and facets, each with its own
    ''' parameter list so each query carries its own parameters.
    ''' </summary>
    Class ListSQL
        Public Search As String
        Public Total As String
        Public Facet As String
        Public SearchParam As Generic.List(Of BelsaVik.Database.SQLParam)
        Public TotalParam As Generic.List(Of BelsaVik.Database.SQLParam)
        Public FacetParam As Generic.List(Of BelsaVik.Database.SQLParam)
    End Class

    ''' <summary>
    ''' One search result held entirely as strings. The hit and hhit counts are text too, matching
    ''' the text comparison made on ColHHit in the handlers.
    ''' </summary>
    Class SearchResult
        Public likeKeyword As String
        Public title As String

        Public hit As String
        Public hhit As String
        Public holdingid As String
        Public bibid As String
        Public itemid As String
        Public indexid As String
        Public bibstatusid As String
    End Class

    ''' <summary>
    ''' Builds the controls for one condition row of the advanced search: a boolean box, a NOT check
    ''' box, a field box, an operator box, a value box, a group number box and delete/insert icons.
    ''' The ReadOnly properties are set once in the constructor through their backing fields. The
    ''' controls are created here but not added to any container, so the caller places them.
    ''' </summary>
    Friend Class AdvancedControl
        Public ReadOnly Property TextboxBoolean As TextBox
        Public ReadOnly Property TextboxField As TextBox
        Public ReadOnly Property TextboxOperation As TextBox
        Public ReadOnly Property TextboxValue As TextBox
        Public ReadOnly Property TextboxGroup As TextBox
        Public ReadOnly Property CheckboxNot As CheckBox
        Public ReadOnly Property PictureboxDel As PictureBox
        Public ReadOnly Property PictureboxIns As PictureBox

        ''' <summary>
        ''' id is appended to every control name, so each row needs a distinct id to keep the names
        ''' unique. The defaults are And, the Title field in the Tag, Like and group 1. Every text
        ''' box except the value box is read-only, so those values change only from code.
        ''' </summary>
        Public Sub New(id As String)
            'Boolean
            _TextboxBoolean = New TextBox() With {.BackColor = Color.White, _
                                   .Name = "txtBoolean" & id, _
                                   .ReadOnly = True, _
                                   .Size = New System.Drawing.Size(45, 23), _
                                   .TextAlign = HorizontalAlignment.Center, _
                                   .Text = "And"}
            'Not
            _CheckboxNot = New CheckBox() With {.AutoSize = True, _
                                 .Name = "chkNot" & id, _
                                 .Padding = New Padding(4, 4, 0, 0)}
            'Field
            _TextboxField = New TextBox() With {.BackColor = Color.White, _
                                       .Name = "txtField" & id, _
                                       .ReadOnly = True, _
                                       .Size = New Size(156, 23), _
                                       .Text = "ชื่อเรื่อง", _
                                       .Tag = AdvSearchFrom.Title}
            'Operation
            _TextboxOperation = New TextBox() With {.BackColor = Color.White, _
                                      .Name = "txtOperation" & id, _
                                      .ReadOnly = True, _
                                      .Size = New Size(68, 23), _
                                      .TextAlign = HorizontalAlignment.Center, _
                                      .Text = "Like"}
            'Value
            _TextboxValue = New TextBox() With {.BackColor = Color.White, _
                                   .Dock = DockStyle.Top, _
                                   .Name = "txtValue" & id}
            'Group Text
            _TextboxGroup = New TextBox() With {.BackColor = Color.White, _
                                   .Name = "txtGroup" & id, _
                                   .ReadOnly = True, _
                                   .Size = New System.Drawing.Size(36, 23), _
                                   .TextAlign = System.Windows.Forms.HorizontalAlignment.Right, _
                                   .Text = "1"}
            'Delete
            _PictureboxDel = New PictureBox() With {.Cursor = Cursors.Hand, _
                                   .Image = My.Resources.GridDelete16, _
                                   .Name = "ptbDel" & id, _
                                   .Size = New Size(22, 22), _
                                   .SizeMode = PictureBoxSizeMode.AutoSize}
            'Insert
            _PictureboxIns = New PictureBox() With {.Cursor = Cursors.Hand, _
                                   .Image = My.Resources.GridAdd16, _
                                   .Name = "ptbIns" & id, _
                                   .Size = New Size(22, 22), _
                                   .SizeMode = PictureBoxSizeMode.AutoSize}
        End Sub
    End Class
#End Region


End Class
