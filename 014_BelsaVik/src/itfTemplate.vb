''' <summary>
''' Declares the interfaces through which the program reaches the modules' forms. Most expose a
''' getForm, either as a property or as a function whose arguments set what the form opens on. These
''' arguments are IDs and values from the shared enums: OpenMode, SerialMode, OpenBibMode,
''' SearchFrom, SelectMode, MatType and TemplateType. Read-only properties hand back what was chosen
''' or saved, such as a bib, item, member or authority ID. ItfMenu and ItfSerialControl also declare
''' a tree menu with a click handler and a shortcut call. ItfDash declares a task list built from
''' its nested TaskTopic class.
''' </summary>
Public Interface ItfPatron
    ReadOnly Property getForm() As System.Windows.Forms.Form
End Interface
Public Interface ItfPatronMember
    ''' <summary>
    ''' The form opens in the given OpenMode for a user ID and a member ID, and sMemberid gives a
    ''' member ID back.
    ''' </summary>
    Function getForm(ByVal openmode As OpenMode, ByVal userid As String, ByVal memberid As String) As System.Windows.Forms.Form
    ReadOnly Property sMemberid() As String
End Interface
Public Interface ItfPatronUser
    Function getForm(ByVal openmode As OpenMode, ByVal userid As String) As System.Windows.Forms.Form
    ReadOnly Property sUserID() As String
End Interface
Public Interface ItfOfficer
    ReadOnly Property getForm() As System.Windows.Forms.Form
    ''' <summary>
    ''' sofficerid is read-write, unlike the read-only IDs of the other patron interfaces, so a
    ''' caller can also set it.
    ''' </summary>
    Property sofficerid() As String
End Interface
Public Interface ItfPatronSearch
    ReadOnly Property getForm() As System.Windows.Forms.Form
    ReadOnly Property sUserID() As String
    ReadOnly Property sMemberID() As String
    ReadOnly Property sOfficerID() As String
    ''' <summary>
    ''' sSearchType is a plain Integer, so values of the nested enums are passed as numbers, for
    ''' example OfficerSearch as 1.
    ''' </summary>
    Property sSearchType() As Integer
    Enum SearchBy
        search_m_officerid = 1
        search_m_memberid = 2
    End Enum
    Enum SearchType
        OfficerSearch = 1
    End Enum
End Interface
Public Interface ItfAcquisition
    ReadOnly Property getForm() As System.Windows.Forms.Form
    ''' <summary>
    ''' ParentPanel is write-only: the caller hands in a panel and cannot read it back through this
    ''' interface. ItfAuthority declares the same pair of members.
    ''' </summary>
    WriteOnly Property ParentPanel() As System.Windows.Forms.Panel
End Interface
Public Interface ItfAuthority
    ReadOnly Property getForm() As System.Windows.Forms.Form
    WriteOnly Property ParentPanel() As System.Windows.Forms.Panel
End Interface
Public Interface ItfCirculation
    ReadOnly Property getForm() As System.Windows.Forms.Form
End Interface
Public Interface ItfCirWarning
    Function getForm(ByVal Value As Boolean) As System.Windows.Forms.Form
End Interface
Public Interface ItfPolicy
    ReadOnly Property getForm() As System.Windows.Forms.Form
End Interface
''' <summary>
''' Declares the same getTreeMenu, MenuClick and CallShortcut as ItfMenu, plus getForm. It does not
''' inherit ItfMenu, so an ItfSerialControl cannot be passed where an ItfMenu is expected.
''' </summary>
Public Interface ItfSerialControl
    ReadOnly Property getForm() As System.Windows.Forms.Form
    ReadOnly Property getTreeMenu() As System.Windows.Forms.TreeView
    Sub MenuClick(ByVal treeNode As System.Windows.Forms.TreeNode)
    Sub CallShortcut(ByVal formName As String, ByVal args() As String)
End Interface
Public Interface ItfPatronRenew
    Function getForm(ByVal Userid As String) As System.Windows.Forms.Form
    Function getFacultyName(ByVal facID As String) As String
    Function getProgramName(ByVal ProgID As String) As String
End Interface
Public Interface ItfPatronDeposit
    Function getForm(ByVal Userid As String) As System.Windows.Forms.Form
End Interface
Public Interface ItfMainCheckin
    Function getForm(ByVal bibID As String, ByVal holdingID As String, ByVal mode As SerialMode) As System.Windows.Forms.Form
End Interface
Public Interface ItfPMember
    Function getForm(ByVal Memberid As String) As System.Windows.Forms.Form
    ReadOnly Property sMemberID() As String
End Interface
Public Interface ItfLinkAuth
    ''' <summary>
    ''' Six strings describe the bib tag and the authority data to link. The six Return properties
    ''' give back the chosen authority, its ID, heading, tag and both indicators, all as strings.
    ''' </summary>
    Function getForm(ByVal bib_tag As String, ByVal auth_data As String, ByVal type_id As String, ByVal auth_id As String, ByVal flag As String, ByVal form_type As String) As System.Windows.Forms.Form
    ReadOnly Property ReturnAuth() As String
    ReadOnly Property ReturnAuthID() As String
    ReadOnly Property ReturnAuthHeading() As String
    ReadOnly Property ReturnAuthTag() As String
    ReadOnly Property ReturnAuthIndc1() As String
    ReadOnly Property ReturnAuthIndc2() As String
End Interface
Public Interface ItfItem
    Function getForm(ByVal itemid As String, ByVal mode As OpenMode) As System.Windows.Forms.Form
    ''' <summary>
    ''' The second overload takes the bib ID in addition to the item ID. Both take an OpenMode.
    ''' </summary>
    Function getForm(ByVal bibid As String, ByVal itemid As String, ByVal mode As OpenMode) As System.Windows.Forms.Form
