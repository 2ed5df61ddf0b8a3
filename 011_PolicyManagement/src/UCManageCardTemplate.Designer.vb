<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<Global.System.ComponentModel.ToolboxItem(False)> _
Partial Class UCManageCardTemplate
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UCManageCardTemplate))
        Me.lvwCardTemplate = New System.Windows.Forms.ListView()
        Me.cmsTemplate = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuCreateTemplate = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEditTemplate = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDeleteTemplate = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSetDefaultTemplate = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.btnSetCardDefault = New System.Windows.Forms.Button()
        Me.btnDeleteCardTemplate = New System.Windows.Forms.Button()
        Me.btnEditCardTemplate = New System.Windows.Forms.Button()
        Me.btnNewCardTemplate = New System.Windows.Forms.Button()
        Me.cmsTemplate.SuspendLayout()
        Me.SuspendLayout()
        '
        'lvwCardTemplate
        '
        resources.ApplyResources(Me.lvwCardTemplate, "lvwCardTemplate")
        Me.lvwCardTemplate.ContextMenuStrip = Me.cmsTemplate
        Me.lvwCardTemplate.Name = "lvwCardTemplate"
        Me.lvwCardTemplate.UseCompatibleStateImageBehavior = False
        '
        'cmsTemplate
        '
        Me.cmsTemplate.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuCreateTemplate, Me.mnuEditTemplate, Me.mnuDeleteTemplate, Me.mnuSetDefaultTemplate})
        Me.cmsTemplate.Name = "cmsTemplate"
        resources.ApplyResources(Me.cmsTemplate, "cmsTemplate")
        '
        'mnuCreateTemplate
        '
        Me.mnuCreateTemplate.Name = "mnuCreateTemplate"
        resources.ApplyResources(Me.mnuCreateTemplate, "mnuCreateTemplate")
        '
        'mnuEditTemplate
        '
        Me.mnuEditTemplate.Name = "mnuEditTemplate"
        resources.ApplyResources(Me.mnuEditTemplate, "mnuEditTemplate")
        '
        'mnuDeleteTemplate
        '
        Me.mnuDeleteTemplate.Name = "mnuDeleteTemplate"
        resources.ApplyResources(Me.mnuDeleteTemplate, "mnuDeleteTemplate")
        '
        'mnuSetDefaultTemplate
        '
        Me.mnuSetDefaultTemplate.Name = "mnuSetDefaultTemplate"
        resources.ApplyResources(Me.mnuSetDefaultTemplate, "mnuSetDefaultTemplate")
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "Member32x32.png")
        Me.ImageList1.Images.SetKeyName(1, "defaultMember32x32.png")
        '
        'btnSetCardDefault
        '
        resources.ApplyResources(Me.btnSetCardDefault, "btnSetCardDefault")
        Me.btnSetCardDefault.Image = My.Resources.Resources.defaultMember32x32
        Me.btnSetCardDefault.Name = "btnSetCardDefault"
        Me.btnSetCardDefault.UseVisualStyleBackColor = True
        '
        'btnDeleteCardTemplate
        '
        resources.ApplyResources(Me.btnDeleteCardTemplate, "btnDeleteCardTemplate")
        Me.btnDeleteCardTemplate.Image = My.Resources.Resources.Delete_Member_Templat32x32
        Me.btnDeleteCardTemplate.Name = "btnDeleteCardTemplate"
        Me.btnDeleteCardTemplate.UseVisualStyleBackColor = True
        '
        'btnEditCardTemplate
        '
        resources.ApplyResources(Me.btnEditCardTemplate, "btnEditCardTemplate")
        Me.btnEditCardTemplate.Image = My.Resources.Resources.Edit_Member_Templat32x32
        Me.btnEditCardTemplate.Name = "btnEditCardTemplate"
        Me.btnEditCardTemplate.UseVisualStyleBackColor = True
        '
        'btnNewCardTemplate
        '
        resources.ApplyResources(Me.btnNewCardTemplate, "btnNewCardTemplate")
        Me.btnNewCardTemplate.Image = My.Resources.Resources.Add_Member_Templat32x32
        Me.btnNewCardTemplate.Name = "btnNewCardTemplate"
        Me.btnNewCardTemplate.UseVisualStyleBackColor = True
        '
        'UCManageCardTemplate
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.lvwCardTemplate)
        Me.Controls.Add(Me.btnSetCardDefault)
        Me.Controls.Add(Me.btnDeleteCardTemplate)
        Me.Controls.Add(Me.btnEditCardTemplate)
        Me.Controls.Add(Me.btnNewCardTemplate)
        Me.Name = "UCManageCardTemplate"
        Me.cmsTemplate.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnNewCardTemplate As System.Windows.Forms.Button
    Friend WithEvents btnEditCardTemplate As System.Windows.Forms.Button
    Friend WithEvents btnDeleteCardTemplate As System.Windows.Forms.Button
    Friend WithEvents btnSetCardDefault As System.Windows.Forms.Button
    Friend WithEvents lvwCardTemplate As System.Windows.Forms.ListView
    Friend WithEvents cmsTemplate As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuCreateTemplate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEditTemplate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDeleteTemplate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSetDefaultTemplate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
End Class
