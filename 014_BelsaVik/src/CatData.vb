''' <summary>
''' The cataloguing dictionaries a workstation keeps (BelsaVik.ManageFile reads and writes them):
''' Parameter, the system parameters (lib_parameter);
''' BibTag, the bibliographic tags (lib_bibtag);
''' BibSubfield, their subfields (lib_bibsubfield);
''' BibIndicator, their indicator codes (lib_bibindicator);
''' Language, the languages of 008/35-37 (lib_language);
''' Country, the countries of 008/15-17 (lib_country);
''' InitTemplate, the fields a new worksheet starts with, per material (lib_initemplate);
''' CodePosition, the fixed-field positions and their codes (lib_bibctrlpos, lib_bibctrlcode).
''' </summary>
Public Class CatData
    Inherits DataSet
    Public ReadOnly Property Parameter As New ParameterDataTable
    Public ReadOnly Property BibTag As New BibTagDataTable
    Public ReadOnly Property BibSubfield As New BibSubfieldDataTable
    Public ReadOnly Property BibIndicator As New BibIndicatorDataTable
    Public ReadOnly Property Language As New LanguageDataTable
    Public ReadOnly Property Country As New CountryDataTable
    Public ReadOnly Property InitTemplate As New InitTemplateDataTable
    Public ReadOnly Property CodePosition As New CodePositionDataTable

    Public Sub New()
        DataSetName = "CatData"
        Tables.AddRange({Parameter, BibTag, BibSubfield, BibIndicator, Language, Country, InitTemplate, CodePosition})
    End Sub

    Public Class ParameterDataTable
        Inherits TypedMarcTable(Of ParameterRow)
        Public Sub New()
            MyBase.New("Parameter", "Key", GetType(String), "Value", GetType(String))
        End Sub
        Public Function AddParameterRow(key As String, value As String) As ParameterRow
            Return CType(Rows.Add(key, value), ParameterRow)
        End Function
    End Class

    Public Class ParameterRow
        Inherits DataRow
        Protected Friend Sub New(rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub
        Public Property Key As String
            Get
                Return CStr(Me("Key"))
            End Get
            Set(value As String)
                Me("Key") = value
            End Set
        End Property
        Public Property Value As String
            Get
                Return CStr(Me("Value"))
            End Get
            Set(value As String)
                Me("Value") = value
            End Set
        End Property
    End Class

    Public Class BibTagDataTable
        Inherits TypedMarcTable(Of BibTagRow)
        Public Sub New()
            MyBase.New("BibTag", "TagID", GetType(String), "TagName", GetType(String), "Repeatable", GetType(Boolean), "Description", GetType(String))
        End Sub
        Public Function AddBibTagRow(tagID As String, tagName As String, repeatable As Boolean, description As String) As BibTagRow
            Return CType(Rows.Add(tagID, tagName, repeatable, description), BibTagRow)
        End Function
    End Class

    Public Class BibTagRow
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
        ' The names other screens read the same columns by
        Public ReadOnly Property Tag As String
            Get
                Return TagID
            End Get
        End Property
        Public ReadOnly Property BIB_TAG As String
            Get
                Return TagID
            End Get
        End Property
    End Class

    Public Class BibSubfieldDataTable
        Inherits TypedMarcTable(Of BibSubfieldRow)
        Public Sub New()
            MyBase.New("BibSubfield", "TagID", GetType(String), "Subfield", GetType(String), "Repeatable", GetType(Boolean), "Description", GetType(String))
        End Sub
        Public Function AddBibSubfieldRow(tagID As String, subfield As String, repeatable As Boolean, description As String) As BibSubfieldRow
            Return CType(Rows.Add(tagID, subfield, repeatable, description), BibSubfieldRow)
        End Function
    End Class

    Public Class BibSubfieldRow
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
        ' The names other screens read the same columns by
        Public ReadOnly Property Tag As String
            Get
                Return TagID
            End Get
        End Property
        Public ReadOnly Property BIB_TAG As String
            Get
                Return TagID
            End Get
        End Property
    End Class

    Public Class BibIndicatorDataTable
        Inherits TypedMarcTable(Of BibIndicatorRow)
        Public Sub New()
            MyBase.New("BibIndicator", "TagID", GetType(String), "IndicatorNo", GetType(Integer), "IndicatorCode", GetType(String), "Description", GetType(String))
        End Sub
        Public Function AddBibIndicatorRow(tagID As String, indicatorNo As Integer, indicatorCode As String, description As String) As BibIndicatorRow
            Return CType(Rows.Add(tagID, indicatorNo, indicatorCode, description), BibIndicatorRow)
        End Function
    End Class

    Public Class BibIndicatorRow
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
        ' The names other screens read the same columns by
        Public ReadOnly Property Tag As String
            Get
                Return TagID
            End Get
        End Property
        Public ReadOnly Property BIB_TAG As String
            Get
                Return TagID
            End Get
        End Property
        Public ReadOnly Property Ind As Integer
            Get
                Return IndicatorNo
            End Get
        End Property
        Public ReadOnly Property IND_LOC As Integer
            Get
                Return IndicatorNo
            End Get
        End Property
        Public ReadOnly Property IND_CODE As String
            Get
                Return IndicatorCode
            End Get
        End Property
        Public ReadOnly Property Position As Integer
            Get
                Return IndicatorNo
            End Get
        End Property
        Public ReadOnly Property Symbol As String
            Get
                Return IndicatorCode
            End Get
        End Property
    End Class

    Public Class LanguageDataTable
        Inherits TypedMarcTable(Of LanguageRow)
        Public Sub New()
            MyBase.New("Language", "LangCode", GetType(String), "LangNameThai", GetType(String), "LangNameEng", GetType(String))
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
        ' The name the offline worksheet reads the code by
        Public ReadOnly Property Symbol As String
            Get
                Return LangCode
            End Get
        End Property
    End Class

    Public Class CountryDataTable
        Inherits TypedMarcTable(Of CountryRow)
        Public Sub New()
            MyBase.New("Country", "CntyCode", GetType(String), "CntyNameThai", GetType(String), "CntyNameEng", GetType(String))
        End Sub
        Public Function AddCountryRow(cntyCode As String, cntyNameThai As String, cntyNameEng As String) As CountryRow
            Return CType(Rows.Add(cntyCode, cntyNameThai, cntyNameEng), CountryRow)
        End Function
    End Class

    Public Class CountryRow
        Inherits DataRow
        Protected Friend Sub New(rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub
        Public Property CntyCode As String
            Get
                Return CStr(Me("CntyCode"))
            End Get
            Set(value As String)
                Me("CntyCode") = value
            End Set
        End Property
        Public Property CntyNameThai As String
            Get
                Return CStr(Me("CntyNameThai"))
            End Get
            Set(value As String)
                Me("CntyNameThai") = value
            End Set
        End Property
        Public Property CntyNameEng As String
            Get
                Return CStr(Me("CntyNameEng"))
            End Get
            Set(value As String)
                Me("CntyNameEng") = value
            End Set
        End Property
        ' The code as the offline worksheet reads it in an 008 (the table's "#" is a blank there)
        Public ReadOnly Property Symbol As String
            Get
                Return CntyCode.Replace("#", " ")
            End Get
        End Property
    End Class

    Public Class InitTemplateDataTable
        Inherits TypedMarcTable(Of InitTemplateRow)
        Public Sub New()
            MyBase.New("InitTemplate", "TagID", GetType(String), "Indicator1", GetType(String), "Indicator2", GetType(String), "Subfield", GetType(String), "Require", GetType(Boolean), "MatType", GetType(Integer))
        End Sub
        Public Function AddInitTemplateRow(tagID As String, indicator1 As String, indicator2 As String, subfield As String, require As Boolean, matType As Integer) As InitTemplateRow
            Return CType(Rows.Add(tagID, indicator1, indicator2, subfield, require, matType), InitTemplateRow)
        End Function
    End Class

    Public Class InitTemplateRow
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
        Public Property Require As Boolean
            Get
                Return CBool(Me("Require"))
            End Get
            Set(value As Boolean)
                Me("Require") = value
            End Set
        End Property
        ''' <summary>The material (MatType) the template row belongs to.</summary>
        Public Property MatType As Integer
            Get
                Return CInt(Me("MatType"))
            End Get
            Set(value As Integer)
                Me("MatType") = value
            End Set
        End Property
    End Class

    Public Class CodePositionDataTable
        Inherits TypedMarcTable(Of CodePositionRow)
        Public Sub New()
            MyBase.New("CodePosition", "TagID", GetType(String), "Material", GetType(String), "Position", GetType(String), "PosDesc", GetType(String), "Code", GetType(String), "CodeDesc", GetType(String))
        End Sub
        Public Function AddCodePositionRow(tagID As String, material As String, position As String, posDesc As String, code As String, codeDesc As String) As CodePositionRow
            Return CType(Rows.Add(tagID, material, position, posDesc, code, codeDesc), CodePositionRow)
        End Function
    End Class

    Public Class CodePositionRow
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
        Public Property Material As String
            Get
                Return CStr(Me("Material"))
            End Get
            Set(value As String)
                Me("Material") = value
            End Set
        End Property
        Public Property Position As String
            Get
                Return CStr(Me("Position"))
            End Get
            Set(value As String)
                Me("Position") = value
            End Set
        End Property
        Public Property PosDesc As String
            Get
                Return CStr(Me("PosDesc"))
            End Get
            Set(value As String)
                Me("PosDesc") = value
            End Set
        End Property
        Public Property Code As String
            Get
                Return CStr(Me("Code"))
            End Get
            Set(value As String)
                Me("Code") = value
            End Set
        End Property
        Public Property CodeDesc As String
            Get
                Return CStr(Me("CodeDesc"))
            End Get
            Set(value As String)
                Me("CodeDesc") = value
            End Set
        End Property
    End Class
End Class
