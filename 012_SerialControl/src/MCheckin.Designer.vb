Partial Class MCheckin
    Inherits System.Windows.Forms.UserControl

    'NOTE: 下列程序為設計工具所需的部分
    'Windows Form 設計工具可以使用它來修改。
    '請不要使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim MnsCheck As System.Windows.Forms.MenuStrip
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MCheckin))
        Me.tsmCheck = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmCheckin = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmUndoCheck = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmAdd = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmAddList = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmReplace = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSupplement = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmIndex = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmCopy = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmEdit = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmDelList = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmModList = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmCancelList = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmMergeList = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmCancelMergeList = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmDonate = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmCancelClaim = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmEditPat = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmEditCaption = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmAddAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmLink = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmMarcBib = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmRowColor = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmReport = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmCkReport = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmPrintallBind = New System.Windows.Forms.ToolStripMenuItem()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.tbpCheckin = New System.Windows.Forms.TabControl()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.BtnHide = New System.Windows.Forms.Button()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.txtNote = New System.Windows.Forms.TextBox()
        Me.smiCheckin = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.CmbGotoPage = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.cmdCheckin = New System.Windows.Forms.Button()
        Me.cmdItem = New System.Windows.Forms.Button()
        Me.smiUndoCheck = New System.Windows.Forms.ToolStripMenuItem()
        Me.smiAdd = New System.Windows.Forms.ToolStripMenuItem()
        Me.smiAddList = New System.Windows.Forms.ToolStripMenuItem()
        Me.smiReplace = New System.Windows.Forms.ToolStripMenuItem()
        Me.smiSupplement = New System.Windows.Forms.ToolStripMenuItem()
        Me.smiIndex = New System.Windows.Forms.ToolStripMenuItem()
        Me.smiCopy = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.smiCheck = New System.Windows.Forms.ToolStripMenuItem()
        Me.smiItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.smiEdit = New System.Windows.Forms.ToolStripMenuItem()
        Me.smiDelList = New System.Windows.Forms.ToolStripMenuItem()
        Me.smiModList = New System.Windows.Forms.ToolStripMenuItem()
        Me.smiCancelList = New System.Windows.Forms.ToolStripMenuItem()
        Me.smiMergeList = New System.Windows.Forms.ToolStripMenuItem()
        Me.smiCancelMergeList = New System.Windows.Forms.ToolStripMenuItem()
        Me.smiDonate = New System.Windows.Forms.ToolStripMenuItem()
        Me.smiCancelClaim = New System.Windows.Forms.ToolStripMenuItem()
        Me.smiBind = New System.Windows.Forms.ToolStripMenuItem()
        Me.smiCreateBind = New System.Windows.Forms.ToolStripMenuItem()
        Me.smiCancelBindPrepare = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.smiSendbind = New System.Windows.Forms.ToolStripMenuItem()
        Me.smiEditbind = New System.Windows.Forms.ToolStripMenuItem()
        Me.smiCCBind = New System.Windows.Forms.ToolStripMenuItem()
        Me.smiViewdoc = New System.Windows.Forms.ToolStripMenuItem()
        Me.smiShowindex = New System.Windows.Forms.ToolStripMenuItem()
        Me.smiLinkImpIndex = New System.Windows.Forms.ToolStripMenuItem()
        Me.txtFreq = New System.Windows.Forms.TextBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtAcqType = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        MnsCheck = New System.Windows.Forms.MenuStrip()
        MnsCheck.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.cmsMenu.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.SuspendLayout()
        '
        'mnsCheck
        '
        MnsCheck.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(MnsCheck, "mnsCheck")
        MnsCheck.GripStyle = System.Windows.Forms.ToolStripGripStyle.Visible
        MnsCheck.ImageScalingSize = New System.Drawing.Size(20, 20)
        MnsCheck.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmCheck, Me.tsmAdd, Me.tsmEdit, Me.tsmAddAll, Me.tsmLink, Me.tsmItem, Me.tsmRowColor, Me.tsmReport})
        MnsCheck.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.Flow
        MnsCheck.Name = "mnsCheck"
        MnsCheck.ShowItemToolTips = True
        '
        'tsmCheck
        '
        Me.tsmCheck.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmCheckin, Me.tsmUndoCheck})
        Me.tsmCheck.ForeColor = System.Drawing.SystemColors.ControlText
        Me.tsmCheck.Name = "tsmCheck"
        resources.ApplyResources(Me.tsmCheck, "tsmCheck")
        '
        'tsmCheckin
        '
        Me.tsmCheckin.Name = "tsmCheckin"
        resources.ApplyResources(Me.tsmCheckin, "tsmCheckin")
        '
        'tsmUndoCheck
        '
        Me.tsmUndoCheck.Name = "tsmUndoCheck"
        resources.ApplyResources(Me.tsmUndoCheck, "tsmUndoCheck")
        '
        'tsmAdd
        '
        Me.tsmAdd.BackColor = System.Drawing.SystemColors.Control
        Me.tsmAdd.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmAddList, Me.tsmReplace, Me.tsmSupplement, Me.tsmIndex, Me.tsmCopy})
        Me.tsmAdd.ForeColor = System.Drawing.SystemColors.ControlText
        Me.tsmAdd.Name = "tsmAdd"
        resources.ApplyResources(Me.tsmAdd, "tsmAdd")
        '
        'tsmAddList
        '
        Me.tsmAddList.Name = "tsmAddList"
        resources.ApplyResources(Me.tsmAddList, "tsmAddList")
        '
        'tsmReplace
        '
        Me.tsmReplace.Name = "tsmReplace"
        resources.ApplyResources(Me.tsmReplace, "tsmReplace")
        '
        'tsmSupplement
        '
        Me.tsmSupplement.Name = "tsmSupplement"
        resources.ApplyResources(Me.tsmSupplement, "tsmSupplement")
        '
        'tsmIndex
        '
        Me.tsmIndex.Name = "tsmIndex"
        resources.ApplyResources(Me.tsmIndex, "tsmIndex")
        '
        'tsmCopy
        '
        Me.tsmCopy.Name = "tsmCopy"
        resources.ApplyResources(Me.tsmCopy, "tsmCopy")
        '
        'tsmEdit
        '
        Me.tsmEdit.BackColor = System.Drawing.SystemColors.Control
        Me.tsmEdit.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmDelList, Me.tsmModList, Me.tsmCancelList, Me.tsmMergeList, Me.tsmCancelMergeList, Me.tsmDonate, Me.ToolStripSeparator4, Me.tsmCancelClaim, Me.ToolStripSeparator6, Me.tsmEditPat, Me.ToolStripSeparator1, Me.tsmEditCaption})
        Me.tsmEdit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.tsmEdit.Name = "tsmEdit"
        resources.ApplyResources(Me.tsmEdit, "tsmEdit")
        '
        'tsmDelList
        '
        Me.tsmDelList.Name = "tsmDelList"
        resources.ApplyResources(Me.tsmDelList, "tsmDelList")
        '
        'tsmModList
        '
        Me.tsmModList.Name = "tsmModList"
        resources.ApplyResources(Me.tsmModList, "tsmModList")
        '
        'tsmCancelList
        '
        Me.tsmCancelList.Name = "tsmCancelList"
        resources.ApplyResources(Me.tsmCancelList, "tsmCancelList")
        '
        'tsmMergeList
        '
        Me.tsmMergeList.Name = "tsmMergeList"
        resources.ApplyResources(Me.tsmMergeList, "tsmMergeList")
        Me.tsmMergeList.TextDirection = System.Windows.Forms.ToolStripTextDirection.Horizontal
        '
        'tsmCancelMergeList
        '
        Me.tsmCancelMergeList.Name = "tsmCancelMergeList"
        resources.ApplyResources(Me.tsmCancelMergeList, "tsmCancelMergeList")
        '
        'tsmDonate
        '
        Me.tsmDonate.Name = "tsmDonate"
        resources.ApplyResources(Me.tsmDonate, "tsmDonate")
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        resources.ApplyResources(Me.ToolStripSeparator4, "ToolStripSeparator4")
        '
        'tsmCancelClaim
        '
        Me.tsmCancelClaim.Name = "tsmCancelClaim"
        resources.ApplyResources(Me.tsmCancelClaim, "tsmCancelClaim")
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        resources.ApplyResources(Me.ToolStripSeparator6, "ToolStripSeparator6")
        '
        'tsmEditPat
        '
        Me.tsmEditPat.Name = "tsmEditPat"
        resources.ApplyResources(Me.tsmEditPat, "tsmEditPat")
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        resources.ApplyResources(Me.ToolStripSeparator1, "ToolStripSeparator1")
        '
        'tsmEditCaption
        '
        Me.tsmEditCaption.Name = "tsmEditCaption"
        resources.ApplyResources(Me.tsmEditCaption, "tsmEditCaption")
        '
        'tsmAddAll
        '
        Me.tsmAddAll.BackColor = System.Drawing.SystemColors.Control
        Me.tsmAddAll.ForeColor = System.Drawing.SystemColors.ControlText
        Me.tsmAddAll.Name = "tsmAddAll"
        resources.ApplyResources(Me.tsmAddAll, "tsmAddAll")
        '
        'tsmLink
        '
        Me.tsmLink.BackColor = System.Drawing.SystemColors.Control
        Me.tsmLink.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmMarcBib})
        Me.tsmLink.ForeColor = System.Drawing.SystemColors.ControlText
        Me.tsmLink.Name = "tsmLink"
        resources.ApplyResources(Me.tsmLink, "tsmLink")
        '
        'tsmMarcBib
        '
        Me.tsmMarcBib.Name = "tsmMarcBib"
        resources.ApplyResources(Me.tsmMarcBib, "tsmMarcBib")
        '
        'tsmItem
        '
        Me.tsmItem.BackColor = System.Drawing.SystemColors.Control
        Me.tsmItem.ForeColor = System.Drawing.SystemColors.ControlText
        Me.tsmItem.Name = "tsmItem"
        resources.ApplyResources(Me.tsmItem, "tsmItem")
        '
        'tsmRowColor
        '
        Me.tsmRowColor.BackColor = System.Drawing.SystemColors.Control
        Me.tsmRowColor.ForeColor = System.Drawing.SystemColors.ControlText
        Me.tsmRowColor.Name = "tsmRowColor"
        resources.ApplyResources(Me.tsmRowColor, "tsmRowColor")
        '
        'tsmReport
        '
        Me.tsmReport.BackColor = System.Drawing.SystemColors.Control
        Me.tsmReport.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmCkReport, Me.tsmPrintallBind})
        Me.tsmReport.ForeColor = System.Drawing.SystemColors.ControlText
        Me.tsmReport.Name = "tsmReport"
        resources.ApplyResources(Me.tsmReport, "tsmReport")
        '
        'tsmCkReport
        '
        Me.tsmCkReport.Name = "tsmCkReport"
        resources.ApplyResources(Me.tsmCkReport, "tsmCkReport")
        '
        'tsmPrintallBind
        '
        Me.tsmPrintallBind.Name = "tsmPrintallBind"
        resources.ApplyResources(Me.tsmPrintallBind, "tsmPrintallBind")
        '
        'SplitContainer1
        '
        resources.ApplyResources(Me.SplitContainer1, "SplitContainer1")
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.Panel5)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Panel6)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.txtNote)
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.tbpCheckin)
        resources.ApplyResources(Me.Panel5, "Panel5")
        Me.Panel5.Name = "Panel5"
        '
        'tbpCheckin
        '
        resources.ApplyResources(Me.tbpCheckin, "tbpCheckin")
        Me.tbpCheckin.Name = "tbpCheckin"
        Me.tbpCheckin.SelectedIndex = 0
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.BtnHide)
        resources.ApplyResources(Me.Panel6, "Panel6")
        Me.Panel6.Name = "Panel6"
        '
        'BtnHide
        '
        Me.BtnHide.AllowDrop = True
        Me.BtnHide.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.BtnHide, "BtnHide")
        Me.BtnHide.Cursor = System.Windows.Forms.Cursors.Default
        Me.BtnHide.FlatAppearance.BorderSize = 0
        Me.BtnHide.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BtnHide.ImageList = Me.ImageList1
        Me.BtnHide.Name = "BtnHide"
        Me.BtnHide.UseVisualStyleBackColor = False
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "ToUp24.png")
        Me.ImageList1.Images.SetKeyName(1, "ToDown24.png")
        '
        'txtNote
        '
        resources.ApplyResources(Me.txtNote, "txtNote")
        Me.txtNote.Name = "txtNote"
        Me.txtNote.ReadOnly = True
        '
        'smiCheckin
        '
        Me.smiCheckin.Name = "smiCheckin"
        resources.ApplyResources(Me.smiCheckin, "smiCheckin")
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.CmbGotoPage)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Controls.Add(Me.TableLayoutPanel2)
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.Name = "Panel2"
        '
        'CmbGotoPage
        '
        Me.CmbGotoPage.DropDownHeight = 57
        resources.ApplyResources(Me.CmbGotoPage, "CmbGotoPage")
        Me.CmbGotoPage.FormattingEnabled = True
        Me.CmbGotoPage.Name = "CmbGotoPage"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Name = "Label1"
        '
        'TableLayoutPanel2
        '
        resources.ApplyResources(Me.TableLayoutPanel2, "TableLayoutPanel2")
        Me.TableLayoutPanel2.Controls.Add(Me.cmdCheckin, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.cmdItem, 1, 0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        '
        'cmdCheckin
        '
        resources.ApplyResources(Me.cmdCheckin, "cmdCheckin")
        Me.cmdCheckin.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCheckin.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCheckin.Name = "cmdCheckin"
        Me.cmdCheckin.UseVisualStyleBackColor = False
        '
        'cmdItem
        '
        resources.ApplyResources(Me.cmdItem, "cmdItem")
        Me.cmdItem.BackColor = System.Drawing.SystemColors.Control
        Me.cmdItem.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdItem.Name = "cmdItem"
        Me.cmdItem.UseVisualStyleBackColor = False
        '
        'smiUndoCheck
        '
        Me.smiUndoCheck.Name = "smiUndoCheck"
        resources.ApplyResources(Me.smiUndoCheck, "smiUndoCheck")
        '
        'smiAdd
        '
        Me.smiAdd.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.smiAddList, Me.smiReplace, Me.smiSupplement, Me.smiIndex, Me.smiCopy})
        Me.smiAdd.Name = "smiAdd"
        resources.ApplyResources(Me.smiAdd, "smiAdd")
        '
        'smiAddList
        '
        Me.smiAddList.Name = "smiAddList"
        resources.ApplyResources(Me.smiAddList, "smiAddList")
        '
        'smiReplace
        '
        Me.smiReplace.Name = "smiReplace"
        resources.ApplyResources(Me.smiReplace, "smiReplace")
        '
        'smiSupplement
        '
        Me.smiSupplement.Name = "smiSupplement"
        resources.ApplyResources(Me.smiSupplement, "smiSupplement")
        '
        'smiIndex
        '
        Me.smiIndex.Name = "smiIndex"
        resources.ApplyResources(Me.smiIndex, "smiIndex")
        '
        'smiCopy
        '
        Me.smiCopy.Name = "smiCopy"
        resources.ApplyResources(Me.smiCopy, "smiCopy")
        '
        'cmsMenu
        '
        resources.ApplyResources(Me.cmsMenu, "cmsMenu")
        Me.cmsMenu.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.cmsMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.smiCheck, Me.smiItem, Me.smiAdd, Me.smiEdit, Me.smiCancelClaim, Me.smiBind, Me.smiShowindex, Me.smiLinkImpIndex})
        Me.cmsMenu.Name = "cmsMenu"
        '
        'smiCheck
        '
        Me.smiCheck.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.smiCheckin, Me.smiUndoCheck})
        Me.smiCheck.Name = "smiCheck"
        resources.ApplyResources(Me.smiCheck, "smiCheck")
        '
        'smiItem
        '
        Me.smiItem.Name = "smiItem"
        resources.ApplyResources(Me.smiItem, "smiItem")
        '
        'smiEdit
        '
        Me.smiEdit.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.smiDelList, Me.smiModList, Me.smiCancelList, Me.smiMergeList, Me.smiCancelMergeList, Me.smiDonate})
        Me.smiEdit.Name = "smiEdit"
        resources.ApplyResources(Me.smiEdit, "smiEdit")
        '
        'smiDelList
        '
        Me.smiDelList.Name = "smiDelList"
        resources.ApplyResources(Me.smiDelList, "smiDelList")
        '
        'smiModList
        '
        Me.smiModList.Name = "smiModList"
        resources.ApplyResources(Me.smiModList, "smiModList")
        '
        'smiCancelList
        '
        Me.smiCancelList.Name = "smiCancelList"
        resources.ApplyResources(Me.smiCancelList, "smiCancelList")
        '
        'smiMergeList
        '
        Me.smiMergeList.Name = "smiMergeList"
        resources.ApplyResources(Me.smiMergeList, "smiMergeList")
        '
        'smiCancelMergeList
        '
        Me.smiCancelMergeList.Name = "smiCancelMergeList"
        resources.ApplyResources(Me.smiCancelMergeList, "smiCancelMergeList")
        '
        'smiDonate
        '
        Me.smiDonate.Name = "smiDonate"
        resources.ApplyResources(Me.smiDonate, "smiDonate")
        '
        'smiCancelClaim
        '
        Me.smiCancelClaim.Name = "smiCancelClaim"
        resources.ApplyResources(Me.smiCancelClaim, "smiCancelClaim")
        '
        'smiBind
        '
        Me.smiBind.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.smiCreateBind, Me.smiCancelBindPrepare, Me.ToolStripSeparator2, Me.smiSendbind, Me.smiEditbind, Me.smiCCBind, Me.smiViewdoc})
        Me.smiBind.Name = "smiBind"
        resources.ApplyResources(Me.smiBind, "smiBind")
        '
        'smiCreateBind
        '
        Me.smiCreateBind.Name = "smiCreateBind"
        resources.ApplyResources(Me.smiCreateBind, "smiCreateBind")
        '
        'smiCancelBindPrepare
        '
        Me.smiCancelBindPrepare.Name = "smiCancelBindPrepare"
        resources.ApplyResources(Me.smiCancelBindPrepare, "smiCancelBindPrepare")
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        resources.ApplyResources(Me.ToolStripSeparator2, "ToolStripSeparator2")
        '
        'smiSendbind
        '
        Me.smiSendbind.Name = "smiSendbind"
        resources.ApplyResources(Me.smiSendbind, "smiSendbind")
        '
        'smiEditbind
        '
        Me.smiEditbind.Name = "smiEditbind"
        resources.ApplyResources(Me.smiEditbind, "smiEditbind")
        '
        'smiCCBind
        '
        Me.smiCCBind.Name = "smiCCBind"
        resources.ApplyResources(Me.smiCCBind, "smiCCBind")
        '
        'smiViewdoc
        '
        Me.smiViewdoc.Name = "smiViewdoc"
        resources.ApplyResources(Me.smiViewdoc, "smiViewdoc")
        '
        'smiShowindex
        '
        Me.smiShowindex.Name = "smiShowindex"
        resources.ApplyResources(Me.smiShowindex, "smiShowindex")
        '
        'smiLinkImpIndex
        '
        Me.smiLinkImpIndex.Name = "smiLinkImpIndex"
        resources.ApplyResources(Me.smiLinkImpIndex, "smiLinkImpIndex")
        '
        'txtFreq
        '
        Me.txtFreq.BackColor = System.Drawing.Color.AliceBlue
        Me.txtFreq.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txtFreq, "txtFreq")
        Me.txtFreq.Name = "txtFreq"
        Me.txtFreq.ReadOnly = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.GroupBox1)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'GroupBox1
        '
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Controls.Add(Me.txtFreq)
        Me.GroupBox1.Controls.Add(Me.txtAcqType)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'txtAcqType
        '
        Me.txtAcqType.BackColor = System.Drawing.Color.AliceBlue
        Me.txtAcqType.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txtAcqType, "txtAcqType")
        Me.txtAcqType.Name = "txtAcqType"
        Me.txtAcqType.ReadOnly = True
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Name = "Label3"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Name = "Label6"
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.SplitContainer1)
        resources.ApplyResources(Me.Panel3, "Panel3")
        Me.Panel3.Name = "Panel3"
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.Panel3)
        Me.Panel4.Controls.Add(Me.Panel2)
        Me.Panel4.Controls.Add(Me.Panel1)
        Me.Panel4.Controls.Add(MnsCheck)
        resources.ApplyResources(Me.Panel4, "Panel4")
        Me.Panel4.Name = "Panel4"
        '
        'MCheckin
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ContextMenuStrip = Me.cmsMenu
        Me.Controls.Add(Me.Panel4)
        Me.Name = "MCheckin"
        MnsCheck.ResumeLayout(False)
        MnsCheck.PerformLayout()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.Panel2.PerformLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.cmsMenu.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents smiCheckin As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents CmbGotoPage As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents cmdCheckin As System.Windows.Forms.Button
    Friend WithEvents cmdItem As System.Windows.Forms.Button
    Friend WithEvents tsmPrintallBind As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents smiUndoCheck As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmCkReport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents smiAdd As System.Windows.Forms.ToolStripMenuItem
End Class
