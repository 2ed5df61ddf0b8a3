<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CheckinCell
    Inherits System.Windows.Forms.UserControl

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.txtChro = New System.Windows.Forms.TextBox()
        Me.txtStatus = New System.Windows.Forms.TextBox()
        Me.txtEnum = New System.Windows.Forms.TextBox()
        Me.ckbCheck = New System.Windows.Forms.CheckBox()
        Me.lnkNote = New System.Windows.Forms.LinkLabel()
        Me.SuspendLayout()
        '
        'txtChro
        '
        Me.txtChro.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtChro.BackColor = System.Drawing.SystemColors.Window
        Me.txtChro.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtChro.Location = New System.Drawing.Point(28, 4)
        Me.txtChro.Margin = New System.Windows.Forms.Padding(4)
        Me.txtChro.Multiline = True
        Me.txtChro.Name = "txtChro"
        Me.txtChro.ReadOnly = True
        Me.txtChro.Size = New System.Drawing.Size(152, 24)
        Me.txtChro.TabIndex = 0
        Me.txtChro.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtStatus
        '
        Me.txtStatus.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtStatus.BackColor = System.Drawing.SystemColors.Window
        Me.txtStatus.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtStatus.Location = New System.Drawing.Point(4, 28)
        Me.txtStatus.Margin = New System.Windows.Forms.Padding(4)
        Me.txtStatus.Multiline = True
        Me.txtStatus.Name = "txtStatus"
        Me.txtStatus.ReadOnly = True
        Me.txtStatus.Size = New System.Drawing.Size(176, 68)
        Me.txtStatus.TabIndex = 1
        Me.txtStatus.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtEnum
        '
        Me.txtEnum.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtEnum.BackColor = System.Drawing.SystemColors.Window
        Me.txtEnum.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtEnum.Location = New System.Drawing.Point(4, 96)
        Me.txtEnum.Margin = New System.Windows.Forms.Padding(4)
        Me.txtEnum.Multiline = True
        Me.txtEnum.Name = "txtEnum"
        Me.txtEnum.ReadOnly = True
        Me.txtEnum.Size = New System.Drawing.Size(176, 24)
        Me.txtEnum.TabIndex = 2
        '
        'ckbCheck
        '
        Me.ckbCheck.AutoSize = True
        Me.ckbCheck.BackColor = System.Drawing.SystemColors.Window
        Me.ckbCheck.Location = New System.Drawing.Point(8, 8)
        Me.ckbCheck.Name = "ckbCheck"
        Me.ckbCheck.Size = New System.Drawing.Size(15, 14)
        Me.ckbCheck.TabIndex = 4
        Me.ckbCheck.UseVisualStyleBackColor = False
        '
        'lnkNote
        '
        Me.lnkNote.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lnkNote.BackColor = System.Drawing.SystemColors.Window
        Me.lnkNote.LinkBehavior = System.Windows.Forms.LinkBehavior.NeverUnderline
        Me.lnkNote.Location = New System.Drawing.Point(4, 120)
        Me.lnkNote.Name = "lnkNote"
        Me.lnkNote.Size = New System.Drawing.Size(176, 24)
        Me.lnkNote.TabIndex = 5
        Me.lnkNote.TabStop = True
        Me.lnkNote.Text = "LinkLabel1"
        '
        'SrlUcCheckinCell
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 18.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Controls.Add(Me.lnkNote)
        Me.Controls.Add(Me.ckbCheck)
        Me.Controls.Add(Me.txtEnum)
        Me.Controls.Add(Me.txtStatus)
        Me.Controls.Add(Me.txtChro)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "SrlUcCheckinCell"
        Me.Size = New System.Drawing.Size(184, 147)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtChro As System.Windows.Forms.TextBox
    Friend WithEvents txtStatus As System.Windows.Forms.TextBox
    Friend WithEvents txtEnum As System.Windows.Forms.TextBox
    Friend WithEvents ckbCheck As System.Windows.Forms.CheckBox
    Friend WithEvents lnkNote As System.Windows.Forms.LinkLabel

End Class
