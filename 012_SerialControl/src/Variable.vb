''' <summary>
''' Declares shared enumerations and two value-type records. EnumType, CharType and SelectPattern
''' number their members from 1, so a variable of those types left at its default 0 matches no named
''' member. EditMode and NonMarcAttr start at 0 instead, so their default is a real member.
''' PreviewItem and HoldStruct are structures, so assigning one copies all of its string fields
''' rather than sharing them.
''' </summary>
Public Enum EnumType
    AlphaBetic = 1
    AlphaNumeric = 2
    CardinalNumber = 3
    OrdinalNumber = 4
    RomanNumeral = 5
End Enum
Public Enum CharType
    Lower = 1
    Upper = 2
    Thai = 3
End Enum
Public Enum SelectPattern
    NewForm = 1
    ExistForm = 2
End Enum
Public Enum EditMode
    ''' <summary>
    ''' New is bracketed because it is a keyword. As value 0 it is the value of any EditMode field
    ''' that has not been set.
    ''' </summary>
    [New] = 0
    Edit = 1
    View = 2
End Enum
Public Enum NonMarcAttr
    ''' <summary>
    ''' Unknown is 0, so a NonMarcAttr that was never assigned reads as Unknown rather than an
    ''' undefined value.
    ''' </summary>
    Unknown = 0
    Title = 1
    Author = 2
    SubTitle = 3
    ISBN = 4
    Publication = 5
    Edition = 6
    Subject = 7
    Physical = 8
    Note = 9
    Sql = 10
End Enum
''' <summary>
''' Fields declared with Dim in a Structure are Public, so all eleven fields can be read and written
''' from outside, and each starts as Nothing.
''' </summary>
Public Structure PreviewItem
    ''' <summary>
    ''' รหัสตัวเรียง 1
    ''' </summary>
    Dim En1 As String

    ''' <summary>
    ''' รหัสตัวเรียง 2
    ''' </summary>
    Dim En2 As String

    ''' <summary>
    ''' รหัสตัวเรียง 3
    ''' </summary>
    Dim En3 As String

    ''' <summary>
    ''' รหัสตัวเรียง 4
    ''' </summary>
    Dim En4 As String

    ''' <summary>
    ''' รหัสตัวเรียง 5
    ''' </summary>
    Dim En5 As String

    ''' <summary>
    ''' รหัสตัวเรียง 6
    ''' </summary>
    Dim En6 As String

    ''' <summary>
    ''' รหัสตัวเรียงภาษาไทย 1
    ''' </summary>
    Dim Ch1 As String

    ''' <summary>
    ''' รหัสตัวเรียงภาษาไทย 2
    ''' </summary>
    Dim Ch2 As String

    ''' <summary>
    ''' รหัสตัวเรียงภาษาไทย 3
    ''' </summary>
    Dim Ch3 As String

    ''' <summary>
    ''' รหัสตัวเรียงภาษาไทย 4
    ''' </summary>
    Dim Ch4 As String

    ''' <summary>
    ''' เลขตัวเรียงระบบตรวจสอบสิทธิ์
    ''' </summary>
    Dim Exp As String
End Structure
''' <summary>
''' The members carry implicit values 0 to 4. XmlSerializer writes member names as text under this
''' namespace, so renaming a member changes the XML produced and accepted.
''' </summary>
<System.Serializable(), _
 System.CodeDom.Compiler.GeneratedCode("xsd", "4.0.30319.1"), _
 System.Xml.Serialization.XmlType(Namespace:="http://www.loc.gov/MARC21/slim")> _
Public Enum recordTypeType
    Bibliographic
    Authority
    Holdings
    Classification
    Community
End Enum
''' <summary>
''' Every field is a String, including those named for dates, intervals and counts, so any
''' comparison or arithmetic on them needs parsing first. The first ten fields have the same names
''' as PreviewItem's fields.
''' </summary>
Public Structure HoldStruct
    Public En1 As String
    Public En2 As String
    Public En3 As String
    Public En4 As String
    Public En5 As String
    Public En6 As String
    Public Ch1 As String
    Public Ch2 As String
    Public Ch3 As String
    Public Ch4 As String
    Public Type1 As String
    Public Type2 As String
    Public Type3 As String
    Public Type4 As String
    Public Type5 As String
    Public Type6 As String
    Public IdxSts As String
    Public StartPur As String
    Public ExpDate As String
    Public NumofYear As String
    Public LastChkDate As String
    Public Lang As String
    Public HoldID As String 'hold id
    Public ClaimIntervel As String 'claiming interval
    Public ReclaimIntervel As String 'reclaiming interval
    Public MaximumClaim As String 'maximum claim
    Public UnitBind As String
    Public Binddelay As String
    Public EditManualFlag As String
End Structure
