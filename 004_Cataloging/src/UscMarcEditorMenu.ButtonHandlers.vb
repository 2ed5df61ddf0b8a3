' Turns the MARC editor's toolbar and drop-down menu clicks into events that carry the user's
' choice, such as a file name, color, font, symbol, template id or export format. Most handlers
' only raise an event, while dialog-driven ones raise it only when the dialog returns OK.
' Worksheet color, font and sort choices are written to LocalSettings and saved before their event
' is raised, so subscribers that read the settings see the new value. Each main button reuses its
' drop-down handler with a default item. VerifyTag checks a tag id, and then a field's indicators
' and subfields, against the BibTag, BibIndicator and BibSubfield tables of the CatData it is
' built with; it returns a localized message for the first rule broken, or an empty string.
Imports BelsaVik
Partial Public Class UscMarcEditorMenu
    Inherits System.Windows.Forms.UserControl

#Region "Event"
    ''' <summary>
    ''' Each delegate fixes the argument list of the matching Menu event raised by the handlers
    ''' below; the control only gathers input and leaves the editing work to subscribers.
    ''' </summary>
    Public Delegate Sub MenuOpenMarcFileEventHandler(ByVal filename As String)
    Public Delegate Sub MenuOpenDraftFileEventHandler(ByVal recordList As List(Of String))
    Public Delegate Sub MenuOpenNonMarcEventHandler()
    Public Delegate Sub MenuOpenMetaFileEventHandler(ByVal filename As String)
    Public Delegate Sub MenuOpenMediaFileEventHandler(ByVal filename As String)
    Public Delegate Sub MenuExportRecordEventHandler(ByVal format As ExportFormat)
    Public Delegate Sub MenuPrintMarcClickEventHandler()
    Public Delegate Sub MenuGridColorChangeEventHandler(ByVal color As Color)
    Public Delegate Sub MenuGridFontChangeEventHandler(ByVal gridFont As Font)
    Public Delegate Sub MenuGridLineChangeEventHandler(ByVal showGrid As Boolean)
    Public Delegate Sub MenuHelpMarcEventHandler()

    Public Delegate Sub MenuViewCardEventHandler()
    Public Delegate Sub MenuViewMetaEventHandler()
    Public Delegate Sub MenuViewRDAEventHandler()

    Public Delegate Sub MenuCopyRecordEventHandler()
    Public Delegate Sub MenuPasteRecordEventHandler()

    Public Delegate Sub MenuNewRecordEventHandler()
    Public Delegate Sub MenuSaveRecordEventHandler()
    Public Delegate Sub MenuDeleteRecordEventHandler()

    Public Delegate Sub MenuMoveAutoEventHandler(ByVal auto As Boolean)
    Public Delegate Sub MenuMoveUpEventHandler()
    Public Delegate Sub MenuMoveDownEventHandler()
    Public Delegate Sub MenuMediaUploadEventHandler()

    Public Delegate Sub MenuTagInsertEventHandler()
    Public Delegate Sub MenuTagRemoveEventHandler()
    Public Delegate Sub MenuTagRepeatEventHandler()
    Public Delegate Sub MenuInsertSymbolEventHandler(ByVal symbol As String)

    Public Delegate Sub MenuTemplateChangeEventHandler(ByVal templateid As String)

    Public Delegate Sub MenuUnionDownLoadEventHandler(ByVal marc As String)

#End Region

