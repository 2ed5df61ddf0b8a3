Imports Oracle.ManagedDataAccess.Client
Namespace IndexSolr
''' <summary>
''' Name, value, type and size for one bound parameter. The value is always held as a string; the
''' OracleDbType tells the provider how to convert it.
''' </summary>
Friend Class SQLParam

    Private _name As String = ""
    Private _value As String = ""
    Private _type As OracleDbType = OracleDbType.Varchar2
    ''' <summary>
    ''' Used only for Varchar2 output parameters in ExecuteReturn.
    ''' </summary>
    Private _size As Integer = 100 ' default max size = 100 for varchar2 type
    ''' <summary>
    ''' สร้าง SQLParam
    ''' </summary>
    ''' <param name="name">ชื่อ Parameter</param>
    ''' <param name="type">ชนิดของ Parameter</param>
    ''' <remarks></remarks>
    Public Sub New(name As String, Optional type As OracleDbType = OracleDbType.Varchar2, Optional varcharSize As Integer = 100)
        ' Meant for output parameters, whose value stays "".
        _name = name
        _value = ""
        _type = type
        _size = varcharSize
    End Sub

    ''' <summary>
    ''' สร้าง SQLParam
    ''' </summary>
    ''' <param name="name">ชื่อ Parameter</param>
    ''' <param name="value">ค่าของ Parameter</param>
    ''' <param name="type">ชนิดของ Parameter</param>
    ''' <remarks></remarks>
    Public Sub New(name As String, value As String, Optional type As OracleDbType = OracleDbType.Varchar2, Optional varcharSize As Integer = 100)
        _name = name
        _value = value
        _type = type
        _size = varcharSize
    End Sub

    Public ReadOnly Property getName As String
        Get
            Return _name
        End Get
    End Property

    Public ReadOnly Property getValue As String
        Get
            Return _value
        End Get
    End Property

    Public ReadOnly Property getDbType As OracleDbType
        Get
            Return _type
        End Get
    End Property

    Public ReadOnly Property getSize As Integer
        Get
            Return _size
        End Get
    End Property
End Class
End Namespace
