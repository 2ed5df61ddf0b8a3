<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmPOACQPOSITION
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmPOACQPOSITION))
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.txtACQPositionNameTh = New System.Windows.Forms.TextBox()
        Me.lblACQPositionNameTh = New System.Windows.Forms.Label()
        Me.txtACQPositionNameEng = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnACQPositionClose = New System.Windows.Forms.Button()
        Me.lblACQPositionNameEng = New System.Windows.Forms.Label()
        Me.btnACQPosition = New System.Windows.Forms.Button()
        Me.pnlBackground.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.TableLayoutPanel2)
        resources.ApplyResources(Me.pnlBackground, "pnlBackground")
        '
        'lblTitle
        '
        resources.ApplyResources(Me.lblTitle, "lblTitle")
        '
        'TableLayoutPanel2
        '
        resources.ApplyResources(Me.TableLayoutPanel2, "TableLayoutPanel2")
        Me.TableLayoutPanel2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TableLayoutPanel2.Controls.Add(Me.txtACQPositionNameTh, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.lblACQPositionNameTh, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.txtACQPositionNameEng, 1, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Label1, 3, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.btnACQPositionClose, 2, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.lblACQPositionNameEng, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.btnACQPosition, 1, 2)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        '
        'txtACQPositionNameTh
        '
        Me.txtACQPositionNameTh.BackColor = System.Drawing.SystemColors.Window
        Me.txtACQPositionNameTh.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TableLayoutPanel2.SetColumnSpan(Me.txtACQPositionNameTh, 2)
        resources.ApplyResources(Me.txtACQPositionNameTh, "txtACQPositionNameTh")
        Me.txtACQPositionNameTh.Name = "txtACQPositionNameTh"
        Me.txtACQPositionNameTh.ReadOnly = True
        '
        'lblACQPositionNameTh
        '
        resources.ApplyResources(Me.lblACQPositionNameTh, "lblACQPositionNameTh")
        Me.lblACQPositionNameTh.Name = "lblACQPositionNameTh"
        '
        'txtACQPositionNameEng
        '
        Me.txtACQPositionNameEng.BackColor = System.Drawing.SystemColors.Window
        Me.txtACQPositionNameEng.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TableLayoutPanel2.SetColumnSpan(Me.txtACQPositionNameEng, 2)
        resources.ApplyResources(Me.txtACQPositionNameEng, "txtACQPositionNameEng")
        Me.txtACQPositionNameEng.Name = "txtACQPositionNameEng"
        Me.txtACQPositionNameEng.ReadOnly = True
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.ForeColor = System.Drawing.Color.Red
        Me.Label1.Name = "Label1"
        '
        'btnACQPositionClose
        '
        resources.ApplyResources(Me.btnACQPositionClose, "btnACQPositionClose")
        Me.btnACQPositionClose.Name = "btnACQPositionClose"
        Me.btnACQPositionClose.UseVisualStyleBackColor = True
        '
        'lblACQPositionNameEng
        '
        resources.ApplyResources(Me.lblACQPositionNameEng, "lblACQPositionNameEng")
        Me.lblACQPositionNameEng.Name = "lblACQPositionNameEng"
        '
        'btnACQPosition
        '
        resources.ApplyResources(Me.btnACQPosition, "btnACQPosition")
        Me.btnACQPosition.Name = "btnACQPosition"
        Me.btnACQPosition.UseVisualStyleBackColor = True
        '
        'FrmPOACQPOSITION
        '
        Me.AllowResize = False
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.MaximizeBox = False
        Me.Name = "FrmPOACQPOSITION"
        Me.pnlBackground.ResumeLayout(False)
        Me.pnlBackground.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents txtACQPositionNameTh As System.Windows.Forms.TextBox
    Friend WithEvents lblACQPositionNameTh As System.Windows.Forms.Label
    Friend WithEvents txtACQPositionNameEng As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnACQPositionClose As System.Windows.Forms.Button
    Friend WithEvents btnACQPosition As System.Windows.Forms.Button
    Friend WithEvents lblACQPositionNameEng As System.Windows.Forms.Label
End Class
