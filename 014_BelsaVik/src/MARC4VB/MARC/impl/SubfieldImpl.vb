' Holds one subfield as a one-character code and its text, set through the constructors or the
' setters.
Namespace MARC4VB.MARC.impl
Public Class SubfieldImpl
    Implements Subfield
    Private code As Char
    Private data As String
    Public Sub New()

    End Sub
    Public Sub New(ByVal code As Char)
        setCode(code)
    End Sub
    Public Sub New(ByVal code As Char, ByVal data As String)
        setCode(code)
        setData(data)

    End Sub

    Public Function getCode() As Char Implements Subfield.getCode
        Return code
    End Function

    Public Function getData() As String Implements Subfield.getData
        Return data
    End Function

    Public Sub setCode(ByVal code As Char) Implements Subfield.setCode
        Me.code = code
    End Sub

    Public Sub setData(ByVal data As String) Implements Subfield.setData
        Me.data = data
    End Sub

    ''' <summary>
    ''' Joins code and data, so code 'a' with data "Title" gives "aTitle"; DataFieldImpl adds the
    ''' delimiter in front.
    ''' </summary>
    Public Function toString() As String Implements Subfield.toString
        Return getCode() + getData
    End Function
End Class
End Namespace
