<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DlgMerge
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
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle25 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle26 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle27 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle28 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle29 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DlgMerge))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.dgvSuggestion = New System.Windows.Forms.DataGridView()
        Me.ColCheck = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ColNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColPRIO = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColSGID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColPic = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ColRepeatNote = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColComplete = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCompleteComment = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColitemTitle = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColISBN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColVDNAME = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColYEAR = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColEDITION = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colquantity = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColPRICE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colunitname = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colupid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColSUGGESTUSERID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Collangcode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Coltitle = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colauthor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColSGPUBLISHER = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colprioid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colmattype = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Collocation = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lbllocation = New System.Windows.Forms.Label()
        Me.lblprio = New System.Windows.Forms.Label()
        Me.lblmattype = New System.Windows.Forms.Label()
        Me.lblUpid = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cmbTitle = New System.Windows.Forms.ComboBox()
        Me.cmbAuthor = New System.Windows.Forms.ComboBox()
        Me.cmbISBN = New System.Windows.Forms.ComboBox()
        Me.cmbEdition = New System.Windows.Forms.ComboBox()
        Me.cmbYear = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cmbPublisher = New System.Windows.Forms.ComboBox()
        Me.cmbPrice = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.dgvEditMerge = New System.Windows.Forms.DataGridView()
        Me.ColNO2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColSGID2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Coluserid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColUSER2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Coldate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColQTY2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColQTYORDER = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.pnlBackground.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Panel4.SuspendLayout()
        CType(Me.dgvSuggestion, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.dgvEditMerge, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.Panel2)
        Me.pnlBackground.Controls.Add(Me.GroupBox1)
        Me.pnlBackground.Controls.Add(Me.Panel1)
        resources.ApplyResources(Me.pnlBackground, "pnlBackground")
        '
        'lblTitle
        '
        resources.ApplyResources(Me.lblTitle, "lblTitle")
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Panel4)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.dgvSuggestion)
        resources.ApplyResources(Me.Panel4, "Panel4")
        Me.Panel4.Name = "Panel4"
        '
        'dgvSuggestion
        '
        Me.dgvSuggestion.AllowUserToAddRows = False
        Me.dgvSuggestion.AllowUserToDeleteRows = False
        Me.dgvSuggestion.AllowUserToResizeRows = False
        DataGridViewCellStyle16.BackColor = System.Drawing.Color.AliceBlue
        Me.dgvSuggestion.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle16
        Me.dgvSuggestion.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.DisplayedCells
        Me.dgvSuggestion.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle17.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle17.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle17.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle17.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle17.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle17.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvSuggestion.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle17
        Me.dgvSuggestion.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvSuggestion.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColCheck, Me.ColNo, Me.ColPRIO, Me.ColSGID, Me.ColPic, Me.ColRepeatNote, Me.ColComplete, Me.ColCompleteComment, Me.ColitemTitle, Me.ColISBN, Me.ColVDNAME, Me.ColYEAR, Me.ColEDITION, Me.Colquantity, Me.ColPRICE, Me.Colunitname, Me.Colupid, Me.ColSUGGESTUSERID, Me.Collangcode, Me.Coltitle, Me.Colauthor, Me.ColSGPUBLISHER, Me.Colprioid, Me.Colmattype, Me.Collocation})
        resources.ApplyResources(Me.dgvSuggestion, "dgvSuggestion")
        Me.dgvSuggestion.MultiSelect = False
        Me.dgvSuggestion.Name = "dgvSuggestion"
        Me.dgvSuggestion.ReadOnly = True
        Me.dgvSuggestion.RowHeadersVisible = False
        DataGridViewCellStyle18.BackColor = System.Drawing.Color.White
        Me.dgvSuggestion.RowsDefaultCellStyle = DataGridViewCellStyle18
        Me.dgvSuggestion.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'ColCheck
        '
        Me.ColCheck.Frozen = True
        resources.ApplyResources(Me.ColCheck, "ColCheck")
        Me.ColCheck.Name = "ColCheck"
        Me.ColCheck.ReadOnly = True
        '
        'ColNo
        '
        Me.ColNo.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.ColNo.DefaultCellStyle = DataGridViewCellStyle19
        resources.ApplyResources(Me.ColNo, "ColNo")
        Me.ColNo.Name = "ColNo"
        Me.ColNo.ReadOnly = True
        '
        'ColPRIO
        '
        Me.ColPRIO.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.ColPRIO.DataPropertyName = "PRIONAME"
        resources.ApplyResources(Me.ColPRIO, "ColPRIO")
        Me.ColPRIO.Name = "ColPRIO"
        Me.ColPRIO.ReadOnly = True
        '
        'ColSGID
        '
        Me.ColSGID.DataPropertyName = "SGID"
        resources.ApplyResources(Me.ColSGID, "ColSGID")
        Me.ColSGID.Name = "ColSGID"
        Me.ColSGID.ReadOnly = True
        '
        'ColPic
        '
        Me.ColPic.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.ColPic.DataPropertyName = "Complete"
        resources.ApplyResources(Me.ColPic, "ColPic")
        Me.ColPic.Name = "ColPic"
        Me.ColPic.ReadOnly = True
        '
        'ColRepeatNote
        '
        Me.ColRepeatNote.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.ColRepeatNote.DataPropertyName = "repeatflag"
        resources.ApplyResources(Me.ColRepeatNote, "ColRepeatNote")
        Me.ColRepeatNote.Name = "ColRepeatNote"
        Me.ColRepeatNote.ReadOnly = True
        '
        'ColComplete
        '
        Me.ColComplete.DataPropertyName = "ToolTip"
        resources.ApplyResources(Me.ColComplete, "ColComplete")
        Me.ColComplete.Name = "ColComplete"
        Me.ColComplete.ReadOnly = True
        '
        'ColCompleteComment
        '
        Me.ColCompleteComment.DataPropertyName = "CompleteComment"
        resources.ApplyResources(Me.ColCompleteComment, "ColCompleteComment")
        Me.ColCompleteComment.Name = "ColCompleteComment"
        Me.ColCompleteComment.ReadOnly = True
        '
        'ColitemTitle
        '
        Me.ColitemTitle.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColitemTitle.DataPropertyName = "itemTitle"
        resources.ApplyResources(Me.ColitemTitle, "ColitemTitle")
        Me.ColitemTitle.Name = "ColitemTitle"
        Me.ColitemTitle.ReadOnly = True
        '
        'ColISBN
        '
        Me.ColISBN.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.ColISBN.DataPropertyName = "ISBN"
        resources.ApplyResources(Me.ColISBN, "ColISBN")
        Me.ColISBN.Name = "ColISBN"
        Me.ColISBN.ReadOnly = True
        '
        'ColVDNAME
        '
        Me.ColVDNAME.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.ColVDNAME.DataPropertyName = "PUBLISHER"
        resources.ApplyResources(Me.ColVDNAME, "ColVDNAME")
        Me.ColVDNAME.Name = "ColVDNAME"
        Me.ColVDNAME.ReadOnly = True
        '
        'ColYEAR
        '
        Me.ColYEAR.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.ColYEAR.DataPropertyName = "YEAR"
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.ColYEAR.DefaultCellStyle = DataGridViewCellStyle20
        resources.ApplyResources(Me.ColYEAR, "ColYEAR")
        Me.ColYEAR.Name = "ColYEAR"
        Me.ColYEAR.ReadOnly = True
        '
        'ColEDITION
        '
        Me.ColEDITION.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.ColEDITION.DataPropertyName = "EDITION"
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.ColEDITION.DefaultCellStyle = DataGridViewCellStyle21
        resources.ApplyResources(Me.ColEDITION, "ColEDITION")
        Me.ColEDITION.Name = "ColEDITION"
        Me.ColEDITION.ReadOnly = True
        '
        'Colquantity
        '
        Me.Colquantity.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.Colquantity.DataPropertyName = "quantity"
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.Colquantity.DefaultCellStyle = DataGridViewCellStyle22
        resources.ApplyResources(Me.Colquantity, "Colquantity")
        Me.Colquantity.Name = "Colquantity"
        Me.Colquantity.ReadOnly = True
        '
        'ColPRICE
        '
        Me.ColPRICE.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.ColPRICE.DataPropertyName = "PRICE"
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        DataGridViewCellStyle23.Format = "N2"
        DataGridViewCellStyle23.NullValue = Nothing
        Me.ColPRICE.DefaultCellStyle = DataGridViewCellStyle23
        resources.ApplyResources(Me.ColPRICE, "ColPRICE")
        Me.ColPRICE.Name = "ColPRICE"
        Me.ColPRICE.ReadOnly = True
        '
        'Colunitname
        '
        Me.Colunitname.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.Colunitname.DataPropertyName = "unitname"
        resources.ApplyResources(Me.Colunitname, "Colunitname")
        Me.Colunitname.Name = "Colunitname"
        Me.Colunitname.ReadOnly = True
        '
        'Colupid
        '
        Me.Colupid.DataPropertyName = "upid"
        resources.ApplyResources(Me.Colupid, "Colupid")
        Me.Colupid.Name = "Colupid"
        Me.Colupid.ReadOnly = True
        '
        'ColSUGGESTUSERID
        '
        resources.ApplyResources(Me.ColSUGGESTUSERID, "ColSUGGESTUSERID")
        Me.ColSUGGESTUSERID.Name = "ColSUGGESTUSERID"
        Me.ColSUGGESTUSERID.ReadOnly = True
        '
        'Collangcode
        '
        resources.ApplyResources(Me.Collangcode, "Collangcode")
        Me.Collangcode.Name = "Collangcode"
        Me.Collangcode.ReadOnly = True
        '
        'Coltitle
        '
        resources.ApplyResources(Me.Coltitle, "Coltitle")
        Me.Coltitle.Name = "Coltitle"
        Me.Coltitle.ReadOnly = True
        '
        'Colauthor
        '
        resources.ApplyResources(Me.Colauthor, "Colauthor")
        Me.Colauthor.Name = "Colauthor"
        Me.Colauthor.ReadOnly = True
        '
        'ColSGPUBLISHER
        '
        resources.ApplyResources(Me.ColSGPUBLISHER, "ColSGPUBLISHER")
        Me.ColSGPUBLISHER.Name = "ColSGPUBLISHER"
        Me.ColSGPUBLISHER.ReadOnly = True
        '
        'Colprioid
        '
        resources.ApplyResources(Me.Colprioid, "Colprioid")
        Me.Colprioid.Name = "Colprioid"
        Me.Colprioid.ReadOnly = True
        '
        'Colmattype
        '
        resources.ApplyResources(Me.Colmattype, "Colmattype")
        Me.Colmattype.Name = "Colmattype"
        Me.Colmattype.ReadOnly = True
        '
        'Collocation
        '
        resources.ApplyResources(Me.Collocation, "Collocation")
        Me.Collocation.Name = "Collocation"
        Me.Collocation.ReadOnly = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.TableLayoutPanel2)
        Me.Panel1.Controls.Add(Me.lbllocation)
        Me.Panel1.Controls.Add(Me.lblprio)
        Me.Panel1.Controls.Add(Me.lblmattype)
        Me.Panel1.Controls.Add(Me.lblUpid)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'lbllocation
        '
        resources.ApplyResources(Me.lbllocation, "lbllocation")
        Me.lbllocation.Name = "lbllocation"
        '
        'lblprio
        '
        resources.ApplyResources(Me.lblprio, "lblprio")
        Me.lblprio.Name = "lblprio"
        '
        'lblmattype
        '
        resources.ApplyResources(Me.lblmattype, "lblmattype")
        Me.lblmattype.Name = "lblmattype"
        '
        'lblUpid
        '
        resources.ApplyResources(Me.lblUpid, "lblUpid")
        Me.lblUpid.Name = "lblUpid"
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.ForeColor = System.Drawing.Color.Red
        Me.Label9.Name = "Label9"
        '
        'btnSave
        '
        resources.ApplyResources(Me.btnSave, "btnSave")
        Me.btnSave.Name = "btnSave"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        resources.ApplyResources(Me.btnCancel, "btnCancel")
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Controls.Add(Me.TableLayoutPanel1)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.Label1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label2, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label3, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Label4, 0, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.Label5, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Label6, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.cmbTitle, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.cmbAuthor, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.cmbISBN, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.cmbEdition, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.cmbYear, 1, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.Label7, 0, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.cmbPublisher, 1, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.cmbPrice, 1, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.Label8, 2, 5)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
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
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'cmbTitle
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.cmbTitle, 2)
        Me.cmbTitle.FormattingEnabled = True
        resources.ApplyResources(Me.cmbTitle, "cmbTitle")
        Me.cmbTitle.Name = "cmbTitle"
        '
        'cmbAuthor
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.cmbAuthor, 2)
        Me.cmbAuthor.FormattingEnabled = True
        resources.ApplyResources(Me.cmbAuthor, "cmbAuthor")
        Me.cmbAuthor.Name = "cmbAuthor"
        '
        'cmbISBN
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.cmbISBN, 2)
        Me.cmbISBN.FormattingEnabled = True
        resources.ApplyResources(Me.cmbISBN, "cmbISBN")
        Me.cmbISBN.Name = "cmbISBN"
        '
        'cmbEdition
        '
        Me.cmbEdition.FormattingEnabled = True
        resources.ApplyResources(Me.cmbEdition, "cmbEdition")
        Me.cmbEdition.Name = "cmbEdition"
        '
        'cmbYear
        '
        Me.cmbYear.FormattingEnabled = True
        resources.ApplyResources(Me.cmbYear, "cmbYear")
        Me.cmbYear.Name = "cmbYear"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'cmbPublisher
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.cmbPublisher, 2)
        Me.cmbPublisher.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPublisher.FormattingEnabled = True
        resources.ApplyResources(Me.cmbPublisher, "cmbPublisher")
        Me.cmbPublisher.Name = "cmbPublisher"
        '
        'cmbPrice
        '
        Me.cmbPrice.FormattingEnabled = True
        resources.ApplyResources(Me.cmbPrice, "cmbPrice")
        Me.cmbPrice.Name = "cmbPrice"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'GroupBox3
        '
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Controls.Add(Me.Panel3)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.dgvEditMerge)
        resources.ApplyResources(Me.Panel3, "Panel3")
        Me.Panel3.Name = "Panel3"
        '
        'dgvEditMerge
        '
        Me.dgvEditMerge.AllowUserToAddRows = False
        Me.dgvEditMerge.AllowUserToDeleteRows = False
        Me.dgvEditMerge.AllowUserToOrderColumns = True
        Me.dgvEditMerge.AllowUserToResizeRows = False
        Me.dgvEditMerge.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCellsExceptHeader
        Me.dgvEditMerge.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle24.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle24.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle24.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle24.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle24.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle24.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvEditMerge.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle24
        resources.ApplyResources(Me.dgvEditMerge, "dgvEditMerge")
        Me.dgvEditMerge.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColNO2, Me.ColSGID2, Me.Coluserid, Me.ColUSER2, Me.Coldate, Me.ColQTY2, Me.ColQTYORDER})
        DataGridViewCellStyle25.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle25.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle25.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle25.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle25.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle25.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle25.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvEditMerge.DefaultCellStyle = DataGridViewCellStyle25
        Me.dgvEditMerge.MultiSelect = False
        Me.dgvEditMerge.Name = "dgvEditMerge"
        Me.dgvEditMerge.RowHeadersVisible = False
        Me.dgvEditMerge.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'ColNO2
        '
        DataGridViewCellStyle26.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.ColNO2.DefaultCellStyle = DataGridViewCellStyle26
        resources.ApplyResources(Me.ColNO2, "ColNO2")
        Me.ColNO2.Name = "ColNO2"
        Me.ColNO2.ReadOnly = True
        '
        'ColSGID2
        '
        resources.ApplyResources(Me.ColSGID2, "ColSGID2")
        Me.ColSGID2.Name = "ColSGID2"
        '
        'Coluserid
        '
        resources.ApplyResources(Me.Coluserid, "Coluserid")
        Me.Coluserid.Name = "Coluserid"
        '
        'ColUSER2
        '
        Me.ColUSER2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle27.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        Me.ColUSER2.DefaultCellStyle = DataGridViewCellStyle27
        resources.ApplyResources(Me.ColUSER2, "ColUSER2")
        Me.ColUSER2.Name = "ColUSER2"
        Me.ColUSER2.ReadOnly = True
        '
        'Coldate
        '
        Me.Coldate.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        resources.ApplyResources(Me.Coldate, "Coldate")
        Me.Coldate.Name = "Coldate"
        '
        'ColQTY2
        '
        DataGridViewCellStyle28.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        DataGridViewCellStyle28.Format = "N0"
        DataGridViewCellStyle28.NullValue = Nothing
        Me.ColQTY2.DefaultCellStyle = DataGridViewCellStyle28
        resources.ApplyResources(Me.ColQTY2, "ColQTY2")
        Me.ColQTY2.Name = "ColQTY2"
        Me.ColQTY2.ReadOnly = True
        '
        'ColQTYORDER
        '
        Me.ColQTYORDER.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridViewCellStyle29.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        DataGridViewCellStyle29.BackColor = System.Drawing.SystemColors.Info
        DataGridViewCellStyle29.ForeColor = System.Drawing.Color.Red
        DataGridViewCellStyle29.Format = "N0"
        DataGridViewCellStyle29.NullValue = Nothing
        Me.ColQTYORDER.DefaultCellStyle = DataGridViewCellStyle29
        resources.ApplyResources(Me.ColQTYORDER, "ColQTYORDER")
        Me.ColQTYORDER.Name = "ColQTYORDER"
        '
        'Panel2
        '
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.Controls.Add(Me.GroupBox3)
        Me.Panel2.Controls.Add(Me.GroupBox2)
        Me.Panel2.Name = "Panel2"
        '
        'TableLayoutPanel2
        '
        resources.ApplyResources(Me.TableLayoutPanel2, "TableLayoutPanel2")
        Me.TableLayoutPanel2.Controls.Add(Me.btnSave, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.btnCancel, 2, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label9, 0, 0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        '
        'DlgMerge
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Name = "DlgMerge"
        Me.pnlBackground.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        CType(Me.dgvSuggestion, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        CType(Me.dgvEditMerge, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents dgvSuggestion As System.Windows.Forms.DataGridView
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cmbTitle As System.Windows.Forms.ComboBox
    Friend WithEvents cmbAuthor As System.Windows.Forms.ComboBox
    Friend WithEvents cmbISBN As System.Windows.Forms.ComboBox
    Friend WithEvents cmbEdition As System.Windows.Forms.ComboBox
    Friend WithEvents cmbYear As System.Windows.Forms.ComboBox
    Friend WithEvents cmbPublisher As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents dgvEditMerge As System.Windows.Forms.DataGridView
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cmbPrice As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents lblmattype As System.Windows.Forms.Label
    Friend WithEvents lblUpid As System.Windows.Forms.Label
    Friend WithEvents lblprio As System.Windows.Forms.Label
    Friend WithEvents lbllocation As System.Windows.Forms.Label
    Friend WithEvents ColCheck As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ColNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColPRIO As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColSGID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColPic As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents ColRepeatNote As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColComplete As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColCompleteComment As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColitemTitle As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColISBN As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColVDNAME As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColYEAR As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColEDITION As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colquantity As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColPRICE As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colunitname As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colupid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColSUGGESTUSERID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Collangcode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Coltitle As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colauthor As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColSGPUBLISHER As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colprioid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colmattype As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Collocation As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColNO2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColSGID2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Coluserid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColUSER2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Coldate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColQTY2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColQTYORDER As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel

End Class
