' Builds and runs a filtered query for serial acquisition items whose subscription end date falls
' inside the extension window, then marks each returned row as complete or incomplete for display.
' QueryAcqItemExtend first rewrites every ID filter through ToId or ToIdList, and returns Nothing
' at once if any value is not a whole number. It then picks an English-first or Thai-first SQL
' text from the system culture setting. Both texts use the class members strSQL, MattypeID and
' objClass, and apply the same filters, joins, date test, grouping and ordering. After a
' successful read it appends three display columns computed row by row.
Partial Public Class AcqSerialClass

    ''' <summary>
    ''' Returns a table of grouped item rows, or Nothing when an ID argument fails to parse or the
    ''' database reports an error, so callers must test for Nothing. The default "9999" for
    ''' locationid, memberid and upid, and "99999" for status, switch that filter off; an empty
    ''' acqbibid or keyword does the same. The type argument picks the keyword column: 0 title, 1
    ''' ISBN, 2 vendor name, and any other value adds no keyword condition.
    ''' </summary>
    Public Function QueryAcqItemExtend(ByVal status As String, ByVal acqbibid As String, Optional ByVal locationid As String = "9999", Optional ByVal memberid As String = "9999", Optional ByVal upid As String = "9999", Optional ByVal type As Integer = 999, Optional ByVal keyword As String = "", Optional ByVal search As Boolean = False, Optional ByVal isfirst As Boolean = True) As DataTable
        ' The policy value is a number of days, subtracted from each subscription end date in the
        ' date test further down.
        Dim extendDays As Integer = GetExtendPolicy()
        Dim Serverdate As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd", True)
        Dim data As New DataTable
        Dim db As New BelsaVik.Database.DbExecute
        ' Status may be a comma-separated list; ToIdList rewrites it as canonical integers, for
        ' example " 3, 05" becomes "3,5", so it can sit inside the IN list.
        If status <> "99999" Then
            status = ToIdList(status)
            If status Is Nothing Then Return Nothing
        End If
        ' Each ID is rewritten to its canonical integer text before it is appended to the SQL; a
        ' non-numeric value such as "abc" returns Nothing without touching the database.
        If acqbibid <> "" Then
            acqbibid = ToId(acqbibid)
            If acqbibid Is Nothing Then Return Nothing
        End If
        If locationid <> "9999" Then
            locationid = ToId(locationid)
            If locationid Is Nothing Then Return Nothing
        End If
        If memberid <> "9999" Then
            memberid = ToId(memberid)
            If memberid Is Nothing Then Return Nothing
        End If
        If upid <> "9999" Then
            upid = ToId(upid)
            If upid Is Nothing Then Return Nothing
        End If
        ' Both branches select the same columns under the same aliases, so the row-marking loop
        ' below works for either. The English branch prefers English names and falls back to Thai
        ' through nvl. The other branch reads the Thai columns and falls back to English only for
        ' the vendor name.
        If BelsaVik.LocalSettings.Default.SysCulture.ToString = "en" Then
            strSQL = "select bib.acqbibid,"
            strSQL &= " count(i.acqitemid) as quantity,"
            strSQL &= " i.locationid,"
            strSQL &= " bib.title,"
            strSQL &= " bib.author ,"
            strSQL &= "  bib.isbn,"
            strSQL &= " bib.edition,"
            strSQL &= "  bib.year,"
            strSQL &= " bib.mattypeid,bib.PUBLISHERID,"
            strSQL &= " i.vdid ,"
            strSQL &= "  i.price,i.netprice,i.discount,"
            strSQL &= " i.upid ,"
            ' Each of these scalar subqueries looks up the unit policy for the item's upid under a
            ' budget with status 1; the database raises an error if one returns more than one row,
            ' so each upid needs at most one such policy under an active budget.
            strSQL &= " (select u.unitnameeng"
            strSQL &= "  from lib_acqunitpolicy uc,"
            strSQL &= " lib_acqunit u,"
            strSQL &= " lib_acqbudget b"
            strSQL &= " where(b.budgetid = uc.budgetid)"
            strSQL &= " and u.unitid     =uc.unitid"
            strSQL &= " and uc.upid      =i.upid and b.status=1"
            strSQL &= " ) as unitname,"
            strSQL &= " ( select u.unitcode from lib_acqunit u,lib_acqbudget b,lib_acqunitpolicy uc where i.upid=uc.upid and uc.budgetid=b.budgetid and uc.unitid=u.unitid and b.status=1) as unitcode  ,"
            strSQL &= " ( select uc.amount from lib_acqunit u,lib_acqbudget b,lib_acqunitpolicy uc where i.upid=uc.upid and uc.budgetid=b.budgetid and uc.unitid=u.unitid and b.status=1) as amount  ,"
            strSQL &= " ( select uc.balance from lib_acqunit u,lib_acqbudget b,lib_acqunitpolicy uc where i.upid=uc.upid and uc.budgetid=b.budgetid and uc.unitid=u.unitid and b.status=1) as balance  ,"
            strSQL &= " ( select uc.balancetemp from lib_acqunit u,lib_acqbudget b,lib_acqunitpolicy uc where i.upid=uc.upid and uc.budgetid=b.budgetid and uc.unitid=u.unitid and b.status=1) as balancetemp  ,"
            strSQL &= "  nvl(v.vdnameeng,v.vdnameth) as vendor,"
            strSQL &= "  nvl(p.pcsdetaileng,p.pcsdetailthai) as pcsdetailthai,"
            strSQL &= " nvl(pt.fnamethai,pt.fnameeng) || ' ' || nvl(pt.LNAMETHAI,pt.LNAMEENG) as usersuggest"
            strSQL &= ",bib.repeatflag,bib.repeatnote,i.unit"
            strSQL &= ",nvl(pr.PRIONAME,pr.prioname) as prioname,bib.langcode,bib.reason,bib.prioid,bib.patronid  ,pr.weight "
            strSQL &= ",r.regid,f.freqdesc,f.freqid,r.startyear,r.numyear,r.startissue,r.fee"
            strSQL &= " ,s.memberno,s.invoiceno,s.dateentered,s.memberflag,s.vdid as svdid,s.enddate,s.scrpid,bib.bibid,s.locationid as slocationid"
            strSQL &= " from lib_acqitem i,"
            strSQL &= " lib_acqbib bib,"
            strSQL &= " lib_acqvendor v,"
            strSQL &= " lib_acqprocessstatus p,"
            strSQL &= " lib_ptmember pt,lib_ptuser u"
            strSQL &= ",lib_acqprio pr"
            strSQL &= ",lib_srlfreq f,lib_acqsrlregister r,lib_acqsrlsubscription s"
            strSQL &= "  where(i.vdid = v.vdid)"
            strSQL &= " and i.processid       = p.pcsid"
            strSQL &= " and bib.patronid      = pt.memberid and u.memberid=pt.memberid "
            strSQL &= " and i.acqbibid        = bib.acqbibid"
            ' With isfirst, both the subscription and the register must carry ISFIRSTREGIS 1;
            ' otherwise only the register must carry 2, and the subscription's flag is not tested
            ' at all.
            If isfirst Then
                strSQL &= " and s.ISFIRSTREGIS=1 and r.ISFIRSTREGIS=1"
            Else
                strSQL &= " and r.ISFIRSTREGIS=2"
            End If

            If status <> "99999" Then
                strSQL &= " and i.processid  in (" & status & ")"
            End If
            strSQL &= " and pr.prioid = bib.prioid"

            If acqbibid <> "" Then
                strSQL &= " and bib.acqbibid=" & acqbibid
            End If

            If locationid <> "9999" Then
                strSQL &= " and i.locationid=" & locationid
            End If

            If memberid <> "9999" Then
                strSQL &= " and i.patronid=" & memberid
            End If

            If upid <> "9999" Then
                strSQL &= " and i.upid=" & upid
            End If

            ' The keyword match is a case-insensitive substring match, so keyword "nat" with type
            ' 0 matches a title such as "National Geographic"; the keyword passes through
            ' objClass.ReTextToInsert before it is placed inside the quotes.
            If keyword <> "" Then
                Select Case type
                    Case 0
                        strSQL &= " and lower(bib.title) like lower('%" & objClass.ReTextToInsert(keyword) & "%') "
                    Case 1
                        strSQL &= " and lower(bib.isbn) like lower('%" & objClass.ReTextToInsert(keyword) & "%') "
                    Case 2
                        strSQL &= " and lower(nvl(v.vdnameth,v.vdnameeng)) like lower('%" & objClass.ReTextToInsert(keyword) & "%') "
                End Select



            End If

            ' Restricts the rows to the material type held in the class member MattypeID, which is
            ' concatenated as it stands.
            strSQL &= " and bib.mattypeid=" & MattypeID

            ' These joins tie each book record to its frequency, register and subscription rows,
            ' so a record without a register and subscription drops out entirely.
            strSQL &= " and f.freqid=r.freqid and r.acqbibid=bib.acqbibid"
            strSQL &= " and s.regid=r.regid"

            ' A subscription is included once the server date reaches its end date minus
            ' extendDays, with the end date rendered as yyyymmdd in the Thai Buddhist calendar.
            ' For an end date of 25670131 and 30 days, the threshold is 25670101, so a server date
            ' of 25670115 passes. The text comparison orders correctly only when Serverdate is an
            ' eight-digit string in the same calendar.
            strSQL &= " and  '" & Serverdate & "' >= to_char(to_date(s.enddate, 'yyyymmdd', 'nls_calendar=''thai buddha''')-" & extendDays & ", 'yyyymmdd', 'nls_calendar=''thai buddha''') "

            ' Every non-aggregate column of the select list is repeated here, so
            ' count(i.acqitemid) counts the items sharing one combination: three items with the
            ' same title, location, price and unit give one row with quantity 3. The subquery
            ' columns need no grouping because they depend only on the grouped i.upid.
            strSQL &= " group by bib.acqbibid,"
            strSQL &= " i.locationid,"
            strSQL &= " bib.title,"
            strSQL &= " bib.author,"
            strSQL &= " bib.isbn,"
            strSQL &= " bib.edition,"
            strSQL &= " bib.year,"
            strSQL &= " bib.mattypeid,bib.PUBLISHERID,"
            strSQL &= " i.vdid,"
            strSQL &= " i.price,i.netprice,i.discount,"
            strSQL &= " i.upid,"
            strSQL &= " nvl(v.vdnameeng,v.vdnameth),"
            strSQL &= " NVL(p.pcsdetaileng,p.pcsdetailthai),"
            strSQL &= " nvl(pt.fnamethai,pt.fnameeng) || ' ' || nvl(pt.LNAMETHAI,pt.LNAMEENG)"
            strSQL &= ",bib.repeatflag,bib.repeatnote,i.unit"
            strSQL &= ",nvl(pr.PRIONAME,pr.prioname),bib.langcode,bib.reason,bib.prioid,bib.patronid  ,pr.weight "
            strSQL &= ",r.regid,f.freqdesc,f.freqid,r.startyear,r.numyear,r.startissue,r.fee"
            strSQL &= " ,s.memberno,s.invoiceno,s.dateentered,s.memberflag,s.vdid ,s.enddate,s.scrpid,bib.bibid,s.locationid"
            ' Rows come out by priority weight first, then alphabetically by title within the same
            ' weight.
            strSQL &= "   order by pr.weight ,  bib.title "

        Else

            strSQL = "select bib.acqbibid,"
            strSQL &= " count(i.acqitemid) as quantity,"
            strSQL &= " i.locationid,"
            strSQL &= " bib.title,"
            strSQL &= " bib.author ,"
            strSQL &= "  bib.isbn,"
            strSQL &= " bib.edition,"
            strSQL &= "  bib.year,"
            strSQL &= " bib.mattypeid,bib.PUBLISHERID,"
            strSQL &= " i.vdid ,"
            strSQL &= "  i.price,i.netprice,i.discount,"
            strSQL &= " i.upid ,"
            strSQL &= " (select u.unitnamethai"
            strSQL &= "  from lib_acqunitpolicy uc,"
            strSQL &= " lib_acqunit u,"
            strSQL &= " lib_acqbudget b"
            strSQL &= " where(b.budgetid = uc.budgetid)"
            strSQL &= " and u.unitid     =uc.unitid"
            strSQL &= " and uc.upid      =i.upid and b.status=1"
            strSQL &= " ) as unitname,"
            strSQL &= " ( select u.unitcode from lib_acqunit u,lib_acqbudget b,lib_acqunitpolicy uc where i.upid=uc.upid and uc.budgetid=b.budgetid and uc.unitid=u.unitid and b.status=1) as unitcode  ,"
            strSQL &= " ( select uc.amount from lib_acqunit u,lib_acqbudget b,lib_acqunitpolicy uc where i.upid=uc.upid and uc.budgetid=b.budgetid and uc.unitid=u.unitid and b.status=1) as amount  ,"
            strSQL &= " ( select uc.balance from lib_acqunit u,lib_acqbudget b,lib_acqunitpolicy uc where i.upid=uc.upid and uc.budgetid=b.budgetid and uc.unitid=u.unitid and b.status=1) as balance  ,"
            strSQL &= " ( select uc.balancetemp from lib_acqunit u,lib_acqbudget b,lib_acqunitpolicy uc where i.upid=uc.upid and uc.budgetid=b.budgetid and uc.unitid=u.unitid and b.status=1) as balancetemp  ,"
            strSQL &= "  nvl(v.vdnameth,v.vdnameeng) as vendor,"
            strSQL &= "  p.pcsdetailthai,"
            strSQL &= " pt.fnamethai"
            strSQL &= " || ' '"
            strSQL &= " || pt.lnamethai as usersuggest"
            strSQL &= ",bib.repeatflag,bib.repeatnote,i.unit"
            strSQL &= ",pr.prioname,bib.langcode,bib.reason,bib.prioid,bib.patronid  ,pr.weight "
            strSQL &= ",r.regid,f.freqdesc,f.freqid,r.startyear,r.numyear,r.startissue,r.fee"
            strSQL &= " ,s.memberno,s.invoiceno,s.dateentered,s.memberflag,s.vdid as svdid,s.enddate,s.scrpid,bib.bibid,s.locationid as slocationid"
            strSQL &= " from lib_acqitem i,"
            strSQL &= " lib_acqbib bib,"
            strSQL &= " lib_acqvendor v,"
            strSQL &= " lib_acqprocessstatus p,"
            strSQL &= " lib_ptmember pt,lib_ptuser u"
            strSQL &= ",lib_acqprio pr"
            strSQL &= ",lib_srlfreq f,lib_acqsrlregister r,lib_acqsrlsubscription s"
            strSQL &= "  where(i.vdid = v.vdid)"
            strSQL &= " and i.processid       = p.pcsid"
            strSQL &= " and bib.patronid      = pt.memberid and u.memberid=pt.memberid "
            strSQL &= " and i.acqbibid        = bib.acqbibid"
            If isfirst Then
                strSQL &= " and s.ISFIRSTREGIS=1 and r.ISFIRSTREGIS=1"
            Else
                strSQL &= "  and r.ISFIRSTREGIS=2"
            End If

            If status <> "99999" Then
                strSQL &= " and i.processid  in (" & status & ")"
            End If
            strSQL &= " and pr.prioid = bib.prioid"

            If acqbibid <> "" Then
                strSQL &= " and bib.acqbibid=" & acqbibid
            End If

            If locationid <> "9999" Then
                strSQL &= " and i.locationid=" & locationid
            End If

            If memberid <> "9999" Then
                strSQL &= " and i.patronid=" & memberid
            End If

            If upid <> "9999" Then
                strSQL &= " and i.upid=" & upid
            End If

            If keyword <> "" Then
                Select Case type
                    Case 0
                        strSQL &= " and lower(bib.title) like lower('%" & objClass.ReTextToInsert(keyword) & "%') "
                    Case 1
                        strSQL &= " and lower(bib.isbn) like lower('%" & objClass.ReTextToInsert(keyword) & "%') "
                    Case 2
                        strSQL &= " and lower(nvl(v.vdnameth,v.vdnameeng)) like lower('%" & objClass.ReTextToInsert(keyword) & "%') "
                End Select



            End If

            strSQL &= " and bib.mattypeid=" & MattypeID

            strSQL &= " and f.freqid=r.freqid and r.acqbibid=bib.acqbibid"
            strSQL &= " and s.regid=r.regid"

            strSQL &= " and  '" & Serverdate & "' >= to_char(to_date(s.enddate, 'yyyymmdd', 'nls_calendar=''thai buddha''')-" & extendDays & ", 'yyyymmdd', 'nls_calendar=''thai buddha''') "

            strSQL &= " group by bib.acqbibid,"
            strSQL &= " i.locationid,"
            strSQL &= " bib.title,"
            strSQL &= " bib.author,"
            strSQL &= " bib.isbn,"
            strSQL &= " bib.edition,"
            strSQL &= " bib.year,"
            strSQL &= " bib.mattypeid,bib.PUBLISHERID,"
            strSQL &= " i.vdid,"
            strSQL &= " i.price,i.netprice,i.discount,"
            strSQL &= " i.upid,"
            strSQL &= " nvl(v.vdnameth, v.vdnameeng),"
            strSQL &= " p.pcsdetailthai,"
            strSQL &= " NVL(p.pcsdetailthai,p.pcsdetaileng)"
            strSQL &= " ,pt.fnamethai"
            strSQL &= " || ' '"
            strSQL &= " || pt.lnamethai"
            strSQL &= ",bib.repeatflag,bib.repeatnote,i.unit"
            strSQL &= ",pr.prioname,bib.langcode,bib.reason,bib.prioid,bib.patronid  ,pr.weight "
            strSQL &= ",r.regid,f.freqdesc,f.freqid,r.startyear,r.numyear,r.startissue,r.fee"
            strSQL &= " ,s.memberno,s.invoiceno,s.dateentered,s.memberflag,s.vdid ,s.enddate,s.scrpid,bib.bibid,s.locationid"
            strSQL &= "   order by pr.weight ,  bib.title "

        End If

        ' Runs the assembled text with an empty parameter array, so every filter value must
        ' already be embedded in strSQL.
        data = db.GetRows(strSQL, {})

        ' An empty GetError means the read succeeded. On any error, control jumps to Err at the
        ' end, and the function returns Nothing, the default for a function that assigns no return
        ' value.
        If db.GetError = "" Then
            ' These columns are added after the read, so they hold display data only: Complete
            ' carries an icon, ToolTip holds "Yes" or "No", and CompleteComment holds the message
            ' for the first missing field.
            data.Columns.Add("Complete", GetType(System.Drawing.Bitmap))
            data.Columns.Add("ToolTip", GetType(String))
            data.Columns.Add("CompleteComment", GetType(String))
            Dim CompleteComment As String = ""
            ' The checks run in the order title, ISBN, frequency, and only the first missing field
            ' is reported, so a row lacking both title and ISBN gets only the title message. Title
            ' and frequency are trimmed before the test but ISBN is not, so an ISBN made only of
            ' spaces counts as present. CompleteComment is set on every path, so no message
            ' carries over to the next row.
            For i As Integer = 0 To data.Rows.Count - 1
                If data.Rows(i)("TITLE").ToString.Trim.Length = 0 Then
                    data.Rows(i)("Complete") = My.Resources.Incomplete16
                    data.Rows(i)("ToolTip") = "No"
                    CompleteComment = "-ไม่ระบุชื่อวารสาร"
                ElseIf data.Rows(i)("ISBN").ToString.Length = 0 Then
                    data.Rows(i)("Complete") = My.Resources.Incomplete16
                    data.Rows(i)("ToolTip") = "No"
                    CompleteComment = "-ไม่ระบุ ISBN"
                ElseIf data.Rows(i)("FREQDESC").ToString.Trim.Length = 0 Then
                    data.Rows(i)("Complete") = My.Resources.Incomplete16
                    data.Rows(i)("ToolTip") = "No"
                    CompleteComment = "-ไม่ระบุกำหนดออก"
                Else
                    data.Rows(i)("Complete") = My.Resources.Complete16
                    data.Rows(i)("ToolTip") = "Yes"
                    CompleteComment = ""
                End If
                data.Rows(i)("CompleteComment") = CompleteComment
            Next
        Else

            GoTo Err
        End If

        Return data
