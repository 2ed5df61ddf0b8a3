' Declares the enumerations the program's modules pass to each other: material, vendor,
' call-number, search, selection, open and record types and modes. It also holds the two-digit
' module codes and FirstName. Most enums list their own values first and then alias names that
' reuse those values, so one number can stand under several names and Enum.ToString may return any
' of them. FirstName maps a value back to one fixed name by reflection. MatType and RDAType attach
' display text through Description attributes, and each MatType alias repeats the text of the
' value it shares. In VB a member without a value takes the one before it plus 1, so the first
' fresh value after a run of aliases is numbered explicitly.
Imports System.ComponentModel
Imports System.Reflection
''' <summary>
''' The members carry implicit values 0 to 8 in declaration order. Inserting a name before another
''' renumbers every later one and changes the meaning of any value already stored as a number.
''' </summary>
Public Enum VendorType
    vendor
    publisher
    bookshop
    doner
    edb
    petugas
    penerbit
    sponsor
    agency
End Enum
''' <summary>
''' Unknown is 0, the value of an unset MatType. The material types run from 1 (Book) to 7 (Mixed),
''' and every name below maps onto one of these eight values.
''' </summary>
Public Enum MatType
    Unknown
    <Description("Books")> Book
    <Description("Continuing Resources")> Serial
    <Description("Music")> Music
    <Description("Maps")> Map
    <Description("Visual Materials")> Visual
    <Description("Computer Files")> ComputerFile
    <Description("Mixed Materials")> Mixed
    ' The names the parts give the same material types (the list screens read the Description)
    Undefine = Unknown
    ''' <summary>
    ''' None and Other, like Undefine, share 0 with Unknown and carry no Description, so a reader of
    ''' that attribute finds none for the zero value.
    ''' </summary>
    None = Unknown
    Other = Unknown
    ''' <summary>
    ''' The aliases repeat their target's Description text. Whichever name ToString yields for value
    ''' 1 (Book, Books, Print, ManuScript and so on), its Description reads "Books".
    ''' </summary>
    <Description("Books")> Books = Book
    <Description("Books")> Print = Book
    <Description("Books")> ManuScript = Book
    <Description("Books")> Manuscripts = Book
    <Description("Books")> MANUS = Book
    <Description("Continuing Resources")> ContinuingResources = Serial
    <Description("Continuing Resources")> [Continue] = Serial
    <Description("Continuing Resources")> Periodical = Serial
    <Description("Continuing Resources")> Magazine = Serial
    <Description("Continuing Resources")> MonographsSerial = Serial
    <Description("Music")> SCORE = Music
    <Description("Music")> Record = Music
    <Description("Maps")> Maps = Map
    <Description("Maps")> MapsAndGlobes = Map
    <Description("Visual Materials")> AV = Visual
    <Description("Visual Materials")> VidClip = Visual
    <Description("Visual Materials")> GraphicMaterial = Visual
    <Description("Computer Files")> ComputerFiles = ComputerFile
    <Description("Computer Files")> Computer = ComputerFile
    <Description("Computer Files")> COMPFILE = ComputerFile
    <Description("Computer Files")> Electronics = ComputerFile
    <Description("Computer Files")> electronicresource = ComputerFile
    <Description("Mixed Materials")> [object] = Mixed
    <Description("Mixed Materials")> Machineresources = Mixed
End Enum
''' <summary>
''' Numbering starts at 1, so the value 0 of an unset CallNoType has no name here and ToString gives
''' it as "0".
''' </summary>
Public Enum CallNoType
    DC = 1
    LC = 2
    Local = 3
    Letter = 4
    Number = 5
    LetterNumber = 6
