''' <summary>
''' Loads a logo path, credentials and header text via BelsaVik.PicParameter.loadFtpPath, appends
''' the logo file name, then splits the text into up to three header lines.
''' </summary>
Public Class ReportHeaderData
    Friend Line1 As String
    Friend Line2 As String
    Friend Line3 As String
    Friend LogoImg As String
    Friend username As String
    Friend password As String

    Dim reportheadertext As String

    Dim maxheadLine As Integer = 3

    Sub New()
        BelsaVik.PicParameter.loadFtpPath("6", False, LogoImg, username, password, reportheadertext)
        LogoImg &= "/logo.jpg"


        ' VB strings don't escape backslashes, so the separator is two literal backslashes; empty
        ' pieces are dropped, so "A\\\\B" yields Line1 "A" and Line2 "B".
        Dim split = reportheadertext.Split(New String() {"\\"}, StringSplitOptions.RemoveEmptyEntries)
        Select Case split.Length
            ' With no pieces, all three lines stay Nothing.
            Case 0
            Case 1
                Line1 = split(0)
            Case 2
                Line1 = split(0)
                Line2 = split(1)
            ' Pieces beyond the third are ignored.
            Case Else
                Line1 = split(0)
                Line2 = split(1)
                Line3 = split(2)

        End Select

    End Sub

End Class
