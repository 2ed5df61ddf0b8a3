<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmServer
    Inherits BelsaVik._inheritForm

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
		Me.components = New System.ComponentModel.Container()
		Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
		Me.bgwServer = New System.ComponentModel.BackgroundWorker()
		Me.wbsMonitor = New System.Windows.Forms.WebBrowser()
		Me.pnlBackground.SuspendLayout
		Me.SuspendLayout
		'
		'pnlBackground
		'
		Me.pnlBackground.Controls.Add(Me.wbsMonitor)
		Me.pnlBackground.Size = New System.Drawing.Size(726, 426)
		'
		'Timer1
		'
		Me.Timer1.Interval = 300000
		'
		'bgwServer
		'
		Me.bgwServer.WorkerReportsProgress = true
		Me.bgwServer.WorkerSupportsCancellation = true
		'
		'wbsMonitor
		'
		Me.wbsMonitor.AllowWebBrowserDrop = false
		Me.wbsMonitor.Dock = System.Windows.Forms.DockStyle.Fill
		Me.wbsMonitor.IsWebBrowserContextMenuEnabled = false
		Me.wbsMonitor.Location = New System.Drawing.Point(0, 0)
		Me.wbsMonitor.MinimumSize = New System.Drawing.Size(20, 20)
		Me.wbsMonitor.Name = "wbsMonitor"
		Me.wbsMonitor.Size = New System.Drawing.Size(726, 426)
		Me.wbsMonitor.TabIndex = 1
		Me.wbsMonitor.WebBrowserShortcutsEnabled = false
		'
		'FrmAdmServer
		'
		Me.AccessibleDescription = ""
		Me.AccessibleName = "0"
		Me.ClientSize = New System.Drawing.Size(740, 460)
		Me.Name = "FrmAdmServer"
		Me.Text = "สถานะเครื่องแม่ข่าย"
		Me.pnlBackground.ResumeLayout(false)
		Me.ResumeLayout(false)

End Sub

    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents bgwServer As System.ComponentModel.BackgroundWorker
    Friend WithEvents wbsMonitor As System.Windows.Forms.WebBrowser
End Class
