<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public NotInheritable Class FrmShortcut
    Inherits System.Windows.Forms.Form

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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmShortcut))
        Me.lblDown = New System.Windows.Forms.Label()
        Me.lblUp = New System.Windows.Forms.Label()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tmiUnpin = New System.Windows.Forms.ToolStripMenuItem()
        Me.lblSetting = New System.Windows.Forms.Label()
        Me.lblPin = New System.Windows.Forms.Label()
        Me.ptbHeader = New System.Windows.Forms.PictureBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.ptbHeader, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblDown
        '
        Me.lblDown.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDown.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(132, Byte), Integer), CType(CType(170, Byte), Integer))
        Me.lblDown.Font = New System.Drawing.Font("Marlett", 14.0!)
        Me.lblDown.ForeColor = System.Drawing.Color.White
        Me.lblDown.Location = New System.Drawing.Point(60, 0)
        Me.lblDown.Name = "lblDown"
        Me.lblDown.Size = New System.Drawing.Size(20, 20)
        Me.lblDown.TabIndex = 3
        Me.lblDown.Text = "6"
        Me.lblDown.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblUp
        '
        Me.lblUp.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblUp.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(132, Byte), Integer), CType(CType(170, Byte), Integer))
        Me.lblUp.Font = New System.Drawing.Font("Marlett", 14.0!)
        Me.lblUp.ForeColor = System.Drawing.Color.White
        Me.lblUp.Location = New System.Drawing.Point(80, 0)
        Me.lblUp.Name = "lblUp"
        Me.lblUp.Size = New System.Drawing.Size(20, 20)
        Me.lblUp.TabIndex = 2
        Me.lblUp.Text = "5"
        Me.lblUp.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tmiUnpin})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(127, 26)
        '
        'tmiUnpin
        '
        Me.tmiUnpin.Image = My.Resources.Resources.PinHide16
        Me.tmiUnpin.Name = "tmiUnpin"
        Me.tmiUnpin.Size = New System.Drawing.Size(126, 22)
        Me.tmiUnpin.Text = "Remove ''"
        '
        'lblSetting
        '
        Me.lblSetting.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(132, Byte), Integer), CType(CType(170, Byte), Integer))
        Me.lblSetting.ForeColor = System.Drawing.Color.White
        Me.lblSetting.Image = CType(resources.GetObject("lblSetting.Image"), System.Drawing.Image)
        Me.lblSetting.Location = New System.Drawing.Point(0, 0)
        Me.lblSetting.Name = "lblSetting"
        Me.lblSetting.Size = New System.Drawing.Size(20, 20)
        Me.lblSetting.TabIndex = 29
        Me.lblSetting.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPin
        '
        Me.lblPin.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblPin.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(132, Byte), Integer), CType(CType(170, Byte), Integer))
        Me.lblPin.ForeColor = System.Drawing.Color.White
        Me.lblPin.Image = My.Resources.Resources.PinHide_White16
        Me.lblPin.Location = New System.Drawing.Point(100, 0)
        Me.lblPin.Name = "lblPin"
        Me.lblPin.Size = New System.Drawing.Size(20, 20)
        Me.lblPin.TabIndex = 1
        Me.lblPin.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ptbHeader
        '
        Me.ptbHeader.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(132, Byte), Integer), CType(CType(170, Byte), Integer))
        Me.ptbHeader.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ptbHeader.Location = New System.Drawing.Point(0, 0)
        Me.ptbHeader.Name = "ptbHeader"
        Me.ptbHeader.Size = New System.Drawing.Size(118, 21)
        Me.ptbHeader.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.ptbHeader.TabIndex = 0
        Me.ptbHeader.TabStop = False
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.lblSetting)
        Me.Panel1.Controls.Add(Me.lblPin)
        Me.Panel1.Controls.Add(Me.lblUp)
        Me.Panel1.Controls.Add(Me.lblDown)
        Me.Panel1.Controls.Add(Me.ptbHeader)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(1, 1)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(118, 21)
        Me.Panel1.TabIndex = 30
        '
        'FrmShortcut
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(120, 493)
        Me.Controls.Add(Me.Panel1)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MinimumSize = New System.Drawing.Size(1, 1)
        Me.Name = "FrmShortcut"
        Me.Padding = New System.Windows.Forms.Padding(1)
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.ContextMenuStrip1.ResumeLayout(False)
        CType(Me.ptbHeader, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblPin As Label
    Friend WithEvents lblUp As Label
    Friend WithEvents lblDown As Label
    Friend WithEvents ptbHeader As PictureBox
    Friend WithEvents ContextMenuStrip1 As ContextMenuStrip
    Friend WithEvents tmiUnpin As ToolStripMenuItem
    Private WithEvents lblSetting As Label
    Friend WithEvents Panel1 As Panel
End Class
