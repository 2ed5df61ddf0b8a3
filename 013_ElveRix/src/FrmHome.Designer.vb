<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmHome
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.pnlTask = New System.Windows.Forms.Panel()
        Me.lblTask = New System.Windows.Forms.Label()
        Me.tabHome = New System.Windows.Forms.TabControl()
        Me.tpNote = New System.Windows.Forms.TabPage()
        Me.uscNote = New ElveRix.UscNote()
        Me.tpNews = New System.Windows.Forms.TabPage()
        Me.uscNews = New ElveRix.uscNews()
        Me.tpHelpdesk = New System.Windows.Forms.TabPage()
        Me.uscHelpdesk = New ElveRix.uscHelpdesk()
        Me.pnlBackground.SuspendLayout()
        Me.pnlTask.SuspendLayout()
        Me.tabHome.SuspendLayout()
        Me.tpNote.SuspendLayout()
        Me.tpNews.SuspendLayout()
        Me.tpHelpdesk.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.tabHome)
        Me.pnlBackground.Controls.Add(Me.pnlTask)
        Me.pnlBackground.Size = New System.Drawing.Size(896, 574)
        '
        'lblTitle
        '
        Me.lblTitle.Text = "หน้าหลัก"
        '
        'pnlTask
        '
        Me.pnlTask.AutoScroll = True
        Me.pnlTask.BackColor = System.Drawing.Color.White
        Me.pnlTask.Controls.Add(Me.lblTask)
        Me.pnlTask.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnlTask.Location = New System.Drawing.Point(2, 2)
        Me.pnlTask.Name = "pnlTask"
        Me.pnlTask.Padding = New System.Windows.Forms.Padding(4)
        Me.pnlTask.Size = New System.Drawing.Size(280, 570)
        Me.pnlTask.TabIndex = 0
        '
        'lblTask
        '
        Me.lblTask.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblTask.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lblTask.Location = New System.Drawing.Point(4, 4)
        Me.lblTask.Name = "lblTask"
        Me.lblTask.Size = New System.Drawing.Size(272, 28)
        Me.lblTask.TabIndex = 0
        Me.lblTask.Text = "งานค้างในระบบ"
        Me.lblTask.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tabHome
        '
        Me.tabHome.Controls.Add(Me.tpNote)
        Me.tabHome.Controls.Add(Me.tpNews)
        Me.tabHome.Controls.Add(Me.tpHelpdesk)
        Me.tabHome.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabHome.Location = New System.Drawing.Point(282, 2)
        Me.tabHome.Name = "tabHome"
        Me.tabHome.SelectedIndex = 0
        Me.tabHome.Size = New System.Drawing.Size(612, 570)
        Me.tabHome.TabIndex = 1
        '
        'tpNote
        '
        Me.tpNote.Controls.Add(Me.uscNote)
        Me.tpNote.Location = New System.Drawing.Point(4, 25)
        Me.tpNote.Name = "tpNote"
        Me.tpNote.Size = New System.Drawing.Size(604, 541)
        Me.tpNote.TabIndex = 0
        Me.tpNote.Text = "บันทึกข้อความ"
        '
        'uscNote
        '
        Me.uscNote.Dock = System.Windows.Forms.DockStyle.Fill
        Me.uscNote.Location = New System.Drawing.Point(0, 0)
        Me.uscNote.Name = "uscNote"
        Me.uscNote.Size = New System.Drawing.Size(604, 541)
        Me.uscNote.TabIndex = 0
        '
        'tpNews
        '
        Me.tpNews.Controls.Add(Me.uscNews)
        Me.tpNews.Location = New System.Drawing.Point(4, 25)
        Me.tpNews.Name = "tpNews"
        Me.tpNews.Size = New System.Drawing.Size(604, 541)
        Me.tpNews.TabIndex = 1
        Me.tpNews.Text = "ข่าวสาร"
        '
        'uscNews
        '
        Me.uscNews.Dock = System.Windows.Forms.DockStyle.Fill
        Me.uscNews.Location = New System.Drawing.Point(0, 0)
        Me.uscNews.Name = "uscNews"
        Me.uscNews.Size = New System.Drawing.Size(604, 541)
        Me.uscNews.TabIndex = 0
        '
        'tpHelpdesk
        '
        Me.tpHelpdesk.Controls.Add(Me.uscHelpdesk)
        Me.tpHelpdesk.Location = New System.Drawing.Point(4, 25)
        Me.tpHelpdesk.Name = "tpHelpdesk"
        Me.tpHelpdesk.Size = New System.Drawing.Size(604, 541)
        Me.tpHelpdesk.TabIndex = 2
        Me.tpHelpdesk.Text = "Helpdesk"
        '
        'uscHelpdesk
        '
        Me.uscHelpdesk.Dock = System.Windows.Forms.DockStyle.Fill
        Me.uscHelpdesk.Location = New System.Drawing.Point(0, 0)
        Me.uscHelpdesk.Name = "uscHelpdesk"
        Me.uscHelpdesk.Size = New System.Drawing.Size(604, 541)
        Me.uscHelpdesk.TabIndex = 0
        '
        'FrmHome
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(900, 600)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.Name = "FrmHome"
        Me.ShowPin = False
        Me.ShowVersion = False
        Me.Text = "หน้าหลัก"
        Me.pnlBackground.ResumeLayout(False)
        Me.pnlTask.ResumeLayout(False)
        Me.tabHome.ResumeLayout(False)
        Me.tpNote.ResumeLayout(False)
        Me.tpNews.ResumeLayout(False)
        Me.tpHelpdesk.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlTask As System.Windows.Forms.Panel
    Friend WithEvents lblTask As System.Windows.Forms.Label
    Friend WithEvents tabHome As System.Windows.Forms.TabControl
    Friend WithEvents tpNote As System.Windows.Forms.TabPage
    Friend WithEvents uscNote As ElveRix.UscNote
    Friend WithEvents tpNews As System.Windows.Forms.TabPage
    Friend WithEvents uscNews As ElveRix.uscNews
    Friend WithEvents tpHelpdesk As System.Windows.Forms.TabPage
    Friend WithEvents uscHelpdesk As ElveRix.uscHelpdesk
End Class
