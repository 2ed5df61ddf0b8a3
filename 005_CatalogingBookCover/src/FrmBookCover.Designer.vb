<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<Global.System.ComponentModel.Browsable(False)> _
Partial Class FrmBookCover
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmBookCover))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.wbsIB = New System.Windows.Forms.WebBrowser()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tsmDelCover = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.wbsTP = New System.Windows.Forms.WebBrowser()
        Me.wbsBC = New System.Windows.Forms.WebBrowser()
        Me.wbsFC = New System.Windows.Forms.WebBrowser()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsbAddCover = New System.Windows.Forms.ToolStripButton()
        Me.dlgOpenFile = New System.Windows.Forms.OpenFileDialog()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.wbsTC = New System.Windows.Forms.WebBrowser()
        Me.pnlBackground.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.FlowLayoutPanel1)
        Me.pnlBackground.Controls.Add(Me.TableLayoutPanel1)
        Me.pnlBackground.Size = New System.Drawing.Size(427, 333)
        '
        'lblTitle
        '
        Me.lblTitle.Size = New System.Drawing.Size(319, 20)
        Me.lblTitle.Text = "รูปหน้าปก"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 4
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.Controls.Add(Me.Label4, 3, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label1, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label3, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.wbsIB, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label2, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.wbsTP, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.wbsBC, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.wbsFC, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.ToolStrip1, 0, 2)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(2, 2)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(423, 184)
        Me.TableLayoutPanel1.TabIndex = 6
        '
        'Label4
        '
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label4.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label4.Location = New System.Drawing.Point(324, 126)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(101, 25)
        Me.Label4.TabIndex = 12
        Me.Label4.Text = "ปกหลังใน"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label1.Location = New System.Drawing.Point(3, 126)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(101, 25)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "ปกหน้า"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label3.Location = New System.Drawing.Point(217, 126)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(101, 25)
        Me.Label3.TabIndex = 11
        Me.Label3.Text = "หน้าชื่อเรื่อง"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'wbsIB
        '
        Me.wbsIB.ContextMenuStrip = Me.ContextMenuStrip1
        Me.wbsIB.IsWebBrowserContextMenuEnabled = False
        Me.wbsIB.Location = New System.Drawing.Point(324, 3)
        Me.wbsIB.MinimumSize = New System.Drawing.Size(20, 20)
        Me.wbsIB.Name = "wbsIB"
        Me.wbsIB.ScrollBarsEnabled = False
        Me.wbsIB.Size = New System.Drawing.Size(100, 120)
        Me.wbsIB.TabIndex = 7
        Me.wbsIB.WebBrowserShortcutsEnabled = False
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmDelCover})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(123, 26)
        '
        'tsmDelCover
        '
        Me.tsmDelCover.Image = CType(resources.GetObject("tsmDelCover.Image"), System.Drawing.Image)
        Me.tsmDelCover.Name = "tsmDelCover"
        Me.tsmDelCover.Size = New System.Drawing.Size(122, 22)
        Me.tsmDelCover.Text = "ลบรูปปก"
        '
        'Label2
        '
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label2.Location = New System.Drawing.Point(110, 126)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(101, 25)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "ปกหลัง"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'wbsTP
        '
        Me.wbsTP.ContextMenuStrip = Me.ContextMenuStrip1
        Me.wbsTP.IsWebBrowserContextMenuEnabled = False
        Me.wbsTP.Location = New System.Drawing.Point(217, 3)
        Me.wbsTP.MinimumSize = New System.Drawing.Size(20, 20)
        Me.wbsTP.Name = "wbsTP"
        Me.wbsTP.ScrollBarsEnabled = False
        Me.wbsTP.Size = New System.Drawing.Size(100, 120)
        Me.wbsTP.TabIndex = 6
        Me.wbsTP.WebBrowserShortcutsEnabled = False
        '
        'wbsBC
        '
        Me.wbsBC.ContextMenuStrip = Me.ContextMenuStrip1
        Me.wbsBC.IsWebBrowserContextMenuEnabled = False
        Me.wbsBC.Location = New System.Drawing.Point(110, 3)
        Me.wbsBC.MinimumSize = New System.Drawing.Size(20, 20)
        Me.wbsBC.Name = "wbsBC"
        Me.wbsBC.ScrollBarsEnabled = False
        Me.wbsBC.Size = New System.Drawing.Size(100, 120)
        Me.wbsBC.TabIndex = 5
        Me.wbsBC.WebBrowserShortcutsEnabled = False
        '
        'wbsFC
        '
        Me.wbsFC.ContextMenuStrip = Me.ContextMenuStrip1
        Me.wbsFC.IsWebBrowserContextMenuEnabled = False
        Me.wbsFC.Location = New System.Drawing.Point(3, 3)
        Me.wbsFC.MinimumSize = New System.Drawing.Size(20, 20)
        Me.wbsFC.Name = "wbsFC"
        Me.wbsFC.ScrollBarsEnabled = False
        Me.wbsFC.Size = New System.Drawing.Size(100, 120)
        Me.wbsFC.TabIndex = 4
        Me.wbsFC.WebBrowserShortcutsEnabled = False
        '
        'ToolStrip1
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.ToolStrip1, 2)
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbAddCover})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 151)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(125, 31)
        Me.ToolStrip1.TabIndex = 13
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'tsbAddCover
        '
        Me.tsbAddCover.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsbAddCover.Image = CType(resources.GetObject("tsbAddCover.Image"), System.Drawing.Image)
        Me.tsbAddCover.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbAddCover.Name = "tsbAddCover"
        Me.tsbAddCover.Size = New System.Drawing.Size(122, 28)
        Me.tsbAddCover.Text = " เพิ่มหน้าสารบัญ"
        '
        'dlgOpenFile
        '
        Me.dlgOpenFile.Filter = "Image Files|*.jpg;*.jpeg;*.gif;*.png;*.tiff;*.bmp"
        Me.dlgOpenFile.RestoreDirectory = True
        Me.dlgOpenFile.SupportMultiDottedExtensions = True
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.AutoScroll = True
        Me.FlowLayoutPanel1.Controls.Add(Me.wbsTC)
        Me.FlowLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(2, 186)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(423, 148)
        Me.FlowLayoutPanel1.TabIndex = 13
        Me.FlowLayoutPanel1.WrapContents = False
        '
        'wbsTC
        '
        Me.wbsTC.ContextMenuStrip = Me.ContextMenuStrip1
        Me.wbsTC.IsWebBrowserContextMenuEnabled = False
        Me.wbsTC.Location = New System.Drawing.Point(3, 3)
        Me.wbsTC.MinimumSize = New System.Drawing.Size(20, 20)
        Me.wbsTC.Name = "wbsTC"
        Me.wbsTC.ScrollBarsEnabled = False
        Me.wbsTC.Size = New System.Drawing.Size(100, 120)
        Me.wbsTC.TabIndex = 7
        Me.wbsTC.WebBrowserShortcutsEnabled = False
        '
        'FrmBookCover
        '
        Me.AllowResize = False
        Me.ClientSize = New System.Drawing.Size(431, 357)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmBookCover"
        Me.ShowVersion = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "รูปหน้าปก"
        Me.Controls.SetChildIndex(Me.pnlBackground, 0)
        Me.pnlBackground.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents wbsIB As System.Windows.Forms.WebBrowser
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents wbsTP As System.Windows.Forms.WebBrowser
    Friend WithEvents wbsBC As System.Windows.Forms.WebBrowser
    Friend WithEvents wbsFC As System.Windows.Forms.WebBrowser
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbAddCover As System.Windows.Forms.ToolStripButton
    Friend WithEvents dlgOpenFile As System.Windows.Forms.OpenFileDialog
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents tsmDelCover As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents wbsTC As System.Windows.Forms.WebBrowser

End Class
