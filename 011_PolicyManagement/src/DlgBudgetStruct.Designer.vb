Imports BelsaVik
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DlgBudgetStruct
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DlgBudgetStruct))
        Me.imgIcon = New System.Windows.Forms.ImageList(Me.components)
        Me.pnlNote = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.trvNote = New System.Windows.Forms.TreeView()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.grbBudget = New System.Windows.Forms.GroupBox()
        Me.trvBudget = New System.Windows.Forms.TreeView()
        Me.pnlBackground.SuspendLayout()
        Me.pnlNote.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.grbBudget.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.grbBudget)
        Me.pnlBackground.Controls.Add(Me.pnlNote)
        resources.ApplyResources(Me.pnlBackground, "pnlBackground")
        '
        'lblTitle
        '
        resources.ApplyResources(Me.lblTitle, "lblTitle")
        '
        'imgIcon
        '
        Me.imgIcon.ImageStream = CType(resources.GetObject("imgIcon.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgIcon.TransparentColor = System.Drawing.Color.Transparent
        Me.imgIcon.Images.SetKeyName(0, "circle-green.ico")
        Me.imgIcon.Images.SetKeyName(1, "circle-red.ico")
        Me.imgIcon.Images.SetKeyName(2, "circle-orange.ico")
        Me.imgIcon.Images.SetKeyName(3, "circle-grey.ico")
        Me.imgIcon.Images.SetKeyName(4, "circle-blue.ico")
        '
        'pnlNote
        '
        Me.pnlNote.Controls.Add(Me.Panel5)
        resources.ApplyResources(Me.pnlNote, "pnlNote")
        Me.pnlNote.Name = "pnlNote"
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.SystemColors.Window
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel5.Controls.Add(Me.trvNote)
        Me.Panel5.Controls.Add(Me.Label10)
        resources.ApplyResources(Me.Panel5, "Panel5")
        Me.Panel5.Name = "Panel5"
        '
        'trvNote
        '
        Me.trvNote.BackColor = System.Drawing.SystemColors.Window
        Me.trvNote.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.trvNote, "trvNote")
        Me.trvNote.Name = "trvNote"
        Me.trvNote.ShowLines = False
        Me.trvNote.ShowPlusMinus = False
        Me.trvNote.ShowRootLines = False
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.SystemColors.ScrollBar
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.Name = "Label10"
        '
        'grbBudget
        '
        Me.grbBudget.Controls.Add(Me.trvBudget)
        resources.ApplyResources(Me.grbBudget, "grbBudget")
        Me.grbBudget.Name = "grbBudget"
        Me.grbBudget.TabStop = False
        '
        'trvBudget
        '
        resources.ApplyResources(Me.trvBudget, "trvBudget")
        Me.trvBudget.Name = "trvBudget"
        '
        'DlgBudgetStruct
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Name = "DlgBudgetStruct"
        Me.pnlBackground.ResumeLayout(False)
        Me.pnlNote.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.grbBudget.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents imgIcon As System.Windows.Forms.ImageList
    Friend WithEvents pnlNote As System.Windows.Forms.Panel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents grbBudget As System.Windows.Forms.GroupBox
    Friend WithEvents trvBudget As System.Windows.Forms.TreeView
    Friend WithEvents trvNote As System.Windows.Forms.TreeView
    Friend WithEvents Label10 As System.Windows.Forms.Label
End Class
