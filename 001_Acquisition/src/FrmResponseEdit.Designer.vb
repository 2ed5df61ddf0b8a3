<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmResponseEdit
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmResponseEdit))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtQuantity = New System.Windows.Forms.TextBox()
        Me.txtNetPrice = New System.Windows.Forms.TextBox()
        Me.txtPrice = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtDiscount = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.dtpQuoEnd = New System.Windows.Forms.DateTimePicker()
        Me.txtTransferTime = New System.Windows.Forms.TextBox()
        Me.txtQuoNo = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.dtpQuoNo = New System.Windows.Forms.DateTimePicker()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtVendorName = New System.Windows.Forms.TextBox()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.lblTitleAuthor = New System.Windows.Forms.Label()
        Me.FlowLayoutPanel2 = New System.Windows.Forms.FlowLayoutPanel()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.FlowLayoutPanel3 = New System.Windows.Forms.FlowLayoutPanel()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.FlowLayoutPanel4 = New System.Windows.Forms.FlowLayoutPanel()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.FlowLayoutPanel5 = New System.Windows.Forms.FlowLayoutPanel()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.pnlBackground.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.FlowLayoutPanel2.SuspendLayout()
        Me.FlowLayoutPanel3.SuspendLayout()
        Me.FlowLayoutPanel4.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FlowLayoutPanel5.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.GroupBox1)
        Me.pnlBackground.Controls.Add(Me.Panel1)
        resources.ApplyResources(Me.pnlBackground, "pnlBackground")
        '
        'lblTitle
        '
        resources.ApplyResources(Me.lblTitle, "lblTitle")
        Me.lblTitle.ForeColor = System.Drawing.SystemColors.ControlText
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.TableLayoutPanel2)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'TableLayoutPanel2
        '
        resources.ApplyResources(Me.TableLayoutPanel2, "TableLayoutPanel2")
        Me.TableLayoutPanel2.Controls.Add(Me.btnCancel, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.btnSave, 0, 0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        '
        'btnCancel
        '
        resources.ApplyResources(Me.btnCancel, "btnCancel")
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        resources.ApplyResources(Me.btnSave, "btnSave")
        Me.btnSave.Name = "btnSave"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Panel2)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'Panel2
        '
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.Controls.Add(Me.TableLayoutPanel1)
        Me.Panel2.Name = "Panel2"
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.lblTitle, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label1, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label2, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Label3, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Label4, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.Label5, 0, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.Label7, 0, 8)
        Me.TableLayoutPanel1.Controls.Add(Me.Label6, 0, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.txtQuantity, 1, 8)
        Me.TableLayoutPanel1.Controls.Add(Me.txtNetPrice, 1, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.txtPrice, 1, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.Label12, 6, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.Label19, 7, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.txtDiscount, 6, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.Label20, 7, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.dtpQuoEnd, 1, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.txtTransferTime, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.txtQuoNo, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Label10, 5, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Label14, 6, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.dtpQuoNo, 7, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Label15, 8, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.txtVendorName, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.lblTitleAuthor, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.FlowLayoutPanel2, 2, 8)
        Me.TableLayoutPanel1.Controls.Add(Me.FlowLayoutPanel3, 3, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.FlowLayoutPanel4, 3, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.FlowLayoutPanel1, 2, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.FlowLayoutPanel5, 5, 4)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.Controls.SetChildIndex(Me.FlowLayoutPanel5, 0)
        Me.TableLayoutPanel1.Controls.SetChildIndex(Me.FlowLayoutPanel1, 0)
        Me.TableLayoutPanel1.Controls.SetChildIndex(Me.FlowLayoutPanel4, 0)
        Me.TableLayoutPanel1.Controls.SetChildIndex(Me.FlowLayoutPanel3, 0)
        Me.TableLayoutPanel1.Controls.SetChildIndex(Me.FlowLayoutPanel2, 0)
        Me.TableLayoutPanel1.Controls.SetChildIndex(Me.lblTitleAuthor, 0)
        Me.TableLayoutPanel1.Controls.SetChildIndex(Me.txtVendorName, 0)
        Me.TableLayoutPanel1.Controls.SetChildIndex(Me.Label15, 0)
        Me.TableLayoutPanel1.Controls.SetChildIndex(Me.dtpQuoNo, 0)
        Me.TableLayoutPanel1.Controls.SetChildIndex(Me.Label14, 0)
        Me.TableLayoutPanel1.Controls.SetChildIndex(Me.Label10, 0)
        Me.TableLayoutPanel1.Controls.SetChildIndex(Me.txtQuoNo, 0)
        Me.TableLayoutPanel1.Controls.SetChildIndex(Me.txtTransferTime, 0)
        Me.TableLayoutPanel1.Controls.SetChildIndex(Me.dtpQuoEnd, 0)
        Me.TableLayoutPanel1.Controls.SetChildIndex(Me.Label20, 0)
        Me.TableLayoutPanel1.Controls.SetChildIndex(Me.txtDiscount, 0)
        Me.TableLayoutPanel1.Controls.SetChildIndex(Me.Label19, 0)
        Me.TableLayoutPanel1.Controls.SetChildIndex(Me.Label12, 0)
        Me.TableLayoutPanel1.Controls.SetChildIndex(Me.txtPrice, 0)
        Me.TableLayoutPanel1.Controls.SetChildIndex(Me.txtNetPrice, 0)
        Me.TableLayoutPanel1.Controls.SetChildIndex(Me.txtQuantity, 0)
        Me.TableLayoutPanel1.Controls.SetChildIndex(Me.Label6, 0)
        Me.TableLayoutPanel1.Controls.SetChildIndex(Me.Label7, 0)
        Me.TableLayoutPanel1.Controls.SetChildIndex(Me.Label5, 0)
        Me.TableLayoutPanel1.Controls.SetChildIndex(Me.Label4, 0)
        Me.TableLayoutPanel1.Controls.SetChildIndex(Me.Label3, 0)
        Me.TableLayoutPanel1.Controls.SetChildIndex(Me.Label2, 0)
        Me.TableLayoutPanel1.Controls.SetChildIndex(Me.Label1, 0)
        Me.TableLayoutPanel1.Controls.SetChildIndex(Me.lblTitle, 0)
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'txtQuantity
        '
        Me.txtQuantity.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtQuantity, "txtQuantity")
        Me.txtQuantity.Name = "txtQuantity"
        '
        'txtNetPrice
        '
        resources.ApplyResources(Me.txtNetPrice, "txtNetPrice")
        Me.txtNetPrice.BackColor = System.Drawing.SystemColors.Window
        Me.TableLayoutPanel1.SetColumnSpan(Me.txtNetPrice, 2)
        Me.txtNetPrice.Name = "txtNetPrice"
        '
        'txtPrice
        '
        resources.ApplyResources(Me.txtPrice, "txtPrice")
        Me.txtPrice.BackColor = System.Drawing.SystemColors.Window
        Me.TableLayoutPanel1.SetColumnSpan(Me.txtPrice, 2)
        Me.txtPrice.Name = "txtPrice"
        '
        'Label12
        '
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.ForeColor = System.Drawing.Color.Red
        Me.Label12.Name = "Label12"
        '
        'Label19
        '
        resources.ApplyResources(Me.Label19, "Label19")
        Me.Label19.Name = "Label19"
        '
        'txtDiscount
        '
        Me.txtDiscount.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtDiscount, "txtDiscount")
        Me.txtDiscount.Name = "txtDiscount"
        '
        'Label20
        '
        resources.ApplyResources(Me.Label20, "Label20")
        Me.Label20.Name = "Label20"
        '
        'dtpQuoEnd
        '
        resources.ApplyResources(Me.dtpQuoEnd, "dtpQuoEnd")
        Me.TableLayoutPanel1.SetColumnSpan(Me.dtpQuoEnd, 4)
        Me.dtpQuoEnd.Name = "dtpQuoEnd"
        '
        'txtTransferTime
        '
        Me.txtTransferTime.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtTransferTime, "txtTransferTime")
        Me.txtTransferTime.Name = "txtTransferTime"
        '
        'txtQuoNo
        '
        resources.ApplyResources(Me.txtQuoNo, "txtQuoNo")
        Me.txtQuoNo.BackColor = System.Drawing.SystemColors.Window
        Me.TableLayoutPanel1.SetColumnSpan(Me.txtQuoNo, 4)
        Me.txtQuoNo.Name = "txtQuoNo"
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.ForeColor = System.Drawing.Color.Red
        Me.Label10.Name = "Label10"
        '
        'Label14
        '
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.Name = "Label14"
        '
        'dtpQuoNo
        '
        resources.ApplyResources(Me.dtpQuoNo, "dtpQuoNo")
        Me.dtpQuoNo.Name = "dtpQuoNo"
        '
        'Label15
        '
        resources.ApplyResources(Me.Label15, "Label15")
        Me.Label15.ForeColor = System.Drawing.Color.Red
        Me.Label15.Name = "Label15"
        '
        'txtVendorName
        '
        Me.txtVendorName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TableLayoutPanel1.SetColumnSpan(Me.txtVendorName, 8)
        resources.ApplyResources(Me.txtVendorName, "txtVendorName")
        Me.txtVendorName.Name = "txtVendorName"
        Me.txtVendorName.ReadOnly = True
        '
        'lblTitleAuthor
        '
        resources.ApplyResources(Me.lblTitleAuthor, "lblTitleAuthor")
        Me.TableLayoutPanel1.SetColumnSpan(Me.lblTitleAuthor, 8)
        Me.lblTitleAuthor.Name = "lblTitleAuthor"
        '
        'FlowLayoutPanel2
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.FlowLayoutPanel2, 3)
        Me.FlowLayoutPanel2.Controls.Add(Me.Label17)
        Me.FlowLayoutPanel2.Controls.Add(Me.Label22)
        resources.ApplyResources(Me.FlowLayoutPanel2, "FlowLayoutPanel2")
        Me.FlowLayoutPanel2.Name = "FlowLayoutPanel2"
        '
        'Label17
        '
        resources.ApplyResources(Me.Label17, "Label17")
        Me.Label17.Name = "Label17"
        '
        'Label22
        '
        resources.ApplyResources(Me.Label22, "Label22")
        Me.Label22.ForeColor = System.Drawing.Color.Red
        Me.Label22.Name = "Label22"
        '
        'FlowLayoutPanel3
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.FlowLayoutPanel3, 2)
        Me.FlowLayoutPanel3.Controls.Add(Me.Label18)
        Me.FlowLayoutPanel3.Controls.Add(Me.Label11)
        resources.ApplyResources(Me.FlowLayoutPanel3, "FlowLayoutPanel3")
        Me.FlowLayoutPanel3.Name = "FlowLayoutPanel3"
        '
        'Label18
        '
        resources.ApplyResources(Me.Label18, "Label18")
        Me.Label18.Name = "Label18"
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.ForeColor = System.Drawing.Color.Red
        Me.Label11.Name = "Label11"
        '
        'FlowLayoutPanel4
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.FlowLayoutPanel4, 2)
        Me.FlowLayoutPanel4.Controls.Add(Me.Label21)
        Me.FlowLayoutPanel4.Controls.Add(Me.Label13)
        resources.ApplyResources(Me.FlowLayoutPanel4, "FlowLayoutPanel4")
        Me.FlowLayoutPanel4.Name = "FlowLayoutPanel4"
        '
        'Label21
        '
        resources.ApplyResources(Me.Label21, "Label21")
        Me.Label21.Name = "Label21"
        '
        'Label13
        '
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.ForeColor = System.Drawing.Color.Red
        Me.Label13.Name = "Label13"
        '
        'FlowLayoutPanel1
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.FlowLayoutPanel1, 3)
        Me.FlowLayoutPanel1.Controls.Add(Me.Label16)
        Me.FlowLayoutPanel1.Controls.Add(Me.Label8)
        Me.FlowLayoutPanel1.Controls.Add(Me.PictureBox1)
        resources.ApplyResources(Me.FlowLayoutPanel1, "FlowLayoutPanel1")
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        '
        'Label16
        '
        resources.ApplyResources(Me.Label16, "Label16")
        Me.Label16.Name = "Label16"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.ForeColor = System.Drawing.Color.Red
        Me.Label8.Name = "Label8"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = Global.Acquisition.My.Resources.Resources.Help24
        resources.ApplyResources(Me.PictureBox1, "PictureBox1")
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox1, resources.GetString("PictureBox1.ToolTip"))
        '
        'FlowLayoutPanel5
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.FlowLayoutPanel5, 3)
        Me.FlowLayoutPanel5.Controls.Add(Me.Label24)
        Me.FlowLayoutPanel5.Controls.Add(Me.PictureBox2)
        resources.ApplyResources(Me.FlowLayoutPanel5, "FlowLayoutPanel5")
        Me.FlowLayoutPanel5.Name = "FlowLayoutPanel5"
        '
        'Label24
        '
        resources.ApplyResources(Me.Label24, "Label24")
        Me.Label24.ForeColor = System.Drawing.Color.Red
        Me.Label24.Name = "Label24"
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = Global.Acquisition.My.Resources.Resources.Help24
        resources.ApplyResources(Me.PictureBox2, "PictureBox2")
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox2, resources.GetString("PictureBox2.ToolTip"))
        '
        'FrmResponseEdit
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        resources.ApplyResources(Me, "$this")
        Me.MaximizeBox = False
        Me.Name = "FrmResponseEdit"
        Me.pnlBackground.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.FlowLayoutPanel2.ResumeLayout(False)
        Me.FlowLayoutPanel2.PerformLayout()
        Me.FlowLayoutPanel3.ResumeLayout(False)
        Me.FlowLayoutPanel3.PerformLayout()
        Me.FlowLayoutPanel4.ResumeLayout(False)
        Me.FlowLayoutPanel4.PerformLayout()
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.FlowLayoutPanel1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FlowLayoutPanel5.ResumeLayout(False)
        Me.FlowLayoutPanel5.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtVendorName As System.Windows.Forms.TextBox
    Friend WithEvents txtQuoNo As System.Windows.Forms.TextBox
    Friend WithEvents txtTransferTime As System.Windows.Forms.TextBox
    Friend WithEvents dtpQuoEnd As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtPrice As System.Windows.Forms.TextBox
    Friend WithEvents txtNetPrice As System.Windows.Forms.TextBox
    Friend WithEvents txtQuantity As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents dtpQuoNo As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents txtDiscount As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents lblTitleAuthor As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents FlowLayoutPanel2 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents FlowLayoutPanel3 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents FlowLayoutPanel4 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents FlowLayoutPanel5 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
