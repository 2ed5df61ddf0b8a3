' Reads, writes and describes the Windows Shell properties of a file through the Windows API Code
' Pack. Results come back through fields rather than return values. Each public method returns
' True or False, fills PropertyValue, PropertyType, PropertyInfo or aryPropertyEnumeration on
' success, and stores the caught exception in LastError on failure. To write a value, a caller
' sets PropertyValue and then calls SetProperty; text read by GetProperty can be written back
' unchanged. GetEnumProperties works on the collection built when docFileName is set, so that
' property must be assigned first, while GetProperty and SetProperty open the file named in their
' own argument.
Imports System.IO
Imports System.Text
Imports System.Linq
Imports Microsoft.WindowsAPICodePack.Shell
Imports Microsoft.WindowsAPICodePack.Shell.PropertySystem

''' <summary>
''' Provides methods for working with the Windows Shell, which includes 
''' Shell Objects and the Shell Namespace.
''' </summary>
Public Class ShellPropertyEdit
    Implements IDisposable
    ''' <summary>
    ''' Built by the docFileName setter and read only by GetEnumProperties; it stays Nothing until a
    ''' file name is assigned.
    ''' </summary>
    Friend m_collection As ShellPropertyCollection
    Private m_fileName As String

    ''' <summary>
    ''' Only written on failure and never cleared, so it may still hold an error from an earlier
    ''' call.
    ''' </summary>
    Private m_LastError As System.Exception

    Private m_PropertyEnum As System.Text.StringBuilder

    ''' <summary>
    ''' Four rows with one column per enumerated property: row 0 is the canonical name, row 1 the
    ''' display name, row 2 the value text and row 3 the display type. The highest column is where
    ''' the next entry goes.
    ''' </summary>
    Private m_aryPropertyEnum(3, 0) As String
    Private m_PropertyInfo As String

    Private m_PropertyValue As String
    ''' <summary>
    ''' Set by SetProperty from the property's .NET type name.
    ''' </summary>
    Private m_PropertyValueType As String

    Private disposed As Boolean = False
    ''' <summary>
    ''' Gets or Sets the Shell Object's file name
    ''' </summary>
    Public Property docFileName As String
        Get
            Return m_fileName
        End Get
        Set(value As String)
            m_fileName = value
            ' Assigning a new name rebuilds the collection, so a later GetEnumProperties lists
            ' this file's properties.
            m_collection = New ShellPropertyCollection(m_fileName)
        End Set
    End Property
    ''' <summary>
    ''' If a method returns "False" this property can be used to reterive the error message
    ''' </summary>
    Public ReadOnly Property LastError As System.Exception
        Get
            Return m_LastError
        End Get
    End Property

    Public ReadOnly Property PropertyEnumeration As StringBuilder
        Get
            Return m_PropertyEnum
        End Get
    End Property

    Public ReadOnly Property aryPropertyEnumeration As String(,)
        Get
            Return m_aryPropertyEnum
        End Get
    End Property

    Public ReadOnly Property PropertyInfo As String
        Get
            Return m_PropertyInfo
        End Get
    End Property

    Public Property PropertyValue As String
        Get
            Return m_PropertyValue
        End Get
        Set(value As String)
            m_PropertyValue = value
        End Set
    End Property

    Public ReadOnly Property PropertyType As String
        Get
            Return m_PropertyValueType
        End Get
    End Property
    ''' <summary>
    ''' Gets the Property Value as String of a given property name
    ''' </summary>
    ''' <param name="fileName">Specifies the Shell Object's full file name</param>
    ''' <param name="propertyName"></param>
    ''' <returns>True if the operation is successful, otherwise False</returns>
    ''' <remarks></remarks>
    Public Function GetProperty(fileName As String, propertyName As String) As Boolean
        Try
            Dim so As ShellObject = ShellObject.FromParsingName(fileName)
            Dim prop As IShellProperty = so.Properties.GetProperty(propertyName)
            If prop.ValueType Is GetType(String()) Then
                ' A String() value such as Rock, Pop becomes "Rock; " CRLF "Pop; " CRLF, with
                ' every element followed by a separator and a line break, which SetProperty can
                ' split back apart.
                Dim s As New StringBuilder()
                Dim aryValue() As String = CType(prop.ValueAsObject, String())

                For i As Integer = 0 To aryValue.Count - 1
                    s.Append(aryValue(i) & "; " & vbCrLf)
                Next
                m_PropertyValue = s.ToString()
            Else
                ' A property with no value makes ToString throw, and the call returns False
                ' through the catch.
                m_PropertyValue = prop.ValueAsObject.ToString
            End If

            Return True
        Catch ex As Exception
            m_LastError = ex
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Sets the PropertyValue
    ''' </summary>
    ''' <param name="fileName"></param>
    ''' <param name="propertyName"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function SetProperty(fileName As String, propertyName As String) As Boolean
        ' The text to write comes from PropertyValue, so that property must be set before this
        ' call.
        Dim sValue As String = m_PropertyValue
        Try
            Dim so As ShellObject = ShellObject.FromParsingName(fileName)
            Dim prop As IShellProperty = so.Properties.GetProperty(propertyName)
            ' Recorded before any conversion, so PropertyType is updated even when parsing fails
            ' afterwards.
            m_PropertyValueType = prop.ValueType.ToString()

            If (prop.ValueType Is GetType(String())) Then
                ' Each piece is trimmed and blank pieces are dropped, so the text GetProperty gives,
                ' "x; " CRLF "y; " CRLF, writes back "x" and "y".
                Dim aryValue() As String = sValue.Split(";"c).Select(Function(v) v.Trim).Where(Function(v) v <> "").ToArray
                Dim ll As ShellProperty(Of String()) = TryCast(prop, ShellProperty(Of String()))
                ll.Value = aryValue
            ElseIf (prop.ValueType Is GetType(String)) Then
                Dim ll As ShellProperty(Of String) = TryCast(prop, ShellProperty(Of String))
                ll.Value = sValue
            ElseIf (prop.ValueType Is GetType(UShort?)) Then
                Dim ll As ShellProperty(Of UShort?) = TryCast(prop, ShellProperty(Of UShort?))
                ll.Value = UShort.Parse(sValue)
            ElseIf (prop.ValueType Is GetType(Short?)) Then
                Dim ll As ShellProperty(Of Short?) = TryCast(prop, ShellProperty(Of Short?))
                ll.Value = Short.Parse(sValue)
            ElseIf (prop.ValueType Is GetType(UInteger?)) Then
                Dim ll As ShellProperty(Of UInteger?) = TryCast(prop, ShellProperty(Of UInteger?))
                ll.Value = UInteger.Parse(sValue)
            ElseIf (prop.ValueType Is GetType(Integer?)) Then
                Dim ll As ShellProperty(Of Integer?) = TryCast(prop, ShellProperty(Of Integer?))
                ll.Value = Integer.Parse(sValue)
            ElseIf (prop.ValueType Is GetType(ULong?)) Then
                Dim ll As ShellProperty(Of ULong?) = TryCast(prop, ShellProperty(Of ULong?))
                ll.Value = ULong.Parse(sValue)
            ElseIf (prop.ValueType Is GetType(Long?)) Then
                Dim ll As ShellProperty(Of Long?) = TryCast(prop, ShellProperty(Of Long?))
                ll.Value = Long.Parse(sValue)
            ElseIf (prop.ValueType Is GetType(DateTime?)) Then
                Dim ll As ShellProperty(Of DateTime?) = TryCast(prop, ShellProperty(Of DateTime?))
                ll.Value = DateTime.Parse(sValue)
            ElseIf (prop.ValueType Is GetType(Double?)) Then
                Dim ll As ShellProperty(Of Double?) = TryCast(prop, ShellProperty(Of Double?))
                ll.Value = Double.Parse(sValue)
            End If
            ' Also reached when the value type matched none of the branches, in which case nothing
            ' was assigned.
            Return True
        Catch ex As Exception
            m_LastError = ex
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Gets the Property Information of a given property name
    ''' </summary>
    ''' <param name="propertyName">Specifies the Property Canonical Name, i.e.
    ''' System.Music.AlbumTitle</param>
    ''' <returns>True if the operation is successful, otherwise False
    ''' </returns>
    ''' <remarks></remarks>
    Public Function GetPropertyInfo(propertyName As String) As Boolean
        Dim propDesc As ShellPropertyDescription

        Try
            propDesc = SystemProperties.GetPropertyDescription(propertyName)

            Dim sbPropDesc As New StringBuilder()

            sbPropDesc.Append("Property " + propertyName)

            ' Format "B" writes the format ID as a GUID in braces, followed by the numeric
            ' property ID.
            sbPropDesc.Append(vbLf & vbTab + "PropertyKey: " +
                propDesc.PropertyKey.FormatId.ToString("B") + ", " & propDesc.PropertyKey.PropertyId)

            sbPropDesc.Append(vbLf & vbTab & "Label:  " + propDesc.DisplayName)

            sbPropDesc.Append(vbLf & vbTab & "Edit Invitation:  " + propDesc.EditInvitation)

            ' Enumeration values are written as integers, not as names.
            sbPropDesc.Append(vbLf & vbTab & "Display Type:  " + CInt(propDesc.DisplayType).ToString())

            sbPropDesc.Append(vbLf & vbTab & "Var Enum Type:  " + CInt(propDesc.VarEnumType).ToString())

            sbPropDesc.Append(vbLf & vbTab & "Value Type:  " +
                propDesc.ValueType.ToString())

            sbPropDesc.Append(vbLf & vbTab & "Default Column Width:  " &
                propDesc.DefaultColumWidth)

            sbPropDesc.Append(vbLf & vbTab & "Aggregation Type:  " +
                CInt(propDesc.AggregationTypes).ToString())

            ' Each flag test masks TypeFlags with one option and compares the result to that
            ' option, so it prints True only when every bit of that option is set.
            sbPropDesc.Append(vbLf & vbTab & "Has Multiple Values:  " + _
                (((CInt(propDesc.TypeFlags) And CInt(PropertyTypeOptions.MultipleValues)) _
                 = CInt(PropertyTypeOptions.MultipleValues)).ToString()))

            sbPropDesc.Append(vbLf & vbTab & "Is Group:  " + _
                (((CInt(propDesc.TypeFlags) And CInt(PropertyTypeOptions.IsGroup)) _
                = CInt(PropertyTypeOptions.IsGroup)).ToString()))

            sbPropDesc.Append(vbLf & vbTab & "Is Innate:  " + _
                (((CInt(propDesc.TypeFlags) And CInt(PropertyTypeOptions.IsInnate)) _
                = CInt(PropertyTypeOptions.IsInnate)).ToString()))

            sbPropDesc.Append(vbLf & vbTab & "Is Queryable:  " + _
                (((CInt(propDesc.TypeFlags) And CInt(PropertyTypeOptions.IsQueryable)) _
                = CInt(PropertyTypeOptions.IsQueryable)).ToString()))

            sbPropDesc.Append(vbLf & vbTab & "Is Viewable:  " + _
                (((CInt(propDesc.TypeFlags) And CInt(PropertyTypeOptions.IsViewable)) _
                = CInt(PropertyTypeOptions.IsViewable)).ToString()))

            sbPropDesc.Append(vbLf & vbTab & "Is SystemProperty:  " + _
                (((CInt(propDesc.TypeFlags) And CInt(PropertyTypeOptions.IsSystemProperty)) _
                = CInt(PropertyTypeOptions.IsSystemProperty)).ToString()))

            m_PropertyInfo = sbPropDesc.ToString()
            Return True
        Catch ex As Exception
            m_LastError = ex
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Gets all available properties and store them in PropertyEnumeration
    ''' </summary>
    ''' <param name="filter"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetEnumProperties(filter As String) As Boolean
        Try
            ' PropertyEnumeration is reset to Nothing on each call; the matching properties are
            ' listed in aryPropertyEnumeration instead.
            m_PropertyEnum = Nothing
            ' Properties without a canonical name are skipped. An empty filter keeps all the
            ' others; otherwise a name must start with the filter, ignoring case, so
            ' "system.music" matches System.Music.AlbumTitle.
            Dim result = m_collection.Where(Function(prop)
                                                Return prop.CanonicalName IsNot Nothing AndAlso
                               (filter = "" OrElse
                                prop.CanonicalName.StartsWith(filter, StringComparison.CurrentCultureIgnoreCase))
                                            End Function).ToArray()

            ' Each match is appended after any rows left by earlier calls. A failure inside
            ' DisplayPropertyValue is only recorded in LastError and does not change the True
            ' result.
            Array.ForEach(result, Sub(p) DisplayPropertyValue(p))
            Return True
        Catch ex As Exception
            m_LastError = ex
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Adds one column to aryPropertyEnumeration for the given property, holding its names, value
    ''' text and display type.
    ''' </summary>
    Private Sub DisplayPropertyValue(prop As Microsoft.WindowsAPICodePack.Shell.PropertySystem.IShellProperty)
        Dim propValue As String = String.Empty

        Try
            ' A property with no value is listed with an empty value string.
            If (Not prop.ValueAsObject Is Nothing) Then
                ' Date properties use the raw DateTime text; all other properties use the shell's
                ' display formatting.
                If prop.Description.DisplayType = PropertySystem.PropertyDisplayType.DateTime Then
                    propValue = prop.ValueAsObject.ToString()
                Else
                    propValue = prop.FormatForDisplay(PropertySystem.PropertyDescriptionFormatOptions.None)
                End If

            End If
            ' UBound gives the trailing empty column. Starting from (3, 0), the first property
            ' fills column 0 and the ReDim grows the array to two columns; after two properties
            ' UBound is 2.
            Dim i As Integer = UBound(m_aryPropertyEnum, 2)
            m_aryPropertyEnum(0, i) = prop.CanonicalName
            m_aryPropertyEnum(1, i) = prop.Description.DisplayName
            m_aryPropertyEnum(2, i) = propValue
            m_aryPropertyEnum(3, i) = prop.Description.DisplayType.ToString()
            ' ReDim Preserve can change only the last dimension, which is why properties are
            ' stored by column.
            ReDim Preserve m_aryPropertyEnum(3, i + 1)
        Catch ex As Exception
            m_LastError = ex
        End Try
    End Sub
    Protected Overridable Sub Dispose(disposing As Boolean)
        If Not disposed Then
            If disposing Then
            End If
        End If
        disposed = True
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code. Put cleanup code in Dispose(ByVal disposing As Boolean) above.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

End Class
