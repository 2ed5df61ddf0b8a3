''' <summary>
''' Builds report header data. The constructor's loader call fills LogoImg, username, password and
''' reportheadertext; "/logo.jpg" is then appended to LogoImg, and the text is split into at most
''' three lines.
''' </summary>
Public Class ReportHeaderData
    Friend Line1 As String
    Friend Line2 As String
    Friend Line3 As String
    Friend LogoImg As String
    Friend username As String
    Friend password As String
    Private reportheadertext As String
    Private maxheadLine As Integer = 3

    ''' <summary>
    ''' Default Constructor
    ''' </summary>
    Public Sub New()
        ' Call Picpara.load
        BelsaVik.PicParameter.loadFtpPath("6", False, LogoImg, username, password, reportheadertext) 'ชื่อMB = 6
        LogoImg = LogoImg & "/logo.jpg"
        Dim str As String() = New String() {"\\"}
        ' Splits on two backslashes and drops empty pieces: "A\\B\\C\\D" gives four parts, and
        ' only A, B and C are kept.
        Dim longsplit As String() = reportheadertext.Split(str, StringSplitOptions.RemoveEmptyEntries)
        Select Case longsplit.Length
            Case 0
            Case 1
                Line1 = longsplit(0)
            Case 2
                Line1 = longsplit(0)
                Line2 = longsplit(1)
            Case Else
                Line1 = longsplit(0)
                Line2 = longsplit(1)
                Line3 = longsplit(2)
        End Select

    End Sub

End Class
