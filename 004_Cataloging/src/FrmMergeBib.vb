' Merges one bibliographic record (the merge record) into another (the main record): both are
' loaded into grids, chosen merge fields are copied into the main grid, and the result is written
' back to the database. findBib fills a grid and its item-barcode dropdown for one side and
' records the loaded id in the textbox Tag. btnMerge_Click checks both sides, copies checked merge
' lines, serialises the main grid to MARC and hands it to mergeBibRecord through Loading.Show.
' mergeBibRecord rebuilds the main record in one Oracle transaction, retires the merge record,
' moves its items to the main record, then refreshes history and search indexes. dtTagMerge,
' loaded once at construction, decides which merge lines start checked and which show a checkbox.
Imports BelsaVik
Imports BelsaVik.Database
Imports BelsaVik.Library
Imports System.Text.RegularExpressions
Imports Oracle.ManagedDataAccess.Client
Public NotInheritable Class FrmMergeBib

    ''' <summary>
    ''' Second part of every error code this form shows, so a message can be traced back to this
    ''' form.
    ''' </summary>
    Const formID As Integer = 28
    ''' <summary>
    ''' Shared scratch field for SQL text; mergeBibRecord declares its own local of the same name
    ''' instead.
    ''' </summary>
    Dim strSQL As String
    ''' <summary>
    ''' Whole lib_bibtag table (tagid, repeatable, canmerge), filtered in memory by findBib and
    ''' dgvMerge_CellPainting; stays Nothing if the load fails.
    ''' </summary>
    Dim dtTagMerge As DataTable

    ''' <summary>
    ''' getTagMerge must run here, before any record can be loaded, because findBib reads dtTagMerge
    ''' for every merge line.
    ''' </summary>
    Sub New()
        InitializeComponent()
        getTagMerge()
    End Sub

    ''' <summary>
    ''' Rewrites both dropdown captions from their current item counts, e.g. three barcodes give
    ''' "(3)" in the caption.
    ''' </summary>
    Public Overrides Sub Refresh()
        tsdMainItem.Text = getMessage("รายการทรัพยากร ({0})", tsdMainItem.DropDownItems.Count)
        tsdMergeItem.Text = getMessage("รายการทรัพยากร ({0})", tsdMergeItem.DropDownItems.Count)
    End Sub

    Private Sub getTagMerge()
        Dim db As New DbExecute

        strSQL = "select tagid, repeatable, canmerge from lib_bibtag "

        dtTagMerge = db.GetRows(strSQL)
        If (dtTagMerge Is Nothing) Then
            Dim strError As String = db.GetError
            If (strError <> "") Then MessageBox.Show( _
                    String.Format("{0}.{1}.{2}.{3}", "02", formID, 1, "1") & vbNewLine & strError, _
                    "", MessageBoxButtons.OK, MessageBoxIcon.Warning)

            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Fills one side of the form for bibid: isMain True targets dgvMain, tstMainBib and
    ''' tsdMainItem, False targets the merge controls. Field lines come first, then the item
    ''' barcodes.
    ''' </summary>
    Private Sub findBib(ByVal bibid As String, ByVal isMain As Boolean)
        Dim db As New DbExecute

        strSQL = "select tagid, indicator1, indicator2, subfield, authlink from "

        strSQL += "(select bibid, tagid, indicator1, indicator2, subfield, linenumber, authlink " & _
                        " from lib_bibdirdf " & _
                        "where bibid=:TBibID "

        strSQL += "union all " & _
                "select bibid, 'Ldr', '', '', to_clob(leader), 0, '' " & _
                "from lib_bibleader " & _
                "where bibid=:LBibID) a "

        ' Joining lib_bibinfo with bibstatusid='1' means a record retired by mergeBibRecord
        ' (status '0') returns no rows and is reported as not found.
        strSQL += ", lib_bibinfo b " & _
                "where a.bibid=b.bibid " & _
                    "and bibstatusid='1' "

        ' decode maps 'Ldr' to 0 so the leader sorts before every numeric tag; the other lines
        ' follow by tag, then by stored line number.
        strSQL += "order by decode(tagid, 'Ldr', 0, tagid), linenumber"

        ' The same id is bound twice because each branch of the union has its own placeholder.
        Dim dtBib As DataTable = db.GetRows(strSQL, New SQLParam(":TBibID", bibid, OracleDbType.Varchar2, 100), New SQLParam(":LBibID", bibid, OracleDbType.Varchar2, 100))
        If (dtBib Is Nothing) Then
            Dim strError As String = db.GetError
            If (strError <> "") Then
                MessageBox.Show( _
                    String.Format("{0}.{1}.{2}.{3}", "02", formID, 2, "1") & vbNewLine & strError, _
                    "", MessageBoxButtons.OK, MessageBoxIcon.Warning)

                Exit Sub
            End If
        End If

        If (isMain) Then
            dgvMain.Rows.Clear()

            For Each row As DataRow In dtBib.Rows
                ' In the stored subfield text, Chr(30) (field terminator) is dropped and Chr(31)
                ' (subfield delimiter) becomes LibConfig.SubfieldCode so the grid can show it.
                dgvMain.Rows.Add( _
                    row("tagid").ToString, _
                    row("indicator1").ToString, _
                    row("indicator2").ToString, _
                    row("subfield").ToString.Replace(Chr(30), "").Replace(Chr(31), LibConfig.SubfieldCode), _
                    row("authlink").ToString)
            Next

            If (dgvMain.Rows.Count = 0) Then
                MessageBox.Show(getMessage("ไม่พบข้อมูลระเบียนหลัก"), "", _
                    MessageBoxButtons.OK, MessageBoxIcon.Warning)

                Exit Sub
            End If
            ' The id is saved in Tag only after rows were found; btnMerge_Click compares it with
            ' the textbox text before it merges.
            tstMainBib.Tag = bibid
        Else
            dgvMerge.Rows.Clear()

            For Each row As DataRow In dtBib.Rows
                ' The first column pre-checks a merge line only when its tag has canmerge='1';
                ' e.g. a tag whose row has canmerge '0', or that is missing from lib_bibtag,
                ' starts unchecked.
                dgvMerge.Rows.Add( _
                    dtTagMerge.Select("tagid='" & row("tagid").ToString & "' and canmerge='1' ").Length > 0, _
                    row("tagid").ToString, _
                    row("indicator1").ToString, _
                    row("indicator2").ToString, _
                    row("subfield").ToString.Replace(Chr(30), "").Replace(Chr(31), LibConfig.SubfieldCode), _
                    row("authlink").ToString)
            Next

            If (dgvMerge.Rows.Count = 0) Then
                MessageBox.Show(getMessage("ไม่พบข้อมูลระเบียนรอง"), "", _
                    MessageBoxButtons.OK, MessageBoxIcon.Warning)

                Exit Sub
            End If
            tstMergeBib.Tag = bibid
        End If

        strSQL = "select barcode " & _
                    "from lib_item " & _
                    "where bibid=:BibID order by barcode"

        dtBib = db.GetRows(strSQL, New SQLParam(":BibID", bibid, OracleDbType.Varchar2, 100))
        If (dtBib Is Nothing) Then
            Dim strError As String = db.GetError
            If (strError <> "") Then
                MessageBox.Show( _
                    String.Format("{0}.{1}.{2}.{3}", "02", formID, 2, "2") & vbNewLine & strError, _
                    "", MessageBoxButtons.OK, MessageBoxIcon.Warning)

                Exit Sub
            End If
        End If

        If (isMain) Then
            tsdMainItem.DropDownItems.Clear()
            For Each row As DataRow In dtBib.Rows
                tsdMainItem.DropDownItems.Add(row("barcode").ToString)
            Next
            tsdMainItem.Text = getMessage("รายการทรัพยากร ({0})", tsdMainItem.DropDownItems.Count)
        Else
            tsdMergeItem.DropDownItems.Clear()
            For Each row As DataRow In dtBib.Rows
                tsdMergeItem.DropDownItems.Add(row("barcode").ToString)
            Next
            tsdMergeItem.Text = getMessage("รายการทรัพยากร ({0})", tsdMergeItem.DropDownItems.Count)
        End If
    End Sub

    ''' <summary>
    ''' e.Arguments holds, in order, the main bib id, the merge bib id and the main record in MARC
    ''' as built by btnMerge_Click. e.Result becomes True only when the connection opens and the
    ''' whole transaction commits.
    ''' </summary>
    Private Sub mergeBibRecord(ByVal sender As Object, ByVal e As LoadingEventArgs)
        Dim mainBibID As String = CType(e.Arguments, List(Of Object))(0).ToString
        Dim mergeBibID As String = CType(e.Arguments, List(Of Object))(1).ToString
        Dim mainBib As String = CType(e.Arguments, List(Of Object))(2).ToString

        Dim db As New DbExecute

        ' Both times come from the server: lastUpdate fills tag 005 and curDate (six digits,
        ' yyMMdd) replaces the start of tag 008.
        Dim lastUpdate As String = Dates.DateTime.GetServerDateTime("yyyyMMddhh24miss.ff1", False)
        Dim curDate As String = Dates.DateTime.GetServerDateTime("yyMMdd", True)

        ' Setting False first means every Exit Sub below reports failure to the caller.
        e.Result = False
        e.Window.Message = "เริ่มต้นผนวกระเบียน ..."
        e.Window.Progress = 0

        If (db.OpenConn) Then
            Dim strSQL As String = ""
            Dim cmd As OracleCommand = db.Conn.CreateCommand

            Dim dr As OracleDataReader

            ' All deletes, inserts and updates up to the Commit share this transaction, so an
            ' error in any of them rolls back the whole merge.
            Dim trans As OracleTransaction = db.Conn.BeginTransaction
            cmd.Transaction = trans

            Try
                ' Prepare for merge record.
                ' Delete bibid
                e.Window.Message = getMessage("ลบระเบียนหลัก")
                ' The main record's field lines and ISBN rows are removed so they can be rebuilt
                ' from mainBib; its leader row is kept and updated later.
                strSQL = "delete from lib_bibdirdf where bibid=:BibID "
                cmd.CommandText = strSQL
                cmd.Parameters.Clear()
                cmd.Parameters.Add(":BibID", mainBibID)
                cmd.ExecuteNonQuery()

                strSQL = "delete from lib_bibisbn where bibid=:BibID "
                cmd.CommandText = strSQL
                cmd.Parameters.Clear()
                cmd.Parameters.Add(":BibID", mainBibID)
                cmd.ExecuteNonQuery()

                e.Window.Progress = 10

                e.Window.Message = getMessage("ลบระเบียนรอง")

                ' For the merge record only ISBN and element rows are removed; its field lines
                ' stay, and the record is retired later through its status.
                strSQL = "delete from lib_bibisbn where bibid=:BibID "
                cmd.CommandText = strSQL
                cmd.Parameters.Clear()
                cmd.Parameters.Add(":BibID", mergeBibID)
                cmd.ExecuteNonQuery()

                strSQL = "delete from lib_bibelement where bibid=:BibID "
                cmd.CommandText = strSQL
                cmd.Parameters.Clear()
                cmd.Parameters.Add(":BibID", mergeBibID)
                cmd.ExecuteNonQuery()

                e.Window.Progress = 20

                Dim mainTitle As String = ""
                Dim mainAuth As String = ""
                Dim mainPlace As String = ""
                Dim mainYear As String = ""
                Dim mainEd As String = ""
                Dim mainISN As String = ""

                Dim content As String = ""
                Dim lineNo As Integer = 1
                Dim mainFixed As String = ""

                e.Window.Message = getMessage("สร้างระเบียนหลักใหม่")

                ' MARC2Dictionary groups the record by key, with one list entry per occurrence of
                ' a tag; the key "leader" carries the leader text.
                Dim mainDict As Dictionary(Of String, List(Of String)) = MARCConverter.MARC2Dictionary(mainBib)

                ' Keys sort as strings, so the tag lines are rebuilt in ascending tag order and
                ' "leader" comes after them.
                For Each line As KeyValuePair(Of String, List(Of String)) In mainDict.OrderBy(Function(o) o.Key)
                    If (line.Key = "leader") Then
                        strSQL = "update lib_bibleader set leader=:Leader where bibid=:BibID"
                        cmd.CommandText = strSQL
                        cmd.Parameters.Clear()
                        cmd.Parameters.Add(":Leader", line.Value(0))
                        cmd.Parameters.Add(":BibID", mainBibID)
                        cmd.ExecuteNonQuery()
                    Else
                        For Each values As String In line.Value
                            Dim tempi1 As String
                            Dim tempi2 As String

                            ' This is a string comparison; for three-digit tags it splits data
                            ' fields ("010" and up) from control fields ("001"-"009"). Only data
                            ' fields carry two leading indicator characters, e.g. "04" followed by
                            ' the subfields gives Ind1 "0" and Ind2 "4".
                            If (line.Key > "009") Then
                                tempi1 = Mid(values, 1, 1)
                                tempi2 = Mid(values, 2, 1)
                                values = Mid(values, 3)
                            Else
                                tempi1 = ""
                                tempi2 = ""
                            End If

                            Dim authlink As String
                            ' An authority link is held as a subfield with code "_". The regex
                            ' takes the text after it up to the next control character and the
                            ' second regex removes that subfield, e.g. "\x1FaName\x1F_77" leaves
                            ' authlink "77" and values "\x1FaName".
                            If (values.Contains(Chr(31) & "_")) Then
                                authlink = Regex.Match(values, "(?<=\x1F[_])[^\p{C}]+").ToString
                                values = Regex.Replace(values, "\x1F[_][^\p{C}]+", "")
                            Else
                                authlink = ""
                            End If

                            ' Converts the display text back to stored MARC form for this tag
                            ' before it is inserted and before the summary fields are read from
                            ' it.
                            content = GlobalFunction.Disp2Marc(line.Key, values, True)

                            If (line.Key > "009") Then
                                strSQL = "insert into lib_bibdirdf(bibid, linenumber, tagid, indicator1, indicator2, subfield, authlink) "
                                strSQL += "values(:BibID, :LineNum, :TagID, :Ind1, :Ind2, :subfield, :authlink)"
                                cmd.CommandText = strSQL
                                cmd.Parameters.Clear()
                                cmd.Parameters.Add(":BibID", mainBibID)
                                ' lineNo keeps the field order of the rebuilt record; it starts at
                                ' 1 and goes up once per inserted line, leaving 0 for the leader.
                                cmd.Parameters.Add(":LineNum", lineNo)
                                cmd.Parameters.Add(":TagID", line.Key)
                                cmd.Parameters.Add(":Ind1", tempi1)
                                cmd.Parameters.Add(":Ind2", tempi2)
                                cmd.Parameters.Add(":subfield", OracleDbType.Clob, content, ParameterDirection.Input)
                                cmd.Parameters.Add(":authlink", authlink)

                                cmd.ExecuteNonQuery()
                                lineNo += 1
                            Else
                                ' The local id tag, 003 and 005 coming from the grid are dropped
                                ' because fresh values are inserted after the loop; 008 is held
                                ' back so its date can be replaced.
                                Select Case line.Key
                                    Case LibConfig.LocalTagID, "003", "005"
                                        Continue For

                                    Case "008"
                                        mainFixed = content
                                        Continue For

                                    Case Else
                                        strSQL = "insert into lib_bibdirdf(bibid, linenumber, tagid, indicator1, indicator2, subfield, authlink) "
                                        strSQL += "values(:BibID, :LineNum, :TagID, :Ind1, :Ind2, :subfield, :authlink)"
                                        cmd.CommandText = strSQL
                                        cmd.Parameters.Clear()
                                        cmd.Parameters.Add(":BibID", mainBibID)
                                        cmd.Parameters.Add(":LineNum", lineNo)
                                        cmd.Parameters.Add(":TagID", line.Key)
                                        cmd.Parameters.Add(":Ind1", "")
                                        cmd.Parameters.Add(":Ind2", "")
                                        cmd.Parameters.Add(":subfield", OracleDbType.Clob, content, ParameterDirection.Input)
                                        cmd.Parameters.Add(":authlink", authlink)

                                        cmd.ExecuteNonQuery()
                                        lineNo += 1
                                End Select
                            End If

                            ' Summary values come from subfield a (and c for 260), taken up to the
                            ' next control character. For tags that repeat, the last occurrence
                            ' wins in the summary, while each 020/022 gets its own ISBN/ISSN row.
                            Select Case line.Key
                                Case "020", "022"
                                    mainISN = Regex.Match(content, "(?<=\x1F[a])[^\p{C}]+").ToString.Trim
                                    ' Continue For here moves on to the next occurrence of the
                                    ' tag, so an ISBN/ISSN line without subfield a adds no
                                    ' lib_bibisbn row.
                                    If (mainISN = "") Then Continue For

                                    strSQL = "insert into lib_bibisbn(bibid, tagid, isbnissn) "
                                    strSQL += "values(:BibID, :TagID, :ISN)"
                                    cmd.CommandText = strSQL
                                    cmd.Parameters.Clear()
                                    cmd.Parameters.Add(":BibID", mainBibID)
                                    cmd.Parameters.Add(":TagID", line.Key)
                                    cmd.Parameters.Add(":ISN", mainISN)
                                    cmd.ExecuteNonQuery()

                                Case "245"
                                    mainTitle = Regex.Match(content, "(?<=\x1F[a])[^\p{C}]+").ToString.Trim
                                    ' Leading and trailing full stops are trimmed, e.g. "History
                                    ' of art." becomes "History of art".
                                    mainTitle = mainTitle.Trim("."c)

                                Case "100", "110", "111", "130"
                                    mainAuth = Regex.Match(content, "(?<=\x1F[a])[^\p{C}]+").ToString.Trim
                                    mainAuth = mainAuth.Trim("."c)

                                Case "250"
                                    mainEd = Regex.Match(content, "(?<=\x1F[a])[^\p{C}]+").ToString.Trim
                                    mainEd = mainEd.Trim("."c)

                                Case "260"
                                    mainPlace = Regex.Match(content, "(?<=\x1F[a])[^\p{C}]+").ToString.Trim
                                    mainPlace = mainPlace.Trim("."c)

                                    mainYear = Regex.Match(content, "(?<=\x1F[c])[^\p{C}]+").ToString.Trim
                                    mainYear = mainYear.Trim("."c)

                            End Select

                        Next
                    End If
                Next

                e.Window.Progress = 50

                e.Window.Message = getMessage("เพิ่มเขตข้อมูลควบคุม")

                ' When the local id tag is a data field the bib id goes in subfield a; as a
                ' control field it is stored bare.
                If (LibConfig.LocalTagID > "009") Then
                    content = Chr(31) & "a" & mainBibID
                Else
                    content = mainBibID
                End If

                strSQL = "insert into lib_bibdirdf(bibid, linenumber, tagid, indicator1, indicator2, subfield) "
                strSQL += "values(:BibID, :LineNum, :TagID, :Ind1, :Ind2, :subfield)"
                cmd.CommandText = strSQL
                cmd.Parameters.Clear()
                cmd.Parameters.Add(":BibID", mainBibID)
                cmd.Parameters.Add(":LineNum", lineNo)
                cmd.Parameters.Add(":TagID", LibConfig.LocalTagID)
                cmd.Parameters.Add(":Ind1", "")
                cmd.Parameters.Add(":Ind2", "")
                cmd.Parameters.Add(":subfield", OracleDbType.Clob, content, ParameterDirection.Input)
                cmd.ExecuteNonQuery()
                lineNo += 1

                cmd.Parameters.Clear()

                ' Tag 003 is always set to LibConfig.OrgCode, whatever the main or merge record
                ' held.
                strSQL = "insert into lib_bibdirdf(bibid, linenumber, tagid, indicator1, indicator2, subfield) "
                strSQL += "values(:BibID, :LineNum, :TagID, :Ind1, :Ind2, :subfield)"
                cmd.CommandText = strSQL
                cmd.Parameters.Clear()
                cmd.Parameters.Add(":BibID", mainBibID)
                cmd.Parameters.Add(":LineNum", lineNo)
                cmd.Parameters.Add(":TagID", "003")
                cmd.Parameters.Add(":Ind1", "")
                cmd.Parameters.Add(":Ind2", "")
                cmd.Parameters.Add(":subfield", OracleDbType.Clob, LibConfig.OrgCode, ParameterDirection.Input)
                cmd.ExecuteNonQuery()
                lineNo += 1

                cmd.Parameters.Clear()

                ' Tag 005 gets the server timestamp taken at the start, so it marks this merge as
                ' the latest change.
                strSQL = "insert into lib_bibdirdf(bibid, linenumber, tagid, indicator1, indicator2, subfield) "
                strSQL += "values(:BibID, :LineNum, :TagID, :Ind1, :Ind2, :subfield)"
                cmd.CommandText = strSQL
                cmd.Parameters.Clear()
                cmd.Parameters.Add(":BibID", mainBibID)
                cmd.Parameters.Add(":LineNum", lineNo)
                cmd.Parameters.Add(":TagID", "005")
                cmd.Parameters.Add(":Ind1", "")
                cmd.Parameters.Add(":Ind2", "")
                cmd.Parameters.Add(":subfield", OracleDbType.Clob, lastUpdate, ParameterDirection.Input)
                cmd.ExecuteNonQuery()
                lineNo += 1

                cmd.Parameters.Clear()

                strSQL = "insert into lib_bibdirdf(bibid, linenumber, tagid, indicator1, indicator2, subfield) "
                strSQL += "values(:BibID, :LineNum, :TagID, :Ind1, :Ind2, :subfield)"
                cmd.Parameters.Add(New OracleParameter("DATA", OracleDbType.Clob, curDate & mainFixed.Substring(6), ParameterDirection.Input))
                cmd.CommandText = strSQL
                cmd.Parameters.Clear()
                cmd.Parameters.Add(":BibID", mainBibID)
                cmd.Parameters.Add(":LineNum", lineNo)
                cmd.Parameters.Add(":TagID", "008")
                cmd.Parameters.Add(":Ind1", "")
                cmd.Parameters.Add(":Ind2", "")
                ' The first six characters of the held 008 are replaced by today's yyMMdd and the
                ' rest is kept. If the main record had no 008, mainFixed is empty and Substring(6)
                ' throws, so the Catch rolls the merge back.
                cmd.Parameters.Add(":subfield", OracleDbType.Clob, curDate & mainFixed.Substring(6), ParameterDirection.Input)
                cmd.ExecuteNonQuery()
                lineNo += 1

                cmd.Parameters.Clear()

                e.Window.Progress = 60

                e.Window.Message = getMessage("ปรับปรุงข้อมูลเบื้องต้น")

                ' The summary row in lib_bibinfo is refreshed from the values read during the
                ' rebuild; any that were not found are written as empty strings.
                strSQL = "update lib_bibinfo set title=:Title, author=:Author, publisher=:Publisher, pubbeyear=:PubYear, edition=:Edition "
                strSQL += "where bibid=:BibID "
                cmd.CommandText = strSQL
                cmd.Parameters.Clear()
                cmd.Parameters.Add(":Title", mainTitle)
                cmd.Parameters.Add(":Author", mainAuth)
                cmd.Parameters.Add(":Publisher", mainPlace)
                cmd.Parameters.Add(":PubYear", mainYear)
                cmd.Parameters.Add(":Edition", mainEd)
                cmd.Parameters.Add(":BibID", mainBibID)
                cmd.ExecuteNonQuery()

                ' Remove temp bib.
                strSQL = "update lib_bibinfo set bibstatusid='0' where bibid=:BibID "
                ' Status '0' hides the merge record from findBib's bibstatusid='1' filter without
                ' deleting its rows.
                cmd.CommandText = strSQL
                cmd.Parameters.Clear()
                cmd.Parameters.Add(":BibID", mergeBibID)
                cmd.ExecuteNonQuery()

                e.Window.Progress = 70

                ' Copy bib to main bib.
                e.Window.Message = getMessage("ถ่ายโอนรายการทรัพยากร")

                ' Each item of the merge record is moved to the main record in barcode order, so
                ' copy numbers are assigned in that order.
                strSQL = "select itemid, unit from lib_item where bibid=:BibID order by barcode"
                cmd.CommandText = strSQL
                cmd.Parameters.Clear()
                cmd.Parameters.Add(":BibID", mergeBibID)
                dr = cmd.ExecuteReader

                Do While dr.Read
                    Dim maxCopy As Integer

                    ' Copy numbers count per unit: the next number is the main record's highest
                    ' copy for the same trimmed, lower-case unit plus one, and items with blank
                    ' units are numbered among themselves.
                    If (dr("unit").ToString.ToLower.Trim = "") Then
                        strSQL = "select nvl(max(copy), 0) from lib_item where bibid=:BibID and trim(lower(unit)) is null "
                        cmd.CommandText = strSQL
                        cmd.Parameters.Clear()
                        cmd.Parameters.Add(":BibID", mainBibID)
                    Else
                        strSQL = "select nvl(max(copy), 0) from lib_item where bibid=:BibID and trim(lower(unit))=:Unit "
                        cmd.CommandText = strSQL
                        cmd.Parameters.Clear()
                        cmd.Parameters.Add(":BibID", mainBibID)
                        cmd.Parameters.Add(":Unit", dr("unit").ToString.ToLower.Trim)
                    End If
                    ' nvl(max(copy), 0) returns 0 when the main record has no item with this unit,
                    ' so the first moved item becomes copy 1; e.g. a highest copy of 2 for unit
                    ' "v.1" makes the moved item copy 3.
                    maxCopy = CType(cmd.ExecuteScalar, Integer)

                    strSQL = "update lib_item set bibid=:BibID, copy=:Copy where itemid=:ItemID "
                    cmd.CommandText = strSQL
                    cmd.Parameters.Clear()
                    cmd.Parameters.Add(":BibID", mainBibID)
                    cmd.Parameters.Add(":Copy", maxCopy + 1)
                    cmd.Parameters.Add(":ItemID", CType(dr("itemid"), Object).ToString)
                    cmd.ExecuteNonQuery()
                Loop
                dr.Close()

                e.Window.Progress = 80

                ' The connection is closed only after a successful commit; the Catch closes it
                ' after a rollback.
                trans.Commit()

                db.CloseConn()
            Catch ex As Exception
                MessageBox.Show( _
                    String.Format("{0}.{1}.{2}.{3}", "02", formID, 3, "2") & vbNewLine & ex.Message, _
                    "", MessageBoxButtons.OK, MessageBoxIcon.Warning)

                trans.Rollback()

                db.CloseConn()

                Exit Sub
            End Try

            ' History and index updates run after the commit, outside the transaction, so a
            ' failure here does not undo the merge.
            GlobalFunction.saveBibHistory(mainBibID, 4)
            GlobalFunction.saveBibHistory(mergeBibID, 3)

            ' Update index
            e.Window.Message = getMessage("ปรับปรุงดรรชนีสืบค้น")
            ' Both records are reindexed: the main record for its new content and the merge record
            ' for its retired state.
            Dim msgList As New List(Of String)
            msgList.AddRange(GlobalFunction.UpdateIndex(mainBibID).Message.ToArray)
            msgList.AddRange(GlobalFunction.UpdateIndex(mergeBibID).Message.ToArray)

            e.Window.Progress = 100

        Else
            MessageBox.Show( _
                        String.Format("{0}.{1}.{2}.{3}", "02", formID, 3, "1") & vbNewLine & db.GetError, _
                        "", MessageBoxButtons.OK, MessageBoxIcon.Warning)

            Exit Sub
        End If

        e.Result = True
    End Sub

    ''' <summary>
    ''' Pressing Enter in an id box acts like its load button.
    ''' </summary>
    Private Sub tstMainBib_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tstMainBib.KeyUp
        If (e.KeyCode = Keys.Enter) Then tsbMainLoad_Click(tsbMainLoad, New System.EventArgs)
    End Sub

    Private Sub tstMergeBib_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tstMergeBib.KeyUp
        If (e.KeyCode = Keys.Enter) Then tsbMergeLoad_Click(tsbMergeLoad, New System.EventArgs)
    End Sub

    ''' <summary>
    ''' A single selection from the bibliography search fills the id box and loads that record at
    ''' once.
    ''' </summary>
    Private Sub tsbMainSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbMainSearch.Click
        Dim frm As New FrmSearch
        frm.getForm(SearchFrom.bibliography, "", SelectMode.singleMode)
        If (frm.ShowDialog = Windows.Forms.DialogResult.OK) Then
            tstMainBib.Text = frm.getBibID
            tsbMainLoad_Click(tsbMainLoad, New System.EventArgs)
        End If
    End Sub

    ''' <summary>
    ''' An empty or blank id is ignored; otherwise the trimmed id is loaded into the main side.
    ''' </summary>
    Private Sub tsbMainLoad_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbMainLoad.Click
        If (tstMainBib.Text.Trim = "") Then Exit Sub
        findBib(tstMainBib.Text.Trim, True)
    End Sub

    Private Sub tsbMergeSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbMergeSearch.Click
        Dim frm As New FrmSearch
        frm.getForm(SearchFrom.bibliography, "", SelectMode.singleMode)
        If (frm.ShowDialog = Windows.Forms.DialogResult.OK) Then
            tstMergeBib.Text = frm.getBibID
            tsbMergeLoad_Click(tsbMergeLoad, New System.EventArgs)
        End If
    End Sub

    ''' <summary>
    ''' Same as the main side, but loads into the merge grid and dropdown.
    ''' </summary>
    Private Sub tsbMergeLoad_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbMergeLoad.Click
        If (tstMergeBib.Text.Trim = "") Then Exit Sub
        findBib(tstMergeBib.Text.Trim, False)
    End Sub

    Private Sub btnMerge_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMerge.Click
        ' Checking the row count and the loaded id stops a merge when the typed id never loaded.
        If (tstMainBib.Text.Trim = "" OrElse dgvMain.Rows.Count = 0 OrElse tstMainBib.Text.Trim <> CStr(tstMainBib.Tag)) Then
            MessageBox.Show(getMessage("โปรดเลือกระเบียนหลัก"), "", _
                    MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' The merge side also needs a loaded id that matches the box, and it must differ from the
        ' main id so a record cannot be merged into itself.
        If (tstMergeBib.Text.Trim = "" OrElse dgvMerge.Rows.Count = 0 OrElse tstMergeBib.Text.Trim <> CStr(tstMergeBib.Tag) OrElse tstMergeBib.Text.Trim = tstMainBib.Text.Trim) Then
            MessageBox.Show(getMessage("โปรดเลือกระเบียนรอง"), "", _
                    MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' The user confirms with the merge id shown first and the main id second.
        If (MessageBox.Show(getMessage("คุณต้องการผนวก ""{0}"" เข้ากับ ""{1}"" ใช่หรือไม่", tstMergeBib.Text.Trim, tstMainBib.Text.Trim), "", _
                    MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> Windows.Forms.DialogResult.Yes) Then
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor

        ' EndEdit commits any cell still being edited, so a just-toggled checkbox is read with its
        ' new value.
        dgvMain.EndEdit()
        dgvMerge.EndEdit()

        ' Checked merge lines are added to the end of the main grid unless a main line already has
        ' the same tag and the same trimmed data; e.g. an identical subject line is added once
        ' only.
        For Each gvrMerge As DataGridViewRow In dgvMerge.Rows
            If (CBool(gvrMerge.Cells(ColSCheck.Name).Value)) Then
                ' Check for match tag
                If (dgvMain.Rows.Cast(Of DataGridViewRow).Any( _
                    Function(r) _
                        r.Cells(ColMTag.Name).Value.Equals(gvrMerge.Cells(ColSTag.Name).Value) AndAlso _
                        CType(r.Cells(ColMData.Name).Value, String).Trim = _
                        CType(gvrMerge.Cells(ColSData.Name).Value, String).Trim _
                        )) Then
                    Continue For
                End If

                dgvMain.Rows.Add( _
                    CType(gvrMerge.Cells(ColSTag.Name).Value, String), _
                    CType(gvrMerge.Cells(ColSInd1.Name).Value, String), _
                    CType(gvrMerge.Cells(ColSInd2.Name).Value, String), _
                    CType(gvrMerge.Cells(ColSData.Name).Value, String), _
                    CType(gvrMerge.Cells(ColSAuth.Name).Value, String))
            End If
        Next

        ' The main grid, now holding the added lines, is serialised to MARC text. This is the only
        ' record content passed to mergeBibRecord; the merge grid is not sent.
        Dim mainBib As String = GlobalFunction.worksheet2Marc(dgvMain, ColMTag, ColMInd1, ColMInd2, ColMData, ColMAuth)

        ' Loading.Show passes the two ids and mainBib as the argument list and returns the
        ' e.Result set by mergeBibRecord.
        If (Loading.Show(AddressOf mergeBibRecord, "กำลังผนวกระเบียน ...", _
                            tstMainBib.Text.Trim, tstMergeBib.Text.Trim, _
                            mainBib)) Then

            MessageBox.Show(getMessage("บันทึกข้อมูลเรียบร้อยแล้ว"), "", _
                            MessageBoxButtons.OK, MessageBoxIcon.Information)

            ' After a successful merge the merge side is emptied, because that record is now
            ' retired.
            tstMergeBib.Text = ""
            tsdMergeItem.DropDownItems.Clear()
            tsdMergeItem.Text = getMessage("รายการทรัพยากร ({0})", tsdMergeItem.DropDownItems.Count)
            dgvMerge.Rows.Clear()
        End If

        ' The main record is always reloaded, even after a failed merge, so the grid shows what
        ' the database now holds and not the lines added above.
        findBib(tstMainBib.Text.Trim, True)

        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Hides the checkbox on merge lines whose tag is not marked repeatable in dtTagMerge.
    ''' </summary>
    Private Sub dgvMerge_CellPainting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles dgvMerge.CellPainting
        ' Ignoring the column and row headers
        If (e.ColumnIndex = -1 OrElse e.RowIndex = -1) Then Exit Sub

        ' Check if the cell is the proper column 
        If (dgvMerge.Columns(e.ColumnIndex).Name = "ColSCheck") Then
            Dim tag As String = dgvMerge.Rows(e.RowIndex).Cells("ColSTag").Value.ToString
            ' A tag with no repeatable='1' row gets only its background painted and Handled set,
            ' so no checkbox is drawn; the cell's value still holds whatever findBib set.
            If (dtTagMerge.Select("tagid='" & tag & "' and repeatable='1' ").Length = 0) Then

                e.PaintBackground(e.CellBounds, True)
                e.Handled = True
            End If

        End If

    End Sub

End Class
