' Keeps a Z39.50 server in step with bibliographic records held in Oracle. getRecord reads a
' record's leader and fields through DbExecute and builds one ISO 2709 MARC string in the shared
' marc field. removeZ39 and insertZ39 send that string to the server as a recordDelete or
' recordInsert update, each followed by a commit. updateZ39 calls removeZ39 first, so insertZ39
' finds marc already built and reuses it. Failures are written to the Z39 log and reported as
' False.
Imports Zoom.Net
Imports System.Text

Namespace IndexZ39
Public Class IndexZ39

    Dim log As New mylog(mylog.logType.IndexZ39)
    Dim marc As String = ""
    ''' <summary>
    ''' These settings are read when the object is created. zPort must be numeric because CInt
    ''' converts it at every send.
    ''' </summary>
    Dim zServer As String = Parameters.getParam("Z3950Server")
    Dim zDatabase As String = Parameters.getParam("Z3950DB")
    Dim zPort As String = Parameters.getParam("Z3950Port")
    Dim zUser As String = Parameters.getParam("Z3950User")
    Dim zPass As String = Parameters.getParam("Z3950Pwd")

    ''' <summary>
    ''' The record is built only when marc is empty, so right after removeZ39 no second query runs.
    ''' An empty marc after getRecord means a database error was logged there.
    ''' </summary>
    Public Function insertZ39(bibid As String) As Boolean
        If marc = "" Then
            getRecord(bibid)
        End If
        If marc = "" Then
            log.Log(String.Format("insertZ39({0}) - {1}", bibid, "No data."))
            Return False
        End If
        Try
            ' A non-numeric zPort makes CInt throw here, and the Catch logs it like any server
            ' error.
            Dim pack As IPackage = IPackageFactory.Create(zServer, CInt(zPort))
            ' authentication
            pack.Username = zUser
            pack.Password = zPass
            pack.Software = "NORVILOR AutoLib 3.0"
            pack.Syntax = RecordSyntax.USMARC
            pack.Connect()
            pack.SetOption("action", "recordInsert")
            pack.SetOption("record", marc)
            pack.SetOption("syntax", "marc")
            pack.SetOption("databaseName", zDatabase)
            ' The bibid is the key the server stores the record under, and removeZ39 sends the
            ' same key.
            pack.SetOption("recordIdOpaque", bibid)
            pack.Send("update")
            pack.Send("commit")
            pack.Dispose()
        Catch ex As Exception
            log.Log(String.Format("insertZ39({0}) - {1}", bibid, ex.Message))
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' The old copy is removed first. The server refuses to remove a record it does not hold, as
    ''' with a record indexed for the first time, so the insert alone decides the result. A record
    ''' deleted (del_bib) or merged away (bibstatusid 0) is only removed, as IndexApp and IndexSolr
    ''' leave it out.
    ''' </summary>
    Public Function updateZ39(bibid As String) As Boolean
        removeZ39(bibid)
        Dim db As New DbExecute
        ' Only a successful query can return "0", so this path returns True. A failed query
        ' returns "", which falls through to the insert.
        If db.GetResult("select count(*) from lib_bibinfo where bibid=:bibid and nvl(bibstatusid, 1)<>0", New SQLParam(":bibid", bibid)) = "0" Then Return db.GetError = ""
        If Not insertZ39(bibid) Then Return False
        Return True
    End Function

    ''' <summary>
    ''' Always rebuilds marc from the database before sending it as a delete, replacing any record
    ''' an earlier call left in marc.
    ''' </summary>
    Public Function removeZ39(bibid As String) As Boolean
        getRecord(bibid)
        If marc = "" Then
            log.Log(String.Format("removeZ39({0}) - {1}", bibid, "No data."))
            Return False
        End If
        Try
            Dim pack As IPackage = IPackageFactory.Create(zServer, CInt(zPort))
            pack.Username = zUser
            pack.Password = zPass
            pack.Software = "NORVILOR AutoLib 3.0"
            pack.Syntax = RecordSyntax.USMARC
            pack.Connect()
            pack.SetOption("action", "recordDelete")
            pack.SetOption("record", marc)
            pack.SetOption("syntax", "marc")
            pack.SetOption("databaseName", zDatabase)
            pack.SetOption("recordIdOpaque", bibid)
            pack.Send("update")
            pack.Send("commit")
            pack.Dispose()
        Catch ex As Exception
            log.Log(String.Format("removeZ39({0}) - {1}", bibid, ex.Message))
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Leaves marc empty when either query fails. Otherwise it builds a record from a 24-character
    ''' leader, a directory with one 12-character entry per field ended by FT, the field data with
    ''' each field ended by FT, and RT at the end.
    ''' </summary>
    Private Sub getRecord(bibid As String)
        marc = ""
        Dim leader As String = ""
        Dim sql As String = ""
        Dim db As New DbExecute
        sql = "select leader from lib_bibleader where bibid=:bibid "
        leader = db.GetResult(sql, New SQLParam(":bibid", bibid))
        ' No leader: a failed query, or a record deleted (del_bib) before its index update, whose
        ' delete package names it (recordIdOpaque) with a bare leader.
        If leader = "" Then
            Dim e As String = db.GetError
            If e <> "" Then
                log.Log(String.Format("getRecord({0}) - {1}", bibid, e))
                Exit Sub
            End If
            ' This default leader is used when none is stored. Its length and base-address
            ' positions are overwritten below.
            leader = "00000nam a2200000 a 4500"
        End If
        sql = "select tagid, indicator1, indicator2, subfield from lib_bibdirdf "
        sql &= "where bibid=:bibid order by tagid, linenumber "
        Dim dt As DataTable = db.GetRows(sql, New SQLParam(":bibid", bibid))
        If dt Is Nothing Then
            Dim e As String = db.GetError
            If e <> "" Then
                log.Log(String.Format("getRecord({0}) - {1}", bibid, e))
                Exit Sub
            End If
        End If
        Const FT As Integer = 30 ' end field
        Dim sb As New StringBuilder 'create directory
        Dim sbb As New StringBuilder '----> Subfields
        Dim sbu As New StringBuilder '----> Subfields UTF8
        Dim start_data, len_data As Integer
        start_data = 0
        len_data = 0
        For Each row As DataRow In dt.Rows
            ' Rows without a three-character tag, or with empty subfield text, are skipped and get
            ' no directory entry.
            If row("tagid").ToString.Trim.Length <> 3 Then Continue For
            If row("subfield").ToString.Trim.Length = 0 Then Continue For
            Dim data As String
            ' The comparison is on strings: tags 001 to 009 are control fields written without
            ' indicators, and from 010 upward the two indicators come before the subfield text.
            If row("tagid").ToString > "009" Then
                data = row("indicator1").ToString & row("indicator2").ToString & row("subfield").ToString
            Else
                data = row("subfield").ToString
            End If
            Dim s() As Byte = Encoding.UTF8.GetBytes(data)
            ' sbb receives the field's UTF-8 bytes decoded as code page 874 text, while the
            ' directory lengths are counted in UTF-8 bytes over sbu.
            Dim dd As String = Encoding.GetEncoding(874).GetString(s)
            ' write UTF8 subfields
            sbb.Append(dd)
            sbb.Append(Chr(FT)) 'append field terminator
            ' write thai subfields
            sbu.Append(data)
            sbu.Append(Chr(FT)) 'append field terminator
            ' write directory
            len_data = Encoding.UTF8.GetBytes(sbu.ToString).Length
            sb.Append(row("tagid").ToString & Format(len_data - start_data, "0000") & Format(start_data, "00000"))
            start_data = len_data
        Next
        sb.Append(Chr(FT))
        ' The base address is the leader plus the directory and its terminator. For the two fields
        ' above it is 24 + 25 = 49.
        Dim len_base As Integer = 24 + sb.Length
        ' The record length adds the data bytes and RT, here 49 + 8 + 1 = 58. The next line writes
        ' the record length into leader positions 0-4 and the base address into 12-16, keeping
        ' 5-11 and 17 onward. A stored leader shorter than 17 characters makes Substring throw.
        Dim len_rec As Integer = len_base + len_data + 1
        'reset leader
        leader = Format(len_rec, "00000") & leader.Substring(5, 7) & Format(len_base, "00000") & leader.Substring(17)
        Dim sbm As New StringBuilder 'MARC
        sbm.Append(leader)
        sbm.Append(sb.ToString)
        sbm.Append(sbb.ToString)
        sbm.Append(Chr(Constants.RT))
        marc = sbm.ToString
    End Sub

    ''' <summary>
    ''' RT closes the record getRecord builds; FT has the value of getRecord's own FT.
    ''' </summary>
    Private Class Constants
        Public Const RT As Integer = 29
        Public Const FT As Integer = 30
        Public Const US As Integer = 31
        Public Const BLANK As Integer = 32
        Public Const MARCXML_NS_URI As String = "http://www.loc.gov/MARC21/slim"
    End Class
End Class
End Namespace
