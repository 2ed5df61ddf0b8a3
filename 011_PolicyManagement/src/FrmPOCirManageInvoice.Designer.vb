<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmPOCirManageInvoice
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmPOCirManageInvoice))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsbEdit = New System.Windows.Forms.ToolStripButton()
        Me.lsvtemplate = New System.Windows.Forms.ListView()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tmiAdd = New System.Windows.Forms.ToolStripMenuItem()
        Me.tmiEdit = New System.Windows.Forms.ToolStripMenuItem()
        Me.tmiDel = New System.Windows.Forms.ToolStripMenuItem()
        Me.tmiCopy = New System.Windows.Forms.ToolStripMenuItem()
        Me.tmiDefault = New System.Windows.Forms.ToolStripMenuItem()
        Me.imgList = New System.Windows.Forms.ImageList(Me.components)
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtFintype = New System.Windows.Forms.Label()
        Me.txtPrinttype = New System.Windows.Forms.Label()
        Me.txtLocation = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.GBInvoiceSetting = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.txtCopy = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.pnlBackground.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.GBInvoiceSetting.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        resources.ApplyResources(Me.pnlBackground, "pnlBackground")
        Me.pnlBackground.Controls.Add(Me.GroupBox2)
        Me.pnlBackground.Controls.Add(Me.GBInvoiceSetting)
        '
        'lblTitle
        '
        resources.ApplyResources(Me.lblTitle, "lblTitle")
        '
        'ToolStrip1
        '
        resources.ApplyResources(Me.ToolStrip1, "ToolStrip1")
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbEdit})
        Me.ToolStrip1.Name = "ToolStrip1"
        '
        'tsbEdit
        '
        resources.ApplyResources(Me.tsbEdit, "tsbEdit")
        Me.tsbEdit.ForeColor = System.Drawing.Color.DimGray
        Me.tsbEdit.Image = My.Resources.Resources.Edit32
        Me.tsbEdit.Name = "tsbEdit"
        '
        'lsvtemplate
        '
        resources.ApplyResources(Me.lsvtemplate, "lsvtemplate")
        Me.lsvtemplate.ContextMenuStrip = Me.ContextMenuStrip1
        Me.lsvtemplate.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lsvtemplate.LargeImageList = Me.imgList
        Me.lsvtemplate.Name = "lsvtemplate"
        Me.lsvtemplate.SmallImageList = Me.imgList
        Me.lsvtemplate.UseCompatibleStateImageBehavior = False
        Me.lsvtemplate.View = System.Windows.Forms.View.Tile
        '
        'ContextMenuStrip1
        '
        resources.ApplyResources(Me.ContextMenuStrip1, "ContextMenuStrip1")
        Me.ContextMenuStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tmiAdd, Me.tmiEdit, Me.tmiDel, Me.tmiCopy, Me.tmiDefault})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        '
        'tmiAdd
        '
        resources.ApplyResources(Me.tmiAdd, "tmiAdd")
        Me.tmiAdd.Image = My.Resources.Resources.Add32
        Me.tmiAdd.Name = "tmiAdd"
        '
        'tmiEdit
        '
        resources.ApplyResources(Me.tmiEdit, "tmiEdit")
        Me.tmiEdit.Image = My.Resources.Resources.Edit32
        Me.tmiEdit.Name = "tmiEdit"
        '
        'tmiDel
        '
        resources.ApplyResources(Me.tmiDel, "tmiDel")
        Me.tmiDel.Image = My.Resources.Resources.Delete32
        Me.tmiDel.Name = "tmiDel"
        '
        'tmiCopy
        '
        resources.ApplyResources(Me.tmiCopy, "tmiCopy")
        Me.tmiCopy.Image = My.Resources.Resources.Copy32
        Me.tmiCopy.Name = "tmiCopy"
        '
        'tmiDefault
        '
        resources.ApplyResources(Me.tmiDefault, "tmiDefault")
        Me.tmiDefault.Image = My.Resources.Resources.SetDefaultTemplate32
        Me.tmiDefault.Name = "tmiDefault"
        '
        'imgList
        '
        Me.imgList.ImageStream = CType(resources.GetObject("imgList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgList.TransparentColor = System.Drawing.Color.Transparent
        Me.imgList.Images.SetKeyName(0, "Invoice.png")
        Me.imgList.Images.SetKeyName(1, "SetDefaultInvoice.png")
        '
        'Panel1
        '
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Controls.Add(Me.TableLayoutPanel1)
        Me.Panel1.Name = "Panel1"
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.Label3, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label4, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.txtFintype, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.txtPrinttype, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.txtLocation, 1, 2)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'txtFintype
        '
        resources.ApplyResources(Me.txtFintype, "txtFintype")
        Me.txtFintype.Name = "txtFintype"
        '
        'txtPrinttype
        '
        resources.ApplyResources(Me.txtPrinttype, "txtPrinttype")
        Me.txtPrinttype.Name = "txtPrinttype"
        '
        'txtLocation
        '
        resources.ApplyResources(Me.txtLocation, "txtLocation")
        Me.txtLocation.Name = "txtLocation"
        '
        'Panel2
        '
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.Controls.Add(Me.lsvtemplate)
        Me.Panel2.Name = "Panel2"
        '
        'GBInvoiceSetting
        '
        resources.ApplyResources(Me.GBInvoiceSetting, "GBInvoiceSetting")
        Me.GBInvoiceSetting.Controls.Add(Me.TableLayoutPanel2)
        Me.GBInvoiceSetting.Name = "GBInvoiceSetting"
        Me.GBInvoiceSetting.TabStop = False
        '
        'TableLayoutPanel2
        '
        resources.ApplyResources(Me.TableLayoutPanel2, "TableLayoutPanel2")
        Me.TableLayoutPanel2.Controls.Add(Me.txtCopy, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label2, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Button1, 1, 1)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        '
        'txtCopy
        '
        resources.ApplyResources(Me.txtCopy, "txtCopy")
        Me.txtCopy.Name = "txtCopy"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'Button1
        '
        resources.ApplyResources(Me.Button1, "Button1")
        Me.Button1.Name = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Controls.Add(Me.Panel2)
        Me.GroupBox2.Controls.Add(Me.Panel1)
        Me.GroupBox2.Controls.Add(Me.ToolStrip1)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'FrmPOCirManageInvoice
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Name = "FrmPOCirManageInvoice"
        Me.Controls.SetChildIndex(Me.pnlBackground, 0)
        Me.pnlBackground.ResumeLayout(False)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.GBInvoiceSetting.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents lsvtemplate As System.Windows.Forms.ListView
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents tsbEdit As System.Windows.Forms.ToolStripButton
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents tmiAdd As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tmiEdit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tmiDel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tmiCopy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tmiDefault As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents imgList As System.Windows.Forms.ImageList
    Friend WithEvents txtFintype As System.Windows.Forms.Label
    Friend WithEvents txtPrinttype As System.Windows.Forms.Label
    Friend WithEvents txtLocation As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GBInvoiceSetting As System.Windows.Forms.GroupBox
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtCopy As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
End Class
