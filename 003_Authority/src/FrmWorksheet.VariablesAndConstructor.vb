' Holds the state of the authority worksheet form: helper objects, tag, status and language
' strings that mostly start at "0" or empty, Thai alert texts, and a background worker. The
' constructor stores the mode flag, record id and dialog flag before anything else runs. The
' Return properties let a caller read the indicators, catalog and heading content, and status
' values from the form. Through ItfAuthority, getForm hands out the form itself.
Imports System.ComponentModel
Imports BelsaVik
Imports Oracle.ManagedDataAccess.Client
Imports Microsoft.Reporting.WinForms
Imports System.Data.OleDb

Partial Public Class FrmWorksheet
    Inherits BelsaVik._inheritForm
    Implements BelsaVik.ItfAuthority

#Region "Variable"
    Dim formID As String = "1"
    Dim FCCV As New fcConvertView()
    Dim FCGAR As New FcGenerateAuthRec
    Dim FCC As New FcCheck
    Dim FCP As New FcProcess
    Dim FCS As New FcSearch()
    Dim FCGSQL As New FcGenerateSQL
    ''' <summary>
    ''' Tag, see-also, link-language and language-code values each come as two fields, with Before
    ''' or After in one name, and both start with the same value.
    ''' </summary>
    Dim AuthorityTag As String = ""
    Dim AuthorityTagBefore As String = ""
    Dim AuthorityTypeID As String = "0"
    Dim AuthorityLevelID As String
    Dim AuthoritySeeAlsoStatus As String = "0"
    Dim AuthoritySeeAlsoStatusAfter As String = "0"
    Dim AuthorityLinkLang As String = "0"
    Dim AuthorityLinkLangAfter As String = "0"
    Dim AuthorityMHStatus As String = "0"
    Dim DeletedStatus As Boolean = False
    Dim LoadCMBTag As Boolean = False
    ''' <summary>
    ''' This field has no As clause, so it is typed Object rather than inferred, and it takes the
    ''' LibConfig value when the form instance is created.
    ''' </summary>
    Dim SubfieldCode = BelsaVik.Library.LibConfig.SubfieldCode
    Dim Word_Lang As String = "th"
    Dim Break_Save As Boolean = False
    Dim CurrentField As String = ""
    Dim Check_Export_Status As Boolean = False
    Dim AuthorityLangCodeBefore As String = ""
    Dim AuthorityLangCode As String = ""
    Dim AuthorityLangName As String = ""
    ''' <summary>
    ''' Field initializers run at construction, so a later change to LibConfig.OrgCode is not seen
    ''' by an open form.
    ''' </summary>
    Dim OrgCode As String = BelsaVik.Library.LibConfig.OrgCode
    Dim ChangeMainContentFlag As Boolean = False
    Dim EffectFromSelectType As Boolean = False
    Dim ViewCatalogBefore As String = ""
    Dim ViewCatalogAfter As String = ""
    ''' <summary>
    ''' These user-facing messages are held as fields with Thai default text.
    ''' </summary>
    Dim Alert_Not_Connect_DB As String = "ไม่สามารถเชื่อมต่อฐานข้อมูลได้"
    Dim Alert_Choose_Type As String = "กรูณาเลือกประเภทของระเบียนก่อนเพิ่มเขตข้อมูล"
    Dim Alert_Save_Complete As String = "บันทึกระเบียนเสร็จสิ้น"
    Dim Alete_Comfirm_Merge As String = "คุณต้องการที่จะผนวกระเบียนใช่หรือไม่"
    Dim Alert_Merge_Complete As String = "การผนวกระเบียนเสร็จสิ้น"
    Dim Alert_Not_Allow_Delete_Subdv As String = "ไม่อนุญาติให้ลบรายการหัวเรื่องย่อย เนื่องจากมีผลกระทบกับหัวเรื่องหลักที่ลงรายการ"
    Dim Alert_Delete_Rec1 As String = "การลบระเบียนจะทำให้ข้อมูล"
    Dim Alert_Delete_Rec2 As String = "ถูกลบออกจากรายการ"
    Dim Alert_Delete_Rec3 As String = "ระเบียนรายการหลักฐาน จำนวน"
    Dim Alert_Delete_Rec4 As String = "รายการ"
    Dim Alert_Delete_Rec5 As String = "ระเบียนบรรณานุกรม จำนวน"
    Dim Alert_Delete_Rec6 As String = "บทความ จำนวน"
    Dim Alert_Delete_Rec7 As String = "คุณต้องการยืนยันที่จะลบระเบียนใช่หรือไม่"
    Dim Alert_Delete_Complete As String = "การลบระเบียนเสร็จสิ้น"
    Dim Alert_Repeat_Tag As String = "ไม่สามารถเพิ่มเขตข้อมูลซ้ำ"
    Dim RefrestConfig As Boolean = True
    Dim FunctionID As Integer = 0
    Dim IsDialog As Boolean = False
    Dim UndefinedIndex As New List(Of String)
    Dim HideErrorListSt As Boolean = False
    Dim AuthorityHeadingData As String = ""
    ''' <summary>
    ''' WithEvents lets Handles clauses bind to this worker, and each form instance gets its own
    ''' worker.
    ''' </summary>
    Private WithEvents bgWorker As New BackgroundWorker
    ''' <summary>
    ''' The new indicators start as a single space, not an empty string.
    ''' </summary>
    Dim NewAuthINDC1 As String = " "
    Dim NewAuthINDC2 As String = " "
    Dim NewAuthorityOPACContent As String = ""
    Dim ShowGrid As Boolean = True
    ''' <summary>
    ''' This field is also typed Object, holding the string "2".
    ''' </summary>
    Dim AuthorityStatusAfter = "2"
#End Region
    ''' <summary>
    ''' InitializeComponent must run first so the designer controls exist before any setup code
    ''' touches them.
    ''' </summary>
    Public Sub New(ByVal flag As String, ByVal authority_id As String, ByVal is_dialog As Boolean)
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        AuthorityMode = flag
        AuthorityID = authority_id
        IsDialog = is_dialog
        ' This replaces the "th" default with whatever MyBase.getMessage returns for "th".
        Word_Lang = MyBase.getMessage("th")
    End Sub
    ''' <summary>
    ''' The Return properties read the form's current values at the moment they are called, not
    ''' copies taken at construction.
    ''' </summary>
    Public ReadOnly Property ReturnINDC1() As String
        Get
            Return AuthorityIndc1
        End Get
    End Property
    Public ReadOnly Property ReturnINDC2() As String
        Get
            Return AuthorityIndc2
        End Get
    End Property
    Public ReadOnly Property ReturnViewCatalog() As String
        Get
            Return AuthorityMainContent
        End Get
    End Property
    Public ReadOnly Property ReturnViewHeading() As String
        Get
            Return AuthorityOPACContent
        End Get
    End Property
    Public ReadOnly Property ReturnAuthStatus() As String
        Get
            Return AuthorityStatus
        End Get
    End Property
    Public ReadOnly Property ReturnSeeAlsoStatus() As String
        Get
            Return AuthoritySeeAlsoStatus
        End Get
    End Property
    ''' <summary>
    ''' Returns Me, so interface callers get this same form instance.
    ''' </summary>
    Public ReadOnly Property getForm() As System.Windows.Forms.Form Implements BelsaVik.ItfAuthority.getForm
        Get
            Return Me
        End Get
    End Property
    Public WriteOnly Property ParentPanel() As System.Windows.Forms.Panel Implements BelsaVik.ItfAuthority.ParentPanel
        Set(ByVal value As System.Windows.Forms.Panel)
        End Set
    End Property
    ''' <summary>
    ''' The connection object is created unopened with the form, and the three settings below are
    ''' read from LibConfig at that same time.
    ''' </summary>
    Dim Conn As New OracleConnection
    Dim IsParaell As Boolean = BelsaVik.Library.LibConfig.PararelAuth
    Dim DB2 As String = BelsaVik.Library.LibConfig.DB2
    Dim Server2 As String = BelsaVik.Library.LibConfig.Server2
End Class