End Enum
''' <summary>
''' Every value is set explicitly. The base search types fill 0 to 17 except 4, which no name uses,
''' and the journal-side types take 104 to 114.
''' </summary>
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
    ''' <summary>
    ''' Several browse forms add a trailing 1 to their base number: callnumber 9 becomes 91, barcode
    ''' 12 becomes 121 and bibid 13 becomes 131. Title, author and subject browse use 101 to 103
    ''' instead.
    ''' </summary>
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
    ' The names the search screens of the parts use (Cataloging's search, browse and index types
    ' stand for the values above; see FirstName)
    a_alpha = 172
    ''' <summary>
    ''' A name given its own number takes a value from 172 upward. These values are unique and lie
    ''' above every base value, so they never equal a base search type. A name set to an existing
    ''' member is only an alias of that member.
    ''' </summary>
    a_browse_alpha = 173
    a_import = jtitle_import
    a_import_alpha = 175
    a_import_browse_alpha = 176
    Accnoitm = accessno
    AccnoitmSearch = 178
    ''' <summary>
    ''' advance is the title value 1, so a Select Case on SearchFrom cannot tell an advance search
    ''' from a title search.
    ''' </summary>
    advance = title
    AgencyArabic = 180
    AgencyEnglish = 181
    AgencyThai = 182
    all = 183
    AllField = 184
    alpha = 185
    ANAME = author_alpha
    AnyProper = 187
    AnyWord = 188
    Article = 189
    ArticleInUse = 190
    ArticleKeyword = 191
    author_import = 192
    AUTHOR_KEY = author
    AuthorityAuthor = 194
    AuthorityEmployee = 195
    AuthoritySubject = 196
    AuthorityTitle = 197
    b_alpha = 198
    B_Author = author_alpha
    B_AuthorSearch = 200
    b_import = jtitle
    b_import_alpha = 202
    B_Scall = callnumber_browse
    B_Subject = subject_alpha
    B_SubjectSearch = 205
    B_Subjrct = journal
    B_Title = title_alpha
    B_TitleSearch = 208
    barcode_alpha = barcode_browse
    BarcodeSearch = 210
    BIB_ID = bibid
    BIB_ID_EXT = 212
    bibid_alpha = bibid_browse
    bibid_keyword = 214
    Bibid_Related = 215
    BibIDSearch = 216
    bibliography = 217
    Bookcode_All = 218
    Bookcode_Key = 219
    browse = 220
    Call_number = callnumber
    CALLNO = callnumber
    callno_alpha = callnumber_browse
    callno_Dewey = 224
    callno_Dewey_kw = 225
    callno_LC = 226
    callno_LC_kw = 227
    callnumber_alpha = 228
    callnumber_import = 229
    CallNumberSearch = 230
    Circulation = 231
    client_control_number = 232
    conference_browse = 233
    ContributorSearch = 234
    contrpref_alpha = 235
    contrpref_browse = 236
    contrpref_import = 237
    creator = 238
    creatorKeyword = 239
    Crossref = 240
    ''' <summary>
    ''' DDC is numbered 11, inside the base range, in a slot that no base name uses.
    ''' </summary>
    DDC = 11
    downloadmattype_browse = 242
    downloadname_browse = 243
    ejindex = 244
    ejindex_alpha = 245
    ejindex_kw = 246
    Field = 247
    FirstSubject = subject_alpha
    FirstTitle = title_alpha
    FromMenu = 250
    Fulltext = 251
    HoldingCallNoSearch = 252
    HoldingLocationSearch = 253
    HoldingStatSearch = 254
    HoldingVolChrnSearch = 255
    HoldingYearSearch = 256
    ICOS = title_alpha
    ill_keyword = 258
    ISBN = isbnissn
    Isbn_All = 260
    isbn_alpha = 261
    Isbn_Key = 262
    ISBNSearch = 263
    ''' <summary>
    ''' ISSN is set to the alias isbn_alpha (261), while ISBN is isbnissn (10), so the two names
    ''' hold different values.
    ''' </summary>
    ISSN = isbn_alpha
    ISSN2 = 265
    Issn_All = 266
    issn_browse = 267
    Issn_Key = 268
    issn_keyword = 269
    ISSNS = 270
    ISSNSearch = 271
    Item = 272
    ItemCallNoSearch = 273
    itemid_alpha = itemid_browse
    ItemIDSearch = 275
    ItemLocationSearch = 276
    ItemStatSearch = 277
    ItemVolChrnSearch = 278
    ItemYearSearch = 279
    JMARC_ID = jmarcid
    JMARC_ID_ISSN = 281
    JmarcId_CurrentUse = 282
    JmarcidInUse = 283
    JNAME = journal
    Journal_index = 285
    Journal_index_normalsearch = 286
    KeyAll = 287
    KeySubject = 288
    KeyTitle = 289
    KEYWORD = 290
    LikeSubject = 291
    LikeTitle = 292
    Location = 293
    LocationBibSearch = 294
    LocationSearch = 295
    MagCollection = 296
    Menu = 297
    MENU_AUTHORS = 298
    MENU_JOURNALS = 299
    MENU_SUBJECTS = 300
    MENU_TITLES = 301
    MIF_JMARCID = jmarcid_import
    n_advance = jsubject
    n_journal_author = jauthor
    n_journal_title = jmarcid
    NAME_AUTHORS = jauthor
    NAME_AUTHORS_MENU = 307
    NAME_JOURNALS = jtitle
    NAME_JOURNALS_MENU = 309
    NAME_SUBJECTS = jsubject
    NAME_SUBJECTS_MENU = 311
    NAME_TITLES = title
    NAME_TITLES_MENU = 313
    NAMEA = author_browse
    namedevent_browse = 315
    new_journal = jmarcid_import
    newbook = bibid
    OwnerLibrarySearch = 318
    OwnerProvinceSearch = 319
    Phase = 320
    REGNO = accessno
    regno_alpha = accessno_browse
    s_alpha = 323
    s_import_alpha = 324
    searchAccession = accessno
    searchAccession_alpha = accessno_browse
    searchAuthor = author
    searchAuthor_alpha = author_alpha
    searchAuthor_browse = author_browse
    searchBarcode = barcode
    searchBarcode_alpha = barcode_browse
    searchCallNo = callnumber
    searchCallNo_alpha = callnumber_browse
    searchControlNo = bibid
    searchControlNo_alpha = bibid_browse
    searchISBN = isbnissn
    searchItemID = itemid
    searchItemID_alpha = itemid_browse
    searchName = title
    searchName_alpha = title_alpha
    searchName_browse = title_browse
    SearchQBibID = 342
    SearchQBibIDMatch = 343
    SearchQHoldingID = 344
    SearchQHoldingIDMatch = 345
    SearchQIssn = 346
    SearchQSubject = 347
    SearchQSubjectMatch = 348
    SearchQTitle = 349
    searchRecID = 350
    SearchStandardNumber = 351
    searchSubject = subject
    searchSubject_alpha = subject_alpha
    searchSubject_browse = subject_browse
    ''' <summary>
    ''' searchTitle takes the journal value 8, while searchName above is the title value 1.
    ''' </summary>
    searchTitle = journal
    Serial_alpha = 356
    Serial_eisbnin = 357
    Serial_eissnin = 358
    Serial_intelsubjectin = 359
    series = 360
    series_alpha = 361
    series_browse = 362
    series_import = 363
    seriesTitle = 364
    seriesTitle_alpha = 365
    seriesTitle_kw = 366
    simpleSearch = 367
    simpleSearch_alpha = 368
    simpleSearch_browse = 369
    simpleSearch_kw = 370
    SIS_JOURNALS = jtitle_import
    SIS_TITLES = 372
    SIS_TITLES_ID = 373
    STAND_NO = isbnissn
    subject2 = 375
    subject_all = 376
    subject_browse_all = 377
    subject_browse_corp = 378
    subject_browse_topic = 379
    subject_corp = 380
    subject_import = 381
    SUBJECT_KEY = subject
    subject_sername = 383
    subject_topic = subject
    SUBJECTA = subject_browse
    SUBJECTH = subject_alpha
    SubjectSearch = 387
    sug_author = 388
    sug_isbn = 389
    sug_publisher = 390
    sug_subject = 391
    sug_title = 392
    titile_import = 393
    Title_Correct = 394
    Title_Former = 395
    title_import = 396
    TITLE_KEY = title
    title_keyword = 398
    title_kw = 399
    Title_New = 400
    Title_Other = 401
    Title_Series = 402
    TITLEA = title_browse
    TitleKeyword = 404
    TitleKeyword_Correct = 405
    TitleKeyword_Wrong = 406
    TITLES = 407
    TitleSearch = 408
    WithoutItem = 409
    ' The serial issue search's types (SerialControl's SearchBasicFmIssue)
    local_number = 410
    ''' <summary>
    ''' These continue from 410 to 420, after WithoutItem (409), the last fresh number above.
    ''' </summary>
    title_browse_alpha = 411
    ill_keyword_alpha = 412
    ill_browse_alpha = 413
    issn_keyword_alpha = 414
    issn_browse_alpha = 415
    title_browse_alpha_import = 416
    ill_import_browse_alpha = 417
    issn_alpha = 418
    issn_import_browse_alpha = 419
    client_control_number_alpha = 420
End Enum
''' <summary>
''' No member has an explicit value. The first block counts from title (0) to jsubject (16), and the
''' second from Accno (17) to JournalName (53). Adding or moving a name before JournalName shifts
''' every later value.
''' </summary>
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
    ' The names the advanced search screens of the parts use
    Accno
    AgencyArabic
    AgencyEnglish
    AgencyThai
    Any
    BIB_ID
    Bibs
    BibType
    Branch
    BRANCH_ID
    ''' <summary>
    ''' Callno (27), and ISBN (33) further down, are fresh values and not aliases of callnumber (4)
    ''' or isbnissn (5), so they compare unequal to those.
    ''' </summary>
    Callno
    ContainAttachment
    eIsbn
    eIssn
    ID
    IntelSubject
    ISBN
    Isn
    Issn
    ISSNS
    Jnl_Issn
    Jnl_Language
    Jnl_Title
    Keyword
    Loc_Id
    Locations
    NAME_AUTHORS
    NAME_JOURNALS
    NAME_SUBJECTS
    NAME_TITLES
    PubName
    Pubyear
    Serial_ArticleTitle
    Serial_Creator
    Serial_Subject
    Series
    JournalName
    ' Cataloging's advanced-search field tags for the fields above
    Accnoitm = Accno
    ''' <summary>
    ''' Accnoitm above and every name from here on reuse an existing value. For example, Mattype and
    ''' MattypeID both equal material (12), so this block adds no new numbers.
    ''' </summary>
    CallNumberN = Callno
    ISSNISBN = ISBN
    LANGCODE = language
    LocationID = location
    Mattype = material
    MattypeID = material
    SubjectFrom = subject
End Enum
''' <summary>
''' NoSelect is 0, which is also the value of an unset SelectMode.
''' </summary>
Public Enum SelectMode
    NoSelect = 0
    SelectBib = 1
    SelectItem = 2
    ' The names the search screens of the parts use for the same modes
    None = NoSelect
    ''' <summary>
    ''' [Default] is bracketed because Default is a keyword. It is the zero value that
    ''' ItfCatSearch.getForm receives when no mode is passed.
    ''' </summary>
    [Default] = NoSelect
    Display = NoSelect
    VIEW = NoSelect
    Normal = NoSelect
    BibSelect = SelectBib
    bib = SelectBib
    ItemSelect = SelectItem
    item = SelectItem
    ''' <summary>
    ''' Single, Incremental, NewTransection and Empty take fresh values 3 to 6. singleMode is an
    ''' alias of Single.
    ''' </summary>
    [Single] = 3
    singleMode = [Single]
    Incremental = 4
    NewTransection = 5
    Empty = 6
End Enum
''' <summary>
''' The modes start at 1 (NEWRECORD) and run to 8 (NEXTISSUE), so 0 has no name.
''' </summary>
Public Enum SerialMode
    NEWRECORD = 1
    VIEW = 2
    COPY = 3
    EDIT = 4
    OPENFILE = 5
    NEWPAT = 6
    RENEW = 7
    NEXTISSUE = 8
    ' The names the serial screens of the parts use for the same modes
    Add = NEWRECORD
    Create = NEWRECORD
    CreateNew = NEWRECORD
    NewMode = NEWRECORD
    NewHold = NEWRECORD
    EditMode = EDIT
    Editing = EDIT
    HoldingEdit = EDIT
    Update = EDIT
    ViewMode = VIEW
    ViewDetail = VIEW
    ''' <summary>
    ''' Checkin needs its number. Left unnumbered, it would follow ViewDetail (2) and take 3, the
    ''' value of COPY.
    ''' </summary>
    Checkin = 9
    CheckinBinded = 10
    CheckinSrl = 11
    CheckoutColllist = 12
    BindingStatus = 13
    ChkGenerate = 14
    Control = 15
    EntryBibHoldClaim = 16
    Holding = 17
    HoldingRecon = 18
    Search = 19
    ' A holding not created yet (SerialControl's check-in screen)
    New_Create = NEWRECORD
