<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmSpineColor
    Inherits BelsaVik._inheritForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmSpineColor))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnTest = New System.Windows.Forms.Button()
        Me.txtCallNo = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtBarcode = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmbTemplate = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.rpvSample = New Microsoft.Reporting.WinForms.ReportViewer()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsbInsert = New System.Windows.Forms.ToolStripButton()
        Me.tsbUpdate = New System.Windows.Forms.ToolStripButton()
        Me.tsbDelete = New System.Windows.Forms.ToolStripButton()
        Me.tsbColor = New System.Windows.Forms.ToolStripButton()
        Me.tscGroup = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripLabel3 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tscBarNo = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel()
        Me.tscType = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.lvwBarColor = New System.Windows.Forms.ListView()
        Me.colBarKey = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.colColor = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.colBarNo = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.colCallnoType = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.imlColor = New System.Windows.Forms.ImageList(Me.components)
        Me.dlgColor = New System.Windows.Forms.ColorDialog()
        Me.bgwPreview = New System.ComponentModel.BackgroundWorker()
        Me.pnlBackground.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.lvwBarColor)
        Me.pnlBackground.Controls.Add(Me.ToolStrip1)
        Me.pnlBackground.Controls.Add(Me.Panel1)
        resources.ApplyResources(Me.pnlBackground, "pnlBackground")
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btnTest)
        Me.Panel1.Controls.Add(Me.txtCallNo)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.txtBarcode)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.cmbTemplate)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.rpvSample)
        Me.Panel1.Controls.Add(Me.Label1)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'btnTest
        '
        resources.ApplyResources(Me.btnTest, "btnTest")
        Me.btnTest.Name = "btnTest"
        Me.btnTest.UseVisualStyleBackColor = True
        '
        'txtCallNo
        '
        resources.ApplyResources(Me.txtCallNo, "txtCallNo")
        Me.txtCallNo.Name = "txtCallNo"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'txtBarcode
        '
        resources.ApplyResources(Me.txtBarcode, "txtBarcode")
        Me.txtBarcode.Name = "txtBarcode"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'cmbTemplate
        '
        Me.cmbTemplate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTemplate.FormattingEnabled = True
        resources.ApplyResources(Me.cmbTemplate, "cmbTemplate")
        Me.cmbTemplate.Name = "cmbTemplate"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'rpvSample
        '
        resources.ApplyResources(Me.rpvSample, "rpvSample")
        Me.rpvSample.Name = "rpvSample"
        Me.rpvSample.ShowBackButton = False
        Me.rpvSample.ShowContextMenu = False
        Me.rpvSample.ShowCredentialPrompts = False
        Me.rpvSample.ShowDocumentMapButton = False
        Me.rpvSample.ShowExportButton = False
        Me.rpvSample.ShowFindControls = False
        Me.rpvSample.ShowPageNavigationControls = False
        Me.rpvSample.ShowParameterPrompts = False
        Me.rpvSample.ShowPrintButton = False
        Me.rpvSample.ShowPromptAreaButton = False
        Me.rpvSample.ShowRefreshButton = False
        Me.rpvSample.ShowStopButton = False
        Me.rpvSample.ShowToolBar = False
        Me.rpvSample.ShowZoomControl = False
        Me.rpvSample.WaitControlDisplayAfter = 100
        Me.rpvSample.ZoomMode = Microsoft.Reporting.WinForms.ZoomMode.Percent
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'ToolStrip1
        '
        resources.ApplyResources(Me.ToolStrip1, "ToolStrip1")
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbInsert, Me.tsbUpdate, Me.tsbDelete, Me.tsbColor, Me.tscGroup, Me.ToolStripLabel3, Me.ToolStripSeparator1, Me.tscBarNo, Me.ToolStripLabel2, Me.tscType, Me.ToolStripLabel1})
        Me.ToolStrip1.Name = "ToolStrip1"
        '
        'tsbInsert
        '
        Me.tsbInsert.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbInsert.Image = My.Resources.Resources.Add24x24
        resources.ApplyResources(Me.tsbInsert, "tsbInsert")
        Me.tsbInsert.Margin = New System.Windows.Forms.Padding(0, 0, 4, 0)
        Me.tsbInsert.Name = "tsbInsert"
        '
        'tsbUpdate
        '
        Me.tsbUpdate.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbUpdate.Image = My.Resources.Resources.Edit24x24
        resources.ApplyResources(Me.tsbUpdate, "tsbUpdate")
        Me.tsbUpdate.Margin = New System.Windows.Forms.Padding(0, 0, 4, 0)
        Me.tsbUpdate.Name = "tsbUpdate"
        '
        'tsbDelete
        '
        Me.tsbDelete.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbDelete.Image = My.Resources.Resources.Delete24x24
        resources.ApplyResources(Me.tsbDelete, "tsbDelete")
        Me.tsbDelete.Margin = New System.Windows.Forms.Padding(0, 0, 4, 0)
        Me.tsbDelete.Name = "tsbDelete"
        '
        'tsbColor
        '
        Me.tsbColor.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbColor.BackColor = System.Drawing.Color.White
        Me.tsbColor.Checked = True
        Me.tsbColor.CheckState = System.Windows.Forms.CheckState.Indeterminate
        Me.tsbColor.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        resources.ApplyResources(Me.tsbColor, "tsbColor")
        Me.tsbColor.Margin = New System.Windows.Forms.Padding(2, 1, 0, 2)
        Me.tsbColor.Name = "tsbColor"
        Me.tsbColor.Padding = New System.Windows.Forms.Padding(4, 0, 4, 0)
        '
        'tscGroup
        '
        Me.tscGroup.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        resources.ApplyResources(Me.tscGroup, "tscGroup")
        Me.tscGroup.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.tscGroup.Name = "tscGroup"
        '
        'ToolStripLabel3
        '
        Me.ToolStripLabel3.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripLabel3.Name = "ToolStripLabel3"
        resources.ApplyResources(Me.ToolStripLabel3, "ToolStripLabel3")
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripSeparator1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        resources.ApplyResources(Me.ToolStripSeparator1, "ToolStripSeparator1")
        '
        'tscBarNo
        '
        Me.tscBarNo.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        resources.ApplyResources(Me.tscBarNo, "tscBarNo")
        Me.tscBarNo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.tscBarNo.Items.AddRange(New Object() {resources.GetString("tscBarNo.Items"), resources.GetString("tscBarNo.Items1"), resources.GetString("tscBarNo.Items2")})
        Me.tscBarNo.Name = "tscBarNo"
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        resources.ApplyResources(Me.ToolStripLabel2, "ToolStripLabel2")
        '
        'tscType
        '
        Me.tscType.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        resources.ApplyResources(Me.tscType, "tscType")
        Me.tscType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.tscType.Items.AddRange(New Object() {resources.GetString("tscType.Items"), resources.GetString("tscType.Items1"), resources.GetString("tscType.Items2")})
        Me.tscType.Name = "tscType"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        resources.ApplyResources(Me.ToolStripLabel1, "ToolStripLabel1")
        '
        'lvwBarColor
        '
        Me.lvwBarColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lvwBarColor.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colBarKey, Me.colColor, Me.colBarNo, Me.colCallnoType})
        resources.ApplyResources(Me.lvwBarColor, "lvwBarColor")
        Me.lvwBarColor.LargeImageList = Me.imlColor
        Me.lvwBarColor.MultiSelect = False
        Me.lvwBarColor.Name = "lvwBarColor"
        Me.lvwBarColor.TileSize = New System.Drawing.Size(80, 36)
        Me.lvwBarColor.UseCompatibleStateImageBehavior = False
        Me.lvwBarColor.View = System.Windows.Forms.View.Tile
        '
        'colBarKey
        '
        resources.ApplyResources(Me.colBarKey, "colBarKey")
        '
        'colColor
        '
        resources.ApplyResources(Me.colColor, "colColor")
        '
        'colBarNo
        '
        resources.ApplyResources(Me.colBarNo, "colBarNo")
        '
        'colCallnoType
        '
        resources.ApplyResources(Me.colCallnoType, "colCallnoType")
        '
        'imlColor
        '
        Me.imlColor.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        resources.ApplyResources(Me.imlColor, "imlColor")
        Me.imlColor.TransparentColor = System.Drawing.Color.Transparent
        '
        'dlgColor
        '
        Me.dlgColor.AnyColor = True
        Me.dlgColor.FullOpen = True
        '
        'bgwPreview
        '
        Me.bgwPreview.WorkerReportsProgress = True
        Me.bgwPreview.WorkerSupportsCancellation = True
        '
        'FrmSpineColor
        '
        resources.ApplyResources(Me, "$this")
        Me.Name = "FrmSpineColor"
        Me.pnlBackground.ResumeLayout(False)
        Me.pnlBackground.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbInsert As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbUpdate As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents lvwBarColor As System.Windows.Forms.ListView
    Friend WithEvents colBarKey As System.Windows.Forms.ColumnHeader
    Friend WithEvents colColor As System.Windows.Forms.ColumnHeader
    Friend WithEvents colBarNo As System.Windows.Forms.ColumnHeader
    Friend WithEvents colCallnoType As System.Windows.Forms.ColumnHeader
    Friend WithEvents tscBarNo As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStripLabel2 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tscType As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tsbColor As System.Windows.Forms.ToolStripButton
    Friend WithEvents tscGroup As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStripLabel3 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents imlColor As System.Windows.Forms.ImageList
    Friend WithEvents dlgColor As System.Windows.Forms.ColorDialog
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents rpvSample As Microsoft.Reporting.WinForms.ReportViewer
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmbTemplate As System.Windows.Forms.ComboBox
    Friend WithEvents txtBarcode As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents btnTest As System.Windows.Forms.Button
    Friend WithEvents txtCallNo As TextBox
    Friend WithEvents bgwPreview As System.ComponentModel.BackgroundWorker
End Class
