' Defines the lifetime and per-instance state of a dialog form derived from BelsaVik._inheritForm.
' The constructor builds its controls through InitializeComponent, and Dispose releases the
' designer container before the base form. Every field is created with each dialog instance, so
' tables, counters, progress dialogs and lists start fresh for each one.
Imports System.Data.OleDb
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class DlgImportFile
    Inherits BelsaVik._inheritForm

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes MyBase.Dispose run even if disposing the component container throws.
        Try
            ' The container is released only on explicit disposal, when disposing is True, and
            ' only if one exists.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents ColNote As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColSetType As System.Windows.Forms.DataGridViewTextBoxColumn

    '************************************ กลาง **********************************
    Dim formID As Integer = FunctionFormID._DlgImportFile
    Dim objSuggestion As New AcqSuggestionClass

    Dim tables As DataTableCollection
    Dim objClass As New AcqClass

    Dim _DataTosql As New ValueType.DataACQ

    Dim dbtNec As DataTable
    Dim dbtDup As DataTable

    Dim ImgComplete As New Bitmap(My.Resources.Complete48x48)

    'รายการจะให้เก็บธุรกรรม ของแต่ละครั้ง
    Dim strlInfo As String = ""

    ''' <summary>
    ''' Two separate DlgProcessAnalysis instances are built here, so one can be shown without
    ''' reusing the other's state.
    ''' </summary>
    Dim ProgressDlg As New DlgProcessAnalysis
    Dim ProgressImportDlg As New DlgProcessAnalysis
    Dim iStop As Boolean
    Dim Editmodes As String = ""

    Property ModeSet As Integer
    ''' <summary>
    ''' The counters and the ID start at zero, so totals from one dialog instance never carry into
    ''' another.
    ''' </summary>
    Dim RecordALL As Integer = 0
    Property DtNew As DataTable
    Property RowAll As Integer
    Property RowCount As Integer

    Property ModeProcess As String

    Dim dtRecord As DataTable

    Dim ACQCODEID As Integer = 0
    Dim CountPass As Integer = 0
    Dim CountBlock As Integer = 0
    Dim Lang As String = "tha"

    Property ImportComplete As Boolean
    Property GetDuplicate As String
    Property SelectTypeID As String
    Property CONTINUEFLAG As String

    Property Neccessary As String
    Property Duplicate As String

    Property SetTypeID As String
    Property TypeName As String
    Property Precat As String
    Property dbType As DataTable
    Property SeleceSheet As String

    Property loadlanguage As DataTable

    Property LoadLocation As DataTable

    Dim acqRecord As New ACQ_RECORD

    Property Pre008 As String
    'เช็คข้อมูลบรรณารักษ์ก่อนนำเข้า
    Dim CodeDupReport As New DataTable

    ''' <summary>
    ''' ArrayList is untyped, so callers must cast items back to String when reading them.
    ''' </summary>
    Dim checkDupDB As New ArrayList  'เก็บ str Field ตัวกำกับคำเดียวกัน
    Dim listDupRecordACQRECID As New ArrayList 'เก็บ str BIBID+ACQRECID+CountDup ที่ซ้ำกัน 
    Dim listDupFileRecID As New ArrayList 'เพิ่มเพื่อกดเลือกได้หลายๆอัน
    Dim BIBIDs As String
    Dim ACQRECIDs As String
    Dim FileRECID As String
    Dim FilterMode As Integer
    ''' <summary>
    ''' PsImport starts False on every new dialog instance.
    ''' </summary>
    Dim PsImport As Boolean = False
End Class
