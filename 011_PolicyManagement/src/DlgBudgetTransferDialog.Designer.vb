<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DlgBudgetTransferDialog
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
		Me.pnlMain = New System.Windows.Forms.Panel()
		Me.pnlSave = New System.Windows.Forms.Panel()
		Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
		Me.btnPrint = New System.Windows.Forms.Button()
		Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
		Me.btnCancel = New System.Windows.Forms.Button()
		Me.btnSave = New System.Windows.Forms.Button()
		Me.GroupBox4 = New System.Windows.Forms.GroupBox()
		Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
		Me.Label22 = New System.Windows.Forms.Label()
		Me.Label17 = New System.Windows.Forms.Label()
		Me.Label21 = New System.Windows.Forms.Label()
		Me.txtTransferMoney = New System.Windows.Forms.TextBox()
		Me.txtFromBalanceTemp = New System.Windows.Forms.TextBox()
		Me.txtFromBalanceTempLast = New System.Windows.Forms.TextBox()
		Me.Label2 = New System.Windows.Forms.Label()
		Me.lblWarnTrans = New System.Windows.Forms.Label()
		Me.Label3 = New System.Windows.Forms.Label()
		Me.Label4 = New System.Windows.Forms.Label()
		Me.GroupBox3 = New System.Windows.Forms.GroupBox()
		Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
		Me.Label8 = New System.Windows.Forms.Label()
		Me.txtToCODE = New System.Windows.Forms.TextBox()
		Me.Label9 = New System.Windows.Forms.Label()
		Me.txtToNameENG = New System.Windows.Forms.TextBox()
		Me.Label10 = New System.Windows.Forms.Label()
		Me.txtToNameTH = New System.Windows.Forms.TextBox()
		Me.Label1 = New System.Windows.Forms.Label()
		Me.btnSelectBudget = New System.Windows.Forms.Button()
		Me.GroupBox2 = New System.Windows.Forms.GroupBox()
		Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
		Me.lblNameTh = New System.Windows.Forms.Label()
		Me.txtFromNameTH = New System.Windows.Forms.TextBox()
		Me.txtFromCODE = New System.Windows.Forms.TextBox()
		Me.lblNameEng = New System.Windows.Forms.Label()
		Me.txtFromNameENG = New System.Windows.Forms.TextBox()
		Me.lblCode = New System.Windows.Forms.Label()
		Me.GroupBox1 = New System.Windows.Forms.GroupBox()
		Me.TableLayoutPanel6 = New System.Windows.Forms.TableLayoutPanel()
		Me.Label18 = New System.Windows.Forms.Label()
		Me.Label19 = New System.Windows.Forms.Label()
		Me.txtTransferNo = New System.Windows.Forms.TextBox()
		Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
		Me.Label20 = New System.Windows.Forms.Label()
		Me.Label5 = New System.Windows.Forms.Label()
		Me.txtPath = New System.Windows.Forms.TextBox()
		Me.btnPath = New System.Windows.Forms.Button()
		Me.Button1 = New System.Windows.Forms.Button()
		Me.Label6 = New System.Windows.Forms.Label()
		Me.Label7 = New System.Windows.Forms.Label()
		Me.txtOfficer = New System.Windows.Forms.TextBox()
		Me.txtDocNo = New System.Windows.Forms.TextBox()
		Me.pnlBackground.SuspendLayout()
		Me.pnlMain.SuspendLayout()
		Me.pnlSave.SuspendLayout()
		Me.TableLayoutPanel3.SuspendLayout()
		Me.TableLayoutPanel2.SuspendLayout()
		Me.GroupBox4.SuspendLayout()
		Me.TableLayoutPanel5.SuspendLayout()
		Me.GroupBox3.SuspendLayout()
		Me.TableLayoutPanel1.SuspendLayout()
		Me.GroupBox2.SuspendLayout()
		Me.TableLayoutPanel4.SuspendLayout()
		Me.GroupBox1.SuspendLayout()
		Me.TableLayoutPanel6.SuspendLayout()
		Me.SuspendLayout()
		'
		'pnlBackground
		'
		Me.pnlBackground.Controls.Add(Me.pnlMain)
		Me.pnlBackground.Size = New System.Drawing.Size(766, 682)
		'
		'lblTitle
		'
		Me.lblTitle.Size = New System.Drawing.Size(478, 20)
		Me.lblTitle.Text = "โอนงบประมาณ"
		'
		'pnlMain
		'
		Me.pnlMain.AutoScroll = True
		Me.pnlMain.Controls.Add(Me.pnlSave)
		Me.pnlMain.Controls.Add(Me.GroupBox4)
		Me.pnlMain.Controls.Add(Me.GroupBox3)
		Me.pnlMain.Controls.Add(Me.GroupBox2)
		Me.pnlMain.Controls.Add(Me.GroupBox1)
		Me.pnlMain.Dock = System.Windows.Forms.DockStyle.Fill
		Me.pnlMain.Location = New System.Drawing.Point(0, 4)
		Me.pnlMain.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.pnlMain.Name = "pnlMain"
		Me.pnlMain.Size = New System.Drawing.Size(764, 678)
		Me.pnlMain.TabIndex = 1
		'
		'pnlSave
		'
		Me.pnlSave.Controls.Add(Me.TableLayoutPanel3)
		Me.pnlSave.Controls.Add(Me.TableLayoutPanel2)
		Me.pnlSave.Dock = System.Windows.Forms.DockStyle.Bottom
		Me.pnlSave.Location = New System.Drawing.Point(0, 636)
		Me.pnlSave.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.pnlSave.Name = "pnlSave"
		Me.pnlSave.Size = New System.Drawing.Size(764, 42)
		Me.pnlSave.TabIndex = 4
		'
		'TableLayoutPanel3
		'
		Me.TableLayoutPanel3.ColumnCount = 1
		Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
		Me.TableLayoutPanel3.Controls.Add(Me.btnPrint, 0, 0)
		Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Left
		Me.TableLayoutPanel3.Location = New System.Drawing.Point(0, 0)
		Me.TableLayoutPanel3.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
		Me.TableLayoutPanel3.RowCount = 1
		Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
		Me.TableLayoutPanel3.Size = New System.Drawing.Size(188, 42)
		Me.TableLayoutPanel3.TabIndex = 2
		'
		'btnPrint
		'
		Me.btnPrint.AutoSize = True
		Me.btnPrint.ImeMode = System.Windows.Forms.ImeMode.NoControl
		Me.btnPrint.Location = New System.Drawing.Point(3, 4)
		Me.btnPrint.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.btnPrint.Name = "btnPrint"
		Me.btnPrint.Size = New System.Drawing.Size(182, 31)
		Me.btnPrint.TabIndex = 5
		Me.btnPrint.Text = "พิมพ์เอกสารการโอนงบประมาณ"
		Me.btnPrint.UseVisualStyleBackColor = True
		Me.btnPrint.Visible = False
		'
		'TableLayoutPanel2
		'
		Me.TableLayoutPanel2.ColumnCount = 2
		Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 71.86312!))
		Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 28.13688!))
		Me.TableLayoutPanel2.Controls.Add(Me.btnCancel, 0, 0)
		Me.TableLayoutPanel2.Controls.Add(Me.btnSave, 0, 0)
		Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Right
		Me.TableLayoutPanel2.Location = New System.Drawing.Point(457, 0)
		Me.TableLayoutPanel2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
		Me.TableLayoutPanel2.RowCount = 1
		Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
		Me.TableLayoutPanel2.Size = New System.Drawing.Size(307, 42)
		Me.TableLayoutPanel2.TabIndex = 1
		'
		'btnCancel
		'
		Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.btnCancel.AutoSize = True
		Me.btnCancel.ImeMode = System.Windows.Forms.ImeMode.NoControl
		Me.btnCancel.Location = New System.Drawing.Point(227, 4)
		Me.btnCancel.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.btnCancel.Name = "btnCancel"
		Me.btnCancel.Size = New System.Drawing.Size(77, 31)
		Me.btnCancel.TabIndex = 4
		Me.btnCancel.Text = "ยกเลิก"
		Me.btnCancel.UseVisualStyleBackColor = True
		'
		'btnSave
		'
		Me.btnSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.btnSave.AutoSize = True
		Me.btnSave.ImeMode = System.Windows.Forms.ImeMode.NoControl
		Me.btnSave.Location = New System.Drawing.Point(26, 4)
		Me.btnSave.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.btnSave.Name = "btnSave"
		Me.btnSave.Size = New System.Drawing.Size(191, 31)
		Me.btnSave.TabIndex = 3
		Me.btnSave.Text = "ยืนยันการโอนงบประมาณ"
		Me.btnSave.UseVisualStyleBackColor = True
		'
		'GroupBox4
		'
		Me.GroupBox4.Controls.Add(Me.TableLayoutPanel5)
		Me.GroupBox4.Dock = System.Windows.Forms.DockStyle.Top
		Me.GroupBox4.Location = New System.Drawing.Point(0, 494)
		Me.GroupBox4.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.GroupBox4.Name = "GroupBox4"
		Me.GroupBox4.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.GroupBox4.Size = New System.Drawing.Size(764, 135)
		Me.GroupBox4.TabIndex = 3
		Me.GroupBox4.TabStop = False
		Me.GroupBox4.Text = "ระบุจำนวนเงินที่ต้องการโอน"
		'
		'TableLayoutPanel5
		'
		Me.TableLayoutPanel5.ColumnCount = 4
		Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
		Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
		Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
		Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 590.0!))
		Me.TableLayoutPanel5.Controls.Add(Me.Label22, 0, 3)
		Me.TableLayoutPanel5.Controls.Add(Me.Label17, 0, 2)
		Me.TableLayoutPanel5.Controls.Add(Me.Label21, 0, 1)
		Me.TableLayoutPanel5.Controls.Add(Me.txtTransferMoney, 1, 2)
		Me.TableLayoutPanel5.Controls.Add(Me.txtFromBalanceTemp, 1, 1)
		Me.TableLayoutPanel5.Controls.Add(Me.txtFromBalanceTempLast, 1, 3)
		Me.TableLayoutPanel5.Controls.Add(Me.Label2, 2, 1)
		Me.TableLayoutPanel5.Controls.Add(Me.lblWarnTrans, 3, 2)
		Me.TableLayoutPanel5.Controls.Add(Me.Label3, 2, 2)
		Me.TableLayoutPanel5.Controls.Add(Me.Label4, 2, 3)
		Me.TableLayoutPanel5.Dock = System.Windows.Forms.DockStyle.Fill
		Me.TableLayoutPanel5.Location = New System.Drawing.Point(3, 24)
		Me.TableLayoutPanel5.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
		Me.TableLayoutPanel5.RowCount = 4
		Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle())
		Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle())
		Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle())
		Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle())
		Me.TableLayoutPanel5.Size = New System.Drawing.Size(758, 107)
		Me.TableLayoutPanel5.TabIndex = 2
		'
		'Label22
		'
		Me.Label22.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.Label22.AutoSize = True
		Me.Label22.ImeMode = System.Windows.Forms.ImeMode.NoControl
		Me.Label22.Location = New System.Drawing.Point(3, 70)
		Me.Label22.Name = "Label22"
		Me.Label22.Size = New System.Drawing.Size(304, 37)
		Me.Label22.TabIndex = 45
		Me.Label22.Text = "จำนวนเงินคงเหลือประมาณการหลังโอน"
		Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'Label17
		'
		Me.Label17.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.Label17.AutoSize = True
		Me.Label17.ImeMode = System.Windows.Forms.ImeMode.NoControl
		Me.Label17.Location = New System.Drawing.Point(3, 35)
		Me.Label17.Name = "Label17"
		Me.Label17.Size = New System.Drawing.Size(304, 35)
		Me.Label17.TabIndex = 21
		Me.Label17.Text = "จำนวนเงินที่อนุญาตต้องการโอน"
		Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'Label21
		'
		Me.Label21.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.Label21.AutoSize = True
		Me.Label21.ImeMode = System.Windows.Forms.ImeMode.NoControl
		Me.Label21.Location = New System.Drawing.Point(3, 0)
		Me.Label21.Name = "Label21"
		Me.Label21.Size = New System.Drawing.Size(304, 35)
		Me.Label21.TabIndex = 44
		Me.Label21.Text = "จำนวนเงินคงเหลือประมาณการของผู้ให้โอน"
		Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'txtTransferMoney
		'
		Me.txtTransferMoney.BackColor = System.Drawing.SystemColors.Window
		Me.txtTransferMoney.Location = New System.Drawing.Point(313, 39)
		Me.txtTransferMoney.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.txtTransferMoney.MaxLength = 10
		Me.txtTransferMoney.Name = "txtTransferMoney"
		Me.txtTransferMoney.Size = New System.Drawing.Size(140, 27)
		Me.txtTransferMoney.TabIndex = 24
		Me.txtTransferMoney.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'txtFromBalanceTemp
		'
		Me.txtFromBalanceTemp.BackColor = System.Drawing.SystemColors.Control
		Me.txtFromBalanceTemp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtFromBalanceTemp.ForeColor = System.Drawing.SystemColors.ControlText
		Me.txtFromBalanceTemp.Location = New System.Drawing.Point(313, 4)
		Me.txtFromBalanceTemp.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.txtFromBalanceTemp.Name = "txtFromBalanceTemp"
		Me.txtFromBalanceTemp.ReadOnly = True
		Me.txtFromBalanceTemp.Size = New System.Drawing.Size(142, 27)
		Me.txtFromBalanceTemp.TabIndex = 46
		Me.txtFromBalanceTemp.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'txtFromBalanceTempLast
		'
		Me.txtFromBalanceTempLast.BackColor = System.Drawing.SystemColors.Control
		Me.txtFromBalanceTempLast.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtFromBalanceTempLast.ForeColor = System.Drawing.Color.Green
		Me.txtFromBalanceTempLast.Location = New System.Drawing.Point(313, 74)
		Me.txtFromBalanceTempLast.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.txtFromBalanceTempLast.Name = "txtFromBalanceTempLast"
		Me.txtFromBalanceTempLast.ReadOnly = True
		Me.txtFromBalanceTempLast.Size = New System.Drawing.Size(142, 27)
		Me.txtFromBalanceTempLast.TabIndex = 47
		Me.txtFromBalanceTempLast.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'Label2
		'
		Me.Label2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.Label2.AutoSize = True
		Me.Label2.ImeMode = System.Windows.Forms.ImeMode.NoControl
		Me.Label2.Location = New System.Drawing.Point(461, 0)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(41, 35)
		Me.Label2.TabIndex = 49
		Me.Label2.Text = "บาท"
		Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'lblWarnTrans
		'
		Me.lblWarnTrans.AutoSize = True
		Me.lblWarnTrans.ForeColor = System.Drawing.Color.Red
		Me.lblWarnTrans.ImeMode = System.Windows.Forms.ImeMode.NoControl
		Me.lblWarnTrans.Location = New System.Drawing.Point(508, 35)
		Me.lblWarnTrans.Name = "lblWarnTrans"
		Me.lblWarnTrans.Size = New System.Drawing.Size(19, 21)
		Me.lblWarnTrans.TabIndex = 26
		Me.lblWarnTrans.Text = "*"
		'
		'Label3
		'
		Me.Label3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.Label3.AutoSize = True
		Me.Label3.ImeMode = System.Windows.Forms.ImeMode.NoControl
		Me.Label3.Location = New System.Drawing.Point(461, 35)
		Me.Label3.Name = "Label3"
		Me.Label3.Size = New System.Drawing.Size(41, 35)
		Me.Label3.TabIndex = 50
		Me.Label3.Text = "บาท"
		Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'Label4
		'
		Me.Label4.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.Label4.AutoSize = True
		Me.Label4.ImeMode = System.Windows.Forms.ImeMode.NoControl
		Me.Label4.Location = New System.Drawing.Point(461, 70)
		Me.Label4.Name = "Label4"
		Me.Label4.Size = New System.Drawing.Size(41, 37)
		Me.Label4.TabIndex = 51
		Me.Label4.Text = "บาท"
		Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'GroupBox3
		'
		Me.GroupBox3.Controls.Add(Me.TableLayoutPanel1)
		Me.GroupBox3.Dock = System.Windows.Forms.DockStyle.Top
		Me.GroupBox3.Location = New System.Drawing.Point(0, 354)
		Me.GroupBox3.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.GroupBox3.Name = "GroupBox3"
		Me.GroupBox3.Padding = New System.Windows.Forms.Padding(7)
		Me.GroupBox3.Size = New System.Drawing.Size(764, 140)
		Me.GroupBox3.TabIndex = 2
		Me.GroupBox3.TabStop = False
		Me.GroupBox3.Text = "ข้อมูลผู้รับโอน"
		'
		'TableLayoutPanel1
		'
		Me.TableLayoutPanel1.ColumnCount = 5
		Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
		Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
		Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
		Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
		Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 346.0!))
		Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
		Me.TableLayoutPanel1.Controls.Add(Me.Label8, 0, 0)
		Me.TableLayoutPanel1.Controls.Add(Me.txtToCODE, 1, 2)
		Me.TableLayoutPanel1.Controls.Add(Me.Label9, 0, 1)
		Me.TableLayoutPanel1.Controls.Add(Me.txtToNameENG, 1, 1)
		Me.TableLayoutPanel1.Controls.Add(Me.Label10, 0, 2)
		Me.TableLayoutPanel1.Controls.Add(Me.txtToNameTH, 1, 0)
		Me.TableLayoutPanel1.Controls.Add(Me.Label1, 4, 0)
		Me.TableLayoutPanel1.Controls.Add(Me.btnSelectBudget, 3, 0)
		Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
		Me.TableLayoutPanel1.Location = New System.Drawing.Point(7, 27)
		Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
		Me.TableLayoutPanel1.RowCount = 10
		Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
		Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
		Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
		Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
		Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
		Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
		Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
		Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
		Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
		Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
		Me.TableLayoutPanel1.Size = New System.Drawing.Size(750, 106)
		Me.TableLayoutPanel1.TabIndex = 2
		'
		'Label8
		'
		Me.Label8.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.Label8.AutoSize = True
		Me.Label8.ImeMode = System.Windows.Forms.ImeMode.NoControl
		Me.Label8.Location = New System.Drawing.Point(3, 0)
		Me.Label8.Name = "Label8"
		Me.Label8.Size = New System.Drawing.Size(219, 35)
		Me.Label8.TabIndex = 0
		Me.Label8.Text = "ชื่องบประมาณ (ภาษาไทย)"
		Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'txtToCODE
		'
		Me.txtToCODE.BackColor = System.Drawing.SystemColors.Window
		Me.txtToCODE.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.TableLayoutPanel1.SetColumnSpan(Me.txtToCODE, 2)
		Me.txtToCODE.Location = New System.Drawing.Point(228, 74)
		Me.txtToCODE.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.txtToCODE.Name = "txtToCODE"
		Me.txtToCODE.ReadOnly = True
		Me.txtToCODE.Size = New System.Drawing.Size(420, 27)
		Me.txtToCODE.TabIndex = 5
		'
		'Label9
		'
		Me.Label9.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.Label9.AutoSize = True
		Me.Label9.ImeMode = System.Windows.Forms.ImeMode.NoControl
		Me.Label9.Location = New System.Drawing.Point(3, 35)
		Me.Label9.Name = "Label9"
		Me.Label9.Size = New System.Drawing.Size(219, 35)
		Me.Label9.TabIndex = 1
		Me.Label9.Text = "ชื่องบประมาณ (ภาษาอังกฤษ)"
		Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'txtToNameENG
		'
		Me.txtToNameENG.BackColor = System.Drawing.SystemColors.Window
		Me.txtToNameENG.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.TableLayoutPanel1.SetColumnSpan(Me.txtToNameENG, 2)
		Me.txtToNameENG.Location = New System.Drawing.Point(228, 39)
		Me.txtToNameENG.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.txtToNameENG.Name = "txtToNameENG"
		Me.txtToNameENG.ReadOnly = True
		Me.txtToNameENG.Size = New System.Drawing.Size(420, 27)
		Me.txtToNameENG.TabIndex = 4
		'
		'Label10
		'
		Me.Label10.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.Label10.AutoSize = True
		Me.Label10.ImeMode = System.Windows.Forms.ImeMode.NoControl
		Me.Label10.Location = New System.Drawing.Point(3, 70)
		Me.Label10.Name = "Label10"
		Me.Label10.Size = New System.Drawing.Size(219, 35)
		Me.Label10.TabIndex = 2
		Me.Label10.Text = "รหัสงบประมาณ"
		Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'txtToNameTH
		'
		Me.txtToNameTH.BackColor = System.Drawing.SystemColors.Window
		Me.txtToNameTH.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.TableLayoutPanel1.SetColumnSpan(Me.txtToNameTH, 2)
		Me.txtToNameTH.Location = New System.Drawing.Point(228, 4)
		Me.txtToNameTH.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.txtToNameTH.Name = "txtToNameTH"
		Me.txtToNameTH.ReadOnly = True
		Me.txtToNameTH.Size = New System.Drawing.Size(420, 27)
		Me.txtToNameTH.TabIndex = 3
		'
		'Label1
		'
		Me.Label1.AutoSize = True
		Me.Label1.ForeColor = System.Drawing.Color.Red
		Me.Label1.ImeMode = System.Windows.Forms.ImeMode.NoControl
		Me.Label1.Location = New System.Drawing.Point(705, 0)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(19, 21)
		Me.Label1.TabIndex = 46
		Me.Label1.Text = "*"
		'
		'btnSelectBudget
		'
		Me.btnSelectBudget.AutoSize = True
		Me.btnSelectBudget.Image = My.Resources.Resources.a_search_2
		Me.btnSelectBudget.ImeMode = System.Windows.Forms.ImeMode.NoControl
		Me.btnSelectBudget.Location = New System.Drawing.Point(654, 4)
		Me.btnSelectBudget.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.btnSelectBudget.Name = "btnSelectBudget"
		Me.btnSelectBudget.Size = New System.Drawing.Size(45, 27)
		Me.btnSelectBudget.TabIndex = 45
		Me.btnSelectBudget.UseVisualStyleBackColor = True
		'
		'GroupBox2
		'
		Me.GroupBox2.Controls.Add(Me.TableLayoutPanel4)
		Me.GroupBox2.Dock = System.Windows.Forms.DockStyle.Top
		Me.GroupBox2.Location = New System.Drawing.Point(0, 213)
		Me.GroupBox2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.GroupBox2.Name = "GroupBox2"
		Me.GroupBox2.Padding = New System.Windows.Forms.Padding(7)
		Me.GroupBox2.Size = New System.Drawing.Size(764, 141)
		Me.GroupBox2.TabIndex = 1
		Me.GroupBox2.TabStop = False
		Me.GroupBox2.Text = "ข้อมูลผู้ให้โอน"
		'
		'TableLayoutPanel4
		'
		Me.TableLayoutPanel4.ColumnCount = 4
		Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
		Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
		Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
		Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 513.0!))
		Me.TableLayoutPanel4.Controls.Add(Me.lblNameTh, 0, 0)
		Me.TableLayoutPanel4.Controls.Add(Me.txtFromNameTH, 1, 0)
		Me.TableLayoutPanel4.Controls.Add(Me.txtFromCODE, 1, 2)
		Me.TableLayoutPanel4.Controls.Add(Me.lblNameEng, 0, 1)
		Me.TableLayoutPanel4.Controls.Add(Me.txtFromNameENG, 1, 1)
		Me.TableLayoutPanel4.Controls.Add(Me.lblCode, 0, 2)
		Me.TableLayoutPanel4.Dock = System.Windows.Forms.DockStyle.Fill
		Me.TableLayoutPanel4.Location = New System.Drawing.Point(7, 27)
		Me.TableLayoutPanel4.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
		Me.TableLayoutPanel4.RowCount = 10
		Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle())
		Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle())
		Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle())
		Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle())
		Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle())
		Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle())
		Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle())
		Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle())
		Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle())
		Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
		Me.TableLayoutPanel4.Size = New System.Drawing.Size(750, 107)
		Me.TableLayoutPanel4.TabIndex = 1
		'
		'lblNameTh
		'
		Me.lblNameTh.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.lblNameTh.AutoSize = True
		Me.lblNameTh.ImeMode = System.Windows.Forms.ImeMode.NoControl
		Me.lblNameTh.Location = New System.Drawing.Point(3, 0)
		Me.lblNameTh.Name = "lblNameTh"
		Me.lblNameTh.Size = New System.Drawing.Size(219, 35)
		Me.lblNameTh.TabIndex = 0
		Me.lblNameTh.Text = "ชื่องบประมาณ (ภาษาไทย)"
		Me.lblNameTh.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'txtFromNameTH
		'
		Me.txtFromNameTH.BackColor = System.Drawing.SystemColors.Control
		Me.txtFromNameTH.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.TableLayoutPanel4.SetColumnSpan(Me.txtFromNameTH, 2)
		Me.txtFromNameTH.Location = New System.Drawing.Point(228, 4)
		Me.txtFromNameTH.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.txtFromNameTH.Name = "txtFromNameTH"
		Me.txtFromNameTH.ReadOnly = True
		Me.txtFromNameTH.Size = New System.Drawing.Size(420, 27)
		Me.txtFromNameTH.TabIndex = 3
		'
		'txtFromCODE
		'
		Me.txtFromCODE.BackColor = System.Drawing.SystemColors.Control
		Me.txtFromCODE.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.TableLayoutPanel4.SetColumnSpan(Me.txtFromCODE, 2)
		Me.txtFromCODE.Location = New System.Drawing.Point(228, 74)
		Me.txtFromCODE.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.txtFromCODE.Name = "txtFromCODE"
		Me.txtFromCODE.ReadOnly = True
		Me.txtFromCODE.Size = New System.Drawing.Size(420, 27)
		Me.txtFromCODE.TabIndex = 5
		'
		'lblNameEng
		'
		Me.lblNameEng.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.lblNameEng.AutoSize = True
		Me.lblNameEng.ImeMode = System.Windows.Forms.ImeMode.NoControl
		Me.lblNameEng.Location = New System.Drawing.Point(3, 35)
		Me.lblNameEng.Name = "lblNameEng"
		Me.lblNameEng.Size = New System.Drawing.Size(219, 35)
		Me.lblNameEng.TabIndex = 1
		Me.lblNameEng.Text = "ชื่องบประมาณ (ภาษาอังกฤษ)"
		Me.lblNameEng.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'txtFromNameENG
		'
		Me.txtFromNameENG.BackColor = System.Drawing.SystemColors.Control
		Me.txtFromNameENG.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.TableLayoutPanel4.SetColumnSpan(Me.txtFromNameENG, 2)
		Me.txtFromNameENG.Location = New System.Drawing.Point(228, 39)
		Me.txtFromNameENG.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.txtFromNameENG.Name = "txtFromNameENG"
		Me.txtFromNameENG.ReadOnly = True
		Me.txtFromNameENG.Size = New System.Drawing.Size(420, 27)
		Me.txtFromNameENG.TabIndex = 4
		'
		'lblCode
		'
		Me.lblCode.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.lblCode.AutoSize = True
		Me.lblCode.ImeMode = System.Windows.Forms.ImeMode.NoControl
		Me.lblCode.Location = New System.Drawing.Point(3, 70)
		Me.lblCode.Name = "lblCode"
		Me.lblCode.Size = New System.Drawing.Size(219, 35)
		Me.lblCode.TabIndex = 2
		Me.lblCode.Text = "รหัสงบประมาณ"
		Me.lblCode.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'GroupBox1
		'
		Me.GroupBox1.Controls.Add(Me.TableLayoutPanel6)
		Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Top
		Me.GroupBox1.Location = New System.Drawing.Point(0, 0)
		Me.GroupBox1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.GroupBox1.Name = "GroupBox1"
		Me.GroupBox1.Padding = New System.Windows.Forms.Padding(7)
		Me.GroupBox1.Size = New System.Drawing.Size(764, 213)
		Me.GroupBox1.TabIndex = 0
		Me.GroupBox1.TabStop = False
		Me.GroupBox1.Text = "รายละเอียดการโอนงบประมาณ"
		'
		'TableLayoutPanel6
		'
		Me.TableLayoutPanel6.ColumnCount = 4
		Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
		Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
		Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
		Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
		Me.TableLayoutPanel6.Controls.Add(Me.Label18, 0, 0)
		Me.TableLayoutPanel6.Controls.Add(Me.Label19, 0, 1)
		Me.TableLayoutPanel6.Controls.Add(Me.txtTransferNo, 1, 0)
		Me.TableLayoutPanel6.Controls.Add(Me.DateTimePicker1, 1, 1)
		Me.TableLayoutPanel6.Controls.Add(Me.Label20, 0, 3)
		Me.TableLayoutPanel6.Controls.Add(Me.Label5, 0, 2)
		Me.TableLayoutPanel6.Controls.Add(Me.txtPath, 1, 2)
		Me.TableLayoutPanel6.Controls.Add(Me.btnPath, 2, 2)
		Me.TableLayoutPanel6.Controls.Add(Me.Button1, 2, 3)
		Me.TableLayoutPanel6.Controls.Add(Me.Label6, 3, 2)
		Me.TableLayoutPanel6.Controls.Add(Me.Label7, 0, 4)
		Me.TableLayoutPanel6.Controls.Add(Me.txtOfficer, 1, 4)
		Me.TableLayoutPanel6.Controls.Add(Me.txtDocNo, 1, 3)
		Me.TableLayoutPanel6.Dock = System.Windows.Forms.DockStyle.Fill
		Me.TableLayoutPanel6.Location = New System.Drawing.Point(7, 27)
		Me.TableLayoutPanel6.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
		Me.TableLayoutPanel6.RowCount = 5
		Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle())
		Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle())
		Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle())
		Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle())
		Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle())
		Me.TableLayoutPanel6.Size = New System.Drawing.Size(750, 179)
		Me.TableLayoutPanel6.TabIndex = 0
		'
		'Label18
		'
		Me.Label18.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.Label18.AutoSize = True
		Me.Label18.ImeMode = System.Windows.Forms.ImeMode.NoControl
		Me.Label18.Location = New System.Drawing.Point(3, 0)
		Me.Label18.Name = "Label18"
		Me.Label18.Size = New System.Drawing.Size(179, 35)
		Me.Label18.TabIndex = 0
		Me.Label18.Text = "เลขที่การโอนงบประมาณ"
		Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'Label19
		'
		Me.Label19.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.Label19.AutoSize = True
		Me.Label19.ImeMode = System.Windows.Forms.ImeMode.NoControl
		Me.Label19.Location = New System.Drawing.Point(3, 35)
		Me.Label19.Name = "Label19"
		Me.Label19.Size = New System.Drawing.Size(179, 35)
		Me.Label19.TabIndex = 1
		Me.Label19.Text = "วันที่ดำเนินการ"
		Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'txtTransferNo
		'
		Me.txtTransferNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtTransferNo.Location = New System.Drawing.Point(188, 4)
		Me.txtTransferNo.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.txtTransferNo.Name = "txtTransferNo"
		Me.txtTransferNo.ReadOnly = True
		Me.txtTransferNo.Size = New System.Drawing.Size(144, 27)
		Me.txtTransferNo.TabIndex = 3
		'
		'DateTimePicker1
		'
		Me.DateTimePicker1.Location = New System.Drawing.Point(188, 39)
		Me.DateTimePicker1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.DateTimePicker1.Name = "DateTimePicker1"
		Me.DateTimePicker1.Size = New System.Drawing.Size(222, 27)
		Me.DateTimePicker1.TabIndex = 4
		'
		'Label20
		'
		Me.Label20.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.Label20.AutoSize = True
		Me.Label20.ImeMode = System.Windows.Forms.ImeMode.NoControl
		Me.Label20.Location = New System.Drawing.Point(3, 110)
		Me.Label20.Name = "Label20"
		Me.Label20.Size = New System.Drawing.Size(179, 35)
		Me.Label20.TabIndex = 2
		Me.Label20.Text = "เลขที่เอกสารการอนุมัติ"
		Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'Label5
		'
		Me.Label5.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.Label5.AutoSize = True
		Me.Label5.ImeMode = System.Windows.Forms.ImeMode.NoControl
		Me.Label5.Location = New System.Drawing.Point(3, 70)
		Me.Label5.Name = "Label5"
		Me.Label5.Size = New System.Drawing.Size(179, 40)
		Me.Label5.TabIndex = 6
		Me.Label5.Text = "ไฟล์เอกสารการอนุมัติ"
		Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'txtPath
		'
		Me.txtPath.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtPath.Location = New System.Drawing.Point(188, 74)
		Me.txtPath.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.txtPath.Name = "txtPath"
		Me.txtPath.ReadOnly = True
		Me.txtPath.Size = New System.Drawing.Size(486, 27)
		Me.txtPath.TabIndex = 12
		'
		'btnPath
		'
		Me.btnPath.Image = My.Resources.Resources.Open
		Me.btnPath.ImeMode = System.Windows.Forms.ImeMode.NoControl
		Me.btnPath.Location = New System.Drawing.Point(680, 74)
		Me.btnPath.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.btnPath.Name = "btnPath"
		Me.btnPath.Size = New System.Drawing.Size(39, 32)
		Me.btnPath.TabIndex = 13
		Me.btnPath.UseVisualStyleBackColor = True
		'
		'Button1
		'
		Me.Button1.ImeMode = System.Windows.Forms.ImeMode.NoControl
		Me.Button1.Location = New System.Drawing.Point(680, 114)
		Me.Button1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.Button1.Name = "Button1"
		Me.Button1.Size = New System.Drawing.Size(42, 27)
		Me.Button1.TabIndex = 14
		Me.Button1.Text = "Button1"
		Me.Button1.UseVisualStyleBackColor = True
		Me.Button1.Visible = False
		'
		'Label6
		'
		Me.Label6.AutoSize = True
		Me.Label6.ForeColor = System.Drawing.Color.Red
		Me.Label6.ImeMode = System.Windows.Forms.ImeMode.NoControl
		Me.Label6.Location = New System.Drawing.Point(728, 70)
		Me.Label6.Name = "Label6"
		Me.Label6.Size = New System.Drawing.Size(19, 21)
		Me.Label6.TabIndex = 15
		Me.Label6.Text = "*"
		'
		'Label7
		'
		Me.Label7.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.Label7.AutoSize = True
		Me.Label7.ImeMode = System.Windows.Forms.ImeMode.NoControl
		Me.Label7.Location = New System.Drawing.Point(3, 145)
		Me.Label7.Name = "Label7"
		Me.Label7.Size = New System.Drawing.Size(179, 35)
		Me.Label7.TabIndex = 2
		Me.Label7.Text = "ผู้ทำรายการ"
		Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'txtOfficer
		'
		Me.txtOfficer.BackColor = System.Drawing.SystemColors.Control
		Me.txtOfficer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtOfficer.Location = New System.Drawing.Point(188, 149)
		Me.txtOfficer.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.txtOfficer.Name = "txtOfficer"
		Me.txtOfficer.ReadOnly = True
		Me.txtOfficer.Size = New System.Drawing.Size(486, 27)
		Me.txtOfficer.TabIndex = 5
		'
		'txtDocNo
		'
		Me.txtDocNo.BackColor = System.Drawing.SystemColors.Window
		Me.txtDocNo.Location = New System.Drawing.Point(188, 114)
		Me.txtDocNo.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.txtDocNo.Name = "txtDocNo"
		Me.txtDocNo.Size = New System.Drawing.Size(262, 27)
		Me.txtDocNo.TabIndex = 49
		'
		'DlgBudgetTransferDialog
		'
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
		Me.ClientSize = New System.Drawing.Size(770, 706)
		Me.Font = New System.Drawing.Font("Tahoma", 9.75!)
		Me.Name = "DlgBudgetTransferDialog"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "โอนงบประมาณ"
		Me.pnlBackground.ResumeLayout(False)
		Me.pnlMain.ResumeLayout(False)
		Me.pnlSave.ResumeLayout(False)
		Me.TableLayoutPanel3.ResumeLayout(False)
		Me.TableLayoutPanel3.PerformLayout()
		Me.TableLayoutPanel2.ResumeLayout(False)
		Me.TableLayoutPanel2.PerformLayout()
		Me.GroupBox4.ResumeLayout(False)
		Me.TableLayoutPanel5.ResumeLayout(False)
		Me.TableLayoutPanel5.PerformLayout()
		Me.GroupBox3.ResumeLayout(False)
		Me.TableLayoutPanel1.ResumeLayout(False)
		Me.TableLayoutPanel1.PerformLayout()
		Me.GroupBox2.ResumeLayout(False)
		Me.TableLayoutPanel4.ResumeLayout(False)
		Me.TableLayoutPanel4.PerformLayout()
		Me.GroupBox1.ResumeLayout(False)
		Me.TableLayoutPanel6.ResumeLayout(False)
		Me.TableLayoutPanel6.PerformLayout()
		Me.ResumeLayout(False)

	End Sub
    Friend WithEvents pnlMain As System.Windows.Forms.Panel
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents TableLayoutPanel5 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents txtTransferMoney As System.Windows.Forms.TextBox
    Friend WithEvents txtFromBalanceTemp As System.Windows.Forms.TextBox
    Friend WithEvents txtFromBalanceTempLast As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblWarnTrans As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtToCODE As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtToNameENG As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtToNameTH As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnSelectBudget As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblNameTh As System.Windows.Forms.Label
    Friend WithEvents txtFromNameTH As System.Windows.Forms.TextBox
    Friend WithEvents txtFromCODE As System.Windows.Forms.TextBox
    Friend WithEvents lblNameEng As System.Windows.Forms.Label
    Friend WithEvents txtFromNameENG As System.Windows.Forms.TextBox
    Friend WithEvents lblCode As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TableLayoutPanel6 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents txtTransferNo As System.Windows.Forms.TextBox
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtPath As System.Windows.Forms.TextBox
    Friend WithEvents btnPath As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtOfficer As System.Windows.Forms.TextBox
    Friend WithEvents txtDocNo As System.Windows.Forms.TextBox
    Friend WithEvents pnlSave As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
End Class