#Region "Button"

    ''' <summary>
    ''' The dialog opens on the stored color. RaiseEvent is inside the Try, so an exception from a
    ''' subscriber is shown in the same warning box as a failed save.
    ''' </summary>
    Private Sub btnBkColor_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles btnBkColor.Click
        Dim dlgBackColor As New ColorDialog()
        dlgBackColor.Color = LocalSettings.Default.WorksheetBackColor
        If dlgBackColor.ShowDialog = DialogResult.OK Then
            Try
                LocalSettings.Default.WorksheetBackColor = dlgBackColor.Color
                LocalSettings.Default.Save()
                RaiseEvent MenuGridColorChange(LocalSettings.Default.WorksheetBackColor)
            Catch ex As Exception
                MessageBox.Show(MessageLanguage.getMessage(GetType(FrmMarcEditor), "ไม่สามารถกำหนดสีพื้นหลังได้ เนื่องจาก {0}", ex.ToString), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Works like the background color handler. The stored font seeds the dialog, and it is saved
    ''' before subscribers get it.
    ''' </summary>
    Private Sub btnFont_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles btnFont.Click
        Dim dlgFont As New FontDialog()
        dlgFont.Font = LocalSettings.Default.WorksheetFont
        If dlgFont.ShowDialog = DialogResult.OK Then
            Try
                LocalSettings.Default.WorksheetFont = dlgFont.Font
                LocalSettings.Default.Save()
                RaiseEvent MenuGridFontChange(LocalSettings.Default.WorksheetFont)
            Catch ex As Exception
                MessageBox.Show(MessageLanguage.getMessage(GetType(FrmMarcEditor), "ไม่สามารถกำหนดแบบอักษรได้ เนื่องจาก {0}", ex.ToString), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Both text boxes are read back by index in the order they were added: 0 is the first, 1 the
    ''' second. Nothing is raised unless the connection opens, the logon returns an object with a
    ''' non-empty SessionID, and load2Local returns non-empty MARC text for _BibID.
    ''' </summary>
    Private Sub btnUCDown_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles btnUCDown.Click
        Using logon As New FrmInputBox("ระบบสหบรรณานุกรม", "โปรดกรอกชื่อผู้ใช้และรหัสผ่าน")
        logon.addTextBox("ชื่อผู้ใช้", "", True, AddressOf requireValue, False)
        logon.addTextBox("รหัสผ่าน", "", True, AddressOf requireValue, True)
        If logon.ShowDialog = DialogResult.OK Then
            Dim bibobj = New UnionCatalog()
            If bibobj.OpenConnection Then
                Dim lms As lmsservice.LibrarianInfo = bibobj.getLogon(logon.getResultControl(0).Text, logon.getResultControl(1).Text)
                If Not lms Is Nothing AndAlso lms.SessionID <> "" Then
                    ' The record is requested with the LocationID of the logged-on user, not a
                    ' location chosen in this control.
                    Dim bibMARC = bibobj.load2Local(_BibID, lms.LocationID)
                    If bibMARC = "" Then
                        MessageBox.Show("ไม่พบระเบียนบรรณานุกรม", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Else
                        RaiseEvent MenuUnionDownLoad(bibMARC)
                    End If
                End If
            End If
        End If
        End Using
    End Sub

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles btnPrint.Click
        RaiseEvent MenuPrintMarcClick()
    End Sub

    ''' <summary>
    ''' The main button skips the drop-down and behaves as if the MARC item were picked.
    ''' </summary>
    Private Sub btnOpenFile_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles btnOpenFile.Click
        cmsOpenFile_ItemClicked(Nothing, New ToolStripItemClickedEventArgs(tmiOpenMarc))
    End Sub

    ''' <summary>
    ''' Select Case True runs the first Case whose reference comparison is true. An item that
    ''' matches none of the three does nothing after the strip closes.
    ''' </summary>
    Private Sub cmsOpenFile_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles cmsOpenFile.ItemClicked
        cmsOpenFile.Close()
        Select Case True
            Case e.ClickedItem Is tmiOpenMarc
                Dim dlgOpenFile As New OpenFileDialog
                dlgOpenFile.RestoreDirectory = True
                dlgOpenFile.SupportMultiDottedExtensions = True
                ' SupportMultiDottedExtensions lets a pattern be matched against a name with
                ' several dots as a whole extension.
                dlgOpenFile.Filter = "MARC files|*.mrc;*.marc|XML files|*.xml|All files|*.*"

                If dlgOpenFile.ShowDialog = Windows.Forms.DialogResult.OK Then
                    RaiseEvent MenuOpenMarcFile(dlgOpenFile.FileName)
                End If
            Case e.ClickedItem Is tmiOpenDc
                Dim dlgOpenFile As New OpenFileDialog
                dlgOpenFile.RestoreDirectory = True
                dlgOpenFile.SupportMultiDottedExtensions = True
                dlgOpenFile.Filter = "XML files|*.xml|Text files|*.txt"
                If dlgOpenFile.ShowDialog = Windows.Forms.DialogResult.OK Then
                    RaiseEvent MenuOpenMetaFile(dlgOpenFile.FileName)
                End If
            Case e.ClickedItem Is tmiOpenMedia
                Dim dlgOpenFile As New OpenFileDialog
                dlgOpenFile.RestoreDirectory = True
                dlgOpenFile.SupportMultiDottedExtensions = True
                dlgOpenFile.Filter = "PDF files|*.pdf|JPG files|*.jpg;*.jpeg|PNG files|*.png|GIF|*.gif|MS Word files|*.doc;*.docx|MS Excel files|*.xls;*.xlsx"

                If dlgOpenFile.ShowDialog = Windows.Forms.DialogResult.OK Then
                    RaiseEvent MenuOpenMediaFile(dlgOpenFile.FileName)
                End If

        End Select

    End Sub

    Private Sub btnSetting_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles btnSetting.Click
        Using curform As New FrmPasteConfig
            curform.ShowDialog()
        End Using
    End Sub

    Private Sub btnCopy_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles btnCopy.Click
        RaiseEvent MenuCopyRecord()
    End Sub

    Private Sub btnPaste_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles btnPaste.Click
        RaiseEvent MenuPasteRecord()
    End Sub

    ''' <summary>
    ''' The main view button defaults to the card view item.
    ''' </summary>
    Private Sub btnView_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles btnView.Click
        cmsView_ItemClicked(Nothing, New ToolStripItemClickedEventArgs(tmiCardView))
    End Sub

    Private Sub cmsView_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles cmsView.ItemClicked
        cmsView.Close()

        Select Case True
            Case e.ClickedItem Is tmiCardView
                RaiseEvent MenuViewCard()
            Case e.ClickedItem Is tmiDCView
                RaiseEvent MenuViewMeta()
            Case e.ClickedItem Is tmiRDAView
                RaiseEvent MenuViewRDA()
        End Select
    End Sub

    ''' <summary>
    ''' Reads every non-empty .draft file in the Draft folder under the application directory as
    ''' UTF-8 text, one list entry per file. Zero-length files are skipped, and the event is raised
    ''' only when at least one file was read.
    ''' </summary>
    Private Sub btnDraft_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles btnDraft.Click
        Dim lstRec As New List(Of String)
        For Each filename In IO.Directory.GetFiles(My.Application.Info.DirectoryPath & "/Draft", "*.draft")
            If New IO.FileInfo(filename).Length = 0 Then Continue For

            ' FileShare.Read lets other readers keep the file open while it is read here.
            Dim filestram = New IO.FileStream(filename, IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.Read)
            Dim r = New IO.StreamReader(filestram, System.Text.Encoding.UTF8)
            Dim rdata = r.ReadToEnd()
            r.Close()
            filestram.Close()
            lstRec.Add(rdata)
        Next
        If lstRec Is Nothing OrElse lstRec.Count = 0 Then
            MessageBox.Show("ไม่พบระเบียนที่บันทึกไม่สำเร็จ", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        RaiseEvent MenuOpenDraftFile(lstRec)
    End Sub

    Private Sub btnNonMARC_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles btnNonMARC.Click
        RaiseEvent MenuOpenNonMarc()
    End Sub

    ''' <summary>
    ''' SelectState on means automatic sorting, which disables manual up and down moves. Off
    ''' re-enables them. The stored value, not a local copy, is passed to MenuMoveAuto.
    ''' </summary>
    Private Sub btnSort_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles btnSort.Click
        Try
            If btnSort.SelectState Then
                btnSort.SelectState = False
                btnMoveDown.Enabled = True
                btnMoveUp.Enabled = True
            Else
                btnSort.SelectState = True
                btnMoveDown.Enabled = False
                btnMoveUp.Enabled = False
            End If
            LocalSettings.Default.WorksheetSort = btnSort.SelectState
            LocalSettings.Default.Save()
            RaiseEvent MenuMoveAuto(LocalSettings.Default.WorksheetSort)
        Catch ex As Exception
            MessageBox.Show(MessageLanguage.getMessage(GetType(FrmMarcEditor), "ไม่สามารถกำหนดการเรียงลำดับได้ เนื่องจาก {0}", ex.ToString), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Sub btnMoveUp_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles btnMoveUp.Click
        RaiseEvent MenuMoveUp()
    End Sub

    Private Sub btnMoveDown_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles btnMoveDown.Click
        RaiseEvent MenuMoveDown()
    End Sub

    Private Sub btnUpLink_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles btnUpLink.Click
        RaiseEvent MenuMediaUpload()
    End Sub

    Private Sub btnAddTag_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles btnAddTag.Click
        RaiseEvent MenuTagInsert()
    End Sub

    Private Sub btnRemTag_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles btnRemTag.Click
        RaiseEvent MenuTagRemove()
    End Sub

    Private Sub btnRepTag_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles btnRepTag.Click
        RaiseEvent MenuTagRepeat()
    End Sub

    ''' <summary>
    ''' The symbol is taken from the dialog only on OK. The Using block disposes the form after
    ''' getSymbol is read.
    ''' </summary>
    Private Sub btnSymbol_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles btnSymbol.Click
        Using frmSymbol As New FrmUnicodeSymbol
            If frmSymbol.ShowDialog = Windows.Forms.DialogResult.OK Then
                RaiseEvent MenuInsertSymbol(frmSymbol.getSymbol)
            End If
        End Using
    End Sub

    ''' <summary>
    ''' With an empty template menu nothing happens. Otherwise the first menu item goes through the
    ''' item handler. The event is then raised with the templateid of the row whose isdefault is
    ''' "Y", or with the first row's templateid when no row is marked.
    ''' </summary>
    Private Sub btnTemplate_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles btnTemplate.Click
        If cmsTemplate.Items.Count > 0 Then
            cmsTemplate_ItemClicked(Nothing, New ToolStripItemClickedEventArgs(cmsTemplate.Items(0)))
            Dim defaultRow = Templates.AsEnumerable().FirstOrDefault(Function(r) r("isdefault").ToString() = "Y")
            If defaultRow Is Nothing Then
                RaiseEvent MenuTemplateChange(_Templates.Rows(0)("templateid").ToString())
            Else
                RaiseEvent MenuTemplateChange(defaultRow("templateid").ToString())
            End If
        End If
    End Sub

    ''' <summary>
    ''' A menu item with no Tag opens template management. Any other item passes its Tag to
    ''' MenuTemplateChange as the template id.
    ''' </summary>
    Private Sub cmsTemplate_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles cmsTemplate.ItemClicked
        cmsTemplate.Close()
        If e.ClickedItem.Tag Is Nothing Then
            ' Show Form Template Manangement
            Dim mm = System.Reflection.Assembly.LoadFrom(My.Application.Info.DirectoryPath & "\PolicyManagement\PolicyManagement.exe")
            Dim ty = mm.GetType(mm.GetName.Name & ".FrmTemplateList")
            If ty Is Nothing Then Exit Sub

            ' An open MDI child of that exact type is brought forward instead of opening a second
            ' copy.
            Dim frm = PublicVar.MainForm.MdiChildren.FirstOrDefault(Function(c) c.GetType().Equals(ty))
            If frm Is Nothing Then
                ' The type is created only if it implements ItfTemplateList, through its
                ' parameterless constructor. Its getForm result for TemplateType.CAT is shown
                ' maximized inside the main form.
                If GetType(ItfTemplateList).IsAssignableFrom(ty) Then
                    Dim sform As ItfTemplateList = CType(System.Activator.CreateInstance(ty), ItfTemplateList)
                    Dim baseform = sform.getForm(TemplateType.CAT)
                    baseform.MdiParent = PublicVar.MainForm
                    baseform.WindowState = FormWindowState.Maximized
                    baseform.Show()
                End If
            Else
                frm.Select()
            End If

        Else
            RaiseEvent MenuTemplateChange(e.ClickedItem.Tag)
        End If
    End Sub

    Private Sub btnNewBib_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles btnNewBib.Click
        RaiseEvent MenuNewRecord()
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles btnDelete.Click
        RaiseEvent MenuDeleteRecord()
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles btnSave.Click
        RaiseEvent MenuSaveRecord()
    End Sub

    ''' <summary>
    ''' The save button defaults to plain MARC export.
    ''' </summary>
    Private Sub btnSaveMarc_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles btnSaveMarc.Click
        cmsExport_ItemClicked(Nothing, New ToolStripItemClickedEventArgs(tmiMarc))
    End Sub

    Private Sub cmsExport_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles cmsExport.ItemClicked
        cmsExport.Close()
        ' Unlike the other menus, items are matched by their Name strings, not by reference. An
        ' item whose name matches none of the four formats raises nothing.
        Select Case e.ClickedItem.Name
            Case tmiMarc.Name
                RaiseEvent MenuExportRecord(ExportFormat.MARC)
            Case tmiXml.Name
                RaiseEvent MenuExportRecord(ExportFormat.MARCXML)
            Case tmiMods.Name
                RaiseEvent MenuExportRecord(ExportFormat.MODS)
            Case tmiDtd.Name
                RaiseEvent MenuExportRecord(ExportFormat.DTD)
        End Select

    End Sub

#End Region

    Private Sub UscMarcEditorMenu_Load(ByVal sender As System.Object, ByVal e As EventArgs) Handles MyBase.Load
        ' Mono sizes neither the hosted panels nor the tool strip to their contents: they take their
        ' preferred sizes once the form has its language and font.
        For Each host As ToolStripControlHost In tspMainMenu.Items.OfType(Of ToolStripControlHost)().Concat(tspRightMenu.Items.OfType(Of ToolStripControlHost)())
            ' Sizes every hosted control in both strips to its preferred size.
            host.Control.Size = host.Control.PreferredSize
        Next
        tspMainMenu.AutoSize = False
        ' The strip height is the tallest item's preferred height plus its vertical margin, plus
        ' the strip's vertical padding. For example, an item 40 high with margins of 2 and 2, on a
        ' strip padded 1 and 1, gives 46.
        tspMainMenu.Height = tspMainMenu.Items.Cast(Of ToolStripItem).Max(Function(i) i.GetPreferredSize(Size.Empty).Height + i.Margin.Vertical) + tspMainMenu.Padding.Vertical
        ' The cover is loaded only at run time, and only once a BibID has been set.
        If Not Me.DesignMode AndAlso Not BibID Is Nothing Then
            UscBookCover1.Nevigate(BibID)
        End If
    End Sub

End Class

''' <summary>
''' Validates MARC tag ids and field contents against the rule tables of the CatData passed in. Each
''' check returns at the first broken rule.
''' </summary>
Public Class VerifyTag

    ''' <summary>
    ''' Supplies the BibTag, BibIndicator and BibSubfield rows that every check looks up.
    ''' </summary>
    Private _dsData As CatData

    Public Sub New(ByVal dsData As CatData)
        _dsData = dsData
    End Sub
    ''' <summary>
    ''' The caller supplies these functions, and each receives the row id given to ip as its
    ''' exceptrow argument.
    ''' </summary>
    Public Delegate Function CheckExistTag(ByVal tagid As String, ByVal exceptrow As Integer) As Boolean
    Public Delegate Function CheckMainEntry(ByVal exceptrow As Integer) As Boolean
    Public Delegate Function CheckSeries(ByVal exceptrow As Integer) As Boolean

    ''' <summary>
    ''' Checks run in this order: format, defined tag, non-repeatable tag already present, 1xx via
    ''' mainentryFunc, then 130 or 240 via seriesFunc. The first failure's message is returned.
    ''' </summary>
    Public Function ip(ByVal tagid As String, ByVal rowid As Integer, ByVal existFunc As CheckExistTag, ByVal mainentryFunc As CheckMainEntry, ByVal seriesFunc As CheckSeries) As String
        Dim tag As String = tagid
        Dim msg As String = ""
        ' Or evaluates both sides. "24A" fails as non-numeric and "2450" fails on length, while
        ' "245" goes on to the table checks.
        If Not IsNumeric(tag) Or Not Len(tag) = 3 Then
            Return MessageLanguage.getMessage(Me.GetType(), "เขตข้อมูลต้องเป็นตัวเลข 3 หลักเท่านั้น")
        End If
        If Not _dsData.BibTag.Any(Function(r) r.TagID = tag) Then
            Return MessageLanguage.getMessage(Me.GetType(), "เขตข้อมูล {0} ไม่ได้กำหนดให้ใช้ในระบบ", tag)
        End If
        ' existFunc is asked only when the tag has a row with Repeatable false, so repeatable tags
        ' never call it.
        If _dsData.BibTag.Any(Function(r) r.TagID = tag AndAlso Not r.Repeatable) AndAlso existFunc.Invoke(tag, rowid) Then
            Return MessageLanguage.getMessage(Me.GetType(), "เขตข้อมูล {0} ไม่สามารถซ้ำได้", tag)
        End If
        ' Any tag starting with "1", such as 100 or 130, asks mainentryFunc.
        If tag.StartsWith("1") AndAlso mainentryFunc.Invoke(rowid) Then
            Return MessageLanguage.getMessage(Me.GetType(), "ไม่อนุญาตให้เขตข้อมูล 1xx มีมากกว่าหนึ่งได้")
        End If
        If (tag = "130" OrElse tag = "240") AndAlso seriesFunc.Invoke(rowid) Then
            Return MessageLanguage.getMessage(Me.GetType(), "เขตข้อมูล 130 และ 240 มีได้ อย่างใดอย่างหนึ่ง")
        End If

        Return msg
    End Function

    ''' <summary>
    ''' Checks indicators and then each subfield of one field. It returns a message for the first
    ''' problem, or an empty string when nothing is wrong.
    ''' </summary>
    Public Function VerifyData(ByVal tagid As String, ByVal ind1 As String, ByVal ind2 As String, ByVal data As String) As String
        Dim tag As String = tagid
        Dim msg As String = ""
        ' This is a string comparison, so "001" to "009", and an empty tag, return at once. "245"
        ' is checked.
        If tag <= "009" Then Return msg
        If data = "" Then Return msg
        ' "#" after trimming skips the indicator lookup. Any other value, including a blank, must
        ' match an IndicatorCode row for this tag and position exactly as given, untrimmed.
        If ind1.Trim <> "#" AndAlso Not _dsData.BibIndicator.Any(Function(r) r.TagID = tag AndAlso r.IndicatorNo = 1 AndAlso r.IndicatorCode = ind1) Then
            Return MessageLanguage.getMessage(Me.GetType(), "indicator ตำแหน่งที่ 1 ในขตข้อมูล {0} ไม่ถูกต้อง", tag)
        End If
        If ind2.Trim <> "#" AndAlso Not _dsData.BibIndicator.Any(Function(r) r.TagID = tag AndAlso r.IndicatorNo = 2 AndAlso r.IndicatorCode = ind2) Then
            Return MessageLanguage.getMessage(Me.GetType(), "indicator ตำแหน่งที่ 2 ในขตข้อมูล {0} ไม่ถูกต้อง", tag)
        End If
        data = Disp2Marc(data)
        ' Char 31 is the MARC subfield delimiter. Text that does not start with it is treated as
        ' subfield a, so "Title" becomes delimiter, "a", "Title".
        If Not data.StartsWith(ChrW(31)) Then data = ChrW(31) & "a" & data
        ' Because the data now starts with a delimiter, the first element of the split is empty.
        ' The length check below skips it.
        Dim subs = data.Split(ChrW(31))
        For Each s In subs
            If s.Trim.Length = 0 Then
                Continue For
            End If
            ' Subfield code "0" is exempt from every subfield rule here.
            If Mid(s, 1, 1) = "0" Then
                Continue For
            End If

            ' The code is the first character of each piece and is compared case-insensitively
            ' with the table.
            If Not _dsData.BibSubfield.Any(Function(r) r.TagID = tag AndAlso r.Subfield.ToLower = Mid(s, 1, 1).ToLower) Then
                Return MessageLanguage.getMessage(Me.GetType(), "เขตข้อมูลย่อย {0} ในเขตข้อมูล {1} ไม่ได้กำหนดให้ใช้ในระบบ", Mid(s, 1, 1), tag)
            End If
            ' A code with nothing after it once trimmed fails. For example, the piece "c" or "c "
            ' gives length 1.
            If s.Trim.Length < 2 Then
                Return MessageLanguage.getMessage(Me.GetType(), "เขตข้อมูลย่อย {0} ในเขตข้อมูล {1} เป็นค่าว่าง", Mid(s, 1, 1), tag)
            End If
            ' The count below compares codes case-sensitively; the rule is looked up as in the
            ' existence check above. The error is returned at the first occurrence of the repeated code.
            If subs.Count(Function(c) Mid(c, 1, 1) = Mid(s, 1, 1)) > 1 Then
                ' With pieces "aX", "bY" and "aZ", the count for "a" is 2, so a non-repeatable "a"
                ' rule reports the first "aX".
                If _dsData.BibSubfield.Any(Function(r) r.TagID = tag AndAlso r.Subfield.ToLower = Mid(s, 1, 1).ToLower AndAlso Not r.Repeatable) Then
                    Return MessageLanguage.getMessage(Me.GetType(), "เขตข้อมูลย่อย {0} ในเขตข้อมูล {1} ไม่สามารถซ้ำได้", Mid(s, 1, 1), tag)
                End If
            End If
        Next
        ' Every piece passed, so the empty message is returned.
        Return msg
    End Function

End Class
