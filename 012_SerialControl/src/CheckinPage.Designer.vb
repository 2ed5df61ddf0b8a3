<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CheckinPage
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CheckinPage))
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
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
        Dim DataGridViewCellStyle30 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle31 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle32 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle33 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle34 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle35 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle36 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle37 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.dtgCheck = New System.Windows.Forms.DataGridView()
        Me.Ckall = New System.Windows.Forms.CheckBox()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn15 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn16 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn17 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn18 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn19 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn20 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn21 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn22 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn23 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn24 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn25 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn26 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn27 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCID = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ColDisp = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColEn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColEn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColEn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColEn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColEn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColEn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColAl1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColAl2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColAl = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCh4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCh3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCh2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCh1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColTypeDesc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColSts = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColExp = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColRec = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColChk = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColLne = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColItm = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColNote = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColIdxStatus = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColOrder = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColType = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColStsID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColUpload = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColBID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.dtgCheck, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dtgCheck
        '
        resources.ApplyResources(Me.dtgCheck, "dtgCheck")
        Me.dtgCheck.AllowUserToAddRows = False
        Me.dtgCheck.AllowUserToDeleteRows = False
        Me.dtgCheck.AllowUserToResizeRows = False
        Me.dtgCheck.BackgroundColor = System.Drawing.Color.White
        Me.dtgCheck.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dtgCheck.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me.dtgCheck.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dtgCheck.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColCID, Me.ColDisp, Me.ColEn1, Me.ColEn2, Me.ColEn3, Me.ColEn4, Me.ColEn5, Me.ColEn6, Me.ColAl1, Me.ColAl2, Me.ColAl, Me.ColCh4, Me.ColCh3, Me.ColCh2, Me.ColCh1, Me.ColTypeDesc, Me.ColSts, Me.ColExp, Me.ColRec, Me.ColChk, Me.ColLne, Me.ColItm, Me.ColNote, Me.ColIdxStatus, Me.ColOrder, Me.ColType, Me.ColStsID, Me.ColUpload, Me.ColBID})
        Me.dtgCheck.Name = "dtgCheck"
        Me.dtgCheck.RowHeadersVisible = False
        Me.dtgCheck.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'Ckall
        '
        resources.ApplyResources(Me.Ckall, "Ckall")
        Me.Ckall.Name = "Ckall"
        Me.Ckall.UseVisualStyleBackColor = True
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.DataGridViewTextBoxColumn1, "DataGridViewTextBoxColumn1")
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn2
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        Me.DataGridViewTextBoxColumn2.DefaultCellStyle = DataGridViewCellStyle7
        Me.DataGridViewTextBoxColumn2.FillWeight = 119.7605!
        resources.ApplyResources(Me.DataGridViewTextBoxColumn2, "DataGridViewTextBoxColumn2")
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        '
        'DataGridViewTextBoxColumn3
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        Me.DataGridViewTextBoxColumn3.DefaultCellStyle = DataGridViewCellStyle8
        resources.ApplyResources(Me.DataGridViewTextBoxColumn3, "DataGridViewTextBoxColumn3")
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        Me.DataGridViewTextBoxColumn3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn4
        '
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        Me.DataGridViewTextBoxColumn4.DefaultCellStyle = DataGridViewCellStyle9
        resources.ApplyResources(Me.DataGridViewTextBoxColumn4, "DataGridViewTextBoxColumn4")
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        Me.DataGridViewTextBoxColumn4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn5
        '
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        Me.DataGridViewTextBoxColumn5.DefaultCellStyle = DataGridViewCellStyle10
        resources.ApplyResources(Me.DataGridViewTextBoxColumn5, "DataGridViewTextBoxColumn5")
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        Me.DataGridViewTextBoxColumn5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn6
        '
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        Me.DataGridViewTextBoxColumn6.DefaultCellStyle = DataGridViewCellStyle11
        resources.ApplyResources(Me.DataGridViewTextBoxColumn6, "DataGridViewTextBoxColumn6")
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.ReadOnly = True
        Me.DataGridViewTextBoxColumn6.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn7
        '
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        Me.DataGridViewTextBoxColumn7.DefaultCellStyle = DataGridViewCellStyle12
        resources.ApplyResources(Me.DataGridViewTextBoxColumn7, "DataGridViewTextBoxColumn7")
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.ReadOnly = True
        Me.DataGridViewTextBoxColumn7.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn8
        '
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        Me.DataGridViewTextBoxColumn8.DefaultCellStyle = DataGridViewCellStyle13
        resources.ApplyResources(Me.DataGridViewTextBoxColumn8, "DataGridViewTextBoxColumn8")
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.ReadOnly = True
        Me.DataGridViewTextBoxColumn8.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn9
        '
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        Me.DataGridViewTextBoxColumn9.DefaultCellStyle = DataGridViewCellStyle14
        resources.ApplyResources(Me.DataGridViewTextBoxColumn9, "DataGridViewTextBoxColumn9")
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        Me.DataGridViewTextBoxColumn9.ReadOnly = True
        Me.DataGridViewTextBoxColumn9.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn10
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn10, "DataGridViewTextBoxColumn10")
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        Me.DataGridViewTextBoxColumn10.ReadOnly = True
        Me.DataGridViewTextBoxColumn10.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn11
        '
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        Me.DataGridViewTextBoxColumn11.DefaultCellStyle = DataGridViewCellStyle15
        resources.ApplyResources(Me.DataGridViewTextBoxColumn11, "DataGridViewTextBoxColumn11")
        Me.DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11"
        Me.DataGridViewTextBoxColumn11.ReadOnly = True
        Me.DataGridViewTextBoxColumn11.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn12
        '
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        Me.DataGridViewTextBoxColumn12.DefaultCellStyle = DataGridViewCellStyle16
        resources.ApplyResources(Me.DataGridViewTextBoxColumn12, "DataGridViewTextBoxColumn12")
        Me.DataGridViewTextBoxColumn12.Name = "DataGridViewTextBoxColumn12"
        Me.DataGridViewTextBoxColumn12.ReadOnly = True
        Me.DataGridViewTextBoxColumn12.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn13
        '
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        Me.DataGridViewTextBoxColumn13.DefaultCellStyle = DataGridViewCellStyle17
        resources.ApplyResources(Me.DataGridViewTextBoxColumn13, "DataGridViewTextBoxColumn13")
        Me.DataGridViewTextBoxColumn13.Name = "DataGridViewTextBoxColumn13"
        Me.DataGridViewTextBoxColumn13.ReadOnly = True
        Me.DataGridViewTextBoxColumn13.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn14
        '
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        Me.DataGridViewTextBoxColumn14.DefaultCellStyle = DataGridViewCellStyle18
        resources.ApplyResources(Me.DataGridViewTextBoxColumn14, "DataGridViewTextBoxColumn14")
        Me.DataGridViewTextBoxColumn14.Name = "DataGridViewTextBoxColumn14"
        Me.DataGridViewTextBoxColumn14.ReadOnly = True
        Me.DataGridViewTextBoxColumn14.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn15
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn15, "DataGridViewTextBoxColumn15")
        Me.DataGridViewTextBoxColumn15.Name = "DataGridViewTextBoxColumn15"
        '
        'DataGridViewTextBoxColumn16
        '
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        Me.DataGridViewTextBoxColumn16.DefaultCellStyle = DataGridViewCellStyle19
        Me.DataGridViewTextBoxColumn16.FillWeight = 93.41317!
        resources.ApplyResources(Me.DataGridViewTextBoxColumn16, "DataGridViewTextBoxColumn16")
        Me.DataGridViewTextBoxColumn16.Name = "DataGridViewTextBoxColumn16"
        Me.DataGridViewTextBoxColumn16.ReadOnly = True
        Me.DataGridViewTextBoxColumn16.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn17
        '
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        Me.DataGridViewTextBoxColumn17.DefaultCellStyle = DataGridViewCellStyle20
        Me.DataGridViewTextBoxColumn17.FillWeight = 93.41317!
        resources.ApplyResources(Me.DataGridViewTextBoxColumn17, "DataGridViewTextBoxColumn17")
        Me.DataGridViewTextBoxColumn17.Name = "DataGridViewTextBoxColumn17"
        Me.DataGridViewTextBoxColumn17.ReadOnly = True
        Me.DataGridViewTextBoxColumn17.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn18
        '
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        Me.DataGridViewTextBoxColumn18.DefaultCellStyle = DataGridViewCellStyle21
        Me.DataGridViewTextBoxColumn18.FillWeight = 93.41317!
        resources.ApplyResources(Me.DataGridViewTextBoxColumn18, "DataGridViewTextBoxColumn18")
        Me.DataGridViewTextBoxColumn18.Name = "DataGridViewTextBoxColumn18"
        Me.DataGridViewTextBoxColumn18.ReadOnly = True
        Me.DataGridViewTextBoxColumn18.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn19
        '
        Me.DataGridViewTextBoxColumn19.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.DataGridViewTextBoxColumn19, "DataGridViewTextBoxColumn19")
        Me.DataGridViewTextBoxColumn19.Name = "DataGridViewTextBoxColumn19"
        Me.DataGridViewTextBoxColumn19.ReadOnly = True
        Me.DataGridViewTextBoxColumn19.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn20
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn20, "DataGridViewTextBoxColumn20")
        Me.DataGridViewTextBoxColumn20.Name = "DataGridViewTextBoxColumn20"
        Me.DataGridViewTextBoxColumn20.ReadOnly = True
        Me.DataGridViewTextBoxColumn20.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn21
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn21, "DataGridViewTextBoxColumn21")
        Me.DataGridViewTextBoxColumn21.Name = "DataGridViewTextBoxColumn21"
        Me.DataGridViewTextBoxColumn21.ReadOnly = True
        '
        'DataGridViewTextBoxColumn22
        '
        Me.DataGridViewTextBoxColumn22.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.DataGridViewTextBoxColumn22, "DataGridViewTextBoxColumn22")
        Me.DataGridViewTextBoxColumn22.Name = "DataGridViewTextBoxColumn22"
        Me.DataGridViewTextBoxColumn22.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn23
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn23, "DataGridViewTextBoxColumn23")
        Me.DataGridViewTextBoxColumn23.Name = "DataGridViewTextBoxColumn23"
        '
        'DataGridViewTextBoxColumn24
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn24, "DataGridViewTextBoxColumn24")
        Me.DataGridViewTextBoxColumn24.Name = "DataGridViewTextBoxColumn24"
        Me.DataGridViewTextBoxColumn24.ReadOnly = True
        '
        'DataGridViewTextBoxColumn25
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn25, "DataGridViewTextBoxColumn25")
        Me.DataGridViewTextBoxColumn25.Name = "DataGridViewTextBoxColumn25"
        Me.DataGridViewTextBoxColumn25.ReadOnly = True
        '
        'DataGridViewTextBoxColumn26
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn26, "DataGridViewTextBoxColumn26")
        Me.DataGridViewTextBoxColumn26.Name = "DataGridViewTextBoxColumn26"
        '
        'DataGridViewTextBoxColumn27
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn27, "DataGridViewTextBoxColumn27")
        Me.DataGridViewTextBoxColumn27.Name = "DataGridViewTextBoxColumn27"
        '
        'ColCID
        '
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopCenter
        DataGridViewCellStyle22.NullValue = False
        Me.ColCID.DefaultCellStyle = DataGridViewCellStyle22
        Me.ColCID.FalseValue = "False"
        resources.ApplyResources(Me.ColCID, "ColCID")
        Me.ColCID.Name = "ColCID"
        Me.ColCID.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColCID.TrueValue = "True"
        '
        'ColDisp
        '
        Me.ColDisp.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.ColDisp, "ColDisp")
        Me.ColDisp.Name = "ColDisp"
        Me.ColDisp.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ColEn1
        '
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        Me.ColEn1.DefaultCellStyle = DataGridViewCellStyle23
        Me.ColEn1.FillWeight = 119.7605!
        resources.ApplyResources(Me.ColEn1, "ColEn1")
        Me.ColEn1.Name = "ColEn1"
        Me.ColEn1.ReadOnly = True
        '
        'ColEn2
        '
        DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        Me.ColEn2.DefaultCellStyle = DataGridViewCellStyle24
        resources.ApplyResources(Me.ColEn2, "ColEn2")
        Me.ColEn2.Name = "ColEn2"
        Me.ColEn2.ReadOnly = True
        Me.ColEn2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ColEn3
        '
        DataGridViewCellStyle25.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        Me.ColEn3.DefaultCellStyle = DataGridViewCellStyle25
        resources.ApplyResources(Me.ColEn3, "ColEn3")
        Me.ColEn3.Name = "ColEn3"
        Me.ColEn3.ReadOnly = True
        Me.ColEn3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ColEn4
        '
        DataGridViewCellStyle26.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        Me.ColEn4.DefaultCellStyle = DataGridViewCellStyle26
        resources.ApplyResources(Me.ColEn4, "ColEn4")
        Me.ColEn4.Name = "ColEn4"
        Me.ColEn4.ReadOnly = True
        Me.ColEn4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ColEn5
        '
        DataGridViewCellStyle27.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        Me.ColEn5.DefaultCellStyle = DataGridViewCellStyle27
        resources.ApplyResources(Me.ColEn5, "ColEn5")
        Me.ColEn5.Name = "ColEn5"
        Me.ColEn5.ReadOnly = True
        Me.ColEn5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ColEn6
        '
        DataGridViewCellStyle28.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        Me.ColEn6.DefaultCellStyle = DataGridViewCellStyle28
        resources.ApplyResources(Me.ColEn6, "ColEn6")
        Me.ColEn6.Name = "ColEn6"
        Me.ColEn6.ReadOnly = True
        Me.ColEn6.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ColAl1
        '
        DataGridViewCellStyle29.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        Me.ColAl1.DefaultCellStyle = DataGridViewCellStyle29
        resources.ApplyResources(Me.ColAl1, "ColAl1")
        Me.ColAl1.Name = "ColAl1"
        Me.ColAl1.ReadOnly = True
        Me.ColAl1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ColAl2
        '
        DataGridViewCellStyle30.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        Me.ColAl2.DefaultCellStyle = DataGridViewCellStyle30
        resources.ApplyResources(Me.ColAl2, "ColAl2")
        Me.ColAl2.Name = "ColAl2"
        Me.ColAl2.ReadOnly = True
        Me.ColAl2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ColAl
        '
        resources.ApplyResources(Me.ColAl, "ColAl")
        Me.ColAl.Name = "ColAl"
        Me.ColAl.ReadOnly = True
        Me.ColAl.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ColCh4
        '
        DataGridViewCellStyle31.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        Me.ColCh4.DefaultCellStyle = DataGridViewCellStyle31
        resources.ApplyResources(Me.ColCh4, "ColCh4")
        Me.ColCh4.Name = "ColCh4"
        Me.ColCh4.ReadOnly = True
        Me.ColCh4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ColCh3
        '
        DataGridViewCellStyle32.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        Me.ColCh3.DefaultCellStyle = DataGridViewCellStyle32
        resources.ApplyResources(Me.ColCh3, "ColCh3")
        Me.ColCh3.Name = "ColCh3"
        Me.ColCh3.ReadOnly = True
        Me.ColCh3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ColCh2
        '
        DataGridViewCellStyle33.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        Me.ColCh2.DefaultCellStyle = DataGridViewCellStyle33
        resources.ApplyResources(Me.ColCh2, "ColCh2")
        Me.ColCh2.Name = "ColCh2"
        Me.ColCh2.ReadOnly = True
        Me.ColCh2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ColCh1
        '
        DataGridViewCellStyle34.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        Me.ColCh1.DefaultCellStyle = DataGridViewCellStyle34
        resources.ApplyResources(Me.ColCh1, "ColCh1")
        Me.ColCh1.Name = "ColCh1"
        Me.ColCh1.ReadOnly = True
        Me.ColCh1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ColTypeDesc
        '
        resources.ApplyResources(Me.ColTypeDesc, "ColTypeDesc")
        Me.ColTypeDesc.Name = "ColTypeDesc"
        '
        'ColSts
        '
        DataGridViewCellStyle35.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        Me.ColSts.DefaultCellStyle = DataGridViewCellStyle35
        Me.ColSts.FillWeight = 93.41317!
        resources.ApplyResources(Me.ColSts, "ColSts")
        Me.ColSts.Name = "ColSts"
        Me.ColSts.ReadOnly = True
        Me.ColSts.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ColExp
        '
        DataGridViewCellStyle36.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        Me.ColExp.DefaultCellStyle = DataGridViewCellStyle36
        Me.ColExp.FillWeight = 93.41317!
        resources.ApplyResources(Me.ColExp, "ColExp")
        Me.ColExp.Name = "ColExp"
        Me.ColExp.ReadOnly = True
        Me.ColExp.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ColRec
        '
        DataGridViewCellStyle37.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        Me.ColRec.DefaultCellStyle = DataGridViewCellStyle37
        Me.ColRec.FillWeight = 93.41317!
        resources.ApplyResources(Me.ColRec, "ColRec")
        Me.ColRec.Name = "ColRec"
        Me.ColRec.ReadOnly = True
        Me.ColRec.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ColChk
        '
        Me.ColChk.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.ColChk, "ColChk")
        Me.ColChk.Name = "ColChk"
        Me.ColChk.ReadOnly = True
        Me.ColChk.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ColLne
        '
        resources.ApplyResources(Me.ColLne, "ColLne")
        Me.ColLne.Name = "ColLne"
        Me.ColLne.ReadOnly = True
        Me.ColLne.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ColItm
        '
        resources.ApplyResources(Me.ColItm, "ColItm")
        Me.ColItm.Name = "ColItm"
        Me.ColItm.ReadOnly = True
        '
        'ColNote
        '
        Me.ColNote.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.ColNote, "ColNote")
        Me.ColNote.Name = "ColNote"
        Me.ColNote.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ColIdxStatus
        '
        resources.ApplyResources(Me.ColIdxStatus, "ColIdxStatus")
        Me.ColIdxStatus.Name = "ColIdxStatus"
        '
        'ColOrder
        '
        resources.ApplyResources(Me.ColOrder, "ColOrder")
        Me.ColOrder.Name = "ColOrder"
        Me.ColOrder.ReadOnly = True
        '
        'ColType
        '
        resources.ApplyResources(Me.ColType, "ColType")
        Me.ColType.Name = "ColType"
        Me.ColType.ReadOnly = True
        '
        'ColStsID
        '
        resources.ApplyResources(Me.ColStsID, "ColStsID")
        Me.ColStsID.Name = "ColStsID"
        '
        'ColUpload
        '
        resources.ApplyResources(Me.ColUpload, "ColUpload")
        Me.ColUpload.Name = "ColUpload"
        '
        'ColBID
        '
        resources.ApplyResources(Me.ColBID, "ColBID")
        Me.ColBID.Name = "ColBID"
        '
        'CheckinPage
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Ckall)
        Me.Controls.Add(Me.dtgCheck)
        Me.Name = "CheckinPage"
        CType(Me.dtgCheck, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dtgCheck As System.Windows.Forms.DataGridView
    Friend WithEvents Ckall As System.Windows.Forms.CheckBox
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn14 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn15 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn16 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn17 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn18 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn19 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn20 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn21 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn22 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn23 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn24 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn25 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn26 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn27 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColCID As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ColDisp As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColEn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColEn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColEn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColEn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColEn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColEn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColAl1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColAl2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColAl As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColCh4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColCh3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColCh2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColCh1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColTypeDesc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColSts As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColExp As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColRec As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColChk As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColLne As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColItm As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColNote As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColIdxStatus As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColOrder As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColType As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColStsID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColUpload As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColBID As System.Windows.Forms.DataGridViewTextBoxColumn

End Class
