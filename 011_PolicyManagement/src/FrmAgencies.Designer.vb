<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmAgencies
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmAgencies))
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel
        Me.lblAgenTH = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.lblAgenInitTH = New System.Windows.Forms.Label
        Me.txtAgenInitTH = New System.Windows.Forms.TextBox
        Me.lblAgenEng = New System.Windows.Forms.Label
        Me.lblAgenInitEng = New System.Windows.Forms.Label
        Me.txtAgenEng = New System.Windows.Forms.TextBox
        Me.txtAgenInitEng = New System.Windows.Forms.TextBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.txtAgenTH = New System.Windows.Forms.TextBox
        Me.lsvAgencies = New System.Windows.Forms.ListView
        Me.btnSelectAgencies = New System.Windows.Forms.Button
        Me.btnsave = New System.Windows.Forms.Button
        Me.btncancel = New System.Windows.Forms.Button
        Me.pnlBackground.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        resources.ApplyResources(Me.pnlBackground, "pnlBackground")
        Me.pnlBackground.Controls.Add(Me.TableLayoutPanel2)
        '
        'lblTitle
        '
        resources.ApplyResources(Me.lblTitle, "lblTitle")
        '
        'TableLayoutPanel2
        '
        resources.ApplyResources(Me.TableLayoutPanel2, "TableLayoutPanel2")
        Me.TableLayoutPanel2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TableLayoutPanel2.Controls.Add(Me.lblAgenTH, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Label6, 0, 6)
        Me.TableLayoutPanel2.Controls.Add(Me.lblAgenInitTH, 0, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.txtAgenInitTH, 1, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.lblAgenEng, 0, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.lblAgenInitEng, 0, 5)
        Me.TableLayoutPanel2.Controls.Add(Me.txtAgenEng, 1, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.txtAgenInitEng, 1, 5)
        Me.TableLayoutPanel2.Controls.Add(Me.Label19, 3, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.txtAgenTH, 1, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.lsvAgencies, 1, 6)
        Me.TableLayoutPanel2.Controls.Add(Me.btnSelectAgencies, 3, 6)
        Me.TableLayoutPanel2.Controls.Add(Me.btnsave, 1, 9)
        Me.TableLayoutPanel2.Controls.Add(Me.btncancel, 2, 9)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        '
        'lblAgenTH
        '
        resources.ApplyResources(Me.lblAgenTH, "lblAgenTH")
        Me.lblAgenTH.Name = "lblAgenTH"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'lblAgenInitTH
        '
        resources.ApplyResources(Me.lblAgenInitTH, "lblAgenInitTH")
        Me.lblAgenInitTH.Name = "lblAgenInitTH"
        '
        'txtAgenInitTH
        '
        resources.ApplyResources(Me.txtAgenInitTH, "txtAgenInitTH")
        Me.txtAgenInitTH.BackColor = System.Drawing.SystemColors.Window
        Me.TableLayoutPanel2.SetColumnSpan(Me.txtAgenInitTH, 2)
        Me.txtAgenInitTH.Name = "txtAgenInitTH"
        '
        'lblAgenEng
        '
        resources.ApplyResources(Me.lblAgenEng, "lblAgenEng")
        Me.lblAgenEng.Name = "lblAgenEng"
        '
        'lblAgenInitEng
        '
        resources.ApplyResources(Me.lblAgenInitEng, "lblAgenInitEng")
        Me.lblAgenInitEng.Name = "lblAgenInitEng"
        '
        'txtAgenEng
        '
        resources.ApplyResources(Me.txtAgenEng, "txtAgenEng")
        Me.txtAgenEng.BackColor = System.Drawing.SystemColors.Window
        Me.TableLayoutPanel2.SetColumnSpan(Me.txtAgenEng, 2)
        Me.txtAgenEng.Name = "txtAgenEng"
        '
        'txtAgenInitEng
        '
        resources.ApplyResources(Me.txtAgenInitEng, "txtAgenInitEng")
        Me.txtAgenInitEng.BackColor = System.Drawing.SystemColors.Window
        Me.TableLayoutPanel2.SetColumnSpan(Me.txtAgenInitEng, 2)
        Me.txtAgenInitEng.Name = "txtAgenInitEng"
        '
        'Label19
        '
        resources.ApplyResources(Me.Label19, "Label19")
        Me.Label19.ForeColor = System.Drawing.Color.Red
        Me.Label19.Name = "Label19"
        '
        'txtAgenTH
        '
        resources.ApplyResources(Me.txtAgenTH, "txtAgenTH")
        Me.txtAgenTH.BackColor = System.Drawing.SystemColors.Window
        Me.TableLayoutPanel2.SetColumnSpan(Me.txtAgenTH, 2)
        Me.txtAgenTH.Name = "txtAgenTH"
        '
        'lsvAgencies
        '
        resources.ApplyResources(Me.lsvAgencies, "lsvAgencies")
        Me.TableLayoutPanel2.SetColumnSpan(Me.lsvAgencies, 2)
        Me.lsvAgencies.GridLines = True
        Me.lsvAgencies.Name = "lsvAgencies"
        Me.TableLayoutPanel2.SetRowSpan(Me.lsvAgencies, 2)
        Me.lsvAgencies.Tag = "0"
        Me.lsvAgencies.UseCompatibleStateImageBehavior = False
        Me.lsvAgencies.View = System.Windows.Forms.View.List
        '
        'btnSelectAgencies
        '
        resources.ApplyResources(Me.btnSelectAgencies, "btnSelectAgencies")
        Me.btnSelectAgencies.BackgroundImage = My.Resources.Resources.View24
        Me.btnSelectAgencies.Name = "btnSelectAgencies"
        Me.btnSelectAgencies.UseVisualStyleBackColor = True
        '
        'btnsave
        '
        resources.ApplyResources(Me.btnsave, "btnsave")
        Me.btnsave.Name = "btnsave"
        Me.btnsave.UseVisualStyleBackColor = True
        '
        'btncancel
        '
        resources.ApplyResources(Me.btncancel, "btncancel")
        Me.btncancel.Name = "btncancel"
        Me.btncancel.UseVisualStyleBackColor = True
        '
        'FrmAgencies
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Name = "FrmAgencies"
        Me.pnlBackground.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblAgenTH As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lblAgenInitTH As System.Windows.Forms.Label
    Friend WithEvents txtAgenInitTH As System.Windows.Forms.TextBox
    Friend WithEvents lblAgenEng As System.Windows.Forms.Label
    Friend WithEvents lblAgenInitEng As System.Windows.Forms.Label
    Friend WithEvents txtAgenEng As System.Windows.Forms.TextBox
    Friend WithEvents txtAgenInitEng As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents txtAgenTH As System.Windows.Forms.TextBox
    Friend WithEvents lsvAgencies As System.Windows.Forms.ListView
    Friend WithEvents btnSelectAgencies As System.Windows.Forms.Button
    Friend WithEvents btnsave As System.Windows.Forms.Button
    Friend WithEvents btncancel As System.Windows.Forms.Button
End Class
