<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmOpeninghour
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmOpeninghour))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.GbxTime = New System.Windows.Forms.GroupBox()
        Me.pnlTime = New System.Windows.Forms.Panel()
        Me.tblTime = New System.Windows.Forms.TableLayoutPanel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.rbtNotWeekend = New System.Windows.Forms.RadioButton()
        Me.rbtWeekend = New System.Windows.Forms.RadioButton()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lblWeekend = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.dtptimeopen = New System.Windows.Forms.DateTimePicker()
        Me.dtptimeclose = New System.Windows.Forms.DateTimePicker()
        Me.dtpOpenReserveCheckout = New System.Windows.Forms.DateTimePicker()
        Me.dtpCloseReserveCheckout = New System.Windows.Forms.DateTimePicker()
        Me.dtpOpenReserveCheckin = New System.Windows.Forms.DateTimePicker()
        Me.dtpCloseReserveCheckin = New System.Windows.Forms.DateTimePicker()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.gbxLocation = New System.Windows.Forms.GroupBox()
        Me.pnlLocation = New System.Windows.Forms.Panel()
        Me.cbxLocation = New System.Windows.Forms.CheckBox()
        Me.dgvLocation = New System.Windows.Forms.DataGridView()
        Me.locationrow = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.locationName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.hlocationid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.GbxDayofweek = New System.Windows.Forms.GroupBox()
        Me.pnldayofweek = New System.Windows.Forms.Panel()
        Me.cbxDayofweek = New System.Windows.Forms.CheckBox()
        Me.dgvDayofWeek = New System.Windows.Forms.DataGridView()
        Me.DataGridViewCheckBoxColumn1 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.day = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.hdayofweek = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.txtJustReturnHour = New System.Windows.Forms.TextBox()
        Me.dtpJustReturnclose = New System.Windows.Forms.DateTimePicker()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.pnlBackground.SuspendLayout()
        Me.GbxTime.SuspendLayout()
        Me.pnlTime.SuspendLayout()
        Me.tblTime.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.gbxLocation.SuspendLayout()
        Me.pnlLocation.SuspendLayout()
        CType(Me.dgvLocation, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.GbxDayofweek.SuspendLayout()
        Me.pnldayofweek.SuspendLayout()
        CType(Me.dgvDayofWeek, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.Panel5)
        Me.pnlBackground.Controls.Add(Me.GbxTime)
        Me.pnlBackground.Controls.Add(Me.Panel1)
        resources.ApplyResources(Me.pnlBackground, "pnlBackground")
        '
        'lblTitle
        '
        resources.ApplyResources(Me.lblTitle, "lblTitle")
        '
        'GbxTime
        '
        Me.GbxTime.Controls.Add(Me.pnlTime)
        resources.ApplyResources(Me.GbxTime, "GbxTime")
        Me.GbxTime.Name = "GbxTime"
        Me.GbxTime.TabStop = False
        '
        'pnlTime
        '
        Me.pnlTime.Controls.Add(Me.tblTime)
        Me.pnlTime.Controls.Add(Me.Panel4)
        resources.ApplyResources(Me.pnlTime, "pnlTime")
        Me.pnlTime.Name = "pnlTime"
        '
        'tblTime
        '
        Me.tblTime.BackColor = System.Drawing.Color.WhiteSmoke
        resources.ApplyResources(Me.tblTime, "tblTime")
        Me.tblTime.Controls.Add(Me.Label3, 0, 1)
        Me.tblTime.Controls.Add(Me.Label4, 0, 2)
        Me.tblTime.Controls.Add(Me.rbtWeekend, 1, 0)
        Me.tblTime.Controls.Add(Me.Label6, 0, 3)
        Me.tblTime.Controls.Add(Me.lblWeekend, 0, 0)
        Me.tblTime.Controls.Add(Me.Label2, 0, 4)
        Me.tblTime.Controls.Add(Me.Label8, 2, 1)
        Me.tblTime.Controls.Add(Me.Label7, 0, 5)
        Me.tblTime.Controls.Add(Me.Label9, 2, 2)
        Me.tblTime.Controls.Add(Me.Label10, 2, 3)
        Me.tblTime.Controls.Add(Me.Label1, 4, 1)
        Me.tblTime.Controls.Add(Me.txtJustReturnHour, 1, 5)
        Me.tblTime.Controls.Add(Me.dtpJustReturnclose, 1, 4)
        Me.tblTime.Controls.Add(Me.dtpOpenReserveCheckin, 1, 3)
        Me.tblTime.Controls.Add(Me.dtpCloseReserveCheckin, 3, 3)
        Me.tblTime.Controls.Add(Me.dtpOpenReserveCheckout, 1, 2)
        Me.tblTime.Controls.Add(Me.dtpCloseReserveCheckout, 3, 2)
        Me.tblTime.Controls.Add(Me.dtptimeopen, 1, 1)
        Me.tblTime.Controls.Add(Me.dtptimeclose, 3, 1)
        Me.tblTime.Controls.Add(Me.Label12, 4, 0)
        Me.tblTime.Controls.Add(Me.rbtNotWeekend, 3, 0)
        Me.tblTime.Name = "tblTime"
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
        'rbtNotWeekend
        '
        resources.ApplyResources(Me.rbtNotWeekend, "rbtNotWeekend")
        Me.rbtNotWeekend.Name = "rbtNotWeekend"
        Me.rbtNotWeekend.UseVisualStyleBackColor = True
        '
        'rbtWeekend
        '
        resources.ApplyResources(Me.rbtWeekend, "rbtWeekend")
        Me.rbtWeekend.Name = "rbtWeekend"
        Me.rbtWeekend.UseVisualStyleBackColor = True
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'lblWeekend
        '
        resources.ApplyResources(Me.lblWeekend, "lblWeekend")
        Me.lblWeekend.Name = "lblWeekend"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.Name = "Label10"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.ForeColor = System.Drawing.Color.Red
        Me.Label1.Name = "Label1"
        '
        'dtptimeopen
        '
        resources.ApplyResources(Me.dtptimeopen, "dtptimeopen")
        Me.dtptimeopen.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtptimeopen.Name = "dtptimeopen"
        Me.dtptimeopen.ShowUpDown = True
        Me.dtptimeopen.Value = New Date(2017, 11, 9, 0, 0, 0, 0)
        '
        'dtptimeclose
        '
        resources.ApplyResources(Me.dtptimeclose, "dtptimeclose")
        Me.dtptimeclose.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtptimeclose.Name = "dtptimeclose"
        Me.dtptimeclose.ShowUpDown = True
        Me.dtptimeclose.Value = New Date(2017, 11, 9, 0, 0, 0, 0)
        '
        'dtpOpenReserveCheckout
        '
        resources.ApplyResources(Me.dtpOpenReserveCheckout, "dtpOpenReserveCheckout")
        Me.dtpOpenReserveCheckout.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpOpenReserveCheckout.Name = "dtpOpenReserveCheckout"
        Me.dtpOpenReserveCheckout.ShowUpDown = True
        Me.dtpOpenReserveCheckout.Value = New Date(2017, 11, 9, 0, 0, 0, 0)
        '
        'dtpCloseReserveCheckout
        '
        resources.ApplyResources(Me.dtpCloseReserveCheckout, "dtpCloseReserveCheckout")
        Me.dtpCloseReserveCheckout.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpCloseReserveCheckout.Name = "dtpCloseReserveCheckout"
        Me.dtpCloseReserveCheckout.ShowUpDown = True
        Me.dtpCloseReserveCheckout.Value = New Date(2017, 11, 9, 0, 0, 0, 0)
        '
        'dtpOpenReserveCheckin
        '
        resources.ApplyResources(Me.dtpOpenReserveCheckin, "dtpOpenReserveCheckin")
        Me.dtpOpenReserveCheckin.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpOpenReserveCheckin.Name = "dtpOpenReserveCheckin"
        Me.dtpOpenReserveCheckin.ShowUpDown = True
        Me.dtpOpenReserveCheckin.Value = New Date(2017, 11, 9, 0, 0, 0, 0)
        '
        'dtpCloseReserveCheckin
        '
        resources.ApplyResources(Me.dtpCloseReserveCheckin, "dtpCloseReserveCheckin")
        Me.dtpCloseReserveCheckin.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpCloseReserveCheckin.Name = "dtpCloseReserveCheckin"
        Me.dtpCloseReserveCheckin.ShowUpDown = True
        Me.dtpCloseReserveCheckin.Value = New Date(2017, 11, 9, 0, 0, 0, 0)
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.Label5)
        resources.ApplyResources(Me.Panel4, "Panel4")
        Me.Panel4.Name = "Panel4"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.ForeColor = System.Drawing.Color.Red
        Me.Label5.Name = "Label5"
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
        'gbxLocation
        '
        Me.gbxLocation.Controls.Add(Me.pnlLocation)
        resources.ApplyResources(Me.gbxLocation, "gbxLocation")
        Me.gbxLocation.Name = "gbxLocation"
        Me.gbxLocation.TabStop = False
        '
        'pnlLocation
        '
        Me.pnlLocation.Controls.Add(Me.cbxLocation)
        Me.pnlLocation.Controls.Add(Me.dgvLocation)
        Me.pnlLocation.Controls.Add(Me.Panel2)
        resources.ApplyResources(Me.pnlLocation, "pnlLocation")
        Me.pnlLocation.Name = "pnlLocation"
        '
        'cbxLocation
        '
        resources.ApplyResources(Me.cbxLocation, "cbxLocation")
        Me.cbxLocation.Name = "cbxLocation"
        Me.cbxLocation.UseVisualStyleBackColor = True
        '
        'dgvLocation
        '
        Me.dgvLocation.AllowUserToAddRows = False
        Me.dgvLocation.AllowUserToDeleteRows = False
        Me.dgvLocation.AllowUserToResizeColumns = False
        Me.dgvLocation.AllowUserToResizeRows = False
        Me.dgvLocation.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvLocation.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvLocation.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvLocation.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.locationrow, Me.locationName, Me.hlocationid})
        resources.ApplyResources(Me.dgvLocation, "dgvLocation")
        Me.dgvLocation.Name = "dgvLocation"
        Me.dgvLocation.RowHeadersVisible = False
        Me.dgvLocation.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'locationrow
        '
        resources.ApplyResources(Me.locationrow, "locationrow")
        Me.locationrow.Name = "locationrow"
        '
        'locationName
        '
        Me.locationName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.locationName.DataPropertyName = "locationname"
        resources.ApplyResources(Me.locationName, "locationName")
        Me.locationName.Name = "locationName"
        '
        'hlocationid
        '
        Me.hlocationid.DataPropertyName = "LOCATIONID"
        resources.ApplyResources(Me.hlocationid, "hlocationid")
        Me.hlocationid.Name = "hlocationid"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Label11)
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.Name = "Panel2"
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Name = "Label11"
        '
        'GbxDayofweek
        '
        Me.GbxDayofweek.Controls.Add(Me.pnldayofweek)
        resources.ApplyResources(Me.GbxDayofweek, "GbxDayofweek")
        Me.GbxDayofweek.Name = "GbxDayofweek"
        Me.GbxDayofweek.TabStop = False
        '
        'pnldayofweek
        '
        Me.pnldayofweek.Controls.Add(Me.cbxDayofweek)
        Me.pnldayofweek.Controls.Add(Me.dgvDayofWeek)
        Me.pnldayofweek.Controls.Add(Me.Panel3)
        resources.ApplyResources(Me.pnldayofweek, "pnldayofweek")
        Me.pnldayofweek.Name = "pnldayofweek"
        '
        'cbxDayofweek
        '
        resources.ApplyResources(Me.cbxDayofweek, "cbxDayofweek")
        Me.cbxDayofweek.Name = "cbxDayofweek"
        Me.cbxDayofweek.UseVisualStyleBackColor = True
        '
        'dgvDayofWeek
        '
        Me.dgvDayofWeek.AllowUserToAddRows = False
        Me.dgvDayofWeek.AllowUserToDeleteRows = False
        Me.dgvDayofWeek.AllowUserToResizeColumns = False
        Me.dgvDayofWeek.AllowUserToResizeRows = False
        Me.dgvDayofWeek.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvDayofWeek.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvDayofWeek.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvDayofWeek.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewCheckBoxColumn1, Me.day, Me.hdayofweek})
        resources.ApplyResources(Me.dgvDayofWeek, "dgvDayofWeek")
        Me.dgvDayofWeek.Name = "dgvDayofWeek"
        Me.dgvDayofWeek.RowHeadersVisible = False
        Me.dgvDayofWeek.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'DataGridViewCheckBoxColumn1
        '
        resources.ApplyResources(Me.DataGridViewCheckBoxColumn1, "DataGridViewCheckBoxColumn1")
        Me.DataGridViewCheckBoxColumn1.Name = "DataGridViewCheckBoxColumn1"
        '
        'day
        '
        Me.day.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.day.DataPropertyName = "day"
        resources.ApplyResources(Me.day, "day")
        Me.day.Name = "day"
        '
        'hdayofweek
        '
        Me.hdayofweek.DataPropertyName = "dayofweek"
        resources.ApplyResources(Me.hdayofweek, "hdayofweek")
        Me.hdayofweek.Name = "hdayofweek"
        '
        'Panel3
        '
        resources.ApplyResources(Me.Panel3, "Panel3")
        Me.Panel3.Name = "Panel3"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.GbxDayofweek)
        Me.Panel1.Controls.Add(Me.gbxLocation)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.btnSave)
        Me.Panel5.Controls.Add(Me.btnCancel)
        resources.ApplyResources(Me.Panel5, "Panel5")
        Me.Panel5.Name = "Panel5"
        '
        'txtJustReturnHour
        '
        resources.ApplyResources(Me.txtJustReturnHour, "txtJustReturnHour")
        Me.txtJustReturnHour.Name = "txtJustReturnHour"
        '
        'dtpJustReturnclose
        '
        resources.ApplyResources(Me.dtpJustReturnclose, "dtpJustReturnclose")
        Me.dtpJustReturnclose.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpJustReturnclose.Name = "dtpJustReturnclose"
        Me.dtpJustReturnclose.ShowUpDown = True
        Me.dtpJustReturnclose.Value = New Date(2017, 11, 9, 0, 0, 0, 0)
        '
        'Label12
        '
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.ForeColor = System.Drawing.Color.Red
        Me.Label12.Name = "Label12"
        '
        'FrmOpeninghour
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Name = "FrmOpeninghour"
        Me.pnlBackground.ResumeLayout(False)
        Me.GbxTime.ResumeLayout(False)
        Me.pnlTime.ResumeLayout(False)
        Me.tblTime.ResumeLayout(False)
        Me.tblTime.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.gbxLocation.ResumeLayout(False)
        Me.pnlLocation.ResumeLayout(False)
        Me.pnlLocation.PerformLayout()
        CType(Me.dgvLocation, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.GbxDayofweek.ResumeLayout(False)
        Me.pnldayofweek.ResumeLayout(False)
        Me.pnldayofweek.PerformLayout()
        CType(Me.dgvDayofWeek, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents GbxDayofweek As System.Windows.Forms.GroupBox
    Friend WithEvents pnldayofweek As System.Windows.Forms.Panel
    Friend WithEvents cbxDayofweek As System.Windows.Forms.CheckBox
    Friend WithEvents dgvDayofWeek As System.Windows.Forms.DataGridView
    Friend WithEvents gbxLocation As System.Windows.Forms.GroupBox
    Friend WithEvents pnlLocation As System.Windows.Forms.Panel
    Friend WithEvents cbxLocation As System.Windows.Forms.CheckBox
    Friend WithEvents dgvLocation As System.Windows.Forms.DataGridView
    Friend WithEvents GbxTime As System.Windows.Forms.GroupBox
    Friend WithEvents tblTime As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents rbtNotWeekend As System.Windows.Forms.RadioButton
    Friend WithEvents rbtWeekend As System.Windows.Forms.RadioButton
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents lblWeekend As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents pnlTime As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents DataGridViewCheckBoxColumn1 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents day As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents hdayofweek As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents locationrow As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents locationName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents hlocationid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents dtptimeopen As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtptimeclose As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpOpenReserveCheckout As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpCloseReserveCheckout As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpOpenReserveCheckin As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpCloseReserveCheckin As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtJustReturnHour As System.Windows.Forms.TextBox
    Friend WithEvents dtpJustReturnclose As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label12 As System.Windows.Forms.Label
End Class
