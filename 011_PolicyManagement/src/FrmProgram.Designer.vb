<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmProgram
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmProgram))
        Me.pnlProgram = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel8 = New System.Windows.Forms.TableLayoutPanel()
        Me.txtProgramInitEng = New System.Windows.Forms.TextBox()
        Me.lblProgramTh = New System.Windows.Forms.Label()
        Me.lblProgramEng = New System.Windows.Forms.Label()
        Me.lblProgramInitTh = New System.Windows.Forms.Label()
        Me.txtProgramTh = New System.Windows.Forms.TextBox()
        Me.txtProgramEng = New System.Windows.Forms.TextBox()
        Me.txtProgramInitTh = New System.Windows.Forms.TextBox()
        Me.lblProgramInitEng = New System.Windows.Forms.Label()
        Me.lblProgramFac = New System.Windows.Forms.Label()
        Me.btnProgramSave = New System.Windows.Forms.Button()
        Me.cboProgramStatus = New System.Windows.Forms.ComboBox()
        Me.btnProgramClose = New System.Windows.Forms.Button()
        Me.lblProgramStatus = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.cboProgramFac = New System.Windows.Forms.ComboBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.lblresult = New System.Windows.Forms.Label()
        Me.pnlBackground.SuspendLayout()
        Me.pnlProgram.SuspendLayout()
        Me.TableLayoutPanel8.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.pnlProgram)
        resources.ApplyResources(Me.pnlBackground, "pnlBackground")
        '
        'lblTitle
        '
        resources.ApplyResources(Me.lblTitle, "lblTitle")
        '
        'pnlProgram
        '
        Me.pnlProgram.Controls.Add(Me.TableLayoutPanel8)
        resources.ApplyResources(Me.pnlProgram, "pnlProgram")
        Me.pnlProgram.Name = "pnlProgram"
        '
        'TableLayoutPanel8
        '
        Me.TableLayoutPanel8.BackColor = System.Drawing.Color.WhiteSmoke
        resources.ApplyResources(Me.TableLayoutPanel8, "TableLayoutPanel8")
        Me.TableLayoutPanel8.Controls.Add(Me.txtProgramInitEng, 1, 3)
        Me.TableLayoutPanel8.Controls.Add(Me.lblProgramTh, 0, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.lblProgramEng, 0, 1)
        Me.TableLayoutPanel8.Controls.Add(Me.lblProgramInitTh, 0, 2)
        Me.TableLayoutPanel8.Controls.Add(Me.txtProgramTh, 1, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.txtProgramEng, 1, 1)
        Me.TableLayoutPanel8.Controls.Add(Me.txtProgramInitTh, 1, 2)
        Me.TableLayoutPanel8.Controls.Add(Me.lblProgramInitEng, 0, 3)
        Me.TableLayoutPanel8.Controls.Add(Me.lblProgramFac, 0, 4)
        Me.TableLayoutPanel8.Controls.Add(Me.btnProgramSave, 1, 6)
        Me.TableLayoutPanel8.Controls.Add(Me.cboProgramStatus, 1, 5)
        Me.TableLayoutPanel8.Controls.Add(Me.btnProgramClose, 2, 6)
        Me.TableLayoutPanel8.Controls.Add(Me.lblProgramStatus, 0, 5)
        Me.TableLayoutPanel8.Controls.Add(Me.Label19, 4, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.Label20, 3, 5)
        Me.TableLayoutPanel8.Controls.Add(Me.cboProgramFac, 1, 4)
        Me.TableLayoutPanel8.Controls.Add(Me.Label21, 4, 4)
        Me.TableLayoutPanel8.Controls.Add(Me.lblresult, 0, 7)
        Me.TableLayoutPanel8.Name = "TableLayoutPanel8"
        '
        'txtProgramInitEng
        '
        Me.txtProgramInitEng.BackColor = System.Drawing.SystemColors.Window
        Me.TableLayoutPanel8.SetColumnSpan(Me.txtProgramInitEng, 3)
        resources.ApplyResources(Me.txtProgramInitEng, "txtProgramInitEng")
        Me.txtProgramInitEng.Name = "txtProgramInitEng"
        Me.txtProgramInitEng.ReadOnly = True
        '
        'lblProgramTh
        '
        resources.ApplyResources(Me.lblProgramTh, "lblProgramTh")
        Me.lblProgramTh.Name = "lblProgramTh"
        '
        'lblProgramEng
        '
        resources.ApplyResources(Me.lblProgramEng, "lblProgramEng")
        Me.lblProgramEng.Name = "lblProgramEng"
        '
        'lblProgramInitTh
        '
        resources.ApplyResources(Me.lblProgramInitTh, "lblProgramInitTh")
        Me.lblProgramInitTh.Name = "lblProgramInitTh"
        '
        'txtProgramTh
        '
        Me.txtProgramTh.BackColor = System.Drawing.SystemColors.Window
        Me.TableLayoutPanel8.SetColumnSpan(Me.txtProgramTh, 3)
        resources.ApplyResources(Me.txtProgramTh, "txtProgramTh")
        Me.txtProgramTh.Name = "txtProgramTh"
        Me.txtProgramTh.ReadOnly = True
        '
        'txtProgramEng
        '
        Me.txtProgramEng.BackColor = System.Drawing.SystemColors.Window
        Me.TableLayoutPanel8.SetColumnSpan(Me.txtProgramEng, 3)
        resources.ApplyResources(Me.txtProgramEng, "txtProgramEng")
        Me.txtProgramEng.Name = "txtProgramEng"
        Me.txtProgramEng.ReadOnly = True
        '
        'txtProgramInitTh
        '
        Me.txtProgramInitTh.BackColor = System.Drawing.SystemColors.Window
        Me.TableLayoutPanel8.SetColumnSpan(Me.txtProgramInitTh, 3)
        resources.ApplyResources(Me.txtProgramInitTh, "txtProgramInitTh")
        Me.txtProgramInitTh.Name = "txtProgramInitTh"
        Me.txtProgramInitTh.ReadOnly = True
        '
        'lblProgramInitEng
        '
        resources.ApplyResources(Me.lblProgramInitEng, "lblProgramInitEng")
        Me.lblProgramInitEng.Name = "lblProgramInitEng"
        '
        'lblProgramFac
        '
        resources.ApplyResources(Me.lblProgramFac, "lblProgramFac")
        Me.lblProgramFac.Name = "lblProgramFac"
        '
        'btnProgramSave
        '
        resources.ApplyResources(Me.btnProgramSave, "btnProgramSave")
        Me.btnProgramSave.Name = "btnProgramSave"
        Me.btnProgramSave.UseVisualStyleBackColor = True
        '
        'cboProgramStatus
        '
        Me.TableLayoutPanel8.SetColumnSpan(Me.cboProgramStatus, 2)
        Me.cboProgramStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboProgramStatus.FormattingEnabled = True
        resources.ApplyResources(Me.cboProgramStatus, "cboProgramStatus")
        Me.cboProgramStatus.Name = "cboProgramStatus"
        '
        'btnProgramClose
        '
        resources.ApplyResources(Me.btnProgramClose, "btnProgramClose")
        Me.btnProgramClose.Name = "btnProgramClose"
        Me.btnProgramClose.UseVisualStyleBackColor = True
        '
        'lblProgramStatus
        '
        resources.ApplyResources(Me.lblProgramStatus, "lblProgramStatus")
        Me.lblProgramStatus.Name = "lblProgramStatus"
        '
        'Label19
        '
        resources.ApplyResources(Me.Label19, "Label19")
        Me.Label19.ForeColor = System.Drawing.Color.Red
        Me.Label19.Name = "Label19"
        '
        'Label20
        '
        resources.ApplyResources(Me.Label20, "Label20")
        Me.Label20.ForeColor = System.Drawing.Color.Red
        Me.Label20.Name = "Label20"
        '
        'cboProgramFac
        '
        Me.TableLayoutPanel8.SetColumnSpan(Me.cboProgramFac, 3)
        Me.cboProgramFac.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboProgramFac.FormattingEnabled = True
        resources.ApplyResources(Me.cboProgramFac, "cboProgramFac")
        Me.cboProgramFac.Name = "cboProgramFac"
        '
        'Label21
        '
        resources.ApplyResources(Me.Label21, "Label21")
        Me.Label21.ForeColor = System.Drawing.Color.Red
        Me.Label21.Name = "Label21"
        '
        'lblresult
        '
        resources.ApplyResources(Me.lblresult, "lblresult")
        Me.TableLayoutPanel8.SetColumnSpan(Me.lblresult, 5)
        Me.lblresult.ForeColor = System.Drawing.Color.Blue
        Me.lblresult.Name = "lblresult"
        '
        'FrmProgram
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Name = "FrmProgram"
        Me.pnlBackground.ResumeLayout(False)
        Me.pnlProgram.ResumeLayout(False)
        Me.TableLayoutPanel8.ResumeLayout(False)
        Me.TableLayoutPanel8.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlProgram As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel8 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents txtProgramInitEng As System.Windows.Forms.TextBox
    Friend WithEvents lblProgramTh As System.Windows.Forms.Label
    Friend WithEvents lblProgramEng As System.Windows.Forms.Label
    Friend WithEvents lblProgramInitTh As System.Windows.Forms.Label
    Friend WithEvents txtProgramTh As System.Windows.Forms.TextBox
    Friend WithEvents txtProgramEng As System.Windows.Forms.TextBox
    Friend WithEvents txtProgramInitTh As System.Windows.Forms.TextBox
    Friend WithEvents lblProgramInitEng As System.Windows.Forms.Label
    Friend WithEvents lblProgramFac As System.Windows.Forms.Label
    Friend WithEvents btnProgramSave As System.Windows.Forms.Button
    Friend WithEvents cboProgramStatus As System.Windows.Forms.ComboBox
    Friend WithEvents btnProgramClose As System.Windows.Forms.Button
    Friend WithEvents cboProgramFac As System.Windows.Forms.ComboBox
    Friend WithEvents lblProgramStatus As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents lblresult As System.Windows.Forms.Label

End Class
