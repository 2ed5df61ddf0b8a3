' Builds a catalog record from a file on disk by reading its Windows shell properties rather than
' its content. openMediaFile loads the property list into a two-column table, picks a fixed set of
' properties by file extension, and stores them under element keys such as title, date and format.
' MARCConverter.WALAIDC2MARC then turns that dictionary into one MARC record string, which is
' handed to selectMARC. Nothing is kept between calls; each call starts from an empty dictionary.
Imports System.IO
Imports LibAnalyzer
Imports System.Web
Imports System.Data.Sql
Imports System.Data.SqlClient
Imports zoom
Imports System.ServiceModel
Imports Microsoft.WindowsAPICodePack.Shell
Imports Microsoft.WindowsAPICodePack.Shell.PropertySystem
Imports Microsoft.WindowsAPICodePack
Imports Cataloging.BookCover.FrmCoverManager

Partial Public NotInheritable Class FrmMarcEditor
    Inherits BelsaVik._inheritForm
    Implements BelsaVik.ItfMarcEditor
#Region "OpenMediaFile"
    ''' <summary>
    ''' Turns one file into a single record for the editor; filename must name an existing file,
    ''' since FileInfo.Length throws FileNotFoundException otherwise.
    ''' </summary>
    Private Sub openMediaFile(filename As String)
        ' A zero-length file is rejected before any property reading, so no record is produced and
        ' selectMARC is not called.
        If (New FileInfo(filename)).Length = 0 Then
            ' The message begins with a code built from "02", formID, 23 and "1", for example
            ' "02.F1.23.1" when formID is F1, followed by a text looked up through getMessage.
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "02", formID, 23, "1") + vbCrLf + (MyBase.getMessage("ไม่ระเบียนในเอกสาร")), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Else
            ' Each key maps to a list so multi-valued elements such as contributor can hold
            ' several entries; Dictionary.Add throws on a repeated key, and each branch below adds
            ' every key at most once.
            Dim unimarc As New Dictionary(Of String, List(Of String))
            Dim marcRec As String
            ' The Using block disposes the property reader even if a conversion below throws, but
            ' conversion and selectMARC run after it has been released.
            Using fm As New ShellPropertyEdit
                fm.docFileName = filename
                ' When GetEnumProperties returns False, no keys are added and an empty dictionary
                ' still goes on to the converter.
                If fm.GetEnumProperties("") Then
                    ' The array is read as two-dimensional: the second index walks the properties,
                    ' row 0 holds the property name and row 2 its value, and row 1 is not used.
                    Dim ay = fm.aryPropertyEnumeration
                    ' Columns added without a type default to String, which is why the lookups
                    ' below can read them with Field(Of String).
                    Dim tb As New DataTable("FileProperty")
                    tb.Columns.Add("Prop")
                    tb.Columns.Add("Value")
                    ' UBound on dimension 2 gives the last property index, so a reader reporting
                    ' 12 properties yields indexes 0 to 11 and 12 rows.
                    For idx = 0 To UBound(ay, 2)
                        tb.Rows.Add(Trim(ay(0, idx)), Trim(ay(2, idx)))
                    Next
                    ' Lower-casing makes the match case-insensitive, so "Scan.PDF" selects the
                    ' ".pdf" branch; any extension not listed falls through and leaves the
                    ' dictionary empty.
                    Dim ext = Path.GetExtension(filename).ToLower
                    Select Case ext
                        Case ".pdf"
                            ' FirstOrDefault returns the first row with this name or Nothing, so
                            ' when a name appears twice only its first value is used.
                            Dim dr = tb.AsEnumerable.FirstOrDefault(Function(r) r.Field(Of String)("Prop") = "System.DateCreated")
                            If dr IsNot Nothing Then
                                ' Only the year is kept: a value that CDate parses as 5 March 2019
                                ' becomes "2019"; CDate parses with the current culture and throws
                                ' InvalidCastException on text it cannot read, which leaves this
                                ' method.
                                unimarc.Add("date", New List(Of String) From {CDate(dr("Value")).ToString("yyyy")})
                            End If
                            dr = tb.AsEnumerable.FirstOrDefault(Function(r) r.Field(Of String)("Prop") = "System.ContentType")
                            If dr IsNot Nothing Then
                                unimarc.Add("format", New List(Of String) From {dr("Value")})
                            End If
                            ' The type element is fixed by extension rather than read from the
                            ' file: "text" for PDF, Word and Excel files, "image" for JPEG, PNG
                            ' and GIF.
                            unimarc.Add("type", New List(Of String) From {"text"})
                        Case ".jpg", ".jpeg"
                            Dim dr = tb.AsEnumerable.FirstOrDefault(Function(r) r.Field(Of String)("Prop") = "System.Author")
                            If dr IsNot Nothing Then
                                unimarc.Add("contributor", New List(Of String))
                                ' Splitting on ";" keeps spaces around each name, so "Smith; Lee"
                                ' gives "Smith" and " Lee"; Trim was applied only to the whole
                                ' value when the table was filled.
                                For Each t In CStr(dr("Value")).Split(";")
                                    unimarc("contributor").Add(t)
                                Next
                            End If
                            dr = tb.AsEnumerable.FirstOrDefault(Function(r) r.Field(Of String)("Prop") = "System.DateCreated")
                            If dr IsNot Nothing Then
                                unimarc.Add("date", New List(Of String) From {CDate(dr("Value")).ToString("yyyy")})
                            End If
                            dr = tb.AsEnumerable.FirstOrDefault(Function(r) r.Field(Of String)("Prop") = "System.Comment")
                            If dr IsNot Nothing Then
                                unimarc.Add("description", New List(Of String) From {dr("Value")})
                            End If
                            dr = tb.AsEnumerable.FirstOrDefault(Function(r) r.Field(Of String)("Prop") = "System.ContentType")
                            If dr IsNot Nothing Then
                                unimarc.Add("format", New List(Of String) From {dr("Value")})
                            End If
                            dr = tb.AsEnumerable.FirstOrDefault(Function(r) r.Field(Of String)("Prop") = "System.Copyright")
                            If dr IsNot Nothing Then
                                unimarc.Add("rights", New List(Of String) From {dr("Value")})
                            End If
                            dr = tb.AsEnumerable.FirstOrDefault(Function(r) r.Field(Of String)("Prop") = "System.Subject")
                            If dr IsNot Nothing Then
                                unimarc.Add("subject", New List(Of String) From {dr("Value")})
                            End If
                            dr = tb.AsEnumerable.FirstOrDefault(Function(r) r.Field(Of String)("Prop") = "System.Title")
                            If dr IsNot Nothing Then
                                unimarc.Add("title", New List(Of String) From {dr("Value")})
                            End If
                            ' Type is added last and unconditionally, so every JPEG record carries
                            ' it even when no other property was found.
                            unimarc.Add("type", New List(Of String) From {"image"})
                        Case ".png"
                            Dim dr = tb.AsEnumerable.FirstOrDefault(Function(r) r.Field(Of String)("Prop") = "System.DateCreated")
                            If dr IsNot Nothing Then
                                unimarc.Add("date", New List(Of String) From {CDate(dr("Value")).ToString("yyyy")})
                            End If
                            dr = tb.AsEnumerable.FirstOrDefault(Function(r) r.Field(Of String)("Prop") = "System.ContentType")
                            If dr IsNot Nothing Then
                                unimarc.Add("format", New List(Of String) From {dr("Value")})
                            End If
                            unimarc.Add("type", New List(Of String) From {"image"})
                        Case ".gif"
                            Dim dr = tb.AsEnumerable.FirstOrDefault(Function(r) r.Field(Of String)("Prop") = "System.DateCreated")
                            If dr IsNot Nothing Then
                                unimarc.Add("date", New List(Of String) From {CDate(dr("Value")).ToString("yyyy")})
                            End If
                            dr = tb.AsEnumerable.FirstOrDefault(Function(r) r.Field(Of String)("Prop") = "System.ContentType")
                            If dr IsNot Nothing Then
                                unimarc.Add("format", New List(Of String) From {dr("Value")})
                            End If
                            unimarc.Add("type", New List(Of String) From {"image"})
                        ' Word files map company to publisher in addition to the fields read for
                        ' JPEG, and have no rights element.
                        Case ".doc", ".docx"
                            ' Same author splitting as the JPEG branch, giving one contributor
                            ' entry per ";"-separated name.
                            Dim dr = tb.AsEnumerable.FirstOrDefault(Function(r) r.Field(Of String)("Prop") = "System.Author")
                            If dr IsNot Nothing Then
                                unimarc.Add("contributor", New List(Of String))
                                For Each t In CStr(dr("Value")).Split(";")
                                    unimarc("contributor").Add(t)
                                Next
                            End If
                            dr = tb.AsEnumerable.FirstOrDefault(Function(r) r.Field(Of String)("Prop") = "System.DateCreated")
                            If dr IsNot Nothing Then
                                unimarc.Add("date", New List(Of String) From {CDate(dr("Value")).ToString("yyyy")})
                            End If
                            dr = tb.AsEnumerable.FirstOrDefault(Function(r) r.Field(Of String)("Prop") = "System.Comment")
                            If dr IsNot Nothing Then
                                unimarc.Add("description", New List(Of String) From {dr("Value")})
                            End If
                            dr = tb.AsEnumerable.FirstOrDefault(Function(r) r.Field(Of String)("Prop") = "System.ContentType")
                            If dr IsNot Nothing Then
                                unimarc.Add("format", New List(Of String) From {dr("Value")})
                            End If
                            dr = tb.AsEnumerable.FirstOrDefault(Function(r) r.Field(Of String)("Prop") = "System.Company")
                            If dr IsNot Nothing Then
                                unimarc.Add("publisher", New List(Of String) From {dr("Value")})
                            End If
                            dr = tb.AsEnumerable.FirstOrDefault(Function(r) r.Field(Of String)("Prop") = "System.Subject")
                            If dr IsNot Nothing Then
                                unimarc.Add("subject", New List(Of String) From {dr("Value")})
                            End If
                            dr = tb.AsEnumerable.FirstOrDefault(Function(r) r.Field(Of String)("Prop") = "System.Title")
                            If dr IsNot Nothing Then
                                unimarc.Add("title", New List(Of String) From {dr("Value")})
                            End If
                            unimarc.Add("type", New List(Of String) From {"text"})
                        ' Excel files use exactly the same property-to-element mapping as the Word
                        ' branch.
                        Case ".xls", ".xlsx"
                            Dim dr = tb.AsEnumerable.FirstOrDefault(Function(r) r.Field(Of String)("Prop") = "System.Author")
                            If dr IsNot Nothing Then
                                unimarc.Add("contributor", New List(Of String))
                                For Each t In CStr(dr("Value")).Split(";")
                                    unimarc("contributor").Add(t)
                                Next
                            End If
                            dr = tb.AsEnumerable.FirstOrDefault(Function(r) r.Field(Of String)("Prop") = "System.DateCreated")
                            If dr IsNot Nothing Then
                                unimarc.Add("date", New List(Of String) From {CDate(dr("Value")).ToString("yyyy")})
                            End If
                            dr = tb.AsEnumerable.FirstOrDefault(Function(r) r.Field(Of String)("Prop") = "System.Comment")
                            If dr IsNot Nothing Then
                                unimarc.Add("description", New List(Of String) From {dr("Value")})
                            End If
                            dr = tb.AsEnumerable.FirstOrDefault(Function(r) r.Field(Of String)("Prop") = "System.ContentType")
                            If dr IsNot Nothing Then
                                unimarc.Add("format", New List(Of String) From {dr("Value")})
                            End If
                            dr = tb.AsEnumerable.FirstOrDefault(Function(r) r.Field(Of String)("Prop") = "System.Company")
                            If dr IsNot Nothing Then
                                unimarc.Add("publisher", New List(Of String) From {dr("Value")})
                            End If
                            dr = tb.AsEnumerable.FirstOrDefault(Function(r) r.Field(Of String)("Prop") = "System.Subject")
                            If dr IsNot Nothing Then
                                unimarc.Add("subject", New List(Of String) From {dr("Value")})
                            End If
                            dr = tb.AsEnumerable.FirstOrDefault(Function(r) r.Field(Of String)("Prop") = "System.Title")
                            If dr IsNot Nothing Then
                                unimarc.Add("title", New List(Of String) From {dr("Value")})
                            End If
                            ' As with the other document branches, type is fixed to "text" here.
                            unimarc.Add("type", New List(Of String) From {"text"})
                    End Select
                End If
            End Using
            ' Conversion runs for every non-empty file, including unlisted extensions and failed
            ' property reads, in which case it receives an empty dictionary.
            marcRec = MARCConverter.WALAIDC2MARC(unimarc)

            ' The single record is wrapped in a one-element list to match selectMARC's list
            ' parameter.
            selectMARC({marcRec}.ToList, False)
        End If
    End Sub
#End Region
End Class
