Module GlobalVar
    Public AuthorityTag() As String = {"100", "110", "111", "130", "600", "610", "611", "630", "648", "650", "651", "655", "700", "710", "711", "730", "800", "810", "811", "830"}
    Public FirstMarc As Boolean = True
    ''' <summary>A search type not chosen yet (FrmFindUC before its first search).</summary>
    Public Const NO_SETTING As BelsaVik.SearchFrom = CType(-1, BelsaVik.SearchFrom)
End Module

''' <summary>What the user chose in a record view (FrmViewRDA, FrmViewUC): nothing yet, a new record, or replace or merge the open one.</summary>
Public Enum NewOrReplace
    NoClicked
    [New]
    Replace
    Merge
End Enum

''' <summary>
''' Bib history actions (lib_bibhistory.catactid, named in lib_cataction) beyond the numbered ones
''' the editor writes: items moved to or from the record.
''' </summary>
Public Enum BibHistoryProcess
    ChangeItem = 9
End Enum

''' <summary>Item history actions (lib_itemhistory.catactid) as FrmItem numbers them: 5 add, 6 edit.</summary>
Public Enum ItemMode
    Add = 5
    Edit = 6
End Enum

''' <summary>lib_template.templatetype of the bibliographic templates the MARC editor lists.</summary>
Public Enum EnumTemplateType
    MARC = BelsaVik.TemplateType.Bibliographic
End Enum

Public Class Constants
    ''' <summary>
    ''' Values are the ASCII control codes 0x1D, 0x1E and 0x1F, which ISO 2709 uses as the record,
    ''' field and subfield delimiters.
    ''' </summary>
    Public Const RT As Integer = 29 'Record terminator chr(35)
    Public Const FT As Integer = 30 ' Field terminator chr(36)
    Public Const US As Integer = 31 'Unit separator  chr(37)
    Public Const BLANK As Integer = 32
    'MARCXML
    Public Const MARCXML_NS_URI As String = "http://www.loc.gov/MARC21/slim"
End Class

Public Class MarcData
    Public Property TagID As String
    Public Property Ind1 As String
    Public Property Ind2 As String
    Public Property Subfield As String
    Public Property AuthID As String
    Public Property Line As Integer
End Class

Public Class bibElement
    Public Property BibID As String = ""
    Public Property Title As String = ""
    Public Property Author As String = ""
    ''' <summary>
    ''' Lists start empty, so callers can add values without checking for Nothing.
    ''' </summary>
    Public Property Isbn As List(Of String) = New List(Of String)
    Public Property Issn As List(Of String) = New List(Of String)
    Public Property Edition As List(Of String) = New List(Of String)
    Public Property Publication As List(Of String) = New List(Of String)
End Class

Public Class BooleanArgs
    Public ReadOnly Property Value As Boolean = False
    Public ReadOnly Property Message As List(Of String) = New List(Of String)

    ''' <summary>
    ''' Message becomes the caller's own list, replacing the empty default, and passing Nothing
    ''' leaves Message as Nothing.
    ''' </summary>
    Public Sub New(value As Boolean, message As List(Of String))
        Me.Value = value
        Me.Message = message
    End Sub
End Class
