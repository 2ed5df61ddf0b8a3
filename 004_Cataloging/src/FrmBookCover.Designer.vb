<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmBookCover
    Inherits BelsaVik._InheritForm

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
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.wbsTC = New System.Windows.Forms.WebBrowser()
        Me.dlgOpenFile = New System.Windows.Forms.OpenFileDialog()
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
        resources.ApplyResources(Me.pnlBackground, "pnlBackground")
        '
        'lblTitle
        '
        resources.ApplyResources(Me.lblTitle, "lblTitle")
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.Label4, 3, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label1, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label3, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.wbsIB, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label2, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.wbsTP, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.wbsBC, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.wbsFC, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.ToolStrip1, 0, 2)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'wbsIB
        '
        Me.wbsIB.ContextMenuStrip = Me.ContextMenuStrip1
        Me.wbsIB.IsWebBrowserContextMenuEnabled = False
        resources.ApplyResources(Me.wbsIB, "wbsIB")
        Me.wbsIB.Name = "wbsIB"
        Me.wbsIB.ScrollBarsEnabled = False
        Me.wbsIB.WebBrowserShortcutsEnabled = False
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmDelCover})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        resources.ApplyResources(Me.ContextMenuStrip1, "ContextMenuStrip1")
        '
        'tsmDelCover
        '
        resources.ApplyResources(Me.tsmDelCover, "tsmDelCover")
        Me.tsmDelCover.Name = "tsmDelCover"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'wbsTP
        '
        Me.wbsTP.ContextMenuStrip = Me.ContextMenuStrip1
        Me.wbsTP.IsWebBrowserContextMenuEnabled = False
        resources.ApplyResources(Me.wbsTP, "wbsTP")
        Me.wbsTP.Name = "wbsTP"
        Me.wbsTP.ScrollBarsEnabled = False
        Me.wbsTP.WebBrowserShortcutsEnabled = False
        '
        'wbsBC
        '
        Me.wbsBC.ContextMenuStrip = Me.ContextMenuStrip1
        Me.wbsBC.IsWebBrowserContextMenuEnabled = False
        resources.ApplyResources(Me.wbsBC, "wbsBC")
        Me.wbsBC.Name = "wbsBC"
        Me.wbsBC.ScrollBarsEnabled = False
        Me.wbsBC.WebBrowserShortcutsEnabled = False
        '
        'wbsFC
        '
        Me.wbsFC.ContextMenuStrip = Me.ContextMenuStrip1
        Me.wbsFC.IsWebBrowserContextMenuEnabled = False
        resources.ApplyResources(Me.wbsFC, "wbsFC")
        Me.wbsFC.Name = "wbsFC"
        Me.wbsFC.ScrollBarsEnabled = False
        Me.wbsFC.WebBrowserShortcutsEnabled = False
        '
        'ToolStrip1
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.ToolStrip1, 2)
        resources.ApplyResources(Me.ToolStrip1, "ToolStrip1")
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbAddCover})
        Me.ToolStrip1.Name = "ToolStrip1"
        '
        'tsbAddCover
        '
        resources.ApplyResources(Me.tsbAddCover, "tsbAddCover")
        Me.tsbAddCover.Name = "tsbAddCover"
        '
        'FlowLayoutPanel1
        '
        resources.ApplyResources(Me.FlowLayoutPanel1, "FlowLayoutPanel1")
        Me.FlowLayoutPanel1.Controls.Add(Me.wbsTC)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        '
        'wbsTC
        '
        Me.wbsTC.ContextMenuStrip = Me.ContextMenuStrip1
        Me.wbsTC.IsWebBrowserContextMenuEnabled = False
        resources.ApplyResources(Me.wbsTC, "wbsTC")
        Me.wbsTC.Name = "wbsTC"
        Me.wbsTC.ScrollBarsEnabled = False
        Me.wbsTC.WebBrowserShortcutsEnabled = False
        '
        'dlgOpenFile
        '
        resources.ApplyResources(Me.dlgOpenFile, "dlgOpenFile")
        Me.dlgOpenFile.RestoreDirectory = True
        Me.dlgOpenFile.SupportMultiDottedExtensions = True
        '
        'FrmBookCover
        '
        Me.AllowResize = False
        resources.ApplyResources(Me, "$this")
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmBookCover"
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
    Friend WithEvents wbsIB As System.Windows.Forms.WebBrowser
    Friend WithEvents wbsTP As System.Windows.Forms.WebBrowser
    Friend WithEvents wbsBC As System.Windows.Forms.WebBrowser
    Friend WithEvents wbsFC As System.Windows.Forms.WebBrowser
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents wbsTC As System.Windows.Forms.WebBrowser
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents tsmDelCover As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents dlgOpenFile As System.Windows.Forms.OpenFileDialog
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbAddCover As System.Windows.Forms.ToolStripButton
End Class
