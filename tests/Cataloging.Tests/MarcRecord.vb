''' <summary>
''' Builds an ISO 2709 record from a leader and fields written "TTT" + data (data fields carry their
''' two indicators, then "$a..." subfields with "$" for the delimiter).
''' </summary>
Public Module MarcRecord
    Public Function Build(ByVal leader As String, ParamArray fields() As String) As String
        Dim directory As New Text.StringBuilder, body As New Text.StringBuilder
        For Each f In fields
            Dim data As String = f.Substring(3).Replace("$", ChrW(31)) & ChrW(30)
            directory.Append(f.Substring(0, 3) & data.Length.ToString("0000") & body.Length.ToString("00000"))
            body.Append(data)
        Next
        Dim baseAddress As Integer = 24 + directory.Length + 1
        Dim total As Integer = baseAddress + body.Length + 1
        Return total.ToString("00000") & leader.Substring(5, 7) & baseAddress.ToString("00000") & leader.Substring(17) & directory.ToString & ChrW(30) & body.ToString & ChrW(29)
    End Function
End Module