End Enum
Public Enum OpenMode
    [New] = 1
    Edit = 2
    View = 3
    ' The names the parts use for the same modes
    Add = [New]
    AddNew = [New]
    Insert = [New]
    NewMode = [New]
    EditMode = Edit
    Update = Edit
    Modified = Edit
    EditAcq = Edit
    ViewOnly = View
    View_Only = View
    [ReadOnly] = View
    ReadOnlyState = View
    ''' <summary>
    ''' Duplicate is the only fresh value, 4. As in SerialMode, no member is 0.
    ''' </summary>
    Duplicate = 4
End Enum
''' <summary>
''' The zero value is None, declared further down. Values 7 and 8 are unassigned, EditError is 9 and
''' the later modes take 10 to 14.
''' </summary>
Public Enum OpenBibMode
    NewBib = 1
    EditBib = 2
    ViewBib = 3
    OpenFile = 4
    CopyBib = 5
    PreCat = 6
    EditError = 9
    ' The names the editors and their callers use for the same modes
    AddNew = NewBib
    New_Bib = NewBib
    New_RecordMode = NewBib
    NewRecord = NewBib
    CREATE = NewBib
    Add = NewBib
    ImportBib = NewBib
    RemoteMARC = NewBib
    FromUnionCatalog = NewBib
    Edit = EditBib
    Update = EditBib
    Update_Bib = EditBib
    Edit_Mode = EditBib
    EditRecord = EditBib
    EditFromList = EditBib
    edt_record = EditBib
    EditBib_0_0_1 = EditBib
    EditAcq = EditBib
    HoldingMode = EditBib
    Reference = ViewBib
    View_Mode = ViewBib
    ViewRecord = ViewBib
    view = ViewBib
    preview = ViewBib
    ''' <summary>
    ''' Unknown is the OpenFile value 4, the same as Open_Draft, and not the zero value.
    ''' </summary>
    Unknown = OpenFile
    Open_Draft = OpenFile
    CopyNew = CopyBib
    Copy = CopyBib
    New_Bib_Copy = CopyBib
    DefaultAddNew = PreCat
    Edit_RequestMode = PreCat
    None = 0
    New_RequestMode = 10
    Replace_Bib = 11
    ReadWrite = 12
    Eadd = 13
    cancel = 14
