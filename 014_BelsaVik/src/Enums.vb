Imports System.ComponentModel
Imports System.Reflection
Public Enum VendorType
    vendor
    publisher
    bookshop
    doner
    edb
End Enum
Public Enum MatType
    Unknown
    <Description("Books")> Book
    <Description("Continuing Resources")> Serial
    <Description("Music")> Music
    <Description("Maps")> Map
    <Description("Visual Materials")> Visual
    <Description("Computer Files")> ComputerFile
    <Description("Mixed Materials")> Mixed
End Enum
Public Enum CallNoType
    DC = 1
    LC = 2
    Local = 3
End Enum
Public Enum SearchFrom
    alltext = 0
    title = 1
    author = 2
    subject = 3
    title_alpha = 5
    author_alpha = 6
    subject_alpha = 7
    journal = 8
    callnumber = 9
    callnumber_browse = 91
    isbnissn = 10
    barcode = 12
    barcode_browse = 121
    bibid = 13
    bibid_browse = 131
    itemid = 14
    itemid_browse = 141
    accessno = 15
    accessno_browse = 151
    holdingid = 16
    holding_browse = 161
    title_browse = 101
    author_browse = 102
    subject_browse = 103
    jmarcid = 17
    jmarcid_browse = 171
    jtitle = 104
    jauthor = 105
    jsubject = 106
    jtitle_browse = 107
    jauthor_browse = 108
    jsubject_browse = 109
    jtitle_alpha = 110
    jauthor_alpha = 111
    jsubject_alpha = 112
    jtitle_import = 113
    jmarcid_import = 114
End Enum
Public Enum AdvSearchFrom
    title
    author
    subject
    journal
    callnumber
    isbnissn
    barcode
    bibid
    holdingid
    itemid
    accessno
    location
    material
    language
    jtitle
    jauthor
    jsubject
End Enum
Public Enum SelectMode
    NoSelect = 0
    SelectBib = 1
    SelectItem = 2
End Enum
Public Enum SerialMode
    NEWRECORD = 1
    VIEW = 2
    COPY = 3
    EDIT = 4
    OPENFILE = 5
    NEWPAT = 6
    RENEW = 7
    NEXTISSUE = 8
End Enum
Public Enum OpenMode
    [New] = 1
    Edit = 2
    View = 3
End Enum
Public Enum OpenBibMode
    NewBib = 1
    EditBib = 2
    ViewBib = 3
    OpenFile = 4
    CopyBib = 5
    PreCat = 6
    EditError = 9
End Enum
Public Enum RDAType
    <Description("Textual Monographs")> RDA01 = 1
    <Description("Textual Monographs & illustrations")> RDA02
    <Description("Textual Monographs & illustrations & Map")> RDA03
    <Description("Dissertations and theses-online resource")> RDA04
    <Description("Archival Resources-mixed materials")> RDA05
    <Description("Nonmusical Sound Recordings")> RDA06
    <Description("Musical Sound Recordings")> RDA07
    <Description("Projected Medium")> RDA08
    <Description("Video Games")> RDA09
    <Description("Art Images, Objects, and Artists’ Books")> RDA10
End Enum
Public Enum TemplateType
    Bibliographic = 1
    Holding = 2
    Journal = 3
    Authority = 4
    RDA = 5
End Enum
Public Enum RecordSource
    Database
    UnoinCat
    ZClient
    Document
End Enum
Public Enum RecordType
    Bibliographic
    Authority
    Holding
    Journal_Index
    Item
    Template
End Enum
Public Module ModuleID
    Public Const WU = "00"
    Public Const POL = "01"
    Public Const CAT = "02"
    Public Const CIR = "03"
    Public Const OPAC = "04"
    Public Const SRL = "05"
    Public Const ACQ = "06"
    Public Const AUTH = "07"
    Public Const PT = "08"
    Public Const RPT = "09"
    Public Const INV = "10"
    Public Const CRL = "11"
End Module
