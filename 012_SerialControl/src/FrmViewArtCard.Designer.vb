<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmViewArtCard
    Inherits BelsaVik._inheritForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmViewArtCard))
        Me.PrintDoc1 = New System.Drawing.Printing.PrintDocument()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsbPrint = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.tscFont = New System.Windows.Forms.ToolStripComboBox()
        Me.tscSize = New System.Windows.Forms.ToolStripComboBox()
        Me.tsbBold = New System.Windows.Forms.ToolStripButton()
        Me.tsbItalic = New System.Windows.Forms.ToolStripButton()
        Me.tsbUnderline = New System.Windows.Forms.ToolStripButton()
        Me.tscZoom = New System.Windows.Forms.ToolStripComboBox()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.tabAuthor = New System.Windows.Forms.TabPage()
        Me.Preview1 = New System.Windows.Forms.PrintPreviewControl()
        Me.tabTitle = New System.Windows.Forms.TabPage()
        Me.Preview2 = New System.Windows.Forms.PrintPreviewControl()
        Me.tabSubject = New System.Windows.Forms.TabPage()
        Me.Preview5 = New System.Windows.Forms.PrintPreviewControl()
        Me.tabJoinAuthor = New System.Windows.Forms.TabPage()
        Me.Preview3 = New System.Windows.Forms.PrintPreviewControl()
        Me.tabAddTitle = New System.Windows.Forms.TabPage()
        Me.Preview4 = New System.Windows.Forms.PrintPreviewControl()
        Me.pnlBackground.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.tabAuthor.SuspendLayout()
        Me.tabTitle.SuspendLayout()
        Me.tabSubject.SuspendLayout()
        Me.tabJoinAuthor.SuspendLayout()
        Me.tabAddTitle.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        resources.ApplyResources(Me.pnlBackground, "pnlBackground")
        Me.pnlBackground.Controls.Add(Me.TabControl1)
        '
        'lblTitle
        '
        resources.ApplyResources(Me.lblTitle, "lblTitle")
        '
        'PrintDoc1
        '
        '
        'ToolStrip1
        '
        resources.ApplyResources(Me.ToolStrip1, "ToolStrip1")
        Me.ToolStrip1.AllowMerge = False
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbPrint, Me.ToolStripSeparator1, Me.ToolStripLabel1, Me.tscFont, Me.tscSize, Me.tsbBold, Me.tsbItalic, Me.tsbUnderline, Me.tscZoom})
        Me.ToolStrip1.Name = "ToolStrip1"
        '
        'tsbPrint
        '
        resources.ApplyResources(Me.tsbPrint, "tsbPrint")
        Me.tsbPrint.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbPrint.Name = "tsbPrint"
        '
        'ToolStripSeparator1
        '
        resources.ApplyResources(Me.ToolStripSeparator1, "ToolStripSeparator1")
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        '
        'ToolStripLabel1
        '
        resources.ApplyResources(Me.ToolStripLabel1, "ToolStripLabel1")
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        '
        'tscFont
        '
        resources.ApplyResources(Me.tscFont, "tscFont")
        Me.tscFont.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.tscFont.Name = "tscFont"
        '
        'tscSize
        '
        resources.ApplyResources(Me.tscSize, "tscSize")
        Me.tscSize.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.tscSize.Items.AddRange(New Object() {resources.GetString("tscSize.Items"), resources.GetString("tscSize.Items1"), resources.GetString("tscSize.Items2"), resources.GetString("tscSize.Items3"), resources.GetString("tscSize.Items4"), resources.GetString("tscSize.Items5"), resources.GetString("tscSize.Items6"), resources.GetString("tscSize.Items7"), resources.GetString("tscSize.Items8"), resources.GetString("tscSize.Items9"), resources.GetString("tscSize.Items10"), resources.GetString("tscSize.Items11"), resources.GetString("tscSize.Items12"), resources.GetString("tscSize.Items13"), resources.GetString("tscSize.Items14")})
        Me.tscSize.Name = "tscSize"
        '
        'tsbBold
        '
        resources.ApplyResources(Me.tsbBold, "tsbBold")
        Me.tsbBold.Name = "tsbBold"
        '
        'tsbItalic
        '
        resources.ApplyResources(Me.tsbItalic, "tsbItalic")
        Me.tsbItalic.Name = "tsbItalic"
        '
        'tsbUnderline
        '
        resources.ApplyResources(Me.tsbUnderline, "tsbUnderline")
        Me.tsbUnderline.Name = "tsbUnderline"
        '
        'tscZoom
        '
        resources.ApplyResources(Me.tscZoom, "tscZoom")
        Me.tscZoom.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tscZoom.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.tscZoom.Items.AddRange(New Object() {resources.GetString("tscZoom.Items"), resources.GetString("tscZoom.Items1"), resources.GetString("tscZoom.Items2"), resources.GetString("tscZoom.Items3"), resources.GetString("tscZoom.Items4"), resources.GetString("tscZoom.Items5")})
        Me.tscZoom.Name = "tscZoom"
        '
        'TabControl1
        '
        resources.ApplyResources(Me.TabControl1, "TabControl1")
        Me.TabControl1.Controls.Add(Me.tabAuthor)
        Me.TabControl1.Controls.Add(Me.tabTitle)
        Me.TabControl1.Controls.Add(Me.tabSubject)
        Me.TabControl1.Controls.Add(Me.tabJoinAuthor)
        Me.TabControl1.Controls.Add(Me.tabAddTitle)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        '
        'tabAuthor
        '
        resources.ApplyResources(Me.tabAuthor, "tabAuthor")
        Me.tabAuthor.Controls.Add(Me.Preview1)
        Me.tabAuthor.Name = "tabAuthor"
        Me.tabAuthor.UseVisualStyleBackColor = True
        '
        'Preview1
        '
        resources.ApplyResources(Me.Preview1, "Preview1")
        Me.Preview1.AutoZoom = False
        Me.Preview1.Document = Me.PrintDoc1
        Me.Preview1.Name = "Preview1"
        Me.Preview1.Zoom = 0.30538922155688625R
        '
        'tabTitle
        '
        resources.ApplyResources(Me.tabTitle, "tabTitle")
        Me.tabTitle.Controls.Add(Me.Preview2)
        Me.tabTitle.Name = "tabTitle"
        Me.tabTitle.UseVisualStyleBackColor = True
        '
        'Preview2
        '
        resources.ApplyResources(Me.Preview2, "Preview2")
        Me.Preview2.AutoZoom = False
        Me.Preview2.Document = Me.PrintDoc1
        Me.Preview2.Name = "Preview2"
        Me.Preview2.Zoom = 0.30538922155688625R
        '
        'tabSubject
        '
        resources.ApplyResources(Me.tabSubject, "tabSubject")
        Me.tabSubject.Controls.Add(Me.Preview5)
        Me.tabSubject.Name = "tabSubject"
        Me.tabSubject.UseVisualStyleBackColor = True
        '
        'Preview5
        '
        resources.ApplyResources(Me.Preview5, "Preview5")
        Me.Preview5.AutoZoom = False
        Me.Preview5.Document = Me.PrintDoc1
        Me.Preview5.Name = "Preview5"
        Me.Preview5.Zoom = 0.30538922155688625R
        '
        'tabJoinAuthor
        '
        resources.ApplyResources(Me.tabJoinAuthor, "tabJoinAuthor")
        Me.tabJoinAuthor.Controls.Add(Me.Preview3)
        Me.tabJoinAuthor.Name = "tabJoinAuthor"
        Me.tabJoinAuthor.UseVisualStyleBackColor = True
        '
        'Preview3
        '
        resources.ApplyResources(Me.Preview3, "Preview3")
        Me.Preview3.AutoZoom = False
        Me.Preview3.Document = Me.PrintDoc1
        Me.Preview3.Name = "Preview3"
        Me.Preview3.Zoom = 0.30538922155688625R
        '
        'tabAddTitle
        '
        resources.ApplyResources(Me.tabAddTitle, "tabAddTitle")
        Me.tabAddTitle.Controls.Add(Me.Preview4)
        Me.tabAddTitle.Name = "tabAddTitle"
        Me.tabAddTitle.UseVisualStyleBackColor = True
        '
        'Preview4
        '
        resources.ApplyResources(Me.Preview4, "Preview4")
        Me.Preview4.AutoZoom = False
        Me.Preview4.Document = Me.PrintDoc1
        Me.Preview4.Name = "Preview4"
        Me.Preview4.Zoom = 0.30538922155688625R
        '
        'FrmViewArtCard
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.ToolStrip1)
        Me.Name = "FrmViewArtCard"
        Me.Controls.SetChildIndex(Me.ToolStrip1, 0)
        Me.Controls.SetChildIndex(Me.pnlBackground, 0)
        Me.pnlBackground.ResumeLayout(False)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.tabAuthor.ResumeLayout(False)
        Me.tabTitle.ResumeLayout(False)
        Me.tabSubject.ResumeLayout(False)
        Me.tabJoinAuthor.ResumeLayout(False)
        Me.tabAddTitle.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PrintDoc1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tscFont As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents tscSize As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents tsbBold As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbItalic As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbUnderline As System.Windows.Forms.ToolStripButton
    Friend WithEvents tscZoom As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents tabAuthor As System.Windows.Forms.TabPage
    Friend WithEvents Preview1 As System.Windows.Forms.PrintPreviewControl
    Friend WithEvents tabTitle As System.Windows.Forms.TabPage
    Friend WithEvents Preview2 As System.Windows.Forms.PrintPreviewControl
    Friend WithEvents tabSubject As System.Windows.Forms.TabPage
    Friend WithEvents Preview5 As System.Windows.Forms.PrintPreviewControl
    Friend WithEvents tabJoinAuthor As System.Windows.Forms.TabPage
    Friend WithEvents Preview3 As System.Windows.Forms.PrintPreviewControl
    Friend WithEvents tabAddTitle As System.Windows.Forms.TabPage
    Friend WithEvents Preview4 As System.Windows.Forms.PrintPreviewControl
End Class
