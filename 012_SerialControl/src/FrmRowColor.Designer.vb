<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmRowColor
    Inherits BelsaVik._inheritForm

    'Form 覆寫 Dispose 以清除元件清單。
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

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer

    '注意:  以下為 Windows Form 設計工具所需的程序
    '可以使用 Windows Form 設計工具進行修改。
    '請不要使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmRowColor))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.BtnClose = New System.Windows.Forms.Button()
        Me.BtnOK = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Btn74D = New System.Windows.Forms.Button()
        Me.Btn74 = New System.Windows.Forms.Button()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Btn57D = New System.Windows.Forms.Button()
        Me.Btn57 = New System.Windows.Forms.Button()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Btn48D = New System.Windows.Forms.Button()
        Me.Btn47D = New System.Windows.Forms.Button()
        Me.Btn46D = New System.Windows.Forms.Button()
        Me.Btn41D = New System.Windows.Forms.Button()
        Me.Btn49D = New System.Windows.Forms.Button()
        Me.Btn31D = New System.Windows.Forms.Button()
        Me.Btn29D = New System.Windows.Forms.Button()
        Me.Btn30D = New System.Windows.Forms.Button()
        Me.Btn28D = New System.Windows.Forms.Button()
        Me.Btn28 = New System.Windows.Forms.Button()
        Me.Btn30 = New System.Windows.Forms.Button()
        Me.Btn29 = New System.Windows.Forms.Button()
        Me.Btn31 = New System.Windows.Forms.Button()
        Me.Btn49 = New System.Windows.Forms.Button()
        Me.Btn41 = New System.Windows.Forms.Button()
        Me.Btn46 = New System.Windows.Forms.Button()
        Me.Btn48 = New System.Windows.Forms.Button()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Btn47 = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.pnlBackground.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        resources.ApplyResources(Me.pnlBackground, "pnlBackground")
        Me.pnlBackground.Controls.Add(Me.TableLayoutPanel1)
        Me.pnlBackground.Controls.Add(Me.GroupBox1)
        '
        'lblTitle
        '
        resources.ApplyResources(Me.lblTitle, "lblTitle")
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.BtnClose, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.BtnOK, 0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'BtnClose
        '
        resources.ApplyResources(Me.BtnClose, "BtnClose")
        Me.BtnClose.BackColor = System.Drawing.SystemColors.Control
        Me.BtnClose.Name = "BtnClose"
        Me.BtnClose.UseVisualStyleBackColor = False
        '
        'BtnOK
        '
        resources.ApplyResources(Me.BtnOK, "BtnOK")
        Me.BtnOK.BackColor = System.Drawing.SystemColors.Control
        Me.BtnOK.Name = "BtnOK"
        Me.BtnOK.UseVisualStyleBackColor = False
        '
        'GroupBox1
        '
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Controls.Add(Me.Btn74D)
        Me.GroupBox1.Controls.Add(Me.Btn74)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.Btn57D)
        Me.GroupBox1.Controls.Add(Me.Btn57)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.Btn48D)
        Me.GroupBox1.Controls.Add(Me.Btn47D)
        Me.GroupBox1.Controls.Add(Me.Btn46D)
        Me.GroupBox1.Controls.Add(Me.Btn41D)
        Me.GroupBox1.Controls.Add(Me.Btn49D)
        Me.GroupBox1.Controls.Add(Me.Btn31D)
        Me.GroupBox1.Controls.Add(Me.Btn29D)
        Me.GroupBox1.Controls.Add(Me.Btn30D)
        Me.GroupBox1.Controls.Add(Me.Btn28D)
        Me.GroupBox1.Controls.Add(Me.Btn28)
        Me.GroupBox1.Controls.Add(Me.Btn30)
        Me.GroupBox1.Controls.Add(Me.Btn29)
        Me.GroupBox1.Controls.Add(Me.Btn31)
        Me.GroupBox1.Controls.Add(Me.Btn49)
        Me.GroupBox1.Controls.Add(Me.Btn41)
        Me.GroupBox1.Controls.Add(Me.Btn46)
        Me.GroupBox1.Controls.Add(Me.Btn48)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Btn47)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox1.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'Btn74D
        '
        resources.ApplyResources(Me.Btn74D, "Btn74D")
        Me.Btn74D.BackColor = System.Drawing.SystemColors.Control
        Me.Btn74D.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn74D.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Btn74D.Name = "Btn74D"
        Me.Btn74D.UseVisualStyleBackColor = False
        '
        'Btn74
        '
        resources.ApplyResources(Me.Btn74, "Btn74")
        Me.Btn74.BackColor = System.Drawing.SystemColors.Control
        Me.Btn74.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn74.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Btn74.Name = "Btn74"
        Me.Btn74.UseVisualStyleBackColor = False
        '
        'Label13
        '
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Name = "Label13"
        '
        'Label12
        '
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Name = "Label12"
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Name = "Label11"
        '
        'Btn57D
        '
        resources.ApplyResources(Me.Btn57D, "Btn57D")
        Me.Btn57D.BackColor = System.Drawing.SystemColors.Control
        Me.Btn57D.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn57D.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Btn57D.Name = "Btn57D"
        Me.Btn57D.UseVisualStyleBackColor = False
        '
        'Btn57
        '
        resources.ApplyResources(Me.Btn57, "Btn57")
        Me.Btn57.BackColor = System.Drawing.SystemColors.Control
        Me.Btn57.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn57.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Btn57.Name = "Btn57"
        Me.Btn57.UseVisualStyleBackColor = False
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Name = "Label10"
        '
        'Btn48D
        '
        resources.ApplyResources(Me.Btn48D, "Btn48D")
        Me.Btn48D.BackColor = System.Drawing.SystemColors.Control
        Me.Btn48D.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn48D.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Btn48D.Name = "Btn48D"
        Me.Btn48D.UseVisualStyleBackColor = False
        '
        'Btn47D
        '
        resources.ApplyResources(Me.Btn47D, "Btn47D")
        Me.Btn47D.BackColor = System.Drawing.SystemColors.Control
        Me.Btn47D.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn47D.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Btn47D.Name = "Btn47D"
        Me.Btn47D.UseVisualStyleBackColor = False
        '
        'Btn46D
        '
        resources.ApplyResources(Me.Btn46D, "Btn46D")
        Me.Btn46D.BackColor = System.Drawing.SystemColors.Control
        Me.Btn46D.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn46D.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Btn46D.Name = "Btn46D"
        Me.Btn46D.UseVisualStyleBackColor = False
        '
        'Btn41D
        '
        resources.ApplyResources(Me.Btn41D, "Btn41D")
        Me.Btn41D.BackColor = System.Drawing.SystemColors.Control
        Me.Btn41D.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn41D.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Btn41D.Name = "Btn41D"
        Me.Btn41D.UseVisualStyleBackColor = False
        '
        'Btn49D
        '
        resources.ApplyResources(Me.Btn49D, "Btn49D")
        Me.Btn49D.BackColor = System.Drawing.SystemColors.Control
        Me.Btn49D.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn49D.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Btn49D.Name = "Btn49D"
        Me.Btn49D.UseVisualStyleBackColor = False
        '
        'Btn31D
        '
        resources.ApplyResources(Me.Btn31D, "Btn31D")
        Me.Btn31D.BackColor = System.Drawing.SystemColors.Control
        Me.Btn31D.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn31D.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Btn31D.Name = "Btn31D"
        Me.Btn31D.UseVisualStyleBackColor = False
        '
        'Btn29D
        '
        resources.ApplyResources(Me.Btn29D, "Btn29D")
        Me.Btn29D.BackColor = System.Drawing.SystemColors.Control
        Me.Btn29D.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn29D.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Btn29D.Name = "Btn29D"
        Me.Btn29D.UseVisualStyleBackColor = False
        '
        'Btn30D
        '
        resources.ApplyResources(Me.Btn30D, "Btn30D")
        Me.Btn30D.BackColor = System.Drawing.SystemColors.Control
        Me.Btn30D.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn30D.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Btn30D.Name = "Btn30D"
        Me.Btn30D.UseVisualStyleBackColor = False
        '
        'Btn28D
        '
        resources.ApplyResources(Me.Btn28D, "Btn28D")
        Me.Btn28D.BackColor = System.Drawing.SystemColors.Control
        Me.Btn28D.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn28D.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Btn28D.Name = "Btn28D"
        Me.Btn28D.UseVisualStyleBackColor = False
        '
        'Btn28
        '
        resources.ApplyResources(Me.Btn28, "Btn28")
        Me.Btn28.BackColor = System.Drawing.SystemColors.Control
        Me.Btn28.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn28.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Btn28.Name = "Btn28"
        Me.Btn28.UseVisualStyleBackColor = False
        '
        'Btn30
        '
        resources.ApplyResources(Me.Btn30, "Btn30")
        Me.Btn30.BackColor = System.Drawing.SystemColors.Control
        Me.Btn30.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn30.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Btn30.Name = "Btn30"
        Me.Btn30.UseVisualStyleBackColor = False
        '
        'Btn29
        '
        resources.ApplyResources(Me.Btn29, "Btn29")
        Me.Btn29.BackColor = System.Drawing.SystemColors.Control
        Me.Btn29.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn29.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Btn29.Name = "Btn29"
        Me.Btn29.UseVisualStyleBackColor = False
        '
        'Btn31
        '
        resources.ApplyResources(Me.Btn31, "Btn31")
        Me.Btn31.BackColor = System.Drawing.SystemColors.Control
        Me.Btn31.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn31.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Btn31.Name = "Btn31"
        Me.Btn31.UseVisualStyleBackColor = False
        '
        'Btn49
        '
        resources.ApplyResources(Me.Btn49, "Btn49")
        Me.Btn49.BackColor = System.Drawing.SystemColors.Control
        Me.Btn49.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn49.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Btn49.Name = "Btn49"
        Me.Btn49.UseVisualStyleBackColor = False
        '
        'Btn41
        '
        resources.ApplyResources(Me.Btn41, "Btn41")
        Me.Btn41.BackColor = System.Drawing.SystemColors.Control
        Me.Btn41.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn41.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Btn41.Name = "Btn41"
        Me.Btn41.UseVisualStyleBackColor = False
        '
        'Btn46
        '
        resources.ApplyResources(Me.Btn46, "Btn46")
        Me.Btn46.BackColor = System.Drawing.SystemColors.Control
        Me.Btn46.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn46.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Btn46.Name = "Btn46"
        Me.Btn46.UseVisualStyleBackColor = False
        '
        'Btn48
        '
        resources.ApplyResources(Me.Btn48, "Btn48")
        Me.Btn48.BackColor = System.Drawing.SystemColors.Control
        Me.Btn48.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn48.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Btn48.Name = "Btn48"
        Me.Btn48.UseVisualStyleBackColor = False
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Name = "Label9"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Name = "Label8"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Name = "Label7"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Name = "Label6"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Name = "Label5"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Name = "Label4"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Name = "Label3"
        '
        'Btn47
        '
        resources.ApplyResources(Me.Btn47, "Btn47")
        Me.Btn47.BackColor = System.Drawing.SystemColors.Control
        Me.Btn47.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn47.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Btn47.Name = "Btn47"
        Me.Btn47.UseVisualStyleBackColor = False
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Name = "Label2"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Name = "Label1"
        '
        'FrmRowColor
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Name = "FrmRowColor"
        Me.pnlBackground.ResumeLayout(False)
        Me.pnlBackground.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents BtnClose As System.Windows.Forms.Button
    Friend WithEvents BtnOK As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Btn74D As System.Windows.Forms.Button
    Friend WithEvents Btn74 As System.Windows.Forms.Button
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Btn57D As System.Windows.Forms.Button
    Friend WithEvents Btn57 As System.Windows.Forms.Button
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Btn48D As System.Windows.Forms.Button
    Friend WithEvents Btn47D As System.Windows.Forms.Button
    Friend WithEvents Btn46D As System.Windows.Forms.Button
    Friend WithEvents Btn41D As System.Windows.Forms.Button
    Friend WithEvents Btn49D As System.Windows.Forms.Button
    Friend WithEvents Btn31D As System.Windows.Forms.Button
    Friend WithEvents Btn29D As System.Windows.Forms.Button
    Friend WithEvents Btn30D As System.Windows.Forms.Button
    Friend WithEvents Btn28D As System.Windows.Forms.Button
    Friend WithEvents Btn28 As System.Windows.Forms.Button
    Friend WithEvents Btn30 As System.Windows.Forms.Button
    Friend WithEvents Btn29 As System.Windows.Forms.Button
    Friend WithEvents Btn31 As System.Windows.Forms.Button
    Friend WithEvents Btn49 As System.Windows.Forms.Button
    Friend WithEvents Btn41 As System.Windows.Forms.Button
    Friend WithEvents Btn46 As System.Windows.Forms.Button
    Friend WithEvents Btn48 As System.Windows.Forms.Button
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Btn47 As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
