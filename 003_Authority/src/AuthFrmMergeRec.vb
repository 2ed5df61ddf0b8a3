' Lets a user collect other authority records in a grid and merge them into the master record
' passed to the constructor, repointing their links and retiring them. Records enter the grid
' through the search or similarity dialogs. Each one first passes CheckAppear and then
' CheckConntrolLink, and the link counts it gets are stored in grid cells that
' btnMergeAuthRec_Click reads back to decide which rewrites to run. The merge takes one of two
' paths by AuthorityTypeID: "4" works through LIB_AUTHSUBDIVISIONCONTROL, and every other type
' works through LIB_AUTHHEADINGCONTROL. Both paths rewrite dependent headings, call
' GlobalUpdateBib to move bibliographic and article links, set AUTHSTATUS '3' on retired records
' and write history through FCP. Every method shares the strSQL, Da and Conn fields, and IsParaell
' chooses between DbExecute and the second Oracle connection built in the constructor.
Imports System.IO
Imports Oracle.ManagedDataAccess.Client
Imports BelsaVik
Imports BelsaVik.Library
Imports BelsaVik.Database
Imports BelsaVik.DataGrid
Imports BelsaVik.Permission
Imports System.Windows.Forms
Imports System.ServiceModel
Imports System.ServiceModel.Description
Public Class AuthFrmMergeRec
    ''' <summary>
    ''' Master record values. The constructor sets them once and they are never reassigned, so every
    ''' merge in this form targets the same master.
    ''' </summary>
    Dim AuthorityID As String
    Dim AuthorityCatalog As String
    Dim AuthorityOPAC As String
    Dim AuthorityTag As String
    Dim AuthorityTagName As String
    Dim AuthorityTypeID As String
    Dim AuthorityTypeName As String
    Dim AuthorityINDC1 As String
    Dim AuthorityINDC2 As String
    ''' <summary>
    ''' Heading status of the master. It defaults to "0" and is replaced by the constructor's
    ''' heading_st. The merge handler sets HEADINGSTATUS to 1 only while this is still "0".
    ''' </summary>
    Dim AuthorityHdSt As String = "0"

    ''' <summary>
    ''' Shared SQL buffer. Each method overwrites it before every query, and GlobalUpdateBib
    ''' overwrites it many times while the merge handler is running, so no caller may rely on its
    ''' value after any call returns.
    ''' </summary>
    Dim strSQL As String
    ''' <summary>
    ''' Builds the SQL text for the bibliographic, article and heading control lookups used in
    ''' CheckConntrolLink.
    ''' </summary>
    Dim FCGSQL As New FcGenerateSQL
    ''' <summary>
    ''' Delimiter used to split catalog and index views into subfields. GlobalUpdateBib swaps it
    ''' with Chr(31) when it reads and writes stored subfield data.
    ''' </summary>
    Dim SubfieldCode As String = LibConfig.SubfieldCode
    Dim FCCV As New fcConvertView
    ''' <summary>
    ''' History helper. The code pairs each HoldAuthHistory call, which returns an entry id, with a
    ''' later UpdateAuthHistory call on that id that writes the description text.
    ''' </summary>
    Dim FCP As New FcProcess
    ''' <summary>
    ''' Adapter, command and connection are shared fields. Each parallel query replaces Da or Cmd,
    ''' opens Conn only if it is closed, and closes it again right after use.
    ''' </summary>
    Dim Da As OracleDataAdapter
    Dim Dr As OracleDataReader
    Dim Cmd As OracleCommand
    Dim Conn As New OracleConnection
    ''' <summary>
    ''' Compared as text with "True" in the constructor and with "False" everywhere else. Every
    ''' branch that is not "False" runs its query on Conn.
    ''' </summary>
    Dim IsParaell As String = LibConfig.PararelAuth
    Dim DB2 As String = LibConfig.DB2
    Dim Server2 As String = LibConfig.Server2
    ''' <summary>
    ''' Comma-separated list of quoted authority ids, built by the type-4 parallel path of
    ''' CheckConntrolLink. The article query later in the same call reuses it, so it must be rebuilt
    ''' before that query runs.
    ''' </summary>
    Dim ListSubdivision As String = ""
    Dim ListHeading As String = ""

    ''' <summary>
    ''' Copies the master record's identity, views, indicators and heading status into fields so the
    ''' grid handlers and the merge can read them.
    ''' </summary>
    Public Sub New(ByVal auth_id As String, ByVal type_id As String, ByVal type_name As String, ByVal auth_tag As String, ByVal tag_name As String,
                   ByVal auth_opac As String, ByVal auth_catalog As String, ByVal indc1 As String, ByVal indc2 As String, ByVal heading_st As String)
        InitializeComponent()
        Me.AuthorityID = auth_id
        Me.AuthorityCatalog = auth_catalog
        Me.AuthorityOPAC = auth_opac
        Me.AuthorityTag = auth_tag
        Me.AuthorityTagName = tag_name
        Me.AuthorityTypeName = type_name
        Me.AuthorityTypeID = type_id
        Me.AuthorityINDC1 = indc1
        Me.AuthorityINDC2 = indc2
        Me.AuthorityHdSt = heading_st
        ' Sets a fixed window caption after InitializeComponent, overriding any title set in the
        ' designer.
        Me.Text = "ผนวกระเบียนหลักฐาน"

        ' In parallel mode Conn points at Server2 and DB2 on port 1521 with a shared server. The
        ' view queries and bibliographic updates then run there, while the DbExecute queries keep
        ' their own connection.
        If IsParaell = "True" Then
            Dim StrConn As String = "Data Source=(DESCRIPTION=" _
               + "(ADDRESS_LIST=(ADDRESS=(PROTOCOL=TCP)(HOST=" + Server2 + ")(PORT=1521)))" _
               + "(CONNECT_DATA=(SERVER=SHARE)(SERVICE_NAME=" + DB2 + ")));User Id=dbalib;Password=<password>;"
            Conn = New OracleConnection(StrConn)
            If AuthorityTypeID = "4" Then
            End If
        End If

    End Sub

    ''' <summary>
    ''' Fills the description grid with six label and value rows for the master record, so the user
    ''' can see which record the others will merge into.
    ''' </summary>
    Private Sub AuthFrmMergeRec_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        dgvMainDesc.Rows.Add("Authority id ", AuthorityID)
        dgvMainDesc.Rows.Add("Authority type ", AuthorityTypeName)
        dgvMainDesc.Rows.Add("Tag ", AuthorityTag)
        dgvMainDesc.Rows.Add("Tag detail ", AuthorityTagName)
        dgvMainDesc.Rows.Add("Heading view ", AuthorityOPAC)
        dgvMainDesc.Rows.Add("MARC21 view ", AuthorityCatalog)
    End Sub

    ''' <summary>
    ''' Opens the subject search dialog with the master's type, id and tag. On OK, each returned
    ''' record that is not already in the grid is added as a checked row with its three link counts.
    ''' A record found twice is added only once.
    ''' </summary>
    Private Sub btnSearchRecord_Click(sender As Object, e As EventArgs) Handles btnSearchRecord.Click
        Dim NewForm = New AuthFrmSearchSubject(AuthorityTypeID, 1, AuthorityID, 0, AuthorityTag)
        If NewForm.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim dtbTable As DataTable = NewForm.ReturnListRec
            Dim listlink As New List(Of String)
            For Each row As DataRow In dtbTable.Rows
                Dim CheckRepeat As Boolean = CheckAppear(row("AuthID").ToString)
                If CheckRepeat = False Then
                    listlink = CheckConntrolLink(row("AuthID").ToString)
                    ' CheckConntrolLink can return an empty count. Empty counts become "0" here
                    ' because the merge handler later applies CInt to these cells, and CInt fails
                    ' on an empty string.
                    If listlink(0).ToString = "" Then
                        listlink(0) = "0"
                    End If
                    If listlink(1).ToString = "" Then
                        listlink(1) = "0"
                    End If
                    If listlink(2).ToString = "" Then
                        listlink(2) = "0"
                    End If
                    ' Column order: checkbox, tag, authority id, catalog view, then the authority,
                    ' bibliographic and article counts, then heading status. The merge handler
                    ' reads these cells by name, and this dialog's heading status column is named
                    ' HSt.
                    dgvShowSimilarity.Rows.Add(True, row("TagID").ToString, row("AuthID").ToString, row("ViewCatalog").ToString, listlink(0).ToString, listlink(1).ToString, listlink(2).ToString, row("HSt").ToString)
                End If
            Next
            ' Lets the grid repaint after what may be many rows added in a row.
            Application.DoEvents()
        End If
    End Sub

    ''' <summary>
    ''' Shows the control records of the authority in column 2 of the current row for review. The
    ''' dialog result is not used.
    ''' </summary>
    Private Sub dgvShowSimilarity_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvShowSimilarity.CellDoubleClick
        Dim NewForm = New FrmShowControlRec("auth", dgvShowSimilarity.CurrentRow.Cells(2).Value.ToString, AuthorityID)
        If NewForm.ShowDialog = Windows.Forms.DialogResult.OK Then
        End If
    End Sub

    ''' <summary>
    ''' Same flow as the search button, but the rows come from the similarity dialog opened in
    ''' "load" mode for the master's id, type, tag and OPAC view. In that dialog the heading status
    ''' column is named HDSt.
    ''' </summary>
    Private Sub btnShowSim_Click(sender As Object, e As EventArgs) Handles btnShowSim.Click
        Dim NewForm = New AuthFrmSimilarityRec(AuthorityID, AuthorityTypeID, AuthorityTag, AuthorityOPAC, "load")
        If NewForm.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim dtbTable As DataTable = NewForm.ReturnListRec
            Dim listlink As New List(Of String)
            For Each row As DataRow In dtbTable.Rows
                Dim CheckRepeat As Boolean = CheckAppear(row("AuthID").ToString)
                If CheckRepeat = False Then
                    listlink = CheckConntrolLink(row("AuthID").ToString)
                    If listlink(0).ToString = "" Then
                        listlink(0) = "0"
                    End If
                    If listlink(1).ToString = "" Then
                        listlink(1) = "0"
                    End If
                    If listlink(2).ToString = "" Then
                        listlink(2) = "0"
                    End If
                    dgvShowSimilarity.Rows.Add(True, row("TagID").ToString, row("AuthID").ToString, row("ViewCatalog").ToString, listlink(0).ToString, listlink(1).ToString, listlink(2).ToString, row("HDSt").ToString)
                End If
            Next
            Application.DoEvents()
        End If
    End Sub

    ''' <summary>
    ''' Removes every row, stepping from the last index down so that each RemoveAt still points at a
    ''' row that exists.
    ''' </summary>
    Private Sub btnDeleteAll_Click(sender As Object, e As EventArgs) Handles btnDeleteAll.Click
        Dim Count = dgvShowSimilarity.Rows.Count - 1
        For i = Count To 0 Step -1
            dgvShowSimilarity.Rows.RemoveAt(i)
        Next
    End Sub

    ''' <summary>
    ''' Removes only the checked rows. Walking backwards means removing row i shifts only rows that
    ''' were already visited, so no checked row is skipped. CBool treats an empty cell as unchecked.
    ''' </summary>
    Private Sub btnDeleteCheck_Click(sender As Object, e As EventArgs) Handles btnDeleteCheck.Click
        Dim Count = dgvShowSimilarity.Rows.Count - 1
        For i = Count To 0 Step -1
            If CBool(dgvShowSimilarity.Rows.Item(i).Cells(0).Value) Then
                dgvShowSimilarity.Rows.RemoveAt(i)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Column 8 acts as a per-row remove button. Header clicks (row index -1) and clicks in any
    ''' other column do nothing, and any exception from the removal is ignored.
    ''' </summary>
    Private Sub dgvShowSimilarity_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvShowSimilarity.CellClick
        If e.RowIndex < 0 Then Exit Sub
        Try
            Dim current_col = dgvShowSimilarity.CurrentCell.ColumnIndex
            If current_col <> 8 Then
                Exit Sub
            End If
            dgvShowSimilarity.Rows.RemoveAt(dgvShowSimilarity.CurrentRow.Index)
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Linear scan of the grid by SimMergeAuthID. Returns True on the first match, so both dialogs
    ''' skip ids that are already listed.
    ''' </summary>
    Public Function CheckAppear(ByVal auth_id As String) As Boolean
        Dim check As Boolean = False
        For Each row As DataGridViewRow In dgvShowSimilarity.Rows
            Dim dataid = row.Cells("SimMergeAuthID").Value.ToString
            If dataid = auth_id Then
                check = True
                Exit For
            End If
        Next
        Return check
    End Function

    ''' <summary>
    ''' Returns three counts as strings, in the order authority links, bibliographic links, article
    ''' links. The callers index them 0 to 2. Which tables are counted depends on whether the master
    ''' is a subdivision (type "4") or a heading record.
    ''' </summary>
    Public Function CheckConntrolLink(ByVal auth_id As String) As List(Of String)
        Dim CountAuth As String = "0"
        Dim CountBib As String = "0"
        Dim CountArticle As String = "0"
        Dim listcount As New List(Of String)
        ' Heading records: CountAuth is the number of headings whose main heading (MHID) is this
        ' record.
        If AuthorityTypeID <> "4" Then
            CountAuth = "0"
            strSQL = "select count(CPID) from LIB_AUTHHEADINGCONTROL where MHID =:AuthID"
            Dim db As New DbExecute
            CountAuth = db.GetResult(strSQL, New SQLParam(":AuthID", auth_id, OracleDbType.Varchar2, 100))
            ' With no controlled headings, the bibliographic and article counts come straight from
            ' the per-authority control views.
            If CountAuth.ToString = "0" Then
                If IsParaell = "False" Then
                    strSQL = "select controlcount from v_authbibcontrol where authid =:AuthID "
                    db = New DbExecute
                    CountBib = db.GetResult(strSQL, New SQLParam(":AuthID", auth_id, OracleDbType.Varchar2, 100))
                Else
                    ' The parallel path inlines the id with quotes doubled, because this query
                    ' goes through the shared adapter on Conn instead of through a parameterised
                    ' DbExecute call.
                    strSQL = "select controlcount from v_authbibcontrol where authid = '" & Replace(auth_id, "'", "''") & "'"
                    If Conn.State = ConnectionState.Closed Then
                        Conn.Open()
                    End If
                    Da = New OracleDataAdapter(strSQL, Conn)
                    Dim DsBib As New DataSet
                    Da.Fill(DsBib, "ListBib")
                    Conn.Close()
                    ' If the view has no row for the id, the authority controls nothing, so the
                    ' count is "0".
                    If DsBib.Tables("ListBib").Rows.Count > 0 Then
                        CountBib = DsBib.Tables("ListBib").Rows(0).Item("controlcount").ToString
                    Else
                        CountBib = "0"
                    End If
                End If
                ' An empty result string is normalised to "0" so that both counts stay numeric for
                ' the merge handler.
                If CountBib = "" Then
                    CountBib = "0"
                End If
                If IsParaell = "False" Then
                    strSQL = "select controlcount from v_authjmarccontrol where authid =:AuthID "
                    db = New DbExecute
                    CountArticle = db.GetResult(strSQL, New SQLParam(":AuthID", auth_id, OracleDbType.Varchar2, 100))
                Else
                    strSQL = "select controlcount from v_authjmarccontrol where authid = '" & Replace(auth_id, "'", "''") & "'"
                    If Conn.State = ConnectionState.Closed Then
                        Conn.Open()
                    End If
                    Da = New OracleDataAdapter(strSQL, Conn)
                    Dim DsArticle As New DataSet
                    Da.Fill(DsArticle, "ListArticle")
                    Conn.Close()
                    If DsArticle.Tables("ListArticle").Rows.Count > 0 Then
                        CountArticle = DsArticle.Tables("ListArticle").Rows(0).Item("controlcount").ToString
                    Else
                        CountArticle = "0"
                    End If
                End If
                If CountArticle = "" Then
                    CountArticle = "0"
                End If

            Else
                ' A record that controls headings is counted by collecting distinct bibliographic
                ' and article ids, both those linked to it directly and those linked through its
                ' controlled headings.
                Dim dtbListBib As New DataTable("dt_list_auth")
                dtbListBib.Columns.Add("AUTHID", GetType(String))
                dtbListBib.Columns.Add("AUTHVIEWOPAC", GetType(String))
                dtbListBib.Columns.Add("AUTHVIEWCATALOG", GetType(String))
                dtbListBib.Columns.Add("AUTHTAG", GetType(String))

                Dim dtbListrecBib As New DataTable("dt_list_bib")
                dtbListrecBib.Columns.Add("BIBID", GetType(String))
                dtbListrecBib.Columns.Add("BIBTITLE", GetType(String))
                dtbListrecBib.Columns.Add("AUTHID", GetType(String))

                Dim dtbListrecJn As New DataTable("dt_list_jn")
                dtbListrecJn.Columns.Add("JMARCID", GetType(String))
                dtbListrecJn.Columns.Add("TITLE", GetType(String))
                dtbListrecJn.Columns.Add("AUTHID", GetType(String))
                strSQL = FCGSQL.SQLGetBibControledByAuth(auth_id)
                Dim dbBib As New DbExecute
                dtbListrecBib = dbBib.GetRows(strSQL)

                strSQL = FCGSQL.SQLGetArticleControlByAuth(auth_id)
                Dim dbJn As New DbExecute
                dtbListrecJn = dbJn.GetRows(strSQL)

                strSQL = FCGSQL.SQLGetMHControled(auth_id)
                db = New DbExecute
                dtbListBib = db.GetRows(strSQL)

                ' Bibliographic records reached through the controlled headings are added only
                ' when their BIBID is not already in the list. Example: direct {b1, b2} and via
                ' headings {b2, b3} gives a count of 3. These rows keep the heading's CPID in the
                ' AUTHID column.
                strSQL = FCGSQL.SQLGetBibControledByAuthBelongMH(auth_id)
                Dim dbB As New DbExecute
                Dim dtbB As DataTable = dbB.GetRows(strSQL)
                Dim arrResult() As DataRow
                For Each loopRow As DataRow In dtbB.Rows
                    arrResult = dtbListrecBib.Select("BIBID='" & loopRow("BIBID").ToString & "'")
                    If arrResult.Length = 0 Then
                        dtbListrecBib.Rows.Add(loopRow("BIBID").ToString, loopRow("BIBTITLE").ToString, loopRow("CPID").ToString)
                    End If
                Next
                ' The same de-duplication is done for articles, keyed on JMARCID.
                strSQL = FCGSQL.SQLGetArticleControlByAuthBelongMH(auth_id)
                Dim dbA As New DbExecute
                dtbB = dbA.GetRows(strSQL)
                For Each loopRow As DataRow In dtbB.Rows
                    arrResult = dtbListrecJn.Select("JMARCID='" & loopRow("JMARCID").ToString & "'")
                    If arrResult.Length = 0 Then
                        dtbListrecJn.Rows.Add(loopRow("JMARCID").ToString, loopRow("ARTICLETITLE").ToString, loopRow("CPID").ToString)
                    End If
                Next

                ' Counts are row counts of the merged lists, so a record linked both directly and
                ' through a heading is counted once.
                CountBib = CStr(dtbListrecBib.Rows.Count)
                CountArticle = CStr(dtbListrecJn.Rows.Count)

            End If
        Else

            ' Subdivision records: CountAuth is the number of authorities that use this
            ' subdivision, and the other two counts are sums over those authorities.
            strSQL = "select count(authid) from lib_authsubdivisioncontrol where subdivisionid =:AuthID"
            Dim db As New DbExecute
            CountAuth = db.GetResult(strSQL, New SQLParam(":AuthID", auth_id, OracleDbType.Varchar2, 100))
            If CountAuth = "" Then
                CountAuth = "0"
            End If
            If IsParaell = "False" Then
                ' SUM over no rows returns NULL, which arrives as an empty string and is turned
                ' into "0" below.
                strSQL = "select sum(controlcount) " & _
                                             " from v_authbibcontrol"
                strSQL += " where authid in (select authid from lib_authsubdivisioncontrol where subdivisionid =:AuthID)"
                db = New DbExecute
                CountBib = db.GetResult(strSQL, New SQLParam(":AuthID", auth_id, OracleDbType.Varchar2, 100))
                If CountBib = "" Then
                    CountBib = "0"
                End If
            Else
                ' The list of ids is read with DbExecute and then inlined into an IN clause for
                ' the query on Conn. Example: rows a1 and a2 give ",'a1','a2'", and Substring(1)
                ' drops the leading comma.
                strSQL = "select AUTHID from LIB_AUTHSUBDIVISIONCONTROL " & _
                         "where SUBDIVISIONID = '" & Replace(auth_id, "'", "''") & "'"
                Dim dbMain As New DbExecute
                Dim Dtrow As DataTable = dbMain.GetRows(strSQL)
                Dim HAuthID As String = ""
                For Each Rows As DataRow In Dtrow.Rows
                    HAuthID = HAuthID & ",'" & Replace(Rows("authid").ToString, "'", "''") & "'"
                Next
                If HAuthID.Length > 0 Then
                    ' ListSubdivision is a form field. When no rows were found it holds NULL,
                    ' which matches no authid.
                    ListSubdivision = HAuthID.Substring(1).ToString
                Else
                    ListSubdivision = "NULL"
                End If
                strSQL = "select sum(controlcount) as controlcount " & _
                                             " from v_authbibcontrol"
                strSQL += " where authid in (" & ListSubdivision & ")"

                If Conn.State = ConnectionState.Closed Then
                    Conn.Open()
                End If
                Da = New OracleDataAdapter(strSQL, Conn)
                Dim Dsbib As New DataSet
                Da.Fill(Dsbib, "ListBib")
                Conn.Close()
                ' SUM always yields one row. A NULL sum becomes an empty string here, which the
                ' button handlers later turn into "0".
                If Dsbib.Tables("ListBib").Rows.Count > 0 Then
                    CountBib = Dsbib.Tables("ListBib").Rows(0).Item("controlcount").ToString
                Else
                    CountBib = "0"
                End If
            End If
            If IsParaell = "False" Then
                strSQL = "select sum(controlcount) " & _
                                      "from v_authjmarccontrol"
                strSQL += " where authid in (select authid from lib_authsubdivisioncontrol where subdivisionid =:AuthID)"
                db = New DbExecute
                CountArticle = db.GetResult(strSQL, New SQLParam(":AuthID", auth_id, OracleDbType.Varchar2, 100))
                If CountArticle = "" Then
                    CountArticle = "0"
                End If
            Else
                ' Reuses the ListSubdivision set just above, so the article sum covers the same
                ' authorities as the bibliographic sum.
                strSQL = "select sum(controlcount) as controlcount" & _
                                 " from v_authjmarccontrol"
                strSQL += " where authid in (" & ListSubdivision & ")"
                If Conn.State = ConnectionState.Closed Then
                    Conn.Open()
                End If
                Da = New OracleDataAdapter(strSQL, Conn)
                Dim Dsjm As New DataSet
                Da.Fill(Dsjm, "ListArticle")
                Conn.Close()
                If Dsjm.Tables("ListArticle").Rows.Count > 0 Then
                    CountArticle = Dsjm.Tables("ListArticle").Rows(0).Item("controlcount").ToString
                Else
                    CountArticle = "0"
                End If
            End If
        End If
        ' The fixed order auth, bib, article is what the grid's three count columns expect.
        listcount.Add(CountAuth.ToString)
        listcount.Add(CountBib.ToString)
        listcount.Add(CountArticle.ToString)
        Return listcount
    End Function

    ''' <summary>
    ''' Merges every grid row into the master, whether or not its checkbox is ticked; the checkbox
    ''' is only used by the delete buttons. It asks for confirmation first, and on success closes
    ''' the form with OK.
    ''' </summary>
    Private Sub btnMergeAuthRec_Click(sender As Object, e As EventArgs) Handles btnMergeAuthRec.Click
        Dim strData As String = ""
        Dim Question = "Do you want to merge this record"
        Dim isMerged As DialogResult
        isMerged = MessageBox.Show(Question, "", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If isMerged <> Windows.Forms.DialogResult.Yes Then
            Exit Sub
        End If
        ' History entry for the master, opened with code "10". It is completed at the end with the
        ' list of merged ids.
        Dim MainMerge = FCP.HoldAuthHistory(AuthorityID, Member.Users.UserID, "10")
        ' Collects ", id" fragments. The final text drops the first character and trims, so ", s1,
        ' s2" becomes "s1, s2".
        Dim AuthMerge As String = ""
        If AuthorityTypeID = "4" Then
            ' Subdivision merge. The snapshot below holds every authority already using the master
            ' subdivision, and it is used to detect rewritten headings that would duplicate one of
            ' them.
            Dim htblNewValue As New Hashtable
            strSQL = " select AUTHID, AUTHVIEWCATALOG, AUTHVIEWOPAC, AUTHVIEWINDEX, AUTHINDC1, AUTHINDC2"
            strSQL += " from LIB_AUTHMAIN"
            strSQL += " where AUTHID in (select AUTHID from LIB_AUTHSUBDIVISIONCONTROL where SUBDIVISIONID = '" & Replace(AuthorityID, "'", "''") & "')"
            strSQL += " order by AUTHID ASC"
            Dim dbT As New DbExecute
            Dim dtbT As DataTable = dbT.GetRows(strSQL)
            Dim dtbUpdateList As New DataTable("list_auth")
            dtbUpdateList.Columns.Add("AUTHID", GetType(String))
            dtbUpdateList.Columns.Add("AUTHVIEWCATALOG", GetType(String))
            dtbUpdateList.Columns.Add("AUTHVIEWOPAC", GetType(String))
            dtbUpdateList.Columns.Add("AUTHVIEWINDEX", GetType(String))
            dtbUpdateList.Columns.Add("AUTHVIEWINDC1", GetType(String))
            dtbUpdateList.Columns.Add("AUTHVIEWINDC2", GetType(String))
            For Each row As DataRow In dtbT.Rows
                dtbUpdateList.Rows.Add(row("AUTHID").ToString, row("AUTHVIEWCATALOG").ToString, row("AUTHVIEWOPAC").ToString, row("AUTHVIEWINDEX").ToString, row("AUTHINDC1").ToString, row("AUTHINDC2").ToString)
            Next
            ' Each row's count cells were normalised to numbers when the row was added, so the
            ' CInt calls below can rely on them.
            For Each rowm As DataGridViewRow In dgvShowSimilarity.Rows
                Dim AuthMergeID As String = rowm.Cells("SimMergeAuthID").Value.ToString
                Dim TagID As String = rowm.Cells("SimMergeTag").Value.ToString
                Dim CountAuth As String = rowm.Cells("SimMergeCountAuth").Value.ToString
                Dim CountBib As String = rowm.Cells("SimMergeCountBib").Value.ToString
                Dim CountArticle As String = rowm.Cells("SimMergeCountArticle").Value.ToString
                ' History entry for the record being merged, opened with code "11" and completed
                ' after it is retired.
                Dim SubdivisionMergeHistory = FCP.HoldAuthHistory(AuthMergeID, Member.Users.UserID, "11")
                ' Dependent headings are rewritten only if some authority uses the merged
                ' subdivision.
                If CInt(CountAuth) <> 0 Then
                    strSQL = " select AUTHID, AUTHVIEWOPAC, AUTHVIEWCATALOG, AUTHVIEWINDEX, AUTHTAG"
                    strSQL += " from LIB_AUTHMAIN"
                    strSQL += " where AUTHID in (select AUTHID from LIB_AUTHSUBDIVISIONCONTROL where SUBDIVISIONID = '" & Replace(AuthMergeID, "'", "''") & "')"
                    strSQL += " order by AUTHID ASC"
                    Dim dbMo As New DbExecute
                    Dim dtbMo As DataTable = dbMo.GetRows(strSQL)
                    Dim CPID_View As String() = {}
                    Dim MainView As String() = {}
                    Dim AuthCurrentIndex As String = ""
                    Dim AuthCurrentViewOpac As String = ""
                    Dim AuthCurrentViewCatalog As String = ""
                    Dim AuthSubCurrentView As String = ""
                    Dim AuthHeadingIndC1 As String = " "
                    Dim AuthHeadingIndC2 As String = " "
                    For Each rowMS As DataRow In dtbMo.Rows
                        ' Index and catalog views are split on the subfield delimiter. Element 0
                        ' is the text before the first delimiter and is skipped. Piece i of the
                        ' index is expected to line up with piece i of the catalog.
                        CPID_View = rowMS("AUTHVIEWINDEX").ToString.Split(Me.SubfieldCode)
                        MainView = rowMS("AUTHVIEWCATALOG").ToString.Split(Me.SubfieldCode)
                        AuthCurrentIndex = ""
                        AuthCurrentViewCatalog = ""
                        For i = 1 To CPID_View.Length - 1
                            ' Index pieces look like a code letter followed by "(id)". Removing
                            ' the letter and the parentheses leaves the id. Example: "x(s1)"
                            ' becomes "s1", and if that equals the merged id the piece is rebuilt
                            ' with the master's subfield code and id, and the catalog piece is
                            ' replaced by the master's whole catalog.
                            If Trim(CPID_View(i).Substring(1).ToString.Replace("(", "").Replace(")", "")) = AuthMergeID Then
                                ' AuthorityCatalog.Substring(1, 1) is the character after the
                                ' leading delimiter, which is the master's subfield code. This
                                ' assumes the catalog starts with the delimiter.
                                AuthCurrentIndex += Me.SubfieldCode & AuthorityCatalog.Substring(1, 1).ToString & "(" & AuthorityID & ")"
                                AuthCurrentViewCatalog += Me.AuthorityCatalog
                            Else
                                AuthCurrentIndex += Me.SubfieldCode & CPID_View(i).ToString
                                AuthCurrentViewCatalog += Me.SubfieldCode & MainView(i).ToString
                            End If
                        Next
                        Dim idto As String = ""
                        ' Quotes are doubled for the DataTable filter. A match means the rewritten
                        ' heading equals one that already uses the master, so this heading is
                        ' retired and its links move to the existing one.
                        Dim authrowto As DataRow() = dtbUpdateList.Select("AUTHVIEWINDEX = '" & AuthCurrentIndex.Replace("'", "''").ToString & "'")
                        If authrowto.Length > 0 Then ' update 
                            ' History code "13" marks a heading retired as a duplicate.
                            Dim updataauth As String = FCP.HoldAuthHistory(rowMS("AUTHID").ToString, Member.Users.UserID, "13")
                            If rowMS("AUTHID").ToString = "a00306529" Then
                                Dim sdsd = "here"
                            End If
                            strSQL = "update LIB_AUTHMAIN"
                            strSQL += " set AUTHSTATUS = '3'"
                            strSQL += " where AUTHID = '" & Replace(rowMS("AUTHID").ToString, "'", "''") & "'"
                            Dim dbMas As New DbExecute
                            dbMas.Execute(strSQL)
                            strData = "Merge authority subdivision ID " & AuthMergeID & " to " & AuthorityID & " that effect to change subdivision in subject authority id " & rowMS("AUTHID").ToString & " that duplicate to " & authrowto(0)("AUTHID").ToString
                            FCP.FillMergeHistory(authrowto(0)("AUTHID").ToString, rowMS("AUTHID").ToString, Member.Users.UserID)
                            FCP.UpdateAuthHistory(updataauth, strData)
                            idto = authrowto(0)("AUTHID").ToString
                            ' The views and indicators of the surviving heading are what the
                            ' bibliographic and article fields are rewritten to.
                            AuthCurrentViewOpac = authrowto(0)("AUTHVIEWOPAC").ToString
                            AuthCurrentViewCatalog = authrowto(0)("AUTHVIEWCATALOG").ToString
                            AuthCurrentIndex = authrowto(0)("AUTHVIEWINDEX").ToString
                            AuthHeadingIndC1 = authrowto(0)("AUTHVIEWINDC1").ToString
                            AuthHeadingIndC2 = authrowto(0)("AUTHVIEWINDC2").ToString
                            ' global update
                            Dim DataBeforeBib As String = ""
                            Dim DataBeforeArticle As String = ""
                            Dim checkoverquota As String = "1"
                            ' The gate is the merged subdivision's count from the grid, not this
                            ' heading's own count. GlobalUpdateBib then selects by AUTHLINK, so a
                            ' heading with no links changes nothing.
                            If CInt(CountBib) > 0 Then
                                Dim IsGlobalUpdateBibSub As New List(Of String)
                                ' Links held by the retired heading (merged_id) move to the
                                ' surviving heading (idto). The old catalog view is the prefix to
                                ' find in each field.
                                IsGlobalUpdateBibSub = GlobalUpdateBib(idto, rowMS("AUTHID").ToString, AuthorityTag, rowMS("AUTHVIEWCATALOG").ToString, "Bibliographic", AuthCurrentViewCatalog, AuthHeadingIndC1, AuthHeadingIndC2)
                                DataBeforeBib = IsGlobalUpdateBibSub(0).ToString
                                If IsGlobalUpdateBibSub(1).ToString = "0" Then
                                    checkoverquota = "0"
                                End If
                            End If
                            If CInt(CountArticle) > 0 Then
                                Dim IsGlobalUpdateArticle As New List(Of String)
                                IsGlobalUpdateArticle = GlobalUpdateBib(idto, rowMS("AUTHID").ToString, AuthorityTag, rowMS("AUTHVIEWCATALOG").ToString, "Article", AuthCurrentViewCatalog, AuthHeadingIndC1, AuthHeadingIndC2)
                                DataBeforeArticle = IsGlobalUpdateArticle(0).ToString
                                If IsGlobalUpdateArticle(1).ToString = "0" Then
                                    checkoverquota = "0"
                                End If
                            End If
                            ' checkoverquota is "0" when either global update reported a failed
                            ' row.
                            FCP.FillGlobalUpdateHistory(AuthMergeID, rowMS("AUTHID").ToString, AuthCurrentViewCatalog, "", DataBeforeBib, DataBeforeArticle, Member.Users.UserID, CInt(checkoverquota), updataauth)
                            AuthMerge = AuthMerge & ", " & AuthMergeID
                        Else
                            If rowMS("AUTHID").ToString = "a00306529" Then
                                Dim sdsd = "here"
                            End If
                            ' No duplicate, so the heading is rewritten in place. The OPAC view is
                            ' regenerated from the new catalog with the heading's own tag.
                            Dim AuthMainIsUpdate As String = "1"
                            AuthCurrentViewOpac = FCCV.ConvertToAuthHeading(AuthCurrentViewCatalog, "2", rowMS("AUTHTAG").ToString)
                            ' History code "9" covers an in-place rewrite of a subdivision's
                            ' heading.
                            Dim HistoryID As String = FCP.HoldAuthHistory(rowMS("AUTHID").ToString, Member.Users.UserID, "9")
                            Dim AuthCurrentTagUpdate As String = "1"
                            Try
                                strSQL = "update LIB_AUTHMAIN"
                                strSQL += " set AUTHVIEWOPAC = '" & Replace(AuthCurrentViewOpac, "'", "''") & "'"
                                strSQL += " , AUTHVIEWCATALOG = '" & Replace(AuthCurrentViewCatalog, "'", "''") & "' "
                                strSQL += " , AUTHVIEWINDEX = '" & Replace(AuthCurrentIndex, "'", "''") & "' "
                                strSQL += " where AUTHID = '" & Replace(rowMS("AUTHID").ToString, "'", "''") & "'"
                                Dim dbUP As New DbExecute
                                dbUP.Execute(strSQL)
                                ' Moves every control row from the merged subdivision to the
                                ' master. The first heading in the loop moves them all, so on
                                ' later headings this update matches no rows.
                                strSQL = "update LIB_AUTHSUBDIVISIONCONTROL"
                                strSQL += " set SUBDIVISIONID = '" & Replace(AuthorityID, "'", "''") & "' "
                                strSQL += " where SUBDIVISIONID = '" & Replace(AuthMergeID, "'", "''") & "'"
                                Dim dbup1 As New DbExecute
                                dbup1.Execute(strSQL)
                            Catch ex As Exception
                                AuthCurrentTagUpdate = "0"
                                AuthMainIsUpdate = "0"
                            End Try

                            ' Recorded in history as "mergedId+flag", where the flag is 1 on
                            ' success and 0 on failure.
                            AuthSubCurrentView = AuthMergeID & "+" & AuthCurrentTagUpdate
                            strData = "Merge authority subdivision ID " & AuthMergeID & " to " & AuthorityID & " that effect to change subdivision in subject authority id " & rowMS("AUTHID").ToString
                            FCP.UpdateAuthHistory(HistoryID, strData)

                            ' global update
                            Dim DataBeforeBib As String = ""
                            Dim DataBeforeArticle As String = ""

                            If CInt(CountBib) > 0 Then
                                Dim IsGlobalUpdateBibSub As New List(Of String)
                                ' The link stays on the same heading (master_id equals merged_id),
                                ' so only the field text and the master's indicators change.
                                IsGlobalUpdateBibSub = GlobalUpdateBib(rowMS("AUTHID").ToString, rowMS("AUTHID").ToString, AuthorityTag, rowMS("AUTHVIEWCATALOG").ToString, "Bibliographic", AuthCurrentViewCatalog, AuthorityINDC1, AuthorityINDC2)
                                DataBeforeBib = IsGlobalUpdateBibSub(0).ToString
                                If IsGlobalUpdateBibSub(1).ToString = "0" Then
                                    AuthMainIsUpdate = "0"
                                End If
                            End If
                            If CInt(CountArticle) > 0 Then
                                Dim IsGlobalUpdateArticle As New List(Of String)
                                IsGlobalUpdateArticle = GlobalUpdateBib(rowMS("AUTHID").ToString, rowMS("AUTHID").ToString, AuthorityTag, rowMS("AUTHVIEWCATALOG").ToString, "Article", AuthCurrentViewCatalog, AuthorityINDC1, AuthorityINDC2)
                                DataBeforeArticle = IsGlobalUpdateArticle(0).ToString
                                If IsGlobalUpdateArticle(1).ToString = "0" Then
                                    AuthMainIsUpdate = "0"
                                End If
                            End If
                            FCP.FillGlobalUpdateHistory(AuthMergeID, rowMS("AUTHVIEWCATALOG").ToString, AuthCurrentViewCatalog, AuthSubCurrentView, DataBeforeBib, DataBeforeArticle, Member.Users.UserID, CInt(AuthMainIsUpdate), HistoryID)
                            AuthMerge = AuthMerge & ", " & AuthMergeID
                        End If
                    Next
                End If
                ' update status 3
                strSQL = "update LIB_AUTHMAIN"
                strSQL += " set AUTHSTATUS = '3'"
                strSQL += " where AUTHID = '" & Replace(AuthMergeID, "'", "''") & "'"
                Dim dbUp2 As New DbExecute
                dbUp2.Execute(strSQL)
                strData = "Merge to master subdividion record ID " & AuthorityID
                FCP.FillMergeHistory(AuthorityID, AuthMergeID, Member.Users.UserID)
                FCP.UpdateAuthHistory(SubdivisionMergeHistory, strData)
            Next
        Else
            ' Heading merge. The snapshot below holds the headings already controlled by the
            ' master and is used to detect duplicates after rewriting.
            Dim htblNewValue As New Hashtable
            strSQL = " select AUTHID, AUTHVIEWCATALOG, AUTHVIEWOPAC, AUTHVIEWINDEX, AUTHINDC1, AUTHINDC2"
            strSQL += " from LIB_AUTHMAIN"
            strSQL += " where AUTHID in (select CPID from LIB_AUTHHEADINGCONTROL where MHID = '" & Replace(AuthorityID, "'", "''") & "')"
            strSQL += " order by AUTHID ASC"
            Dim dbT As New DbExecute
            Dim dtbT As DataTable = dbT.GetRows(strSQL)
            Dim dtbUpdateList As New DataTable("list_auth")
            dtbUpdateList.Columns.Add("AUTHID", GetType(String))
            dtbUpdateList.Columns.Add("AUTHVIEWCATALOG", GetType(String))
            dtbUpdateList.Columns.Add("AUTHVIEWOPAC", GetType(String))
            dtbUpdateList.Columns.Add("AUTHVIEWINDEX", GetType(String))
            dtbUpdateList.Columns.Add("AUTHVIEWINDC1", GetType(String))
            dtbUpdateList.Columns.Add("AUTHVIEWINDC2", GetType(String))
            For Each row As DataRow In dtbT.Rows
                dtbUpdateList.Rows.Add(row("AUTHID").ToString, row("AUTHVIEWCATALOG").ToString, row("AUTHVIEWOPAC").ToString, row("AUTHVIEWINDEX").ToString, row("AUTHINDC1").ToString, row("AUTHINDC2").ToString)
            Next
            ' Becomes True once any merged record had heading status "1", which means it
            ' controlled headings that are now moved to the master.
            Dim checkHsts As Boolean = False
            For Each rowm As DataGridViewRow In dgvShowSimilarity.Rows
                Dim AuthMergeID As String = rowm.Cells("SimMergeAuthID").Value.ToString
                Dim TagID As String = rowm.Cells("SimMergeTag").Value.ToString
                Dim CountAuth As String = rowm.Cells("SimMergeCountAuth").Value.ToString
                Dim CountBib As String = rowm.Cells("SimMergeCountBib").Value.ToString
                Dim CountArticle As String = rowm.Cells("SimMergeCountArticle").Value.ToString
                Dim AuthMergeView As String = rowm.Cells("SimMergeAuthRec").Value.ToString
                Dim AuthSubHeadingSt As String = rowm.Cells("HeadingSt").Value.ToString
                Dim SubdivisionMergeHistory = FCP.HoldAuthHistory(AuthMergeID, Member.Users.UserID, "11")
                Dim DataBeforeBib As String = ""
                Dim DataBeforeArticle As String = ""
                Dim updateglobal As String = "1"
                ' Bibliographic and article fields linked to the merged record are moved to the
                ' master, and their text becomes the master's catalog view.
                If CInt(CountBib) <> 0 Then
                    Dim IsGlobalUpdateBib As New List(Of String)
                    IsGlobalUpdateBib = GlobalUpdateBib(AuthorityID, AuthMergeID, AuthorityTag, AuthMergeView, "Bibliographic", AuthorityCatalog, AuthorityINDC1, AuthorityINDC2)
                    DataBeforeBib = IsGlobalUpdateBib(0).ToString
                    If IsGlobalUpdateBib(1).ToString = "0" Then
                        updateglobal = "0"
                    End If
                End If
                If CInt(CountArticle) > 0 Then
                    Dim IsGlobalUpdateArticle As New List(Of String)
                    IsGlobalUpdateArticle = GlobalUpdateBib(AuthorityID, AuthMergeID, AuthorityTag, AuthMergeView, "Article", AuthorityCatalog, AuthorityINDC1, AuthorityINDC2)
                    DataBeforeArticle = IsGlobalUpdateArticle(0).ToString
                    If IsGlobalUpdateArticle(1).ToString = "0" Then
                        updateglobal = "0"
                    End If
                End If
                ' Only records that control headings (status "1") have their controlled headings
                ' rewritten.
                If AuthSubHeadingSt = "1" Then
                    checkHsts = True
                    strSQL = " select AUTHID, AUTHVIEWOPAC, AUTHVIEWCATALOG, AUTHVIEWINDEX, AUTHTAG"
                    strSQL += " from LIB_AUTHMAIN"
                    strSQL += " where AUTHID in (select CPID from LIB_AUTHHEADINGCONTROL where MHID = '" & Replace(AuthMergeID, "'", "''") & "')"
                    strSQL += " order by AUTHID ASC"
                    Dim dbMo As New DbExecute
                    Dim dtbMo As DataTable = dbMo.GetRows(strSQL)
                    Dim CPID_View As String() = {}
                    Dim AuthCurrentIndex As String = ""
                    Dim AuthCurrentViewOpac As String = ""
                    Dim AuthCurrentViewCatalog As String = ""
                    Dim AuthSubCurrentView As String = ""
                    Dim subdd As String = ""
                    Dim AuthHeadingIndC1 As String = " "
                    Dim AuthHeadingIndC2 As String = " "
                    ' The master catalog is lower-cased and its spaces removed, so it compares
                    ' equal to headings that differ only in case or spacing.
                    Dim AuthMergeCatalog As String = AuthorityCatalog.ToLower.Replace(" ", "").ToString
                    For Each rowMS As DataRow In dtbMo.Rows
                        Dim checkDup As Boolean = False
                        ' Only $a pieces are compared with the master. Example, writing the
                        ' delimiter as $: master "$aThai history" normalises to "$athaihistory",
                        ' and a piece "aThai History" matches and is replaced by the master's
                        ' exact text.
                        CPID_View = rowMS("AUTHVIEWCATALOG").ToString.Split(Me.SubfieldCode)
                        AuthCurrentViewCatalog = ""
                        For i = 1 To CPID_View.Length - 1
                            subdd = CPID_View(i).Substring(0, 1).ToString
                            If subdd = "a" Then
                                Dim dataCatalog As String = Me.SubfieldCode & CPID_View(i).ToLower.Replace(" ", "").ToString
                                If dataCatalog = AuthMergeCatalog Then
                                    AuthCurrentViewCatalog += Me.AuthorityCatalog
                                    ' checkDup records that this heading's $a matched the master,
                                    ' so its heading-control rows are repointed after the branch.
                                    checkDup = True
                                Else
                                    AuthCurrentViewCatalog += Me.SubfieldCode & CPID_View(i).ToString
                                End If
                            Else
                                AuthCurrentViewCatalog += Me.SubfieldCode & CPID_View(i).ToString
                            End If
                        Next
                        Dim idto As String = ""
                        ' A match means the rewritten catalog view already exists under the
                        ' master, so this heading is retired as a duplicate.
                        Dim authrowto As DataRow() = dtbUpdateList.Select("AUTHVIEWCATALOG = '" & AuthCurrentViewCatalog.Replace("'", "''").ToString & "'")
                        If authrowto.Length > 0 Then ' update
                            ' History code "16" marks a controlled heading retired as a duplicate.
                            Dim authupdate As String = FCP.HoldAuthHistory(rowMS("AUTHID").ToString, Member.Users.UserID, "16")
                            strSQL = "update LIB_AUTHMAIN"
                            strSQL += " set AUTHSTATUS = '3'"
                            strSQL += " where AUTHID = '" & Replace(rowMS("AUTHID").ToString, "'", "''") & "'"
                            Dim dbMHs As New DbExecute
                            dbMHs.Execute(strSQL)
                            strData = "Merge authority main heading ID " & AuthMergeID & " to " & AuthorityID & " that effect to change heading in subject authority id " & rowMS("AUTHID").ToString & " that duplicate to " & authrowto(0)("AUTHID").ToString
                            FCP.FillMergeHistory(authrowto(0)("AUTHID").ToString, rowMS("AUTHID").ToString, Member.Users.UserID)
                            FCP.UpdateAuthHistory(authupdate, strData)
                            idto = authrowto(0)("AUTHID").ToString
                            AuthCurrentViewOpac = authrowto(0)("AUTHVIEWOPAC").ToString
                            AuthCurrentViewCatalog = authrowto(0)("AUTHVIEWCATALOG").ToString
                            AuthCurrentIndex = authrowto(0)("AUTHVIEWINDEX").ToString
                            AuthHeadingIndC1 = authrowto(0)("AUTHVIEWINDC1").ToString
                            AuthHeadingIndC2 = authrowto(0)("AUTHVIEWINDC2").ToString
                            ' global update
                            If CInt(CountBib) > 0 Then
                                Dim IsGlobalUpdateBibSub As New List(Of String)
                                IsGlobalUpdateBibSub = GlobalUpdateBib(idto, rowMS("AUTHID").ToString, AuthorityTag, rowMS("AUTHVIEWCATALOG").ToString, "Bibliographic", AuthCurrentViewCatalog, AuthHeadingIndC1, AuthHeadingIndC2)
                                DataBeforeBib = IsGlobalUpdateBibSub(0).ToString
                                If IsGlobalUpdateBibSub(1).ToString = "0" Then
                                    updateglobal = "0"
                                End If
                            End If
                            If CInt(CountArticle) > 0 Then
                                Dim IsGlobalUpdateArticle As New List(Of String)
                                IsGlobalUpdateArticle = GlobalUpdateBib(idto, rowMS("AUTHID").ToString, AuthorityTag, rowMS("AUTHVIEWCATALOG").ToString, "Article", AuthCurrentViewCatalog, AuthHeadingIndC1, AuthHeadingIndC2)
                                DataBeforeArticle = IsGlobalUpdateArticle(0).ToString
                                If IsGlobalUpdateArticle(1).ToString = "0" Then
                                    updateglobal = "0"
                                End If
                            End If
                            FCP.FillGlobalUpdateHistory(AuthMergeID, rowMS("AUTHID").ToString, AuthCurrentViewCatalog, "", DataBeforeBib, DataBeforeArticle, Member.Users.UserID, CInt(updateglobal), authupdate)
                            AuthMerge = AuthMerge & ", " & AuthMergeID
                        Else
                            ' No duplicate. The heading keeps its own id, and only its OPAC and
                            ' catalog views change.
                            idto = rowMS("AUTHID").ToString
                            AuthCurrentViewOpac = FCCV.ConvertToAuthHeading(AuthCurrentViewCatalog, "2", rowMS("AUTHTAG").ToString)
                            ' History code "17" covers an in-place rewrite of a controlled
                            ' heading.
                            Dim HistoryID As String = FCP.HoldAuthHistory(rowMS("AUTHID").ToString, Member.Users.UserID, "17")
                            Dim AuthMainIsUpdate As String = "1"
                            Try ' protect
                                strSQL = "update LIB_AUTHMAIN"
                                strSQL += " set AUTHVIEWOPAC = '" & Replace(AuthCurrentViewOpac, "'", "''") & "'"
                                strSQL += " , AUTHVIEWCATALOG = '" & Replace(AuthCurrentViewCatalog, "'", "''") & "' "
                                strSQL += " where AUTHID = '" & Replace(rowMS("AUTHID").ToString, "'", "''") & "'"
                                Dim dbUp1 As New DbExecute
                                dbUp1.Execute(strSQL)
                                ' Moves the heading-control rows from the merged record to the
                                ' master. On failure both flags become "0", but processing
                                ' continues.
                                strSQL = "update LIB_AUTHHEADINGCONTROL"
                                strSQL += " set MHID = '" & Replace(AuthorityID, "'", "''") & "' "
                                strSQL += " where MHID = '" & Replace(AuthMergeID, "'", "''") & "'"
                                Dim dbUp2 As New DbExecute
                                dbUp2.Execute(strSQL)
                            Catch ex As Exception
                                AuthMainIsUpdate = "0"
                                updateglobal = "0"
                            End Try
                            AuthSubCurrentView = AuthMergeID & "+" & AuthMainIsUpdate
                            ' global update
                            If CInt(CountBib) > 0 Then
                                Dim IsGlobalUpdateBibSub As New List(Of String)
                                IsGlobalUpdateBibSub = GlobalUpdateBib(idto, rowMS("AUTHID").ToString, AuthorityTag, rowMS("AUTHVIEWCATALOG").ToString, "Bibliographic", AuthCurrentViewCatalog, AuthorityINDC1, AuthorityINDC2)
                                DataBeforeBib = IsGlobalUpdateBibSub(0).ToString
                                If IsGlobalUpdateBibSub(1).ToString = "0" Then
                                    updateglobal = "0"
                                End If
                            End If
                            If CInt(CountArticle) > 0 Then
                                Dim IsGlobalUpdateArticle As New List(Of String)
                                IsGlobalUpdateArticle = GlobalUpdateBib(idto, rowMS("AUTHID").ToString, AuthorityTag, rowMS("AUTHVIEWCATALOG").ToString, "Article", AuthCurrentViewCatalog, AuthorityINDC1, AuthorityINDC2)
                                DataBeforeArticle = IsGlobalUpdateArticle(0).ToString
                                If IsGlobalUpdateArticle(1).ToString = "0" Then
                                    updateglobal = "0"
                                End If
                            End If
                            FCP.FillGlobalUpdateHistory(AuthMergeID, rowMS("AUTHVIEWCATALOG").ToString, AuthCurrentViewCatalog, AuthSubCurrentView, DataBeforeBib, DataBeforeArticle, Member.Users.UserID, CInt(updateglobal), HistoryID)
                            AuthMerge = AuthMerge & ", " & AuthMergeID
                        End If
                        ' A duplicate heading skips the repoint done in the rewrite path, so a
                        ' matched $a repoints the control rows here. A heading that was rewritten
                        ' in place repeats an update that now matches nothing.
                        If checkDup Then
                            strSQL = "update LIB_AUTHHEADINGCONTROL"
                            strSQL += " set MHID = '" & Replace(AuthorityID, "'", "''") & "' "
                            strSQL += " where MHID = '" & Replace(AuthMergeID, "'", "''") & "'"
                            Dim dbUp2 As New DbExecute
                            dbUp2.Execute(strSQL)
                        End If
                    Next
                End If
                ' main heading between merge 2 record mh
                ' update status 3
                strSQL = "update LIB_AUTHMAIN"
                strSQL += " set AUTHSTATUS = '3'"
                strSQL += " , HEADINGSTATUS = '0'"
                strSQL += " where AUTHID = '" & Replace(AuthMergeID, "'", "''") & "'"
                Dim dbMainUpdate As New DbExecute
                dbMainUpdate.Execute(strSQL)
                FCP.FillMergeHistory(AuthorityID, AuthMergeID, Member.Users.UserID)
                FCP.FillGlobalUpdateHistory(AuthMergeID, AuthMergeView, AuthorityCatalog, "", DataBeforeBib, DataBeforeArticle, Member.Users.UserID, CInt(updateglobal), SubdivisionMergeHistory)
                ' The counts in the text are the grid values, not the number of rows
                ' GlobalUpdateBib actually changed.
                strData = "Merge to master authority record ID " & AuthorityID & " and global update to bibliographic " & CountBib & " records, article " & CountArticle & " records"
                FCP.UpdateAuthHistory(SubdivisionMergeHistory, strData)
                AuthMerge = AuthMerge & ", " & AuthMergeID
            Next
            ' If the master now controls headings it did not before, it is flagged with
            ' HEADINGSTATUS 1.
            If checkHsts = True Then
                If AuthorityHdSt = "0" Then
                    strSQL = "update LIB_AUTHMAIN"
                    strSQL += " set HEADINGSTATUS = '1'"
                    strSQL += " where AUTHID = '" & Replace(AuthorityID, "'", "''") & "'"
                    Dim dbMainUpdate As New DbExecute
                    dbMainUpdate.Execute(strSQL)
                End If
            End If

        End If
        ' AuthMerge can list the same id more than once, because it is appended per rewritten
        ' heading and again per merged record.
        strData = "The merged record : " & Trim(If(AuthMerge.Length > 0, AuthMerge.Substring(1).ToString, ""))
        FCP.UpdateAuthHistory(MainMerge, strData)

        MessageBox.Show("Merge complete")
        ' Setting DialogResult closes the modal form and reports success to whoever opened it.
        Me.DialogResult = DialogResult.OK
    End Sub

    ''' <summary>
    ''' Triggers the external indexers that process rows queued in lib_bibindex. Each enabled
    ''' service is first reached with a plain web request and then asked to run IndexProcessAsync
    ''' through SOAP. The returned task is not awaited.
    ''' </summary>
    Private Sub saveIndex()
        Dim blnIndexApp As Boolean = Parameters.getParamBool("ServiceIndexApp")
        Dim blnIndexSolr As Boolean = Parameters.getParamBool("ServiceIndexSolr")
        Dim strAddressApp As String = Parameters.getParam("ServiceIndexAppUrl")
        Dim strAddressSolr As String = Parameters.getParam("ServiceIndexSolrUrl")

        Dim EA As EndpointAddress
        Dim myWebRequest As Net.WebRequest
        Dim myWebResponse As Net.WebResponse

        If blnIndexApp Then
            EA = New EndpointAddress(strAddressApp)
            myWebRequest = System.Net.WebRequest.Create(EA.ToString)
            ' GetResponse throws if the request fails. GlobalUpdateBib catches it, so the updated
            ' rows stay queued in lib_bibindex.
            myWebResponse = myWebRequest.GetResponse()
            myWebResponse.Close()
            myWebRequest = Nothing

            Dim client As New IndexApp.ServiceSoapClient()
            client.Endpoint.Address = EA
            client.IndexProcessAsync()
        End If

        ' Solr is reached only if the application indexer did not throw first, because an
        ' exception leaves this method before this block runs.
        If blnIndexSolr Then
            EA = New EndpointAddress(strAddressSolr)
            myWebRequest = System.Net.WebRequest.Create(EA.ToString)
            myWebResponse = myWebRequest.GetResponse()
            myWebResponse.Close()
            myWebRequest = Nothing

            Dim client As New IndexSolr.ServiceSoapClient()
            client.Endpoint.Address = EA
            client.IndexProcessAsync()
        End If

    End Sub
    ''' <summary>
    ''' Moves every bibliographic or article field linked to merged_id over to master_id. In each
    ''' field it replaces the leading subfields equal to data_before with data_after and keeps the
    ''' rest, queues each changed record for reindex, and returns the per-record result list plus a
    ''' "1" or "0" success flag.
    ''' </summary>
    Public Function GlobalUpdateBib(ByVal master_id As String, ByVal merged_id As String, ByVal auth_tag As String,
                                    ByVal data_before As String, ByVal data_type As String, ByVal data_after As String, ByVal master_indc1 As String, ByVal master_indc2 As String) As List(Of String)
        Dim argInfo As Integer
        ' Articles alias JMARCID as BIBID so one loop can handle both tables. The callers in this
        ' form pass only these two values.
        Select Case data_type
            Case "Bibliographic"
                strSQL = "select BIBID, TAGID, SUBFIELD, AUTHLINK"
                strSQL += " from LIB_BIBDIRDF"
                strSQL += " where AUTHLINK = '" & Replace(merged_id, "'", "''") & "'"
            Case "Article"
                strSQL = "Select JMARCID as BIBID, TAGID, SUBFIELD, AUTHLINK"
                strSQL += " from LIB_SRLJTAGLIST"
                strSQL += " where AUTHLINK = '" & Replace(merged_id, "'", "''") & "'"
            Case Else
        End Select

        Dim dtbReturn As DataTable
        ' The rows are read through DbExecute or through Conn, matching where the updates below
        ' are written.
        If IsParaell = "False" Then
            Dim db As New DbExecute
            dtbReturn = db.GetRows(strSQL)
        Else
            If Conn.State = ConnectionState.Closed Then
                Conn.Open()
            End If
            Da = New OracleDataAdapter(strSQL, Conn)
            Dim Dsbib As New DataSet
            Da.Fill(Dsbib, "ListBib")
            Conn.Close()
            dtbReturn = Dsbib.Tables("ListBib")
        End If

        Dim strDataBeforeID As String = "0"
        Dim strTagMain As String = "650"
        Dim bolUpdateTag As Boolean = False
        Dim strListBeforeHist As String = ""
        Dim blnComplete As Boolean = True
        Dim intCheckOverQuota As Integer = 1
        Dim dtbResult As New List(Of String)
        ' Indicators are derived once from the master's indicators and the form's type and tag,
        ' and are applied to every row.
        Dim AuthHeadingIndC1 As String = FCCV.CheckUpdateINDC1(master_indc1, master_indc2, AuthorityTypeID, AuthorityTag)
        Dim AuthHeadingIndC2 As String = FCCV.CheckUpdateINDC2(master_indc1, master_indc2, AuthorityTypeID, AuthorityTag)

        For Each rowUpdate As DataRow In dtbReturn.Rows
            ' check changed tagid
            bolUpdateTag = False
            ' The new tag keeps the row's first character and takes the rest from auth_tag.
            ' Example: row "650" with auth_tag "151" gives "651". TAGID is written only when the
            ' master is not a subdivision.
            strTagMain = rowUpdate("TAGID").ToString.Substring(0, 1) & auth_tag.Substring(1).ToString
            If rowUpdate("TAGID").ToString <> strTagMain Then
                bolUpdateTag = True
            End If
            ' Stored fields use Chr(31) between subfields and end with Chr(30). These are
            ' converted to SubfieldCode and the end mark is removed, so the text can be compared
            ' with the authority views.
            Dim AuthSubFieldBefore As String = rowUpdate("SUBFIELD").ToString().Replace(Chr(31), SubfieldCode).Replace(Chr(30), "").ToString
            Dim SubFieldBefore As String = ""
            Dim SubFieldUpdate As String = ""
            Dim SubFieldCut = AuthSubFieldBefore.Split(SubfieldCode)
            Dim BreakFor As Boolean = False
            ' Pieces are added to SubFieldBefore until its trimmed text equals data_before, and
            ' every piece after that goes to SubFieldUpdate. Example: data_before "$aWar$xHistory"
            ' and field "$aWar$xHistory$zThailand" leave "$zThailand". If nothing matches,
            ' SubFieldUpdate stays empty and the whole field becomes data_after.
            For j = 1 To SubFieldCut.Length - 1
                If BreakFor = False Then
                    SubFieldBefore = SubFieldBefore & SubfieldCode & SubFieldCut(j).ToString
                    If Not data_before <> Trim(SubFieldBefore) Then
                        BreakFor = True
                    End If
                Else
                    SubFieldUpdate = SubFieldUpdate & SubfieldCode & SubFieldCut(j).ToString
                End If
            Next
            ' The new field is data_after followed by the kept trailing subfields, then passed
            ' through AddSpeChartoBib, with the Chr(30) end mark restored.
            AuthSubFieldBefore = data_after & SubFieldUpdate
            AuthSubFieldBefore = FCCV.AddSpeChartoBib(AuthSubFieldBefore)
            AuthSubFieldBefore = AuthSubFieldBefore & Chr(30)
            Select Case data_type
                Case "Bibliographic"
                    argInfo = 35 ' updated by global
                    strSQL = "update LIB_BIBDIRDF "
                    ' Quotes are doubled before the delimiter is turned back into Chr(31) for
                    ' storage.
                    strSQL += " set SUBFIELD = '" & AuthSubFieldBefore.Replace("'", "''").Replace(SubfieldCode, Chr(31)).ToString & "' "
                    strSQL += " , AUTHLINK = '" & Replace(master_id, "'", "''") & "'"
                    strSQL += " ,INDICATOR1 = '" & Replace(AuthHeadingIndC1, "'", "''") & "'"
                    strSQL += " ,INDICATOR2 = '" & Replace(AuthHeadingIndC2, "'", "''") & "'"
                    If AuthorityTypeID <> "4" Then
                        strSQL += " , TAGID = '" & Replace(strTagMain, "'", "''") & "'"
                    End If
                    strSQL += " where BIBID = '" & Replace(rowUpdate("BIBID").ToString, "'", "''") & "'"
                    ' Also filtering on AUTHLINK limits the update to this record's field that is
                    ' linked to the merged authority.
                    strSQL += " and AUTHLINK = '" & Replace(merged_id, "'", "''") & "'"
                Case "Article"
                    argInfo = 36 ' global update
                    strSQL = "update LIB_SRLJTAGLIST "
                    strSQL += " set SUBFIELD = '" & AuthSubFieldBefore.Replace("'", "''").Replace(SubfieldCode, Chr(31)).ToString & "' "
                    strSQL += " , AUTHLINK = '" & Replace(master_id, "'", "''") & "'"
                    strSQL += " ,INDICATOR1 = '" & Replace(AuthHeadingIndC1, "'", "''") & "'"
                    strSQL += " ,INDICATOR2 = '" & Replace(AuthHeadingIndC2, "'", "''") & "'"
                    If AuthorityTypeID <> "4" Then
                        strSQL += " , TAGID = '" & Replace(strTagMain, "'", "''") & "'"
                    End If
                    strSQL += " where JMARCID = '" & Replace(rowUpdate("BIBID").ToString, "'", "''") & "'"
                    strSQL += " and AUTHLINK = '" & Replace(merged_id, "'", "''") & "'"
            End Select
            ' A failure anywhere in this block (update, history or index queue) marks this record
            ' "+0" and the whole call incomplete, but the loop goes on to the next record.
            Try
                If IsParaell = "False" Then
                    Dim db As New DbExecute
                    db.Execute(strSQL)
                Else
                    If Conn.State = ConnectionState.Closed Then
                        Conn.Open()
                    End If
                    Cmd = New OracleCommand(strSQL, Conn)
                    Cmd.ExecuteNonQuery()
                    Conn.Close()
                End If
                ' Set once the update has run. If the history or index queue step then fails, the
                ' catch resets it to "0".
                strDataBeforeID = "1"
                FCP.saveBibHistiory(rowUpdate("BIBID").ToString, argInfo)
                ' 2020 OCT 06
                Dim lststr As New List(Of String)
                ' Upserts the reindex queue row. An existing row has its index and skip flags
                ' reset to 0 with mode 2, and a missing row is inserted with mode 2. Article ids
                ' are queued in the bibid column too.
                strSQL = "merge into lib_bibindex using dual on (bibid='" & Replace(rowUpdate("BIBID").ToString, "'", "''") & "') "
                strSQL += "when matched then update set indexapp=0, indexsolr=0, indexz39=0, skipapp=0, skipsolr=0, skipz39=0, indexmode=2 "
                strSQL += "when not matched then insert(bibid, indexmode) values('" & Replace(rowUpdate("BIBID").ToString, "'", "''") & "', 2)"

                Dim db1 As New DbExecute
                db1.Execute(strSQL)
            Catch ex As Exception
                strDataBeforeID = "0"
                blnComplete = False
            End Try
            ' Builds "|id+1|id+0..." in row order, which callers pass on as the before-data in
            ' global update history.
            strListBeforeHist = strListBeforeHist & "|" & rowUpdate("BIBID").ToString & "+" & strDataBeforeID
        Next

        ' 2021 May 16
        Try
            ' Runs once per call, even when no rows were found, and any exception from it is
            ' ignored.
            saveIndex()
        Catch ex As Exception
        End Try

        ' A single failed record turns the returned flag to "0", and the callers copy that into
        ' their own success flags.
        If Not blnComplete Then
            intCheckOverQuota = 0
        End If
        ' Element 0 is the per-record result list and element 1 is the success flag. Callers index
        ' them in that order.
        dtbResult.Add(strListBeforeHist)
        dtbResult.Add(intCheckOverQuota.ToString)
        Return dtbResult
    End Function

End Class
