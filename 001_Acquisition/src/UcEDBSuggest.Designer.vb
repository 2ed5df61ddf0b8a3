<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<Global.System.ComponentModel.ToolboxItem(False)> _
Partial Class UcEDBSuggest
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UcEDBSuggest))
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtReason = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.lblWarnBookTitle = New System.Windows.Forms.Label()
        Me.txtTitle = New System.Windows.Forms.TextBox()
        Me.txtLink = New System.Windows.Forms.TextBox()
        Me.lblDesc = New System.Windows.Forms.Label()
        Me.txtDesc = New System.Windows.Forms.TextBox()
        Me.lblLink = New System.Windows.Forms.Label()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.TableLayoutPanel10 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblPublisher = New System.Windows.Forms.Label()
        Me.cmbVendor = New System.Windows.Forms.ComboBox()
        Me.btnAddPublisher = New System.Windows.Forms.Button()
        Me.TableLayoutPanel10.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label16
        '
        resources.ApplyResources(Me.Label16, "Label16")
        Me.TableLayoutPanel10.SetColumnSpan(Me.Label16, 4)
        Me.Label16.ForeColor = System.Drawing.Color.Red
        Me.Label16.Name = "Label16"
        '
        'txtReason
        '
        resources.ApplyResources(Me.txtReason, "txtReason")
        Me.txtReason.BackColor = System.Drawing.SystemColors.Window
        Me.TableLayoutPanel10.SetColumnSpan(Me.txtReason, 9)
        Me.txtReason.Name = "txtReason"
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.Name = "Label10"
        '
        'lblWarnBookTitle
        '
        resources.ApplyResources(Me.lblWarnBookTitle, "lblWarnBookTitle")
        Me.lblWarnBookTitle.ForeColor = System.Drawing.Color.Red
        Me.lblWarnBookTitle.Name = "lblWarnBookTitle"
        '
        'txtTitle
        '
        resources.ApplyResources(Me.txtTitle, "txtTitle")
        Me.txtTitle.BackColor = System.Drawing.SystemColors.Window
        Me.TableLayoutPanel10.SetColumnSpan(Me.txtTitle, 11)
        Me.txtTitle.Name = "txtTitle"
        '
        'txtLink
        '
        resources.ApplyResources(Me.txtLink, "txtLink")
        Me.txtLink.BackColor = System.Drawing.SystemColors.Window
        Me.TableLayoutPanel10.SetColumnSpan(Me.txtLink, 9)
        Me.txtLink.Name = "txtLink"
        '
        'lblDesc
        '
        resources.ApplyResources(Me.lblDesc, "lblDesc")
        Me.lblDesc.Name = "lblDesc"
        '
        'txtDesc
        '
        resources.ApplyResources(Me.txtDesc, "txtDesc")
        Me.txtDesc.BackColor = System.Drawing.SystemColors.Window
        Me.TableLayoutPanel10.SetColumnSpan(Me.txtDesc, 11)
        Me.txtDesc.Name = "txtDesc"
        '
        'lblLink
        '
        resources.ApplyResources(Me.lblLink, "lblLink")
        Me.lblLink.Name = "lblLink"
        '
        'lblTitle
        '
        resources.ApplyResources(Me.lblTitle, "lblTitle")
        Me.lblTitle.Name = "lblTitle"
        '
        'TableLayoutPanel10
        '
        resources.ApplyResources(Me.TableLayoutPanel10, "TableLayoutPanel10")
        Me.TableLayoutPanel10.Controls.Add(Me.lblTitle, 0, 0)
        Me.TableLayoutPanel10.Controls.Add(Me.lblLink, 0, 2)
        Me.TableLayoutPanel10.Controls.Add(Me.txtDesc, 1, 1)
        Me.TableLayoutPanel10.Controls.Add(Me.lblDesc, 0, 1)
        Me.TableLayoutPanel10.Controls.Add(Me.txtLink, 1, 2)
        Me.TableLayoutPanel10.Controls.Add(Me.txtTitle, 1, 0)
        Me.TableLayoutPanel10.Controls.Add(Me.lblWarnBookTitle, 12, 0)
        Me.TableLayoutPanel10.Controls.Add(Me.lblPublisher, 0, 3)
        Me.TableLayoutPanel10.Controls.Add(Me.cmbVendor, 1, 3)
        Me.TableLayoutPanel10.Controls.Add(Me.Label16, 9, 4)
        Me.TableLayoutPanel10.Controls.Add(Me.Label10, 0, 4)
        Me.TableLayoutPanel10.Controls.Add(Me.txtReason, 1, 4)
        Me.TableLayoutPanel10.Controls.Add(Me.btnAddPublisher, 12, 3)
        Me.TableLayoutPanel10.Name = "TableLayoutPanel10"
        '
        'lblPublisher
        '
        resources.ApplyResources(Me.lblPublisher, "lblPublisher")
        Me.lblPublisher.Name = "lblPublisher"
        '
        'cmbVendor
        '
        resources.ApplyResources(Me.cmbVendor, "cmbVendor")
        Me.TableLayoutPanel10.SetColumnSpan(Me.cmbVendor, 9)
        Me.cmbVendor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbVendor.FormattingEnabled = True
        Me.cmbVendor.Name = "cmbVendor"
        '
        'btnAddPublisher
        '
        resources.ApplyResources(Me.btnAddPublisher, "btnAddPublisher")
        Me.btnAddPublisher.Image = Global.Acquisition.My.Resources.Resources.Add24
        Me.btnAddPublisher.Name = "btnAddPublisher"
        Me.btnAddPublisher.UseVisualStyleBackColor = True
        '
        'UcEDBSuggest
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Controls.Add(Me.TableLayoutPanel10)
        resources.ApplyResources(Me, "$this")
        Me.Name = "UcEDBSuggest"
        Me.TableLayoutPanel10.ResumeLayout(False)
        Me.TableLayoutPanel10.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel10 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents lblLink As System.Windows.Forms.Label
    Friend WithEvents txtDesc As System.Windows.Forms.TextBox
    Friend WithEvents lblDesc As System.Windows.Forms.Label
    Friend WithEvents txtLink As System.Windows.Forms.TextBox
    Friend WithEvents txtTitle As System.Windows.Forms.TextBox
    Friend WithEvents lblWarnBookTitle As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtReason As System.Windows.Forms.TextBox
    Friend WithEvents lblPublisher As System.Windows.Forms.Label
    Friend WithEvents cmbVendor As System.Windows.Forms.ComboBox
    Friend WithEvents btnAddPublisher As System.Windows.Forms.Button

End Class
