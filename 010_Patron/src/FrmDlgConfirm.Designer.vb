<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmDlgConfirm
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
        Me.message = New System.Windows.Forms.Label()
        Me.NotoAll = New System.Windows.Forms.Button()
        Me.No = New System.Windows.Forms.Button()
        Me.YestoAll = New System.Windows.Forms.Button()
        Me.Yes = New System.Windows.Forms.Button()
        Me.pnlBackground.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.message)
        Me.pnlBackground.Controls.Add(Me.NotoAll)
        Me.pnlBackground.Controls.Add(Me.No)
        Me.pnlBackground.Controls.Add(Me.YestoAll)
        Me.pnlBackground.Controls.Add(Me.Yes)
        Me.pnlBackground.Size = New System.Drawing.Size(374, 117)
        '
        'lblTitle
        '
        Me.lblTitle.Size = New System.Drawing.Size(129, 20)
        '
        'message
        '
        Me.message.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.message.Location = New System.Drawing.Point(9, 10)
        Me.message.Name = "message"
        Me.message.Size = New System.Drawing.Size(341, 43)
        Me.message.TabIndex = 5
        Me.message.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'NotoAll
        '
        Me.NotoAll.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NotoAll.Location = New System.Drawing.Point(275, 69)
        Me.NotoAll.Name = "NotoAll"
        Me.NotoAll.Size = New System.Drawing.Size(75, 26)
        Me.NotoAll.TabIndex = 9
        Me.NotoAll.Text = "No to All"
        Me.NotoAll.UseVisualStyleBackColor = True
        '
        'No
        '
        Me.No.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.No.Location = New System.Drawing.Point(194, 69)
        Me.No.Name = "No"
        Me.No.Size = New System.Drawing.Size(75, 26)
        Me.No.TabIndex = 8
        Me.No.Text = "No"
        Me.No.UseVisualStyleBackColor = True
        '
        'YestoAll
        '
        Me.YestoAll.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.YestoAll.Location = New System.Drawing.Point(113, 69)
        Me.YestoAll.Name = "YestoAll"
        Me.YestoAll.Size = New System.Drawing.Size(75, 26)
        Me.YestoAll.TabIndex = 7
        Me.YestoAll.Text = "Yes to All"
        Me.YestoAll.UseVisualStyleBackColor = True
        '
        'Yes
        '
        Me.Yes.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Yes.Location = New System.Drawing.Point(32, 69)
        Me.Yes.Name = "Yes"
        Me.Yes.Size = New System.Drawing.Size(75, 26)
        Me.Yes.TabIndex = 6
        Me.Yes.Text = "Yes"
        Me.Yes.UseVisualStyleBackColor = True
        '
        'FrmDlgConfirm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(378, 141)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.Name = "FrmDlgConfirm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.pnlBackground.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents message As System.Windows.Forms.Label
    Friend WithEvents NotoAll As System.Windows.Forms.Button
    Friend WithEvents No As System.Windows.Forms.Button
    Friend WithEvents YestoAll As System.Windows.Forms.Button
    Friend WithEvents Yes As System.Windows.Forms.Button
End Class
