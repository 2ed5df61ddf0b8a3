<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmHoliday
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmHoliday))
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblholdate = New System.Windows.Forms.Label()
        Me.lblYearly = New System.Windows.Forms.Label()
        Me.dtpHoliday = New System.Windows.Forms.DateTimePicker()
        Me.txtHolDesc = New System.Windows.Forms.TextBox()
        Me.rbtFix = New System.Windows.Forms.RadioButton()
        Me.rbtNotFix = New System.Windows.Forms.RadioButton()
        Me.btnSaveHoliday = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.ChkLocation = New System.Windows.Forms.CheckBox()
        Me.dgvLocation = New System.Windows.Forms.DataGridView()
        Me.locationrow = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.locationName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.locationid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lblLocation = New System.Windows.Forms.Label()
        Me.lblHolDateName = New System.Windows.Forms.Label()
        Me.gbxHoliday = New System.Windows.Forms.GroupBox()
        Me.pnlHoliday = New System.Windows.Forms.Panel()
        Me.pnlBackground.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.dgvLocation, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbxHoliday.SuspendLayout()
        Me.pnlHoliday.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.gbxHoliday)
        resources.ApplyResources(Me.pnlBackground, "pnlBackground")
        '
        'lblTitle
        '
        resources.ApplyResources(Me.lblTitle, "lblTitle")
        '
        'TableLayoutPanel3
        '
        resources.ApplyResources(Me.TableLayoutPanel3, "TableLayoutPanel3")
        Me.TableLayoutPanel3.Controls.Add(Me.lblholdate, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.lblYearly, 0, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.dtpHoliday, 1, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.txtHolDesc, 1, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.rbtFix, 1, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.rbtNotFix, 1, 4)
        Me.TableLayoutPanel3.Controls.Add(Me.btnSaveHoliday, 1, 7)
        Me.TableLayoutPanel3.Controls.Add(Me.btnCancel, 2, 7)
        Me.TableLayoutPanel3.Controls.Add(Me.Panel1, 1, 5)
        Me.TableLayoutPanel3.Controls.Add(Me.lblLocation, 0, 5)
        Me.TableLayoutPanel3.Controls.Add(Me.lblHolDateName, 0, 1)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        '
        'lblholdate
        '
        resources.ApplyResources(Me.lblholdate, "lblholdate")
        Me.lblholdate.Name = "lblholdate"
        '
        'lblYearly
        '
        resources.ApplyResources(Me.lblYearly, "lblYearly")
        Me.lblYearly.Name = "lblYearly"
        '
        'dtpHoliday
        '
        Me.TableLayoutPanel3.SetColumnSpan(Me.dtpHoliday, 2)
        resources.ApplyResources(Me.dtpHoliday, "dtpHoliday")
        Me.dtpHoliday.Name = "dtpHoliday"
        '
        'txtHolDesc
        '
        Me.TableLayoutPanel3.SetColumnSpan(Me.txtHolDesc, 3)
        resources.ApplyResources(Me.txtHolDesc, "txtHolDesc")
        Me.txtHolDesc.Name = "txtHolDesc"
        Me.txtHolDesc.ReadOnly = True
        Me.TableLayoutPanel3.SetRowSpan(Me.txtHolDesc, 2)
        '
        'rbtFix
        '
        resources.ApplyResources(Me.rbtFix, "rbtFix")
        Me.TableLayoutPanel3.SetColumnSpan(Me.rbtFix, 2)
        Me.rbtFix.Name = "rbtFix"
        Me.rbtFix.UseVisualStyleBackColor = True
        '
        'rbtNotFix
        '
        resources.ApplyResources(Me.rbtNotFix, "rbtNotFix")
        Me.rbtNotFix.Checked = True
        Me.TableLayoutPanel3.SetColumnSpan(Me.rbtNotFix, 2)
        Me.rbtNotFix.Name = "rbtNotFix"
        Me.rbtNotFix.TabStop = True
        Me.rbtNotFix.UseVisualStyleBackColor = True
        '
        'btnSaveHoliday
        '
        resources.ApplyResources(Me.btnSaveHoliday, "btnSaveHoliday")
        Me.btnSaveHoliday.Name = "btnSaveHoliday"
        Me.btnSaveHoliday.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        resources.ApplyResources(Me.btnCancel, "btnCancel")
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.TableLayoutPanel3.SetColumnSpan(Me.Panel1, 3)
        Me.Panel1.Controls.Add(Me.ChkLocation)
        Me.Panel1.Controls.Add(Me.dgvLocation)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        Me.TableLayoutPanel3.SetRowSpan(Me.Panel1, 2)
        '
        'ChkLocation
        '
        resources.ApplyResources(Me.ChkLocation, "ChkLocation")
        Me.ChkLocation.Name = "ChkLocation"
        Me.ChkLocation.UseVisualStyleBackColor = True
        '
        'dgvLocation
        '
        Me.dgvLocation.AllowUserToAddRows = False
        Me.dgvLocation.AllowUserToDeleteRows = False
        Me.dgvLocation.AllowUserToOrderColumns = True
        Me.dgvLocation.AllowUserToResizeColumns = False
        Me.dgvLocation.AllowUserToResizeRows = False
        Me.dgvLocation.BackgroundColor = System.Drawing.SystemColors.Window
        Me.dgvLocation.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.dgvLocation.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvLocation.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.locationrow, Me.locationName, Me.locationid})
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
        'locationid
        '
        Me.locationid.DataPropertyName = "LOCATIONID"
        resources.ApplyResources(Me.locationid, "locationid")
        Me.locationid.Name = "locationid"
        '
        'lblLocation
        '
        resources.ApplyResources(Me.lblLocation, "lblLocation")
        Me.lblLocation.Name = "lblLocation"
        '
        'lblHolDateName
        '
        resources.ApplyResources(Me.lblHolDateName, "lblHolDateName")
        Me.lblHolDateName.Name = "lblHolDateName"
        '
        'gbxHoliday
        '
        Me.gbxHoliday.Controls.Add(Me.pnlHoliday)
        resources.ApplyResources(Me.gbxHoliday, "gbxHoliday")
        Me.gbxHoliday.Name = "gbxHoliday"
        Me.gbxHoliday.TabStop = False
        '
        'pnlHoliday
        '
        Me.pnlHoliday.Controls.Add(Me.TableLayoutPanel3)
        resources.ApplyResources(Me.pnlHoliday, "pnlHoliday")
        Me.pnlHoliday.Name = "pnlHoliday"
        '
        'FrmHoliday
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Name = "FrmHoliday"
        Me.pnlBackground.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.dgvLocation, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbxHoliday.ResumeLayout(False)
        Me.pnlHoliday.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblHolDateName As System.Windows.Forms.Label
    Friend WithEvents lblYearly As System.Windows.Forms.Label
    Friend WithEvents lblLocation As System.Windows.Forms.Label
    Friend WithEvents rbtFix As System.Windows.Forms.RadioButton
    Friend WithEvents rbtNotFix As System.Windows.Forms.RadioButton
    Friend WithEvents lblholdate As System.Windows.Forms.Label
    Friend WithEvents txtHolDesc As System.Windows.Forms.TextBox
    Friend WithEvents dtpHoliday As System.Windows.Forms.DateTimePicker
    Friend WithEvents btnSaveHoliday As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents dgvLocation As System.Windows.Forms.DataGridView
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents gbxHoliday As System.Windows.Forms.GroupBox
    Friend WithEvents pnlHoliday As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ChkLocation As System.Windows.Forms.CheckBox
    Friend WithEvents locationrow As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents locationName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents locationid As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
