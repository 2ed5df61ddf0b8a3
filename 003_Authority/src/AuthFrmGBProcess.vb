' Runs an authority global update inside a progress form. The constructor takes the authority, the
' before and after subfield text, and tables of linked authority, bibliographic and article record
' ids. Load fills the summary grids, and Shown runs GlobalUpdate and then closes the form.
' GlobalUpdate either rewrites the listed authority headings and cascades each change into the bib
' and article fields linked to that authority, or cascades the change for one authority only. Each
' cascade reads the stored field, splices in the new leading subfields, and writes it back through
' DbExecute or through a second Oracle connection. It then appends an id+status entry to a
' pipe-joined list, and those lists and the shared AllGlobalUpdateComplete flag are handed to
' FcProcess.FillGlobalUpdateHistory.
Imports System.Data.OleDb
Imports BelsaVik.Database
Imports BelsaVik.Member
Imports BelsaVik.Library

Imports Oracle.ManagedDataAccess.Client

''' <summary>
''' Constructing the form does no work. The update starts from the Shown handler, and the form
''' closes itself when the update ends.
''' </summary>
Public Class AuthFrmGBProcess
    Inherits BelsaVik._inheritForm

    ''' <summary>
    ''' Delimiter used in the in-memory form of subfield text. Stored text uses Chr(31) instead, so
    ''' each read converts Chr(31) to this value and each write converts it back.
    ''' </summary>
    Dim SubfieldCode As String = LibConfig.SubfieldCode
    ''' <summary>
    ''' The value "4" sends GlobalUpdate to GlobalUpdateSubdv. The value is also passed, with the
    ''' tag, to the indicator checks in the cascades.
    ''' </summary>
    Dim AuthorityTypeID As String
    Dim AuthorityType As String
    Dim AuthorityTag As String
    Dim AuthorityTagDetail As String
    ''' <summary>
    ''' Authority cascaded directly by GlobalUpdate, and the id written to the history record.
    ''' </summary>
    Dim AuthorityID As String
    ''' <summary>
    ''' Text to find, including its leading SubfieldCode. In authority rows it is compared with
    ''' single subfields. In linked fields it is compared with the whole field or with a run of
    ''' leading subfields.
    ''' </summary>
    Dim DataBefore As String
    Dim DataAfter As String
    Dim AuthINDC1 As String
    Dim AuthINDC2 As String
    ''' <summary>
    ''' In each of these tables the first column is the record id, and an Authid column ties each
    ''' row to an authority. The cascades filter on that column.
    ''' </summary>
    Dim DtListBibID As DataTable
    Dim DtListJmarcID As DataTable
    Dim DtListAuthID As DataTable
    ''' <summary>
    ''' Shared by every method. The authority loops execute their update before calling the
    ''' cascades, which then overwrite this value with their own statements.
    ''' </summary>
    Dim strSQL As String = ""
    ''' <summary>
    ''' Holds the result of the most recent read and is replaced by each read.
    ''' </summary>
    Dim dt As DataTable

    Dim FCP As New FcProcess
    Dim FCCV As New fcConvertView

    ''' <summary>
    ''' Pipe-joined logs with one "|id+1" or "|id+0" entry per processed record. For example, two
    ''' authorities where the second write throws give "|A1+1|A2+0".
    ''' </summary>
    Dim AuthGlobalList As String = ""
    Dim BibGlobalList As String = ""
    Dim ArticleGlobalList As String = ""

    Dim CountProcess As Integer = 0
    ''' <summary>
    ''' These counters are fields and are never reset during a run. When several authorities
    ''' cascade, the bib and article rows of the grid therefore show a running total, not a
    ''' per-authority count.
    ''' </summary>
    Dim CountProcessBib As Integer = 0
    Dim CountProcessArticle As Integer = 0
    ''' <summary>
    ''' Set to 1 when GlobalUpdate starts and cleared to 0 by any failed step. Nothing sets it back
    ''' to 1 during the run, so a single failure marks the whole run incomplete.
    ''' </summary>
    Dim AllGlobalUpdateComplete As Integer = 0

    Dim AuthHistoryID As String = ""

    ''' <summary>
    ''' Replaced with a new instance at the start of GlobalUpdate. It is used only to reindex bib
    ''' records after their linked field is processed.
    ''' </summary>
    Dim objSolr As New BelsaVik.SolrIndex

    ''' <summary>
    ''' "1" makes a run whose type is not "4" rewrite the listed authority headings before the
    ''' direct cascade.
    ''' </summary>
    Dim AuthorityMHStatus As String = "0"

    Private Da As OracleDataAdapter
    Private Dr As OracleDataReader
    Private Cmd As OracleCommand
    ''' <summary>
    ''' Replaced in the constructor only when the parallel setting is on. On the parallel path each
    ''' read and each write opens this connection if it is closed and closes it after its single
    ''' command.
    ''' </summary>
    Dim Conn As New OracleConnection

    ''' <summary>
    ''' String flag read by the cascades. "False" selects DbExecute with literal SQL, and any other
    ''' value selects the Oracle connection with bind variables.
    ''' </summary>
    Dim IsParaell As String = BelsaVik.Library.LibConfig.PararelAuth
    Dim DB2 As String = BelsaVik.Library.LibConfig.DB2
    Dim Server2 As String = BelsaVik.Library.LibConfig.Server2

    ''' <summary>
    ''' Only stores the arguments and prepares the connection, so no database work happens until the
    ''' form is shown. The type id and mh_status decide which route GlobalUpdate takes.
    ''' </summary>
    Sub New(ByVal auth_type_id As String, ByVal auth_type_detail As String, ByVal auth_tag As String, ByVal auth_tag_detail As String, ByVal auth_id As String, ByVal auth_before As String, ByVal auth_after As String, ByVal dt_list_bib As DataTable, ByVal dt_list_jmarc As DataTable, ByVal dt_list_auth As DataTable, ByVal auth_history_id As String, ByVal indc1 As String, ByVal indc2 As String, ByVal mh_status As String)

        ' This call is required by the designer.
        InitializeComponent()

        AuthorityTypeID = auth_type_id
        AuthorityType = auth_type_detail
        AuthorityTag = auth_tag
        AuthorityTagDetail = auth_tag_detail
        AuthorityID = auth_id
        DataBefore = auth_before
        DataAfter = auth_after
        DtListBibID = dt_list_bib
        DtListJmarcID = dt_list_jmarc
        DtListAuthID = dt_list_auth
        AuthHistoryID = auth_history_id
        AuthINDC1 = indc1
        AuthINDC2 = indc2

        AuthorityMHStatus = mh_status

        ' Add any initialization after the InitializeComponent() call.
        Me.Text = "รายละเอียดการทำ Global update"

        ' Builds an Oracle connect descriptor for host Server2 and service DB2 over TCP. The
        ' connection is created here but not opened.
        If IsParaell = "True" Then
            Dim connstr As String = "Data Source=(DESCRIPTION=" _
                                & "(ADDRESS_LIST=(ADDRESS=(PROTOCOL=TCP)(HOST=" + Server2 + ")(PORT=1521)))" _
                                & "(CONNECT_DATA=(SERVER=SHARE)(SERVICE_NAME=" + DB2 + ")));" _
                                & "User Id=<user>;Password=<password>;"

            Conn = New OracleConnection(connstr)
        End If


    End Sub

    ''' <summary>
    ''' Doubles single quotes so a value can sit inside a quoted SQL literal. For example, O'Neil
    ''' becomes O''Neil.
    ''' </summary>
    Private Function SqlText(ByVal value As String) As String
        Return value.Replace("'", "''")
    End Function

    ''' <summary>
    ''' Progress rows are added in the fixed order authority, bib, article. The update methods write
    ''' into column 2 of rows 0, 1 and 2 by position, so this order must stay. Rows with no records
    ''' are hidden rather than removed, so those positions stay valid.
    ''' </summary>
    Private Sub BindGBDetail()

        dgvGBDetail.Rows.Clear()
        dgvGBDetail.Rows.Add(New Object() {"Authority type", AuthorityType})
        dgvGBDetail.Rows.Add(New Object() {"Authority tag", AuthorityTag})
        dgvGBDetail.Rows.Add(New Object() {"Authority detail", AuthorityTagDetail})
        dgvGBDetail.Rows.Add(New Object() {"Data before", DataBefore})
        dgvGBDetail.Rows.Add(New Object() {"Data after", DataAfter})

        dgvGbProcess.Rows.Add(New Object() {"Authority record", DtListAuthID.Rows.Count.ToString()})
        dgvGbProcess.Rows.Add(New Object() {"Bibliographic record", DtListBibID.Rows.Count.ToString()})
        dgvGbProcess.Rows.Add(New Object() {"Article record", DtListJmarcID.Rows.Count.ToString()})

        If DtListAuthID.Rows.Count = 0 Then dgvGbProcess.Rows(0).Visible = False
        If DtListBibID.Rows.Count = 0 Then dgvGbProcess.Rows(1).Visible = False
        If DtListJmarcID.Rows.Count = 0 Then dgvGbProcess.Rows(2).Visible = False

    End Sub

    ''' <summary>
    ''' For each listed authority, replaces subfields equal to DataBefore with DataAfter and stores
    ''' the new catalog text and its OPAC heading. It then cascades from the authority's old catalog
    ''' text to the new one into linked bib and article fields.
    ''' </summary>
    Sub GlobalUpdateMainHeading()

        Dim strAuthDataAfter, strAuthDataBefore As String
        Dim strHeading As String

        Dim intpos As Integer
        Dim pos As String

        Dim process As String = "0"
        Dim strWork, strWork2 As String

        Dim AuthCatalogSplit As String
        Dim AuthCatalogSplitArray() As String = {}

        Dim listbibrec As String = ""
        Dim list_id As Integer = 1
        Dim listjmid As Integer = 1
        Dim listauthid As Integer = 1

        Dim bibid As String = ""
        Dim list_bibid As String = ""
        Dim jmarcid As String = ""
        Dim list_jmarcid As String = ""

        Dim StatusData As Boolean = True

        Dim d As Integer = 0

        For Each dr As DataRow In DtListAuthID.Rows
            AuthCatalogSplit = ""

            AuthCatalogSplitArray = dr("AuthCatalog").ToString().Split(SubfieldCode)
            ' Split puts the text before the first delimiter at index 0, so rebuilding from index
            ' 1 keeps only whole subfields. With <s> as SubfieldCode, "<s>aSmith<s>d1900" with
            ' DataBefore "<s>d1900" and DataAfter "<s>d1901" gives "<s>aSmith<s>d1901".
            For k As Integer = 1 To AuthCatalogSplitArray.Length - 1
                ' Each subfield is compared as a whole, so DataBefore must be one subfield with
                ' its code. Every subfield that matches is replaced.
                If SubfieldCode & (AuthCatalogSplitArray(k).ToString()) = DataBefore Then
                    AuthCatalogSplit += DataAfter
                Else
                    AuthCatalogSplit += SubfieldCode & (AuthCatalogSplitArray(k).ToString())
                End If

            Next

            ' Builds the display heading from the rewritten catalog text and this row's tag.
            strHeading = FCCV.ConvertToAuthHeading(AuthCatalogSplit, "2", dr("AuthTag").ToString())

            strSQL = "update LIB_AUTHMAIN"
            strSQL &= " set authviewopac = '" & SqlText(strHeading) & "'"
            strSQL &= " , authviewcatalog = '" & SqlText(AuthCatalogSplit) & "'"
            strSQL &= " where authid = '" & SqlText(dr("Authid").ToString()) & "'"
            Try
                Dim objData As New DbExecute
                objData.Execute(strSQL)
                process = "1"

                ' The cascades receive the authority's full old catalog text as the value to find,
                ' so linked fields are matched on the whole old heading rather than on DataBefore
                ' alone. If the authority write throws, these calls are skipped.
                GlobalUpdateBibParent(dr("Authid").ToString(), dr("AuthCatalog").ToString(), AuthCatalogSplit)
                GlobalUpdateArticleParent(dr("Authid").ToString(), dr("AuthCatalog").ToString(), AuthCatalogSplit)
            Catch ex As Exception
                process = "0"
                StatusData = False
            End Try
            ' The first column of the authority row serves as the id in the log entry.
            AuthGlobalList &= "|" & dr(0).ToString() & "+" & process
            d += 1
            dgvGbProcess.Rows(0).Cells(2).Value = d.ToString()
            dgvGbProcess.RefreshEdit()
            ' The loop runs on the UI thread, so this lets the form repaint and the count rise
            ' between records.
            Application.DoEvents()
        Next

        ' Only ever clears the shared flag, so a failure found by a cascade stays recorded even
        ' when every authority write succeeded.
        If StatusData = False Then
            AllGlobalUpdateComplete = 0
        End If

    End Sub

    ''' <summary>
    ''' Route used for authority type "4". It takes the same per-authority steps as
    ''' GlobalUpdateMainHeading: rewrite each heading, then cascade the old heading into linked bib
    ''' and article fields.
    ''' </summary>
    Sub GlobalUpdateSubdv()

        Dim strAuthDataAfter, strAuthDataBefore As String
        Dim strHeading As String

        Dim intpos As Integer
        Dim pos As String

        Dim process As String = "0"
        Dim strWork, strWork2 As String

        Dim AuthCatalogSplit As String
        Dim AuthCatalogSplitArray() As String = {}

        Dim listbibrec As String = ""
        Dim list_id As Integer = 1
        Dim listjmid As Integer = 1
        Dim listauthid As Integer = 1

        Dim bibid As String = ""
        Dim list_bibid As String = ""
        Dim jmarcid As String = ""
        Dim list_jmarcid As String = ""

        Dim StatusData As Boolean = True

        Dim d As Integer = 0

        For Each dr As DataRow In DtListAuthID.Rows
            AuthCatalogSplit = ""

            AuthCatalogSplitArray = dr("AuthCatalog").ToString().Split(SubfieldCode)
            For k As Integer = 1 To AuthCatalogSplitArray.Length - 1
                If SubfieldCode & (AuthCatalogSplitArray(k).ToString()) = DataBefore Then
                    AuthCatalogSplit += DataAfter
                Else
                    AuthCatalogSplit += SubfieldCode & (AuthCatalogSplitArray(k).ToString())
                End If

            Next

            strHeading = FCCV.ConvertToAuthHeading(AuthCatalogSplit, "2", dr("AuthTag").ToString())

            strSQL = "update LIB_AUTHMAIN"
            strSQL &= " set authviewopac = '" & SqlText(strHeading) & "'"
            strSQL &= " , authviewcatalog = '" & SqlText(AuthCatalogSplit) & "'"
            strSQL &= " where authid = '" & SqlText(dr("Authid").ToString()) & "'"
            'Update Authority
            Try
                Dim objData As New DbExecute
                objData.Execute(strSQL)
                process = "1"

                ' The authority update has already run by this point, so overwriting strSQL inside
                ' the cascades does not affect it.
                GlobalUpdateBibParent(dr("Authid").ToString(), dr("AuthCatalog").ToString(), AuthCatalogSplit)
                GlobalUpdateArticleParent(dr("Authid").ToString(), dr("AuthCatalog").ToString(), AuthCatalogSplit)

            Catch ex As Exception
                process = "0"

                StatusData = False
            End Try
            AuthGlobalList &= "|" & dr(0).ToString() & "+" & process
            d += 1
            dgvGbProcess.Rows(0).Cells(2).Value = d.ToString()
            dgvGbProcess.RefreshEdit()
            Application.DoEvents()
        Next

        If StatusData = False Then
            AllGlobalUpdateComplete = 0
        End If

    End Sub

    ''' <summary>
    ''' For every bib row linked to auth_id, reads the field that links to that authority and
    ''' splices data_after in place of the part matching data_before. It writes the field back with
    ''' recomputed indicators, logs the result and reindexes the bib. It is called once per
    ''' authority from the heading loops, or once directly from GlobalUpdate.
    ''' </summary>
    Sub GlobalUpdateBibParent(ByVal auth_id As String, ByVal data_before As String, ByVal data_after As String)

        Dim countloop As Integer = 0
        Dim loopvalue As Integer = 1
        Dim BibSubfieldBefore As String = ""
        Dim BibSubfieldBefore2 As String = ""
        Dim BibSubfieldAfter As String = ""
        Dim process As String = "0"
        Dim i As Integer = 1
        Dim list_process As Boolean = True

        ' Indicators are computed once from the authority's stored indicators, type and tag. The
        ' same pair is written to every linked field below.
        Dim indc1 As String = FCCV.CheckUpdateINDC1(AuthINDC1, AuthINDC2, AuthorityTypeID, AuthorityTag)
        Dim indc2 As String = FCCV.CheckUpdateINDC2(AuthINDC1, AuthINDC2, AuthorityTypeID, AuthorityTag)

        CountProcess = 0
        ' When no bib row carries this Authid, nothing is read or written and the shared flag is
        ' left as it was.
        Dim arrBibID() As DataRow = DtListBibID.Select("Authid = '" & auth_id & "'")
        If arrBibID.Length > 0 Then
            For r As Integer = 0 To arrBibID.Length - 1

                process = "0"

                strSQL = "select subfield from LIB_BIBDIRDF "
                ' The query is keyed on both the bib id (first column of the row) and the
                ' authority link, so only the field tied to this authority is read.
                strSQL &= " where bibid = '" & SqlText(arrBibID(r)(0).ToString()) & "' "
                strSQL &= " and authlink = '" & SqlText(auth_id) & "'"

                Try
                    If IsParaell = "False" Then
                        Dim objData As New DbExecute
                        dt = objData.GetRows(strSQL)
                    Else
                        ' Opened just for this read and closed again after Fill. The write further
                        ' down opens the connection again.
                        If Conn.State = ConnectionState.Closed Then
                            Conn.Open()
                        End If

                        Cmd = New OracleCommand("select subfield from LIB_BIBDIRDF where bibid = :p_bibid and authlink = :p_authlink", Conn)
                        Cmd.BindByName = True
                        Cmd.Parameters.Add(New OracleParameter("p_bibid", arrBibID(r)(0).ToString()))
                        Cmd.Parameters.Add(New OracleParameter("p_authlink", auth_id))
                        Da = New OracleDataAdapter(Cmd)
                        Dim ds As New DataSet
                        Da.Fill(ds, "ListBib")

                        Conn.Close()

                        dt = ds.Tables("ListBib")
                    End If


                    ' Only the first returned row is used. When no row is found, no log entry is
                    ' written, but the progress count still advances.
                    If dt.Rows.Count > 0 Then

                        Dim BibSubfield As String
                        Dim BibSubfieldArray() As String

                        ' Converts the stored delimiters to SubfieldCode and drops the Chr(30)
                        ' terminator, so the text can be compared with data_before.
                        BibSubfield = dt.Rows(0)(0).ToString().Replace(Chr(31), SubfieldCode).Replace(Chr(30), "").ToString()

                        BibSubfieldBefore = ""
                        BibSubfieldAfter = ""

                        ' When the whole field matches, it becomes data_after as given, with no
                        ' AddSpeChartoBib pass and no Chr(30) terminator added.
                        If data_before = BibSubfield Then
                            BibSubfield = data_after
                        Else
                            BibSubfieldArray = BibSubfield.Split(SubfieldCode)
                            Dim BreakLoop As Boolean = False
                            ' Grows a prefix one subfield at a time until its trimmed text equals
                            ' data_before, and collects every later subfield as the tail. Example:
                            ' "<s>aSmith<s>d1900<s>tLife" with data_before "<s>aSmith<s>d1900"
                            ' matches at the second subfield and keeps the tail "<s>tLife". If no
                            ' prefix ever matches, the tail is empty and the field becomes just
                            ' data_after.
                            For k As Integer = 1 To BibSubfieldArray.Length - 1
                                If Not BreakLoop Then
                                    BibSubfieldBefore &= SubfieldCode & (BibSubfieldArray(k).ToString())

                                    If data_before = Trim(BibSubfieldBefore) Then
                                        BreakLoop = True
                                    End If
                                Else
                                    BibSubfieldAfter &= SubfieldCode & (BibSubfieldArray(k).ToString())
                                End If
                            Next

                            BibSubfield = data_after & BibSubfieldAfter

                            ' The spliced text goes through AddSpeChartoBib before the terminator
                            ' is appended.
                            BibSubfield = FCCV.AddSpeChartoBib(BibSubfield)

                            BibSubfield = BibSubfield & Chr(30)
                        End If

                        ' The DbExecute path embeds the values as quote-escaped literals, and the
                        ' other path binds them by name. Both convert SubfieldCode back to Chr(31)
                        ' before writing.
                        If IsParaell = "False" Then

                            strSQL = "update LIB_BIBDIRDF"
                            strSQL &= " set subfield = '" & SqlText(BibSubfield.Replace(SubfieldCode, Chr(31)).ToString()) & "'"

                            strSQL &= " ,INDICATOR1 = '" & SqlText(indc1.ToString()) & "'"
                            strSQL &= " ,INDICATOR2 = '" & SqlText(indc2.ToString()) & "'"

                            strSQL &= " where bibid = '" & SqlText(arrBibID(r)(0).ToString()) & "'"
                            strSQL &= " and authlink = '" & SqlText(auth_id) & "'"

                            Try
                                Dim objData As New DbExecute
                                objData.Execute(strSQL)
                                process = "1"
                            Catch ex As Exception
                                process = "0"
                                list_process = False
                            End Try
                        Else
                            strSQL = "update LIB_BIBDIRDF"
                            strSQL &= " set subfield = :p_subfield"

                            strSQL &= " ,INDICATOR1 = :p_indc1"
                            strSQL &= " ,INDICATOR2 = :p_indc2"

                            strSQL &= " where bibid = :p_bibid"
                            strSQL &= " and authlink = :p_authlink"

                            Try
                                If Conn.State = ConnectionState.Closed Then
                                    Conn.Open()
                                End If

                                Cmd = New OracleCommand(strSQL, Conn)
                                ' BindByName matches the parameters by name, so the order in which
                                ' they are added does not need to follow their order in the
                                ' statement.
                                Cmd.BindByName = True
                                Cmd.Parameters.Add(New OracleParameter("p_subfield", BibSubfield.Replace(SubfieldCode, Chr(31)).ToString()))
                                Cmd.Parameters.Add(New OracleParameter("p_indc1", indc1.ToString()))
                                Cmd.Parameters.Add(New OracleParameter("p_indc2", indc2.ToString()))
                                Cmd.Parameters.Add(New OracleParameter("p_bibid", arrBibID(r)(0).ToString()))
                                Cmd.Parameters.Add(New OracleParameter("p_authlink", auth_id))
                                Cmd.ExecuteNonQuery()

                                Conn.Close()
                            Catch ex As Exception
                                process = "0"
                                list_process = False
                            End Try
                        End If

                        ' The entry is appended after the write attempt whether or not the write
                        ' threw, so failures appear in the list too.
                        BibGlobalList &= "|" & arrBibID(r)(0).ToString() & "+" & process

                        ' The bib is reindexed for each field that was found, whatever the outcome
                        ' of the write.
                        If objSolr.UseSolr Then
                            objSolr.UpdateIndex(arrBibID(r)(0).ToString(), False)
                        End If

                    End If
                Catch ex As Exception
                    list_process = False
                End Try

                CountProcessBib += 1
                dgvGbProcess.Rows(1).Cells(2).Value = CountProcessBib.ToString()
                dgvGbProcess.RefreshEdit()
                Application.DoEvents()

            Next

            ' Clears the overall flag when a read or a write failed.
            If Not list_process Then AllGlobalUpdateComplete = 0

        End If
    End Sub

    ''' <summary>
    ''' Applies the same splice as GlobalUpdateBibParent to article fields in LIB_SRLJTAGLIST, keyed
    ''' by jmarc id. It logs to ArticleGlobalList and updates row 2 of the progress grid, and does
    ''' no Solr reindex.
    ''' </summary>
    Sub GlobalUpdateArticleParent(ByVal auth_id As String, ByVal data_before As String, ByVal data_after As String)

        Dim countloop As Integer = 0
        Dim loopvalue As Integer = 1
        Dim BibSubfieldBefore As String = ""
        Dim BibSubfieldBefore2 As String = ""
        Dim BibSubfieldAfter As String = ""
        Dim process As String = "0"
        Dim i As Integer = 1
        Dim list_process As Boolean = True

        Dim indc1 As String = FCCV.CheckUpdateINDC1(AuthINDC1, AuthINDC2, AuthorityTypeID, AuthorityTag)
        Dim indc2 As String = FCCV.CheckUpdateINDC2(AuthINDC1, AuthINDC2, AuthorityTypeID, AuthorityTag)

        CountProcess = 0
        ' The first column of each article row is its jmarc id. Rows are matched to the authority
        ' through the Authid column.
        Dim arrJmarcID() As DataRow = DtListJmarcID.Select("Authid = '" & auth_id & "'")
        If arrJmarcID.Length > 0 Then
            For r As Integer = 0 To arrJmarcID.Length - 1

                process = "0"

                strSQL = "select subfield from LIB_SRLJTAGLIST "
                strSQL &= " where jmarcid = '" & SqlText(arrJmarcID(r)(0).ToString()) & "' "
                strSQL &= " and authlink = '" & SqlText(auth_id) & "'"


                Try
                    If IsParaell = "False" Then
                        Dim objData As New DbExecute
                        dt = objData.GetRows(strSQL)
                    Else

                        ' Opened just for this read and closed after Fill. The write reopens the
                        ' connection.
                        If Conn.State = ConnectionState.Closed Then
                            Conn.Open()
                        End If

                        Cmd = New OracleCommand("select subfield from LIB_SRLJTAGLIST where jmarcid = :p_jmarcid and authlink = :p_authlink", Conn)
                        Cmd.BindByName = True
                        Cmd.Parameters.Add(New OracleParameter("p_jmarcid", arrJmarcID(r)(0).ToString()))
                        Cmd.Parameters.Add(New OracleParameter("p_authlink", auth_id))
                        Da = New OracleDataAdapter(Cmd)
                        Dim ds As New DataSet
                        Da.Fill(ds, "ListJn")

                        Conn.Close()

                        dt = ds.Tables("ListJn")
                    End If


                    ' Only the first returned row is used. A missing field produces no log entry
                    ' but still advances the counter.
                    If dt.Rows.Count > 0 Then

                        Dim BibSubfield As String
                        Dim BibSubfieldArray() As String

                        BibSubfield = dt.Rows(0)(0).ToString().Replace(Chr(31), SubfieldCode).Replace(Chr(30), "").ToString()

                        BibSubfieldBefore = ""
                        BibSubfieldAfter = ""

                        ' A whole-field match is stored as data_after unchanged. Otherwise the
                        ' leading subfields up to the data_before prefix are dropped and the tail
                        ' is kept, as in the bib cascade.
                        If data_before = BibSubfield Then
                            BibSubfield = data_after
                        Else
                            BibSubfieldArray = BibSubfield.Split(SubfieldCode)
                            Dim BreakLoop As Boolean = False
                            For k As Integer = 1 To BibSubfieldArray.Length - 1
                                If Not BreakLoop Then
                                    BibSubfieldBefore &= SubfieldCode & (BibSubfieldArray(k).ToString())

                                    If data_before = Trim(BibSubfieldBefore) Then
                                        BreakLoop = True
                                    End If
                                Else
                                    BibSubfieldAfter &= SubfieldCode & (BibSubfieldArray(k).ToString())
                                End If
                            Next

                            BibSubfield = data_after & BibSubfieldAfter

                            ' The spliced text gets the AddSpeChartoBib pass and then the Chr(30)
                            ' terminator before it is written.
                            BibSubfield = FCCV.AddSpeChartoBib(BibSubfield)

                            BibSubfield = BibSubfield & Chr(30)
                        End If

                        ' The literal path and the bind-variable path write the same subfield text
                        ' and indicators.
                        If IsParaell = "False" Then

                            strSQL = "update LIB_SRLJTAGLIST"
                            strSQL &= " set subfield = '" & SqlText(BibSubfield.Replace(SubfieldCode, Chr(31)).ToString()) & "'"

                            strSQL &= " ,INDICATOR1 = '" & SqlText(indc1.ToString()) & "'"
                            strSQL &= " ,INDICATOR2 = '" & SqlText(indc2.ToString()) & "'"

                            strSQL &= " where jmarcid = '" & SqlText(arrJmarcID(r)(0).ToString()) & "'"
                            strSQL &= " and authlink = '" & SqlText(auth_id) & "'"

                            Try
                                Dim objData As New DbExecute
                                objData.Execute(strSQL)
                                process = "1"
                            Catch ex As Exception
                                process = "0"
                                list_process = False
                            End Try
                        Else
                            strSQL = "update LIB_SRLJTAGLIST"
                            strSQL &= " set subfield = :p_subfield"

                            strSQL &= " ,INDICATOR1 = :p_indc1"
                            strSQL &= " ,INDICATOR2 = :p_indc2"

                            strSQL &= " where jmarcid = :p_jmarcid"
                            strSQL &= " and authlink = :p_authlink"

                            Try
                                If Conn.State = ConnectionState.Closed Then
                                    Conn.Open()
                                End If

                                Cmd = New OracleCommand(strSQL, Conn)
                                Cmd.BindByName = True
                                Cmd.Parameters.Add(New OracleParameter("p_subfield", BibSubfield.Replace(SubfieldCode, Chr(31)).ToString()))
                                Cmd.Parameters.Add(New OracleParameter("p_indc1", indc1.ToString()))
                                Cmd.Parameters.Add(New OracleParameter("p_indc2", indc2.ToString()))
                                Cmd.Parameters.Add(New OracleParameter("p_jmarcid", arrJmarcID(r)(0).ToString()))
                                Cmd.Parameters.Add(New OracleParameter("p_authlink", auth_id))
                                Cmd.ExecuteNonQuery()

                                Conn.Close()
                            Catch ex As Exception
                                process = "0"
                                list_process = False
                            End Try
                        End If

                        ' Appended whether or not the write threw.
                        ArticleGlobalList &= "|" & arrJmarcID(r)(0).ToString() & "+" & process

                    End If
                Catch ex As Exception
                    list_process = False
                End Try

                CountProcessArticle += 1
                dgvGbProcess.Rows(2).Cells(2).Value = CountProcessArticle.ToString()
                dgvGbProcess.RefreshEdit()
                Application.DoEvents()

            Next

            ' On success the flag is left alone, so an earlier failure still stands.
            If Not list_process Then AllGlobalUpdateComplete = 0

        End If
    End Sub

    ''' <summary>
    ''' Returns 1 when every found record was written and 0 if any read or write failed. Only the
    ''' subfield text changes; indicators keep their stored values.
    ''' </summary>
    Function GlobalUpdateBib1() As Integer
        Dim c As Integer = 0
        Dim count_loop As Integer = 1
        Dim list_bibid As String = ""
        Dim cmdstr As String = ""
        Dim updatebibsub As String = ""
        Dim updatebibsub1 As String = ""
        Dim updatebibsub2 As String = ""
        Dim process As String = "0"
        Dim sqlbib1 As Integer = 1
        Dim listprocess As Boolean = True

        ' Covers every listed bib against the single AuthorityID, using the form's DataBefore and
        ' DataAfter rather than arguments, and never touches the indicators.
        For Each dr As DataRow In DtListBibID.Rows
            process = "0"
            strSQL = "select subfield from LIB_BIBDIRDF "
            strSQL &= " where bibid = '" & SqlText(dr(0).ToString()) & "' "
            strSQL &= " and authlink = '" & SqlText(AuthorityID) & "'"

            Try
                Dim objData As New DbExecute
                dt = objData.GetRows(strSQL)

                If dt.Rows.Count > 0 Then

                    Dim updatebibsub1_2 As String
                    Dim updatebibsub1_2Array() As String = {}

                    updatebibsub = dt.Rows(0)(0).ToString().Replace(Chr(31), SubfieldCode).Replace(Chr(30), "").ToString()

                    updatebibsub1 = ""
                    updatebibsub2 = ""

                    If DataBefore = updatebibsub Then
                        updatebibsub = DataAfter
                    Else

                        updatebibsub1_2Array = updatebibsub.Split(SubfieldCode)
                        Dim BreakLoop As Boolean = False

                        ' Uses the same prefix search as the cascades. Unlike them, the spliced
                        ' result skips AddSpeChartoBib, and the whole-field branch gets no
                        ' Chr(30).
                        For k As Integer = 1 To updatebibsub1_2Array.Length - 1
                            If Not BreakLoop Then
                                updatebibsub1 &= SubfieldCode & (updatebibsub1_2Array(k).ToString())

                                If DataBefore = Trim(updatebibsub1) Then
                                    BreakLoop = True
                                End If
                            Else
                                updatebibsub2 &= SubfieldCode & (updatebibsub1_2Array(k).ToString())
                            End If
                        Next

                        updatebibsub = DataAfter & updatebibsub2 & Chr(30)

                    End If

                    strSQL = "update LIB_BIBDIRDF"
                    ' Quotes are doubled before the delimiters are converted back to Chr(31) for
                    ' storage.
                    strSQL &= " set subfield = '" & (updatebibsub.Replace("'", "''").Replace(SubfieldCode, Chr(31)).ToString()) & "'"
                    strSQL &= " where bibid = '" & SqlText(dr(0).ToString()) & "'"
                    strSQL &= " and authlink = '" & SqlText(AuthorityID) & "'"

                    Try
                        Dim objData1 As New DbExecute
                        objData1.Execute(strSQL)
                        process = "1"
                    Catch ex As Exception
                        process = "0"
                        listprocess = False
                    End Try

                    ' Written only for bibs whose linked field was found, whether or not the write
                    ' succeeded.
                    BibGlobalList &= "|" & dr(0).ToString() & "+" & process

                End If

            Catch ex As Exception
                listprocess = False
            End Try

            ' Counts every row, including rows whose field was not found and rows whose read
            ' threw.
            c += 1

            dgvGbProcess.Rows(1).Cells(2).Value = c.ToString()
            dgvGbProcess.RefreshEdit()

            Application.DoEvents()

            count_loop += 1

        Next

        If Not listprocess Then
            sqlbib1 = 0
        End If

        If c <> DtListBibID.Rows.Count Then
            sqlbib1 = 0
        End If

        Return sqlbib1

    End Function

    ''' <summary>
    ''' Article counterpart of GlobalUpdateBib1. It rewrites only the subfield text in
    ''' LIB_SRLJTAGLIST for each listed jmarc id linked to AuthorityID. It returns 1 unless a read
    ''' or write threw, or the loop count differs from the row count.
    ''' </summary>
    Function GlobalUpdateArticle1() As Integer
        Dim c As Integer = 0
        Dim count_loop As Integer = 1
        Dim list_bibid As String = ""
        Dim cmdstr As String = ""
        Dim updatebibsub As String = ""
        Dim updatebibsub1 As String = ""
        Dim updatebibsub2 As String = ""
        Dim process As String = "0"
        Dim sqlbib1 As Integer = 1
        Dim listprocess As Boolean = True

        For Each dr As DataRow In DtListJmarcID.Rows
            process = "0"
            strSQL = "select subfield from LIB_SRLJTAGLIST "
            strSQL &= " where jmarcid = '" & SqlText(dr(0).ToString()) & "' "
            strSQL &= " and authlink = '" & SqlText(AuthorityID) & "'"

            Try
                Dim objData As New DbExecute
                dt = objData.GetRows(strSQL)

                If dt.Rows.Count > 0 Then

                    Dim updatebibsub1_2 As String
                    Dim updatebibsub1_2Array() As String = {}

                    updatebibsub = dt.Rows(0)(0).ToString().Replace(Chr(31), SubfieldCode).Replace(Chr(30), "").ToString()

                    updatebibsub1 = ""
                    updatebibsub2 = ""

                    ' A whole-field match becomes DataAfter with no terminator. Otherwise the tail
                    ' after the matching prefix is kept and Chr(30) is appended.
                    If DataBefore = updatebibsub Then
                        updatebibsub = DataAfter
                    Else

                        updatebibsub1_2Array = updatebibsub.Split(SubfieldCode)
                        Dim BreakLoop As Boolean = False
                        For k As Integer = 1 To updatebibsub1_2Array.Length - 1
                            If Not BreakLoop Then
                                updatebibsub1 &= SubfieldCode & (updatebibsub1_2Array(k).ToString())

                                If DataBefore = Trim(updatebibsub1) Then
                                    BreakLoop = True
                                End If
                            Else
                                updatebibsub2 &= SubfieldCode & (updatebibsub1_2Array(k).ToString())
                            End If

                        Next

                        updatebibsub = DataAfter & updatebibsub2 & Chr(30)

                    End If

                    strSQL = "update LIB_SRLJTAGLIST"
                    strSQL &= " set subfield = '" & SqlText(updatebibsub.Replace(SubfieldCode, Chr(31)).ToString()) & "'"

                    strSQL &= " where jmarcid = '" & SqlText(dr(0).ToString()) & "'"
                    strSQL &= " and authlink = '" & SqlText(AuthorityID) & "'"

                    Try
                        Dim objData1 As New DbExecute
                        objData1.Execute(strSQL)
                        process = "1"
                    Catch ex As Exception
                        process = "0"
                        listprocess = False
                    End Try

                    ' Logged only for articles whose field was found.
                    ArticleGlobalList &= "|" & dr(0).ToString() & "+" & process

                End If

            Catch ex As Exception
                listprocess = False
            End Try

            c += 1

            dgvGbProcess.Rows(2).Cells(2).Value = c.ToString()
            dgvGbProcess.RefreshEdit()

            Application.DoEvents()

            count_loop += 1

        Next

        If Not listprocess Then
            sqlbib1 = 0
        End If

        If c <> DtListJmarcID.Rows.Count Then
            sqlbib1 = 0
        End If

        Return sqlbib1

    End Function

    ''' <summary>
    ''' Entry point run from Shown. Resets the shared flag and the Solr client, routes the work by
    ''' type, and then writes a history record whether or not any step failed.
    ''' </summary>
    Sub GlobalUpdate()

        Dim i As Integer = 0
        Dim c2 As Integer = 1
        Dim c3 As Integer = 1
        Dim c4 As Integer = 1

        Dim fname As String = ""
        Dim ffolder As String = ""
        Dim indexname As String = ""

        Dim status_sql As String = "0"
        Dim sqlbib1 As Integer = 1

        AllGlobalUpdateComplete = 1

        objSolr = New BelsaVik.SolrIndex()

        ' Type "4" rewrites each listed authority and cascades from each old heading. Other types
        ' cascade DataBefore to DataAfter for AuthorityID itself, after first rewriting headings
        ' when AuthorityMHStatus is "1". In that case the bib and article counters keep growing
        ' across both phases.
        If AuthorityTypeID = "4" Then
            GlobalUpdateSubdv()
        Else

            If AuthorityMHStatus = "1" Then
                GlobalUpdateMainHeading()
            End If

            GlobalUpdateBibParent(AuthorityID, DataBefore, DataAfter)
            GlobalUpdateArticleParent(AuthorityID, DataBefore, DataAfter)

        End If

        ' Hands over the three logs, the final flag, the current user and the history id received
        ' in the constructor.
        FCP.FillGlobalUpdateHistory(AuthorityID, DataBefore, DataAfter, AuthGlobalList, BibGlobalList, ArticleGlobalList, Users.UserID, AllGlobalUpdateComplete, AuthHistoryID)

    End Sub

    ''' <summary>
    ''' Fills the grids before the form becomes visible. DoEvents lets them paint before Shown
    ''' starts the long-running update.
    ''' </summary>
    Private Sub AuthFrmGBProcess_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        BindGBDetail()
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' The whole update runs synchronously on the UI thread, and the form closes as soon as the
    ''' update returns.
    ''' </summary>
    Private Sub AuthFrmGBProcess_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        GlobalUpdate()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Disposes the connection field whether or not the parallel path created or used it.
    ''' </summary>
    Private Sub AuthFrmGBProcess_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Conn.Dispose()
    End Sub

End Class
