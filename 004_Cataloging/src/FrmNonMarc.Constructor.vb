' Sets up a form from a MARC record string and a language table. It turns the record into a
' dictionary, builds lookups from MARC tags to labels, adds checkbox header cells, wires shared
' event handlers, and then loads the grids. All eight grids share one pair of cell click handlers,
' and all add buttons and all delete buttons share one handler each, so those handlers have to
' work out which control raised the event. loadNonMarc runs last, after every lookup and handler
' is in place.
Partial Public Class FrmNonMarc
    Inherits BelsaVik._inheritForm

    Dim _getMARC As String
    ''' <summary>
    ''' Exposes _getMARC read-only, so callers cannot assign it; only code inside the class can set
    ''' it.
    ''' </summary>
    Public ReadOnly Property getMARC As String
        Get
            Return _getMARC
        End Get
    End Property

    Public Sub New(ByVal marc As String, ByVal dtLang As BelsaVik.CatData.LanguageDataTable)
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        _dtLang = dtLang
        ' marcDict is filled here so it is ready before loadNonMarc runs at the end of the
        ' constructor.
        marcDict = MARCConverter.MARC2Dictionary(marc)

        ' Each checkbox column gets its own new header cell instance, one for each grid section.
        ColAtChk.HeaderCell = New BelsaVik.DatagridViewCheckBoxHeader
        ColStChk.HeaderCell = New BelsaVik.DatagridViewCheckBoxHeader
        ColIsChk.HeaderCell = New BelsaVik.DatagridViewCheckBoxHeader
        ColPbChk.HeaderCell = New BelsaVik.DatagridViewCheckBoxHeader
        ColEdChk.HeaderCell = New BelsaVik.DatagridViewCheckBoxHeader
        ColSjChk.HeaderCell = New BelsaVik.DatagridViewCheckBoxHeader
        ColPhChk.HeaderCell = New BelsaVik.DatagridViewCheckBoxHeader
        ColNtChk.HeaderCell = New BelsaVik.DatagridViewCheckBoxHeader

        ' Keys are MARC tags. Dictionary.Add throws on a duplicate key, so each tag can appear
        ' only once per lookup.
        authorType = New Dictionary(Of String, String)
        authorType.Add("700", "ผู้แต่งร่วม - ชื่อบุคคล")
        authorType.Add("710", "ผู้แต่งร่วม - ชื่อนิติบุคคล")
        authorType.Add("711", "ผู้แต่งร่วม - ชื่อการประชุม")
        authorType.Add("730", "ผู้แต่งร่วม - ชื่อเรื่องแบบฉบับ")

        subjectType = New Dictionary(Of String, String)
        subjectType.Add("600", "ชื่อบุคคล")
        subjectType.Add("610", "ชื่อนิติบุคคล")
        subjectType.Add("630", "ชื่อเรื่องแบบฉบับ")
        subjectType.Add("650", "หัวเรื่องทั่วไป")
        subjectType.Add("651", "ชื่อภูมิศาสตร์")

        noteType = New Dictionary(Of String, String)
        noteType.Add("500", "หมายเหตุทั่วไป")
        noteType.Add("504", "หมายเหตุบรรณานุกรม")
        noteType.Add("505", "หมายเหตุสารบัญที่มีรูปแบบ")
        noteType.Add("520", "หมายเหตุสรุปเนื้อหาย่อ")
        noteType.Add("536", "หมายเหตุเกี่ยวกับเงินทุน")
        noteType.Add("546", "หมายเหตุเกี่ยวกับภาษา")
        noteType.Add("586", "หมายเหตุเกี่ยวกับรางวัลที่ได้รับ")

        isnType = New Dictionary(Of String, String)
        isnType.Add("020", "ISBN")
        isnType.Add("022", "ISSN")

        ' The order of grids here does not matter, because every grid gets the same two handlers.
        Dim allDgv() As DataGridView = New DataGridView() {dgvEdition, dgvISBN, dgvNote, dgvPhysical, dgvPublication, _
                                                           dgvSubject, dgvSubTitle, dgvAuthor}
        For Each dgv As DataGridView In allDgv
            AddHandler dgv.CellClick, AddressOf dgv_CellClick
            AddHandler dgv.CellDoubleClick, AddressOf dgv_CellDoubleClick
        Next

        Dim addBtn() As ToolStripButton = New ToolStripButton() {tsbEdAdd, tsbIsAdd, tsbNtAdd, tsbPbAdd, tsbPhAdd, _
                                                                  tsbSjAdd, tsbStAdd, tsbAtAdd}
        For Each bt As ToolStripButton In addBtn
            AddHandler bt.Click, AddressOf tsbAdd_Click
        Next

        Dim delBtn() As ToolStripButton = New ToolStripButton() {tsbEdDel, tsbIsDel, tsbNtDel, tsbPbDel, tsbPhDel, _
                                                                 tsbSjDel, tsbStDel, tsbAtDel}
        For Each bt As ToolStripButton In delBtn
            AddHandler bt.Click, AddressOf tsbDel_Click
        Next

        ' This must run last, because it relies on the lookups, marcDict and handlers set up
        ' above.
        Call loadNonMarc()
    End Sub

End Class
