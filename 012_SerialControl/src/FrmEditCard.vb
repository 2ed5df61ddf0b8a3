Imports System.ComponentModel
Imports Oracle.ManagedDataAccess.Client
Imports BelsaVik

''' <summary>Sửa thẻ</summary>
Public Class FrmEditCard
    Inherits _inheritForm



#Region "Constant"
    Const formID As Integer = 24

#End Region

#Region "Variables"
    Dim StrSQL As String
    Dim Comm As OracleCommand
    Dim Dr As OracleDataReader


    Private _HoldData As HoldStruct
    'Mã Giữ
    Private _HoldID As String
    'Dòng lấy, dùng thủ tục phân trang
    Private _Line As Integer
    'Pattern
    Private _Pattern As String
    'Kiểu gia công
    Private _Mode As BelsaVik.SerialMode
    'Kiểu loại tầng <0101:mặt trên,0203: mặt dưới>
    Private _FreqType As Integer
    ''' <summary>
    ''' The constructor does not set this, so it starts as False.
    ''' </summary>
    Private isPrecat As Boolean

    Dim Lang As String

    Dim DtChk As DataTable
    Private Fc As New SRLFunction
#End Region

    ''' <summary>
    ''' Only stores the arguments; nothing is queried or loaded here.
    ''' </summary>
    Public Sub New(ByVal HoldData As HoldStruct, ByVal Mode As BelsaVik.SerialMode, ByVal Pattern As String, ByVal Line As Integer, ByVal FreqType As Integer)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        _HoldData = HoldData
        ' HoldData must already carry its ID and language, since both are read once here.
        _HoldID = HoldData.HoldID
        _Mode = Mode
        _Pattern = Pattern
        _Line = Line
        _FreqType = FreqType
        Lang = HoldData.Lang
    End Sub

End Class
