' Saves the MARC editor's worksheet to the Oracle catalog tables and handles the editor's menu
' commands. A save converts the grid into a dictionary of tag to field strings. updateCompleteData
' then fills the control fields and normalises the data fields. saveBibRecord writes the leader,
' directory rows and bib info in one transaction, then records history, renames media and deletes
' the draft; saveIndex runs last. The fields _mode, _source and _BibID are shared: _mode picks
' insert or update, and _BibID receives the new id, which is later placed into 856 URLs.
' addPreview instead copies the worksheet into a temporary table keyed by the current officer.
Imports System.Runtime.InteropServices
Imports System.Text
Imports System.Text.RegularExpressions
Imports System.IO
Imports Oracle.ManagedDataAccess.Client
Imports BelsaVik
Imports BelsaVik.Library
Imports BelsaVik.Database
Imports BelsaVik.Member

Partial Public Class FrmMarcEditor
    Inherits BelsaVik._inheritForm

#Region "DB Method"
    ''' <summary>
    ''' Rewrites the caller's dictionary in place and reports any exception as a message in errs
    ''' with a False result. Each tag maps to a list because repeatable tags hold one string per
    ''' occurrence.
    ''' </summary>
    Private Function updateCompleteData(ByRef marcDict As Dictionary(Of String, List(Of String)), ByRef errs As List(Of String)) As Boolean
        Try
            'set LOCAL_BIBID tag
            If marcDict.ContainsKey(LibConfig.LocalTagID) Then
                marcDict.Remove(LibConfig.LocalTagID)
            End If
            ' New, draft and copied records get the literal placeholder here; saveBibRecord
            ' overwrites it with the generated id before any row is written.
            marcDict.Add(LibConfig.LocalTagID, {If(_mode = OpenBibMode.New_Bib OrElse _mode = OpenBibMode.Open_Draft OrElse _mode = OpenBibMode.New_Bib_Copy, "b#######", _BibID)}.ToList())

            'set 003 tag
            If marcDict.ContainsKey("003") Then
                marcDict.Remove("003")
            End If
            marcDict.Add("003", {LibConfig.OrgCode}.ToList())

            'set 005 tag
            If marcDict.ContainsKey("005") Then
                marcDict.Remove("005")
            End If
            ' The timestamp comes from the server clock, so 005 does not depend on the
            ' workstation's time.
            marcDict.Add("005", {BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMddhh24miss.ff1", False)}.ToList())

            'set 008 tag
            If marcDict.ContainsKey("008") Then
                ' Only records that are not yet stored get a new creation date in 008; updates and
                ' replacements keep the stored one.
                If _mode = OpenBibMode.New_Bib OrElse _mode = OpenBibMode.New_Bib_Copy OrElse _mode = OpenBibMode.Open_Draft Then
                    Dim oldValue As String = marcDict("008")(0)
                    marcDict.Remove("008")
                    ' Mid is 1-based, so characters 7 onward are kept and the first six are
                    ' replaced by the date, e.g. "990101abc" becomes today's yyMMdd followed by
                    ' "abc".
                    marcDict.Add("008", {BelsaVik.Dates.DateTime.GetServerDateTime("yyMMdd", False) & Mid(oldValue, 7)}.ToList())
                End If
            Else
                marcDict.Add("008", {BelsaVik.Dates.DateTime.GetServerDateTime("yyMMdd", False) & "b        th     ##    #000 0#tha##"}.ToList())
            End If

            'set 040 tag
            If _source = RecordSource.Catalog_Original Then
                If marcDict.ContainsKey("040") Then
                    marcDict.Remove("040")
                End If
                marcDict.Add("040", {"  " & Chr(31) & "aZALLEVAN"}.ToList())
            End If

            'set Media 856 tag
            If marcDict.ContainsKey("856") Then
                Dim mediaFilename As String = ""
                Dim ftpPath As String = ""
                Dim virtualPath As String = ""

                getUrlPath("Medias", ftpPath, virtualPath)

                For i As Integer = 0 To marcDict("856").Count - 1
                    ' Takes the text after the $u subfield code up to the first control character,
                    ' i.e. the URL or path held in that subfield.
                    mediaFilename = Regex.Match(marcDict("856")(i), "(?<=\x1F[u])[^\p{C}]+").ToString()

                    If mediaFilename <> "" Then
                        ' A value the Uri constructor cannot parse as an absolute URI throws here,
                        ' and the Catch reports it.
                        Dim uriTmp As Uri = New Uri(mediaFilename)
                        If uriTmp.IsFile Then
                            ' Local file paths become server paths with a literal "{0}" folder.
                            ' saveBibRecord fills it with the bib id through String.Format once
                            ' the id is known.
                            marcDict("856")(i) = marcDict("856")(i).Replace(Chr(31) & "u" & mediaFilename, Chr(31) & "u" & virtualPath & "/{0}/" & Path.GetFileName(mediaFilename))
                        End If
                    End If
                Next
            End If

            ' Tags compare as strings, so "010" and above are data fields; "leader" is excluded by
            ' name because it also sorts after "009".
            For Each mapping As KeyValuePair(Of String, List(Of String)) In marcDict.Where(Function(o) o.Key > "009" AndAlso o.Key <> "leader")
                For i As Integer = 0 To mapping.Value.Count - 1
                    ' A field whose text after the two indicators does not begin with a subfield
                    ' code gets $a inserted. For example, "  Title" becomes "  " & Chr(31) &
                    ' "aTitle".
                    If LTrim(Mid(mapping.Value(i), 3)).StartsWith(ChrW(31)) = False Then marcDict(mapping.Key)(i) = mapping.Value(i).Insert(2, ChrW(31) & "a")
                Next

                ' Headings, title, edition, imprint and 5xx–830 fields are made to end with a
                ' single period, with any $0 kept after it.
                If {"100", "110", "111", "130", "245", "250", "260"}.Contains(mapping.Key) OrElse (mapping.Key > "499" AndAlso mapping.Key <= "830") Then
                    For i As Integer = 0 To mapping.Value.Count - 1
                        Dim a0Value As String = Regex.Match(mapping.Value(i), "(?<=\x1F[0])[^\p{C}]+").ToString()
                        ' The $0 subfield is cut out first so the period lands before it. For
                        ' example, "10␟aSmith␟0123" becomes "10␟aSmith", then "10␟aSmith.", then
                        ' "10␟aSmith.␟0123".
                        mapping.Value(i) = mapping.Value(i).Replace(Chr(31) & "0" & a0Value, "")

                        ' Trim("."c) strips periods from both ends, so a leading period is removed
                        ' as well as trailing ones.
                        mapping.Value(i) = RTrim(mapping.Value(i)).Trim("."c)
                        mapping.Value(i) = mapping.Value(i) & "."

                        ' mapping.Value is the same list stored in marcDict, so fields without $0
                        ' already hold the new value; this line only appends $0 back.
                        If a0Value <> "" Then
                            marcDict(mapping.Key)(i) = mapping.Value(i) & Chr(31) & "0" & a0Value
                        End If
                    Next
                End If
            Next

            Return True
        Catch ex As Exception
            errs.Add(ex.Message)

            Return False
        End Try
    End Function

    ''' <summary>
    ''' Writes the record in one transaction: the leader, the directory rows and the bib info either
    ''' all commit or all roll back. History, media renaming and draft deletion happen only after
    ''' the commit succeeds.
    ''' </summary>
    Private Function saveBibRecord(ByVal marcDict As Dictionary(Of String, List(Of String)), ByRef errs As List(Of String)) As Boolean
        Dim sqlStr As String = ""
        Dim exc As New DbExecute
        If exc.OpenConn Then
            Dim cmd As OracleCommand = exc.Conn.CreateCommand()

            'Begin transaction
            Dim tran As OracleTransaction = exc.Conn.BeginTransaction()
            'assign transaction to command
            cmd.Transaction = tran

            Try
                '********************* update/insert lib_bibdirdf *****************************'
                If _mode = OpenBibMode.Update_Bib OrElse _mode = OpenBibMode.Replace_Bib Then
                    'determine update new bib
                    sqlStr = "update lib_bibleader set leader=:Leader where bibid=:BibID "
                    ' Only the leader row of an existing record is updated; its directory rows are
                    ' deleted and reinserted below.
                    cmd.CommandText = sqlStr

                    'clear parameter
                    cmd.Parameters.Clear()
                    'set parameter
                    cmd.Parameters.Add(":Leader", marcDict("leader")(0))
                    cmd.Parameters.Add(":BibID", _BibID)
                    'execute
                    cmd.ExecuteNonQuery()
                Else
                    'determine new bib
                    sqlStr = "insert into lib_bibleader(bibid, leader) "
                    ' The next id is the highest stored id plus one, kept as "b" plus eight
                    ' digits. For example, b00000041 gives 42, to_char gives " 00000042", and trim
                    ' gives b00000042. An empty table falls back to b00000000 and yields
                    ' b00000001.
                    sqlStr += "values((select 'b'||trim(to_char(to_number(substr(nvl(max(bibid), 'b00000000'), 2))+1, '00000000')) from lib_bibleader), :Leader) "
                    sqlStr += "returning bibid into :BibID"
                    cmd.CommandText = sqlStr

                    'clear parameter
                    cmd.Parameters.Clear()
                    'set parameter
                    cmd.Parameters.Add(":Leader", marcDict("leader")(0))
                    ' The RETURNING clause fills this output parameter, which is how the new id
                    ' reaches _BibID.
                    cmd.Parameters.Add(":BibID", OracleDbType.Varchar2, 9).Direction = ParameterDirection.ReturnValue
                    'execute
                    cmd.ExecuteNonQuery()

                    'retrieve new bibid
                    _BibID = cmd.Parameters(":BibID").Value.ToString()
                End If

                If _mode = OpenBibMode.Update_Bib OrElse _mode = OpenBibMode.Replace_Bib Then
                    'determine update new bib
                    sqlStr = "delete from lib_bibdirdf where bibid=:BibID "
                    cmd.CommandText = sqlStr

                    'clear parameter
                    cmd.Parameters.Clear()
                    'set parameter
                    cmd.Parameters.Add(":BibID", _BibID)
                    'execute
                    cmd.ExecuteNonQuery()
                End If

                Dim marcInd1 As String
                Dim marcInd2 As String
                Dim marcData As String
                Dim marcAuth As String
                Dim seq As Integer = 1

                ' Leader characters 7 and 8 (1-based) are the record type and bibliographic level
                ' codes; they are read before the leader entry is removed.
                Dim material As MatType = getMatType(Mid(marcDict("leader")(0), 7, 1), Mid(marcDict("leader")(0), 8, 1))

                ' The caller's dictionary loses its leader entry, so the loop below writes only
                ' tagged fields.
                marcDict.Remove("leader")

                ' Replaces the placeholder set by updateCompleteData with the real id, so the
                ' stored local-id field matches the record key.
                marcDict(LibConfig.LocalTagID)(0) = _BibID

                ' seq runs across all tags in the dictionary's enumeration order, giving each
                ' directory row a unique line number within the record.
                For Each mapping As KeyValuePair(Of String, List(Of String)) In marcDict
                    For Each field As String In mapping.Value
                        ' Control fields have no indicators; only an authority link in subfield
                        ' "_" is split off into its own column.
                        If mapping.Key <= "009" Then
                            marcAuth = ""
                            marcInd1 = ""
                            marcInd2 = ""
                            marcData = field
                            marcAuth = Regex.Match(field, "(?<=\x1F[_])[^\p{C}]+").ToString()
                            ' This overwrites the assignment two lines up, leaving the field
                            ' without its "_" subfield.
                            marcData = field.Replace(Chr(31) & "_" & marcAuth, "")
                        Else
                            marcInd1 = Mid(field, 1, 1)
                            marcInd2 = Mid(field, 2, 1)

                            marcAuth = Regex.Match(field, "(?<=\x1F[_])[^\p{C}]+").ToString()
                            marcData = Mid(field, 3).Replace(Chr(31) & "_" & marcAuth, "")
                            ' Runs of whitespace collapse to one space, which also merges spaces
                            ' left behind where the authority subfield was removed.
                            marcData = Regex.Replace(marcData, "\s{2,}", " ").Trim()

                            ' An authority link ending in a period loses every period, and the
                            ' period moves to the end of the field data instead.
                            If marcAuth.EndsWith(".") Then
                                marcAuth = marcAuth.Replace(".", "").ToString()
                                If marcData.Length > 0 Then
                                    If marcData.Substring(marcData.Length - 1).ToString() <> "." Then
                                        marcData += "."
                                    End If
                                End If
                            End If
                        End If

                        If mapping.Key = "856" Then
                            ' Fills the "{0}" placeholder written into 856 by updateCompleteData
                            ' with the bib id.
                            marcData = String.Format(marcData, _BibID)
                        End If

                        sqlStr = "insert into lib_bibdirdf(bibid, linenumber, tagid, indicator1, indicator2, subfield, authlink) "
                        sqlStr += "values(:BibID, :LineNum, :TagID, :Ind1, :Ind2, :DATA, :AuthID)"
                        cmd.CommandText = sqlStr
                        cmd.Parameters.Clear()
                        cmd.Parameters.Add(":BibID", _BibID)
                        cmd.Parameters.Add(":LineNum", seq)
                        cmd.Parameters.Add(":TagID", mapping.Key)
                        cmd.Parameters.Add(":Ind1", marcInd1)
                        cmd.Parameters.Add(":Ind2", marcInd2)
                        cmd.Parameters.Add(":DATA", OracleDbType.Clob, marcData, ParameterDirection.Input)
                        cmd.Parameters.Add(":AuthID", marcAuth)
                        'execute
                        cmd.ExecuteNonQuery()

                        seq += 1
                    Next
                Next

                '********************* update/insert lib_bibinfo *****************************'
                'determine update new or replace existing marc info
                sqlStr = "merge into lib_bibinfo using dual on (bibid=:m_bibid) "
                ' The update and insert branches use separate parameters, added in the same order
                ' as the placeholders appear in the statement.
                sqlStr += "when matched then update set  bibstatusid=:u_status, mattypeid=:u_mattype "
                sqlStr += "when not matched then insert(bibid,  bibstatusid, mattypeid) values(:a_bibid, :a_status, :a_mattype)"
                cmd.CommandText = sqlStr

                'clear parameter
                cmd.Parameters.Clear()
                'set parameter(update)
                cmd.Parameters.Add(":m_bibid", _BibID)
                ' Status "1" is stored when the OPAC box is checked and "2" otherwise.
                cmd.Parameters.Add(":u_status", If(chkOpac.Checked, "1", "2"))
                cmd.Parameters.Add(":u_mattype", CInt(material))
                'set parameter(insert)
                cmd.Parameters.Add(":a_bibid", _BibID)
                cmd.Parameters.Add(":a_status", If(chkOpac.Checked, "1", "2"))
                cmd.Parameters.Add(":a_mattype", CInt(material))

                'execute
                cmd.ExecuteNonQuery()

                tran.Commit()    'end transaction
                exc.CloseConn()

            Catch ex As Exception
                errs.Add(ex.Message)
                ' Rollback undoes the leader insert too, so no new id remains assigned after a
                ' failure.
                tran.Rollback()
                exc.CloseConn()

                Return False
            End Try
        Else
            errs.Add(exc.GetError)
            Return False
        End If

        'update lib_bibhis
        If chkOpac.Checked Then
            If _mode = OpenBibMode.Update_Bib Then
                saveBibHistory(_BibID, 2)
            ElseIf _mode = OpenBibMode.Replace_Bib Then
                saveBibHistory(_BibID, 42)
            Else
                saveBibHistory(_BibID, 1)
            End If
        Else
            saveBibHistory(_BibID, 3)
        End If

        ' Only records that were new before this save have media in the temporary folder. Rename
        ' receives the media server path, that folder and the new id.
        If _mode = OpenBibMode.New_Bib OrElse _mode = OpenBibMode.Open_Draft OrElse _mode = OpenBibMode.New_Bib_Copy Then
            Dim ftpPath As String = ""
            Dim virtualPath As String = ""

            getUrlPath("Medias", ftpPath, virtualPath)

            Dim fop As New FileOperator
            fop.Rename(ftpPath, tmpFolder, _BibID)
        End If

        ' A saved draft is removed so it is not offered again.
        If File.Exists(My.Application.Info.DirectoryPath & "/Draft/" & draftFilename & ".draft") Then
            File.Delete(My.Application.Info.DirectoryPath & "/Draft/" & draftFilename & ".draft")
        End If

        Return True
    End Function

    ''' <summary>
    ''' The save the editor's Save button runs in the Loading window (mnuEditor_MenuSaveRecord):
    ''' every required tag of the template must hold data; the worksheet then becomes a record
    ''' whose fixed fields are completed (updateCompleteData), which is written (saveBibRecord) and
    ''' indexed (saveIndex). e.Result tells whether the record was saved.
    ''' </summary>
    Private Sub saveBibRecord(ByVal sender As Object, ByVal e As LoadingEventArgs)
        e.Result = False
        Dim errs As New List(Of String)
        ' A field holds data once it has more than a subfield code, as worksheet2Marc writes it.
        Dim filled As List(Of String) = (From r As DataGridViewRow In dgvWorkSheet.Rows Let d = CStr(r.Cells(ColData.Name).Value)
                                         Where d <> "" AndAlso Not (d.StartsWith(LibConfig.SubfieldCode) AndAlso d.Length < 3) Select CStr(r.Cells(ColTag.Name).Value)).ToList
        ' updateCompleteData writes the bib id field itself, which a copied record's worksheet leaves empty.
        Dim missing As List(Of String) = If(requireTags, New List(Of String)).Where(Function(t) t <> LibConfig.LocalTagID AndAlso Not filled.Contains(t)).ToList
        ' When fields are missing, nothing is converted or saved and e.Result stays False.
        If missing.Count > 0 Then
            errs.Add(getMessage("ไม่พบข้อมูลในเขตข้อมูล {0}", String.Join(", ", missing)))
        Else
            Dim marcDict As Dictionary(Of String, List(Of String)) = MARCConverter.MARC2Dictionary(worksheet2Marc(txtLeader.Text, dgvWorkSheet, ColTag, ColInd1, ColInd2, ColData, ColAuth))
            e.Window.Progress = 30
            ' AndAlso stops the save if completion fails. The index is updated only after a
            ' successful save, and e.Result stays True even if indexing reports errors.
            If updateCompleteData(marcDict, errs) AndAlso saveBibRecord(marcDict, errs) Then
                e.Window.Progress = 70
                e.Result = True
                saveIndex(_BibID, errs)
            End If
        End If
        ' Messages start with a code built as "02.<formID>.38.1", followed by each collected error
        ' on its own line.
        If errs.Count > 0 Then MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "02", formID, 38, "1") & vbNewLine & String.Join(vbNewLine, errs), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
    End Sub

    ''' <summary>
    ''' Adds every message from UpdateIndex to errs and returns its success flag.
    ''' </summary>
    Private Function saveIndex(ByVal targetBibID As String, ByRef errs As List(Of String)) As Boolean
        Dim ret As BooleanArgs = UpdateIndex(targetBibID)
        errs.AddRange(ret.Message.ToArray)

        Return ret.Value
    End Function

    ''' <summary>
    ''' Replaces the current officer's rows in lib_bibdirdf_tmp with the leader and the worksheet.
    ''' It shows a coded message and returns False at the first failed statement.
    ''' </summary>
    Private Function addPreview() As Boolean
        Dim errStr As String = ""
        Dim exc As New DbExecute

        Dim sqlStr As String

        sqlStr = "delete from lib_bibdirdf_tmp where officerid=:OfficerID "
        exc.Execute(sqlStr, {New SQLParam(":OfficerID", Users.UserID, OracleDbType.Varchar2, 100)})
        errStr = exc.GetError
        If errStr = "" Then
            'success
        Else
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "02", formID, 37, "1") & vbNewLine & errStr, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If

        Dim linenum As Integer = 1
        Dim tag As String = "LDR"
        Dim ind1 As String = ""
        Dim ind2 As String = ""

        sqlStr = "insert into lib_bibdirdf_tmp(officerid, linenumber, tagid, indicator1, indicator2, subfield) "
        sqlStr += "values(:OfficerID, :LineNum, :TagID, :Ind1, :Ind2, :Subfield)"
        Dim params() As SQLParam = {New SQLParam(":OfficerID", Users.UserID, OracleDbType.Varchar2, 100),
                                    New SQLParam(":LineNum", linenum.ToString, OracleDbType.Varchar2, 100),
                                    New SQLParam(":TagID", tag, OracleDbType.Varchar2, 100),
                                    New SQLParam(":Ind1", ind1, OracleDbType.Varchar2, 100),
                                    New SQLParam(":Ind2", ind2, OracleDbType.Varchar2, 100),
                                    New SQLParam(":Subfield", txtLeader.Text.Replace("#", " ") & ChrW(30), OracleDbType.Clob, 100)}

        exc.Execute(sqlStr, params)
        errStr = exc.GetError
        If errStr = "" Then
            'success
        Else
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "02", formID, 37, "2") & vbNewLine & errStr, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If

        ' EndEdit commits a cell still being edited so its value is read below.
        dgvWorkSheet.EndEdit()
        For Each row As DataGridViewRow In dgvWorkSheet.Rows
            ' Rows missing a tag or data are skipped without using a line number, so line numbers
            ' stay consecutive.
            If CStr(row.Cells("ColTag").Value) = "" OrElse CStr(row.Cells("ColData").Value) = "" Then
                'ignore
            Else
                linenum += 1

                tag = CStr(row.Cells("ColTag").Value)
                ind1 = CStr(row.Cells("ColInd1").Value).Replace("#", " ")
                ind2 = CStr(row.Cells("ColInd2").Value).Replace("#", " ")
                ' Data fields get a single space for each blank indicator; control fields keep
                ' empty indicators.
                If tag > "009" Then
                    If ind1 = "" Then ind1 = " "
                    If ind2 = "" Then ind2 = " "
                End If

                sqlStr = "insert into lib_bibdirdf_tmp(officerid, linenumber, tagid, indicator1, indicator2, subfield) "
                sqlStr += "values(:OfficerID, :LineNum, :TagID, :Ind1, :Ind2, :Subfield)"
                Dim params_1() As SQLParam = {New SQLParam(":OfficerID", Users.UserID, OracleDbType.Varchar2, 100),
                                              New SQLParam(":LineNum", linenum.ToString, OracleDbType.Varchar2, 100),
                                              New SQLParam(":TagID", tag, OracleDbType.Varchar2, 100),
                                              New SQLParam(":Ind1", ind1, OracleDbType.Varchar2, 100),
                                              New SQLParam(":Ind2", ind2, OracleDbType.Varchar2, 100),
                                              New SQLParam(":Subfield", Disp2Marc(tag, CStr(row.Cells("ColData").Value), True), OracleDbType.Clob, 100)}

                exc.Execute(sqlStr, params_1)
                errStr = exc.GetError
                If errStr = "" Then
                    'success
                Else
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "02", formID, 37, "3") & vbNewLine & errStr, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Return False
                End If
            End If
        Next
        Return True
    End Function

    ''' <summary>
    ''' Fills HtAuthControl with a link type id for each bibliographic tag, joining each link type
    ''' to its authority type. On a query error it shows a message and leaves the table unfilled.
    ''' </summary>
    Private Sub LoadAuthControlTag()
        Dim exc As New DbExecute
        Dim sqlStr As String
        Dim dt As New DataTable

        sqlStr = "SELECT a.LNKTYPEID, a.BIBTAG, b.TYPEID"
        sqlStr &= " FROM LIB_AUTHLINKTYPEBIB a, LIB_AUTHLINKTYPE b"
        sqlStr &= " WHERE a.LNKTYPEID = b.LNKTYPEID"

        Dim params As New List(Of SQLParam)

        dt = exc.GetRows(sqlStr, params.ToArray)
        Dim errorStr As String = exc.GetError

        If errorStr = "" Then
            'success
        Else
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "02", formID, 38, "3") & vbNewLine & errorStr, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        For Each dr As DataRow In dt.Rows
            HtAuthControl.Add(dr("BIBTAG").ToString, dr("TYPEID").ToString)
        Next
    End Sub
#End Region

#Region "Event"
    Private Sub FrmMarcEditor_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Only records that exist in the database have a handle to release; new, draft and copied
        ' records have none.
        If _mode = OpenBibMode.Update_Bib OrElse _mode = OpenBibMode.Replace_Bib Then
            deleteBibHandle(_BibID)
        End If
    End Sub
#End Region

#Region "MenuStrip Click"
    ''' <summary>
    ''' The new record opens in its own editor as a maximised MDI child; this editor is left open.
    ''' </summary>
    Private Sub mnuEditor_MenuNewRecord() Handles mnuEditor.MenuNewRecord
        Dim frm As New FrmMarcEditor(RecordSource.Catalog_New)

        frm.NewBib()

        frm.MdiParent = PublicVar.MainForm
        frm.WindowState = FormWindowState.Maximized

        frm.Show()
        frm.BringToFront()
    End Sub
    Private Sub mnuEditor_MenuDeleteRecord() Handles mnuEditor.MenuDeleteRecord
        deleteBib(_BibID)
    End Sub

    Private Sub mnuEditor_MenuOpenMarcFile(filename As String) Handles mnuEditor.MenuOpenMarcFile
        openMARCFile(filename)
    End Sub
    Private Sub mnuEditor_MenuOpenMetaFile(filename As String) Handles mnuEditor.MenuOpenMetaFile
        openNorvilorDC(filename)
    End Sub
    Private Sub mnuEditor_MenuOpenMediaFile(filename As String) Handles mnuEditor.MenuOpenMediaFile
        openMediaFile(filename)
    End Sub

    Private Sub mnuEditor_MenuPrintClick() Handles mnuEditor.MenuPrintMarcClick
        Dim ds As PrintDS.MARCDataTable = New PrintDS.MARCDataTable

        ' Each grid row becomes one print row holding tag, both indicators and displayed data as
        ' text.
        For Each myRow As DataGridViewRow In dgvWorkSheet.Rows
            ds.AddMARCRow(CStr(myRow.Cells(ColTag.Name).Value),
                          CStr(myRow.Cells(ColInd1.Name).Value),
                          CStr(myRow.Cells(ColInd2.Name).Value),
                          CStr(myRow.Cells(ColData.Name).Value))
        Next

        Dim fm As New PrintMarcFrm(ds)
        fm.ShowDialog()
    End Sub

    Private Sub mnuEditor_MenuGridFontChange(gridFont As Font) Handles mnuEditor.MenuGridFontChange
        dgvWorkSheet.Font = gridFont
    End Sub
    Private Sub mnuEditor_MenuGridColorChange(gridColor As Color) Handles mnuEditor.MenuGridColorChange
        dgvWorkSheet.BackgroundColor = gridColor
        dgvWorkSheet.DefaultCellStyle.BackColor = gridColor
    End Sub
    Private Sub mnuEditor_MenuGridLineChange(showGrid As Boolean) Handles mnuEditor.MenuGridLineChange
        If showGrid Then
            dgvWorkSheet.CellBorderStyle = DataGridViewCellBorderStyle.Single
        Else
            dgvWorkSheet.CellBorderStyle = DataGridViewCellBorderStyle.None
        End If
    End Sub
    Private Sub mnuEditor_MenuMoveAuto(auto As Boolean) Handles mnuEditor.MenuMoveAuto
        If auto Then
            ' Sorts by tag and then by the line column, so repeated tags keep their entry order.
            dgvWorkSheet.Sort(New TagCompare({New TagCompare.ColumnType(ColTag.Name, True), New TagCompare.ColumnType(ColLine.Name, True)}.ToList))
        End If
    End Sub

    Private Sub mnuEditor_MenuViewCard() Handles mnuEditor.MenuViewCard
        ' No authority column is passed, so authority links are left out of the card view; the RDA
        ' view below passes ColAuth.
        Dim marcstr As String = worksheet2Marc(txtLeader.Text, dgvWorkSheet, ColTag, ColInd1, ColInd2, ColData, Nothing)

        Dim fm As New FrmBibCard(marcstr)
        fm.ShowDialog()
    End Sub
    Private Sub mnuEditor_MenuViewMeta() Handles mnuEditor.MenuViewMeta
        Dim marcstr As String = worksheet2Marc(txtLeader.Text, dgvWorkSheet, ColTag, ColInd1, ColInd2, ColData, Nothing)

        Dim fm As New FrmViewDC(marcstr)
        fm.ShowDialog()
    End Sub
    Private Sub mnuEditor_MenuViewRDA() Handles mnuEditor.MenuViewRDA
        Dim marcstr As String = worksheet2Marc(txtLeader.Text, dgvWorkSheet, ColTag, ColInd1, ColInd2, ColData, ColAuth)

        Dim fm As New FrmViewRDA(marcstr)
        Dim ret As DialogResult = fm.ShowDialog()
        If ret = DialogResult.OK Then
            ' New opens the converted MARC in another editor as a copy; Replace reloads it into
            ' this editor, keeping the current mode and id.
            Select Case fm.getNewOrReplace
                Case NewOrReplace.[New]
                    Dim frm As New FrmMarcEditor(RecordSource.COLIS)

                    frm.getForm(Encoding.UTF8.GetBytes(fm.getMARC), OpenBibMode.New_Bib_Copy)

                    frm.MdiParent = PublicVar.MainForm
                    frm.WindowState = FormWindowState.Maximized

                    frm.Show()
                    frm.BringToFront()
                Case NewOrReplace.Replace
                    ' Setting Catalog_New here means a later save does not rewrite 040, because
                    ' updateCompleteData only does that for Catalog_Original.
                    _source = RecordSource.Catalog_New

                    getForm(Encoding.UTF8.GetBytes(fm.getMARC), _mode)
            End Select
        End If
    End Sub
#End Region

End Class
