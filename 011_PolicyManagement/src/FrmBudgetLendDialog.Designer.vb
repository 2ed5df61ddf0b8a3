<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmBudgetLendDialog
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmBudgetLendDialog))
        Me.pnlMain = New System.Windows.Forms.Panel
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.txtTransferMoney = New System.Windows.Forms.TextBox
        Me.txtToBalanceTemp = New System.Windows.Forms.TextBox
        Me.txtToBalanceTempLast = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.lblWarnTrans = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtToCODE = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtToNameENG = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.txtToNameTH = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.btnSelectBudget = New System.Windows.Forms.Button
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel
        Me.lblNameTh = New System.Windows.Forms.Label
        Me.txtFromNameTH = New System.Windows.Forms.TextBox
        Me.txtFromCODE = New System.Windows.Forms.TextBox
        Me.lblNameEng = New System.Windows.Forms.Label
        Me.txtFromNameENG = New System.Windows.Forms.TextBox
        Me.lblCode = New System.Windows.Forms.Label
        Me.cmbBudget = New System.Windows.Forms.ComboBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.TableLayoutPanel6 = New System.Windows.Forms.TableLayoutPanel
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.txtTransferNo = New System.Windows.Forms.TextBox
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker
        Me.txtPath = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.btnPath = New System.Windows.Forms.Button
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtofficer = New System.Windows.Forms.TextBox
        Me.txtDocNo = New System.Windows.Forms.TextBox
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnSave = New System.Windows.Forms.Button
        Me.pnlSave = New System.Windows.Forms.Panel
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel
        Me.btnPrint = New System.Windows.Forms.Button
        Me.dlgOpen = New System.Windows.Forms.OpenFileDialog
        Me.pnlBackground.SuspendLayout()
        Me.pnlMain.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TableLayoutPanel6.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.pnlSave.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.pnlMain)
        resources.ApplyResources(Me.pnlBackground, "pnlBackground")
        '
        'lblTitle
        '
        resources.ApplyResources(Me.lblTitle, "lblTitle")
        '
        'pnlMain
        '
        resources.ApplyResources(Me.pnlMain, "pnlMain")
        Me.pnlMain.Controls.Add(Me.GroupBox4)
        Me.pnlMain.Controls.Add(Me.pnlSave)
        Me.pnlMain.Controls.Add(Me.GroupBox3)
        Me.pnlMain.Controls.Add(Me.GroupBox2)
        Me.pnlMain.Controls.Add(Me.GroupBox1)
        Me.pnlMain.Name = "pnlMain"
        '
        'GroupBox4
        '
        resources.ApplyResources(Me.GroupBox4, "GroupBox4")
        Me.GroupBox4.Controls.Add(Me.TableLayoutPanel5)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.TabStop = False
        '
        'TableLayoutPanel5
        '
        resources.ApplyResources(Me.TableLayoutPanel5, "TableLayoutPanel5")
        Me.TableLayoutPanel5.Controls.Add(Me.Label22, 0, 3)
        Me.TableLayoutPanel5.Controls.Add(Me.Label17, 0, 2)
        Me.TableLayoutPanel5.Controls.Add(Me.Label21, 0, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.txtTransferMoney, 1, 2)
        Me.TableLayoutPanel5.Controls.Add(Me.txtToBalanceTemp, 1, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.txtToBalanceTempLast, 1, 3)
        Me.TableLayoutPanel5.Controls.Add(Me.Label2, 2, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.lblWarnTrans, 3, 2)
        Me.TableLayoutPanel5.Controls.Add(Me.Label3, 2, 2)
        Me.TableLayoutPanel5.Controls.Add(Me.Label4, 2, 3)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        '
        'Label22
        '
        resources.ApplyResources(Me.Label22, "Label22")
        Me.Label22.Name = "Label22"
        '
        'Label17
        '
        resources.ApplyResources(Me.Label17, "Label17")
        Me.Label17.Name = "Label17"
        '
        'Label21
        '
        resources.ApplyResources(Me.Label21, "Label21")
        Me.Label21.Name = "Label21"
        '
        'txtTransferMoney
        '
        Me.txtTransferMoney.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtTransferMoney, "txtTransferMoney")
        Me.txtTransferMoney.Name = "txtTransferMoney"
        '
        'txtToBalanceTemp
        '
        Me.txtToBalanceTemp.BackColor = System.Drawing.SystemColors.Control
        Me.txtToBalanceTemp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtToBalanceTemp.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.txtToBalanceTemp, "txtToBalanceTemp")
        Me.txtToBalanceTemp.Name = "txtToBalanceTemp"
        Me.txtToBalanceTemp.ReadOnly = True
        '
        'txtToBalanceTempLast
        '
        Me.txtToBalanceTempLast.BackColor = System.Drawing.SystemColors.Control
        Me.txtToBalanceTempLast.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtToBalanceTempLast.ForeColor = System.Drawing.Color.Green
        resources.ApplyResources(Me.txtToBalanceTempLast, "txtToBalanceTempLast")
        Me.txtToBalanceTempLast.Name = "txtToBalanceTempLast"
        Me.txtToBalanceTempLast.ReadOnly = True
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'lblWarnTrans
        '
        resources.ApplyResources(Me.lblWarnTrans, "lblWarnTrans")
        Me.lblWarnTrans.ForeColor = System.Drawing.Color.Red
        Me.lblWarnTrans.Name = "lblWarnTrans"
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
        'GroupBox3
        '
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Controls.Add(Me.TableLayoutPanel1)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.Label8, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.txtToCODE, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Label9, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.txtToNameENG, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label10, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.txtToNameTH, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label1, 4, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.btnSelectBudget, 3, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'txtToCODE
        '
        Me.txtToCODE.BackColor = System.Drawing.SystemColors.Window
        Me.txtToCODE.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TableLayoutPanel1.SetColumnSpan(Me.txtToCODE, 2)
        resources.ApplyResources(Me.txtToCODE, "txtToCODE")
        Me.txtToCODE.Name = "txtToCODE"
        Me.txtToCODE.ReadOnly = True
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        '
        'txtToNameENG
        '
        Me.txtToNameENG.BackColor = System.Drawing.SystemColors.Window
        Me.txtToNameENG.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TableLayoutPanel1.SetColumnSpan(Me.txtToNameENG, 2)
        resources.ApplyResources(Me.txtToNameENG, "txtToNameENG")
        Me.txtToNameENG.Name = "txtToNameENG"
        Me.txtToNameENG.ReadOnly = True
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.Name = "Label10"
        '
        'txtToNameTH
        '
        Me.txtToNameTH.BackColor = System.Drawing.SystemColors.Window
        Me.txtToNameTH.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TableLayoutPanel1.SetColumnSpan(Me.txtToNameTH, 2)
        resources.ApplyResources(Me.txtToNameTH, "txtToNameTH")
        Me.txtToNameTH.Name = "txtToNameTH"
        Me.txtToNameTH.ReadOnly = True
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.ForeColor = System.Drawing.Color.Red
        Me.Label1.Name = "Label1"
        '
        'btnSelectBudget
        '
        Me.btnSelectBudget.Image = My.Resources.Resources.View24
        resources.ApplyResources(Me.btnSelectBudget, "btnSelectBudget")
        Me.btnSelectBudget.Name = "btnSelectBudget"
        Me.btnSelectBudget.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Controls.Add(Me.TableLayoutPanel4)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'TableLayoutPanel4
        '
        resources.ApplyResources(Me.TableLayoutPanel4, "TableLayoutPanel4")
        Me.TableLayoutPanel4.Controls.Add(Me.lblNameTh, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.txtFromNameTH, 1, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.txtFromCODE, 1, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.lblNameEng, 0, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.txtFromNameENG, 1, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.lblCode, 0, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.cmbBudget, 3, 0)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        '
        'lblNameTh
        '
        resources.ApplyResources(Me.lblNameTh, "lblNameTh")
        Me.lblNameTh.Name = "lblNameTh"
        '
        'txtFromNameTH
        '
        Me.txtFromNameTH.BackColor = System.Drawing.SystemColors.Control
        Me.txtFromNameTH.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TableLayoutPanel4.SetColumnSpan(Me.txtFromNameTH, 2)
        resources.ApplyResources(Me.txtFromNameTH, "txtFromNameTH")
        Me.txtFromNameTH.Name = "txtFromNameTH"
        Me.txtFromNameTH.ReadOnly = True
        '
        'txtFromCODE
        '
        Me.txtFromCODE.BackColor = System.Drawing.SystemColors.Control
        Me.txtFromCODE.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TableLayoutPanel4.SetColumnSpan(Me.txtFromCODE, 2)
        resources.ApplyResources(Me.txtFromCODE, "txtFromCODE")
        Me.txtFromCODE.Name = "txtFromCODE"
        Me.txtFromCODE.ReadOnly = True
        '
        'lblNameEng
        '
        resources.ApplyResources(Me.lblNameEng, "lblNameEng")
        Me.lblNameEng.Name = "lblNameEng"
        '
        'txtFromNameENG
        '
        Me.txtFromNameENG.BackColor = System.Drawing.SystemColors.Control
        Me.txtFromNameENG.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TableLayoutPanel4.SetColumnSpan(Me.txtFromNameENG, 2)
        resources.ApplyResources(Me.txtFromNameENG, "txtFromNameENG")
        Me.txtFromNameENG.Name = "txtFromNameENG"
        Me.txtFromNameENG.ReadOnly = True
        '
        'lblCode
        '
        resources.ApplyResources(Me.lblCode, "lblCode")
        Me.lblCode.Name = "lblCode"
        '
        'cmbBudget
        '
        Me.cmbBudget.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBudget.FormattingEnabled = True
        resources.ApplyResources(Me.cmbBudget, "cmbBudget")
        Me.cmbBudget.Name = "cmbBudget"
        '
        'GroupBox1
        '
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Controls.Add(Me.TableLayoutPanel6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'TableLayoutPanel6
        '
        resources.ApplyResources(Me.TableLayoutPanel6, "TableLayoutPanel6")
        Me.TableLayoutPanel6.Controls.Add(Me.Label18, 0, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.Label19, 0, 1)
        Me.TableLayoutPanel6.Controls.Add(Me.txtTransferNo, 1, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.DateTimePicker1, 1, 1)
        Me.TableLayoutPanel6.Controls.Add(Me.txtPath, 1, 2)
        Me.TableLayoutPanel6.Controls.Add(Me.Label5, 0, 2)
        Me.TableLayoutPanel6.Controls.Add(Me.btnPath, 2, 2)
        Me.TableLayoutPanel6.Controls.Add(Me.Label6, 3, 2)
        Me.TableLayoutPanel6.Controls.Add(Me.Label20, 0, 4)
        Me.TableLayoutPanel6.Controls.Add(Me.Label7, 0, 3)
        Me.TableLayoutPanel6.Controls.Add(Me.txtofficer, 1, 4)
        Me.TableLayoutPanel6.Controls.Add(Me.txtDocNo, 1, 3)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        '
        'Label18
        '
        resources.ApplyResources(Me.Label18, "Label18")
        Me.Label18.Name = "Label18"
        '
        'Label19
        '
        resources.ApplyResources(Me.Label19, "Label19")
        Me.Label19.Name = "Label19"
        '
        'txtTransferNo
        '
        Me.txtTransferNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txtTransferNo, "txtTransferNo")
        Me.txtTransferNo.Name = "txtTransferNo"
        Me.txtTransferNo.ReadOnly = True
        '
        'DateTimePicker1
        '
        resources.ApplyResources(Me.DateTimePicker1, "DateTimePicker1")
        Me.DateTimePicker1.Name = "DateTimePicker1"
        '
        'txtPath
        '
        Me.txtPath.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txtPath, "txtPath")
        Me.txtPath.Name = "txtPath"
        Me.txtPath.ReadOnly = True
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'btnPath
        '
        Me.btnPath.Image = My.Resources.Resources.Open24
        resources.ApplyResources(Me.btnPath, "btnPath")
        Me.btnPath.Name = "btnPath"
        Me.btnPath.UseVisualStyleBackColor = True
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.ForeColor = System.Drawing.Color.Red
        Me.Label6.Name = "Label6"
        '
        'Label20
        '
        resources.ApplyResources(Me.Label20, "Label20")
        Me.Label20.Name = "Label20"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'txtofficer
        '
        Me.txtofficer.BackColor = System.Drawing.SystemColors.Control
        Me.txtofficer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txtofficer, "txtofficer")
        Me.txtofficer.Name = "txtofficer"
        Me.txtofficer.ReadOnly = True
        '
        'txtDocNo
        '
        Me.txtDocNo.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtDocNo, "txtDocNo")
        Me.txtDocNo.Name = "txtDocNo"
        '
        'TableLayoutPanel2
        '
        resources.ApplyResources(Me.TableLayoutPanel2, "TableLayoutPanel2")
        Me.TableLayoutPanel2.Controls.Add(Me.btnCancel, 0, 0)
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
        'pnlSave
        '
        Me.pnlSave.Controls.Add(Me.TableLayoutPanel3)
        Me.pnlSave.Controls.Add(Me.TableLayoutPanel2)
        resources.ApplyResources(Me.pnlSave, "pnlSave")
        Me.pnlSave.Name = "pnlSave"
        '
        'TableLayoutPanel3
        '
        resources.ApplyResources(Me.TableLayoutPanel3, "TableLayoutPanel3")
        Me.TableLayoutPanel3.Controls.Add(Me.btnPrint, 0, 0)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        '
        'btnPrint
        '
        resources.ApplyResources(Me.btnPrint, "btnPrint")
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.UseVisualStyleBackColor = True
        '
        'dlgOpen
        '
        Me.dlgOpen.RestoreDirectory = True
        '
        'FrmBudgetLendDialog
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        resources.ApplyResources(Me, "$this")
        Me.Name = "FrmBudgetLendDialog"
        Me.pnlBackground.ResumeLayout(False)
        Me.pnlMain.ResumeLayout(False)
        Me.pnlMain.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.TableLayoutPanel5.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel4.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TableLayoutPanel6.ResumeLayout(False)
        Me.TableLayoutPanel6.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.pnlSave.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlMain As System.Windows.Forms.Panel
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblNameTh As System.Windows.Forms.Label
    Friend WithEvents txtFromNameTH As System.Windows.Forms.TextBox
    Friend WithEvents txtFromCODE As System.Windows.Forms.TextBox
    Friend WithEvents lblNameEng As System.Windows.Forms.Label
    Friend WithEvents txtFromNameENG As System.Windows.Forms.TextBox
    Friend WithEvents lblCode As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents TableLayoutPanel5 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents txtTransferMoney As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents lblWarnTrans As System.Windows.Forms.Label
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents pnlSave As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel6 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents txtTransferNo As System.Windows.Forms.TextBox
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtofficer As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents txtToBalanceTempLast As System.Windows.Forms.TextBox
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtToNameTH As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtToBalanceTemp As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtToCODE As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtToNameENG As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents cmbBudget As System.Windows.Forms.ComboBox
    Friend WithEvents btnSelectBudget As System.Windows.Forms.Button
    Friend WithEvents txtPath As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents btnPath As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents dlgOpen As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtDocNo As System.Windows.Forms.TextBox
End Class
