' Holds the per-instance state of an authority-linking form, and builds and tears it down. String
' fields start with default tags, types, flags and indicators; the DataTables, Oracle connection,
' record generator and web service client are created with each instance. All members of the class
' share these fields.
Imports Oracle.ManagedDataAccess.Client
Imports BelsaVik
Imports BelsaVik.Func
Imports BelsaVik.Library
Partial Public NotInheritable Class AuthFrmUCLink
    Inherits _inheritForm
    Implements ItfLinkAuth
#Region "Part I  : Declare Veriables"

    Dim AuthTag As String = "", AuthTagName As String = "", AuthType As String = "2", AuthTYpeName As String = "", AuthID As String = "", AuthStatus As String = "completed"

    Dim dt_pic_st As New DataTable, dt_pic_complete As New DataTable, dt_pic_incomplete As New DataTable, dt_pic_merge As New DataTable, dt_pic_delete As New DataTable, dt_pic_heading As New DataTable

    Dim Word_Lang As String = "en"
    Dim current_traverse As Integer = 0

    Dim SourceFlag As String = "local", SearchFlag As String = "MARC"
    ''' <summary>
    ''' Read from LibConfig once, when the instance is created, so later changes to the configured
    ''' value don't reach an existing form.
    ''' </summary>
    Dim SubfieldCode As String = LibConfig.SubfieldCode
    Dim Return_Indc1 As String = "#", Return_Indc2 As String = "#", Return_SeeID As String = ""
    Dim AuthFlag As String = "BIB"       '傳入的資料來源 (書目/全銜/題名等00/權威/站台)
    Dim HtAuthType As New Hashtable
    Dim FormType As String = "MARC"
    Dim GenAuthRole As Boolean = False        '此作業是否可新增記錄
    Dim AuthAdmin As Boolean = False        '判斷作業是否為authAdmin
    Dim strSQL As String = ""
    Dim Conn As New OracleConnection()
    Dim FCGN As New FcGenerateAuthRec
    Dim auth As New Authority.authservice.WebServiceSoapClient

#End Region

    ''' <summary>
    ''' Field initializers run before this body, so every field already has its default when
    ''' InitializeComponent builds the controls.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Components are released only on an explicit dispose, not during finalization.
            If disposing AndAlso components IsNot Nothing Then components.Dispose()
        Finally
            ' The Finally block makes the base form dispose even if releasing components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
