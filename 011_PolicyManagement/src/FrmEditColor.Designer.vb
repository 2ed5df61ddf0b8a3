<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmEditColor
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
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.txtNameEn = New System.Windows.Forms.TextBox()
        Me.txtClasses = New System.Windows.Forms.TextBox()
        Me.txtNameTh = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblColor = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtDivision = New System.Windows.Forms.TextBox()
        Me.txtSection1 = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtSection2 = New System.Windows.Forms.TextBox()
        Me.lblCColor = New System.Windows.Forms.Label()
        Me.lblDColor = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtType = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lblCSamp = New System.Windows.Forms.Label()
        Me.lblDSamp = New System.Windows.Forms.Label()
        Me.lblSSamp = New System.Windows.Forms.Label()
        Me.dlgColor = New System.Windows.Forms.ColorDialog()
        Me.pnlBackground.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.TableLayoutPanel1)
        Me.pnlBackground.Controls.Add(Me.Panel1)
        Me.pnlBackground.Size = New System.Drawing.Size(400, 273)
        '
        'lblTitle
        '
        Me.lblTitle.Size = New System.Drawing.Size(308, 20)
        Me.lblTitle.Text = "แถบสี"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btnCancel)
        Me.Panel1.Controls.Add(Me.btnSave)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(2, 239)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(396, 32)
        Me.Panel1.TabIndex = 0
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnCancel.AutoSize = True
        Me.btnCancel.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnCancel.Location = New System.Drawing.Point(204, 0)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Padding = New System.Windows.Forms.Padding(0, 1, 0, 1)
        Me.btnCancel.Size = New System.Drawing.Size(54, 28)
        Me.btnCancel.TabIndex = 2
        Me.btnCancel.Text = "ยกเลิก"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnSave.AutoSize = True
        Me.btnSave.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnSave.Location = New System.Drawing.Point(140, 0)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Padding = New System.Windows.Forms.Padding(1)
        Me.btnSave.Size = New System.Drawing.Size(53, 28)
        Me.btnSave.TabIndex = 1
        Me.btnSave.Text = "บันทึก"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.AutoSize = True
        Me.TableLayoutPanel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel1.ColumnCount = 5
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.Controls.Add(Me.txtNameEn, 1, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.txtClasses, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.txtNameTh, 1, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.Label6, 0, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.Label1, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label2, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.lblColor, 1, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.Label3, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Label4, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.txtDivision, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.txtSection1, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Label5, 2, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.txtSection2, 3, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.lblCColor, 3, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.lblDColor, 3, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Label7, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.txtType, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label8, 0, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.lblCSamp, 4, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.lblDSamp, 4, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.lblSSamp, 4, 3)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(2, 2)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 7
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(396, 235)
        Me.TableLayoutPanel1.TabIndex = 1
        '
        'txtNameEn
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.txtNameEn, 4)
        Me.txtNameEn.Dock = System.Windows.Forms.DockStyle.Top
        Me.txtNameEn.Location = New System.Drawing.Point(77, 166)
        Me.txtNameEn.Multiline = True
        Me.txtNameEn.Name = "txtNameEn"
        Me.txtNameEn.Size = New System.Drawing.Size(316, 42)
        Me.txtNameEn.TabIndex = 20
        '
        'txtClasses
        '
        Me.txtClasses.Location = New System.Drawing.Point(77, 32)
        Me.txtClasses.Name = "txtClasses"
        Me.txtClasses.Size = New System.Drawing.Size(43, 23)
        Me.txtClasses.TabIndex = 14
        Me.txtClasses.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtNameTh
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.txtNameTh, 4)
        Me.txtNameTh.Dock = System.Windows.Forms.DockStyle.Top
        Me.txtNameTh.Location = New System.Drawing.Point(77, 119)
        Me.txtNameTh.Multiline = True
        Me.txtNameTh.Name = "txtNameTh"
        Me.txtNameTh.Size = New System.Drawing.Size(316, 41)
        Me.txtNameTh.TabIndex = 10
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label6.Location = New System.Drawing.Point(3, 211)
        Me.Label6.Name = "Label6"
        Me.Label6.Padding = New System.Windows.Forms.Padding(0, 4, 0, 0)
        Me.Label6.Size = New System.Drawing.Size(68, 20)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "แถบสี"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label1.Location = New System.Drawing.Point(3, 29)
        Me.Label1.Name = "Label1"
        Me.Label1.Padding = New System.Windows.Forms.Padding(0, 4, 0, 0)
        Me.Label1.Size = New System.Drawing.Size(68, 20)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "หมวดใหญ่"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label2.Location = New System.Drawing.Point(3, 116)
        Me.Label2.Name = "Label2"
        Me.Label2.Padding = New System.Windows.Forms.Padding(0, 4, 0, 0)
        Me.Label2.Size = New System.Drawing.Size(68, 20)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "ชื่อ-ไทย"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblColor
        '
        Me.lblColor.BackColor = System.Drawing.Color.White
        Me.lblColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblColor.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblColor.Location = New System.Drawing.Point(77, 211)
        Me.lblColor.Name = "lblColor"
        Me.lblColor.Size = New System.Drawing.Size(43, 24)
        Me.lblColor.TabIndex = 7
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label3.Location = New System.Drawing.Point(3, 58)
        Me.Label3.Name = "Label3"
        Me.Label3.Padding = New System.Windows.Forms.Padding(0, 4, 0, 0)
        Me.Label3.Size = New System.Drawing.Size(68, 20)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = "หมวดย่อย"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label4.Location = New System.Drawing.Point(3, 87)
        Me.Label4.Name = "Label4"
        Me.Label4.Padding = New System.Windows.Forms.Padding(0, 4, 0, 0)
        Me.Label4.Size = New System.Drawing.Size(68, 20)
        Me.Label4.TabIndex = 13
        Me.Label4.Text = "หมู่ย่อย"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtDivision
        '
        Me.txtDivision.Location = New System.Drawing.Point(77, 61)
        Me.txtDivision.Name = "txtDivision"
        Me.txtDivision.Size = New System.Drawing.Size(43, 23)
        Me.txtDivision.TabIndex = 15
        Me.txtDivision.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtSection1
        '
        Me.txtSection1.Location = New System.Drawing.Point(77, 90)
        Me.txtSection1.Name = "txtSection1"
        Me.txtSection1.Size = New System.Drawing.Size(43, 23)
        Me.txtSection1.TabIndex = 8
        Me.txtSection1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(126, 87)
        Me.Label5.Name = "Label5"
        Me.Label5.Padding = New System.Windows.Forms.Padding(0, 4, 0, 0)
        Me.Label5.Size = New System.Drawing.Size(13, 20)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "-"
        '
        'txtSection2
        '
        Me.txtSection2.Location = New System.Drawing.Point(145, 90)
        Me.txtSection2.Name = "txtSection2"
        Me.txtSection2.Size = New System.Drawing.Size(42, 23)
        Me.txtSection2.TabIndex = 9
        Me.txtSection2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblCColor
        '
        Me.lblCColor.BackColor = System.Drawing.Color.White
        Me.lblCColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCColor.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCColor.Location = New System.Drawing.Point(145, 32)
        Me.lblCColor.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.lblCColor.Name = "lblCColor"
        Me.lblCColor.Size = New System.Drawing.Size(43, 24)
        Me.lblCColor.TabIndex = 16
        '
        'lblDColor
        '
        Me.lblDColor.BackColor = System.Drawing.Color.White
        Me.lblDColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDColor.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDColor.Location = New System.Drawing.Point(145, 61)
        Me.lblDColor.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.lblDColor.Name = "lblDColor"
        Me.lblDColor.Size = New System.Drawing.Size(43, 24)
        Me.lblDColor.TabIndex = 17
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label7.Location = New System.Drawing.Point(3, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Padding = New System.Windows.Forms.Padding(0, 4, 0, 0)
        Me.Label7.Size = New System.Drawing.Size(68, 20)
        Me.Label7.TabIndex = 18
        Me.Label7.Text = "ประเภท"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtType
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.txtType, 2)
        Me.txtType.Location = New System.Drawing.Point(77, 3)
        Me.txtType.Name = "txtType"
        Me.txtType.ReadOnly = True
        Me.txtType.Size = New System.Drawing.Size(59, 23)
        Me.txtType.TabIndex = 19
        Me.txtType.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label8.Location = New System.Drawing.Point(3, 163)
        Me.Label8.Name = "Label8"
        Me.Label8.Padding = New System.Windows.Forms.Padding(0, 4, 0, 0)
        Me.Label8.Size = New System.Drawing.Size(68, 20)
        Me.Label8.TabIndex = 21
        Me.Label8.Text = "ชื่อ-อังกฤษ"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblCSamp
        '
        Me.lblCSamp.AutoSize = True
        Me.lblCSamp.ForeColor = System.Drawing.Color.Red
        Me.lblCSamp.Location = New System.Drawing.Point(194, 29)
        Me.lblCSamp.Name = "lblCSamp"
        Me.lblCSamp.Padding = New System.Windows.Forms.Padding(0, 4, 0, 0)
        Me.lblCSamp.Size = New System.Drawing.Size(50, 20)
        Me.lblCSamp.TabIndex = 22
        Me.lblCSamp.Text = "ตัวอย่าง"
        '
        'lblDSamp
        '
        Me.lblDSamp.AutoSize = True
        Me.lblDSamp.ForeColor = System.Drawing.Color.Red
        Me.lblDSamp.Location = New System.Drawing.Point(194, 58)
        Me.lblDSamp.Name = "lblDSamp"
        Me.lblDSamp.Padding = New System.Windows.Forms.Padding(0, 4, 0, 0)
        Me.lblDSamp.Size = New System.Drawing.Size(50, 20)
        Me.lblDSamp.TabIndex = 23
        Me.lblDSamp.Text = "ตัวอย่าง"
        '
        'lblSSamp
        '
        Me.lblSSamp.AutoSize = True
        Me.lblSSamp.ForeColor = System.Drawing.Color.Red
        Me.lblSSamp.Location = New System.Drawing.Point(194, 87)
        Me.lblSSamp.Name = "lblSSamp"
        Me.lblSSamp.Padding = New System.Windows.Forms.Padding(0, 4, 0, 0)
        Me.lblSSamp.Size = New System.Drawing.Size(50, 20)
        Me.lblSSamp.TabIndex = 24
        Me.lblSSamp.Text = "ตัวอย่าง"
        '
        'dlgColor
        '
        Me.dlgColor.AnyColor = True
        '
        'FrmEditColor
        '
        Me.AllowResize = False
        Me.ClientSize = New System.Drawing.Size(404, 297)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmEditColor"
        Me.ShowVersion = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "แถบสี"
        Me.pnlBackground.ResumeLayout(False)
        Me.pnlBackground.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lblColor As System.Windows.Forms.Label
    Friend WithEvents txtSection1 As System.Windows.Forms.TextBox
    Friend WithEvents txtNameTh As System.Windows.Forms.TextBox
    Friend WithEvents dlgColor As System.Windows.Forms.ColorDialog
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtClasses As System.Windows.Forms.TextBox
    Friend WithEvents txtDivision As System.Windows.Forms.TextBox
    Friend WithEvents txtSection2 As System.Windows.Forms.TextBox
    Friend WithEvents lblCColor As System.Windows.Forms.Label
    Friend WithEvents lblDColor As System.Windows.Forms.Label
    Friend WithEvents Label7 As Label
    Friend WithEvents txtType As TextBox
    Friend WithEvents txtNameEn As TextBox
    Friend WithEvents Label8 As Label
    Friend WithEvents lblCSamp As Label
    Friend WithEvents lblDSamp As Label
    Friend WithEvents lblSSamp As Label
End Class
