<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UscMainTaskbar
    Inherits System.Windows.Forms.UserControl

    'UserControl 覆寫 Dispose 以清除元件清單。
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

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer

    '注意: 以下為 Windows Form 設計工具所需的程序
    '可以使用 Windows Form 設計工具進行修改。
    '請不要使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UscMainTaskbar))
        Me.btnOver = New System.Windows.Forms.Button()
        Me.pnlTask = New System.Windows.Forms.Panel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.cmsTaskOverFlow = New System.Windows.Forms.ContextMenuStrip(Me.components)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnOver
        '
        Me.btnOver.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnOver.FlatAppearance.BorderSize = 0
        Me.btnOver.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOver.Font = New System.Drawing.Font("Marlett", 14.0!)
        Me.btnOver.ForeColor = System.Drawing.Color.White
        Me.btnOver.Location = New System.Drawing.Point(628, 0)
        Me.btnOver.Name = "btnOver"
        Me.btnOver.Size = New System.Drawing.Size(21, 45)
        Me.btnOver.TabIndex = 0
        Me.btnOver.Text = "5"
        Me.btnOver.UseVisualStyleBackColor = False
        '
        'pnlTask
        '
        Me.pnlTask.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlTask.Location = New System.Drawing.Point(0, 0)
        Me.pnlTask.Name = "pnlTask"
        Me.pnlTask.Size = New System.Drawing.Size(628, 45)
        Me.pnlTask.TabIndex = 1
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(123, Byte), Integer), CType(CType(123, Byte), Integer), CType(CType(123, Byte), Integer))
        Me.PictureBox1.BackgroundImage = CType(resources.GetObject("PictureBox1.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.PictureBox1.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(649, 45)
        Me.PictureBox1.TabIndex = 18
        Me.PictureBox1.TabStop = False
        '
        'cmsTaskOverFlow
        '
        Me.cmsTaskOverFlow.AllowMerge = False
        Me.cmsTaskOverFlow.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.cmsTaskOverFlow.Name = "cmsTaskOverFlow"
        Me.cmsTaskOverFlow.ShowImageMargin = False
        Me.cmsTaskOverFlow.Size = New System.Drawing.Size(36, 4)
        '
        'UscMainTaskbar
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.Controls.Add(Me.pnlTask)
        Me.Controls.Add(Me.btnOver)
        Me.Controls.Add(Me.PictureBox1)
        Me.Name = "UscMainTaskbar"
        Me.Size = New System.Drawing.Size(649, 45)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents btnOver As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Private WithEvents pnlTask As System.Windows.Forms.Panel
    Friend WithEvents cmsTaskOverFlow As System.Windows.Forms.ContextMenuStrip

End Class
