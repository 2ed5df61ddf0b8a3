' Supplies the shared vocabulary for handling MARC catalogue records: the delimiter codes and XML
' namespace, plain holder classes for bibliographic data, material and record enums, comparers for
' MARC rows and a simple daily log writer. The two comparers build a sortable string key from each
' row and compare keys, so rows sort by tag and then by subfield with embedded numbers ordered by
' value. The logger shares no state with the rest; every message is appended to one file per
' calendar day.
Imports System.Runtime.CompilerServices
Imports System.ComponentModel

''' <summary>
''' Byte values that separate records, fields and subfields in a MARC transmission record, plus the
''' space character used as fill.
''' </summary>
Public Class Constants
    '<summary>
    'Record Terminator
    '</summary>
    Public Const RecordTerminator As Integer = &H1D

    '<summary>
    'Field Terminator
    '</summary>
    Public Const FieldTerminator As Integer = &H1E

    '<summary>
    'US Unit Sepatator
    '</summary>
    Public Const UnitSeparator As Integer = &H1F
    Public Const BLANK As Integer = &H20

    Public Const MARCXML_NS_URI As String = "http://www.loc.gov/MARC21/slim"
End Class
''' <summary>
''' Collection fields start as empty lists or strings, so callers can append or concatenate without
''' checking for Nothing.
''' </summary>
Public Class BibElement
    Public BibID As String = ""
    ''' <summary>
    ''' Items compare by normal form only, so List.Contains finds a number even when its original
    ''' text differs.
    ''' </summary>
    Public Isbn As List(Of IsnFormat) = New List(Of IsnFormat)
    Public Issn As List(Of IsnFormat) = New List(Of IsnFormat)
    Public Title As String = ""
    Public Author As String = ""
    Public Edition As List(Of String) = New List(Of String)
    Public Publication As List(Of String) = New List(Of String)
    Public MaterialType As MaterialType = MaterialType.Unknown
End Class
Public Class IsnFormat
    Property OriginalData As String
    Property NormalForm As String

    ''' <summary>
    ''' Two numbers are the same when their normal forms are: the duplicate check looks an ISBN or
    ''' ISSN up in earlier records with List.Contains.
    ''' </summary>
    Public Overrides Function Equals(ByVal obj As Object) As Boolean
        Dim other As IsnFormat = TryCast(obj, IsnFormat)
        Return other IsNot Nothing AndAlso other.NormalForm = NormalForm
    End Function

    ''' <summary>
    ''' Nothing is hashed as the empty string, which keeps the hash in line with Equals: VB string
    ''' "=" treats Nothing and "" as equal, so both must give the same hash.
    ''' </summary>
    Public Overrides Function GetHashCode() As Integer
        Return If(NormalForm, "").GetHashCode()
    End Function
End Class
''' <summary>
''' Has no Equals override, so two instances are equal only when they are the same object.
''' </summary>
Public Class WordFormat
    Property OriginalData As String
    Property NormalForm As String
End Class

''' <summary>
''' The Description attributes give display names; Unknown has none and is the default for both
''' holder classes.
''' </summary>
Public Enum MaterialType
    Unknown = 0

    <Description("Books")>
    Book = 1

    <Description("Continuing Resources")>
    Serial = 2

    <Description("Music")>
    Music = 3

    <Description("Maps")>
    Map = 4

    <Description("Visual Materials")>
    Visual = 5

    <Description("Computer Files")>
    ComputerFile = 6

    <Description("Mixed Materials")>
    Mixed = 7

End Enum

Public Enum RecordType
    Master = 0
    Repeat = 1
    Reject = 2
    Repair = 3
    None = 4
End Enum

Public Enum VerifyLevel
    National = 1
    Minimal = 2
    UnionCat = 3
End Enum

Public Class MarcInfo
    Public title As String = ""
    Public title_a As String = ""
    Public createdate As String = ""
    Public callno As New List(Of String)
    Public callnosort As New List(Of String)
    Public publisher As String = ""
    Public pubbeyear As String = ""
    Public lang As String = ""
    Public author As String = ""
    Public symbol As String = ""
    Public mattype As MaterialType = MaterialType.Unknown
    Public holding As New List(Of String)
    Public placepub As String = ""
    Public tmpTitle As New List(Of String)
    Public tmpAuthor As New List(Of String)
End Class
Public Class OCLC
    Public TagID As String = ""
    Public Position As String = ""
    Public Value As String = ""
    Public Replace As String = ""
End Class
''' <summary>
''' Orders rows by a key made of TagID followed by Subfield, where every run of digits is
''' left-padded with zeros to 50 characters. Regex.Split keeps captured groups, so the digit runs
''' stay in the array as separate items. For subfields "a2" and "a10" the keys end in "a" plus 49
''' zeros and "2", versus "a" plus 48 zeros and "10", so a2 sorts first, whereas plain text order
''' would put a10 first.
''' </summary>
Public Class MARCRowCompare
    Implements System.Collections.Generic.IComparer(Of dsCatalog.MARCRow)

    Public Function Compare(ByVal x As dsCatalog.MARCRow, ByVal y As dsCatalog.MARCRow) As Integer Implements System.Collections.Generic.IComparer(Of dsCatalog.MARCRow).Compare
        Dim tx As String = x.TagID
        Dim ty As String = y.TagID

        Dim xx() As String
        Dim i As Integer
        Dim s As String

        xx = System.Text.RegularExpressions.Regex.Split(x.Subfield, "(\d+)|(d+)")
        For i = 0 To xx.Length - 1
            s = xx(i)
            If IsNumeric(s) Then
                ' Right keeps the last 50 characters, so a run longer than 50 digits loses its
                ' leading digits.
                tx = tx & Right(New String("0"c, 50) & s, 50)
            Else
                tx = tx & s
            End If
        Next

        xx = System.Text.RegularExpressions.Regex.Split(y.Subfield, "(\d+)|(d+)")
        For i = 0 To xx.Length - 1
            s = xx(i)
            If IsNumeric(s) Then
                ty = ty & Right(New String("0"c, 50) & s, 50)
            Else
                ty = ty & s
            End If
        Next
        ' String.CompareTo compares using the current culture, not ordinal order.
        Return tx.CompareTo(ty)
    End Function
