' Shows a record's tags, indicators and subfields in a grid, with a short header above it giving
' the heading, title or author. The record may be an authority, bibliographic or article record,
' chosen by the flag passed to the constructor. The constructor picks the data source from the
' IsParaell setting: either FCLD's loaders, or this form's own Load_Control_Data2 and
' Load_Control_Header2 over an Oracle connection built from Server2 and DB2. Either way DT_Header
' must be filled before Show_Data runs, because Show_Data reads that field for the header grid and
' takes the tag rows as its argument. Several members share the strSQL, dt and DT_Header fields,
' so each call overwrites what the previous one left there.
Imports Oracle.ManagedDataAccess.Client
Imports BelsaVik.Database
Public Class FrmShowControlRec
    Dim strSQL As String
    Dim dt As DataTable
    Dim FCLD As New FcLoadData
    Dim SubfieldCode As String = BelsaVik.Library.LibConfig.SubfieldCode
    Dim OrgCode As String = BelsaVik.Library.LibConfig.OrgCode
    Dim DT_Header As DataTable
    Dim AuthorityID As String
    Dim dict As Dictionary(Of String, String)
    ''' <summary>
    ''' Selects which label column Show_Data shows in the header grid: "th" uses HeaderTextTh, "en"
    ''' uses HeaderTextEn, and any other value leaves the header grid empty.
    ''' </summary>
    Dim WordLang As String = "th"
    Dim TbListTag As New Hashtable

    Dim Da As OracleDataAdapter
    Dim Dr As OracleDataReader
    Dim Cmd As OracleCommand
    Dim Conn As New OracleConnection
    Dim IsParaell As String = BelsaVik.Library.LibConfig.PararelAuth
    Dim DB2 As String = BelsaVik.Library.LibConfig.DB2
    Dim Server2 As String = BelsaVik.Library.LibConfig.Server2
    Dim FCGSQL As New FcGenerateSQL
    ''' <summary>
    ''' Set from the constructor's flag; Show_Data uses it to decide whether the tag rows are
    ''' sorted.
    ''' </summary>
    Dim ViewFlag As String = "auth"

    Public Sub New(ByVal flag As String, ByVal record_id As String, ByVal auth_id As String)
        InitializeComponent()
        AuthorityID = auth_id
        ViewFlag = flag
        ' Only the exact string "False" takes the first path; any other setting value reads from
        ' the second database.
        If IsParaell = "False" Then
            dt = FCLD.Load_Control_Data(flag, record_id)
            DT_Header = New DataTable("DT_Header")
            DT_Header.Columns.Add("HeaderTextTh", GetType(String))
            DT_Header.Columns.Add("HeaderTextEn", GetType(String))
            DT_Header.Columns.Add("HeaderDetail", GetType(String))
            DT_Header = FCLD.Load_Control_Header(flag, record_id)
            Show_Data(dt)
        Else
            Dim connStr As String = "Data Source=(DESCRIPTION=" _
                               & "(ADDRESS_LIST=(ADDRESS=(PROTOCOL=TCP)(HOST=" & Server2 & ")(PORT=1521)))" _
                               & "(CONNECT_DATA=(SERVER=SHARE)" _
                               & "(SERVICE_NAME=" & DB2 & ")));User Id=dbalib;" & _
                               "Password=YOUR_DB_PASSWORD;"
            ' Replaces the form's default connection; FillByRecId reads bib and article data
            ' through it, while the auth queries in Load_Control_Data2 go through DbExecute
            ' instead.
            Conn = New OracleConnection(connStr)
            Dim dt1 As DataTable = Load_Control_Data2(flag, record_id)
            DT_Header = New DataTable("DT_Header")
            DT_Header.Columns.Add("HeaderTextTh", GetType(String))
            DT_Header.Columns.Add("HeaderTextEn", GetType(String))
            DT_Header.Columns.Add("HeaderDetail", GetType(String))
            DT_Header = Load_Control_Header2(flag, record_id)
            Show_Data(dt1)
        End If
        Me.Text = "แสดงรายการควบคุม"

    End Sub

    ''' <summary>
    ''' Builds the tag rows as a table whose columns are, in order, tag, first indicator, second
    ''' indicator, subfield content and authority link, which is the order Show_Data reads them by
    ''' position. A flag other than auth, bib or article runs no query and returns whatever the dt
    ''' field already holds.
    ''' </summary>
    Public Function Load_Control_Data2(ByVal flag As String, ByVal rec_id As String) As DataTable
        Select Case flag
            Case "auth"
                Dim DT_Auth As New DataTable("Dt_Auth")
                DT_Auth.Columns.Add("TAGID", GetType(String))
                DT_Auth.Columns.Add("INDICATOR1", GetType(String))
                DT_Auth.Columns.Add("INDICATOR2", GetType(String))
                DT_Auth.Columns.Add("SUBFIELD", GetType(String))
                DT_Auth.Columns.Add("AUTHLINK", GetType(String))

                '** อ่านหน้าหลักและหน้าพ่วง
                strSQL = "select acctag as TAGID, accindc1 as INDICATOR1, accindc2 as INDICATOR2, acccontent as SUBFIELD, authid as AUTHLINK"
                strSQL &= " from lib_authaccessory"
                ' Doubling each quote keeps rec_id inside the literal, so an id such as A'1 is
                ' sent as 'A''1'.
                strSQL &= " where authid = '" & Replace(rec_id, "'", "''") & "'"
                ' UNION drops rows that are identical across the three tables and gives no order;
                ' the auth grid is sorted afterwards in Show_Data.
                strSQL &= " union"
                strSQL &= " select reftag as TAGID, refindc1 as INDICATOR1, refindc2 as INDICATOR2, refcontent as SUBFIELD, authid as AUTHLINK"
                strSQL &= " from lib_authseealso"
                strSQL &= " where authid = '" & Replace(rec_id, "'", "''") & "'"
                strSQL &= " union"
                ' Each SubfieldCode in the main heading's content is turned into Chr(31) (ASCII
                ' 31) here; Show_Data turns every Chr(31) back into SubfieldCode for display.
                strSQL &= " select AUTHTAG as TAGID, AUTHINDC1 as INDICATOR1, AUTHINDC2 as INDICATOR2, replace(AUTHVIEWCATALOG, '" & SubfieldCode & "', '" & Chr(31) & "') as SUBFIELD, AUTHID as AUTHLINK"
                strSQL &= " from LIB_AUTHMAIN"
                strSQL &= " where AUTHID = '" & Replace(rec_id, "'", "''") & "'"

                Dim DbExcObj As New DbExecute
                dt = DbExcObj.GetRows(strSQL)

                For Each dRow As DataRow In dt.Rows
                    ' Copied by column position, so the select lists above must keep the same
                    ' column order.
                    DT_Auth.Rows.Add(dRow(0).ToString, dRow(1).ToString, dRow(2).ToString, dRow(3).ToString, dRow(4).ToString)
                Next

                '** อ่าน unused**
                strSQL = FCGSQL.SQLSelectUnuseRecord(rec_id)
                Dim DbExcObj2 As New DbExecute
                dt = DbExcObj2.GetRows(strSQL)
                For Each dRow As DataRow In dt.Rows
                    ' Unused records are listed under a tag whose first character is replaced by
                    ' 4, so tag 150 becomes 450; the other four columns are copied by position as
                    ' above.
                    DT_Auth.Rows.Add("4" & dRow(0).ToString.Substring(1).ToString, dRow(1).ToString, dRow(2).ToString, dRow(3).ToString, dRow(4).ToString)
                Next

                ' The combined table is left in the dt field, which is also what the function
                ' returns.
                dt = DT_Auth

            Case "bib"
                strSQL = "select  TAGID, INDICATOR1, INDICATOR2, SUBFIELD, AUTHLINK  "
                strSQL = strSQL & " from LIB_BIBDIRDF"
                strSQL = strSQL & " where BIBID = :rec_id"
                ' Ordering by LINENUMBER keeps the stored line order, and Show_Data leaves bib and
                ' article rows unsorted.
                strSQL = strSQL & " order by LINENUMBER ASC"

                dt = FillByRecId(strSQL, rec_id)
            Case "article"
                strSQL = "select  TAGID, INDICATOR1, INDICATOR2, SUBFIELD, AUTHLINK  "
                strSQL = strSQL & " from LIB_SRLJTAGLIST"
                strSQL = strSQL & " where JMARCID = :rec_id"
                strSQL = strSQL & " order by LINENUMBER ASC"

                dt = FillByRecId(strSQL, rec_id)
        End Select

        Return dt
    End Function

    ''' <summary>
    ''' The rows of sql for record rec_id, read on Conn (the parallel database's connection), which
    ''' is closed again whatever happens.
    ''' </summary>
    Private Function FillByRecId(ByVal sql As String, ByVal rec_id As String) As DataTable
        Dim ds As New DataSet
        Try
            ' Opens the connection only if it is closed; the Finally block closes it after every
            ' call, so the next call opens it again.
            If Conn.State = ConnectionState.Closed Then Conn.Open()
            Cmd = New OracleCommand(sql, Conn)
            ' The SQL passed in carries the single :rec_id placeholder that this binds.
            Cmd.Parameters.Add("rec_id", rec_id)
            Da = New OracleDataAdapter(Cmd)
            Da.Fill(ds, "List")
        Finally
            Conn.Close()
            If Da IsNot Nothing Then Da.Dispose()
            If Cmd IsNot Nothing Then Cmd.Dispose()
        End Try
        ' Fill names its table List, which is the table returned.
        Return ds.Tables("List")
    End Function

    Public Function Load_Control_Header2(ByVal flag As String, ByVal rec_id As String) As DataTable
        ' Rebuilds the DT_Header field and returns that same table. Each row holds a Thai label,
        ' an English label and the value shown. An id that matches nothing leaves the table with
        ' columns but no rows.
        DT_Header = New DataTable("DT_Header")
        DT_Header.Columns.Add("HeaderTextTh", GetType(String))
        DT_Header.Columns.Add("HeaderTextEn", GetType(String))
        DT_Header.Columns.Add("HeaderDetail", GetType(String))
        Select Case flag
            Case "auth"
                strSQL = "select authviewopac "
                strSQL = strSQL & " from lib_authmain"
                strSQL = strSQL & " where authid = '" & Replace(rec_id, "'", "''") & "'"
                Dim dbobj4 As New DbExecute
                dt = dbobj4.GetRows(strSQL)
                If dt.Rows.Count > 0 Then
                    ' Only the first matching row is used.
                    DT_Header.Rows.Add("รายการหลัก", "Heading", dt.Rows(0).Item("authviewopac").ToString)
                End If

            Case "bib"
                strSQL = "select bibid, title, author"
                strSQL = strSQL & " from lib_bibfilter"
                strSQL = strSQL & " where bibid = :rec_id"

                dt = FillByRecId(strSQL, rec_id)
                If dt.Rows.Count > 0 Then
                    DT_Header.Rows.Add("ชื่อหนังสือ", "Title", dt.Rows(0).Item("title").ToString)
                    DT_Header.Rows.Add("ผู้แต่ง", "Author", dt.Rows(0).Item("author").ToString)
                End If
            Case "article"
                strSQL = "select jmarcid, title, author, source"
                strSQL = strSQL & " from lib_srljfilter"
                strSQL = strSQL & " where jmarcid = :rec_id"

                dt = FillByRecId(strSQL, rec_id)
                If dt.Rows.Count > 0 Then
                    ' Articles get three header rows: the journal title taken from source, then
                    ' the title and the author.
                    DT_Header.Rows.Add("ชื่อวารสาร", "Journal title", dt.Rows(0).Item("source").ToString)
                    DT_Header.Rows.Add("ชื่อบทความ", "Article", dt.Rows(0).Item("title").ToString)
                    DT_Header.Rows.Add("ผู้แต่ง", "Author", dt.Rows(0).Item("author").ToString)
                End If

        End Select

        Return DT_Header
    End Function

    ''' <summary>
    ''' Fills grdHeader from the DT_Header field and dgvControlRec from dt, so the header loader
    ''' must have run first.
    ''' </summary>
    Public Sub Show_Data(ByVal dt As DataTable)
        Dim Row As DataRow
        grdHeader.Rows.Clear()
        grdHeader.CellBorderStyle = DataGridViewCellBorderStyle.None
        grdHeader.Rows.Clear()
        grdHeader.CellBorderStyle = DataGridViewCellBorderStyle.None
        Select Case WordLang
            Case "th"
                For Each Row In DT_Header.Rows
                    grdHeader.Rows.Add(Row("HeaderTextTh").ToString, Row("HeaderDetail").ToString)
                Next
            Case "en"
                For Each Row In DT_Header.Rows
                    grdHeader.Rows.Add(Row("HeaderTextEn").ToString, Row("HeaderDetail").ToString)
                Next
        End Select
        ' An exception while adding rows ends the loop and is dropped, and rows already added stay
        ' in the grid.
        Try
            Dim Row2 As DataRow
            For Each Row2 In dt.Rows
                ' A space in an indicator is shown as #, so a blank indicator appears as #, and
                ' each ASCII 31 in the content is shown as SubfieldCode.
                dgvControlRec.Rows.Add(Row2(0).ToString, Row2(1).ToString.Replace(" ", "#").ToString, Row2(2).ToString.Replace(" ", "#").ToString, Row2(3).ToString.Replace(Chr(31), SubfieldCode).ToString)
            Next
        Catch ex As Exception

        End Try

        ' Only authority rows are sorted, using TagCompare for authority records; bib and article
        ' rows keep the order in which they arrived.
        Select Case ViewFlag
            Case "auth"
                dgvControlRec.Sort(New BelsaVik.TagCompare(BelsaVik.RecordType.AuthorityRec))
            Case "bib"

            Case "article"

        End Select


    End Sub

End Class
