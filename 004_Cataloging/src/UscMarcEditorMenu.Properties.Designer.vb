Partial Class UscMarcEditorMenu
    Inherits System.Windows.Forms.UserControl

    Private _WorkMode As BelsaVik.OpenBibMode = BelsaVik.OpenBibMode.None

    Public Sub New()
        InitializeComponent()
        tspMainMenu.Renderer = New ToolStripNoBorderRenderer()
        tspRightMenu.Renderer = New ToolStripNoBorderRenderer()
        tspMainMenu.Items.Add(New ToolStripControlHost(tlpMenu1) With {.Margin = New Padding(1)})
        tspMainMenu.Items.Add(New ToolStripSeparator())
        tspMainMenu.Items.Add(New ToolStripControlHost(tlpMenu2) With {.Margin = New Padding(1)})
        tspMainMenu.Items.Add(New ToolStripSeparator())
        tspMainMenu.Items.Add(New ToolStripControlHost(tlpMenu8) With {.Margin = New Padding(1)})
        tspMainMenu.Items.Add(New ToolStripSeparator())
        tspMainMenu.Items.Add(New ToolStripControlHost(tlpMenu3) With {.Margin = New Padding(1)})
        tspMainMenu.Items.Add(New ToolStripSeparator())
        tspMainMenu.Items.Add(New ToolStripControlHost(tlpMenu4) With {.Margin = New Padding(1)})
        tspMainMenu.Items.Add(New ToolStripSeparator())
        tspMainMenu.Items.Add(New ToolStripControlHost(tlpMenu5) With {.Margin = New Padding(1)})
        tspMainMenu.Items.Add(New ToolStripSeparator())
        tspMainMenu.Items.Add(New ToolStripControlHost(tlpMenu6) With {.Margin = New Padding(1)})
        tspMainMenu.Items.Add(New ToolStripSeparator())
        tspMainMenu.Items.Add(New ToolStripControlHost(tlpMenu7) With {.Margin = New Padding(1)})
        tspRightMenu.Items.Add(New ToolStripSeparator())
        ' No smaller than designed: Mono leaves the cover, which spans the panel's rows, out of its size.
        tlpOther.MinimumSize = tlpOther.Size
        tspRightMenu.Items.Add(New ToolStripControlHost(tlpOther) With {.Margin = New Padding(1)})
        WorkMode = BelsaVik.OpenBibMode.NewRecord
    End Sub

    <System.ComponentModel.DefaultValue(1)>
    Public Property WorkMode As BelsaVik.OpenBibMode
        Get
            Return _WorkMode
        End Get
        Set(value As BelsaVik.OpenBibMode)
            If Not (_WorkMode = value) Then
                _WorkMode = value
                Dim d As Boolean = Not (value = BelsaVik.OpenBibMode.ViewRecord)
                Dim e As Boolean = value = BelsaVik.OpenBibMode.EditRecord OrElse value = BelsaVik.OpenBibMode.EditFromList
                btnSave.Enabled = d
                btnDelete.Enabled = e
                btnOpenFile.Enabled = d
                btnTemplate.Enabled = d
                btnNonMARC.Enabled = d
                btnItem.Enabled = e
                btnHolding.Enabled = e
                btnUCUp.Enabled = e
                btnUCDown.Enabled = e
                btnPaste.Enabled = d
                btnSetting.Enabled = d
                btnAddTag.Enabled = d
                btnRemTag.Enabled = d
                btnRepTag.Enabled = d
                btnMoveUp.Enabled = d AndAlso Not BelsaVik.LocalSettings.Default.WorksheetSort
                btnMoveDown.Enabled = d AndAlso Not BelsaVik.LocalSettings.Default.WorksheetSort
                btnUpLink.Enabled = d
                btnSymbol.Enabled = d
                btnPreview.Enabled = e
                UscBookCover1.Visible = e OrElse value = BelsaVik.OpenBibMode.ViewRecord
                UscBookCover1.ViewOnly = value = BelsaVik.OpenBibMode.ViewRecord
            End If
        End Set
    End Property

    <System.ComponentModel.Browsable(False)>
    Public Property BibID As String

    Public Property Templates As DataTable
        Private Get
            Return _Templates
        End Get
        Set(value As DataTable)
            _Templates = value
            If value Is Nothing Then Return
            cmsTemplate.Items.Clear()
            Dim c As ToolStripMenuItem
            For Each f As DataRow In value.Rows
                c = New ToolStripMenuItem()
                c.Text = f("templatename").ToString()
                c.Tag = f("templateid").ToString()
                If f("ownerid").ToString() <> BelsaVik.Member.Users.UserID Then
                    c.Image = imlTemplate.Images(If(f("isdefault").ToString() = "Y", 4, 1))
                ElseIf f("shared").ToString() = "Y" Then
                    c.Image = imlTemplate.Images(If(f("isdefault").ToString() = "Y", 5, 2))
                Else
                    c.Image = imlTemplate.Images(If(f("isdefault").ToString() = "Y", 3, 0))
                End If
                cmsTemplate.Items.Add(c)
            Next
            If cmsTemplate.Items.Count > 0 Then cmsTemplate.Items.Add(New ToolStripSeparator())
            cmsTemplate.Items.Add(BelsaVik.MessageLanguage.getMessage(GetType(FrmMarcEditor), "ตั้งค่า Template", New Object() {}))
            cmsTemplate.PerformLayout()
        End Set
    End Property

    Public Event MenuUnionDownLoad As MenuUnionDownLoadEventHandler
    Public Event MenuGridLineChange As MenuGridLineChangeEventHandler
    Public Event MenuGridFontChange As MenuGridFontChangeEventHandler
    Public Event MenuGridColorChange As MenuGridColorChangeEventHandler
    Public Event MenuPrintMarcClick As MenuPrintMarcClickEventHandler
    Public Event MenuOpenMarcFile As MenuOpenMarcFileEventHandler
    Public Event MenuOpenMetaFile As MenuOpenMetaFileEventHandler
    Public Event MenuOpenMediaFile As MenuOpenMediaFileEventHandler
    Public Event MenuCopyRecord As MenuCopyRecordEventHandler
    Public Event MenuPasteRecord As MenuPasteRecordEventHandler
    Public Event MenuViewCard As MenuViewCardEventHandler
    Public Event MenuViewMeta As MenuViewMetaEventHandler
    Public Event MenuViewRDA As MenuViewRDAEventHandler
End Class
