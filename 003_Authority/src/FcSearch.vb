' Filters a subfield-delimited authority string down to the subfields a, v, x, y and z.
Imports BelsaVik.Database
Public Class FcSearch
    Private strSQL As String
    Private dt As DataTable
    Private SubfieldCode As String = BelsaVik.Library.LibConfig.SubfieldCode

    Public Function Search_Ref_AuthData(ByVal auth_data As String) As String
        ' Empty pieces are skipped. For example, pieces aSmith, d1900 and xHistory keep aSmith and
        ' xHistory, each prefixed again with the delimiter.
        Dim dat As String() = auth_data.Split(CChar(SubfieldCode))
        Dim t As String = ""
        For i = 0 To dat.Length - 1
            If dat(i).ToString <> "" Then

                Dim subfield_code As String = dat(i).Substring(0, 1).ToString
                If subfield_code = "a" OrElse subfield_code = "v" OrElse subfield_code = "x" OrElse subfield_code = "y" OrElse subfield_code = "z" Then
                    t &= SubfieldCode & dat(i).ToString()
                Else

                End If
            End If
        Next
        Return Trim(t)
    End Function

End Class