End Enum
''' <summary>
''' Only RDA01 is numbered. RDA02 to RDA10 follow implicitly as 2 to 10, so the digits in each name
''' match its value.
''' </summary>
Public Enum RDAType
    <Description("Undefined")> Undefine = 0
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
''' <summary>
''' Template types run from 1 to 5. The aliases below add names but no values.
''' </summary>
Public Enum TemplateType
    Bibliographic = 1
    Holding = 2
    Journal = 3
    Authority = 4
    RDA = 5
    ' The names the parts use for the same template types
    Bibliography = Bibliographic
    Catalog = Bibliographic
    CAT = Bibliographic
    Hold = Holding
    Holdings = Holding
    Article = Journal
    Auth = Authority
End Enum
''' <summary>
''' Database to Document take implicit values 0 to 3. LocalOPAC, CAT, Catalog, Cataloging, BibID and
''' None all equal Database (0), so a record marked None cannot be told from one marked Database by
''' value.
''' </summary>
Public Enum RecordSource
    Database
    UnoinCat
    ZClient
    Document
    ' The names the MARC editor and its callers use
    LocalOPAC = Database
    CAT = Database
    Catalog = Database
    Cataloging = Database
    Zbib = ZClient
    FromNewTag = UnoinCat
    BibID = Database
    ' The MARC editor reloads a record it saved (or rebuilt) from the catalogue as None
    None = Database
    ''' <summary>
    ''' Catalog_New needs its number. After None (0), an unnumbered member would take 1 and collide
    ''' with UnoinCat. The names after it continue implicitly from 5 to 11.
    ''' </summary>
    Catalog_New = 4
    Catalog_Original
    COLIS
    DC
    Internal
    MarcEndUser
    MarcEndUserString
    MEMORY
