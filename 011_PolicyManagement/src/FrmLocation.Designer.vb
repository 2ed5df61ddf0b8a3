<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmLocation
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmLocation))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.txtLocationInitial = New System.Windows.Forms.TextBox
        Me.lblLocationStatus = New System.Windows.Forms.Label
        Me.cboLocationStatus = New System.Windows.Forms.ComboBox
        Me.txtLocationName = New System.Windows.Forms.TextBox
        Me.txtLocationNameEng = New System.Windows.Forms.TextBox
        Me.lblLocationInitial = New System.Windows.Forms.Label
        Me.lblLocationNameEng = New System.Windows.Forms.Label
        Me.lblLocationFax = New System.Windows.Forms.Label
        Me.txtLocationFax = New System.Windows.Forms.TextBox
        Me.txtLocationPhone = New System.Windows.Forms.TextBox
        Me.txtLocationAddress = New System.Windows.Forms.TextBox
        Me.lblLocationPhone = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.lblLocationName = New System.Windows.Forms.Label
        Me.btnSaveLocation = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.lblLocationAddress = New System.Windows.Forms.Label
        Me.ChkreturnLocation = New System.Windows.Forms.CheckBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.pnllocation = New System.Windows.Forms.Panel
        Me.pnlBackground.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.pnllocation.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.GroupBox1)
        resources.ApplyResources(Me.pnlBackground, "pnlBackground")
        '
        'lblTitle
        '
        resources.ApplyResources(Me.lblTitle, "lblTitle")
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TableLayoutPanel1.Controls.Add(Me.txtLocationInitial, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.lblLocationStatus, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.cboLocationStatus, 1, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.txtLocationName, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.txtLocationNameEng, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.lblLocationInitial, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.lblLocationNameEng, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.lblLocationFax, 0, 8)
        Me.TableLayoutPanel1.Controls.Add(Me.txtLocationFax, 1, 8)
        Me.TableLayoutPanel1.Controls.Add(Me.txtLocationPhone, 1, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.txtLocationAddress, 1, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.lblLocationPhone, 0, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.Label8, 5, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblLocationName, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.btnSaveLocation, 1, 9)
        Me.TableLayoutPanel1.Controls.Add(Me.btnCancel, 2, 9)
        Me.TableLayoutPanel1.Controls.Add(Me.lblLocationAddress, 0, 5)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'txtLocationInitial
        '
        Me.txtLocationInitial.BackColor = System.Drawing.SystemColors.Window
        Me.TableLayoutPanel1.SetColumnSpan(Me.txtLocationInitial, 2)
        resources.ApplyResources(Me.txtLocationInitial, "txtLocationInitial")
        Me.txtLocationInitial.Name = "txtLocationInitial"
        '
        'lblLocationStatus
        '
        resources.ApplyResources(Me.lblLocationStatus, "lblLocationStatus")
        Me.lblLocationStatus.Name = "lblLocationStatus"
        '
        'cboLocationStatus
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.cboLocationStatus, 2)
        Me.cboLocationStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLocationStatus.FormattingEnabled = True
        resources.ApplyResources(Me.cboLocationStatus, "cboLocationStatus")
        Me.cboLocationStatus.Name = "cboLocationStatus"
        '
        'txtLocationName
        '
        resources.ApplyResources(Me.txtLocationName, "txtLocationName")
        Me.txtLocationName.BackColor = System.Drawing.SystemColors.Window
        Me.TableLayoutPanel1.SetColumnSpan(Me.txtLocationName, 4)
        Me.txtLocationName.Name = "txtLocationName"
        '
        'txtLocationNameEng
        '
        resources.ApplyResources(Me.txtLocationNameEng, "txtLocationNameEng")
        Me.txtLocationNameEng.BackColor = System.Drawing.SystemColors.Window
        Me.TableLayoutPanel1.SetColumnSpan(Me.txtLocationNameEng, 4)
        Me.txtLocationNameEng.Name = "txtLocationNameEng"
        '
        'lblLocationInitial
        '
        resources.ApplyResources(Me.lblLocationInitial, "lblLocationInitial")
        Me.lblLocationInitial.Name = "lblLocationInitial"
        '
        'lblLocationNameEng
        '
        resources.ApplyResources(Me.lblLocationNameEng, "lblLocationNameEng")
        Me.lblLocationNameEng.Name = "lblLocationNameEng"
        '
        'lblLocationFax
        '
        resources.ApplyResources(Me.lblLocationFax, "lblLocationFax")
        Me.lblLocationFax.Name = "lblLocationFax"
        '
        'txtLocationFax
        '
        Me.txtLocationFax.BackColor = System.Drawing.SystemColors.Window
        Me.TableLayoutPanel1.SetColumnSpan(Me.txtLocationFax, 2)
        resources.ApplyResources(Me.txtLocationFax, "txtLocationFax")
        Me.txtLocationFax.Name = "txtLocationFax"
        '
        'txtLocationPhone
        '
        Me.txtLocationPhone.BackColor = System.Drawing.SystemColors.Window
        Me.TableLayoutPanel1.SetColumnSpan(Me.txtLocationPhone, 2)
        resources.ApplyResources(Me.txtLocationPhone, "txtLocationPhone")
        Me.txtLocationPhone.Name = "txtLocationPhone"
        '
        'txtLocationAddress
        '
        Me.txtLocationAddress.BackColor = System.Drawing.SystemColors.Window
        Me.TableLayoutPanel1.SetColumnSpan(Me.txtLocationAddress, 4)
        resources.ApplyResources(Me.txtLocationAddress, "txtLocationAddress")
        Me.txtLocationAddress.Name = "txtLocationAddress"
        Me.TableLayoutPanel1.SetRowSpan(Me.txtLocationAddress, 2)
        '
        'lblLocationPhone
        '
        resources.ApplyResources(Me.lblLocationPhone, "lblLocationPhone")
        Me.lblLocationPhone.Name = "lblLocationPhone"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.ForeColor = System.Drawing.Color.Red
        Me.Label8.Name = "Label8"
        '
        'lblLocationName
        '
        resources.ApplyResources(Me.lblLocationName, "lblLocationName")
        Me.lblLocationName.Name = "lblLocationName"
        '
        'btnSaveLocation
        '
        resources.ApplyResources(Me.btnSaveLocation, "btnSaveLocation")
        Me.btnSaveLocation.Name = "btnSaveLocation"
        Me.btnSaveLocation.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        resources.ApplyResources(Me.btnCancel, "btnCancel")
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'lblLocationAddress
        '
        resources.ApplyResources(Me.lblLocationAddress, "lblLocationAddress")
        Me.lblLocationAddress.Name = "lblLocationAddress"
        '
        'ChkreturnLocation
        '
        resources.ApplyResources(Me.ChkreturnLocation, "ChkreturnLocation")
        Me.ChkreturnLocation.Name = "ChkreturnLocation"
        Me.ChkreturnLocation.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.pnllocation)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'pnllocation
        '
        Me.pnllocation.Controls.Add(Me.TableLayoutPanel1)
        resources.ApplyResources(Me.pnllocation, "pnllocation")
        Me.pnllocation.Name = "pnllocation"
        '
        'FrmLocation
        '
        Me.AllowResize = False
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Name = "FrmLocation"
        Me.pnlBackground.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.pnllocation.ResumeLayout(False)
        Me.pnllocation.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents txtLocationInitial As System.Windows.Forms.TextBox
    Friend WithEvents lblLocationStatus As System.Windows.Forms.Label
    Friend WithEvents cboLocationStatus As System.Windows.Forms.ComboBox
    Friend WithEvents txtLocationName As System.Windows.Forms.TextBox
    Friend WithEvents txtLocationNameEng As System.Windows.Forms.TextBox
    Friend WithEvents lblLocationInitial As System.Windows.Forms.Label
    Friend WithEvents lblLocationNameEng As System.Windows.Forms.Label
    Friend WithEvents lblLocationFax As System.Windows.Forms.Label
    Friend WithEvents txtLocationFax As System.Windows.Forms.TextBox
    Friend WithEvents txtLocationPhone As System.Windows.Forms.TextBox
    Friend WithEvents txtLocationAddress As System.Windows.Forms.TextBox
    Friend WithEvents lblLocationPhone As System.Windows.Forms.Label
    Friend WithEvents lblLocationAddress As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lblLocationName As System.Windows.Forms.Label
    Friend WithEvents btnSaveLocation As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents ChkreturnLocation As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents pnllocation As System.Windows.Forms.Panel
End Class