End Interface
Public Interface ItfItemList
    Function getForm(ByVal bibid As String) As System.Windows.Forms.Form
    ReadOnly Property getBibID() As String
    ''' <summary>
    ''' deleteItem takes an array, so several item IDs go in one call.
    ''' </summary>
    Sub deleteItem(ByVal itemid() As String)
End Interface
Public Interface ItfSrlSubscription
    ''' <summary>
    ''' locationid is the only numeric argument; the frequency and the other values go in as
    ''' strings.
    ''' </summary>
    Function getForm(ByVal bibID As String, ByVal holdingID As String, ByVal locationid As Integer, ByVal title As String, ByVal issn As String, ByVal lang As String, ByVal freq As String) As System.Windows.Forms.Form
End Interface
Public Interface ItfSrlItem
    Function getForm(ByVal bibid As String, ByVal itemid As String, ByVal chkid As String, ByVal holdid As String, ByVal mode As OpenMode) As System.Windows.Forms.Form
End Interface

Public Interface ItfPatronM
    ''' <summary>
    ''' memberid is optional and defaults to "", so the form can be opened without a member.
    ''' </summary>
    Function getForm(ByVal uservisible As Boolean, ByVal openmode As OpenMode, Optional ByVal memberid As String = "") As System.Windows.Forms.Form
    ReadOnly Property sMemberID() As String
End Interface
Public Interface ItfSrlControlField
    Function getForm(ByVal data As String) As System.Windows.Forms.Form
    ReadOnly Property getValue() As String
End Interface
Public Interface ItfHoldingsSearch
    ''' <summary>
    ''' Unlike ItfCatSearch.getForm, selectMode has no default here and must be passed.
    ''' </summary>
    Function getForm(ByVal searchType As SearchFrom, ByVal searchKey As String, ByVal selectMode As SelectMode) As System.Windows.Forms.Form
    ReadOnly Property getBibID() As String
    ReadOnly Property getHoldingID() As String
End Interface
Public Interface ItfCatSearch
    ''' <summary>
    ''' selectMode defaults to SelectMode.Default, the zero value NoSelect. AutoSearch takes the key
    ''' before the type, the reverse of getForm's order, so positional arguments must be swapped
    ''' between the two.
    ''' </summary>
    Function getForm(ByVal searchType As SearchFrom, ByVal searchKey As String, Optional ByVal selectMode As SelectMode = SelectMode.Default) As System.Windows.Forms.Form
    Sub AutoSearch(ByVal searchKey As String, ByVal searchType As SearchFrom)
    ReadOnly Property getBibID() As String
    ReadOnly Property getItemID() As String
