<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmEditSIP2Msg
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmEditSIP2Msg))
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.lblOldMsg = New System.Windows.Forms.Label()
        Me.tbxNewMsg = New System.Windows.Forms.TextBox()
        Me.lblNewMsg = New System.Windows.Forms.Label()
        Me.tbxOldMsg = New System.Windows.Forms.TextBox()
        Me.pnlBackground.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.tbxOldMsg)
        Me.pnlBackground.Controls.Add(Me.lblNewMsg)
        Me.pnlBackground.Controls.Add(Me.tbxNewMsg)
        Me.pnlBackground.Controls.Add(Me.lblOldMsg)
        Me.pnlBackground.Controls.Add(Me.btnCancel)
        Me.pnlBackground.Controls.Add(Me.btnOK)
        resources.ApplyResources(Me.pnlBackground, "pnlBackground")
        '
        'lblTitle
        '
        resources.ApplyResources(Me.lblTitle, "lblTitle")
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
        'lblOldMsg
        '
        resources.ApplyResources(Me.lblOldMsg, "lblOldMsg")
        Me.lblOldMsg.Name = "lblOldMsg"
        '
        'tbxNewMsg
        '
        resources.ApplyResources(Me.tbxNewMsg, "tbxNewMsg")
        Me.tbxNewMsg.Name = "tbxNewMsg"
        '
        'lblNewMsg
        '
        resources.ApplyResources(Me.lblNewMsg, "lblNewMsg")
        Me.lblNewMsg.Name = "lblNewMsg"
        '
        'tbxOldMsg
        '
        resources.ApplyResources(Me.tbxOldMsg, "tbxOldMsg")
        Me.tbxOldMsg.Name = "tbxOldMsg"
        Me.tbxOldMsg.ReadOnly = True
        '
        'FrmEditSIP2Msg
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        resources.ApplyResources(Me, "$this")
        Me.Name = "FrmEditSIP2Msg"
        Me.pnlBackground.ResumeLayout(False)
        Me.pnlBackground.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents tbxNewMsg As System.Windows.Forms.TextBox
    Friend WithEvents lblOldMsg As System.Windows.Forms.Label
    Friend WithEvents tbxOldMsg As System.Windows.Forms.TextBox
    Friend WithEvents lblNewMsg As System.Windows.Forms.Label
End Class
