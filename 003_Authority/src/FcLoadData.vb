''' <summary>
''' Loads the tag lines and the display header of one authority, bibliographic or article record,
''' chosen by a flag of "auth", "bib" or "article", by building SQL and passing it to
''' DbExecute.GetRows. Load_Control_Data returns tag rows in a common TAGID, INDICATOR1, INDICATOR2,
''' SUBFIELD, AUTHLINK shape, and Load_Control_Header returns label and value rows for the same
''' record. Both methods reuse the strSQL and dt fields.
''' </summary>
Public Class FcLoadData
    Dim strSQL As String
    Dim dt As DataTable
    ''' <summary>
    ''' Read from LibConfig when the instance is created. It is placed unescaped inside the quoted
    ''' literal of the auth query.
    ''' </summary>
    Dim SubfieldCode As String = BelsaVik.Library.LibConfig.SubfieldCode
    Dim OrgCode As String = BelsaVik.Library.LibConfig.OrgCode
    Dim DT_Header As DataTable
    Public Sub New()

    End Sub

    Public Function Load_Control_Data(ByVal flag As String, ByVal rec_id As String) As DataTable
        Select Case flag
            Case "auth"
                ' The three selects are aliased to the same five columns so accessory, see-also
                ' and main-heading lines arrive as one table. UNION removes identical rows, and
                ' with no ORDER BY the row order is left to the database. Only the main-heading
                ' row has each SubfieldCode occurrence replaced by the character unistr('\001F')
                ' yields.
                strSQL = "select acctag as TAGID, accindc1 as INDICATOR1, accindc2 as INDICATOR2, acccontent as SUBFIELD, authid as AUTHLINK" & _
                    " from lib_authaccessory" & _
                    " where authid = '" & QuoteText(rec_id) & "'" & _
                    " union" & _
                    " select reftag as TAGID, refindc1 as INDICATOR1, refindc2 as INDICATOR2, refcontent as SUBFIELD, authid as AUTHLINK" & _
                    " from lib_authseealso" & _
                    " where authid = '" & QuoteText(rec_id) & "'" & _
                    " union" & _
                    " select AUTHTAG as TAGID, AUTHINDC1 as INDICATOR1, AUTHINDC2 as INDICATOR2, replace(AUTHVIEWCATALOG, '" & SubfieldCode & "', unistr('\001F')) as SUBFIELD, AUTHID as AUTHLINK" & _
                    " from LIB_AUTHMAIN" & _
                    " where AUTHID = '" & QuoteText(rec_id) & "'"
                Dim lb As New BelsaVik.Database.DbExecute()
                dt = lb.GetRows(strSQL)
            Case "bib"
                ' Bib tag lines come back in LINENUMBER order, so the table keeps the record's
                ' line sequence.
                strSQL = "select  TAGID, INDICATOR1, INDICATOR2, SUBFIELD, AUTHLINK  " & _
                " from LIB_BIBDIRDF" & _
                " where BIBID = '" & QuoteText(rec_id) & "'" & _
                " order by LINENUMBER ASC"
                Dim lb As New BelsaVik.Database.DbExecute()
                dt = lb.GetRows(strSQL)
            Case "article"
                strSQL = "select  TAGID, INDICATOR1, INDICATOR2, SUBFIELD, AUTHLINK  " & _
                " from LIB_SRLJTAGLIST" & _
                " where JMARCID = '" & QuoteText(rec_id) & "'" & _
                " order by LINENUMBER ASC"
                Dim lb As New BelsaVik.Database.DbExecute()
                dt = lb.GetRows(strSQL)
        End Select

        ' An unrecognized flag runs no query and returns whatever dt last held, which is Nothing
        ' on a fresh instance.
        Return dt
    End Function

    Public Function Load_Control_Header(ByVal flag As String, ByVal rec_id As String) As DataTable
        ' A new table is built on every call, so header rows from an earlier record never carry
        ' over.
        Me.DT_Header = New DataTable("DT_Header")
        DT_Header.Columns.Add("HeaderTextTh", GetType(String))
        DT_Header.Columns.Add("HeaderTextEn", GetType(String))
        DT_Header.Columns.Add("HeaderDetail", GetType(String))
        Select Case flag
            Case "auth"
                strSQL = "select authviewopac " & _
                         " from lib_authmain" & _
                         " where authid = '" & QuoteText(rec_id) & "'"
                Dim lb As New BelsaVik.Database.DbExecute()
                dt = lb.GetRows(strSQL)
                ' Only the first returned row is used. If no rows come back, the table has its
                ' three columns and no rows.
                If dt.Rows.Count > 0 Then
                    DT_Header.Rows.Add("รายการหลัก", "Heading", dt.Rows(0)("authviewopac").ToString())
                End If
            Case "bib"
                strSQL = "select bibid, title, author" & _
                          " from lib_bibinfo" & _
                          " where bibid = '" & QuoteText(rec_id) & "'"
                Dim lb As New BelsaVik.Database.DbExecute()
                dt = lb.GetRows(strSQL)
                If dt.Rows.Count > 0 Then
                    DT_Header.Rows.Add("ชื่อหนังสือ", "Title", dt.Rows(0)("title").ToString())
                    DT_Header.Rows.Add("ผู้แต่ง", "Author", dt.Rows(0)("author").ToString())
                End If
            Case "article"
                strSQL = "select jmarcid, title, author, source" & _
                " from lib_srljfilter" & _
                " where jmarcid = '" & QuoteText(rec_id) & "'"
                Dim lb As New BelsaVik.Database.DbExecute()
                dt = lb.GetRows(strSQL)
                If dt.Rows.Count > 0 Then
                    ' Rows are added in display order: journal source, then article title, then
                    ' author.
                    DT_Header.Rows.Add("ชื่อวารสาร", "Journal title", dt.Rows(0)("source").ToString())
                    DT_Header.Rows.Add("ชื่อบทความ", "Article", dt.Rows(0)("title").ToString())
                    DT_Header.Rows.Add("ผู้แต่ง", "Author", dt.Rows(0)("author").ToString())
                End If
        End Select

        Return DT_Header
    End Function

    ''' <summary>
    ''' This behaves the same as the helper in FcGenerateSQL: Nothing becomes "" and single quotes
    ''' are doubled.
    ''' </summary>
    Private Function QuoteText(ByVal value As String) As String
        If value Is Nothing Then Return ""
        Return value.Replace("'", "''")
    End Function
End Class
