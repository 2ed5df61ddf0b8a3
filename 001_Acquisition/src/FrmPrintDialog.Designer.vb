<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmPrintDialog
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmPrintDialog))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.rdbPrintComplete = New System.Windows.Forms.RadioButton()
        Me.rdbNotComplete = New System.Windows.Forms.RadioButton()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.pnlBackground.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.btnOK)
        Me.pnlBackground.Controls.Add(Me.btnCancel)
        Me.pnlBackground.Controls.Add(Me.TableLayoutPanel1)
        resources.ApplyResources(Me.pnlBackground, "pnlBackground")
        '
        'lblTitle
        '
        resources.ApplyResources(Me.lblTitle, "lblTitle")
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.rdbPrintComplete, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.rdbNotComplete, 0, 1)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'rdbPrintComplete
        '
        resources.ApplyResources(Me.rdbPrintComplete, "rdbPrintComplete")
        Me.rdbPrintComplete.Checked = True
        Me.rdbPrintComplete.Name = "rdbPrintComplete"
        Me.rdbPrintComplete.TabStop = True
        Me.rdbPrintComplete.UseVisualStyleBackColor = True
        '
        'rdbNotComplete
        '
        resources.ApplyResources(Me.rdbNotComplete, "rdbNotComplete")
        Me.rdbNotComplete.Name = "rdbNotComplete"
        Me.rdbNotComplete.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        resources.ApplyResources(Me.btnOK, "btnOK")
        Me.btnOK.Name = "btnOK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        resources.ApplyResources(Me.btnCancel, "btnCancel")
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'FrmPrintDialog
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        resources.ApplyResources(Me, "$this")
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmPrintDialog"
        Me.pnlBackground.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents rdbPrintComplete As System.Windows.Forms.RadioButton
    Friend WithEvents rdbNotComplete As System.Windows.Forms.RadioButton
End Class
