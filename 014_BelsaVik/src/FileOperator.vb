Imports System.Net
Imports BelsaVik.Database

''' <summary>
''' Lists, deletes and renames files on the program's file server. The url is the upload address
''' of a lib_fileurl group (ftp://server/folder); the user and password are those of the
''' lib_picparameter row for that server. Listings come back as "Success?name*flag?..." with flag
''' 0 for a folder and 1 for a file; the other calls return "Success" or the error text.
''' </summary>
Public Class FileOperator

    ''' <summary>The user and password of the lib_picparameter row whose serveraddr names the url's host.</summary>
    Friend Shared Function Credential(ByVal url As String) As NetworkCredential
        Dim host As String = New Uri(url).Host
        Dim dt As DataTable = New DbExecute().GetRows("select serveraddr, picusername, picpassword from lib_picparameter")
        If dt IsNot Nothing Then
            For Each r As DataRow In dt.Rows
                Dim addr As String = r("serveraddr").ToString.Split("/"c)(0).Split(":"c)(0)
                If String.Equals(addr, host, StringComparison.OrdinalIgnoreCase) AndAlso r("picusername").ToString <> "" Then
                    Return New NetworkCredential(r("picusername").ToString, r("picpassword").ToString)
                End If
            Next
        End If
        Return New NetworkCredential("anonymous", "")
    End Function

    Friend Shared Function Combine(ByVal url As String, ByVal path As String) As String
        Return url.TrimEnd("/"c) & "/" & path.Trim("/"c)
    End Function

    Friend Shared Function Request(ByVal url As String, ByVal method As String) As FtpWebRequest
        Dim req As FtpWebRequest = CType(WebRequest.Create(url), FtpWebRequest)
        req.Method = method
        req.Credentials = Credential(url)
        req.UseBinary = True
        req.KeepAlive = False
        Return req
    End Function

    Private Shared Function Run(ByVal url As String, ByVal method As String, Optional ByVal renameTo As String = Nothing) As String
        Try
            Dim req As FtpWebRequest = Request(url, method)
            If renameTo IsNot Nothing Then req.RenameTo = renameTo
            Using res As WebResponse = req.GetResponse()
            End Using
            Return "Success"
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

    ''' <summary>The files of folder path under url ("Success?name*1?..."), or the error text.</summary>
    Public Function GetAllFile(ByVal url As String, ByVal path As String, ByVal type As RetrieveType, ByVal filter As SolrFilter) As String
        Return List(url, path, False)
    End Function

    ''' <summary>The files and folders of folder path under url ("Success?name*flag?..."), or the error text.</summary>
    Public Function GetAllItem(ByVal url As String, ByVal path As String, ByVal type As RetrieveType, ByVal filter As SolrFilter) As String
        Return List(url, path, True)
    End Function

    Private Function List(ByVal url As String, ByVal path As String, ByVal withFolders As Boolean) As String
        Try
            Dim result As New Text.StringBuilder("Success")
            Using res As WebResponse = Request(Combine(url, path) & "/", WebRequestMethods.Ftp.ListDirectoryDetails).GetResponse()
                Using reader As New IO.StreamReader(res.GetResponseStream())
                    Do While Not reader.EndOfStream
                        Dim line As String = reader.ReadLine()
                        If line.Trim = "" Then Continue Do
                        ' Unix listing: "drwxr-xr-x 1 owner group size month day time name".
                        Dim parts() As String = line.Split(New Char() {" "c}, 9, StringSplitOptions.RemoveEmptyEntries)
                        Dim name As String = parts(parts.Length - 1)
                        Dim isFolder As Boolean = line.StartsWith("d")
                        If name = "." OrElse name = ".." Then Continue Do
                        If isFolder AndAlso Not withFolders Then Continue Do
                        result.Append("?").Append(name).Append("*").Append(If(isFolder, "0", "1"))
                    Loop
                End Using
            End Using
            Return result.ToString
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

    ''' <summary>Deletes the file path under url.</summary>
    Public Function Delete(ByVal url As String, ByVal path As String) As String
        Return Run(Combine(url, path), WebRequestMethods.Ftp.DeleteFile)
    End Function

    ''' <summary>Renames the file or folder oldName under url to newName (both relative to url).</summary>
    Public Function Rename(ByVal url As String, ByVal oldName As String, ByVal newName As String) As String
        Return Run(Combine(url, oldName), WebRequestMethods.Ftp.Rename, newName)
    End Function

    ''' <summary>
    ''' Keeps a copy of review file rvfid, its lib_crlreviewfile row and its lib_crlreviewfilerec
    ''' records, as reviewfile/rvf&lt;rvfid&gt;.xml under url before the review file is deleted.
    ''' </summary>
    Public Function BackupReviewFile(ByVal url As String, ByVal rvfid As String) As String
        Dim db As New DbExecute
        Dim ds As New DataSet("ReviewFile")
        Dim head As DataTable = db.GetRows("select * from lib_crlreviewfile where rvfid=:rvfid", New SQLParam(":rvfid", rvfid))
        Dim recs As DataTable = If(head Is Nothing, Nothing, db.GetRows("select * from lib_crlreviewfilerec where rvfid=:rvfid", New SQLParam(":rvfid", rvfid)))
        If recs Is Nothing Then Return If(db.GetError <> "", db.GetError, "No review file " & rvfid)
        head.TableName = "lib_crlreviewfile"
        recs.TableName = "lib_crlreviewfilerec"
        ds.Tables.Add(head.Copy)
        ds.Tables.Add(recs.Copy)
        Dim tmp As String = IO.Path.GetTempFileName()
        Try
            ds.WriteXml(tmp, XmlWriteMode.WriteSchema)
            Return FileUploader.Upload(tmp, url, "reviewfile", "rvf" & rvfid & ".xml")
        Catch ex As Exception
            Return ex.Message
        Finally
            IO.File.Delete(tmp)
        End Try
    End Function
End Class
