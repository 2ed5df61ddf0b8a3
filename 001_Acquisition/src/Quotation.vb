' Builds and runs the Oracle queries behind the acquisition quotation screens: it numbers new
' quotations, lists which bibliographic records and items were sent to which vendors for a
' quotation, and compares the vendor responses that came back. Every method writes its SQL into
' the shared strSQL field, runs it through a new DbExecute, and returns a DataTable that is
' sometimes reworked row by row, for display dates, status icons or per-record quantity totals.
' Bound values are passed as SQLParam objects created alongside the placeholders, while the server
' date and some caller strings are pasted directly into the SQL text. When GetError reports a
' failure, most methods return Nothing. After an exception each method shows a warning whose code
' 06.formId.N.1 carries its own N and returns Nothing, except QueryQuoCompareDoc, which returns
' its table.
Option Explicit On
Imports System.IO 'Call Class Input Output (FileStream)
Imports Oracle.ManagedDataAccess.Client
Imports BelsaVik.Database
Imports BelsaVik.Dates
Imports BelsaVik
''' <summary>
''' All state is held in the fields below. Every query method rebuilds strSQL from scratch and makes
''' its own DbExecute, so no database object is kept between calls.
''' </summary>
Public Class Quotation
    ''' <summary>
    ''' SQL text buffer shared by every method. Each method starts with a plain assignment, not an
    ''' append, so text from an earlier call never ends up in the next statement.
    ''' </summary>
    Dim strSQL As String = ""
    ''' <summary>
    ''' Used only to turn yyyyMMdd strings into long display dates in QueryQuoCompareDoc and
    ''' QueryQuotationDoc.
    ''' </summary>
    Dim objClass As New AcqClass
    ''' <summary>
    ''' Used only by Gen_QTID, to read the current budget year that prefixes new quotation ids.
    ''' </summary>
    Dim objPolicy As New Policy
    ''' <summary>
    ''' Second part of every error code shown in the MessageBox calls. The third part is different
    ''' in each method (6 through 18), so a message identifies the query that failed.
    ''' </summary>
    Private formId As Integer = GlobalVar._AcqSQL

    ''' <summary>
    ''' Works out the next quotation id as a two-character year prefix followed by a running number.
    ''' Example: budget year "2024" gives prefix "24". If the current max qtid is 240017 the result
    ''' is "240018". If the max is 230950, adding one gives "230951", whose first two characters
    ''' "23" do not match "24", so numbering restarts at "240001". Returns "" when no budget year is
    ''' set, and Nothing after an exception.
    ''' </summary>
    Function Gen_QTID() As String
        Dim objdb As New DbExecute
        Dim result As String = ""
        Dim year As String = ""
        Try
            ' nvl turns an empty table into 0, so the first-record branch below covers both "no
            ' quotations yet" and "max is zero".
            strSQL = "select nvl(max(qtid),0) from lib_acqquotation"
            result = objdb.GetResult(strSQL)
            year = objPolicy.QueryCurBudgetYear
            If year <> "" Then
                ' Takes the third and fourth characters of the year string. The year must
                ' therefore be at least four characters long, or Substring throws and the catch
                ' block shows the error.
                year = year.Substring(2, 2)
                'IF request no is null , set first record
                If Not IsDBNull(result) AndAlso CInt(result) > 0 Then
                    ' Adding one to the integer and assigning it back to the String gives the
                    ' digits of the incremented id, which Mid then compares against the year
                    ' prefix.
                    result = CInt(result) + 1
                    ' The first two characters of the incremented id carry the year of the
                    ' previous quotation. If they differ from the current budget year, the counter
                    ' restarts for the new year.
                    If Mid(result, 1, 2) <> year Then
                        result = year & "0001"
                    End If
                Else
                    'If No have data,give first record
                    result = year & "0001"
                End If

                Return result
            Else
                ' With no budget year there is no prefix to build on, so callers get an empty
                ' string, not an id.
                Return ""
            End If
        Catch ex As Exception
            ' Shows code 06.formId.6.1 with the exception text. The function then ends without a
            ' Return, so the caller receives Nothing.
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 6, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Function

    ''' <summary>
    ''' Returns the comparison sheet for one quotation. It has one row per bibliographic record,
    ''' vendor and distinct set of response terms (discount, offer, price, validity, delivery time,
    ''' selection flag), plus a count of responding items and summed quantity and selection. Rows
    ''' are sorted by title, then by summed selectflag with the highest first, then by vendor name,
    ''' so for each title the groups with the most selected responses come first. A serverdate
    ''' column is added and quodate is rewritten as a display date.
    ''' </summary>
    Function QueryQuoCompareDoc(ByVal qtid As String) As DataTable
        Dim dt As New DataTable
        Dim objdb As New DbExecute
        Try
            strSQL = "select b.acqbibid,count(r.acqitemid) as qtyitem,"
            strSQL &= " b.title || ' / ' || b.author as itemtitle,b.isbn,"
            strSQL &= " r.discount,r.offer,r.price,r.priceuntil,sum(r.quantity) as quantity,"
            ' sum(r.selectflag) counts how many responses in the group are selected, assuming the
            ' flag is 0 or 1. Because r.selectflag is also grouped, each group's sum is either
            ' zero or its response count.
            strSQL &= " sum(r.selectflag) as sumselect,r.quodate,r.vdid,r.transfertime,r.qtid ,r.selectflag,"
            ' Thai vendor name, falling back to the English name when the Thai one is null.
            strSQL &= " nvl(v.vdnameth,v.vdnameeng) as vdname"
            strSQL &= " from lib_acqresponse r,lib_acqitem i,"
            strSQL &= " lib_acqbib b,lib_acqvendor v"
            strSQL &= " where r.qtid = :qtid"
            strSQL &= " and r.acqitemid  =i.acqitemid"
            strSQL &= " and i.acqbibid   =b.acqbibid"
            strSQL &= " and v.vdid       =r.vdid"
            strSQL &= " group by b.acqbibid,"
            strSQL &= " b.title || ' / ' || b.author,b.isbn,"
            strSQL &= " r.discount,r.offer,r.price,r.priceuntil,r.quodate,r.vdid,"
            strSQL &= " r.transfertime,r.qtid,r.selectflag,nvl(v.vdnameth, v.vdnameeng)"
            strSQL &= " order by  b.title || ' / ' || b.author,sum(r.selectflag) desc,nvl(v.vdnameth, v.vdnameeng) "
            ' :qtid is the only bound value. The rest of the statement is fixed text.
            dt = objdb.GetRows(strSQL, New SQLParam(":qtid", qtid, OracleDbType.Varchar2, 100))
            ' The column is added before GetError is checked, so it exists on every table this
            ' method returns.
            dt.Columns.Add("serverdate", GetType(String)) '- Add Column Server Date
            If objdb.GetError = "" Then
                ' The server date is fetched again on every row, so each row holds the date
                ' current when that row was processed.
                For I As Integer = 0 To dt.Rows.Count - 1
                    '=========================set date============================
                    If LocalSettings.Default.SysCulture.ToString = "en" Then
                        dt.Rows(I)("serverdate") = DateTime.to_ShortDate(DateTime.GetServerDateTime("yyyyMMdd", False)) 'Convert date to eng
                    Else
                        dt.Rows(I)("serverdate") = objClass.ConvertLongDate(DateTime.GetServerDateTime("yyyyMMdd", True))  'Convert to Thai Show Long Date
                    End If
                    ' Overwrites the stored quodate with its long display form, so callers of this
                    ' method receive text in this column, not the raw stored value.
                    dt.Rows(I)("quodate") = objClass.ConvertLongDate(dt.Rows(I)("quodate").ToString) 'Convert to Thai Show Long Date
                Next
            Else
                ' A database error reported by GetError yields Nothing instead of a table.
                Return Nothing
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 7, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
        ' Reached after a caught exception too, so this method can return a partly filled table
        ' where the others return Nothing.
        Return dt
    End Function

    ''' <summary>
    ''' Lists every vendor response for one bibliographic record across all quotations, optionally
    ''' narrowed to one vendor. Responses are grouped by their price terms and sorted by offer from
    ''' lowest, then by item count with the highest first, then by transfer time, then by price
    ''' validity with the latest first, then by quotation date. The result includes quono, which the
    ''' other comparison queries do not return.
    ''' </summary>
    Function QueryCompareDetail(ByVal acqbibid As String, Optional ByVal vdid As String = "") As DataTable
        Dim dt As New DataTable
        Dim objdb As New DbExecute
        Dim params As New List(Of SQLParam)
        Try
            'Add column vdname 11-08-2015
            If LocalSettings.Default.SysCulture.ToString = "en" Then
                strSQL = "select b.acqbibid,"
                strSQL &= "  count(r.acqitemid) as qtyitem,r.discount,r.offer,r.price,r.priceuntil,sum(r.quantity) as quantity,r.quodate,r.vdid,r.transfertime,r.qtid,r.quono"
                strSQL &= ",nvl(v.vdnameeng,v.vdnameth) as vdname"
                strSQL &= " from lib_acqresponse r,"
                strSQL &= " lib_acqitem i,"
                strSQL &= " lib_acqbib b,lib_acqvendor v"
                strSQL &= " where b.acqbibid =:acqbibid"
                ' Each SQLParam is added right after its placeholder is appended. This keeps the
                ' parameter list in step with the text whether or not the optional vendor clause
                ' is included.
                params.Add(New SQLParam(":acqbibid", acqbibid, OracleDbType.Varchar2, 100))
                strSQL &= " and r.acqitemid  =i.acqitemid"
                strSQL &= " and i.acqbibid   =b.acqbibid"
                strSQL &= " and v.vdid=r.vdid"
                ' An empty vdid leaves out both the clause and its parameter, so the query returns
                ' all vendors for the record.
                If vdid <> "" Then
                    strSQL &= " and r.vdid=:vdid"
                    params.Add(New SQLParam(":vdid", vdid, OracleDbType.Varchar2, 100))
                End If
                strSQL &= " group by b.acqbibid,"
                strSQL &= " r.discount,r.offer,r.price,r.priceuntil,r.quodate,r.vdid,r.transfertime,r.qtid,r.quono"
                strSQL &= ",nvl(v.vdnameeng,v.vdnameth) "
                strSQL &= "  order by r.offer,qtyitem desc,r.transfertime,r.priceuntil desc,r.quodate"
            Else
                strSQL = "select b.acqbibid,"
                strSQL &= "  count(r.acqitemid) as qtyitem,r.discount,r.offer,r.price,r.priceuntil,sum(r.quantity) as quantity,r.quodate,r.vdid,r.transfertime,r.qtid,r.quono"
                strSQL &= ",nvl(v.vdnameth,v.vdnameeng) as vdname"
                strSQL &= " from lib_acqresponse r,"
                strSQL &= " lib_acqitem i,"
                strSQL &= " lib_acqbib b,lib_acqvendor v"
                strSQL &= " where b.acqbibid =:acqbibid"
                params.Add(New SQLParam(":acqbibid", acqbibid, OracleDbType.Varchar2, 100))
                strSQL &= " and r.acqitemid  =i.acqitemid"
                strSQL &= " and i.acqbibid   =b.acqbibid"
                strSQL &= " and v.vdid=r.vdid"
                If vdid <> "" Then
                    strSQL &= " and r.vdid=:vdid"
                    params.Add(New SQLParam(":vdid", vdid, OracleDbType.Varchar2, 100))
                End If
                strSQL &= " group by b.acqbibid,"
                strSQL &= " r.discount,r.offer,r.price,r.priceuntil,r.quodate,r.vdid,r.transfertime,r.qtid,r.quono"
                strSQL &= ",nvl(v.vdnameth,v.vdnameeng) "
                strSQL &= "  order by r.offer,qtyitem desc,r.transfertime,r.priceuntil desc,r.quodate"
            End If
            ' The list is turned into an array because GetRows takes the parameters as separate
            ' arguments.
            dt = objdb.GetRows(strSQL, params.ToArray())
            If objdb.GetError = "" Then
                Return dt
            Else
                Return Nothing
            End If
        Catch ex As Exception
            ' After this message the function returns Nothing because there is no Return after the
            ' Try block.
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 8, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Function

    ''' <summary>
    ''' Returns the items of one bibliographic record that were sent to one vendor, each with that
    ''' record's summary columns. The inline view "bibid" gives one row per record, location and
    ''' vendor send record, with the number of matching list rows as quantity. The view "itemid"
    ''' gives every item of the record on the quotation list. Joining the two on acqbibid repeats
    ''' the summary on each item. Example: three items at one location sent once to the vendor give
    ''' a summary row with quantity 3, joined to three acqitemid rows, so three result rows.
    ''' </summary>
    Function QueryBIBnITEMQuotationResponse(ByVal qtid As String, ByVal acqbibid As String, ByVal vdid As String) As DataTable
        Dim dt As New DataTable
        Dim objdb As New DbExecute
        Dim params As New List(Of SQLParam)
        Try
            strSQL = "select * from(select bib.acqbibid,"
            strSQL &= "count(bib.acqbibid) as quantity,"

            strSQL &= "i.locationid,"
            strSQL &= "bib.title"
            strSQL &= "||' / '"
            strSQL &= "|| bib.author as itemtitle,"
            strSQL &= "bib.isbn,"
            strSQL &= "bib.title,"
            strSQL &= "bib.author,"

            strSQL &= "bib.edition,"
            strSQL &= "bib.year,"
            strSQL &= "bib.mattypeid,"

            strSQL &= "s.vdid,"
            strSQL &= "s.senddate,"
            strSQL &= "s.sendtime,"
            strSQL &= "nvl(v.vdnameth,v.vdnameeng) as vdname"
            strSQL &= " from lib_acqquotationlist b,"
            strSQL &= " lib_acqquotation q,"
            strSQL &= " lib_acqitem i,"
            strSQL &= " lib_acqvendor v,"
            strSQL &= " lib_acqsendquo s,"
            strSQL &= " lib_acqbib bib"
            ' b here is the quotation list, not the bib table, which is aliased bib. i ties each
            ' listed item to its record.
            strSQL &= " where(i.acqitemid = b.acqitemid)"
            strSQL &= " and b.qtid       =q.qtid"
            strSQL &= " and s.vdid       =v.vdid"
            strSQL &= " and s.qtid       =q.qtid"
            ' When qtid is empty both views drop the quotation filter and cover every quotation
            ' that lists the record.
            If qtid <> "" Then
                ' The same quotation id is bound twice, as :qtid1 and :qtid2, because the
                ' placeholder appears in both inline views. Each name gets its own SQLParam so the
                ' values stay paired.
                strSQL &= " and b.qtid       =:qtid1"
                params.Add(New SQLParam(":qtid1", qtid, OracleDbType.Varchar2, 100))
            End If
            strSQL &= " and i.acqbibid=:acqbibid1"
            params.Add(New SQLParam(":acqbibid1", acqbibid, OracleDbType.Varchar2, 100))
            ' The vendor filter applies only to the summary view. The item view lists all of the
            ' record's items on the quotation whatever vendor they were sent to.
            strSQL &= " and s.vdid=:vdid"
            params.Add(New SQLParam(":vdid", vdid, OracleDbType.Varchar2, 100))
            strSQL &= " and i.acqbibid   = bib.acqbibid"
            strSQL &= " group by bib.acqbibid,"

            strSQL &= "i.locationid,"
            strSQL &= " bib.title"
            strSQL &= " ||' / '"
            strSQL &= "|| bib.author,"
            strSQL &= "bib.isbn,"
            strSQL &= " bib.title,"
            strSQL &= "bib.author,"
            strSQL &= " bib.edition,"
            strSQL &= "bib.year,"
            strSQL &= "bib.mattypeid,"

            strSQL &= "s.vdid,"
            strSQL &= " s.senddate,"
            strSQL &= "s.sendtime,"
            strSQL &= " nvl(v.vdnameth, v.vdnameeng)"
            strSQL &= " order by itemtitle) bibid,"

            strSQL &= "(select i.acqitemid,bib.acqbibid"
            strSQL &= " from lib_acqquotationlist b,"
            strSQL &= " lib_acqquotation q,"
            strSQL &= " lib_acqitem i,"
            strSQL &= " lib_acqbib bib"
            strSQL &= " where(i.acqitemid = b.acqitemid)"
            strSQL &= " and b.qtid       =q.qtid"
            If qtid <> "" Then
                strSQL &= " and b.qtid        =:qtid2"
                params.Add(New SQLParam(":qtid2", qtid, OracleDbType.Varchar2, 100))
            End If
            strSQL &= " and i.acqbibid=:acqbibid2"
            params.Add(New SQLParam(":acqbibid2", acqbibid, OracleDbType.Varchar2, 100))
            strSQL &= " and i.acqbibid   = bib.acqbibid) itemid"
            strSQL &= " where bibid.acqbibid = itemid.acqbibid"
            dt = objdb.GetRows(strSQL, params.ToArray())
            ' This method tests for a Nothing table rather than objdb.GetError, so whatever
            ' GetRows returns on a database error is passed straight to the caller.
            If dt IsNot Nothing Then
                Return dt
            Else
                Return Nothing
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 9, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Function

    ''' <summary>
    ''' Lists the bibliographic records on one quotation with their item count, status flag and end
    ''' date, for the response-entry list. By default only items with processid 401 are included;
    ''' isSaved = True drops that filter. Two columns are added for display: Complete holds a Bitmap
    ''' icon and ToolTip holds the matching text, both chosen from qtflag.
    ''' </summary>
    Function QueryQuotationResponse(ByVal qtid As String, Optional ByVal vdid As String = "", Optional ByVal isSaved As Boolean = False) As DataTable
        Dim dt As New DataTable("QuotationResource")
        Dim objdb As New DbExecute
        Dim params As New List(Of SQLParam)
        Try
            strSQL = "select bib.acqbibid,count(bib.acqbibid) as quantity,i.locationid"
            strSQL &= ",bib.title ||' / '|| bib.author as itemtitle,bib.isbn,bib.title,bib.author"
            strSQL &= ",bib.edition,bib.year,bib.mattypeid,b.qtflag"
            strSQL &= ",q.qtenddate"
            strSQL &= ",nvl(v.vdnameth,v.vdnameeng) as vdname"
            strSQL &= " from lib_acqquotationlist b"
            strSQL &= ",lib_acqquotation q,lib_acqitem i,lib_acqvendor v"
            strSQL &= ",lib_acqbib bib"
            strSQL &= ",lib_acqsendquo s"
            strSQL &= " where i.acqitemid=b.acqitemid"
            strSQL &= " and b.qtid=q.qtid"
            ' The vendor name here comes from matching the record's publisherid against the vendor
            ' table, while the optional vdid argument filters lib_acqsendquo. The two are
            ' independent joins.
            strSQL &= " and bib.publisherid=v.vdid"
            strSQL &= " and s.qtid=q.qtid"
            strSQL &= " and b.qtid=:qtid"
            params.Add(New SQLParam(":qtid", qtid, OracleDbType.Varchar2, 100))
            strSQL &= " and i.acqbibid = bib.acqbibid"
            ' isSaved = False limits the rows to items still at processid 401. isSaved = True also
            ' returns items whose processid has moved on.
            If isSaved = False Then
                strSQL &= " and i.processid=401"
            End If
            If vdid <> "" Then
                strSQL &= " and s.vdid=:vdid"
                params.Add(New SQLParam(":vdid", vdid, OracleDbType.Varchar2, 100))
            End If
            ' b.qtflag is part of the grouping, so a record whose list rows have different flags
            ' shows up as separate rows, one per flag value.
            strSQL &= " group by "
            strSQL &= " bib.acqbibid,i.locationid"
            strSQL &= ",bib.title ||' / '|| bib.author,bib.isbn,bib.title,bib.author"
            strSQL &= ",bib.edition,bib.year,bib.mattypeid,b.qtflag"
            strSQL &= ",q.qtenddate"
            strSQL &= ",nvl(v.vdnameth,v.vdnameeng)"
            strSQL &= " order by itemtitle"
            dt = objdb.GetRows(strSQL, params.ToArray())
            If objdb.GetError = "" Then
                ' Added after the error check, so the icon and tooltip columns exist only when a
                ' table is returned.
                dt.Columns.Add("Complete", GetType(Bitmap))
                dt.Columns.Add("ToolTip", GetType(String))
                For I As Integer = 0 To dt.Rows.Count - 1
                    ' Only the text "1" counts as complete. Any other value, including null, gets
                    ' the minus icon and the pending tooltip.
                    If dt.Rows(I)("QTFLAG").ToString = "1" Then
                        dt.Rows(I)("Complete") = My.Resources.Complete16
                        dt.Rows(I)("ToolTip") = "บันทึกผลแล้ว"
                    Else
                        dt.Rows(I)("Complete") = My.Resources.minus_circle
                        dt.Rows(I)("ToolTip") = "รอบันทึกผล"
                    End If
                Next
                Return dt
            Else
                Return Nothing
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 10, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Function

    ''' <summary>
    ''' Collects one bibliographic record's items that are on quotations whose end date has not
    ''' passed and whose processid is 401 or 402, together with the record's summary and summed
    ''' response quantity. View "a" summarises the record per quotation end date and responding
    ''' vendor. View "item" lists each matching item. The join repeats the summary on each item, and
    ''' select distinct removes the duplicate rows produced by the response join.
    ''' </summary>
    Function QueryCompareItemnBIB(ByVal acqbibid As String) As DataTable
        Dim dt As New DataTable
        Dim objdb As New DbExecute
        Dim params As New List(Of SQLParam)
        Try
            strSQL = "select distinct *"
            strSQL &= " from"
            strSQL &= " (select b.acqbibid,"
            strSQL &= " count(i.acqitemid) as qty,"
            strSQL &= " b.title"
            strSQL &= " ||' / '"
            strSQL &= " || b.author as lists,"
            strSQL &= " b.isbn,"
            strSQL &= " b.title,"
            strSQL &= " b.author,"
            strSQL &= " b.edition,"
            strSQL &= " b.year,"
            ' publisherid and prioid are returned raw. This query does not join the vendor or
            ' priority tables.
            strSQL &= " b.publisherid,"
            strSQL &= " b.prioid,"
            strSQL &= " q.qtenddate,"
            strSQL &= " sum(r.quantity) as quantity"
            strSQL &= " from lib_acqitem i,"
            strSQL &= " lib_acqbib b ,"
            strSQL &= " lib_acqquotation q,"
            strSQL &= " lib_acqquotationlist ql,"
            strSQL &= " lib_acqresponse r"
            strSQL &= "  where(i.acqbibid = b.acqbibid)"
            strSQL &= " and ql.acqitemid =i.acqitemid"
            strSQL &= " and ql.qtid      =q.qtid"
            strSQL &= " and r.qtid       = q.qtid"
            ' The server date is pasted into the SQL as an unquoted literal, not bound, so it is
            ' compared to qtenddate in whatever form GetServerDateTime returns.
            strSQL &= " and q.qtenddate >=" & DateTime.GetServerDateTime("yyyymmdd", True)
            strSQL &= " and i.processid in (401,402)"
            strSQL &= " and r.acqitemid  = i.acqitemid"
            strSQL &= " and b.acqbibid = :acqbibid1"
            params.Add(New SQLParam(":acqbibid1", acqbibid, OracleDbType.Varchar2, 100))
            strSQL &= " group by b.acqbibid,"
            strSQL &= " b.title"
            strSQL &= "  ||' / '"
            strSQL &= "  || b.author,"
            strSQL &= " b.isbn,"
            strSQL &= "  b.title,"
            strSQL &= "  b.author,"
            strSQL &= "  b.edition,"
            strSQL &= "  b.year,"
            strSQL &= " b.publisherid,"
            strSQL &= " b.prioid,"
            strSQL &= " q.qtenddate,"
            ' r.vdid is grouped but not selected. Each responding vendor produces its own summary
            ' row, and rows that come out identical are then folded by the outer distinct.
            strSQL &= "  r.vdid"
            strSQL &= " ) a , "
            strSQL &= " (select i.acqitemid,b.acqbibid"
            strSQL &= " from lib_acqitem i,lib_acqbib b,"
            strSQL &= " lib_acqquotation q,"
            strSQL &= " lib_acqquotationlist ql,"
            strSQL &= " lib_acqresponse r"
            strSQL &= "  where(i.acqbibid = b.acqbibid)"
            strSQL &= " and ql.acqitemid =i.acqitemid"
            strSQL &= " and ql.qtid      =q.qtid"
            strSQL &= " and r.qtid       = q.qtid"
            strSQL &= "  and q.qtenddate >=" & DateTime.GetServerDateTime("yyyymmdd", True)
            strSQL &= " and i.processid in (401,402)"
            strSQL &= " and r.acqitemid  = i.acqitemid"
            strSQL &= " and b.acqbibid = :acqbibid2"
            ' The record id is bound twice under different names because the placeholder appears
            ' in both inline views.
            params.Add(New SQLParam(":acqbibid2", acqbibid, OracleDbType.Varchar2, 100))
            strSQL &= " ) item"
            strSQL &= " where a.acqbibid=item.acqbibid"
            dt = objdb.GetRows(strSQL, params.ToArray())
            If objdb.GetError = "" Then
                Return dt
            Else
                Return Nothing
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 11, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Function

    ''' <summary>
    ''' Lists bibliographic records whose quotations were printed or emailed, filtered by
    ''' caller-supplied item status and end-date conditions, sorted by priority weight then title.
    ''' It adds the number of vendor responses per item and the total quantity answered across all
    ''' responses for the record. Both arguments are pasted into the SQL text as they are. status
    ''' must be a comma-separated list such as "401,402", which becomes "in (401,402)". enddate must
    ''' include both the operator and the value, since it follows "q.qtenddate " directly. The
    ''' acqbibid argument is not used in the SQL.
    ''' </summary>
    Function QueryCompareResourceCount(ByVal acqbibid As String, ByVal status As String, ByVal enddate As String) As DataTable
        Dim dt As New DataTable
        Dim objdb As New DbExecute
        Try
            'Add weight and sort by weight and title
            If LocalSettings.Default.SysCulture.ToString = "en" Then
                strSQL = "select distinct * from (select b.acqbibid,"
                strSQL &= " count(i.acqitemid) as qty,b.title"
                strSQL &= " ||' / '"
                strSQL &= " || b.author as lists,"
                strSQL &= "  b.isbn,"
                strSQL &= "  b.title,"
                strSQL &= "  b.author,"
                strSQL &= "  b.edition,"
                strSQL &= " b.year,"
                strSQL &= " b.publisherid,"
                strSQL &= " b.prioid,"
                strSQL &= " q.qtenddate"
                ' q.qtid is selected and grouped, so a record on two qualifying quotations gives
                ' two summary rows.
                strSQL &= ",nvl(p.prionameeng,p.prioname) as prioname,p.weight,q.qtid"
                strSQL &= " from lib_acqitem i,"
                strSQL &= " lib_acqbib b ,"
                strSQL &= " lib_acqquotation q,"
                strSQL &= "  lib_acqquotationlist ql"
                strSQL &= ",lib_acqprio p"
                strSQL &= "  where(i.acqbibid = b.acqbibid)"
                strSQL &= " and ql.acqitemid =i.acqitemid"
                strSQL &= " and ql.qtid      =q.qtid"
                strSQL &= " and q.qtenddate " & enddate 'ส่วนที่เหลือ
                strSQL &= " and i.processid in (" & status & ")" 'สถานะ
                strSQL &= " and b.prioid=p.prioid"
                ' Only quotations that were printed or emailed are counted. Quotations that were
                ' never sent out are left out.
                strSQL &= " and (q.printflag=1 or q.sendmailflag=1)"
                strSQL &= " group by b.acqbibid,b.title"
                strSQL &= "  ||' / '"
                strSQL &= " || b.author,"
                strSQL &= "  b.isbn,"
                strSQL &= "  b.title,"
                strSQL &= "  b.author,"
                strSQL &= "  b.edition,"
                strSQL &= "  b.year,"
                strSQL &= "  b.publisherid,"
                strSQL &= "  b.prioid,"
                strSQL &= "  q.qtenddate "
                strSQL &= ",nvl(p.prionameeng,p.prioname),p.weight"
                strSQL &= ",q.qtid"
                strSQL &= " ) a"
                ' The left join keeps records that have no responses. For those records vdqty is
                ' null.
                strSQL &= "  left join"
                ' vdqty is the number of responses for each item. It is computed per item, so a
                ' record gets one row per distinct value after distinct. Example: two items with 3
                ' and 1 responses give two rows for that record, with vdqty 3 and 1.
                strSQL &= " (select b.acqbibid,(select count(vdid) from lib_acqresponse where acqitemid=i.acqitemid) as vdqty"
                strSQL &= " from lib_acqitem i,lib_acqbib b,lib_acqresponse r"
                strSQL &= "  where(i.acqbibid = b.acqbibid)"
                strSQL &= " and r.acqitemid=i.acqitemid) b"
                strSQL &= " on a.acqbibid = b.acqbibid"
                ' Lower weight sorts first. Within equal weights, rows are sorted by title.
                strSQL &= " order by a.weight,a.title"
            Else
                strSQL = "select distinct * from (select b.acqbibid,"
                strSQL &= " count(i.acqitemid) as qty,b.title"
                strSQL &= " ||' / '"
                strSQL &= " || b.author as lists,"
                strSQL &= "  b.isbn,"
                strSQL &= "  b.title,"
                strSQL &= "  b.author,"
                strSQL &= "  b.edition,"
                strSQL &= " b.year,"
                strSQL &= " b.publisherid,"
                strSQL &= " b.prioid,"
                strSQL &= " q.qtenddate"
                strSQL &= ",p.prioname,p.weight,q.qtid"
                strSQL &= " from lib_acqitem i,"
                strSQL &= " lib_acqbib b ,"
                strSQL &= " lib_acqquotation q,"
                strSQL &= "  lib_acqquotationlist ql"
                strSQL &= ",lib_acqprio p"
                strSQL &= "  where(i.acqbibid = b.acqbibid)"
                strSQL &= " and ql.acqitemid =i.acqitemid"
                strSQL &= " and ql.qtid      =q.qtid"
                strSQL &= " and q.qtenddate " & enddate 'ส่วนที่เหลือ
                strSQL &= " and i.processid in (" & status & ")" 'สถานะ
                strSQL &= " and b.prioid=p.prioid"
                strSQL &= " and (q.printflag=1 or q.sendmailflag=1)"
                strSQL &= " group by b.acqbibid,b.title"
                strSQL &= "  ||' / '"
                strSQL &= " || b.author,"
                strSQL &= "  b.isbn,"
                strSQL &= "  b.title,"
                strSQL &= "  b.author,"
                strSQL &= "  b.edition,"
                strSQL &= "  b.year,"
                strSQL &= "  b.publisherid,"
                strSQL &= "  b.prioid,"
                strSQL &= "  q.qtenddate "
                strSQL &= ",p.prioname,p.weight"
                strSQL &= ",q.qtid"
                strSQL &= " ) a"
                strSQL &= "  left join"
                strSQL &= " (select b.acqbibid,(select count(vdid) from lib_acqresponse where acqitemid=i.acqitemid) as vdqty"
                strSQL &= " from lib_acqitem i,lib_acqbib b,lib_acqresponse r"
                strSQL &= "  where(i.acqbibid = b.acqbibid)"
                strSQL &= " and r.acqitemid=i.acqitemid) b"
                strSQL &= " on a.acqbibid = b.acqbibid"
                strSQL &= " order by a.weight,a.title"
            End If
            dt = objdb.GetRows(strSQL)
            If objdb.GetError = "" Then
                ' Added as a String column because GetResult returns text. The sum is written as
                ' returned, without number formatting.
                dt.Columns.Add("quantity", GetType(String))
                Dim result As String = ""
                If dt.Rows.Count > 0 Then
                    ' One extra query runs per row. Rows from the same record repeat the same
                    ' total.
                    For I As Integer = 0 To dt.Rows.Count - 1
                        ' This sum covers every response to every item of the record, across all
                        ' quotations and vendors. It is not limited to the quotation shown on the
                        ' row.
                        strSQL = " select sum(r.quantity) as quantity"
                        strSQL &= " from lib_acqitem i,lib_acqresponse r"
                        strSQL &= "  where(i.acqitemid = r.acqitemid)"
                        strSQL &= " and i.acqbibid=:acqbibid"
                        result = objdb.GetResult(strSQL, New SQLParam(":acqbibid", dt.Rows(I)("acqbibid").ToString, OracleDbType.Varchar2, 100))
                        dt.Rows(I)("quantity") = result
                    Next
                End If
                Return dt
            Else
                Return Nothing
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 12, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Function

    ''' <summary>
    ''' Returns the response history of one vendor on one quotation: one row per record and distinct
    ''' set of price terms, counting only responses with quantity 1. If the vendor has no such
    ''' responses, it falls back to the quotation's own item prices for all its records and fills
    ''' the response-only columns with fixed placeholder values.
    ''' </summary>
    Function QueryCompareHistory(ByVal qtid As String, ByVal vdid As String) As DataTable
        Dim dt As New DataTable
        Dim objdb As New DbExecute
        Try
            strSQL = "select b.acqbibid,"
            strSQL &= " count(i.acqitemid) as qty,"
            strSQL &= " b.title"
            strSQL &= " ||' / '"
            strSQL &= " || b.author as lists,"
            strSQL &= " b.isbn,"
            strSQL &= " q.qtenddate,"
            strSQL &= " sum(r.quantity) as quantity"

            strSQL &= " ,r.price"
            strSQL &= " ,r.discount"
            strSQL &= " ,r.offer"
            strSQL &= " ,r.priceuntil"
            strSQL &= " ,r.transfertime"
            strSQL &= " ,r.quodate"
            strSQL &= " ,r.selectflag"
            strSQL &= " ,r.expirecomment"
            strSQL &= " ,r.expiredate"

            strSQL &= " from lib_acqitem i,"
            strSQL &= " lib_acqbib b ,"
            strSQL &= " lib_acqquotation q,"
            strSQL &= " lib_acqquotationlist ql,"
            strSQL &= " lib_acqresponse r"
            strSQL &= " where(i.acqbibid = b.acqbibid)"
            strSQL &= " and ql.acqitemid =i.acqitemid"
            strSQL &= " and ql.qtid      =q.qtid"
            strSQL &= " and r.qtid       = q.qtid"
            strSQL &= " and q.qtid       =:qtid"
            strSQL &= " and r.vdid=:vdid"
            strSQL &= " and r.acqitemid = i.acqitemid"
            ' Only response rows with quantity exactly 1 take part. This matches the r.quantity =
            ' 1 filters in QueryCompare2ItemnBIB.
            strSQL &= " and r.quantity=1"
            strSQL &= " group by b.acqbibid,"
            strSQL &= " b.title"
            strSQL &= " ||' / '"
            strSQL &= " || b.author,"
            strSQL &= " b.isbn,"
            strSQL &= " q.qtenddate,"
            strSQL &= " r.vdid"

            strSQL &= " ,r.price"
            strSQL &= " ,r.discount"
            strSQL &= " ,r.offer"
            strSQL &= " ,r.priceuntil"
            strSQL &= " ,r.transfertime"
            strSQL &= " ,r.quodate"
            strSQL &= " ,r.selectflag"
            strSQL &= " ,r.expirecomment"
            strSQL &= " ,r.expiredate"

            ' The two SQLParam objects are passed directly as separate arguments, in placeholder
            ' order.
            dt = objdb.GetRows(strSQL, New SQLParam(":qtid", qtid, OracleDbType.Varchar2, 100), New SQLParam(":vdid", vdid, OracleDbType.Varchar2, 100))
            If objdb.GetError = "" Then
                ' An empty result, not an error, triggers the fallback. A GetError failure goes to
                ' the Return Nothing branch instead.
                If dt.Rows.Count = 0 Then
                    ' Fallback query: the quotation's items grouped by record and by the price,
                    ' discount and netprice stored on the item. It is not filtered by vendor.
                    strSQL = "select b.acqbibid,"
                    strSQL &= " count(i.acqitemid) as qty,"
                    strSQL &= " b.title"
                    strSQL &= " ||' / '"
                    strSQL &= " || b.author as lists,"
                    strSQL &= " b.isbn,"
                    strSQL &= " q.qtenddate,i.price,i.discount,i.netprice"
                    strSQL &= " from lib_acqitem i,"
                    strSQL &= " lib_acqbib b ,"
                    strSQL &= " lib_acqquotation q,"
                    strSQL &= " lib_acqquotationlist ql"
                    strSQL &= " where(i.acqbibid = b.acqbibid)"
                    strSQL &= " and ql.acqitemid =i.acqitemid"
                    strSQL &= " and ql.qtid      =q.qtid"
                    strSQL &= " and q.qtid       =:qtid"
                    strSQL &= " group by b.acqbibid,"
                    strSQL &= " b.title"
                    strSQL &= " ||' / '"
                    strSQL &= " || b.author,"
                    strSQL &= " b.isbn,"
                    strSQL &= " q.qtenddate,i.price,i.discount,i.netprice"
                    dt = objdb.GetRows(strSQL, New SQLParam(":qtid", qtid, OracleDbType.Varchar2, 100))
                    ' The fallback rows have no response columns, so these are added as String
                    ' columns to give callers the same column names as the first query. quodate,
                    ' expirecomment and expiredate are not added and appear only in the first
                    ' form.
                    dt.Columns.Add("offer", GetType(String))
                    dt.Columns.Add("quantity", GetType(String))
                    dt.Columns.Add("selectflag", GetType(String))
                    dt.Columns.Add("transfertime", GetType(String))
                    dt.Columns.Add("priceuntil", GetType(String))
                    For I As Integer = 0 To dt.Rows.Count - 1
                        ' Placeholder values for a record with no response: offer "0.00", quantity
                        ' "0", selectflag "2", and "-" for transfer time and price validity.
                        dt.Rows(I)("offer") = "0.00"
                        dt.Rows(I)("quantity") = "0"
                        dt.Rows(I)("selectflag") = "2"
                        dt.Rows(I)("transfertime") = "-"
                        dt.Rows(I)("priceuntil") = "-"
                    Next
                End If
                Return dt
            Else
                Return Nothing
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 13, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Function

    ''' <summary>
    ''' Gathers everything needed to print the quotation request sent to one vendor. It returns one
    ''' row per bibliographic record on the quotation with its item count, plus the vendor's address
    ''' and contact details and the quotation's letter fields repeated on every row. docid is bound
    ''' as the qtid.
    ''' </summary>
    Function QueryQuotationDoc(ByVal docid As String, ByVal vdid As String) As DataTable
        Dim dt As New DataTable
        Dim objdb As New DbExecute
        Try
            strSQL = " select i.acqbibid,"
            strSQL &= " count(i.acqbibid) as qty,"
            strSQL &= " bib.title"
            strSQL &= "  ||' / '"
            strSQL &= " || bib.author as itemtitle,"
            strSQL &= " bib.isbn,"
            strSQL &= "   bib.year,"
            strSQL &= "  bib.edition,"
            strSQL &= " nvl(v.vdnameth,v.vdnameeng) as vdname,"
            strSQL &= "  bib.patronid"

            strSQL &= "  ,v.vdprovince,v.vdaddrth,v.vdpostcode,v.vdfax,v.vdtel,v.vdcontectperson,v.vdmail,v.vdid"
            strSQL &= " ,q.qtbody,q.qtsubject,q.qtfooter,q.qtpatron,q.qtposition,q.qttel,q.qtfax,q.qtenddate,q.qtid,q.qunumber"
            strSQL &= " from lib_acqquotation q,"
            strSQL &= " lib_acqquotationlist ql,"
            strSQL &= " lib_acqitem i,"
            strSQL &= " lib_acqbib bib,"
            ' lib_acqsendquo limits vendors to those the quotation was sent to. A vendor with no
            ' send record produces an empty table.
            strSQL &= " lib_acqvendor v,lib_acqsendquo s"

            strSQL &= " where q.qtid = ql.qtid"
            strSQL &= " and ql.acqitemid    = i.acqitemid"
            strSQL &= " and i.acqbibid      = bib.acqbibid"
            strSQL &= " and s.vdid = v.vdid"

            strSQL &= " and q.qtid       = :docid"
            strSQL &= " and s.vdid=:vdid"
            strSQL &= " and s.qtid=q.qtid"
            strSQL &= " group by i.acqbibid,"
            strSQL &= " bib.title"
            strSQL &= "  ||' / '"
            strSQL &= " || bib.author,"
            strSQL &= " bib.isbn,"
            strSQL &= "  bib.year,"
            strSQL &= "  bib.edition,"
            strSQL &= "  nvl(v.vdnameth, v.vdnameeng),"
            strSQL &= "  bib.patronid"

            strSQL &= "  ,v.vdprovince,v.vdaddrth,v.vdpostcode,v.vdfax,v.vdtel,v.vdcontectperson,v.vdmail,v.vdid"
            strSQL &= " ,q.qtbody,q.qtsubject,q.qtfooter,q.qtpatron,q.qtposition,q.qttel,q.qtfax,q.qtenddate,q.qtid,q.qunumber"
            strSQL &= "  order by  itemtitle"
            dt = objdb.GetRows(strSQL, New SQLParam(":docid", docid, OracleDbType.Varchar2, 100), New SQLParam(":vdid", vdid, OracleDbType.Varchar2, 100))
            If objdb.GetError = "" Then
                ' Both display columns are added whenever the query succeeds, so an empty result
                ' still has them.
                dt.Columns.Add("serverdate", GetType(String)) 'Add column for Server Date
                dt.Columns.Add("docname", GetType(String)) 'Add Column
                '=========================set date============================
                If dt.Rows.Count > 0 Then
                    With dt
                        For I As Integer = 0 To dt.Rows.Count - 1
                            ' English culture gets the short date form, any other culture the long
                            ' form from ConvertLongDate, as in QueryQuoCompareDoc.
                            If LocalSettings.Default.SysCulture.ToString = "en" Then
                                .Rows(I)("serverdate") = DateTime.to_ShortDate(DateTime.GetServerDateTime("yyyyMMdd", False)) 'Convert date to eng
                            Else
                                .Rows(I)("serverdate") = objClass.ConvertLongDate(DateTime.GetServerDateTime("yyyyMMdd", True)) 'Convert to Thai Show Long Date
                            End If
                            .Rows(I)("qtenddate") = objClass.ConvertLongDate(DateTime.GetServerDateTime("yyyyMMdd", True)) 'Convert to Thai Show Long Date
                            ' Every row gets the same fixed document title string.
                            .Rows(I)("docname") = "เอกสารขอใบเสนอราคา"
                        Next
                    End With
                End If
                '============================================================
                Return dt
            Else
                Return Nothing
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 14, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Function

    ''' <summary>
    ''' Lists bibliographic records for the comparison screen, sorted by priority weight then title.
    ''' The union combines two sets: items with processid 404 on quotations whose end date has not
    ''' passed, and items with processid 401 or 402 on quotations whose end date has passed. Like
    ''' QueryCompareResourceCount it adds the per-item response count and a per-record total
    ''' answered quantity. The acqbibid argument is not used in the SQL.
    ''' </summary>
    Function QueryCompareCount(ByVal acqbibid As String) As DataTable
        Dim dt As New DataTable
        Dim objdb As New DbExecute
        Try
            'Add weight and sort by weight and title
            If LocalSettings.Default.SysCulture.ToString = "en" Then
                strSQL = "select distinct * from (select b.acqbibid,"
                strSQL &= " count(i.acqitemid) as qty,b.title"
                strSQL &= " ||' / '"
                strSQL &= " || b.author as lists,"
                strSQL &= "  b.isbn,"
                strSQL &= "  b.title,"
                strSQL &= "  b.author,"
                strSQL &= "  b.edition,"
                strSQL &= " b.year,"
                strSQL &= " b.publisherid,"
                strSQL &= " b.prioid,"
                strSQL &= " q.qtenddate,"
                strSQL &= " nvl(p.prionameeng,p.prioname) as prioname,p.weight"
                strSQL &= " from lib_acqitem i,"
                strSQL &= " lib_acqbib b ,"
                strSQL &= " lib_acqquotation q,"
                strSQL &= "  lib_acqquotationlist ql,"
                strSQL &= " lib_acqresponse r"

                strSQL &= ",lib_acqprio p"
                strSQL &= "  where(i.acqbibid = b.acqbibid)"
                strSQL &= " and ql.acqitemid =i.acqitemid"
                strSQL &= " and ql.qtid      =q.qtid"
                strSQL &= " and r.qtid       = q.qtid"
                ' The server date is pasted in unquoted. The first half of the union keeps
                ' quotations ending on or after it, and the second half keeps those ending before
                ' it, so the two halves do not overlap by end date.
                strSQL &= " and q.qtenddate  >=" & DateTime.GetServerDateTime("yyyymmdd", True) 'After calculate date
                strSQL &= " and i.processid in (404)"
                strSQL &= " and r.acqitemid = i.acqitemid"
                strSQL &= " and b.prioid=p.prioid"
                strSQL &= " group by b.acqbibid,b.title"
                strSQL &= "  ||' / '"
                strSQL &= " || b.author,"
                strSQL &= "  b.isbn,"
                strSQL &= "  b.title,"
                strSQL &= "  b.author,"
                strSQL &= "  b.edition,"
                strSQL &= "  b.year,"
                strSQL &= "  b.publisherid,"
                strSQL &= "  b.prioid,"
                strSQL &= "  q.qtenddate ,"
                strSQL &= "  nvl(p.prionameeng,p.prioname),p.weight,"
                ' Responses are grouped per vendor but vdid is not selected. Vendors with
                ' identical summary values collapse into one row under union and distinct.
                strSQL &= " r.vdid"
                ' Both halves select the same columns in the same order, as union requires. union
                ' also removes rows that come out identical in both halves.
                strSQL &= " union "
                strSQL &= " select b.acqbibid,"
                strSQL &= " count(i.acqitemid) as qty,b.title"
                strSQL &= " ||' / '"
                strSQL &= " || b.author as lists,"
                strSQL &= "  b.isbn,"
                strSQL &= "  b.title,"
                strSQL &= "  b.author,"
                strSQL &= "  b.edition,"
                strSQL &= " b.year,"
                strSQL &= " b.publisherid,"
                strSQL &= " b.prioid,"
                strSQL &= " q.qtenddate,"
                strSQL &= " nvl(p.prionameeng,p.prioname) as prioname,p.weight"
                strSQL &= " from lib_acqitem i,"
                strSQL &= " lib_acqbib b ,"
                strSQL &= " lib_acqquotation q,"
                strSQL &= "  lib_acqquotationlist ql,"
                strSQL &= " lib_acqresponse r"
                strSQL &= ",lib_acqprio p"
                strSQL &= "  where(i.acqbibid = b.acqbibid)"
                strSQL &= " and ql.acqitemid =i.acqitemid"
                strSQL &= " and ql.qtid      =q.qtid"
                strSQL &= " and r.qtid       = q.qtid"
                strSQL &= " and q.qtenddate  <" & DateTime.GetServerDateTime("yyyymmdd", True) 'Before than calculate date
                strSQL &= " and i.processid in (401,402)"
                strSQL &= " and r.acqitemid = i.acqitemid"
                strSQL &= " and b.prioid=p.prioid"
                strSQL &= " group by b.acqbibid,b.title"
                strSQL &= "  ||' / '"
                strSQL &= " || b.author,"
                strSQL &= "  b.isbn,"
                strSQL &= "  b.title,"
                strSQL &= "  b.author,"
                strSQL &= "  b.edition,"
                strSQL &= "  b.year,"
                strSQL &= "  b.publisherid,"
                strSQL &= "  b.prioid,"
                strSQL &= "  q.qtenddate ,"
                strSQL &= " nvl(p.prionameeng,p.prioname),p.weight,"
                strSQL &= " r.vdid"

                strSQL &= " ) a"
                ' Same per-item response count as in QueryCompareResourceCount. A record whose
                ' items have different response counts appears once per count.
                strSQL &= "  left join"
                strSQL &= " (select b.acqbibid,(select count(vdid) from lib_acqresponse where acqitemid=i.acqitemid) as vdqty"
                strSQL &= " from lib_acqitem i,lib_acqbib b,lib_acqresponse r"
                strSQL &= "  where(i.acqbibid = b.acqbibid)"
                strSQL &= " and r.acqitemid=i.acqitemid) b"
                strSQL &= " on a.acqbibid = b.acqbibid"
                strSQL &= " order by a.weight,a.title"
            Else
                strSQL = "select distinct * from (select b.acqbibid,"
                strSQL &= " count(i.acqitemid) as qty,b.title"
                strSQL &= " ||' / '"
                strSQL &= " || b.author as lists,"
                strSQL &= "  b.isbn,"
                strSQL &= "  b.title,"
                strSQL &= "  b.author,"
                strSQL &= "  b.edition,"
                strSQL &= " b.year,"
                strSQL &= " b.publisherid,"
                strSQL &= " b.prioid,"
                strSQL &= " q.qtenddate,"
                strSQL &= " p.prioname,p.weight"
                strSQL &= " from lib_acqitem i,"
                strSQL &= " lib_acqbib b ,"
                strSQL &= " lib_acqquotation q,"
                strSQL &= "  lib_acqquotationlist ql,"
                strSQL &= " lib_acqresponse r"

                strSQL &= ",lib_acqprio p"
                strSQL &= "  where(i.acqbibid = b.acqbibid)"
                strSQL &= " and ql.acqitemid =i.acqitemid"
                strSQL &= " and ql.qtid      =q.qtid"
                strSQL &= " and r.qtid       = q.qtid"
                strSQL &= " and q.qtenddate  >=" & DateTime.GetServerDateTime("yyyymmdd", True) 'After calculate date
                strSQL &= " and i.processid in (404)"
                strSQL &= " and r.acqitemid = i.acqitemid"
                strSQL &= " and b.prioid=p.prioid"
                strSQL &= " group by b.acqbibid,b.title"
                strSQL &= "  ||' / '"
                strSQL &= " || b.author,"
                strSQL &= "  b.isbn,"
                strSQL &= "  b.title,"
                strSQL &= "  b.author,"
                strSQL &= "  b.edition,"
                strSQL &= "  b.year,"
                strSQL &= "  b.publisherid,"
                strSQL &= "  b.prioid,"
                strSQL &= "  q.qtenddate ,"
                strSQL &= "  p.prioname,p.weight,"
                strSQL &= " r.vdid"
                strSQL &= " union "
                strSQL &= " select b.acqbibid,"
                strSQL &= " count(i.acqitemid) as qty,b.title"
                strSQL &= " ||' / '"
                strSQL &= " || b.author as lists,"
                strSQL &= "  b.isbn,"
                strSQL &= "  b.title,"
                strSQL &= "  b.author,"
                strSQL &= "  b.edition,"
                strSQL &= " b.year,"
                strSQL &= " b.publisherid,"
                strSQL &= " b.prioid,"
                strSQL &= " q.qtenddate,"
                strSQL &= " p.prioname,p.weight"
                strSQL &= " from lib_acqitem i,"
                strSQL &= " lib_acqbib b ,"
                strSQL &= " lib_acqquotation q,"
                strSQL &= "  lib_acqquotationlist ql,"
                strSQL &= " lib_acqresponse r"
                strSQL &= ",lib_acqprio p"
                strSQL &= "  where(i.acqbibid = b.acqbibid)"
                strSQL &= " and ql.acqitemid =i.acqitemid"
                strSQL &= " and ql.qtid      =q.qtid"
                strSQL &= " and r.qtid       = q.qtid"
                strSQL &= " and q.qtenddate  <" & DateTime.GetServerDateTime("yyyymmdd", True) 'Before than calculate date
                strSQL &= " and i.processid in (401,402)"
                strSQL &= " and r.acqitemid = i.acqitemid"
                strSQL &= " and b.prioid=p.prioid"
                strSQL &= " group by b.acqbibid,b.title"
                strSQL &= "  ||' / '"
                strSQL &= " || b.author,"
                strSQL &= "  b.isbn,"
                strSQL &= "  b.title,"
                strSQL &= "  b.author,"
                strSQL &= "  b.edition,"
                strSQL &= "  b.year,"
                strSQL &= "  b.publisherid,"
                strSQL &= "  b.prioid,"
                strSQL &= "  q.qtenddate ,"
                strSQL &= " p.prioname,p.weight,"
                strSQL &= " r.vdid"

                strSQL &= " ) a"
                strSQL &= "  left join"
                strSQL &= " (select b.acqbibid,(select count(vdid) from lib_acqresponse where acqitemid=i.acqitemid) as vdqty"
                strSQL &= " from lib_acqitem i,lib_acqbib b,lib_acqresponse r"
                strSQL &= "  where(i.acqbibid = b.acqbibid)"
                strSQL &= " and r.acqitemid=i.acqitemid) b"
                strSQL &= " on a.acqbibid = b.acqbibid"
                strSQL &= " order by a.weight,a.title"
            End If
            ' No parameters are bound. All filters are fixed text or the pasted server date.
            dt = objdb.GetRows(strSQL)
            If objdb.GetError = "" Then
                dt.Columns.Add("quantity", GetType(String)) 'Add Column to show qty
                Dim result As String = ""
                If dt.Rows.Count > 0 Then
                    ' One extra query per row fills quantity with the total answered across every
                    ' response for the record.
                    For I As Integer = 0 To dt.Rows.Count - 1
                        strSQL = " select sum(r.quantity) as quantity"
                        strSQL &= " from lib_acqitem i,lib_acqresponse r"
                        strSQL &= "  where(i.acqitemid = r.acqitemid)"
                        strSQL &= " and i.acqbibid=:acqbibid"
                        result = objdb.GetResult(strSQL, New SQLParam(":acqbibid", dt.Rows(I)("acqbibid").ToString, OracleDbType.Varchar2, 100))
                        dt.Rows(I)("quantity") = result
                    Next
                End If
                Return dt
            Else
                Return Nothing
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 15, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Function

    ''' <summary>
    ''' Returns one bibliographic record's items answered by one vendor with quantity 1, from the
    ''' same two sets as QueryCompareCount: processid 404 on quotations not yet ended, and 401 or
    ''' 402 on quotations already ended. View "a" carries the record summary, including upid. View
    ''' "item" is the matching union of item ids. A non-empty acqitemid removes that one item from
    ''' all four parts, which lets a caller fetch the vendor's other items for the record.
    ''' </summary>
    Function QueryCompare2ItemnBIB(ByVal acqbibid As String, ByVal vdid As String, ByVal acqitemid As String) As DataTable
        Dim dt As New DataTable
        Dim objdb As New DbExecute
        Dim params As New List(Of SQLParam)
        Try
            strSQL = "select distinct *"
            strSQL &= " from"
            strSQL &= " (select b.acqbibid,"
            strSQL &= " count(i.acqitemid) as qty,"
            strSQL &= " b.title"
            strSQL &= " ||' / '"
            strSQL &= " || b.author as lists,"
            strSQL &= " b.isbn,"
            strSQL &= " b.title,"
            strSQL &= " b.author,"
            strSQL &= " b.edition,"
            strSQL &= " b.year,"
            strSQL &= " b.publisherid,"
            strSQL &= " b.prioid,"
            strSQL &= " q.qtenddate,"
            ' upid is grouped as well, so items of one record with different upid values give
            ' separate summary rows.
            strSQL &= " i.upid,"
            strSQL &= " sum(r.quantity) as quantity"
            strSQL &= " from lib_acqitem i,"
            strSQL &= " lib_acqbib b ,"
            strSQL &= " lib_acqquotation q,"
            strSQL &= " lib_acqquotationlist ql,"
            strSQL &= " lib_acqresponse r"
            strSQL &= "  where(i.acqbibid = b.acqbibid)"
            strSQL &= " and ql.acqitemid =i.acqitemid"
            strSQL &= " and ql.qtid      =q.qtid"
            strSQL &= " and r.qtid       = q.qtid"
            strSQL &= " and r.quantity=1"
            strSQL &= " and q.qtenddate >=" & DateTime.GetServerDateTime("yyyymmdd", True) ' After calculate date
            strSQL &= " and i.processid in (404)"
            strSQL &= " and r.acqitemid  = i.acqitemid"
            strSQL &= " and b.acqbibid = :acqbibid1"
            ' The record, vendor and excluded item values each appear four times, once per union
            ' part. Each copy is bound under a numbered name, 1 to 4, so each placeholder has its
            ' own parameter.
            params.Add(New SQLParam(":acqbibid1", acqbibid, OracleDbType.Varchar2, 100))
            strSQL &= " and r.vdid=:vdid1"
            params.Add(New SQLParam(":vdid1", vdid, OracleDbType.Varchar2, 100))
            ' Example: acqitemid "A" adds "r.acqitemid <> :acqitemid1" here and the same test in
            ' the other three parts, so item A shows up in neither the summary nor the item list.
            ' An empty string skips all four clauses.
            If acqitemid <> "" Then
                strSQL &= " and r.acqitemid <>:acqitemid1"
                params.Add(New SQLParam(":acqitemid1", acqitemid, OracleDbType.Varchar2, 100))
            End If
            strSQL &= " group by b.acqbibid,"
            strSQL &= " b.title"
            strSQL &= "  ||' / '"
            strSQL &= "  || b.author,"
            strSQL &= " b.isbn,"
            strSQL &= "  b.title,"
            strSQL &= "  b.author,"
            strSQL &= "  b.edition,"
            strSQL &= "  b.year,"
            strSQL &= " b.publisherid,"
            strSQL &= " b.prioid,"
            strSQL &= " q.qtenddate,"
            strSQL &= " i.upid,"
            strSQL &= "  r.vdid"

            strSQL &= " union "
            strSQL &= " select b.acqbibid,"
            strSQL &= " count(i.acqitemid) as qty,"
            strSQL &= " b.title"
            strSQL &= " ||' / '"
            strSQL &= " || b.author as lists,"
            strSQL &= " b.isbn,"
            strSQL &= " b.title,"
            strSQL &= " b.author,"
            strSQL &= " b.edition,"
            strSQL &= " b.year,"
            strSQL &= " b.publisherid,"
            strSQL &= " b.prioid,"
            strSQL &= " q.qtenddate,"
            strSQL &= " i.upid,"
            strSQL &= " sum(r.quantity) as quantity"
            strSQL &= " from lib_acqitem i,"
            strSQL &= " lib_acqbib b ,"
            strSQL &= " lib_acqquotation q,"
            strSQL &= " lib_acqquotationlist ql,"
            strSQL &= " lib_acqresponse r"
            strSQL &= "  where(i.acqbibid = b.acqbibid)"
            strSQL &= " and ql.acqitemid =i.acqitemid"
            strSQL &= " and ql.qtid      =q.qtid"
            strSQL &= " and r.qtid       = q.qtid"
            strSQL &= " and q.qtenddate <" & DateTime.GetServerDateTime("yyyymmdd", True) 'Before than calculate date
            strSQL &= " and i.processid in (401,402)"
            strSQL &= " and r.acqitemid  = i.acqitemid"
            strSQL &= " and r.quantity=1"
            strSQL &= " and b.acqbibid = :acqbibid2"
            params.Add(New SQLParam(":acqbibid2", acqbibid, OracleDbType.Varchar2, 100))
            strSQL &= " and r.vdid=:vdid2"
            params.Add(New SQLParam(":vdid2", vdid, OracleDbType.Varchar2, 100))
            If acqitemid <> "" Then
                strSQL &= " and r.acqitemid  <> :acqitemid2"
                params.Add(New SQLParam(":acqitemid2", acqitemid, OracleDbType.Varchar2, 100))
            End If
            strSQL &= " group by b.acqbibid,"
            strSQL &= " b.title"
            strSQL &= "  ||' / '"
            strSQL &= "  || b.author,"
            strSQL &= " b.isbn,"
            strSQL &= "  b.title,"
            strSQL &= "  b.author,"
            strSQL &= "  b.edition,"
            strSQL &= "  b.year,"
            strSQL &= " b.publisherid,"
            strSQL &= " b.prioid,"
            strSQL &= " q.qtenddate,"
            strSQL &= " i.upid,"
            strSQL &= "  r.vdid"
            strSQL &= " ) a , "
            ' The item view repeats the same two-branch filter as view "a", so the items listed
            ' match the summaries they are joined to.
            strSQL &= " (select i.acqitemid,b.acqbibid"
            strSQL &= " from lib_acqitem i,lib_acqbib b,"
            strSQL &= " lib_acqquotation q,"
            strSQL &= " lib_acqquotationlist ql,"
            strSQL &= " lib_acqresponse r"
            strSQL &= "  where(i.acqbibid = b.acqbibid)"
            strSQL &= " and ql.acqitemid =i.acqitemid"
            strSQL &= " and ql.qtid      =q.qtid"
            strSQL &= " and r.qtid       = q.qtid"
            strSQL &= "  and q.qtenddate >=" & DateTime.GetServerDateTime("yyyymmdd", True) ' After calculate date
            strSQL &= " and i.processid in (404)"
            strSQL &= " and r.acqitemid  = i.acqitemid"
            strSQL &= " and r.quantity=1"
            strSQL &= " and b.acqbibid = :acqbibid3"
            params.Add(New SQLParam(":acqbibid3", acqbibid, OracleDbType.Varchar2, 100))
            strSQL &= " and r.vdid=:vdid3"
            params.Add(New SQLParam(":vdid3", vdid, OracleDbType.Varchar2, 100))
            If acqitemid <> "" Then
                strSQL &= " and r.acqitemid  <>:acqitemid3"
                params.Add(New SQLParam(":acqitemid3", acqitemid, OracleDbType.Varchar2, 100))
            End If
            strSQL &= " union "
            strSQL &= " select i.acqitemid,b.acqbibid"
            strSQL &= " from lib_acqitem i,lib_acqbib b,"
            strSQL &= " lib_acqquotation q,"
            strSQL &= " lib_acqquotationlist ql,"
            strSQL &= " lib_acqresponse r"
            strSQL &= "  where(i.acqbibid = b.acqbibid)"
            strSQL &= " and ql.acqitemid =i.acqitemid"
            strSQL &= " and ql.qtid      =q.qtid"
            strSQL &= " and r.qtid       = q.qtid"
            strSQL &= " and r.quantity=1"
            strSQL &= "  and q.qtenddate <" & DateTime.GetServerDateTime("yyyymmdd", True) 'Before than calculate date
            strSQL &= " and i.processid in (401,402)"
            strSQL &= " and r.acqitemid  = i.acqitemid"
            strSQL &= " and b.acqbibid = :acqbibid4"
            params.Add(New SQLParam(":acqbibid4", acqbibid, OracleDbType.Varchar2, 100))
            strSQL &= " and r.vdid=:vdid4"
            params.Add(New SQLParam(":vdid4", vdid, OracleDbType.Varchar2, 100))
            If acqitemid <> "" Then
                strSQL &= " and r.acqitemid  <>:acqitemid4"
                params.Add(New SQLParam(":acqitemid4", acqitemid, OracleDbType.Varchar2, 100))
            End If
            strSQL &= " ) item"
            ' The two views are joined only by record id, so every summary row pairs with every
            ' listed item of that record before distinct folds repeated rows.
            strSQL &= " where a.acqbibid=item.acqbibid"
            dt = objdb.GetRows(strSQL, params.ToArray())
            If objdb.GetError = "" Then
                Return dt
            Else
                Return Nothing
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 16, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Function

    ''' <summary>
    ''' Lists bibliographic records still waiting for results: items at processid 401 on printed or
    ''' emailed quotations whose end date has passed and whose list row has qtflag 0. Rows are
    ''' sorted by priority weight then title and carry the per-item response count through the same
    ''' left join as the other count queries. This method takes no arguments.
    ''' </summary>
    Function QueryNOTCompareResourceCount() As DataTable
        Dim dt As New DataTable
        Dim objdb As New DbExecute
        Try
            'Add weight and sort by weight and title
            If LocalSettings.Default.SysCulture.ToString = "en" Then
                strSQL = "select distinct *"
                strSQL &= " from"
                strSQL &= " (select b.acqbibid,"
                strSQL &= " count(i.acqitemid) as qty,"
                strSQL &= " b.title"
                strSQL &= " ||' / '"
                strSQL &= " || b.author as lists,"
                strSQL &= " b.isbn,"
                strSQL &= " b.title,"
                strSQL &= " b.author,"
                strSQL &= " b.edition,"
                strSQL &= " b.year,"
                strSQL &= " b.publisherid,"
                strSQL &= " b.prioid,"
                strSQL &= " q.qtenddate,"
                strSQL &= " nvl(p.prionameeng,p.prioname) as prioname ,"
                strSQL &= "  p.weight"
                strSQL &= " from lib_acqitem i,"
                strSQL &= " lib_acqbib b ,"
                strSQL &= " lib_acqquotation q,"
                strSQL &= " lib_acqquotationlist ql,"
                strSQL &= " lib_acqprio p"
                strSQL &= "  where(i.acqbibid = b.acqbibid)"
                strSQL &= " and ql.acqitemid =i.acqitemid"
                strSQL &= " and ql.qtid      =q.qtid"
                ' Unlike the other methods, this one wraps the server date in single quotes, so
                ' qtenddate is compared with it as a string literal.
                strSQL &= " and q.qtenddate < '" & DateTime.GetServerDateTime("yyyymmdd", True) & "'"
                strSQL &= " and i.processid in (401)"
                strSQL &= " and b.prioid     =p.prioid"
                strSQL &= " and (q.printflag =1"
                strSQL &= " or q.sendmailflag=1)"
                ' qtflag 0 keeps only list rows without a recorded result. QueryQuotationResponse
                ' shows qtflag "1" as complete.
                strSQL &= " and ql.qtflag=0"
                strSQL &= " group by b.acqbibid,"
                strSQL &= " b.title"
                strSQL &= " ||' / '"
                strSQL &= " || b.author,"
                strSQL &= " b.isbn,"
                strSQL &= " b.title,"
                strSQL &= " b.author,"
                strSQL &= " b.edition,"
                strSQL &= " b.year,"
                strSQL &= " b.publisherid,"
                strSQL &= " b.prioid,"
                strSQL &= " q.qtenddate,"
                strSQL &= " nvl(p.prionameeng,p.prioname),"
                strSQL &= " p.weight,"
                ' In the English branch q.qtid is grouped but not selected. Summary rows for the
                ' same record on different quotations can then be identical, and distinct folds
                ' them into one.
                strSQL &= " q.qtid"
                strSQL &= " ) a"
                strSQL &= " left join"
                strSQL &= " (select b.acqbibid,"
                strSQL &= " (select count(vdid) from lib_acqresponse where acqitemid=i.acqitemid"
                strSQL &= " ) as vdqty"
                strSQL &= " from lib_acqitem i,"
                strSQL &= " lib_acqbib b,"
                strSQL &= " lib_acqresponse r"
                strSQL &= " where(i.acqbibid = b.acqbibid)"
                strSQL &= " and r.acqitemid  =i.acqitemid"
                strSQL &= " ) b"
                strSQL &= " on a.acqbibid = b.acqbibid"
                strSQL &= " order by a.weight,"
                strSQL &= " a.title"
            Else
                strSQL = "select distinct *"
                strSQL &= " from"
                strSQL &= " (select b.acqbibid,"
                strSQL &= " count(i.acqitemid) as qty,"
                strSQL &= " b.title"
                strSQL &= " ||' / '"
                strSQL &= " || b.author as lists,"
                strSQL &= " b.isbn,"
                strSQL &= " b.title,"
                strSQL &= " b.author,"
                strSQL &= " b.edition,"
                strSQL &= " b.year,"
                strSQL &= " b.publisherid,"
                strSQL &= " b.prioid,"
                strSQL &= " q.qtenddate,"
                strSQL &= " p.prioname,"
                ' The non-English branch also selects q.qtid, so its rows stay separate per
                ' quotation and callers get a qtid column that the English branch does not return.
                strSQL &= "  p.weight,q.qtid"
                strSQL &= " from lib_acqitem i,"
                strSQL &= " lib_acqbib b ,"
                strSQL &= " lib_acqquotation q,"
                strSQL &= " lib_acqquotationlist ql,"
                strSQL &= " lib_acqprio p"
                strSQL &= "  where(i.acqbibid = b.acqbibid)"
                strSQL &= " and ql.acqitemid =i.acqitemid"
                strSQL &= " and ql.qtid      =q.qtid"
                strSQL &= " and q.qtenddate < '" & DateTime.GetServerDateTime("yyyymmdd", True) & "'"
                strSQL &= " and i.processid in (401)"
                strSQL &= " and b.prioid     =p.prioid"
                strSQL &= " and (q.printflag =1"
                strSQL &= " or q.sendmailflag=1)"
                strSQL &= " and ql.qtflag=0"
                strSQL &= " group by b.acqbibid,"
                strSQL &= " b.title"
                strSQL &= " ||' / '"
                strSQL &= " || b.author,"
                strSQL &= " b.isbn,"
                strSQL &= " b.title,"
                strSQL &= " b.author,"
                strSQL &= " b.edition,"
                strSQL &= " b.year,"
                strSQL &= " b.publisherid,"
                strSQL &= " b.prioid,"
                strSQL &= " q.qtenddate,"
                strSQL &= " p.prioname,"
                strSQL &= " p.weight,"
                strSQL &= " q.qtid"
                strSQL &= " ) a"
                strSQL &= " left join"
                strSQL &= " (select b.acqbibid,"
                strSQL &= " (select count(vdid) from lib_acqresponse where acqitemid=i.acqitemid"
                strSQL &= " ) as vdqty"
                strSQL &= " from lib_acqitem i,"
                strSQL &= " lib_acqbib b,"
                strSQL &= " lib_acqresponse r"
                strSQL &= " where(i.acqbibid = b.acqbibid)"
                strSQL &= " and r.acqitemid  =i.acqitemid"
                strSQL &= " ) b"
                strSQL &= " on a.acqbibid = b.acqbibid"
                strSQL &= " order by a.weight,"
                strSQL &= " a.title"
            End If
            ' No SQLParam is passed. The statement contains only fixed text and the pasted server
            ' date.
            dt = objdb.GetRows(strSQL)
            If objdb.GetError = "" Then
                Return dt
            Else
                Return Nothing
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 17, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Function

    ''' <summary>
    ''' Same shape as QueryBIBnITEMQuotationResponse but without the vendor filter, and with the
    ''' item price added. It returns one summary row per record, price, location and vendor send
    ''' record, repeated across each of the record's listed items. Example: one record sent to two
    ''' vendors, with three items at one price, gives two summary rows times three items, so six
    ''' rows.
    ''' </summary>
    Function QueryBIBnITEMQuotation(ByVal qtid As String, ByVal acqbibid As String) As DataTable
        Dim dt As New DataTable
        Dim objdb As New DbExecute
        Dim params As New List(Of SQLParam)
        Try

            strSQL = "select * from(select bib.acqbibid,"
            strSQL &= "count(bib.acqbibid) as quantity,"
            ' i.price is part of the grouping, so items of one record quoted at different prices
            ' give separate summary rows, each counting only its own items.
            strSQL &= "i.price,"
            strSQL &= "i.locationid,"
            strSQL &= "bib.title"
            strSQL &= "||' / '"
            strSQL &= "|| bib.author as itemtitle,"
            strSQL &= "bib.isbn,"
            strSQL &= "bib.title,"
            strSQL &= "bib.author,"

            strSQL &= "bib.edition,"
            strSQL &= "bib.year,"
            strSQL &= "bib.mattypeid,"

            strSQL &= "s.vdid,"
            strSQL &= "s.senddate,"
            strSQL &= "s.sendtime,"
            strSQL &= "nvl(v.vdnameth,v.vdnameeng) as vdname"
            strSQL &= " from lib_acqquotationlist b,"
            strSQL &= " lib_acqquotation q,"
            strSQL &= " lib_acqitem i,"
            strSQL &= " lib_acqvendor v,"
            strSQL &= " lib_acqsendquo s,"
            strSQL &= " lib_acqbib bib"
            strSQL &= " where(i.acqitemid = b.acqitemid)"
            strSQL &= " and b.qtid       =q.qtid"
            strSQL &= " and s.vdid       =v.vdid"
            strSQL &= " and s.qtid       =q.qtid"
            ' An empty qtid removes both quotation filters and the parameters :qtid1 and :qtid2.
            ' The record is then matched on every quotation that lists it.
            If qtid <> "" Then
                strSQL &= " and b.qtid       =:qtid1"
                params.Add(New SQLParam(":qtid1", qtid, OracleDbType.Varchar2, 100))
            End If
            strSQL &= " and i.acqbibid=:acqbibid1"
            params.Add(New SQLParam(":acqbibid1", acqbibid, OracleDbType.Varchar2, 100))
            strSQL &= " and i.acqbibid   = bib.acqbibid"
            strSQL &= " group by bib.acqbibid,"
            strSQL &= "i.price,"
            strSQL &= "i.locationid,"
            strSQL &= " bib.title"
            strSQL &= " ||' / '"
            strSQL &= "|| bib.author,"
            strSQL &= "bib.isbn,"
            strSQL &= " bib.title,"
            strSQL &= "bib.author,"
            strSQL &= " bib.edition,"
            strSQL &= "bib.year,"
            strSQL &= "bib.mattypeid,"

            strSQL &= "s.vdid,"
            strSQL &= " s.senddate,"
            strSQL &= "s.sendtime,"
            strSQL &= " nvl(v.vdnameth, v.vdnameeng)"
            ' The ORDER BY inside this inline view is the only sort in the statement. The outer
            ' select adds no ORDER BY.
            strSQL &= " order by itemtitle) bibid,"

            strSQL &= "(select i.acqitemid,bib.acqbibid"
            strSQL &= " from lib_acqquotationlist b,"
            strSQL &= " lib_acqquotation q,"
            strSQL &= " lib_acqitem i,"
            strSQL &= " lib_acqbib bib"
            strSQL &= " where(i.acqitemid = b.acqitemid)"
            strSQL &= " and b.qtid       =q.qtid"
            If qtid <> "" Then
                strSQL &= " and b.qtid        =:qtid2"
                params.Add(New SQLParam(":qtid2", qtid, OracleDbType.Varchar2, 100))
            End If
            strSQL &= " and i.acqbibid=:acqbibid2"
            params.Add(New SQLParam(":acqbibid2", acqbibid, OracleDbType.Varchar2, 100))
            strSQL &= " and i.acqbibid   = bib.acqbibid) itemid"
            strSQL &= " where bibid.acqbibid = itemid.acqbibid"
            dt = objdb.GetRows(strSQL, params.ToArray())
            ' As in QueryBIBnITEMQuotationResponse, the result is checked for Nothing rather than
            ' with objdb.GetError, so the table from GetRows is returned as it came.
            If dt IsNot Nothing Then
                Return dt
            Else
                Return Nothing
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 18, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Function

End Class
