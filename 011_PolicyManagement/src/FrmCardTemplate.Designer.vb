<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmCardTemplate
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmCardTemplate))
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnDefault = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.cmbType = New System.Windows.Forms.ComboBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.บัตรสมาชิก = New BelsaVik.cardPanel()
        Me.expiredate = New BelsaVik.cardLabel()
        Me.ข้อความ6 = New BelsaVik.cardLabel()
        Me.ข้อความ2 = New BelsaVik.cardLabel()
        Me.ข้อความ5 = New BelsaVik.cardLabel()
        Me.ข้อความ1 = New BelsaVik.cardLabel()
        Me.ข้อความ4 = New BelsaVik.cardLabel()
        Me.รหัสสมาชิก = New BelsaVik.cardLabel()
        Me.ข้อความ3 = New BelsaVik.cardLabel()
        Me.ชื่อสมาชิก = New BelsaVik.cardLabel()
        Me.แถบบาร์โค๊ด = New BelsaVik.cardPictureBox()
        Me.รูปถ่าย = New BelsaVik.cardPictureBox()
        Me.cmbObject = New System.Windows.Forms.ComboBox()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.fpgCard = New BelsaVik.FilteredPropertyGrid()
        Me.pnlBackground.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.บัตรสมาชิก.SuspendLayout()
        CType(Me.แถบบาร์โค๊ด, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.รูปถ่าย, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel4.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.Panel1)
        Me.pnlBackground.Controls.Add(Me.Panel2)
        Me.pnlBackground.Controls.Add(Me.Panel4)
        Me.pnlBackground.Controls.Add(Me.TableLayoutPanel1)
        resources.ApplyResources(Me.pnlBackground, "pnlBackground")
        '
        'lblTitle
        '
        resources.ApplyResources(Me.lblTitle, "lblTitle")
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.btnSave)
        Me.Panel2.Controls.Add(Me.btnDefault)
        Me.Panel2.Controls.Add(Me.btnCancel)
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.Name = "Panel2"
        '
        'btnSave
        '
        resources.ApplyResources(Me.btnSave, "btnSave")
        Me.btnSave.Name = "btnSave"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'btnDefault
        '
        resources.ApplyResources(Me.btnDefault, "btnDefault")
        Me.btnDefault.Name = "btnDefault"
        Me.btnDefault.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        resources.ApplyResources(Me.btnCancel, "btnCancel")
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.Label3, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label4, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.txtName, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.cmbType, 3, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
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
        'txtName
        '
        resources.ApplyResources(Me.txtName, "txtName")
        Me.txtName.Name = "txtName"
        '
        'cmbType
        '
        Me.cmbType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbType.FormattingEnabled = True
        resources.ApplyResources(Me.cmbType, "cmbType")
        Me.cmbType.Name = "cmbType"
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.บัตรสมาชิก)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'บัตรสมาชิก
        '
        resources.ApplyResources(Me.บัตรสมาชิก, "บัตรสมาชิก")
        Me.บัตรสมาชิก.BackColor = System.Drawing.Color.NavajoWhite
        Me.บัตรสมาชิก.BackgroundImage = My.Resources.Resources.compaqblue7vy
        Me.บัตรสมาชิก.Controls.Add(Me.expiredate)
        Me.บัตรสมาชิก.Controls.Add(Me.ข้อความ6)
        Me.บัตรสมาชิก.Controls.Add(Me.ข้อความ2)
        Me.บัตรสมาชิก.Controls.Add(Me.ข้อความ5)
        Me.บัตรสมาชิก.Controls.Add(Me.ข้อความ1)
        Me.บัตรสมาชิก.Controls.Add(Me.ข้อความ4)
        Me.บัตรสมาชิก.Controls.Add(Me.รหัสสมาชิก)
        Me.บัตรสมาชิก.Controls.Add(Me.ข้อความ3)
        Me.บัตรสมาชิก.Controls.Add(Me.ชื่อสมาชิก)
        Me.บัตรสมาชิก.Controls.Add(Me.แถบบาร์โค๊ด)
        Me.บัตรสมาชิก.Controls.Add(Me.รูปถ่าย)
        Me.บัตรสมาชิก.Name = "บัตรสมาชิก"
        Me.บัตรสมาชิก.SizeCm = New System.Drawing.SizeF(8.678!, 5.609!)
        '
        'expiredate
        '
        Me.expiredate.BackColor = System.Drawing.Color.Transparent
        Me.expiredate.Cursor = System.Windows.Forms.Cursors.SizeAll
        resources.ApplyResources(Me.expiredate, "expiredate")
        Me.expiredate.ForeColor = System.Drawing.Color.MintCream
        Me.expiredate.Name = "expiredate"
        Me.expiredate.SizeCm = New System.Drawing.SizeF(4.445!, 0.529!)
        '
        'ข้อความ6
        '
        Me.ข้อความ6.BackColor = System.Drawing.Color.Transparent
        Me.ข้อความ6.Cursor = System.Windows.Forms.Cursors.SizeAll
        resources.ApplyResources(Me.ข้อความ6, "ข้อความ6")
        Me.ข้อความ6.ForeColor = System.Drawing.Color.DarkCyan
        Me.ข้อความ6.Name = "ข้อความ6"
        Me.ข้อความ6.SizeCm = New System.Drawing.SizeF(4.445!, 0.529!)
        '
        'ข้อความ2
        '
        Me.ข้อความ2.BackColor = System.Drawing.Color.Transparent
        Me.ข้อความ2.Cursor = System.Windows.Forms.Cursors.SizeAll
        resources.ApplyResources(Me.ข้อความ2, "ข้อความ2")
        Me.ข้อความ2.ForeColor = System.Drawing.Color.DarkOrange
        Me.ข้อความ2.Name = "ข้อความ2"
        Me.ข้อความ2.SizeCm = New System.Drawing.SizeF(2.963!, 0.635!)
        '
        'ข้อความ5
        '
        Me.ข้อความ5.BackColor = System.Drawing.Color.Transparent
        Me.ข้อความ5.Cursor = System.Windows.Forms.Cursors.SizeAll
        resources.ApplyResources(Me.ข้อความ5, "ข้อความ5")
        Me.ข้อความ5.ForeColor = System.Drawing.Color.Green
        Me.ข้อความ5.Name = "ข้อความ5"
        Me.ข้อความ5.SizeCm = New System.Drawing.SizeF(4.445!, 0.529!)
        '
        'ข้อความ1
        '
        Me.ข้อความ1.BackColor = System.Drawing.Color.Transparent
        Me.ข้อความ1.Cursor = System.Windows.Forms.Cursors.SizeAll
        resources.ApplyResources(Me.ข้อความ1, "ข้อความ1")
        Me.ข้อความ1.Name = "ข้อความ1"
        Me.ข้อความ1.SizeCm = New System.Drawing.SizeF(2.963!, 0.847!)
        '
        'ข้อความ4
        '
        Me.ข้อความ4.BackColor = System.Drawing.Color.Transparent
        Me.ข้อความ4.Cursor = System.Windows.Forms.Cursors.SizeAll
        resources.ApplyResources(Me.ข้อความ4, "ข้อความ4")
        Me.ข้อความ4.ForeColor = System.Drawing.Color.RoyalBlue
        Me.ข้อความ4.Name = "ข้อความ4"
        Me.ข้อความ4.SizeCm = New System.Drawing.SizeF(4.445!, 0.529!)
        '
        'รหัสสมาชิก
        '
        Me.รหัสสมาชิก.BackColor = System.Drawing.Color.Transparent
        Me.รหัสสมาชิก.Cursor = System.Windows.Forms.Cursors.SizeAll
        resources.ApplyResources(Me.รหัสสมาชิก, "รหัสสมาชิก")
        Me.รหัสสมาชิก.Name = "รหัสสมาชิก"
        Me.รหัสสมาชิก.SizeCm = New System.Drawing.SizeF(3.572!, 0.529!)
        '
        'ข้อความ3
        '
        Me.ข้อความ3.BackColor = System.Drawing.Color.Transparent
        Me.ข้อความ3.Cursor = System.Windows.Forms.Cursors.SizeAll
        resources.ApplyResources(Me.ข้อความ3, "ข้อความ3")
        Me.ข้อความ3.Name = "ข้อความ3"
        Me.ข้อความ3.SizeCm = New System.Drawing.SizeF(4.445!, 0.529!)
        '
        'ชื่อสมาชิก
        '
        Me.ชื่อสมาชิก.BackColor = System.Drawing.Color.Transparent
        Me.ชื่อสมาชิก.Cursor = System.Windows.Forms.Cursors.SizeAll
        resources.ApplyResources(Me.ชื่อสมาชิก, "ชื่อสมาชิก")
        Me.ชื่อสมาชิก.Name = "ชื่อสมาชิก"
        Me.ชื่อสมาชิก.SizeCm = New System.Drawing.SizeF(4.127!, 0.635!)
        '
        'แถบบาร์โค๊ด
        '
        Me.แถบบาร์โค๊ด.BackColor = System.Drawing.Color.White
        Me.แถบบาร์โค๊ด.Cursor = System.Windows.Forms.Cursors.SizeAll
        Me.แถบบาร์โค๊ด.Image = My.Resources.Resources.barcode
        resources.ApplyResources(Me.แถบบาร์โค๊ด, "แถบบาร์โค๊ด")
        Me.แถบบาร์โค๊ด.Name = "แถบบาร์โค๊ด"
        Me.แถบบาร์โค๊ด.SizeCm = New System.Drawing.SizeF(8.255!, 1.058!)
        Me.แถบบาร์โค๊ด.TabStop = False
        '
        'รูปถ่าย
        '
        Me.รูปถ่าย.BackColor = System.Drawing.Color.Transparent
        Me.รูปถ่าย.Cursor = System.Windows.Forms.Cursors.SizeAll
        Me.รูปถ่าย.Image = My.Resources.Resources.User
        resources.ApplyResources(Me.รูปถ่าย, "รูปถ่าย")
        Me.รูปถ่าย.Name = "รูปถ่าย"
        Me.รูปถ่าย.SizeCm = New System.Drawing.SizeF(3.704!, 2.752!)
        Me.รูปถ่าย.TabStop = False
        '
        'cmbObject
        '
        resources.ApplyResources(Me.cmbObject, "cmbObject")
        Me.cmbObject.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbObject.FormattingEnabled = True
        Me.cmbObject.Name = "cmbObject"
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.fpgCard)
        Me.Panel4.Controls.Add(Me.cmbObject)
        resources.ApplyResources(Me.Panel4, "Panel4")
        Me.Panel4.Name = "Panel4"
        '
        'fpgCard
        '
        Me.fpgCard.BrowsableProperties = Nothing
        Me.fpgCard.CategoryForeColor = System.Drawing.SystemColors.InactiveCaptionText
        resources.ApplyResources(Me.fpgCard, "fpgCard")
        Me.fpgCard.HiddenAttributes = Nothing
        Me.fpgCard.HiddenProperties = Nothing
        Me.fpgCard.Name = "fpgCard"
        Me.fpgCard.PropertySort = System.Windows.Forms.PropertySort.Alphabetical
        Me.fpgCard.SelectedObject = Me.รูปถ่าย
        '
        'FrmCardTemplate
        '
        Me.AllowResize = False
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Name = "FrmCardTemplate"
        Me.pnlBackground.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.บัตรสมาชิก.ResumeLayout(False)
        CType(Me.แถบบาร์โค๊ด, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.รูปถ่าย, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel4.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents cmbType As System.Windows.Forms.ComboBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents cmbObject As System.Windows.Forms.ComboBox
    Friend WithEvents btnDefault As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents บัตรสมาชิก As BelsaVik.cardPanel
    Friend WithEvents รูปถ่าย As BelsaVik.cardPictureBox
    Friend WithEvents แถบบาร์โค๊ด As BelsaVik.cardPictureBox
    Friend WithEvents ชื่อสมาชิก As BelsaVik.cardLabel
    Friend WithEvents รหัสสมาชิก As BelsaVik.cardLabel
    Friend WithEvents ข้อความ1 As BelsaVik.cardLabel
    Friend WithEvents ข้อความ6 As BelsaVik.cardLabel
    Friend WithEvents ข้อความ5 As BelsaVik.cardLabel
    Friend WithEvents ข้อความ4 As BelsaVik.cardLabel
    Friend WithEvents ข้อความ3 As BelsaVik.cardLabel
    Friend WithEvents ข้อความ2 As BelsaVik.cardLabel
    Friend WithEvents fpgCard As BelsaVik.FilteredPropertyGrid
    Friend WithEvents expiredate As BelsaVik.cardLabel
End Class
