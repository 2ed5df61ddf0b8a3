<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmTemplateList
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmTemplateList))
        Me.imgl = New System.Windows.Forms.ImageList(Me.components)
        Me.cmsTemplate = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmiNew = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmiCopy = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmiEdit = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmiDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmiRename = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmiDefault = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmiShare = New System.Windows.Forms.ToolStripMenuItem()
        Me.tspTemplate = New System.Windows.Forms.ToolStrip()
        Me.tssNew = New System.Windows.Forms.ToolStripSplitButton()
        Me.tsbNew = New System.Windows.Forms.ToolStripButton()
        Me.tsbCopy = New System.Windows.Forms.ToolStripButton()
        Me.tsbEdit = New System.Windows.Forms.ToolStripButton()
        Me.tsbDelete = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbDefault = New System.Windows.Forms.ToolStripButton()
        Me.tsbShare = New System.Windows.Forms.ToolStripButton()
        Me.tsbSymbol = New System.Windows.Forms.ToolStripButton()
        Me.lvwTemplate = New System.Windows.Forms.ListView()
        Me.colName = New System.Windows.Forms.ColumnHeader()
        Me.colOwner = New System.Windows.Forms.ColumnHeader()
        Me.colShared = New System.Windows.Forms.ColumnHeader()
        Me.colDate = New System.Windows.Forms.ColumnHeader()
        Me.colTime = New System.Windows.Forms.ColumnHeader()
        Me.colDefault = New System.Windows.Forms.ColumnHeader()
        Me.colLocPrefix = New System.Windows.Forms.ColumnHeader()
        Me.colOwnerID = New System.Windows.Forms.ColumnHeader()
        Me.colID = New System.Windows.Forms.ColumnHeader()
        Me.colLeader = New System.Windows.Forms.ColumnHeader()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblLastUpdate = New System.Windows.Forms.Label()
        Me.lblLocation = New System.Windows.Forms.Label()
        Me.lblOwner = New System.Windows.Forms.Label()
        Me.lblName = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lblShared = New System.Windows.Forms.Label()
        Me.lblDefault = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.btnRefresh = New System.Windows.Forms.Button()
        Me.btnShareTemplate = New System.Windows.Forms.Button()
        Me.btnSetDefaultTemplate = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.btnDeleteTemplate = New System.Windows.Forms.Button()
        Me.btnEditTemplate = New System.Windows.Forms.Button()
        Me.btnCopyTemplate = New System.Windows.Forms.Button()
        Me.btnSaveRecord = New System.Windows.Forms.Button()
        Me.cmsSubDetail = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripMenuItem()
        Me.pnlBackground.SuspendLayout()
        Me.cmsTemplate.SuspendLayout()
        Me.tspTemplate.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.cmsSubDetail.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.lvwTemplate)
        Me.pnlBackground.Controls.Add(Me.TableLayoutPanel1)
        Me.pnlBackground.Controls.Add(Me.Panel1)
        resources.ApplyResources(Me.pnlBackground, "pnlBackground")
        '
        'lblTitle
        '
        resources.ApplyResources(Me.lblTitle, "lblTitle")
        '
        'imgl
        '
        Me.imgl.ImageStream = CType(resources.GetObject("imgl.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgl.TransparentColor = System.Drawing.Color.Transparent
        Me.imgl.Images.SetKeyName(0, "PrivateTemplate.ico")
        Me.imgl.Images.SetKeyName(1, "PublicTemplate.ico")
        Me.imgl.Images.SetKeyName(2, "SharedTemplate.ico")
        Me.imgl.Images.SetKeyName(3, "DefaultPrivateTemplate.ico")
        Me.imgl.Images.SetKeyName(4, "DefaultPublicTemplate1.ico")
        Me.imgl.Images.SetKeyName(5, "DefaultSharedTemplate.ico")
        '
        'cmsTemplate
        '
        resources.ApplyResources(Me.cmsTemplate, "cmsTemplate")
        Me.cmsTemplate.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmiNew, Me.cmiCopy, Me.cmiEdit, Me.cmiDelete, Me.cmiRename, Me.ToolStripMenuItem1, Me.cmiDefault, Me.cmiShare})
        Me.cmsTemplate.Name = "cmnTemplate"
        '
        'cmiNew
        '
        Me.cmiNew.Name = "cmiNew"
        resources.ApplyResources(Me.cmiNew, "cmiNew")
        '
        'cmiCopy
        '
        Me.cmiCopy.Name = "cmiCopy"
        resources.ApplyResources(Me.cmiCopy, "cmiCopy")
        '
        'cmiEdit
        '
        Me.cmiEdit.Name = "cmiEdit"
        resources.ApplyResources(Me.cmiEdit, "cmiEdit")
        '
        'cmiDelete
        '
        Me.cmiDelete.Name = "cmiDelete"
        resources.ApplyResources(Me.cmiDelete, "cmiDelete")
        '
        'cmiRename
        '
        Me.cmiRename.Name = "cmiRename"
        resources.ApplyResources(Me.cmiRename, "cmiRename")
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        resources.ApplyResources(Me.ToolStripMenuItem1, "ToolStripMenuItem1")
        '
        'cmiDefault
        '
        Me.cmiDefault.Name = "cmiDefault"
        resources.ApplyResources(Me.cmiDefault, "cmiDefault")
        '
        'cmiShare
        '
        Me.cmiShare.Name = "cmiShare"
        resources.ApplyResources(Me.cmiShare, "cmiShare")
        '
        'tspTemplate
        '
        resources.ApplyResources(Me.tspTemplate, "tspTemplate")
        Me.tspTemplate.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tspTemplate.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.tspTemplate.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tssNew, Me.tsbNew, Me.tsbCopy, Me.tsbEdit, Me.tsbDelete, Me.ToolStripSeparator1, Me.tsbDefault, Me.tsbShare, Me.tsbSymbol})
        Me.tspTemplate.Name = "tspTemplate"
        '
        'tssNew
        '
        Me.tssNew.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tssNew.Image = My.Resources.Resources.AddTemplate32
        resources.ApplyResources(Me.tssNew, "tssNew")
        Me.tssNew.Name = "tssNew"
        '
        'tsbNew
        '
        Me.tsbNew.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbNew.Image = My.Resources.Resources.AddTemplate32
        resources.ApplyResources(Me.tsbNew, "tsbNew")
        Me.tsbNew.Name = "tsbNew"
        '
        'tsbCopy
        '
        Me.tsbCopy.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbCopy.Image = My.Resources.Resources.CopyTemplate32
        resources.ApplyResources(Me.tsbCopy, "tsbCopy")
        Me.tsbCopy.Name = "tsbCopy"
        '
        'tsbEdit
        '
        Me.tsbEdit.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbEdit.Image = My.Resources.Resources.EditTemplate32
        resources.ApplyResources(Me.tsbEdit, "tsbEdit")
        Me.tsbEdit.Name = "tsbEdit"
        '
        'tsbDelete
        '
        Me.tsbDelete.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbDelete.Image = My.Resources.Resources.DeleteTemplate32
        resources.ApplyResources(Me.tsbDelete, "tsbDelete")
        Me.tsbDelete.Name = "tsbDelete"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        resources.ApplyResources(Me.ToolStripSeparator1, "ToolStripSeparator1")
        '
        'tsbDefault
        '
        Me.tsbDefault.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbDefault.Image = My.Resources.Resources.SetDefaultTemplate32
        resources.ApplyResources(Me.tsbDefault, "tsbDefault")
        Me.tsbDefault.Name = "tsbDefault"
        '
        'tsbShare
        '
        Me.tsbShare.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbShare.Image = My.Resources.Resources.ShareTemplate32
        resources.ApplyResources(Me.tsbShare, "tsbShare")
        Me.tsbShare.Name = "tsbShare"
        '
        'tsbSymbol
        '
        Me.tsbSymbol.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbSymbol.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbSymbol.Image = My.Resources.Resources.help
        resources.ApplyResources(Me.tsbSymbol, "tsbSymbol")
        Me.tsbSymbol.Name = "tsbSymbol"
        '
        'lvwTemplate
        '
        Me.lvwTemplate.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colName, Me.colOwner, Me.colShared, Me.colDate, Me.colTime, Me.colDefault, Me.colLocPrefix, Me.colOwnerID, Me.colID, Me.colLeader})
        Me.lvwTemplate.ContextMenuStrip = Me.cmsTemplate
        resources.ApplyResources(Me.lvwTemplate, "lvwTemplate")
        Me.lvwTemplate.Groups.AddRange(New System.Windows.Forms.ListViewGroup() {New System.Windows.Forms.ListViewGroup("grpOwn", "My templates"), New System.Windows.Forms.ListViewGroup("grpOther", "Other officers' templates")})
        Me.lvwTemplate.HideSelection = False
        Me.lvwTemplate.LargeImageList = Me.imgl
        Me.lvwTemplate.MultiSelect = False
        Me.lvwTemplate.Name = "lvwTemplate"
        Me.lvwTemplate.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.lvwTemplate.UseCompatibleStateImageBehavior = False
        '
        'colName
        '
        resources.ApplyResources(Me.colName, "colName")
        '
        'colOwner
        '
        resources.ApplyResources(Me.colOwner, "colOwner")
        '
        'colShared
        '
        resources.ApplyResources(Me.colShared, "colShared")
        '
        'colDate
        '
        resources.ApplyResources(Me.colDate, "colDate")
        '
        'colTime
        '
        resources.ApplyResources(Me.colTime, "colTime")
        '
        'colDefault
        '
        resources.ApplyResources(Me.colDefault, "colDefault")
        '
        'colLocPrefix
        '
        resources.ApplyResources(Me.colLocPrefix, "colLocPrefix")
        '
        'colOwnerID
        '
        resources.ApplyResources(Me.colOwnerID, "colOwnerID")
        '
        'colID
        '
        resources.ApplyResources(Me.colID, "colID")
        '
        'colLeader
        '
        resources.ApplyResources(Me.colLeader, "colLeader")
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.lblLastUpdate, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.lblLocation, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.lblOwner, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.lblName, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label2, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label3, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Label4, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Label6, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.Label7, 0, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.lblShared, 1, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.lblDefault, 1, 5)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'lblLastUpdate
        '
        resources.ApplyResources(Me.lblLastUpdate, "lblLastUpdate")
        Me.lblLastUpdate.Name = "lblLastUpdate"
        '
        'lblLocation
        '
        resources.ApplyResources(Me.lblLocation, "lblLocation")
        Me.lblLocation.Name = "lblLocation"
        '
        'lblOwner
        '
        resources.ApplyResources(Me.lblOwner, "lblOwner")
        Me.lblOwner.Name = "lblOwner"
        '
        'lblName
        '
        resources.ApplyResources(Me.lblName, "lblName")
        Me.lblName.Name = "lblName"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'lblShared
        '
        resources.ApplyResources(Me.lblShared, "lblShared")
        Me.lblShared.Name = "lblShared"
        '
        'lblDefault
        '
        resources.ApplyResources(Me.lblDefault, "lblDefault")
        Me.lblDefault.Name = "lblDefault"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.btnRefresh)
        Me.Panel1.Controls.Add(Me.btnShareTemplate)
        Me.Panel1.Controls.Add(Me.btnSetDefaultTemplate)
        Me.Panel1.Controls.Add(Me.tspTemplate)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.btnDeleteTemplate)
        Me.Panel1.Controls.Add(Me.btnEditTemplate)
        Me.Panel1.Controls.Add(Me.btnCopyTemplate)
        Me.Panel1.Controls.Add(Me.btnSaveRecord)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Gainsboro
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'btnRefresh
        '
        Me.btnRefresh.BackColor = System.Drawing.Color.Transparent
        Me.btnRefresh.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnRefresh.FlatAppearance.BorderColor = System.Drawing.Color.WhiteSmoke
        Me.btnRefresh.FlatAppearance.BorderSize = 0
        resources.ApplyResources(Me.btnRefresh, "btnRefresh")
        Me.btnRefresh.Image = My.Resources.Resources.ReFresh24x24
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.UseVisualStyleBackColor = False
        '
        'btnShareTemplate
        '
        Me.btnShareTemplate.BackColor = System.Drawing.Color.Transparent
        Me.btnShareTemplate.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnShareTemplate.FlatAppearance.BorderColor = System.Drawing.Color.WhiteSmoke
        Me.btnShareTemplate.FlatAppearance.BorderSize = 0
        resources.ApplyResources(Me.btnShareTemplate, "btnShareTemplate")
        Me.btnShareTemplate.Image = My.Resources.Resources.ShareTemplate24
        Me.btnShareTemplate.Name = "btnShareTemplate"
        Me.btnShareTemplate.UseVisualStyleBackColor = False
        '
        'btnSetDefaultTemplate
        '
        Me.btnSetDefaultTemplate.BackColor = System.Drawing.Color.Transparent
        Me.btnSetDefaultTemplate.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSetDefaultTemplate.FlatAppearance.BorderColor = System.Drawing.Color.WhiteSmoke
        Me.btnSetDefaultTemplate.FlatAppearance.BorderSize = 0
        resources.ApplyResources(Me.btnSetDefaultTemplate, "btnSetDefaultTemplate")
        Me.btnSetDefaultTemplate.Image = My.Resources.Resources.SetDefaultTemplate24
        Me.btnSetDefaultTemplate.Name = "btnSetDefaultTemplate"
        Me.btnSetDefaultTemplate.UseVisualStyleBackColor = False
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Gainsboro
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'btnDeleteTemplate
        '
        Me.btnDeleteTemplate.BackColor = System.Drawing.Color.Transparent
        Me.btnDeleteTemplate.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnDeleteTemplate.FlatAppearance.BorderColor = System.Drawing.Color.WhiteSmoke
        Me.btnDeleteTemplate.FlatAppearance.BorderSize = 0
        resources.ApplyResources(Me.btnDeleteTemplate, "btnDeleteTemplate")
        Me.btnDeleteTemplate.Image = My.Resources.Resources.DeleteTemplate24
        Me.btnDeleteTemplate.Name = "btnDeleteTemplate"
        Me.btnDeleteTemplate.UseVisualStyleBackColor = False
        '
        'btnEditTemplate
        '
        Me.btnEditTemplate.BackColor = System.Drawing.Color.Transparent
        Me.btnEditTemplate.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnEditTemplate.FlatAppearance.BorderColor = System.Drawing.Color.WhiteSmoke
        Me.btnEditTemplate.FlatAppearance.BorderSize = 0
        resources.ApplyResources(Me.btnEditTemplate, "btnEditTemplate")
        Me.btnEditTemplate.Image = My.Resources.Resources.EditTemplate24
        Me.btnEditTemplate.Name = "btnEditTemplate"
        Me.btnEditTemplate.UseVisualStyleBackColor = False
        '
        'btnCopyTemplate
        '
        Me.btnCopyTemplate.BackColor = System.Drawing.Color.Transparent
        Me.btnCopyTemplate.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnCopyTemplate.FlatAppearance.BorderColor = System.Drawing.Color.WhiteSmoke
        Me.btnCopyTemplate.FlatAppearance.BorderSize = 0
        resources.ApplyResources(Me.btnCopyTemplate, "btnCopyTemplate")
        Me.btnCopyTemplate.Image = My.Resources.Resources.CopyTemplate24
        Me.btnCopyTemplate.Name = "btnCopyTemplate"
        Me.btnCopyTemplate.UseVisualStyleBackColor = False
        '
        'btnSaveRecord
        '
        Me.btnSaveRecord.BackColor = System.Drawing.Color.Transparent
        Me.btnSaveRecord.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSaveRecord.FlatAppearance.BorderColor = System.Drawing.Color.WhiteSmoke
        Me.btnSaveRecord.FlatAppearance.BorderSize = 0
        resources.ApplyResources(Me.btnSaveRecord, "btnSaveRecord")
        Me.btnSaveRecord.Image = My.Resources.Resources.AddTemplate24
        Me.btnSaveRecord.Name = "btnSaveRecord"
        Me.btnSaveRecord.UseVisualStyleBackColor = False
        '
        'cmsSubDetail
        '
        resources.ApplyResources(Me.cmsSubDetail, "cmsSubDetail")
        Me.cmsSubDetail.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem2, Me.ToolStripMenuItem3, Me.ToolStripMenuItem4, Me.ToolStripMenuItem5, Me.ToolStripMenuItem6, Me.ToolStripSeparator2, Me.ToolStripMenuItem7, Me.ToolStripMenuItem8})
        Me.cmsSubDetail.Name = "cmnTemplate"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        resources.ApplyResources(Me.ToolStripMenuItem2, "ToolStripMenuItem2")
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        resources.ApplyResources(Me.ToolStripMenuItem3, "ToolStripMenuItem3")
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        resources.ApplyResources(Me.ToolStripMenuItem4, "ToolStripMenuItem4")
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        resources.ApplyResources(Me.ToolStripMenuItem5, "ToolStripMenuItem5")
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        resources.ApplyResources(Me.ToolStripMenuItem6, "ToolStripMenuItem6")
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        resources.ApplyResources(Me.ToolStripSeparator2, "ToolStripSeparator2")
        '
        'ToolStripMenuItem7
        '
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        resources.ApplyResources(Me.ToolStripMenuItem7, "ToolStripMenuItem7")
        '
        'ToolStripMenuItem8
        '
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        resources.ApplyResources(Me.ToolStripMenuItem8, "ToolStripMenuItem8")
        '
        'FrmTemplateList
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Name = "FrmTemplateList"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Controls.SetChildIndex(Me.pnlBackground, 0)
        Me.pnlBackground.ResumeLayout(False)
        Me.cmsTemplate.ResumeLayout(False)
        Me.tspTemplate.ResumeLayout(False)
        Me.tspTemplate.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.cmsSubDetail.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents imgl As System.Windows.Forms.ImageList
    Friend WithEvents tspTemplate As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbNew As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbCopy As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbEdit As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbDefault As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmsTemplate As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents tsbShare As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmiNew As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmiCopy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmiEdit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmiDelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmiDefault As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmiShare As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmiRename As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lvwTemplate As System.Windows.Forms.ListView
    Friend WithEvents colName As System.Windows.Forms.ColumnHeader
    Friend WithEvents colShared As System.Windows.Forms.ColumnHeader
    Friend WithEvents colDate As System.Windows.Forms.ColumnHeader
    Friend WithEvents colTime As System.Windows.Forms.ColumnHeader
    Friend WithEvents colDefault As System.Windows.Forms.ColumnHeader
    Friend WithEvents colOwner As System.Windows.Forms.ColumnHeader
    Friend WithEvents colLocPrefix As System.Windows.Forms.ColumnHeader
    Friend WithEvents colOwnerID As System.Windows.Forms.ColumnHeader
    Friend WithEvents colID As System.Windows.Forms.ColumnHeader
    Friend WithEvents colLeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents tsbSymbol As System.Windows.Forms.ToolStripButton
    Friend WithEvents tssNew As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblLastUpdate As System.Windows.Forms.Label
    Friend WithEvents lblLocation As System.Windows.Forms.Label
    Friend WithEvents lblOwner As System.Windows.Forms.Label
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lblShared As System.Windows.Forms.Label
    Friend WithEvents lblDefault As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnSaveRecord As System.Windows.Forms.Button
    Friend WithEvents btnCopyTemplate As System.Windows.Forms.Button
    Friend WithEvents btnEditTemplate As System.Windows.Forms.Button
    Friend WithEvents btnDeleteTemplate As System.Windows.Forms.Button
    Friend WithEvents btnSetDefaultTemplate As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents btnShareTemplate As System.Windows.Forms.Button
    Friend WithEvents cmsSubDetail As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem6 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem7 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem8 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnRefresh As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
End Class