End Class
''' <summary>
''' Builds the same padded key as MARCRowCompare, but for serial rows.
''' </summary>
Public Class MARCRowCompareH
    Implements System.Collections.Generic.IComparer(Of dsSerial.MARCRow)

    Public Function Compare(ByVal x As dsSerial.MARCRow, ByVal y As dsSerial.MARCRow) As Integer Implements System.Collections.Generic.IComparer(Of dsSerial.MARCRow).Compare
        Dim tx As String = x.TagID
        Dim ty As String = y.TagID

        Dim xx() As String
        Dim i As Integer
        Dim s As String

        xx = System.Text.RegularExpressions.Regex.Split(x.Subfield, "(\d+)|(d+)")
        For i = 0 To xx.Length - 1
            s = xx(i)
            If IsNumeric(s) Then
                tx = tx & Right(New String("0"c, 50) & s, 50)
            Else
                tx = tx & s
            End If
        Next

        xx = System.Text.RegularExpressions.Regex.Split(y.Subfield, "(\d+)|(d+)")
        For i = 0 To xx.Length - 1
            s = xx(i)
            If IsNumeric(s) Then
                ty = ty & Right(New String("0"c, 50) & s, 50)
            Else
                ty = ty & s
            End If
        Next
        Return tx.CompareTo(ty)
    End Function
End Class
''' <summary>
''' Opens and closes the writer on every call, so nothing stays locked between messages.
''' </summary>
Public Class mylog
    Private fileName As String
    Private objWriter As System.IO.StreamWriter
    Public Sub New(ByVal _fileName As String)
        fileName = _fileName
    End Sub
    Public Sub New()

    End Sub


    Public Sub Log(ByVal msg As String)
        ' The constructor's file name is replaced here, so every instance writes to the same file
        ' for the current day.
        fileName = resolve(fileName)

        If Not System.IO.File.Exists(fileName) Then
            objWriter = System.IO.File.CreateText(fileName)
        Else
            objWriter = System.IO.File.AppendText(fileName)
        End If
        Try
            objWriter.WriteLine(Now.ToString("dd/MM/yyyy HH:mm:ss") & " : " & msg)
            objWriter.Close()
        Catch ex As Exception
            Err.Raise(Err.Number, , ex.Message)
        Finally

        End Try
    End Sub
    ''' <summary>
    ''' Produces text such as "Exception &lt;message&gt; occured in &lt;FunctionName&gt; [&lt;long
    ''' date&gt;]"; the " in" part is dropped when FunctionName is empty.
    ''' </summary>
    Friend Sub LogError(ByVal ex As System.Exception, Optional ByVal FunctionName As String = "")
        Dim msg As String = "Exception " & ex.Message & " occured"
        If FunctionName <> "" Then
            msg = msg & " in " & FunctionName
        End If
        msg = msg & " [" & Now.ToLongDateString & "]"
        Me.Log(msg)
    End Sub
    ''' <summary>
    ''' The argument is ignored; the path is the uc_log folder beside the application plus today's
    ''' date as yyyyMMdd.log, and the folder is created if it is absent.
    ''' </summary>
    Private Function resolve(ByVal _fileName As String) As String
        Dim f As String = ""
        Dim fn As String = ""
        Dim dir As String = ""
        Dim m As String = ""

        dir = My.Application.Info.DirectoryPath & "\uc_log"

        If Not System.IO.Directory.Exists(dir) Then
            System.IO.Directory.CreateDirectory(dir)
        End If
        If Right(dir, 1) <> "\" Then
            dir = dir & "\"
        End If

        f = dir & Format(Now.Date, "yyyyMMdd") & ".log"
        Return f
    End Function
    ''' <summary>
    ''' Deletes only today's file; any exception, such as a locked file, is swallowed.
    ''' </summary>
    Friend Sub Reset()
        Dim f As String
        f = resolve(fileName)
        Try
            System.IO.File.Delete(f)
        Catch ex As Exception
            'no error
        End Try
    End Sub
End Class
