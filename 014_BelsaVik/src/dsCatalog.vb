Imports System.Reflection

''' <summary>
''' Base of the typed tables below: a table of TRow rows whose columns are given at construction,
''' string columns defaulting to "" so a new row reads as empty rather than DBNull.
''' </summary>
Public MustInherit Class TypedMarcTable(Of TRow As DataRow)
    Inherits TypedTableBase(Of TRow)

    Protected Sub New(name As String, ParamArray columns() As Object)
        TableName = name
        For i As Integer = 0 To columns.Length - 1 Step 2
            Dim c As DataColumn = Me.Columns.Add(CStr(columns(i)), CType(columns(i + 1), Type))
            If c.DataType Is GetType(String) Then c.DefaultValue = ""
        Next
    End Sub

    Protected Overrides Function GetRowType() As Type
        Return GetType(TRow)
    End Function

    Protected Overrides Function NewRowFromBuilder(builder As DataRowBuilder) As DataRow
        Return CType(Activator.CreateInstance(GetType(TRow), BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic, Nothing, New Object() {builder}, Nothing), DataRow)
    End Function
End Class

''' <summary>
''' The MARC dictionary of one record level (tags, subfields, indicators), filled by
''' initialMARCLoad from lib_bib*, lib_srl*, lib_srlj* or lib_auth* tables.
''' </summary>
Public Class MarcDictionarySet
    Inherits DataSet

    Public ReadOnly Property Tag As New TagDataTable
    Public ReadOnly Property Subfield As New SubfieldDataTable
    Public ReadOnly Property Indicator As New IndicatorDataTable

    Public Sub New()
        Tables.AddRange({Tag, Subfield, Indicator})
    End Sub

    Public Class TagDataTable
        Inherits TypedMarcTable(Of TagRow)
        Public Sub New()
            MyBase.New("Tag", "TagID", GetType(String), "TagName", GetType(String), "Repeatable", GetType(Boolean), "Description", GetType(String))
        End Sub
        Public Function NewTagRow() As TagRow
            Return CType(NewRow(), TagRow)
        End Function
        Public Sub AddTagRow(row As TagRow)
            Rows.Add(row)
        End Sub
        Public Function AddTagRow(tagID As String, tagName As String, repeatable As Boolean, description As String) As TagRow
            Return CType(Rows.Add(tagID, tagName, repeatable, description), TagRow)
        End Function
    End Class

    Public Class TagRow
        Inherits DataRow
        Protected Friend Sub New(rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub
        Public Property TagID As String
            Get
                Return CStr(Me("TagID"))
            End Get
            Set(value As String)
                Me("TagID") = value
            End Set
        End Property
        Public Property TagName As String
            Get
                Return CStr(Me("TagName"))
            End Get
            Set(value As String)
                Me("TagName") = value
            End Set
        End Property
        Public Property Repeatable As Boolean
            Get
                Return CBool(Me("Repeatable"))
            End Get
            Set(value As Boolean)
                Me("Repeatable") = value
            End Set
        End Property
        Public Property Description As String
            Get
                Return CStr(Me("Description"))
            End Get
            Set(value As String)
                Me("Description") = value
            End Set
        End Property
        ''' <summary>The tag, as LibAnalyzer names it.</summary>
        Public ReadOnly Property ID As String
            Get
                Return TagID
            End Get
        End Property
    End Class

    Public Class SubfieldDataTable
        Inherits TypedMarcTable(Of SubfieldRow)
        Public Sub New()
            MyBase.New("Subfield", "TagID", GetType(String), "Subfield", GetType(String), "Repeatable", GetType(Boolean), "Description", GetType(String))
        End Sub
        Public Function NewSubfieldRow() As SubfieldRow
            Return CType(NewRow(), SubfieldRow)
        End Function
        Public Sub AddSubfieldRow(row As SubfieldRow)
            Rows.Add(row)
        End Sub
        Public Function AddSubfieldRow(tagID As String, subfield As String, repeatable As Boolean, description As String) As SubfieldRow
            Return CType(Rows.Add(tagID, subfield, repeatable, description), SubfieldRow)
        End Function
    End Class

    Public Class SubfieldRow
        Inherits DataRow
        Protected Friend Sub New(rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub
        Public Property TagID As String
            Get
                Return CStr(Me("TagID"))
            End Get
            Set(value As String)
                Me("TagID") = value
            End Set
        End Property
        Public Property Subfield As String
            Get
                Return CStr(Me("Subfield"))
            End Get
            Set(value As String)
                Me("Subfield") = value
            End Set
        End Property
        Public Property Repeatable As Boolean
            Get
                Return CBool(Me("Repeatable"))
            End Get
            Set(value As Boolean)
                Me("Repeatable") = value
            End Set
        End Property
        Public Property Description As String
            Get
                Return CStr(Me("Description"))
            End Get
            Set(value As String)
                Me("Description") = value
            End Set
        End Property
        ''' <summary>The subfield code, as LibAnalyzer names it.</summary>
        Public ReadOnly Property SubfieldID As String
            Get
                Return Subfield
            End Get
        End Property
    End Class

    Public Class IndicatorDataTable
        Inherits TypedMarcTable(Of IndicatorRow)
        Public Sub New()
            MyBase.New("Indicator", "TagID", GetType(String), "IndicatorNo", GetType(Integer), "IndicatorCode", GetType(String), "Description", GetType(String))
        End Sub
        Public Function NewIndicatorRow() As IndicatorRow
            Return CType(NewRow(), IndicatorRow)
        End Function
        Public Sub AddIndicatorRow(row As IndicatorRow)
            Rows.Add(row)
        End Sub
        Public Function AddIndicatorRow(tagID As String, indicatorNo As Integer, indicatorCode As String, description As String) As IndicatorRow
            Return CType(Rows.Add(tagID, indicatorNo, indicatorCode, description), IndicatorRow)
        End Function
    End Class

    Public Class IndicatorRow
        Inherits DataRow
        Protected Friend Sub New(rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub
        Public Property TagID As String
            Get
                Return CStr(Me("TagID"))
            End Get
            Set(value As String)
                Me("TagID") = value
            End Set
        End Property
        Public Property IndicatorNo As Integer
            Get
                Return CInt(Me("IndicatorNo"))
            End Get
            Set(value As Integer)
                Me("IndicatorNo") = value
            End Set
        End Property
        Public Property IndicatorCode As String
            Get
                Return CStr(Me("IndicatorCode"))
            End Get
            Set(value As String)
                Me("IndicatorCode") = value
            End Set
        End Property
        Public Property Description As String
            Get
                Return CStr(Me("Description"))
            End Get
            Set(value As String)
                Me("Description") = value
            End Set
        End Property
        ''' <summary>LibAnalyzer's names: the position, the code, and the code for position 1 or 2.</summary>
        Public ReadOnly Property No As Integer
            Get
                Return IndicatorNo
            End Get
        End Property
        Public ReadOnly Property Name As String
            Get
                Return IndicatorCode
            End Get
        End Property
        Public ReadOnly Property Indicator1 As String
            Get
                Return If(IndicatorNo = 1, IndicatorCode, Nothing)
            End Get
        End Property
        Public ReadOnly Property Indicator2 As String
            Get
                Return If(IndicatorNo = 2, IndicatorCode, Nothing)
            End Get
        End Property
    End Class
End Class

Public Class dsHoldings
    Inherits MarcDictionarySet
End Class

Public Class dsJournal
    Inherits MarcDictionarySet
End Class

Public Class dsAuthority
    Inherits MarcDictionarySet
End Class

''' <summary>
''' The bibliographic MARC dictionary, with the languages and countries of 008, the 008 codes and a
''' MARC record table (one row per field) that the indexers fill.
''' </summary>
Public Class dsCatalog
    Inherits MarcDictionarySet

    Public ReadOnly Property MARC As New MARCDataTable
    Public ReadOnly Property Code008 As New Code008DataTable
    Public ReadOnly Property Language As New LanguageDataTable
    Public ReadOnly Property Country As New CountryDataTable

    Public Sub New()
        Tables.AddRange({MARC, Code008, Language, Country})
    End Sub

    Public Class MARCDataTable
        Inherits TypedMarcTable(Of MARCRow)
        Public Sub New()
            MyBase.New("MARC", "TagID", GetType(String), "Indicator1", GetType(String), "Indicator2", GetType(String), "Subfield", GetType(String), "Seq", GetType(Integer))
        End Sub
        Public Function NewMARCRow() As MARCRow
            Return CType(NewRow(), MARCRow)
        End Function
        Public Sub AddMARCRow(row As MARCRow)
            Rows.Add(row)
        End Sub
        Public Function AddMARCRow(tagID As String, indicator1 As String, indicator2 As String, subfield As String, seq As Integer) As MARCRow
            Return CType(Rows.Add(tagID, indicator1, indicator2, subfield, seq), MARCRow)
        End Function
        Public Sub RemoveMARCRow(row As MARCRow)
            Rows.Remove(row)
        End Sub
    End Class

    Public Class MARCRow
        Inherits DataRow
        Protected Friend Sub New(rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub
        Public Property TagID As String
            Get
                Return CStr(Me("TagID"))
            End Get
            Set(value As String)
                Me("TagID") = value
            End Set
        End Property
        Public Property Indicator1 As String
            Get
                Return CStr(Me("Indicator1"))
            End Get
            Set(value As String)
                Me("Indicator1") = value
            End Set
        End Property
        Public Property Indicator2 As String
            Get
                Return CStr(Me("Indicator2"))
            End Get
            Set(value As String)
                Me("Indicator2") = value
            End Set
        End Property
        Public Property Subfield As String
            Get
                Return CStr(Me("Subfield"))
            End Get
            Set(value As String)
                Me("Subfield") = value
            End Set
        End Property
    End Class

    Public Class Code008DataTable
        Inherits TypedMarcTable(Of Code008Row)
        Public Sub New()
            MyBase.New("Code008", "TypeID", GetType(String), "Code", GetType(String), "Detail", GetType(String))
        End Sub
        Public Function AddCode008Row(typeID As String, code As String, detail As String) As Code008Row
            Dim row As Code008Row = CType(NewRow(), Code008Row)
            row.ItemArray = New Object() {typeID, code, detail}
            Rows.Add(row)
            Return row
        End Function
    End Class

    Public Class Code008Row
        Inherits DataRow
        Protected Friend Sub New(rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub
        Public ReadOnly Property TypeID As String
            Get
                Return CStr(Me("TypeID"))
            End Get
        End Property
        Public ReadOnly Property Code As String
            Get
                Return CStr(Me("Code"))
            End Get
        End Property
        Public ReadOnly Property Detail As String
            Get
                Return CStr(Me("Detail"))
            End Get
        End Property
    End Class

    Public Class LanguageDataTable
        Inherits TypedMarcTable(Of LanguageRow)
        Public Sub New()
            MyBase.New("Language", "LangCode", GetType(String), "LangNameThai", GetType(String), "LangNameEng", GetType(String))
        End Sub
        Public Function NewLanguageRow() As LanguageRow
            Return CType(NewRow(), LanguageRow)
        End Function
        Public Sub AddLanguageRow(row As LanguageRow)
            Rows.Add(row)
        End Sub
        Public Function AddLanguageRow(langCode As String, langNameThai As String, langNameEng As String) As LanguageRow
            Return CType(Rows.Add(langCode, langNameThai, langNameEng), LanguageRow)
        End Function
    End Class

    Public Class LanguageRow
        Inherits DataRow
        Protected Friend Sub New(rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub
        Public Property LangCode As String
            Get
                Return CStr(Me("LangCode"))
            End Get
            Set(value As String)
                Me("LangCode") = value
            End Set
        End Property
        Public Property LangNameThai As String
            Get
                Return CStr(Me("LangNameThai"))
            End Get
            Set(value As String)
                Me("LangNameThai") = value
            End Set
        End Property
        Public Property LangNameEng As String
            Get
                Return CStr(Me("LangNameEng"))
            End Get
            Set(value As String)
                Me("LangNameEng") = value
            End Set
        End Property
        ''' <summary>The language code, as LibAnalyzer names it.</summary>
        Public ReadOnly Property Code As String
            Get
                Return LangCode
            End Get
        End Property
    End Class

    Public Class CountryDataTable
        Inherits TypedMarcTable(Of CountryRow)
        Public Sub New()
            MyBase.New("Country", "CountryCode", GetType(String), "CountryNameThai", GetType(String), "CountryNameEng", GetType(String))
        End Sub
        Public Function NewCountryRow() As CountryRow
            Return CType(NewRow(), CountryRow)
        End Function
        Public Sub AddCountryRow(row As CountryRow)
            Rows.Add(row)
        End Sub
        Public Function AddCountryRow(countryCode As String, countryNameThai As String, countryNameEng As String) As CountryRow
            Return CType(Rows.Add(countryCode, countryNameThai, countryNameEng), CountryRow)
        End Function
    End Class

    Public Class CountryRow
        Inherits DataRow
        Protected Friend Sub New(rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub
        Public Property CountryCode As String
            Get
                Return CStr(Me("CountryCode"))
            End Get
            Set(value As String)
                Me("CountryCode") = value
            End Set
        End Property
        Public Property CountryNameThai As String
            Get
                Return CStr(Me("CountryNameThai"))
            End Get
            Set(value As String)
                Me("CountryNameThai") = value
            End Set
        End Property
        Public Property CountryNameEng As String
            Get
                Return CStr(Me("CountryNameEng"))
            End Get
            Set(value As String)
                Me("CountryNameEng") = value
            End Set
        End Property
        ''' <summary>The country code, as LibAnalyzer names it.</summary>
        Public ReadOnly Property Code As String
            Get
                Return CountryCode
            End Get
        End Property
    End Class
End Class
