Imports System.Xml

''' <summary>
''' Reads an XML document (a currency-rate feed) into the flat list of its elements, in document
''' order, each with its qualified name (prefix:name) and its text.
''' </summary>
Public Class MXMLParser
    Public Class xmlnode
        Private ReadOnly name As String
        Private ReadOnly text As String
        Public Sub New(ByVal name As String, ByVal text As String)
            Me.name = name
            Me.text = text
        End Sub
        Public Function getName() As String
            Return name
        End Function
        Public Function getText() As String
            Return text
        End Function
    End Class

    ''' <summary>The elements of the document at a URL or path.</summary>
    Public Function read(ByVal url As String) As List(Of xmlnode)
        Dim doc As New XmlDocument
        doc.Load(url)
        Dim nodes As New List(Of xmlnode)
        For Each el As XmlElement In doc.SelectNodes("//*")
            nodes.Add(New xmlnode(el.Name, el.InnerText))
        Next
        Return nodes
    End Function
End Class
