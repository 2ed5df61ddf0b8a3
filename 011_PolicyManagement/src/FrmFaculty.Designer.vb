<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmFaculty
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmFaculty))
        Me.pnlFaculty = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel7 = New System.Windows.Forms.TableLayoutPanel()
        Me.txtFacultyInitEng = New System.Windows.Forms.TextBox()
        Me.lblFacultyTH = New System.Windows.Forms.Label()
        Me.lblFacultyEng = New System.Windows.Forms.Label()
        Me.lblFacultyInitTH = New System.Windows.Forms.Label()
        Me.txtFacultyTH = New System.Windows.Forms.TextBox()
        Me.txtFacultyEng = New System.Windows.Forms.TextBox()
        Me.btnFacultySave = New System.Windows.Forms.Button()
        Me.btnFacultyClose = New System.Windows.Forms.Button()
        Me.cboFacultyStatus = New System.Windows.Forms.ComboBox()
        Me.txtFacultyInitTH = New System.Windows.Forms.TextBox()
        Me.lblFacultyInitEng = New System.Windows.Forms.Label()
        Me.lblFacultystatus = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.pnlBackground.SuspendLayout()
        Me.pnlFaculty.SuspendLayout()
        Me.TableLayoutPanel7.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.pnlFaculty)
        resources.ApplyResources(Me.pnlBackground, "pnlBackground")
        '
        'lblTitle
        '
        resources.ApplyResources(Me.lblTitle, "lblTitle")
        '
        'pnlFaculty
        '
        Me.pnlFaculty.Controls.Add(Me.TableLayoutPanel7)
        resources.ApplyResources(Me.pnlFaculty, "pnlFaculty")
        Me.pnlFaculty.Name = "pnlFaculty"
        '
        'TableLayoutPanel7
        '
        Me.TableLayoutPanel7.BackColor = System.Drawing.Color.WhiteSmoke
        resources.ApplyResources(Me.TableLayoutPanel7, "TableLayoutPanel7")
        Me.TableLayoutPanel7.Controls.Add(Me.txtFacultyInitEng, 1, 3)
        Me.TableLayoutPanel7.Controls.Add(Me.lblFacultyTH, 0, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.lblFacultyEng, 0, 1)
        Me.TableLayoutPanel7.Controls.Add(Me.lblFacultyInitTH, 0, 2)
        Me.TableLayoutPanel7.Controls.Add(Me.txtFacultyTH, 1, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.txtFacultyEng, 1, 1)
        Me.TableLayoutPanel7.Controls.Add(Me.btnFacultySave, 1, 5)
        Me.TableLayoutPanel7.Controls.Add(Me.btnFacultyClose, 2, 5)
        Me.TableLayoutPanel7.Controls.Add(Me.cboFacultyStatus, 1, 4)
        Me.TableLayoutPanel7.Controls.Add(Me.txtFacultyInitTH, 1, 2)
        Me.TableLayoutPanel7.Controls.Add(Me.lblFacultyInitEng, 0, 3)
        Me.TableLayoutPanel7.Controls.Add(Me.lblFacultystatus, 0, 4)
        Me.TableLayoutPanel7.Controls.Add(Me.Label18, 4, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.Label17, 3, 4)
        Me.TableLayoutPanel7.Name = "TableLayoutPanel7"
        '
        'txtFacultyInitEng
        '
        Me.txtFacultyInitEng.BackColor = System.Drawing.SystemColors.Window
        Me.TableLayoutPanel7.SetColumnSpan(Me.txtFacultyInitEng, 3)
        resources.ApplyResources(Me.txtFacultyInitEng, "txtFacultyInitEng")
        Me.txtFacultyInitEng.Name = "txtFacultyInitEng"
        Me.txtFacultyInitEng.ReadOnly = True
        '
        'lblFacultyTH
        '
        resources.ApplyResources(Me.lblFacultyTH, "lblFacultyTH")
        Me.lblFacultyTH.Name = "lblFacultyTH"
        '
        'lblFacultyEng
        '
        resources.ApplyResources(Me.lblFacultyEng, "lblFacultyEng")
        Me.lblFacultyEng.Name = "lblFacultyEng"
        '
        'lblFacultyInitTH
        '
        resources.ApplyResources(Me.lblFacultyInitTH, "lblFacultyInitTH")
        Me.lblFacultyInitTH.Name = "lblFacultyInitTH"
        '
        'txtFacultyTH
        '
        Me.txtFacultyTH.BackColor = System.Drawing.SystemColors.Window
        Me.TableLayoutPanel7.SetColumnSpan(Me.txtFacultyTH, 3)
        resources.ApplyResources(Me.txtFacultyTH, "txtFacultyTH")
        Me.txtFacultyTH.Name = "txtFacultyTH"
        Me.txtFacultyTH.ReadOnly = True
        '
        'txtFacultyEng
        '
        Me.txtFacultyEng.BackColor = System.Drawing.SystemColors.Window
        Me.TableLayoutPanel7.SetColumnSpan(Me.txtFacultyEng, 3)
        resources.ApplyResources(Me.txtFacultyEng, "txtFacultyEng")
        Me.txtFacultyEng.Name = "txtFacultyEng"
        Me.txtFacultyEng.ReadOnly = True
        '
        'btnFacultySave
        '
        resources.ApplyResources(Me.btnFacultySave, "btnFacultySave")
        Me.btnFacultySave.Name = "btnFacultySave"
        Me.btnFacultySave.UseVisualStyleBackColor = True
        '
        'btnFacultyClose
        '
        resources.ApplyResources(Me.btnFacultyClose, "btnFacultyClose")
        Me.btnFacultyClose.Name = "btnFacultyClose"
        Me.btnFacultyClose.UseVisualStyleBackColor = True
        '
        'cboFacultyStatus
        '
        Me.TableLayoutPanel7.SetColumnSpan(Me.cboFacultyStatus, 2)
        Me.cboFacultyStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFacultyStatus.FormattingEnabled = True
        resources.ApplyResources(Me.cboFacultyStatus, "cboFacultyStatus")
        Me.cboFacultyStatus.Name = "cboFacultyStatus"
        '
        'txtFacultyInitTH
        '
        Me.txtFacultyInitTH.BackColor = System.Drawing.SystemColors.Window
        Me.TableLayoutPanel7.SetColumnSpan(Me.txtFacultyInitTH, 3)
        resources.ApplyResources(Me.txtFacultyInitTH, "txtFacultyInitTH")
        Me.txtFacultyInitTH.Name = "txtFacultyInitTH"
        Me.txtFacultyInitTH.ReadOnly = True
        '
        'lblFacultyInitEng
        '
        resources.ApplyResources(Me.lblFacultyInitEng, "lblFacultyInitEng")
        Me.lblFacultyInitEng.Name = "lblFacultyInitEng"
        '
        'lblFacultystatus
        '
        resources.ApplyResources(Me.lblFacultystatus, "lblFacultystatus")
        Me.lblFacultystatus.Name = "lblFacultystatus"
        '
        'Label18
        '
        resources.ApplyResources(Me.Label18, "Label18")
        Me.Label18.ForeColor = System.Drawing.Color.Red
        Me.Label18.Name = "Label18"
        '
        'Label17
        '
        resources.ApplyResources(Me.Label17, "Label17")
        Me.Label17.ForeColor = System.Drawing.Color.Red
        Me.Label17.Name = "Label17"
        '
        'FrmFaculty
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Name = "FrmFaculty"
        Me.pnlBackground.ResumeLayout(False)
        Me.pnlFaculty.ResumeLayout(False)
        Me.TableLayoutPanel7.ResumeLayout(False)
        Me.TableLayoutPanel7.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlFaculty As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel7 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents txtFacultyInitEng As System.Windows.Forms.TextBox
    Friend WithEvents lblFacultyTH As System.Windows.Forms.Label
    Friend WithEvents lblFacultyEng As System.Windows.Forms.Label
    Friend WithEvents lblFacultyInitTH As System.Windows.Forms.Label
    Friend WithEvents txtFacultyTH As System.Windows.Forms.TextBox
    Friend WithEvents txtFacultyEng As System.Windows.Forms.TextBox
    Friend WithEvents btnFacultySave As System.Windows.Forms.Button
    Friend WithEvents btnFacultyClose As System.Windows.Forms.Button
    Friend WithEvents cboFacultyStatus As System.Windows.Forms.ComboBox
    Friend WithEvents txtFacultyInitTH As System.Windows.Forms.TextBox
    Friend WithEvents lblFacultyInitEng As System.Windows.Forms.Label
    Friend WithEvents lblFacultystatus As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
End Class
