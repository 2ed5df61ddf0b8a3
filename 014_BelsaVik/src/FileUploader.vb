Imports System.Drawing.Imaging
Imports System.Net
Imports System.Threading

''' <summary>
''' Copies files to and from the program's file server on a background thread. StartUpload sends
''' each UploadTarget to url/folder/fileName (FTP STOR with the lib_picparameter account, or HTTP
''' PUT), making the folders on the way; a target that names a record (bibID and imageType) is a
''' cover image and is stored as master/n/n-typecode-m.jpg, images/n/n-typecode-a.jpg and the
''' thumbnail images/n/n-typecode-t.gif, n being the record number. StartDownload saves each
''' DownloadTarget's url to its local path. When all are done, UploadFileCompleted or
''' DownloadFileCompleted tells success and, on failure, the failed files and errors joined by "|",
''' in the thread that started the transfer.
''' </summary>
Public Class FileUploader

    Public Event UploadFileCompleted(ByVal success As Boolean, ByVal message As String)
    Public Event DownloadFileCompleted(ByVal success As Boolean, ByVal message As String)

    Public Class UploadTarget
        Public ReadOnly Url, LocalFile, Folder, FileName, BibID, ImageType, ImageCode, Width, Height As String
        Public Sub New(ByVal url As String, ByVal localFile As String, ByVal folder As String, ByVal fileName As String, Optional ByVal bibID As String = "", Optional ByVal imageType As String = "", Optional ByVal imageCode As String = "", Optional ByVal width As String = "", Optional ByVal height As String = "")
            Me.Url = url : Me.LocalFile = localFile : Me.Folder = folder : Me.FileName = fileName
            Me.BibID = bibID : Me.ImageType = imageType : Me.ImageCode = imageCode : Me.Width = width : Me.Height = height
        End Sub
    End Class

    Public Class DownloadTarget
        Public ReadOnly Url, LocalFile As String
        Public Sub New(ByVal url As String, ByVal localFile As String)
            Me.Url = url : Me.LocalFile = localFile
        End Sub
    End Class

    Public Sub StartUpload(ByVal ParamArray targets() As UploadTarget)
        Start(Function() Transfer(targets, AddressOf UploadOne), True)
    End Sub

    Public Sub StartDownload(ByVal url As String, ByVal localFile As String)
        StartDownload(New DownloadTarget(url, localFile))
    End Sub

    Public Sub StartDownload(ByVal ParamArray targets() As DownloadTarget)
        Start(Function() Transfer(targets, AddressOf DownloadOne), False)
    End Sub

    Private Sub Start(ByVal job As Func(Of String), ByVal upload As Boolean)
        Dim context As SynchronizationContext = SynchronizationContext.Current
        Dim worker As New Thread(Sub()
                                     Dim message As String = job()
                                     Dim raise As SendOrPostCallback = Sub(o)
                                                                           If upload Then
                                                                               RaiseEvent UploadFileCompleted(message = "", message)
                                                                           Else
                                                                               RaiseEvent DownloadFileCompleted(message = "", message)
                                                                           End If
                                                                       End Sub
                                     If context Is Nothing Then raise(Nothing) Else context.Post(raise, Nothing)
                                 End Sub)
        worker.IsBackground = True
        worker.Start()
    End Sub

    Private Shared Function Transfer(Of T)(ByVal targets() As T, ByVal one As Func(Of T, String)) As String
        Dim failed As New List(Of String)
        For Each target As T In targets
            Dim result As String = one(target)
            If result <> "Success" Then failed.Add(result)
        Next
        Return String.Join("|", failed)
    End Function

    Private Shared Function UploadOne(ByVal t As UploadTarget) As String
        If t.BibID = "" OrElse t.ImageType = "" Then
            Return Upload(t.LocalFile, t.Url, t.Folder, If(t.FileName = "", IO.Path.GetFileName(t.LocalFile), t.FileName))
        End If
        Dim n As String = CInt(Text.RegularExpressions.Regex.Replace(t.BibID, "\D", "")).ToString
        Dim name As String = n & "-" & t.ImageType & t.ImageCode
        Dim thumb As New Size(If(t.Width = "", 160, CInt(t.Width)), If(t.Height = "", 160, CInt(t.Height)))
        Try
            Using img As Image = Image.FromFile(t.LocalFile)
                For Each part In {Tuple.Create("master", "-m.jpg", img.Size, ImageFormat.Jpeg),
                                  Tuple.Create("images", "-a.jpg", New Size(600, 800), ImageFormat.Jpeg),
                                  Tuple.Create("images", "-t.gif", thumb, ImageFormat.Gif)}
                    Dim tmp As String = IO.Path.GetTempFileName()
                    Try
                        Using scaled As Image = Fit(img, part.Item3)
                            scaled.Save(tmp, part.Item4)
                        End Using
                        Dim result As String = Upload(tmp, t.Url, part.Item1 & "/" & n, name & part.Item2)
                        If result <> "Success" Then Return result
                    Finally
                        IO.File.Delete(tmp)
                    End Try
                Next
            End Using
            Return "Success"
        Catch ex As Exception
            Return t.LocalFile & ": " & ex.Message
        End Try
    End Function

    ''' <summary>The image shrunk to fit box, keeping its aspect ratio.</summary>
    Private Shared Function Fit(ByVal img As Image, ByVal box As Size) As Image
        Dim ratio As Double = Math.Min(1.0, Math.Min(box.Width / img.Width, box.Height / img.Height))
        Dim bmp As New Bitmap(Math.Max(1, CInt(img.Width * ratio)), Math.Max(1, CInt(img.Height * ratio)))
        Using g As Graphics = Graphics.FromImage(bmp)
            g.Clear(Color.White)
            g.DrawImage(img, 0, 0, bmp.Width, bmp.Height)
        End Using
        Return bmp
    End Function

    ''' <summary>Sends localFile to url/folder/fileName, making the folders; "Success" or the error.</summary>
    Friend Shared Function Upload(ByVal localFile As String, ByVal url As String, ByVal folder As String, ByVal fileName As String) As String
        Try
            Dim target As String = FileOperator.Combine(url, If(folder = "", fileName, folder.Trim("/"c) & "/" & fileName))
            If url.StartsWith("ftp:", StringComparison.OrdinalIgnoreCase) Then
                ' Every folder on the way is made, the url's own included; one already there fails harmlessly.
                Dim root As New Uri(url)
                Dim path As String = root.GetLeftPart(UriPartial.Authority)
                For Each part As String In (root.AbsolutePath & "/" & folder).Split(New Char() {"/"c}, StringSplitOptions.RemoveEmptyEntries)
                    path &= "/" & part
                    Try
                        Using res As WebResponse = FileOperator.Request(path, WebRequestMethods.Ftp.MakeDirectory).GetResponse()
                        End Using
                    Catch ex As WebException
                        ' The folder is already there.
                    End Try
                Next
                Dim req As FtpWebRequest = FileOperator.Request(target, WebRequestMethods.Ftp.UploadFile)
                Using input As IO.Stream = IO.File.OpenRead(localFile), output As IO.Stream = req.GetRequestStream()
                    input.CopyTo(output)
                End Using
                Using res As WebResponse = req.GetResponse()
                End Using
            Else
                Using client As New WebClient
                    client.UploadFile(target, "PUT", localFile)
                End Using
            End If
            Return "Success"
        Catch ex As Exception
            Return localFile & ": " & ex.Message
        End Try
    End Function

    Private Shared Function DownloadOne(ByVal t As DownloadTarget) As String
        Try
            Using client As New WebClient
                If t.Url.StartsWith("ftp:", StringComparison.OrdinalIgnoreCase) Then client.Credentials = FileOperator.Credential(t.Url)
                client.DownloadFile(t.Url, t.LocalFile)
            End Using
            Return "Success"
        Catch ex As Exception
            Return t.Url & ": " & ex.Message
        End Try
    End Function
End Class
