Imports System.Xml.Linq
Imports System.Linq

Public Class PrintLayout

    ''' <summary>
    ''' setNameSpace must run before setNodeProperty adds any element, so new elements get this
    ''' namespace.
    ''' </summary>
    Dim ns As XNamespace     'set namespace as "http://schemas.microsoft.com/sqlserver/reporting/2008/01/reportdefinition"

#Region "Private function"
    ''' <summary>
    ''' get namespace (in this case, namespace is like a address link which always be at root of schema)
    ''' </summary>
    Friend Sub setNameSpace(xDoc As XDocument)
        Dim xRpt As XNamespace = xDoc.Root.GetDefaultNamespace
        ' For example, ".../reporting/2016/01/reportdefinition" becomes
        ' ".../reporting/2008/01/reportdefinition". A namespace without "2016" is kept as it is.
        ns = XNamespace.Get(xRpt.NamespaceName.Replace("2016", "2008"))
    End Sub

    ''' <summary>
    ''' find XElement value and set given value
    ''' </summary>
    Friend Sub setNodeProperty(ByRef xNode As XElement, childName As String, childValue As String)
        Dim childProperty As XElement
        Try
            ' The search covers every depth and matches by local name in any namespace, so the
            ' first match anywhere under xNode is used.
            childProperty = xNode.Descendants.FirstOrDefault(Function(d) d.Name.LocalName = childName)
            If childProperty IsNot Nothing Then         ''// Overwrite existing value
                childProperty.Value = childValue
            Else
                ' A missing child is appended directly under xNode, not at the depth where it
                ' might be expected.
                childProperty = New XElement(ns + childName, childValue)
                xNode.Add(childProperty)
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Get node's property value if property is not exists return default value 
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Friend Function getNodeProperty(ByRef xNode As XElement, childName As String, defaultValue As String) As String
        Dim childProperty As XElement
        Try
            childProperty = xNode.Descendants.FirstOrDefault(Function(d) d.Name.LocalName = childName)
            Return If(childProperty IsNot Nothing, childProperty.Value, defaultValue)
        Catch ex As Exception
            ' Any failure in the lookup returns defaultValue instead of throwing.
            Return defaultValue
        End Try
    End Function

    ''' <summary>
    ''' Find the first XElement in specified XContrainer which have name = childElementName
    ''' </summary>
    ''' <param name="childAttributeName">If have this parameter, it will find specified child element which have Name attribute = attributeName</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Friend Function findFirstNode(parent As XContainer, childElementName As String, Optional childAttributeName As String = "") As XElement
        ' An empty childAttributeName means the match is by element name only.
        If childAttributeName = "" Then
            Return parent.Descendants.FirstOrDefault(Function(d) d.Name.LocalName = childElementName)
        End If

        Return parent.Descendants.FirstOrDefault(Function(d) d.Name.LocalName = childElementName AndAlso
                                                 d.Attribute("Name").Value = childAttributeName)
    End Function

    ''' <summary>
    ''' change report version 2016 to 2008 
    ''' </summary>
    Friend Sub changeVersion(ByRef xDoc As XDocument)
        ''//START >> This part of setting is caused by version compaitibility issue (can't find TablexAlias in Descendants)
        Dim rptSection As XElement
        Dim r As XElement
        Dim ns As XNamespace

        ' Newer layouts wrap their content in ReportSections/ReportSection. These children are
        ' lifted to the root, where the older schema expects them. Files without this wrapper are
        ' left structurally unchanged.
        rptSection = xDoc.Descendants.FirstOrDefault(Function(d) d.Name.LocalName = "ReportSections")
        If rptSection IsNot Nothing Then
            r = rptSection.Descendants.FirstOrDefault(Function(d) d.Name.LocalName = "ReportSection")
            rptSection.Remove()
            xDoc.Root.Add(r.Elements)     'add the children of ReportSection directly under the root
            ' This removal only runs for files that had ReportSections.
            Dim pLayout As XElement = xDoc.Descendants.FirstOrDefault(Function(d) d.Name.LocalName = "ReportParametersLayout")
            If pLayout IsNot Nothing Then pLayout.Remove()   'remove unused
        End If

        ''// change namespace
        Dim vnameSpace = xDoc.Root.GetDefaultNamespace     'http://schemas.microsoft.com/sqlserver/reporting/2016/01/reportdefinition
        ns = XNamespace.Get(vnameSpace.NamespaceName.Replace("2016", "2008"))
        xDoc.Root.Name = ns + xDoc.Root.Name.LocalName         'add name space
        ' The existing xmlns attribute still holds the 2016 URI. Replacing it keeps the
        ' declaration consistent with the renamed root when the document is saved.
        xDoc.Root.SetAttributeValue(XName.Get("xmlns"), ns.NamespaceName)     'set attribute xmlns="http://schemas.microsoft.com/sqlserver/reporting/2008/01/reportdefinition"

        ' Only elements in the default namespace are renamed. Elements in other namespaces, such
        ' as designer prefixes, keep theirs.
        For Each n As XElement In xDoc.Root.Descendants.Where(Function(d) d.Name.Namespace = vnameSpace)
            n.Name = ns + n.Name.LocalName          'replace namespace
        Next

        ''//END >> This part of setting is caused by version compaitibility issue (can't find TablexAlias in Descendants)
    End Sub
#End Region


End Class
