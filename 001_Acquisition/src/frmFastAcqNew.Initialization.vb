' Sets up the fast acquisition form: fields hold grid column orders, status icons, filter text and
' a string-typed table for duplicate reporting, and the load handler fills them in a fixed order.
' On load, the duplicate-report schema is built first, then the user's column display and the
' combo boxes. After that the toolbar is hidden, the process button is enabled from the record
' status, the record table is loaded with three extra flag columns, and LoadFastACQ runs last.
' acqRecord supplies both the status and the records, and reports failures through GETError.
Imports System.Data.OleDb
Imports BelsaVik
Imports BelsaVik.Database
Imports System.IO.File
Imports Microsoft.Win32
Imports TreeGridView
Imports WALAISearch
Imports System.Data.SqlClient
Imports System.Math
Imports Excel_Lib
Imports LoadingForm

Partial Public Class frmFastAcqNew : Inherits _inheritForm


    Private Property dtinfomation As DataTable
    Private objClass As New AcqClass
    Dim formID As Integer = FunctionFormID._frmFastAcqNew
    Dim DPA As New DlgProcessAnalysis
    Dim OnResule As New OnlineResult
    Public typeSort As String = "DESC"
    Dim dt As New DataTable
    Dim db As New DbExecute
    Dim strSQL As String = ""
    Dim errors As String = ""

    Dim ListColumn As String = ""
    ''' <summary>
    ''' Because these are Shared, the filter, unit and budget names hold one value for every
    ''' instance of the form in the assembly, not one per window.
    ''' </summary>
    Friend Shared GetFilters As String = ""
    Friend Shared F_UNITNAME As String = ""
    Friend Shared F_BUDGETNAME As String = ""
    Dim F_PublisherName As String = ""
    Dim F_VendorName As String = ""
    Dim F_SuggestionPersonName As String = ""
    Dim setrun As Boolean = False
    Dim ACQBIB As String = ""
    Dim ACQID As String = ""
    Dim _TypeDup As String = ""
    Dim _TypeNec As String = ""
    Dim _TypePre As String = ""
    Dim BIBMASTER As String = ""
    Dim ACQREC_Select As String = ""
    Dim NewBIBorError As String = ""
    Public acqRecord As New ACQ_RECORD
    Private _Datasql As New ValueType.DataACQ
    Dim ImgError As New Bitmap(My.Resources.GridDelete16)
    Dim ImgBlock As New Bitmap(My.Resources.GridError16)
    Dim ImgWarning As New Bitmap(My.Resources.warning_circle)
    ''' <summary>
    ''' Both warning images load the same resource, but each is a separate Bitmap object.
    ''' </summary>
    Dim ImgDupWarning As New Bitmap(My.Resources.warning_circle)
    Dim ImgDup As New Bitmap(My.Resources.Noback)
    Dim ListUnit As New ArrayList
    Dim CodeDupReport As New DataTable 'บอกข้อมูลซ้ำของ ACQID Parent และ Dupicate
    ''' <summary>
    ''' Grid column names in order. ColNameInsertData below keeps this sequence and inserts extra
    ''' check, flag-picture, creation date/time, officer and resource columns, e.g. ColCheck comes
    ''' first and ColCompleteFlagPic follows ColACQID.
    ''' </summary>
    Dim ColName() As String = {"RecTypeID", "ColRecTypeName", "ColACQID", "ColAcqCode", "ColPrio_ID", "ColPrio", _
                           "ColTitle", "ColAuthor", "ColISN", "ColLangcode_ID", "ColLanguage", "ColPublisher_ID", _
                           "ColPublisher", "ColYear", "ColEdition", "ColUnit", "ColCopy", "ColExpiredate", _
                           "ColLocation_ID", "ColLocation", "ColReason", "ColVendor_ID", "ColVendor", _
                           "ColCoverPrice", "ColNetPrice", "ColQuantity", "ColBudget_ID", "ColBudget", _
                           "ColUnitID_ID", "ColUnitName", "ColNote", "ColUserID", "ColSuggestionPerson", _
                           "ColOnum", "ColOEvi", "ColINum", "ColIEvi", "ColProcessID", "ColProcess"}

    Dim ColNameInsertData() As String = {"ColCheck", "RecTypeID", "ColRecTypeName", "ColACQID", "ColCompleteFlagPic", "ColCompleteFlag", "ColDuplicateDBPic", _
                           "ColDuplicateFlagDB", "ColDuplicateACQPic", "ColDuplicateFlagACQ", _
                           "ColAcqCode", "ColPrio_ID", "ColPrio", "ColCreateDate", "ColCreateTime", _
                           "ColTitle", "ColAuthor", "ColISN", "ColLangcode_ID", "ColLanguage", _
                           "ColPublisher_ID", "ColPublisher", "ColYear", "ColEdition", "ColUnit", _
                           "ColCopy", "ColExpiredate", "ColLocation_ID", "ColLocation", "ColReason", _
                           "ColVendor_ID", "ColVendor", "ColCoverPrice", "ColNetPrice", "ColQuantity", _
                           "ColBudget_ID", "ColBudget", "ColUnitID_ID", "ColUnitName", "ColNote", _
                           "ColCreateOfficer_ID", "ColCreateOfficer", "ColUserID", "ColSuggestionPerson", _
                           "ColOnum", "ColOEvi", "ColINum", "ColIEvi", "ColReSourceID", "ColReSource", "ColProcessID", "ColProcess"}

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Each step depends on the earlier ones: the duplicate-report columns exist before any data is
    ''' loaded, and LoadFastACQ runs only after dt has been reloaded with its flag columns.
    ''' </summary>
    Private Sub frmFastAcquis_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetColKeyCodeDupReport()

        SetSHowColumn(Member.Users.UserID)
        ComboboxLoading()
        GetFilter = Nothing
        ToolStrip1.Visible = False
        flagid = 1
        LoadstateProcess()
        LoadQueryACQ()
        LoadFastACQ()
    End Sub

    ''' <summary>
    ''' All nine columns are typed String, so counts such as ACQAmount and BIBAmount are stored as
    ''' text. Any exception while building the schema is caught, and loading continues.
    ''' </summary>
    Private Sub SetColKeyCodeDupReport()
        Try
            CodeDupReport.Columns.Add("ACQRECODE", GetType(String))
            CodeDupReport.Columns.Add("ACQRECORD", GetType(String))
            CodeDupReport.Columns.Add("ACQID", GetType(String))
            CodeDupReport.Columns.Add("ACQCODEs", GetType(String))
            CodeDupReport.Columns.Add("ACQAmount", GetType(String))
            CodeDupReport.Columns.Add("BIB", GetType(String))
            CodeDupReport.Columns.Add("BIBAmount", GetType(String))
            CodeDupReport.Columns.Add("SETMASTER", GetType(String))
            CodeDupReport.Columns.Add("SETMASTERFLAG", GetType(String))

            Dim Columns(1) As DataColumn
            Columns(0) = CodeDupReport.Columns("ACQRECORD")
            CodeDupReport.PrimaryKey = Columns
        Catch ex As Exception

        End Try
    End Sub

    Private Sub LoadstateProcess()
        Dim ProGetdata As String
        ProGetdata = acqRecord.GetProcessStatus
        ' GetProcessStatus returns text, and only the exact string "True" enables the process
        ' button. An empty value or any other text, e.g. "true" or "1", leaves it disabled.
        If ProGetdata = "True" Then
            tsbProcess.Enabled = True
        Else : tsbProcess.Enabled = False
        End If
    End Sub

    Private Sub LoadQueryACQ()
        ' dt is replaced by a fresh table, then three string flag columns are appended; they start
        ' as DBNull in every loaded row.
        dt = acqRecord.LoadAllReCord
        dt.Columns.Add("duplicateflag", GetType(String))
        dt.Columns.Add("DupACQFlag", GetType(String))
        dt.Columns.Add("DupDBFlag", GetType(String))


        ' The error text is checked only after the columns are added, and any non-empty GETError
        ' is shown in a message box.
        If acqRecord.GETError.Length <> 0 Then MessageBox.Show(acqRecord.GETError) : Exit Sub
    End Sub


End Class
