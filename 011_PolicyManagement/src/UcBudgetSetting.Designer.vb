<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<Global.System.ComponentModel.ToolboxItem(False)> _
Partial Class UcBudgetSetting
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UcBudgetSetting))
        Me.grbUseBeforeBudget = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.rdbYes = New System.Windows.Forms.RadioButton()
        Me.rdbNo = New System.Windows.Forms.RadioButton()
        Me.txtAmount = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.cmblocation = New System.Windows.Forms.ComboBox()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.btnSaveColor = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.status1 = New System.Windows.Forms.TextBox()
        Me.status2 = New System.Windows.Forms.TextBox()
        Me.status3 = New System.Windows.Forms.TextBox()
        Me.status4 = New System.Windows.Forms.TextBox()
        Me.status5 = New System.Windows.Forms.TextBox()
        Me.status6 = New System.Windows.Forms.TextBox()
        Me.status7 = New System.Windows.Forms.TextBox()
        Me.status8 = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.status9 = New System.Windows.Forms.TextBox()
        Me.status10 = New System.Windows.Forms.TextBox()
        Me.FlowLayoutPanel8 = New System.Windows.Forms.FlowLayoutPanel()
        Me.rdb8_show = New System.Windows.Forms.RadioButton()
        Me.rdb8_notshow = New System.Windows.Forms.RadioButton()
        Me.FlowLayoutPanel7 = New System.Windows.Forms.FlowLayoutPanel()
        Me.rdb7_show = New System.Windows.Forms.RadioButton()
        Me.rdb7_notshow = New System.Windows.Forms.RadioButton()
        Me.FlowLayoutPanel6 = New System.Windows.Forms.FlowLayoutPanel()
        Me.rdb6_show = New System.Windows.Forms.RadioButton()
        Me.rdb6_notshow = New System.Windows.Forms.RadioButton()
        Me.FlowLayoutPanel5 = New System.Windows.Forms.FlowLayoutPanel()
        Me.rdb5_show = New System.Windows.Forms.RadioButton()
        Me.rdb5_notshow = New System.Windows.Forms.RadioButton()
        Me.FlowLayoutPanel4 = New System.Windows.Forms.FlowLayoutPanel()
        Me.rdb4_show = New System.Windows.Forms.RadioButton()
        Me.rdb4_notshow = New System.Windows.Forms.RadioButton()
        Me.FlowLayoutPanel3 = New System.Windows.Forms.FlowLayoutPanel()
        Me.rdb3_show = New System.Windows.Forms.RadioButton()
        Me.rdb3_notshow = New System.Windows.Forms.RadioButton()
        Me.FlowLayoutPanel2 = New System.Windows.Forms.FlowLayoutPanel()
        Me.rdb2_show = New System.Windows.Forms.RadioButton()
        Me.rdb2_notshow = New System.Windows.Forms.RadioButton()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.rdb1_show = New System.Windows.Forms.RadioButton()
        Me.rdb1_notshow = New System.Windows.Forms.RadioButton()
        Me.grbUseBeforeBudget.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.FlowLayoutPanel8.SuspendLayout()
        Me.FlowLayoutPanel7.SuspendLayout()
        Me.FlowLayoutPanel6.SuspendLayout()
        Me.FlowLayoutPanel5.SuspendLayout()
        Me.FlowLayoutPanel4.SuspendLayout()
        Me.FlowLayoutPanel3.SuspendLayout()
        Me.FlowLayoutPanel2.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'grbUseBeforeBudget
        '
        resources.ApplyResources(Me.grbUseBeforeBudget, "grbUseBeforeBudget")
        Me.grbUseBeforeBudget.Controls.Add(Me.TableLayoutPanel3)
        Me.grbUseBeforeBudget.Name = "grbUseBeforeBudget"
        Me.grbUseBeforeBudget.TabStop = False
        '
        'TableLayoutPanel3
        '
        resources.ApplyResources(Me.TableLayoutPanel3, "TableLayoutPanel3")
        Me.TableLayoutPanel3.Controls.Add(Me.Label1, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Label2, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.rdbYes, 1, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.rdbNo, 2, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.txtAmount, 1, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.Label3, 2, 1)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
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
        'rdbYes
        '
        resources.ApplyResources(Me.rdbYes, "rdbYes")
        Me.rdbYes.Name = "rdbYes"
        Me.rdbYes.UseVisualStyleBackColor = True
        '
        'rdbNo
        '
        resources.ApplyResources(Me.rdbNo, "rdbNo")
        Me.rdbNo.Checked = True
        Me.rdbNo.Name = "rdbNo"
        Me.rdbNo.TabStop = True
        Me.rdbNo.UseVisualStyleBackColor = True
        '
        'txtAmount
        '
        Me.txtAmount.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtAmount, "txtAmount")
        Me.txtAmount.Name = "txtAmount"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.TableLayoutPanel5)
        Me.GroupBox3.Controls.Add(Me.TableLayoutPanel4)
        Me.GroupBox3.Controls.Add(Me.FlowLayoutPanel8)
        Me.GroupBox3.Controls.Add(Me.FlowLayoutPanel7)
        Me.GroupBox3.Controls.Add(Me.FlowLayoutPanel6)
        Me.GroupBox3.Controls.Add(Me.FlowLayoutPanel5)
        Me.GroupBox3.Controls.Add(Me.FlowLayoutPanel4)
        Me.GroupBox3.Controls.Add(Me.FlowLayoutPanel3)
        Me.GroupBox3.Controls.Add(Me.FlowLayoutPanel2)
        Me.GroupBox3.Controls.Add(Me.FlowLayoutPanel1)
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'TableLayoutPanel5
        '
        resources.ApplyResources(Me.TableLayoutPanel5, "TableLayoutPanel5")
        Me.TableLayoutPanel5.Controls.Add(Me.Label14, 0, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.cmblocation, 1, 0)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        '
        'Label14
        '
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.Name = "Label14"
        '
        'cmblocation
        '
        Me.cmblocation.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmblocation.FormattingEnabled = True
        resources.ApplyResources(Me.cmblocation, "cmblocation")
        Me.cmblocation.Name = "cmblocation"
        '
        'TableLayoutPanel4
        '
        resources.ApplyResources(Me.TableLayoutPanel4, "TableLayoutPanel4")
        Me.TableLayoutPanel4.Controls.Add(Me.Label4, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.btnSaveColor, 1, 10)
        Me.TableLayoutPanel4.Controls.Add(Me.Label5, 0, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.Label6, 0, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.Label7, 0, 3)
        Me.TableLayoutPanel4.Controls.Add(Me.Label8, 0, 4)
        Me.TableLayoutPanel4.Controls.Add(Me.status1, 1, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.status2, 1, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.status3, 1, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.status4, 1, 3)
        Me.TableLayoutPanel4.Controls.Add(Me.status5, 1, 4)
        Me.TableLayoutPanel4.Controls.Add(Me.status6, 1, 5)
        Me.TableLayoutPanel4.Controls.Add(Me.status7, 1, 6)
        Me.TableLayoutPanel4.Controls.Add(Me.status8, 1, 7)
        Me.TableLayoutPanel4.Controls.Add(Me.Label11, 0, 5)
        Me.TableLayoutPanel4.Controls.Add(Me.Label10, 0, 7)
        Me.TableLayoutPanel4.Controls.Add(Me.Label9, 0, 6)
        Me.TableLayoutPanel4.Controls.Add(Me.Label12, 0, 8)
        Me.TableLayoutPanel4.Controls.Add(Me.Label13, 0, 9)
        Me.TableLayoutPanel4.Controls.Add(Me.status9, 1, 8)
        Me.TableLayoutPanel4.Controls.Add(Me.status10, 1, 9)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'btnSaveColor
        '
        resources.ApplyResources(Me.btnSaveColor, "btnSaveColor")
        Me.btnSaveColor.Name = "btnSaveColor"
        Me.btnSaveColor.UseVisualStyleBackColor = True
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'status1
        '
        resources.ApplyResources(Me.status1, "status1")
        Me.status1.BackColor = System.Drawing.Color.Red
        Me.status1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.status1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.status1.Name = "status1"
        '
        'status2
        '
        resources.ApplyResources(Me.status2, "status2")
        Me.status2.BackColor = System.Drawing.Color.Red
        Me.status2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.status2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.status2.Name = "status2"
        '
        'status3
        '
        resources.ApplyResources(Me.status3, "status3")
        Me.status3.BackColor = System.Drawing.Color.Red
        Me.status3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.status3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.status3.Name = "status3"
        '
        'status4
        '
        resources.ApplyResources(Me.status4, "status4")
        Me.status4.BackColor = System.Drawing.Color.Red
        Me.status4.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.status4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.status4.Name = "status4"
        '
        'status5
        '
        resources.ApplyResources(Me.status5, "status5")
        Me.status5.BackColor = System.Drawing.Color.Red
        Me.status5.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.status5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.status5.Name = "status5"
        '
        'status6
        '
        resources.ApplyResources(Me.status6, "status6")
        Me.status6.BackColor = System.Drawing.Color.Red
        Me.status6.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.status6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.status6.Name = "status6"
        '
        'status7
        '
        resources.ApplyResources(Me.status7, "status7")
        Me.status7.BackColor = System.Drawing.Color.Red
        Me.status7.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.status7.Cursor = System.Windows.Forms.Cursors.Hand
        Me.status7.Name = "status7"
        '
        'status8
        '
        resources.ApplyResources(Me.status8, "status8")
        Me.status8.BackColor = System.Drawing.Color.Red
        Me.status8.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.status8.Cursor = System.Windows.Forms.Cursors.Hand
        Me.status8.Name = "status8"
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.Name = "Label11"
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.Name = "Label10"
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        '
        'Label12
        '
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.Name = "Label12"
        '
        'Label13
        '
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.Name = "Label13"
        '
        'status9
        '
        resources.ApplyResources(Me.status9, "status9")
        Me.status9.BackColor = System.Drawing.Color.Red
        Me.status9.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.status9.Cursor = System.Windows.Forms.Cursors.Hand
        Me.status9.Name = "status9"
        '
        'status10
        '
        resources.ApplyResources(Me.status10, "status10")
        Me.status10.BackColor = System.Drawing.Color.Red
        Me.status10.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.status10.Cursor = System.Windows.Forms.Cursors.Hand
        Me.status10.Name = "status10"
        '
        'FlowLayoutPanel8
        '
        Me.FlowLayoutPanel8.Controls.Add(Me.rdb8_show)
        Me.FlowLayoutPanel8.Controls.Add(Me.rdb8_notshow)
        resources.ApplyResources(Me.FlowLayoutPanel8, "FlowLayoutPanel8")
        Me.FlowLayoutPanel8.Name = "FlowLayoutPanel8"
        '
        'rdb8_show
        '
        resources.ApplyResources(Me.rdb8_show, "rdb8_show")
        Me.rdb8_show.Checked = True
        Me.rdb8_show.Name = "rdb8_show"
        Me.rdb8_show.TabStop = True
        Me.rdb8_show.UseVisualStyleBackColor = True
        '
        'rdb8_notshow
        '
        resources.ApplyResources(Me.rdb8_notshow, "rdb8_notshow")
        Me.rdb8_notshow.Name = "rdb8_notshow"
        Me.rdb8_notshow.UseVisualStyleBackColor = True
        '
        'FlowLayoutPanel7
        '
        Me.FlowLayoutPanel7.Controls.Add(Me.rdb7_show)
        Me.FlowLayoutPanel7.Controls.Add(Me.rdb7_notshow)
        resources.ApplyResources(Me.FlowLayoutPanel7, "FlowLayoutPanel7")
        Me.FlowLayoutPanel7.Name = "FlowLayoutPanel7"
        '
        'rdb7_show
        '
        resources.ApplyResources(Me.rdb7_show, "rdb7_show")
        Me.rdb7_show.Checked = True
        Me.rdb7_show.Name = "rdb7_show"
        Me.rdb7_show.TabStop = True
        Me.rdb7_show.UseVisualStyleBackColor = True
        '
        'rdb7_notshow
        '
        resources.ApplyResources(Me.rdb7_notshow, "rdb7_notshow")
        Me.rdb7_notshow.Name = "rdb7_notshow"
        Me.rdb7_notshow.UseVisualStyleBackColor = True
        '
        'FlowLayoutPanel6
        '
        Me.FlowLayoutPanel6.Controls.Add(Me.rdb6_show)
        Me.FlowLayoutPanel6.Controls.Add(Me.rdb6_notshow)
        resources.ApplyResources(Me.FlowLayoutPanel6, "FlowLayoutPanel6")
        Me.FlowLayoutPanel6.Name = "FlowLayoutPanel6"
        '
        'rdb6_show
        '
        resources.ApplyResources(Me.rdb6_show, "rdb6_show")
        Me.rdb6_show.Checked = True
        Me.rdb6_show.Name = "rdb6_show"
        Me.rdb6_show.TabStop = True
        Me.rdb6_show.UseVisualStyleBackColor = True
        '
        'rdb6_notshow
        '
        resources.ApplyResources(Me.rdb6_notshow, "rdb6_notshow")
        Me.rdb6_notshow.Name = "rdb6_notshow"
        Me.rdb6_notshow.UseVisualStyleBackColor = True
        '
        'FlowLayoutPanel5
        '
        Me.FlowLayoutPanel5.Controls.Add(Me.rdb5_show)
        Me.FlowLayoutPanel5.Controls.Add(Me.rdb5_notshow)
        resources.ApplyResources(Me.FlowLayoutPanel5, "FlowLayoutPanel5")
        Me.FlowLayoutPanel5.Name = "FlowLayoutPanel5"
        '
        'rdb5_show
        '
        resources.ApplyResources(Me.rdb5_show, "rdb5_show")
        Me.rdb5_show.Checked = True
        Me.rdb5_show.Name = "rdb5_show"
        Me.rdb5_show.TabStop = True
        Me.rdb5_show.UseVisualStyleBackColor = True
        '
        'rdb5_notshow
        '
        resources.ApplyResources(Me.rdb5_notshow, "rdb5_notshow")
        Me.rdb5_notshow.Name = "rdb5_notshow"
        Me.rdb5_notshow.UseVisualStyleBackColor = True
        '
        'FlowLayoutPanel4
        '
        Me.FlowLayoutPanel4.Controls.Add(Me.rdb4_show)
        Me.FlowLayoutPanel4.Controls.Add(Me.rdb4_notshow)
        resources.ApplyResources(Me.FlowLayoutPanel4, "FlowLayoutPanel4")
        Me.FlowLayoutPanel4.Name = "FlowLayoutPanel4"
        '
        'rdb4_show
        '
        resources.ApplyResources(Me.rdb4_show, "rdb4_show")
        Me.rdb4_show.Checked = True
        Me.rdb4_show.Name = "rdb4_show"
        Me.rdb4_show.TabStop = True
        Me.rdb4_show.UseVisualStyleBackColor = True
        '
        'rdb4_notshow
        '
        resources.ApplyResources(Me.rdb4_notshow, "rdb4_notshow")
        Me.rdb4_notshow.Name = "rdb4_notshow"
        Me.rdb4_notshow.UseVisualStyleBackColor = True
        '
        'FlowLayoutPanel3
        '
        Me.FlowLayoutPanel3.Controls.Add(Me.rdb3_show)
        Me.FlowLayoutPanel3.Controls.Add(Me.rdb3_notshow)
        resources.ApplyResources(Me.FlowLayoutPanel3, "FlowLayoutPanel3")
        Me.FlowLayoutPanel3.Name = "FlowLayoutPanel3"
        '
        'rdb3_show
        '
        resources.ApplyResources(Me.rdb3_show, "rdb3_show")
        Me.rdb3_show.Checked = True
        Me.rdb3_show.Name = "rdb3_show"
        Me.rdb3_show.TabStop = True
        Me.rdb3_show.UseVisualStyleBackColor = True
        '
        'rdb3_notshow
        '
        resources.ApplyResources(Me.rdb3_notshow, "rdb3_notshow")
        Me.rdb3_notshow.Name = "rdb3_notshow"
        Me.rdb3_notshow.UseVisualStyleBackColor = True
        '
        'FlowLayoutPanel2
        '
        Me.FlowLayoutPanel2.Controls.Add(Me.rdb2_show)
        Me.FlowLayoutPanel2.Controls.Add(Me.rdb2_notshow)
        resources.ApplyResources(Me.FlowLayoutPanel2, "FlowLayoutPanel2")
        Me.FlowLayoutPanel2.Name = "FlowLayoutPanel2"
        '
        'rdb2_show
        '
        resources.ApplyResources(Me.rdb2_show, "rdb2_show")
        Me.rdb2_show.Checked = True
        Me.rdb2_show.Name = "rdb2_show"
        Me.rdb2_show.TabStop = True
        Me.rdb2_show.UseVisualStyleBackColor = True
        '
        'rdb2_notshow
        '
        resources.ApplyResources(Me.rdb2_notshow, "rdb2_notshow")
        Me.rdb2_notshow.Name = "rdb2_notshow"
        Me.rdb2_notshow.UseVisualStyleBackColor = True
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.Controls.Add(Me.rdb1_show)
        Me.FlowLayoutPanel1.Controls.Add(Me.rdb1_notshow)
        resources.ApplyResources(Me.FlowLayoutPanel1, "FlowLayoutPanel1")
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        '
        'rdb1_show
        '
        resources.ApplyResources(Me.rdb1_show, "rdb1_show")
        Me.rdb1_show.Checked = True
        Me.rdb1_show.Name = "rdb1_show"
        Me.rdb1_show.TabStop = True
        Me.rdb1_show.UseVisualStyleBackColor = True
        '
        'rdb1_notshow
        '
        resources.ApplyResources(Me.rdb1_notshow, "rdb1_notshow")
        Me.rdb1_notshow.Name = "rdb1_notshow"
        Me.rdb1_notshow.UseVisualStyleBackColor = True
        '
        'UcBudgetSetting
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.grbUseBeforeBudget)
        Me.Name = "UcBudgetSetting"
        Me.grbUseBeforeBudget.ResumeLayout(False)
        Me.grbUseBeforeBudget.PerformLayout()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.TableLayoutPanel5.PerformLayout()
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel4.PerformLayout()
        Me.FlowLayoutPanel8.ResumeLayout(False)
        Me.FlowLayoutPanel8.PerformLayout()
        Me.FlowLayoutPanel7.ResumeLayout(False)
        Me.FlowLayoutPanel7.PerformLayout()
        Me.FlowLayoutPanel6.ResumeLayout(False)
        Me.FlowLayoutPanel6.PerformLayout()
        Me.FlowLayoutPanel5.ResumeLayout(False)
        Me.FlowLayoutPanel5.PerformLayout()
        Me.FlowLayoutPanel4.ResumeLayout(False)
        Me.FlowLayoutPanel4.PerformLayout()
        Me.FlowLayoutPanel3.ResumeLayout(False)
        Me.FlowLayoutPanel3.PerformLayout()
        Me.FlowLayoutPanel2.ResumeLayout(False)
        Me.FlowLayoutPanel2.PerformLayout()
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.FlowLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents grbUseBeforeBudget As System.Windows.Forms.GroupBox
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents rdbYes As System.Windows.Forms.RadioButton
    Friend WithEvents rdbNo As System.Windows.Forms.RadioButton
    Friend WithEvents txtAmount As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents TableLayoutPanel5 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents cmblocation As System.Windows.Forms.ComboBox
    Friend WithEvents btnSaveColor As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents status1 As System.Windows.Forms.TextBox
    Friend WithEvents status2 As System.Windows.Forms.TextBox
    Friend WithEvents status3 As System.Windows.Forms.TextBox
    Friend WithEvents status4 As System.Windows.Forms.TextBox
    Friend WithEvents status5 As System.Windows.Forms.TextBox
    Friend WithEvents status6 As System.Windows.Forms.TextBox
    Friend WithEvents status7 As System.Windows.Forms.TextBox
    Friend WithEvents status8 As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents status9 As System.Windows.Forms.TextBox
    Friend WithEvents status10 As System.Windows.Forms.TextBox
    Friend WithEvents FlowLayoutPanel8 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents rdb8_show As System.Windows.Forms.RadioButton
    Friend WithEvents rdb8_notshow As System.Windows.Forms.RadioButton
    Friend WithEvents FlowLayoutPanel7 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents rdb7_show As System.Windows.Forms.RadioButton
    Friend WithEvents rdb7_notshow As System.Windows.Forms.RadioButton
    Friend WithEvents FlowLayoutPanel6 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents rdb6_show As System.Windows.Forms.RadioButton
    Friend WithEvents rdb6_notshow As System.Windows.Forms.RadioButton
    Friend WithEvents FlowLayoutPanel5 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents rdb5_show As System.Windows.Forms.RadioButton
    Friend WithEvents rdb5_notshow As System.Windows.Forms.RadioButton
    Friend WithEvents FlowLayoutPanel4 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents rdb4_show As System.Windows.Forms.RadioButton
    Friend WithEvents rdb4_notshow As System.Windows.Forms.RadioButton
    Friend WithEvents FlowLayoutPanel3 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents rdb3_show As System.Windows.Forms.RadioButton
    Friend WithEvents rdb3_notshow As System.Windows.Forms.RadioButton
    Friend WithEvents FlowLayoutPanel2 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents rdb2_show As System.Windows.Forms.RadioButton
    Friend WithEvents rdb2_notshow As System.Windows.Forms.RadioButton
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents rdb1_show As System.Windows.Forms.RadioButton
    Friend WithEvents rdb1_notshow As System.Windows.Forms.RadioButton

End Class
