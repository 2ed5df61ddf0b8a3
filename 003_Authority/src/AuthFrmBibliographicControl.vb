' Lists the records controlled by one authority heading (other authority records, bibliographic
' records or journal articles) and shows the tag lines of whichever listed record is clicked. The
' constructor fills the list: when the PararelAuth setting is "False" it uses LoadLink, and
' otherwise it builds an Oracle connection to a second server and uses LoadLink2. A click in the
' list calls either FcLoadData or the local Load_Control_Data2/Load_Control_Header2, then
' Show_Data fills the detail grid. The methods share the class fields strSQL, dt, Da, Conn and
' DT_Header, so each call overwrites what the previous one left there.
Imports BelsaVik

Public Class AuthFrmBibliographicControl
    Dim strSQL As String
    Dim dt As DataTable
    Dim FCLD As New FcLoadData
    Dim SubfieldCode As String = BelsaVik.Library.LibConfig.SubfieldCode
    Dim OrgCode As String = BelsaVik.Library.LibConfig.OrgCode
    Dim DT_Header As DataTable
    Dim AuthorityID As String
    Dim dict As Dictionary(Of String, String)
    Dim WordLang As String = "th"
    Dim TbListTag As New Hashtable
    ''' <summary>
    ''' Selects which query branch every loader runs: "auth", "bib" or "article". Set once in the
    ''' constructor and reused on each click, so the details loaded always match the kind of record
    ''' listed.
    ''' </summary>
    Dim RecordFlag As String = "" ' auth,bib,article
    Dim Da As Oracle.ManagedDataAccess.Client.OracleDataAdapter
    Dim Dr As Oracle.ManagedDataAccess.Client.OracleDataReader
    Dim Cmd As Oracle.ManagedDataAccess.Client.OracleCommand
    Dim Conn As New Oracle.ManagedDataAccess.Client.OracleConnection
    ''' <summary>
    ''' Compared only to the exact string "False"; any other value, including "false" or an empty
    ''' string, takes the second-server path.
    ''' </summary>
    Dim IsParaell As String = BelsaVik.Library.LibConfig.PararelAuth
    Dim DB2 As String = BelsaVik.Library.LibConfig.DB2
    Dim Server2 As String = BelsaVik.Library.LibConfig.Server2
    ''' <summary>
    ''' Type "4" makes the bib and article queries match every authority linked through
    ''' LIB_AUTHSUBDIVISIONCONTROL instead of the single AuthorityID. The constructor overwrites
    ''' this default.
    ''' </summary>
    Dim AuthorityTypeID As String = "2"
    ''' <summary>
    ''' Comma-separated, quoted AUTHID literals built in the constructor for type "4" on the
    ''' second-server path. It is inserted straight into an IN (...) clause.
    ''' </summary>
    Dim ListSubdivision As String = ""

    Public Sub New(ByVal flag As String, ByVal auth_id As String, ByVal type_id As String)
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        AuthorityID = auth_id
        AuthorityTypeID = type_id
        RecordFlag = flag
        ' Conn is replaced only on the second-server branch. LoadLink never uses Conn, so leaving
        ' the default instance there is enough.
        If IsParaell = "False" Then
            LoadLink(auth_id, RecordFlag) ' Load ระเบียน Link
        Else
            Dim Str2 As String = "Data Source=(DESCRIPTION=" + "(ADDRESS_LIST=(ADDRESS=(PROTOCOL=TCP)(HOST=" + Server2 + ")(PORT=1521)))" + "(CONNECT_DATA=(SERVER=SHARE)" + "(SERVICE_NAME=" + DB2 + ")));User Id=dbalib;Password=YOUR_PASSWORD;"
            Conn = New Oracle.ManagedDataAccess.Client.OracleConnection(Str2)
            ' The subdivision IDs are read here through DbExecute and then embedded as literals,
            ' because the bib and article queries in LoadLink2 run over Conn. Those queries cannot
            ' use the subquery that LoadLink uses.
            If AuthorityTypeID = "4" Then
                strSQL = "select AUTHID from LIB_AUTHSUBDIVISIONCONTROL where SUBDIVISIONID = '" & Replace(auth_id, "'", "''") & "'"
                Dim d As New BelsaVik.Database.DbExecute
                Dim d1 As DataTable = d.GetRows(strSQL)
                Dim buff As String = ""
                For Each r As DataRow In d1.Rows
                    ' Each ID has its quotes doubled and gains a leading comma. For rows A1 and
                    ' B'2, buff becomes ",'A1','B''2'" and Substring(1) drops the first comma to
                    ' give "'A1','B''2'". With no rows, ListSubdivision stays "".
                    buff += ",'" & Replace(r("authid").ToString, "'", "''") & "'"
                Next
                If buff.Length > 0 Then
                    ListSubdivision = buff.Substring(1).ToString
                End If
            End If
            LoadLink2(auth_id, RecordFlag) ' Load ระเบียน Link        
        End If
    End Sub
    ''' <summary>
    ''' Fills the detail grid from columns 0 to 3 of dt. The fourth column has character code 31
    ''' turned back into SubfieldCode, which undoes the replace done in the "auth" query of
    ''' Load_Control_Data2. An exception on any row ends the loop silently and keeps the rows added
    ''' so far.
    ''' </summary>
    Public Sub Show_Data(ByVal dt As DataTable)
        dgvControlRec.Rows.Clear()
        Try
            For Each dr As DataRow In dt.Rows
                dgvControlRec.Rows.Add(dr(0).ToString, dr(1).ToString, dr(2).ToString, dr(3).ToString.Replace(ChrW(31), SubfieldCode).ToString)
            Next
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Runs every query through DbExecute. For type "4" it matches authorities through a subquery
    ''' on LIB_AUTHSUBDIVISIONCONTROL. The "auth" case ignores AuthorityTypeID and always lists
    ''' authorities under the given subdivision ID.
    ''' </summary>
    Public Sub LoadLink(ByVal auth_id As String, ByVal Link_flag As String)
        dgvLinkBIB.Rows.Clear()
        Dim str1 As String = ""
        Select Case Link_flag
            Case "auth"
                Me.Text = "รายการระเบียนหลักฐานที่ถูกควบคุม"
                strSQL = " select AUTHID as CONTROLID, AUTHVIEWOPAC as CONTROLTITLE, AUTHVIEWCATALOG, AUTHTAG"
                strSQL += " from LIB_AUTHMAIN"
                strSQL += " where AUTHID in (select AUTHID from LIB_AUTHSUBDIVISIONCONTROL where SUBDIVISIONID = '" & Replace(auth_id, "'", "''") & "')"
                strSQL += " order by AUTHVIEWOPAC ASC"
                str1 = "Authority record"
            Case "bib"
                Me.Text = "รายการระเบียนบรรณานุกรมที่ถูกควบคุม"
                strSQL = "select BIBID as CONTROLID, BIBTITLE as CONTROLTITLE"
                strSQL += " from VIEW_LINKBIB "
                If AuthorityTypeID = "4" Then
                    strSQL += " where AUTHID in (select AUTHID from LIB_AUTHSUBDIVISIONCONTROL where SUBDIVISIONID = '" & Replace(auth_id, "'", "''") & "')"
                Else
                    strSQL += " where AUTHID = '" & Replace(auth_id, "'", "''") & "'"
                End If
                strSQL += " order by BIBTITLE ASC"
                str1 = "Bibliographic record"
            Case "article"
                Me.Text = "รายการระเบียนบทความวารสารที่ถูกควบคุม"
                strSQL = "select a.JMARCID as CONTROLID, a.TITLE as CONTROLTITLE"
                strSQL += " from LIB_SRLJFILTER a, VIEW_LINKJN b"
                If AuthorityTypeID = "4" Then
                    strSQL += " where b.AUTHID in (select AUTHID from LIB_AUTHSUBDIVISIONCONTROL where SUBDIVISIONID = '" & Replace(auth_id, "'", "''") & "')"
                Else
                    strSQL += " where b.AUTHID = '" & Replace(auth_id, "'", "''") & "'"
                End If
                strSQL += " and a.JMARCID = b.JMARCID"
                strSQL += " order by a.TITLE ASC"
                str1 = "Article record"
        End Select
        Dim d As New BelsaVik.Database.DbExecute
        ' Stores the result in the shared dt field rather than a local, so later code that reads
        ' dt sees this list until it is overwritten.
        dt = d.GetRows(strSQL)
        dgvLinkBIB.Rows.Clear()
        For Each r As DataRow In dt.Rows
            dgvLinkBIB.Rows.Add(r("CONTROLID").ToString, r("CONTROLTITLE").ToString)
        Next
        ' The group caption counts the rows actually added, e.g. three bib rows give
        ' "Bibliographic record (3)". An empty result gives "(0)".
        grbListControl.Text = str1 + " (" + dgvLinkBIB.Rows.Count.ToString + ")"
    End Sub
    ''' <summary>
    ''' Same branches as LoadLink, but only the "auth" case still uses DbExecute. The "bib" and
    ''' "article" cases query the second server through Conn, using ListSubdivision in place of the
    ''' subquery.
    ''' </summary>
    Public Sub LoadLink2(ByVal auth_id As String, ByVal Link_flag As String)
        dgvLinkBIB.Rows.Clear()
        Dim str1 As String = ""
        Select Case Link_flag
            Case "auth"
                Me.Text = "รายการระเบียนหลักฐานที่ถูกควบคุม"
                strSQL = " select AUTHID as CONTROLID, AUTHVIEWOPAC as CONTROLTITLE, AUTHVIEWCATALOG, AUTHTAG"
                strSQL += " from LIB_AUTHMAIN"
                strSQL += " where AUTHID in (select AUTHID from LIB_AUTHSUBDIVISIONCONTROL where SUBDIVISIONID = '" & Replace(auth_id, "'", "''") & "')"
                strSQL += " order by AUTHVIEWOPAC ASC"
                str1 = "Authority record"

                Dim d As New BelsaVik.Database.DbExecute
                dt = d.GetRows(strSQL)
            Case "bib"
                Me.Text = "รายการระเบียนบรรณานุกรมที่ถูกควบคุม"
                strSQL = "select BIBID as CONTROLID, BIBTITLE as CONTROLTITLE"
                strSQL += " from VIEW_LINKBIB "
                If AuthorityTypeID = "4" Then
                    ' An empty ListSubdivision becomes "IN (NULL)", which matches no row under SQL
                    ' comparison rules, so an authority with no subdivision links lists nothing
                    ' and the query does not fail.
                    strSQL += " where AUTHID in (" & If(ListSubdivision = "", "NULL", ListSubdivision) & ")"
                Else
                    strSQL += " where AUTHID = '" & Replace(auth_id, "'", "''") & "'"
                End If
                strSQL += " order by BIBTITLE ASC"
                str1 = "Bibliographic record"

                ' Opens only if closed. The Finally block closes it again even when Fill throws,
                ' so the next branch or click starts from a closed connection.
                If Conn.State = ConnectionState.Closed Then
                    Conn.Open()
                End If
                Da = New Oracle.ManagedDataAccess.Client.OracleDataAdapter(strSQL, Conn)
                Dim Ds1290 As New DataSet
                Try
                    Da.Fill(Ds1290, "ListBib")
                Finally
                    Conn.Close()
                End Try
                ' Fill names the table "ListBib", and it is read back by that same name. Changing
                ' one without the other leaves dt as Nothing and fails in the loop below.
                dt = Ds1290.Tables("ListBib")
            Case "article"
                Me.Text = "รายการระเบียนบทความวารสารที่ถูกควบคุม"
                strSQL = "select a.JMARCID as CONTROLID, a.TITLE as CONTROLTITLE"
                strSQL += " from LIB_SRLJFILTER a, VIEW_LINKJN b"
                If AuthorityTypeID = "4" Then
                    strSQL += " where b.AUTHID in (" & If(ListSubdivision = "", "NULL", ListSubdivision) & ")"
                Else
                    strSQL += " where b.AUTHID = '" & Replace(auth_id, "'", "''") & "'"
                End If
                strSQL += " and a.JMARCID = b.JMARCID"
                strSQL += " order by a.TITLE ASC"
                str1 = "Article record"

                If Conn.State = ConnectionState.Closed Then
                    Conn.Open()
                End If
                Da = New Oracle.ManagedDataAccess.Client.OracleDataAdapter(strSQL, Conn)
                Dim Ds1290 As New DataSet
                Try
                    Da.Fill(Ds1290, "ListArticle")
                Finally
                    Conn.Close()
                End Try
                dt = Ds1290.Tables("ListArticle")
        End Select
        dgvLinkBIB.Rows.Clear()
        For Each r As DataRow In dt.Rows
            dgvLinkBIB.Rows.Add(r("CONTROLID").ToString, r("CONTROLTITLE").ToString)
        Next
        grbListControl.Text = str1 + " (" + dgvLinkBIB.Rows.Count.ToString + ")"
    End Sub
    ''' <summary>
    ''' Loads the clicked record's tag lines and header using the same source split as the
    ''' constructor. The record ID comes from column 0 of the list, which LoadLink or LoadLink2
    ''' filled with CONTROLID.
    ''' </summary>
    Private Sub dgvLinkBIB_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvLinkBIB.CellClick
        ' Guards against a click with no current row or an empty ID cell, so ToString below is
        ' never called on Nothing.
        If dgvLinkBIB.CurrentRow Is Nothing OrElse dgvLinkBIB.CurrentRow.Cells(0).Value Is Nothing Then
            Exit Sub
        End If
        Dim rec_id As String = dgvLinkBIB.CurrentRow.Cells(0).Value.ToString
        DT_Header = New DataTable("DT_Header")
        DT_Header.Columns.Add("HeaderTextTh", GetType(String))
        DT_Header.Columns.Add("HeaderTextEn", GetType(String))
        DT_Header.Columns.Add("HeaderDetail", GetType(String))
        Dim dt As DataTable
        If IsParaell = "False" Then
            dt = FCLD.Load_Control_Data(RecordFlag, rec_id)
            DT_Header = FCLD.Load_Control_Header(RecordFlag, rec_id)
            Show_Data(dt)
        Else
            dt = Load_Control_Data2(RecordFlag, rec_id)
            DT_Header = Load_Control_Header2(RecordFlag, rec_id)
            Show_Data(dt)
        End If
    End Sub
    ''' <summary>
    ''' Returns rows shaped TAGID, INDICATOR1, INDICATOR2, SUBFIELD, AUTHLINK, which Show_Data reads
    ''' by position. A flag that matches no case leaves the shared dt unchanged, so the previously
    ''' loaded table is returned.
    ''' </summary>
    Public Function Load_Control_Data2(ByVal flag As String, ByVal rec_id As String) As DataTable
        Select Case flag
            Case "auth"
                strSQL = "select acctag as TAGID, accindc1 as INDICATOR1, accindc2 as INDICATOR2, acccontent as SUBFIELD, authid as AUTHLINK"
                strSQL += " from lib_authaccessory"
                strSQL += " where authid = '" & Replace(rec_id, "'", "''") & "'"
                strSQL += " union"
                strSQL += " select reftag as TAGID, refindc1 as INDICATOR1, refindc2 as INDICATOR2, refcontent as SUBFIELD, authid as AUTHLINK"
                strSQL += " from lib_authseealso"
                strSQL += " where authid = '" & Replace(rec_id, "'", "''") & "'"
                strSQL += " union"
                ' The main heading line is stored with SubfieldCode as its separator. Replacing
                ' that with character code 31 gives it the same form as the other two selects, so
                ' Show_Data can treat every row alike. UNION also drops exact duplicate lines, and
                ' with no ORDER BY the row order is left to the database.
                strSQL += " select AUTHTAG as TAGID, AUTHINDC1 as INDICATOR1, AUTHINDC2 as INDICATOR2, replace(AUTHVIEWCATALOG, '" & SubfieldCode & "', '" & ChrW(31) & "') as SUBFIELD, AUTHID as AUTHLINK"
                strSQL += " from LIB_AUTHMAIN"
                strSQL += " where AUTHID = '" & Replace(rec_id, "'", "''") & "'"
                Dim d As New BelsaVik.Database.DbExecute
                dt = d.GetRows(strSQL)
            Case "bib"
                strSQL = "select  TAGID, INDICATOR1, INDICATOR2, SUBFIELD, AUTHLINK  "
                strSQL += " from LIB_BIBDIRDF"
                strSQL += " where BIBID = '" & Replace(rec_id, "'", "''") & "'"
                ' LINENUMBER keeps the tags in the stored record's sequence, unlike the unordered
                ' "auth" union.
                strSQL += " order by LINENUMBER ASC"

                If Conn.State = ConnectionState.Closed Then
                    Conn.Open()
                End If
                Da = New Oracle.ManagedDataAccess.Client.OracleDataAdapter(strSQL, Conn)
                Dim Ds1290 As New DataSet
                Try
                    Da.Fill(Ds1290, "ListBib")
                Finally
                    Conn.Close()
                End Try
                dt = Ds1290.Tables("ListBib")
            Case "article"
                strSQL = "select  TAGID, INDICATOR1, INDICATOR2, SUBFIELD, AUTHLINK  "
                strSQL += " from LIB_SRLJTAGLIST"
                strSQL += " where JMARCID = '" & Replace(rec_id, "'", "''") & "'"
                strSQL += " order by LINENUMBER ASC"

                If Conn.State = ConnectionState.Closed Then
                    Conn.Open()
                End If
                Da = New Oracle.ManagedDataAccess.Client.OracleDataAdapter(strSQL, Conn)
                Dim Ds1290 As New DataSet
                Try
                    Da.Fill(Ds1290, "ListArticle")
                Finally
                    Conn.Close()
                End Try
                dt = Ds1290.Tables("ListArticle")
        End Select

        Return dt
    End Function
    ''' <summary>
    ''' Builds a small three-column table of Thai label, English label and value for the clicked
    ''' record. It also assigns the shared DT_Header field and returns it. When no row matches, the
    ''' table keeps its columns but has no rows.
    ''' </summary>
    Public Function Load_Control_Header2(ByVal flag As String, ByVal rec_id As String) As DataTable
        DT_Header = New DataTable("DT_Header")
        DT_Header.Columns.Add("HeaderTextTh", GetType(String))
        DT_Header.Columns.Add("HeaderTextEn", GetType(String))
        DT_Header.Columns.Add("HeaderDetail", GetType(String))
        Select Case flag
            Case "auth"
                strSQL = "select authviewopac "
                strSQL += " from lib_authmain"
                strSQL += " where authid = '" & Replace(rec_id, "'", "''") & "'"
                Dim d As New BelsaVik.Database.DbExecute
                dt = d.GetRows(strSQL)
                If dt.Rows.Count > 0 Then
                    ' Only the first row is used, so duplicate authid rows would add just one
                    ' heading.
                    DT_Header.Rows.Add("รายการหลัก", "Heading", dt.Rows(0).Item("authviewopac").ToString)
                End If
            Case "bib"
                strSQL = "select bibid, title, author"
                strSQL += " from lib_bibfilter"
                strSQL += " where bibid = '" & Replace(rec_id, "'", "''") & "'"

                If Conn.State = ConnectionState.Closed Then
                    Conn.Open()
                End If
                Da = New Oracle.ManagedDataAccess.Client.OracleDataAdapter(strSQL, Conn)
                Dim Ds1290 As New DataSet
                Try
                    Da.Fill(Ds1290, "ListBib")
                Finally
                    Conn.Close()
                End Try
                dt = Ds1290.Tables("ListBib")

                If dt.Rows.Count > 0 Then
                    DT_Header.Rows.Add("ชื่อหนังสือ", "Title", dt.Rows(0).Item("title").ToString)
                    DT_Header.Rows.Add("ผู้แต่ง", "Author", dt.Rows(0).Item("author").ToString)
                End If
            Case "article"
                strSQL = "select jmarcid, title, author, source"
                strSQL += " from lib_srljfilter"
                strSQL += " where jmarcid = '" & Replace(rec_id, "'", "''") & "'"

                If Conn.State = ConnectionState.Closed Then
                    Conn.Open()
                End If
                Da = New Oracle.ManagedDataAccess.Client.OracleDataAdapter(strSQL, Conn)
                Dim Ds1290 As New DataSet
                Try
                    ' Reuses the table name "ListBib" for articles. That is harmless because the
                    ' DataSet is new for each call and is read back under the same name.
                    Da.Fill(Ds1290, "ListBib")
                Finally
                    Conn.Close()
                End Try
                dt = Ds1290.Tables("ListBib")

                If dt.Rows.Count > 0 Then
                    ' Articles get three header rows in this order: journal (source), article
                    ' title, author. Bib records get two rows: title and author.
                    DT_Header.Rows.Add("ชื่อวารสาร", "Journal title", dt.Rows(0).Item("source").ToString)
                    DT_Header.Rows.Add("ชื่อบทความ", "Article", dt.Rows(0).Item("title").ToString)
                    DT_Header.Rows.Add("ผู้แต่ง", "Author", dt.Rows(0).Item("author").ToString)
                End If
        End Select
        Return DT_Header
    End Function
    ''' <summary>
    ''' Only closes the form, and nothing loaded here is saved.
    ''' </summary>
    Private Sub btnCancle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancle.Click
        Me.Close()
    End Sub
End Class
