<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DlgSetAcqTypePolicy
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
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.IDType = New System.Windows.Forms.Label()
        Me.flagtpye = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.ckDISN = New System.Windows.Forms.CheckBox()
        Me.ckDTitle = New System.Windows.Forms.CheckBox()
        Me.ckDAuthor = New System.Windows.Forms.CheckBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.ckQuantity = New System.Windows.Forms.CheckBox()
        Me.ckONum = New System.Windows.Forms.CheckBox()
        Me.ckReason = New System.Windows.Forms.CheckBox()
        Me.ckCoverPrice = New System.Windows.Forms.CheckBox()
        Me.ckBudget = New System.Windows.Forms.CheckBox()
        Me.ckEdition = New System.Windows.Forms.CheckBox()
        Me.ckYear = New System.Windows.Forms.CheckBox()
        Me.ckNote = New System.Windows.Forms.CheckBox()
        Me.ckLocation = New System.Windows.Forms.CheckBox()
        Me.ckExpiredate = New System.Windows.Forms.CheckBox()
        Me.ckIEvi = New System.Windows.Forms.CheckBox()
        Me.ckLangcode = New System.Windows.Forms.CheckBox()
        Me.ckUnit = New System.Windows.Forms.CheckBox()
        Me.ckCopy = New System.Windows.Forms.CheckBox()
        Me.ckISN = New System.Windows.Forms.CheckBox()
        Me.ckINum = New System.Windows.Forms.CheckBox()
        Me.ckPublisher = New System.Windows.Forms.CheckBox()
        Me.ckVendor = New System.Windows.Forms.CheckBox()
        Me.ckUnitID = New System.Windows.Forms.CheckBox()
        Me.ckAuthor = New System.Windows.Forms.CheckBox()
        Me.ckOEvi = New System.Windows.Forms.CheckBox()
        Me.ckPrio = New System.Windows.Forms.CheckBox()
        Me.ckNetPrice = New System.Windows.Forms.CheckBox()
        Me.ckTitle = New System.Windows.Forms.CheckBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.plPreCat = New System.Windows.Forms.Panel()
        Me.iconMarc = New System.Windows.Forms.PictureBox()
        Me.btMarc = New System.Windows.Forms.Button()
        Me.tb008 = New System.Windows.Forms.TextBox()
        Me.tbPrecat = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btCancel = New System.Windows.Forms.Button()
        Me.btOK = New System.Windows.Forms.Button()
        Me.cbSlashbudget = New System.Windows.Forms.CheckBox()
        Me.cbPrecat = New System.Windows.Forms.CheckBox()
        Me.cbContinue = New System.Windows.Forms.CheckBox()
        Me.tbDecription = New System.Windows.Forms.TextBox()
        Me.tbNameEng = New System.Windows.Forms.TextBox()
        Me.tbNameThai = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.pnlBackground.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.plPreCat.SuspendLayout()
        CType(Me.iconMarc, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.Panel1)
        Me.pnlBackground.Size = New System.Drawing.Size(506, 577)
        '
        'lblTitle
        '
        Me.lblTitle.Size = New System.Drawing.Size(242, 20)
        Me.lblTitle.Text = "TypePolicy"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.IDType)
        Me.Panel1.Controls.Add(Me.flagtpye)
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(2, 2)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(502, 573)
        Me.Panel1.TabIndex = 0
        '
        'IDType
        '
        Me.IDType.AutoSize = True
        Me.IDType.Location = New System.Drawing.Point(510, 109)
        Me.IDType.Name = "IDType"
        Me.IDType.Size = New System.Drawing.Size(0, 16)
        Me.IDType.TabIndex = 6
        Me.IDType.Visible = False
        '
        'flagtpye
        '
        Me.flagtpye.AutoSize = True
        Me.flagtpye.Location = New System.Drawing.Point(492, 36)
        Me.flagtpye.Name = "flagtpye"
        Me.flagtpye.Size = New System.Drawing.Size(0, 16)
        Me.flagtpye.TabIndex = 5
        Me.flagtpye.Visible = False
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.GroupBox2)
        Me.Panel2.Controls.Add(Me.GroupBox1)
        Me.Panel2.Controls.Add(Me.Label5)
        Me.Panel2.Controls.Add(Me.plPreCat)
        Me.Panel2.Controls.Add(Me.btCancel)
        Me.Panel2.Controls.Add(Me.btOK)
        Me.Panel2.Controls.Add(Me.cbSlashbudget)
        Me.Panel2.Controls.Add(Me.cbPrecat)
        Me.Panel2.Controls.Add(Me.cbContinue)
        Me.Panel2.Controls.Add(Me.tbDecription)
        Me.Panel2.Controls.Add(Me.tbNameEng)
        Me.Panel2.Controls.Add(Me.tbNameThai)
        Me.Panel2.Controls.Add(Me.Label6)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(502, 573)
        Me.Panel2.TabIndex = 4
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.ckDISN)
        Me.GroupBox2.Controls.Add(Me.ckDTitle)
        Me.GroupBox2.Controls.Add(Me.ckDAuthor)
        Me.GroupBox2.Location = New System.Drawing.Point(9, 477)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(487, 55)
        Me.GroupBox2.TabIndex = 8
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Duplicate Field"
        '
        'ckDISN
        '
        Me.ckDISN.AutoSize = True
        Me.ckDISN.Location = New System.Drawing.Point(245, 22)
        Me.ckDISN.Name = "ckDISN"
        Me.ckDISN.Size = New System.Drawing.Size(47, 20)
        Me.ckDISN.TabIndex = 1
        Me.ckDISN.Text = "ISN"
        Me.ckDISN.UseVisualStyleBackColor = True
        '
        'ckDTitle
        '
        Me.ckDTitle.AutoSize = True
        Me.ckDTitle.Location = New System.Drawing.Point(11, 22)
        Me.ckDTitle.Name = "ckDTitle"
        Me.ckDTitle.Size = New System.Drawing.Size(52, 20)
        Me.ckDTitle.TabIndex = 1
        Me.ckDTitle.Text = "Title"
        Me.ckDTitle.UseVisualStyleBackColor = True
        '
        'ckDAuthor
        '
        Me.ckDAuthor.AutoSize = True
        Me.ckDAuthor.Location = New System.Drawing.Point(126, 22)
        Me.ckDAuthor.Name = "ckDAuthor"
        Me.ckDAuthor.Size = New System.Drawing.Size(65, 20)
        Me.ckDAuthor.TabIndex = 1
        Me.ckDAuthor.Text = "Author"
        Me.ckDAuthor.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.ckQuantity)
        Me.GroupBox1.Controls.Add(Me.ckONum)
        Me.GroupBox1.Controls.Add(Me.ckReason)
        Me.GroupBox1.Controls.Add(Me.ckCoverPrice)
        Me.GroupBox1.Controls.Add(Me.ckBudget)
        Me.GroupBox1.Controls.Add(Me.ckEdition)
        Me.GroupBox1.Controls.Add(Me.ckYear)
        Me.GroupBox1.Controls.Add(Me.ckNote)
        Me.GroupBox1.Controls.Add(Me.ckLocation)
        Me.GroupBox1.Controls.Add(Me.ckExpiredate)
        Me.GroupBox1.Controls.Add(Me.ckIEvi)
        Me.GroupBox1.Controls.Add(Me.ckLangcode)
        Me.GroupBox1.Controls.Add(Me.ckUnit)
        Me.GroupBox1.Controls.Add(Me.ckCopy)
        Me.GroupBox1.Controls.Add(Me.ckISN)
        Me.GroupBox1.Controls.Add(Me.ckINum)
        Me.GroupBox1.Controls.Add(Me.ckPublisher)
        Me.GroupBox1.Controls.Add(Me.ckVendor)
        Me.GroupBox1.Controls.Add(Me.ckUnitID)
        Me.GroupBox1.Controls.Add(Me.ckAuthor)
        Me.GroupBox1.Controls.Add(Me.ckOEvi)
        Me.GroupBox1.Controls.Add(Me.ckPrio)
        Me.GroupBox1.Controls.Add(Me.ckNetPrice)
        Me.GroupBox1.Controls.Add(Me.ckTitle)
        Me.GroupBox1.Location = New System.Drawing.Point(5, 293)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(487, 178)
        Me.GroupBox1.TabIndex = 7
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Necessary Field"
        '
        'ckQuantity
        '
        Me.ckQuantity.AutoSize = True
        Me.ckQuantity.Checked = True
        Me.ckQuantity.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckQuantity.Enabled = False
        Me.ckQuantity.Location = New System.Drawing.Point(14, 126)
        Me.ckQuantity.Name = "ckQuantity"
        Me.ckQuantity.Size = New System.Drawing.Size(74, 20)
        Me.ckQuantity.TabIndex = 1
        Me.ckQuantity.Text = "Quantity"
        Me.ckQuantity.UseVisualStyleBackColor = True
        '
        'ckONum
        '
        Me.ckONum.AutoSize = True
        Me.ckONum.Location = New System.Drawing.Point(14, 152)
        Me.ckONum.Name = "ckONum"
        Me.ckONum.Size = New System.Drawing.Size(109, 20)
        Me.ckONum.TabIndex = 1
        Me.ckONum.Text = "Order Number"
        Me.ckONum.UseVisualStyleBackColor = True
        '
        'ckReason
        '
        Me.ckReason.AutoSize = True
        Me.ckReason.Location = New System.Drawing.Point(14, 100)
        Me.ckReason.Name = "ckReason"
        Me.ckReason.Size = New System.Drawing.Size(69, 20)
        Me.ckReason.TabIndex = 1
        Me.ckReason.Text = "Reason"
        Me.ckReason.UseVisualStyleBackColor = True
        '
        'ckCoverPrice
        '
        Me.ckCoverPrice.AutoSize = True
        Me.ckCoverPrice.Location = New System.Drawing.Point(242, 100)
        Me.ckCoverPrice.Name = "ckCoverPrice"
        Me.ckCoverPrice.Size = New System.Drawing.Size(55, 20)
        Me.ckCoverPrice.TabIndex = 1
        Me.ckCoverPrice.Text = "Price"
        Me.ckCoverPrice.UseVisualStyleBackColor = True
        '
        'ckBudget
        '
        Me.ckBudget.AutoSize = True
        Me.ckBudget.Location = New System.Drawing.Point(129, 126)
        Me.ckBudget.Name = "ckBudget"
        Me.ckBudget.Size = New System.Drawing.Size(66, 20)
        Me.ckBudget.TabIndex = 1
        Me.ckBudget.Text = "Budget"
        Me.ckBudget.UseVisualStyleBackColor = True
        '
        'ckEdition
        '
        Me.ckEdition.AutoSize = True
        Me.ckEdition.Location = New System.Drawing.Point(363, 48)
        Me.ckEdition.Name = "ckEdition"
        Me.ckEdition.Size = New System.Drawing.Size(65, 20)
        Me.ckEdition.TabIndex = 1
        Me.ckEdition.Text = "Edition"
        Me.ckEdition.UseVisualStyleBackColor = True
        '
        'ckYear
        '
        Me.ckYear.AutoSize = True
        Me.ckYear.Location = New System.Drawing.Point(242, 48)
        Me.ckYear.Name = "ckYear"
        Me.ckYear.Size = New System.Drawing.Size(53, 20)
        Me.ckYear.TabIndex = 1
        Me.ckYear.Text = "Year"
        Me.ckYear.UseVisualStyleBackColor = True
        '
        'ckNote
        '
        Me.ckNote.AutoSize = True
        Me.ckNote.Location = New System.Drawing.Point(363, 126)
        Me.ckNote.Name = "ckNote"
        Me.ckNote.Size = New System.Drawing.Size(53, 20)
        Me.ckNote.TabIndex = 1
        Me.ckNote.Text = "Note"
        Me.ckNote.UseVisualStyleBackColor = True
        '
        'ckLocation
        '
        Me.ckLocation.AutoSize = True
        Me.ckLocation.Location = New System.Drawing.Point(363, 74)
        Me.ckLocation.Name = "ckLocation"
        Me.ckLocation.Size = New System.Drawing.Size(74, 20)
        Me.ckLocation.TabIndex = 1
        Me.ckLocation.Text = "Location"
        Me.ckLocation.UseVisualStyleBackColor = True
        '
        'ckExpiredate
        '
        Me.ckExpiredate.AutoSize = True
        Me.ckExpiredate.Location = New System.Drawing.Point(242, 74)
        Me.ckExpiredate.Name = "ckExpiredate"
        Me.ckExpiredate.Size = New System.Drawing.Size(92, 20)
        Me.ckExpiredate.TabIndex = 1
        Me.ckExpiredate.Text = "Expire Date"
        Me.ckExpiredate.UseVisualStyleBackColor = True
        '
        'ckIEvi
        '
        Me.ckIEvi.AutoSize = True
        Me.ckIEvi.Location = New System.Drawing.Point(363, 152)
        Me.ckIEvi.Name = "ckIEvi"
        Me.ckIEvi.Size = New System.Drawing.Size(121, 20)
        Me.ckIEvi.TabIndex = 1
        Me.ckIEvi.Text = "Invoice Evidence"
        Me.ckIEvi.UseVisualStyleBackColor = True
        '
        'ckLangcode
        '
        Me.ckLangcode.AutoSize = True
        Me.ckLangcode.Location = New System.Drawing.Point(14, 48)
        Me.ckLangcode.Name = "ckLangcode"
        Me.ckLangcode.Size = New System.Drawing.Size(82, 20)
        Me.ckLangcode.TabIndex = 1
        Me.ckLangcode.Text = "Language"
        Me.ckLangcode.UseVisualStyleBackColor = True
        '
        'ckUnit
        '
        Me.ckUnit.AutoSize = True
        Me.ckUnit.Location = New System.Drawing.Point(14, 74)
        Me.ckUnit.Name = "ckUnit"
        Me.ckUnit.Size = New System.Drawing.Size(49, 20)
        Me.ckUnit.TabIndex = 1
        Me.ckUnit.Text = "Unit"
        Me.ckUnit.UseVisualStyleBackColor = True
        '
        'ckCopy
        '
        Me.ckCopy.AutoSize = True
        Me.ckCopy.Location = New System.Drawing.Point(129, 74)
        Me.ckCopy.Name = "ckCopy"
        Me.ckCopy.Size = New System.Drawing.Size(55, 20)
        Me.ckCopy.TabIndex = 1
        Me.ckCopy.Text = "Copy"
        Me.ckCopy.UseVisualStyleBackColor = True
        '
        'ckISN
        '
        Me.ckISN.AutoSize = True
        Me.ckISN.Location = New System.Drawing.Point(363, 22)
        Me.ckISN.Name = "ckISN"
        Me.ckISN.Size = New System.Drawing.Size(47, 20)
        Me.ckISN.TabIndex = 1
        Me.ckISN.Text = "ISN"
        Me.ckISN.UseVisualStyleBackColor = True
        '
        'ckINum
        '
        Me.ckINum.AutoSize = True
        Me.ckINum.Location = New System.Drawing.Point(242, 152)
        Me.ckINum.Name = "ckINum"
        Me.ckINum.Size = New System.Drawing.Size(116, 20)
        Me.ckINum.TabIndex = 1
        Me.ckINum.Text = "Invoice Number"
        Me.ckINum.UseVisualStyleBackColor = True
        '
        'ckPublisher
        '
        Me.ckPublisher.AutoSize = True
        Me.ckPublisher.Location = New System.Drawing.Point(129, 48)
        Me.ckPublisher.Name = "ckPublisher"
        Me.ckPublisher.Size = New System.Drawing.Size(79, 20)
        Me.ckPublisher.TabIndex = 1
        Me.ckPublisher.Text = "Publisher"
        Me.ckPublisher.UseVisualStyleBackColor = True
        '
        'ckVendor
        '
        Me.ckVendor.AutoSize = True
        Me.ckVendor.Location = New System.Drawing.Point(129, 100)
        Me.ckVendor.Name = "ckVendor"
        Me.ckVendor.Size = New System.Drawing.Size(68, 20)
        Me.ckVendor.TabIndex = 1
        Me.ckVendor.Text = "Vendor"
        Me.ckVendor.UseVisualStyleBackColor = True
        '
        'ckUnitID
        '
        Me.ckUnitID.AutoSize = True
        Me.ckUnitID.Location = New System.Drawing.Point(242, 126)
        Me.ckUnitID.Name = "ckUnitID"
        Me.ckUnitID.Size = New System.Drawing.Size(92, 20)
        Me.ckUnitID.TabIndex = 1
        Me.ckUnitID.Text = "Budget Unit"
        Me.ckUnitID.UseVisualStyleBackColor = True
        '
        'ckAuthor
        '
        Me.ckAuthor.AutoSize = True
        Me.ckAuthor.Location = New System.Drawing.Point(242, 22)
        Me.ckAuthor.Name = "ckAuthor"
        Me.ckAuthor.Size = New System.Drawing.Size(65, 20)
        Me.ckAuthor.TabIndex = 1
        Me.ckAuthor.Text = "Author"
        Me.ckAuthor.UseVisualStyleBackColor = True
        '
        'ckOEvi
        '
        Me.ckOEvi.AutoSize = True
        Me.ckOEvi.Location = New System.Drawing.Point(129, 152)
        Me.ckOEvi.Name = "ckOEvi"
        Me.ckOEvi.Size = New System.Drawing.Size(114, 20)
        Me.ckOEvi.TabIndex = 1
        Me.ckOEvi.Text = "Order Evidence"
        Me.ckOEvi.UseVisualStyleBackColor = True
        '
        'ckPrio
        '
        Me.ckPrio.AutoSize = True
        Me.ckPrio.Checked = True
        Me.ckPrio.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckPrio.Enabled = False
        Me.ckPrio.Location = New System.Drawing.Point(14, 22)
        Me.ckPrio.Name = "ckPrio"
        Me.ckPrio.Size = New System.Drawing.Size(67, 20)
        Me.ckPrio.TabIndex = 1
        Me.ckPrio.Text = "Priority"
        Me.ckPrio.UseVisualStyleBackColor = True
        '
        'ckNetPrice
        '
        Me.ckNetPrice.AutoSize = True
        Me.ckNetPrice.Location = New System.Drawing.Point(363, 100)
        Me.ckNetPrice.Name = "ckNetPrice"
        Me.ckNetPrice.Size = New System.Drawing.Size(78, 20)
        Me.ckNetPrice.TabIndex = 1
        Me.ckNetPrice.Text = "Net Price"
        Me.ckNetPrice.UseVisualStyleBackColor = True
        '
        'ckTitle
        '
        Me.ckTitle.AutoSize = True
        Me.ckTitle.Checked = True
        Me.ckTitle.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckTitle.Enabled = False
        Me.ckTitle.Location = New System.Drawing.Point(129, 22)
        Me.ckTitle.Name = "ckTitle"
        Me.ckTitle.Size = New System.Drawing.Size(52, 20)
        Me.ckTitle.TabIndex = 1
        Me.ckTitle.Text = "Title"
        Me.ckTitle.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.Red
        Me.Label5.Location = New System.Drawing.Point(457, 20)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(16, 16)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "*"
        '
        'plPreCat
        '
        Me.plPreCat.Controls.Add(Me.iconMarc)
        Me.plPreCat.Controls.Add(Me.btMarc)
        Me.plPreCat.Controls.Add(Me.tb008)
        Me.plPreCat.Controls.Add(Me.tbPrecat)
        Me.plPreCat.Controls.Add(Me.Label7)
        Me.plPreCat.Controls.Add(Me.Label4)
        Me.plPreCat.Controls.Add(Me.Label3)
        Me.plPreCat.Location = New System.Drawing.Point(4, 185)
        Me.plPreCat.Name = "plPreCat"
        Me.plPreCat.Size = New System.Drawing.Size(493, 102)
        Me.plPreCat.TabIndex = 4
        '
        'iconMarc
        '
        Me.iconMarc.BackgroundImage = Global.Acquisition.My.Resources.Resources.warning_circle
        Me.iconMarc.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.iconMarc.Location = New System.Drawing.Point(202, 71)
        Me.iconMarc.Name = "iconMarc"
        Me.iconMarc.Size = New System.Drawing.Size(24, 24)
        Me.iconMarc.TabIndex = 3
        Me.iconMarc.TabStop = False
        '
        'btMarc
        '
        Me.btMarc.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btMarc.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btMarc.Location = New System.Drawing.Point(121, 71)
        Me.btMarc.Name = "btMarc"
        Me.btMarc.Size = New System.Drawing.Size(75, 23)
        Me.btMarc.TabIndex = 2
        Me.btMarc.Text = "Set"
        Me.btMarc.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.btMarc.UseVisualStyleBackColor = True
        '
        'tb008
        '
        Me.tb008.Location = New System.Drawing.Point(122, 37)
        Me.tb008.Name = "tb008"
        Me.tb008.Size = New System.Drawing.Size(324, 23)
        Me.tb008.TabIndex = 1
        '
        'tbPrecat
        '
        Me.tbPrecat.Location = New System.Drawing.Point(122, 3)
        Me.tbPrecat.Name = "tbPrecat"
        Me.tbPrecat.Size = New System.Drawing.Size(324, 23)
        Me.tbPrecat.TabIndex = 0
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(37, 71)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(78, 18)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "Marc21"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(38, 37)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(78, 18)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "008"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(41, 5)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(75, 18)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Leader"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btCancel
        '
        Me.btCancel.Location = New System.Drawing.Point(257, 541)
        Me.btCancel.Name = "btCancel"
        Me.btCancel.Size = New System.Drawing.Size(75, 23)
        Me.btCancel.TabIndex = 7
        Me.btCancel.Text = "Cancel"
        Me.btCancel.UseVisualStyleBackColor = True
        '
        'btOK
        '
        Me.btOK.Location = New System.Drawing.Point(138, 541)
        Me.btOK.Name = "btOK"
        Me.btOK.Size = New System.Drawing.Size(75, 23)
        Me.btOK.TabIndex = 6
        Me.btOK.Text = "OK"
        Me.btOK.UseVisualStyleBackColor = True
        '
        'cbSlashbudget
        '
        Me.cbSlashbudget.AutoSize = True
        Me.cbSlashbudget.Checked = True
        Me.cbSlashbudget.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbSlashbudget.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cbSlashbudget.Location = New System.Drawing.Point(301, 159)
        Me.cbSlashbudget.Name = "cbSlashbudget"
        Me.cbSlashbudget.Size = New System.Drawing.Size(101, 20)
        Me.cbSlashbudget.TabIndex = 5
        Me.cbSlashbudget.Text = "Slash budget"
        Me.cbSlashbudget.UseVisualStyleBackColor = True
        '
        'cbPrecat
        '
        Me.cbPrecat.AutoSize = True
        Me.cbPrecat.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cbPrecat.Location = New System.Drawing.Point(221, 159)
        Me.cbPrecat.Name = "cbPrecat"
        Me.cbPrecat.Size = New System.Drawing.Size(63, 20)
        Me.cbPrecat.TabIndex = 4
        Me.cbPrecat.Text = "Precat"
        Me.cbPrecat.UseVisualStyleBackColor = True
        '
        'cbContinue
        '
        Me.cbContinue.AutoSize = True
        Me.cbContinue.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cbContinue.Location = New System.Drawing.Point(127, 159)
        Me.cbContinue.Name = "cbContinue"
        Me.cbContinue.Size = New System.Drawing.Size(77, 20)
        Me.cbContinue.TabIndex = 3
        Me.cbContinue.Text = "Continue"
        Me.cbContinue.UseVisualStyleBackColor = True
        '
        'tbDecription
        '
        Me.tbDecription.Location = New System.Drawing.Point(125, 84)
        Me.tbDecription.Multiline = True
        Me.tbDecription.Name = "tbDecription"
        Me.tbDecription.Size = New System.Drawing.Size(326, 59)
        Me.tbDecription.TabIndex = 2
        '
        'tbNameEng
        '
        Me.tbNameEng.Location = New System.Drawing.Point(125, 50)
        Me.tbNameEng.Name = "tbNameEng"
        Me.tbNameEng.Size = New System.Drawing.Size(326, 23)
        Me.tbNameEng.TabIndex = 1
        '
        'tbNameThai
        '
        Me.tbNameThai.Location = New System.Drawing.Point(125, 17)
        Me.tbNameThai.Name = "tbNameThai"
        Me.tbNameThai.Size = New System.Drawing.Size(326, 23)
        Me.tbNameThai.TabIndex = 0
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(9, 86)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(110, 18)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "Decription"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(9, 53)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(110, 18)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Type name (Eng)"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(6, 17)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(113, 23)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Type name (Thai)"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'DlgSetAcqTypePolicy
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        ' At its designed size: Mono measures the default font smaller than 7x16 and shrank it.
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(510, 601)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DlgSetAcqTypePolicy"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "TypePolicy"
        Me.pnlBackground.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.plPreCat.ResumeLayout(False)
        Me.plPreCat.PerformLayout()
        CType(Me.iconMarc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btCancel As System.Windows.Forms.Button
    Friend WithEvents btOK As System.Windows.Forms.Button
    Friend WithEvents tbNameThai As System.Windows.Forms.TextBox
    Friend WithEvents tbNameEng As System.Windows.Forms.TextBox
    Friend WithEvents cbContinue As System.Windows.Forms.CheckBox
    Friend WithEvents cbPrecat As System.Windows.Forms.CheckBox
    Friend WithEvents tbPrecat As System.Windows.Forms.TextBox
    Friend WithEvents tb008 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents plPreCat As System.Windows.Forms.Panel
    Friend WithEvents flagtpye As System.Windows.Forms.Label
    Friend WithEvents IDType As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cbSlashbudget As System.Windows.Forms.CheckBox
    Friend WithEvents tbDecription As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents ckDISN As System.Windows.Forms.CheckBox
    Friend WithEvents ckDTitle As System.Windows.Forms.CheckBox
    Friend WithEvents ckDAuthor As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents ckQuantity As System.Windows.Forms.CheckBox
    Friend WithEvents ckONum As System.Windows.Forms.CheckBox
    Friend WithEvents ckCoverPrice As System.Windows.Forms.CheckBox
    Friend WithEvents ckBudget As System.Windows.Forms.CheckBox
    Friend WithEvents ckIEvi As System.Windows.Forms.CheckBox
    Friend WithEvents ckLangcode As System.Windows.Forms.CheckBox
    Friend WithEvents ckCopy As System.Windows.Forms.CheckBox
    Friend WithEvents ckISN As System.Windows.Forms.CheckBox
    Friend WithEvents ckINum As System.Windows.Forms.CheckBox
    Friend WithEvents ckVendor As System.Windows.Forms.CheckBox
    Friend WithEvents ckUnitID As System.Windows.Forms.CheckBox
    Friend WithEvents ckAuthor As System.Windows.Forms.CheckBox
    Friend WithEvents ckOEvi As System.Windows.Forms.CheckBox
    Friend WithEvents ckPrio As System.Windows.Forms.CheckBox
    Friend WithEvents ckNetPrice As System.Windows.Forms.CheckBox
    Friend WithEvents ckTitle As System.Windows.Forms.CheckBox
    Friend WithEvents ckPublisher As System.Windows.Forms.CheckBox
    Friend WithEvents ckNote As System.Windows.Forms.CheckBox
    Friend WithEvents ckExpiredate As System.Windows.Forms.CheckBox
    Friend WithEvents ckUnit As System.Windows.Forms.CheckBox
    Friend WithEvents ckReason As System.Windows.Forms.CheckBox
    Friend WithEvents ckEdition As System.Windows.Forms.CheckBox
    Friend WithEvents ckYear As System.Windows.Forms.CheckBox
    Friend WithEvents ckLocation As System.Windows.Forms.CheckBox
    Friend WithEvents btMarc As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents iconMarc As System.Windows.Forms.PictureBox
End Class