End Interface
Public Interface ItfMarcEditor
    Function NewBib() As System.Windows.Forms.Form
    ''' <summary>
    ''' Both overloads take an OpenBibMode. One loads by bib ID and the other from raw MARC bytes,
    ''' alongside NewBib, which takes no arguments.
    ''' </summary>
    Function getForm(ByVal bibid As String, ByVal m As OpenBibMode) As System.Windows.Forms.Form
    Function getForm(ByVal marc As Byte(), ByVal m As OpenBibMode) As System.Windows.Forms.Form
    ReadOnly Property BibID() As String
    ReadOnly Property SaveCompleted() As Boolean
    Sub SetEditorMenu()
    Function CheckExistTag(ByVal tagid As String, ByVal exceptrow As Integer) As Boolean
    Function CheckMainEntry(ByVal exceptrow As Integer) As Boolean
    Function CheckSeries(ByVal exceptrow As Integer) As Boolean
End Interface
Public Interface ItfArticleEditor
    ''' <summary>
    ''' This editor uses OpenBibMode. ItfArticleWseditor below takes similar check-in arguments, but
    ''' with a SerialMode and a jtitle in place of jmarcid and title.
    ''' </summary>
    Function getForm(ByVal checkinid As String, ByVal jmarcid As String, ByVal title As String, ByVal holdingID As String, ByVal unit As String, ByVal issn As String, ByVal m As OpenBibMode) As System.Windows.Forms.Form
    Function getForm(ByVal jmarcid As String, ByVal m As OpenBibMode) As System.Windows.Forms.Form
    Function getForm(ByVal marc As Byte(), ByVal m As OpenBibMode) As System.Windows.Forms.Form
End Interface
Public Interface ItfAcqDocumentTemplate
    ''' <summary>
    ''' A default property with a parameter lets a caller write obj(id) in place of obj.getForm(id).
    ''' ItfSelectBudget does the same with a year string.
    ''' </summary>
    Default ReadOnly Property getForm(ByVal id As Integer) As System.Windows.Forms.Form
End Interface
Public Interface ItfCatLeader
    Function getForm(ByVal data As String) As System.Windows.Forms.Form
    ReadOnly Property getValue() As String
End Interface
Public Interface ItfCatControlField
    ''' <summary>
    ''' The material type comes in as a MatType, whose unset value is Unknown (0).
    ''' </summary>
    Function getForm(ByVal data As String, ByVal materialType As MatType) As System.Windows.Forms.Form
    ReadOnly Property getValue() As String
End Interface
Public Interface ItfSelectBudget
    Default ReadOnly Property getForm(ByVal year As String) As System.Windows.Forms.Form
End Interface
Public Interface ItfFrmAcqSrlExtend
    Function getForm() As System.Windows.Forms.Form
End Interface
Public Interface ItfJindxSearch
    Function getForm(ByVal searchType As SearchFrom, ByVal searchKey As String, ByVal selectMode As SelectMode) As System.Windows.Forms.Form
    ReadOnly Property getBibID() As String
    ReadOnly Property getJmarcid() As String
End Interface
Public Interface ItfMenu
    ReadOnly Property getTreeMenu() As System.Windows.Forms.TreeView
    Sub MenuClick(ByVal treeNode As System.Windows.Forms.TreeNode)
    Sub CallShortcut(ByVal formName As String, ByVal args() As String)
End Interface
Public Interface ItfTemplateList
    Function getForm(ByVal templateType As BelsaVik.TemplateType) As System.Windows.Forms.Form
    ReadOnly Property getTemplateType() As TemplateType
End Interface
Public Interface ItfArticleWseditor
    Function getForm(ByVal checkinid As String, ByVal jtitle As String, ByVal holdingID As String, ByVal unit As String, ByVal issn As String, ByVal m As SerialMode) As System.Windows.Forms.Form
    Function getForm(ByVal jmarcid As String, ByVal m As SerialMode) As System.Windows.Forms.Form
End Interface
#Region "Beyond"
Public Interface ItfDash
    Sub loadTask()
    Function getTaskCount() As Integer
    Function getTaskList() As List(Of TaskTopic)
    Sub CallForm(ByVal rowindex As Integer)
    ''' <summary>
    ''' TaskTopic is nested in the interface, so callers write ItfDash.TaskTopic. Its Amount field
    ''' holds text, not a number.
    ''' </summary>
    Class TaskTopic
        Public RowID As Integer
        Public Name As String
        Public Amount As String
    End Class
End Interface
#End Region
