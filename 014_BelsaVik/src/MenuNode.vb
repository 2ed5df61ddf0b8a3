Imports System.ComponentModel
Imports System.Globalization

''' <summary>
''' A node of a module's menu tree (FrmMenu), as its form resources hold it ("tv.Nodes",
''' "tv.Nodes1", ...): the text "name|text", its child nodes after it in parentheses, separated by
''' ";", for example "mnuWarning|Warnings(mnuCirWarnOverdue|Overdue;mnuCirWarnRFine|Unpaid fines)".
''' The host dispatches on Name, so the resource keeps Name, Text and the nesting.
''' </summary>
<TypeConverter(GetType(MenuNodeConverter))>
Public Class MenuNode
    Inherits TreeNode

    Public Sub New(ByVal name As String, ByVal text As String)
        MyBase.New(text)
        Me.Name = name
    End Sub

    Public Shared Function Parse(ByVal value As String) As MenuNode
        Dim pos As Integer = 0
        Return ParseNode(value, pos)
    End Function

    Private Shared Function ParseNode(ByVal value As String, ByRef pos As Integer) As MenuNode
        Dim start = pos
        While pos < value.Length AndAlso ";()".IndexOf(value(pos)) < 0
            pos += 1
        End While
        Dim head = value.Substring(start, pos - start).Split("|"c)
        Dim node As New MenuNode(head(0).Trim(), head(head.Length - 1).Trim())
        If pos < value.Length AndAlso value(pos) = "("c Then
            Do
                pos += 1
                node.Nodes.Add(ParseNode(value, pos))
            Loop While pos < value.Length AndAlso value(pos) = ";"c
            pos += 1
        End If
        Return node
    End Function
End Class

''' <summary>
''' Reads a MenuNode from its resource text (see MenuNode).
''' </summary>
Public Class MenuNodeConverter
    Inherits TypeConverter

    Public Overrides Function CanConvertFrom(ByVal context As ITypeDescriptorContext, ByVal sourceType As Type) As Boolean
        Return sourceType Is GetType(String) OrElse MyBase.CanConvertFrom(context, sourceType)
    End Function

    Public Overrides Function ConvertFrom(ByVal context As ITypeDescriptorContext, ByVal culture As CultureInfo, ByVal value As Object) As Object
        If TypeOf value Is String Then Return MenuNode.Parse(CStr(value))
        Return MyBase.ConvertFrom(context, culture, value)
    End Function
End Class
