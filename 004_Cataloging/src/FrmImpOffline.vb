' Lists MARC records saved as offline files, and either hands one record back to the caller or
' imports the ticked ones into the catalogue. Each file is expected to hold the title on its first
' line and the MARC record on its second. For each ticked row, importRecord converts the record,
' runs the duplicate check, links or creates authority records, and saves the record inside one
' Oracle transaction. The outcome of each row is written into its result cell. A green result
' marks the row as done, and later imports skip it.
Imports System.IO
Imports System.Text.RegularExpressions
Imports OracleClient = Oracle.ManagedDataAccess.Client

''' <summary>
''' The viewOnly flag chosen in the constructor splits the form into two modes: a picker that
''' returns one record through getMarc, and an importer driven from the toolbar.
''' </summary>
Public NotInheritable Class FrmImpOffline
    Inherits BelsaVik._inheritForm
    Const formID As Integer = 46
    ''' <summary>
    ''' Holds the MARC line of the row the user picked; it stays empty until an edit click or a
    ''' double-click sets it.
    ''' </summary>
    Private _marc As String = ""

    ''' <summary>
    ''' In view-only mode the toolbar and tick column are hidden, so no import can start and only
    ''' picking is possible; otherwise the edit column is hidden, which also disables double-click
    ''' picking.
    ''' </summary>
    Sub New(viewOnly As Boolean)
        InitializeComponent()
        ColChk.HeaderCell = New BelsaVik.DatagridViewCheckBoxHeader
        ' The check-box header cell is installed before this branch, so it exists even when the
        ' column is hidden.
        If viewOnly Then
            ToolStrip1.Visible = False
            ColChk.Visible = False
        Else
            ColEdit.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Reloads the grid from disk, showing a wait cursor while the folder is read.
    ''' </summary>
    Public Overrides Sub Refresh()
        Cursor = Cursors.WaitCursor
        loadOfflineFile()
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Read by the caller after the dialog closes with OK; it returns an empty string if no row was
    ''' picked.
    ''' </summary>
    Public ReadOnly Property getMarc As String
        Get
            Return _marc
        End Get
    End Property

    ''' <summary>
    ''' Rebuilds the grid from every *.mrc file in the Offline folder under the application
    ''' directory, one row per file. Files renamed to .old or .del no longer match the pattern, so
    ''' they drop out on the next load.
    ''' </summary>
    Private Sub loadOfflineFile()
        Dim linenumber As Integer = 0
        Dim MATTITLE As String = ""
        Dim MARC21 As String = ""
        Dim fs As FileStream
        Dim sr As StreamReader

        dgvOffline.Rows.Clear()
        ' A missing folder is not an error; the grid stays empty and the total reads 0.
        If Directory.Exists(My.Application.Info.DirectoryPath & "/Cataloging/Offline") Then
            For Each filepath As System.IO.FileInfo In New System.IO.DirectoryInfo(My.Application.Info.DirectoryPath & "/Cataloging/Offline").GetFiles("*.mrc")
                linenumber = 0
                MATTITLE = ""
                MARC21 = ""

                ' The file is opened read-only with shared reading, so other readers are not
                ' blocked.
                fs = New FileStream(filepath.FullName, System.IO.FileMode.Open, System.IO.FileAccess.Read, FileShare.Read)
                sr = New System.IO.StreamReader(fs, System.Text.Encoding.UTF8)
                While sr.Peek >= 0
                    Select Case linenumber
                        Case 0 : MATTITLE = sr.ReadLine
                        Case 1 : MARC21 = sr.ReadLine
                        Case Else : sr.ReadLine()
                    End Select
                    linenumber += 1
                End While
                sr.Close()
                fs.Close()
                ' The row keeps the full file path in ColFile; import, delete and rename all find
                ' the file through that cell.
                Dim rowIndex As Integer = dgvOffline.Rows.Add(1)
                With dgvOffline.Rows(rowIndex)
                    .Cells(ColTitle.Name).Value = MATTITLE
                    .Cells(ColMarc.Name).Value = MARC21
                    ' The th-TH culture uses the Thai Buddhist calendar by default, so the year is
                    ' shown in that era, and "hh" is a 12-hour clock with no AM/PM mark.
                    .Cells(ColDate.Name).Value = filepath.CreationTime.ToString("dd MMM yyyy hh:mm:ss", System.Globalization.CultureInfo.CreateSpecificCulture("th-TH"))
                    .Cells(ColFile.Name).Value = filepath.FullName
                End With
            Next
        End If
        ' The total is taken after the rows are added, so it reflects this load only.
        tslTotal.Text = dgvOffline.Rows.Count.ToString("#,##0")
    End Sub

    ''' <summary>
    ''' Runs under the loading window and imports each given row in turn. Each row stops at the
    ''' first failing step, writes that step's message into its result cell in red, and moves on to
    ''' the next row. The material type comes from leader characters 7 and 8 as counted by Mid,
    ''' which start at 1. A row that is saved turns green, and its file is renamed so it is not
    ''' listed again.
    ''' </summary>
    Private Sub importRecord(sender As Object, e As BelsaVik.LoadingEventArgs)
        ' Loading.Show passes its argument through wrapped in a list of objects, so the rows are
        ' its first element.
        Dim rows As List(Of DataGridViewRow) = CType(CType(e.Arguments, List(Of Object))(0), List(Of DataGridViewRow))
        Dim result As String = ""

        With e.Window
            .ProgressStyle = ProgressBarStyle.Marquee
            .Message = "Imports 0/" & rows.Count.ToString("#,##0")
        End With

        Dim linenumber As Integer = 0
        Dim MARC21 As String = ""
        Dim fs As FileStream
        Dim sr As StreamReader

        ' Starts at -1 so the first message reads "0/N" before any row is done. With 3 rows the
        ' messages run 0/3, 1/3, 2/3, and the update after the loop shows 3/3.
        Dim rCount As Integer = -1
        For Each r In rows
            ' A cancel is honoured only between rows; a row that has started runs to the end.
            If e.Cancel Then Exit For
            rCount += 1
            e.Window.Message = "Imports " & rCount.ToString("#,##0") & "/" & rows.Count.ToString("#,##0")

            linenumber = 0
            MARC21 = ""

            ' The file is read again rather than taken from the ColMarc cell, so the import uses
            ' what is on disk now.
            fs = New FileStream(CStr(r.Cells(ColFile.Name).Value), System.IO.FileMode.Open, System.IO.FileAccess.Read, FileShare.Read)
            sr = New System.IO.StreamReader(fs, System.Text.Encoding.UTF8)
            While sr.Peek >= 0
                If linenumber = 1 Then
                    MARC21 = sr.ReadLine
                Else
                    sr.ReadLine()
                End If
                linenumber += 1
            End While
            sr.Close()
            fs.Close()

            ' An empty or all-blank MARC line is reported as a failure without touching the
            ' database.
            If MARC21.Trim() = "" Then
                r.Cells(ColResult.Name).Value = "ไม่พบข้อมูล"
                r.Cells(ColResult.Name).Style.ForeColor = Color.Red
                Continue For
            End If

            'แปลง MARC เป็น Dictionary
            Dim marcDict As Dictionary(Of String, List(Of String)) = MARCConverter.MARC2Dictionary(MARC21)

            'ประเภทเอกสาร
            Dim mattype As BelsaVik.MatType = GlobalFunction.getMatType(Mid(marcDict("leader")(0), 7, 1), Mid(marcDict("leader")(0), 8, 1))
            'แปลง Dictionary เป็น Class
            Dim mElement As bibElement = GlobalFunction.getElement(marcDict, result)
            ' getElement reports its problem through the ByRef result; a non-empty value means the
            ' record could not be turned into a bibElement.
            If result <> "" Then
                r.Cells(ColResult.Name).Value = result
                r.Cells(ColResult.Name).Style.ForeColor = Color.Red
                Continue For
            End If

            'ตรวจสอบระเบียนซ้ำ
            If checkBibRepeat(mElement, mattype, result) Then
                ' On a duplicate, checkBibRepeat returns the matching bibid in result, and it is
                ' placed into the message.
                r.Cells(ColResult.Name).Value = getMessage("ระเบียนซ้ำกับ ""{0}""", New Object() {result})
                r.Cells(ColResult.Name).Style.ForeColor = Color.Red
                Continue For
            ElseIf result <> "" Then
                r.Cells(ColResult.Name).Value = result
                r.Cells(ColResult.Name).Style.ForeColor = Color.Red
                Continue For
            End If

            ' Authority linking runs only after the duplicate check passes, so records that are
            ' rejected never create authority entries.
            Dim dMarcData As List(Of MarcData) = setAuthLink(marcDict, result)
            If result <> "" Then
                r.Cells(ColResult.Name).Value = result
                r.Cells(ColResult.Name).Style.ForeColor = Color.Red
                Continue For
            End If

            ' saveMarc commits or rolls back on its own; the row turns green only after a commit.
            If saveMarc(mElement, dMarcData, mattype, result) Then
                r.Cells(ColResult.Name).Value = "นำเข้าเรียบร้อย"
                r.Cells(ColResult.Name).Style.ForeColor = Color.Green

                Dim fname As String = CStr(r.Cells(ColFile.Name).Value)
                Dim renameFile As String = Path.GetFileNameWithoutExtension(fname) & ".old"
                ' RenameFile takes a bare new name, so the .old file stays in the same folder and
                ' no longer matches *.mrc.
                My.Computer.FileSystem.RenameFile(fname, renameFile)

            Else
                r.Cells(ColResult.Name).Value = result
                r.Cells(ColResult.Name).Style.ForeColor = Color.Red
            End If
        Next

        ' Brings the final message to N/N after the last row.
        rCount += 1
        e.Window.Message = "Imports " & rCount.ToString("#,##0") & "/" & rows.Count.ToString("#,##0")
    End Sub

    ''' <summary>
    ''' Returns True, with the matching bibid in errors, at the first existing record that shares an
    ''' identifier or a title combination. Queries run in a fixed order: ISBN (tag 020), then ISSN
    ''' (tag 022), then title, author, edition and publisher. When it returns False, errors is left
    ''' empty.
    ''' </summary>
    Private Function checkBibRepeat(ByVal mElement As bibElement, ByVal mattype As BelsaVik.MatType, ByRef errors As String) As Boolean
        errors = ""
        Dim strSQL As String = ""
        Dim db As New BelsaVik.Database.DbExecute
        Dim result As String
        Dim params As BelsaVik.Database.SQLParam()

        'ตรวจสอบ ISBN
        If Not (mElement.Isbn Is Nothing) Then
            ' For every type except serials, an identifier match counts only if the publisher also
            ' matches. The publication column holds values wrapped as "{x}{y}" (see saveMarc), so
            ' "%{x}%" matches a whole entry "x" at its start.
            If mElement.Isbn.Count > 0 Then
                For Each a In mElement.Isbn
                    If Not (mattype = BelsaVik.MatType.Serial) AndAlso Not (mElement.Publication Is Nothing) AndAlso mElement.Publication.Count > 0 Then
                        For Each c In mElement.Publication
                            strSQL = "select a.bibid from lib_bibisbn a, lib_bibelement b "
                            strSQL &= "where a.bibid=b.bibid and a.tagid=:TagID and a.normalisbnissn=:NormalISN and b.publication like :Publication "
                            params = New BelsaVik.Database.SQLParam() {
                                New BelsaVik.Database.SQLParam(":TagID", "020", OracleClient.OracleDbType.Varchar2, 100),
                                New BelsaVik.Database.SQLParam(":NormalISN", a, OracleClient.OracleDbType.Varchar2, 100),
                                New BelsaVik.Database.SQLParam(":Publication", "%{" & c & "}%", OracleClient.OracleDbType.Varchar2, 100)
                            }
                            ' Any non-empty result counts as a duplicate, and the first bibid
                            ' found is returned.
                            result = db.GetResult(strSQL, params)
                            If result <> "" Then
                                errors = result
                                Return True
                            End If
                        Next
                    Else
                        ' Serials, and records with no publication, are matched on the normalised
                        ' identifier alone.
                        strSQL = "select a.bibid from lib_bibisbn a where a.tagid=:TagID and a.normalisbnissn=:NormalISN "
                        params = New BelsaVik.Database.SQLParam() {
                            New BelsaVik.Database.SQLParam(":TagID", "020", OracleClient.OracleDbType.Varchar2, 100),
                            New BelsaVik.Database.SQLParam(":NormalISN", a, OracleClient.OracleDbType.Varchar2, 100)
                        }
                        result = db.GetResult(strSQL, params)
                        If result <> "" Then
                            errors = result
                            Return True
                        End If
                    End If
                Next
            End If
        End If

        'ตรวจสอบ ISSN
        If Not (mElement.Issn Is Nothing) Then
            ' The same two ISSN branches as for ISBN, querying the same table with tag 022.
            If mElement.Issn.Count > 0 Then
                For Each a In mElement.Issn
                    If Not (mattype = BelsaVik.MatType.Serial) AndAlso Not (mElement.Publication Is Nothing) AndAlso mElement.Publication.Count > 0 Then
                        For Each c In mElement.Publication
                            strSQL = "select a.bibid from lib_bibisbn a, lib_bibelement b "
                            strSQL &= "where a.bibid=b.bibid and a.tagid=:TagID and a.normalisbnissn=:NormalISN and b.publication like :Publication "
                            params = New BelsaVik.Database.SQLParam() {
                                New BelsaVik.Database.SQLParam(":TagID", "022", OracleClient.OracleDbType.Varchar2, 100),
                                New BelsaVik.Database.SQLParam(":NormalISN", a, OracleClient.OracleDbType.Varchar2, 100),
                                New BelsaVik.Database.SQLParam(":Publication", "%{" & c & "}%", OracleClient.OracleDbType.Varchar2, 100)
                            }
                            result = db.GetResult(strSQL, params)
                            If result <> "" Then
                                errors = result
                                Return True
                            End If
                        Next
                    Else
                        strSQL = "select a.bibid from lib_bibisbn a where a.tagid=:TagID and a.normalisbnissn=:NormalISN "
                        params = New BelsaVik.Database.SQLParam() {
                            New BelsaVik.Database.SQLParam(":TagID", "022", OracleClient.OracleDbType.Varchar2, 100),
                            New BelsaVik.Database.SQLParam(":NormalISN", a, OracleClient.OracleDbType.Varchar2, 100)
                        }
                        result = db.GetResult(strSQL, params)
                        If result <> "" Then
                            errors = result
                            Return True
                        End If
                    End If
                Next
            End If
        End If

        'ตรวจสอบชื่อเรื่อง ผู้แต่ง สำนักพิมพ์
        Dim pulishers As New List(Of String) From {""}
        ' Each list starts as a single empty string, so the loops below still run once when a
        ' record has no edition or publisher; that run uses no filter for the missing part.
        If Not (mattype = BelsaVik.MatType.Serial) AndAlso Not (mElement.Publication Is Nothing) Then
            If mElement.Publication.Count > 0 Then pulishers = mElement.Publication
        End If

        ' Example: one edition and two publishers give two queries, each with the title, the
        ' edition and one publisher.
        Dim edition As New List(Of String) From {""}
        If Not (mElement.Edition Is Nothing) Then
            If mElement.Edition.Count > 0 Then edition = mElement.Edition
        End If

        For Each e In edition
            For Each p In pulishers
                Dim params2 As New List(Of BelsaVik.Database.SQLParam)
                strSQL = "select bibid from lib_bibelement where title=:Title "
                params2.Add(New BelsaVik.Database.SQLParam(":Title", mElement.Title, OracleClient.OracleDbType.Varchar2, 100))
                ' Author is filtered only when the record has one, so a record without an author
                ' matches any author with the same title.
                If mElement.Author <> "" Then
                    strSQL &= "and author=:Author "
                    params2.Add(New BelsaVik.Database.SQLParam(":Author", mElement.Author, OracleClient.OracleDbType.Varchar2, 100))
                End If
                If e <> "" Then
                    strSQL &= "and edition like :Edition "
                    params2.Add(New BelsaVik.Database.SQLParam(":Edition", "%{" & e & "}%", OracleClient.OracleDbType.Varchar2, 100))
                End If
                If p <> "" Then
                    strSQL &= "and publication like :Publication "
                    params2.Add(New BelsaVik.Database.SQLParam(":Publication", "%{" & p & "}%", OracleClient.OracleDbType.Varchar2, 100))
                End If

                ' This runs on a fresh statement built for each pair, so a filter from one pair
                ' never carries into the next.
                Dim result3 As String = db.GetResult(strSQL, params2.ToArray)
                If result3 <> "" Then
                    errors = result3
                    Return True
                End If
            Next
        Next

        ' No identifier or title combination matched an existing record.
        Return False
    End Function

    ''' <summary>
    ''' Turns the MARC dictionary into ordered field rows and gives each field that has an authority
    ''' link an AuthID. When an authority with the same heading exists, the field is matched to it;
    ''' otherwise a new authority is created. On success errors is left empty; the returned list
    ''' feeds saveMarc.
    ''' </summary>
    Private Function setAuthLink(ByVal marcDict As Dictionary(Of String, List(Of String)), ByRef errors As String) As List(Of MarcData)
        errors = ""
        Dim db As New BelsaVik.Database.DbExecute
        Dim strSQL As String = ""
        Dim tagAuth As String = ""

        Dim dMarcData As List(Of MarcData) = dictionary2Class(marcDict)
        ' The map is keyed by bibliographic tag, and each value joins the authority type with the
        ' authority tag.
        Dim mAuthLinkTag As Hashtable = getAuthTag()
        Dim autcls As New FcGenerateAuthRec

        For Each d As MarcData In dMarcData
            If mAuthLinkTag.ContainsKey(d.TagID) Then
                ' Example: type "1" with authority tag "100" gives "1100"; Mid then takes "1" as
                ' the type and "100" as the tag, so only the first character is read as the type.
                tagAuth = mAuthLinkTag(d.TagID).ToString
                strSQL = "select AUTHID, AUTHVIEWCATALOG from LIB_AUTHMAIN "
                ' The comparison ignores case and spaces on both sides, so "Smith, John" and
                ' "smith,john" are the same heading.
                strSQL &= "where TYPEID = :TypeID and lower(replace(AUTHVIEWCATALOG,' ','')) = :AuthView "
                strSQL &= "order by AUTHID ASC"

                ' The subfield delimiter 0x1F is swapped for the configured display code so the
                ' heading can be compared with the stored display form.
                Dim params() As BelsaVik.Database.SQLParam = New BelsaVik.Database.SQLParam() {
                    New BelsaVik.Database.SQLParam(":TypeID", Mid(tagAuth, 1, 1), OracleClient.OracleDbType.Varchar2, 100),
                    New BelsaVik.Database.SQLParam(":AuthView", d.Subfield.Replace(Chr(&H1F), BelsaVik.Library.LibConfig.SubfieldCode).ToLower().Replace(" ", ""), OracleClient.OracleDbType.Varchar2, 100)
                }
                Dim dt As DataTable = db.GetRows(strSQL, params)
                If Not (dt Is Nothing) AndAlso (dt.Rows.Count > 0) Then
                    ' With several matches the lowest AUTHID wins, because of the ORDER BY. The
                    ' field takes the stored authority heading, converted back to MARC form, so
                    ' the saved field matches the authority exactly.
                    d.Subfield = GlobalFunction.Disp2Marc(dt.Rows(0)("AUTHVIEWCATALOG").ToString)
                    d.AuthID = dt.Rows(0)("AUTHID").ToString
                Else
                    ' No match, so a new authority is generated from this field's tag, indicators
                    ' and display-form subfield, and the returned id is linked.
                    Dim AUTHID As String = autcls.Generate_Authority(Mid(tagAuth, 1, 1), Mid(tagAuth, 2), d.Ind1, d.Ind2, d.Subfield.Replace(Chr(&H1F), BelsaVik.Library.LibConfig.SubfieldCode), "0", "", "", True, d.TagID)
                    d.AuthID = AUTHID
                End If
            End If
        Next
        Return dMarcData
    End Function

    ''' <summary>
    ''' Flattens the dictionary into one MarcData per field value. Line numbers run in sequence
    ''' across all fields, and saveMarc later uses them to keep this order.
    ''' </summary>
    Private Function dictionary2Class(marcDict As Dictionary(Of String, List(Of String))) As List(Of MarcData)
        Dim dMarc As List(Of MarcData) = New List(Of MarcData)
        Dim linenumber As Integer = -1

        ' Sorting "leader" as "000" places it before every numeric tag; the other tags sort as
        ' strings, so "008" comes before "010".
        For Each t In (From m In marcDict Order By If(m.Key = "leader", "000", m.Key))
            For Each v In t.Value
                linenumber += 1
                If t.Key = "leader" Then
                    dMarc.Add(New MarcData With {.TagID = "LDR", .Ind1 = "", .Ind2 = "", .Subfield = v, .Line = linenumber})
                ElseIf t.Key <= "009" Then
                    dMarc.Add(New MarcData With {.TagID = t.Key, .Ind1 = "", .Ind2 = "", .Subfield = v, .Line = linenumber})
                Else
                    ' For data fields the first two characters are the indicators. Example: "10"
                    ' followed by 0x1F and "aTitle" gives Ind1 "1", Ind2 "0", and the data
                    ' starting at the delimiter.
                    dMarc.Add(New MarcData With {.TagID = t.Key, .Ind1 = Mid(v, 1, 1), .Ind2 = Mid(v, 2, 1), .Subfield = Mid(v, 3), .Line = linenumber})
                End If
            Next
        Next
        Return dMarc
    End Function

    ''' <summary>
    ''' Builds the map from bibliographic tag to authority type plus authority tag that setAuthLink
    ''' relies on.
    ''' </summary>
    Private Function getAuthTag() As Hashtable
        Dim strSQL As String = ""
        Dim _ret As New Hashtable
        Dim db As New BelsaVik.Database.DbExecute

        ' Joins each link type to the bibliographic tags it covers; LINKTAG is the key of the map.
        strSQL = "select a.TAGID as AUTHTAG, b.BIBTAG as LINKTAG, a.TYPEID"
        strSQL &= " from LIB_AUTHLINKTYPE a, LIB_AUTHLINKTYPEBIB b"
        strSQL &= " where a.LNKTYPEID = b.LNKTYPEID"
        strSQL &= " order by b.BIBTAG"

        Dim dt As DataTable = db.GetRows(strSQL)
        ' On a query error a warning with the form's error code is shown and an empty map is
        ' returned, so no field gets linked.
        If dt Is Nothing Then
            Dim errors As String = db.GetError
            If errors <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "02", formID, 5, "1") & vbCrLf & errors, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return _ret
            End If
        End If

        For Each r As DataRow In dt.Rows
            ' Hashtable.Add throws on a repeated key, so each BIBTAG must appear only once in the
            ' joined rows.
            _ret.Add(r("LINKTAG").ToString, r("TYPEID").ToString & r("AUTHTAG").ToString)
        Next
        Return _ret
    End Function

    ''' <summary>
    ''' Writes one record inside a single transaction: a new bibid, the leader, every field, and the
    ''' search tables (unless the index service is on). It then commits, and after the commit writes
    ''' history and updates the index. Any exception rolls everything back and returns False with
    ''' the message in errors.
    ''' </summary>
    Private Function saveMarc(ByVal mElement As bibElement, ByVal marcData As List(Of MarcData), ByVal mtype As BelsaVik.MatType, ByRef errors As String) As Boolean
        ' When ServiceIndexApp is on, the ISBN, title and element tables are not filled here, and
        ' bibinfo gets only the id and status.
        Dim OnSolr As Boolean = BelsaVik.Parameters.getParamBool("ServiceIndexApp")
        Dim ApiSolr As Boolean = BelsaVik.Parameters.getParamBool("ServiceIndexSolr")
        Dim UrlApi As String = BelsaVik.Parameters.getParam("ServiceIndexAppUrl")
        Dim UrlSolr As String = BelsaVik.Parameters.getParam("ServiceIndexSolrUrl")
        errors = ""

        Dim db As New BelsaVik.Database.DbExecute
        ' Matches punctuation, symbols and whitespace; it strips an ISBN down to its characters
        ' before the 13-digit conversion.
        Dim pattern As String = "[\p{P}\p{S}\s]"
        Dim bibid As String = ""
        ' The timestamp for field 005 comes from the server clock, not the client.
        Dim accessDate As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMddhh24miss.ff1", False)
        ' A six-character date that replaces the start of field 008.
        Dim updatedate As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyMMdd", False)

        Dim cn As New Oracle.ManagedDataAccess.Client.OracleConnection
        If db.OpenConn(cn) Then
            Dim strSQL As String = ""
            Dim cmd As OracleClient.OracleCommand = cn.CreateCommand
            Dim dr As OracleClient.OracleDataReader
            ' The command is bound to this transaction; without that, the inserts would not be
            ' part of the commit or rollback.
            Dim tran As OracleClient.OracleTransaction = cn.BeginTransaction
            cmd.Transaction = tran
            Try
                ' nvl gives "b00000000" on an empty table, so the first record becomes b00000001.
                strSQL = "select nvl(max(bibid), 'b00000000') as bibid from lib_bibleader"
                cmd.CommandText = strSQL
                dr = cmd.ExecuteReader
                dr.Read()
                ' Example: a highest id of "b00000041" gives 41 + 1, formatted as "b00000042".
                bibid = "b" & Format(CInt(dr("bibid").ToString.Replace("b", "")) + 1, "00000000")
                dr.Close()

                strSQL = "insert into lib_bibleader(bibid, leader) values(:BibID, :Leader)"
                cmd.CommandText = strSQL
                cmd.Parameters.Clear()
                cmd.Parameters.Add(":BibID", bibid)
                ' The leader is stored on its own row. dictionary2Class always creates an LDR
                ' entry when the dictionary has a "leader" key, and importRecord has already read
                ' that key.
                cmd.Parameters.Add(":Leader", marcData.FirstOrDefault(Function(m) m.TagID = "LDR").Subfield)
                cmd.ExecuteNonQuery()

                Dim tagTitle As String = ""
                Dim tagAuth As String = ""
                Dim tagPublish As String = ""
                Dim tagYear As String = ""
                Dim tagEdition As String = ""

                ' Fields are written in their line order, and the line number is stored with each
                ' one.
                For Each r As MarcData In marcData.OrderBy(Function(m) m.Line)
                    If r.TagID = "LDR" Then Continue For
                    Select Case r.TagID
                        ' The local tag carries the new bibid: whole for a control field, or as
                        ' subfield a for a data field.
                        Case BelsaVik.Library.LibConfig.LocalTagID : r.Subfield = If(BelsaVik.Library.LibConfig.LocalTagID <= "009", bibid, Chr(&H1F) & "a" & bibid)
                        Case "003" : r.Subfield = BelsaVik.Library.LibConfig.OrgCode
                        Case "005" : r.Subfield = accessDate
                        ' Mid from 7 keeps 008 from its seventh character on, so only the first
                        ' six characters are replaced by the date.
                        Case "008" : r.Subfield = updatedate & Mid(r.Subfield, 7)
                    End Select
                    ' Each field gets the 0x1E field terminator before it is stored, and the
                    ' regexes below stop at it.
                    r.Subfield &= Chr(&H1E)

                    strSQL = "insert into lib_bibdirdf(bibid, linenumber, tagid, indicator1, indicator2, subfield, authlink) "
                    strSQL &= "values(:BibID, :LineNum, :TagID, :Ind1, :Ind2, :DATA, :AuthID)"
                    cmd.CommandText = strSQL
                    cmd.Parameters.Clear()
                    cmd.Parameters.Add(":BibID", bibid)
                    cmd.Parameters.Add(":LineNum", r.Line)
                    cmd.Parameters.Add(":TagID", r.TagID)
                    cmd.Parameters.Add(":Ind1", r.Ind1)
                    cmd.Parameters.Add(":Ind2", r.Ind2)
                    ' The data is bound as a CLOB, so long fields are not cut to a VARCHAR2
                    ' length.
                    cmd.Parameters.Add(":DATA", OracleClient.OracleDbType.Clob, r.Subfield, ParameterDirection.Input)
                    cmd.Parameters.Add(":AuthID", r.AuthID)
                    cmd.ExecuteNonQuery()
                    If Not OnSolr Then
                        Select Case r.TagID
                            Case "020", "022" 'ISBN, ISSN
                                ' Takes subfield a up to the next control character, which is
                                ' either the next 0x1F delimiter or the terminator; Substring(2)
                                ' then drops the delimiter and the code letter.
                                Dim strData As String = Regex.Match(r.Subfield, "\x1F[a][^\p{C}]+").ToString
                                If strData <> "" Then
                                    strData = strData.Substring(2)
                                    Dim norData As String = LibAnalyzer.isbn.formatISBN(strData)
                                    If r.TagID = "020" Then
                                        ' ISBNs are lowercased, stripped with the pattern and
                                        ' converted to 13 digits; ISSNs keep the formatISBN form.
                                        ' checkBibRepeat compares against this normalised column.
                                        Dim tmp As String = Regex.Replace(norData.ToLower, pattern, "")
                                        norData = LibAnalyzer.isbn.convert10to13(tmp).Trim
                                    End If

                                    strSQL = "insert into lib_bibisbn(bibid, tagid, isbnissn, normalisbnissn) "
                                    strSQL &= "values(:BibID, :TagID, :ISN, :Normal)"
                                    cmd.CommandText = strSQL
                                    cmd.Parameters.Clear()
                                    cmd.Parameters.Add(":BibID", bibid)
                                    cmd.Parameters.Add(":TagID", r.TagID)
                                    cmd.Parameters.Add(":ISN", strData)
                                    cmd.Parameters.Add(":Normal", norData)
                                    cmd.ExecuteNonQuery()
                                End If
                            Case "245" 'Title
                                ' Each delimiter and its code letter become a space, and runs of
                                ' whitespace are collapsed, giving a plain title.
                                tagTitle = Regex.Replace(Regex.Replace(r.Subfield, "\x1F.", " "), "\s{2,}", " ").Trim
                            Case "100", "110", "111", "130" 'Author
                                ' If a record has several of these tags, the one that comes last
                                ' overwrites the earlier ones.
                                tagAuth = Regex.Match(r.Subfield, "\x1F[a][^\p{C}]+").ToString
                                If tagAuth.Length > 0 Then tagAuth = tagAuth.Substring(2).Trim("."c).Trim
                            Case "250" 'Edition
                                tagEdition = Regex.Match(r.Subfield, "\x1F[a][^\p{C}]+").ToString
                                If tagEdition.Length > 0 Then tagEdition = tagEdition.Substring(2).Trim("."c).Trim
                            Case "260" 'Publication
                                tagPublish = Regex.Match(r.Subfield, "\x1F[a][^\p{C}]+").ToString
                                If tagPublish.Length > 0 Then tagPublish = tagPublish.Substring(2).Trim("."c).Trim
                                ' The year comes from subfield c of 260, trimmed of dots like the
                                ' others.
                                tagYear = Regex.Match(r.Subfield, "\x1F[c][^\p{C}]+").ToString
                                If tagYear.Length > 0 Then tagYear = tagYear.Substring(2).Trim("."c).Trim
                        End Select
                    End If
                Next
                If Not OnSolr Then
                    'เนื้อหาบรรณานุกรม
                    strSQL = "insert into lib_bibinfo(bibid, title, author, publisher, pubbeyear, mattypeid, bibstatusid, edition) "
                    ' The title, author and publisher here come from the MARC fields above, while
                    ' lib_bibelement below takes them from mElement.
                    strSQL &= "values(:BibID, :Title, :Author, :Publisher, :PubYear, :Mattype, :Status, :Edition)"
                    cmd.CommandText = strSQL
                    cmd.Parameters.Clear()
                    cmd.Parameters.Add(":BibID", bibid)
                    cmd.Parameters.Add(":Title", tagTitle)
                    cmd.Parameters.Add(":Author", tagAuth)
                    cmd.Parameters.Add(":Publisher", tagPublish)
                    cmd.Parameters.Add(":PubYear", tagYear)
                    cmd.Parameters.Add(":Mattype", CInt(mtype).ToString)
                    cmd.Parameters.Add(":Status", "1")
                    cmd.Parameters.Add(":Edition", tagEdition)
                    cmd.ExecuteNonQuery()
                Else
                    'เนื้อหาบรรณานุกรม
                    strSQL = "insert into lib_bibinfo(bibid, bibstatusid) values(:BibID, :Status)"
                    ' With the index service on, the rest of the record data is not written to
                    ' this table.
                    cmd.CommandText = strSQL
                    cmd.Parameters.Clear()
                    cmd.Parameters.Add(":BibID", bibid)
                    cmd.Parameters.Add(":Status", "1")
                    cmd.ExecuteNonQuery()
                End If

                ' Editions and publications are stored as "{a}{b}"; checkBibRepeat's "%{x}%"
                ' patterns depend on this wrapping.
                If Not OnSolr Then
                    'ตารางข้อมูลบรรณานุกรม
                    strSQL = "insert into lib_bibelement(bibid, title, author, edition, publication) "
                    strSQL &= "select :BibID, :Title, :Author, :Edition, :Publication from dual "
                    cmd.CommandText = strSQL
                    cmd.Parameters.Clear()
                    cmd.Parameters.Add(":BibID", bibid)
                    cmd.Parameters.Add(":Title", mElement.Title.Trim)
                    cmd.Parameters.Add(":Author", mElement.Author.Trim)
                    If Not (mElement.Edition Is Nothing) AndAlso (mElement.Edition.Count > 0) Then
                        cmd.Parameters.Add(":Edition", ("{" & String.Join("}{", mElement.Edition.ToArray) & "}").Trim)
                    Else
                        cmd.Parameters.Add(":Edition", "")
                    End If
                    If Not (mElement.Publication Is Nothing) AndAlso (mElement.Publication.Count > 0) Then
                        cmd.Parameters.Add(":Publication", ("{" & String.Join("}{", mElement.Publication.ToArray) & "}").Trim)
                    Else
                        cmd.Parameters.Add(":Publication", "")
                    End If
                    cmd.ExecuteNonQuery()
                End If

                ' Nothing is visible to other sessions until this commit.
                tran.Commit()
                db.CloseConn(cn)
            Catch ex As Exception
                ' Any failure, including a bad bibid parse, rolls back every insert of this
                ' record.
                errors = ex.Message
                tran.Rollback()
                db.CloseConn(cn)
                Return False
            End Try

            ' History and index updates run only after a commit and are outside the transaction.
            GlobalFunction.saveBibHistory(bibid, 32)
            GlobalFunction.UpdateIndex(bibid)
        Else
            ' The connection failed to open, so nothing was written.
            errors = db.GetError
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Clicks on the header row are ignored; the column decides whether the click deletes a file or
    ''' picks a record.
    ''' </summary>
    Private Sub dgvOffline_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvOffline.CellClick
        If e.RowIndex < 0 Then Return
        Select Case e.ColumnIndex
            ' Deleting renames the file to .del in the same folder and reloads, so it is no longer
            ' listed, though it is still on disk.
            Case dgvOffline.Columns(ColDel.Name).Index
                If MessageBox.Show(getMessage("คุณต้องการลบระเบียน ""{0}"" ใช่หรือไม่", New Object() {CStr(dgvOffline.Rows(e.RowIndex).Cells(ColTitle.Name).Value)}), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    Dim fname As String = CStr(dgvOffline.Rows(e.RowIndex).Cells(ColFile.Name).Value)
                    Dim renameFile As String = Path.GetFileNameWithoutExtension(fname) & ".del"
                    My.Computer.FileSystem.RenameFile(fname, renameFile)
                    loadOfflineFile()
                End If
            Case dgvOffline.Columns(ColEdit.Name).Index
                ' Picking returns this row's MARC line; setting DialogResult closes the form when
                ' it was shown as a dialog.
                _marc = CStr(dgvOffline.Rows(e.RowIndex).Cells(ColMarc.Name).Value)
                Me.DialogResult = Windows.Forms.DialogResult.OK
        End Select
    End Sub

    ''' <summary>
    ''' Double-click picks a record only in view-only mode, where the edit column is visible.
    ''' </summary>
    Private Sub dgvOffline_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvOffline.CellDoubleClick
        If e.RowIndex < 0 Then Return
        If ColEdit.Visible Then
            _marc = CStr(dgvOffline.Rows(e.RowIndex).Cells(ColMarc.Name).Value)
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub

    Private Sub dgvOffline_RowPrePaint(sender As Object, e As DataGridViewRowPrePaintEventArgs) Handles dgvOffline.RowPrePaint
        ' Numbers follow the displayed order on each paint; a cell is set only when it differs
        ' (Mono repaints a grid without end when a cell is set during its paint).
        If Not Equals(dgvOffline.Rows(e.RowIndex).Cells("ColNo").Value, (e.RowIndex + 1).ToString("#,##0")) Then dgvOffline.Rows(e.RowIndex).Cells("ColNo").Value = (e.RowIndex + 1).ToString("#,##0")
    End Sub

    Private Sub tsbImport_Click(sender As Object, e As EventArgs) Handles tsbImport.Click
        ' The tick just clicked is still being edited: it counts once committed.
        dgvOffline.EndEdit()
        ' Rows already imported, marked green, are skipped even when they are ticked.
        Dim rows = (From r As DataGridViewRow In dgvOffline.Rows
                    Where CBool(r.Cells(ColChk.Name).Value) = True AndAlso r.Cells(ColResult.Name).Style.ForeColor <> Color.Green).ToList
        If rows Is Nothing OrElse rows.Count = 0 Then
            MessageBox.Show("โปรดเลือกรายการที่ต้องการนำเข้า", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If
        ' importRecord runs under the loading window; each row's outcome is in its result cell.
        Dim result As String = CStr(BelsaVik.Loading.Show(AddressOf importRecord, "Import offline catalog ...", rows))
        ' The same message appears even when some rows failed; the red result cells show those
        ' rows.
        MessageBox.Show("นำเข้าระเบียนเรียบร้อยแล้ว", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    ''' <summary>
    ''' The header tick is cleared before the rows are rebuilt, so it does not stay checked over
    ''' rows that are all unticked.
    ''' </summary>
    Private Sub tsbRefresh_Click(sender As Object, e As EventArgs) Handles tsbRefresh.Click
        Dim header As BelsaVik.DatagridViewCheckBoxHeader = CType(ColChk.HeaderCell, BelsaVik.DatagridViewCheckBoxHeader)
        header.CheckState = False
        loadOfflineFile()
    End Sub
End Class
