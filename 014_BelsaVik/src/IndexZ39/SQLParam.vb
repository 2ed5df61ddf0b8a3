' Carries one bind variable for DbExecute: a name, a text value, an OracleDbType (Varchar2 by
' default) and a size that DbExecute applies only to Varchar2 output parameters.
Imports Oracle.ManagedDataAccess.Client

Namespace IndexZ39
Public Class SQLParam
    Private _name As String = ""
    Private _value As String = ""
    Private _type As OracleDbType = OracleDbType.Varchar2
    Private _size As Integer = 100

    ''' <summary>
    ''' This form is for outputs in ExecuteReturn, where the value stays "" and is never bound.
    ''' </summary>
    Public Sub New(name As String, Optional type As OracleDbType = OracleDbType.Varchar2, Optional varcharSize As Integer = 100)
        _name = name
        _value = ""
        _type = type
        _size = varcharSize
    End Sub

    ''' <summary>
    ''' This form is for inputs. The value is held as text whatever type is declared.
    ''' </summary>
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