End Enum
''' <summary>
''' The record types take implicit values 0 to 5. marc21 shares 1 with Authority, and Journal shares
''' 3 with Journal_Index.
''' </summary>
Public Enum RecordType
    Bibliographic
    Authority
    Holding
    Journal_Index
    Item
    Template
    ' The names the parts use for the same record types
    AuthorityRec = Authority
    marc21 = Authority
    Holdings = Holding
    Journal = Journal_Index
End Enum
''' <summary>
''' The codes are two-character strings from "00" to "11". Zero padding makes them compare and sort
''' as text in the same order as their numbers.
''' </summary>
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
''' <summary>
''' The values are explicit and not contiguous (5, 7, 8). Any other number has no name and ToString
''' gives it as digits.
''' </summary>
Public Enum ItemHistoryProcess
    Add = 5
    Delete = 7
    ChangeBibID = 8
End Enum
''' <summary>
''' The name an enum value is first declared under. The parts call one value by several names
''' and Enum.ToString may return any of them, while the search code builds its index table names
''' (lib_i/lib_p + title, author, subject_browse, ...) from the name.
''' </summary>
Public Module EnumName
    ''' <summary>
    ''' value must be a member of its enum type. The name is searched among that type's fields, so
    ''' the same number in another enum never matches.
    ''' </summary>
    Public Function FirstName(ByVal value As [Enum]) As String
        ' Public Static fields of an enum are exactly its members, since the value field is an
        ' instance field. Each member's boxed value is compared with Equals, which needs the same
        ' enum type and number. Sorting by MetadataToken gives a fixed order where GetFields
        ' promises none. Example: SearchFrom.searchTitle (8) matches journal, B_Subjrct, JNAME and
        ' searchTitle, and journal, declared first, is returned. A number no member holds, such as
        ' CType(4, SearchFrom), matches nothing, and First throws InvalidOperationException.
        Return (From f As FieldInfo In value.GetType().GetFields(BindingFlags.Public Or BindingFlags.Static)
                Where f.GetValue(Nothing).Equals(value) Order By f.MetadataToken Select f.Name).First()
    End Function
End Module
''' <summary>
''' filename is 1, so an unset RetrieveType (0) has no name.
''' </summary>
Public Enum RetrieveType
    filename = 1
End Enum
''' <summary>
''' Begin is the zero value, so an unset SolrFilter already equals Begin.
''' </summary>
Public Enum SolrFilter
    Begin = 0
End Enum
''' <summary>The formats the MARC editors export a record to (their export menus in 003, 004, 012).</summary>
Public Enum ExportFormat
    ''' <summary>
    ''' The formats take implicit values from 0 (MARC) to 6 (DTD). Inserting a format shifts every
    ''' later value.
    ''' </summary>
    MARC
    MARCXML
    MODS
    OAI
    RDF
    SRW
    DTD
End Enum
''' <summary>The catalogue an index belongs to, as the number its index messages carry.</summary>
Public Enum Catalogue
    ''' <summary>
    ''' srlArticle (5) is the only named value, and 0 has no name.
    ''' </summary>
    srlArticle = 5
End Enum
Namespace Biblio
    ''' <summary>The actions lib_bibhistory records (catactid), as the serials screens write them.</summary>
    Public Enum ActivityLog1
        ลบบทความ_สารสังเขปบทความ = 17
    End Enum
End Namespace