Err:
    End Function

    ''' <summary>
    ''' Parses a signed whole number in the invariant culture and returns its canonical text: " -007
    ''' " gives "-7", while "12.5", "1,000" or "" give Nothing. Trim is needed because
    ''' AllowLeadingSign alone rejects surrounding whitespace. A Nothing argument fails at Trim
    ''' instead of returning Nothing.
    ''' </summary>
    Private Function ToId(ByVal value As String) As String
        Dim id As Long
        If Not Long.TryParse(value.Trim, System.Globalization.NumberStyles.AllowLeadingSign, System.Globalization.CultureInfo.InvariantCulture, id) Then
            Return Nothing
        End If
        Return id.ToString(System.Globalization.CultureInfo.InvariantCulture)
    End Function

    ''' <summary>
    ''' Splits on commas, canonicalises each piece through ToId and fails as a whole on the first
    ''' bad piece: "4, 07" becomes "4,7", while "4,,7" or "4,x" gives Nothing because the empty or
    ''' non-numeric piece does not parse.
    ''' </summary>
    Private Function ToIdList(ByVal value As String) As String
        Dim parts As String() = value.Split(","c)
        For i As Integer = 0 To parts.Length - 1
            parts(i) = ToId(parts(i))
            If parts(i) Is Nothing Then Return Nothing
        Next
        Return String.Join(",", parts)
    End Function


End Class
