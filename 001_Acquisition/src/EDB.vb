' Holds the duplicate checks, lookup queries and invoice-number generator for electronic-database
' acquisition records, all run as Oracle SQL text through DbExecute. PCCheckRepeat and CheckRepeat
' look for an existing record with the same title and write the result into the isRepeat,
' RepeatNote and RepeatMessage fields; the properties only read those fields. So a caller runs a
' check first and reads the properties afterwards. CheckRepeat calls SearchStatusCopy to break a
' duplicate down by process status. Each method overwrites the shared strSQL field before it
' queries.
Imports Oracle.ManagedDataAccess.Client ' ADD VB.NET REFERENCE Oracle.ManagedDataAccess.dll
Imports BelsaVik.Database
Imports BelsaVik.Security

Partial Public Class EDB
#Region "Variable Declare"
    ''' <summary>
    ''' Used only as the second part of the error codes shown in message boxes, in the form
    ''' "06.&lt;formId&gt;.&lt;n&gt;.1". Each method that shows a message uses its own n.
    ''' </summary>
    Private formId As Integer = GlobalVar._AcqSQL
    ''' <summary>
    ''' Shared by every method. Each call builds its whole statement here, replacing the previous
    ''' text.
    ''' </summary>
    Private strSQL As String = ""
    Private MsgAlertMsg As String = ""

    ''' <summary>
    ''' Used only for ReTextToInsert, which QueryEDBSuggestionFromWeb applies to the keyword before
    ''' it goes into a LIKE pattern.
    ''' </summary>
    Dim objClass As New AcqClass
    ''' <summary>
    ''' Supplies the current budget year that Gen_EDBINVOICEID uses as the invoice-number prefix.
    ''' </summary>
    Dim objPolicy As New Policy

    ''' <summary>
    ''' Set by PCCheckRepeat and CheckRepeat: True when the query finds at least one other matching
    ''' row. It keeps its value until the next check.
    ''' </summary>
    Private isRepeat As Boolean
    Private RepeatNote As String = ""
    Private RepeatMessage As String = ""
    ''' <summary>
    ''' Holds the grouped status counts from the most recent SearchStatusCopy call.
    ''' </summary>
    Private repeatDT As New DataTable
#End Region
#Region "Propeties"
    ''' <summary>
    ''' Read-only in effect: the getter returns what the last PCCheckRepeat or CheckRepeat call
    ''' stored, and the setter body is empty.
    ''' </summary>
    Property _isRepeat As Boolean
        Get
            Return isRepeat
        End Get
        Set(value As Boolean)

        End Set
    End Property

    Property _RepeatNote As String
        Get
            Return RepeatNote
        End Get
        Set(value As String)

        End Set
    End Property
    Property _RepeatMessage As String
        Get
            Return RepeatMessage
        End Get
        Set(value As String)

        End Set
    End Property
#End Region
#Region "Method"

    ''' <summary>
    ''' Normalises one numeric id before it is put into SQL. The input is trimmed and parsed as a
    ''' Long with the invariant culture; a leading sign is allowed. For example, " 042 " becomes
    ''' "42". Text that is not an integer throws FormatException, and a value outside the Long range
    ''' throws OverflowException.
    ''' </summary>
    Private Shared Function ToId(ByVal id As String) As String
        Return Long.Parse(id.Trim(), System.Globalization.NumberStyles.Integer, System.Globalization.CultureInfo.InvariantCulture).ToString(System.Globalization.CultureInfo.InvariantCulture)
    End Function

    ''' <summary>
    ''' Normalises a comma-separated id list for a NOT IN clause. For example, "3, 07" becomes
    ''' "3,7". An empty element, such as the one in "3,,7", reaches ToId and throws.
    ''' </summary>
    Private Shared Function ToIdList(ByVal ids As String) As String
        Dim parts As New List(Of String)
        For Each part As String In ids.Split(","c)
            parts.Add(ToId(part))
        Next
        Return String.Join(",", parts.ToArray())
    End Function

#Region "Check Repeat"
    ''' <summary>
    ''' Checks whether the same title and author, plus the ISBN when one is given, already exist for
    ''' the given edbid in lib_acqedbpickchoose. The rows listed in pchid are left out, so the
    ''' record being edited does not count as its own duplicate. The method returns RepeatMessage
    ''' and also sets isRepeat and RepeatNote.
    ''' </summary>
    Function PCCheckRepeat(ByVal edbid As String, ByVal pchtitle As String, ByVal pchauthor As String, ByVal pchisbn As String, ByVal pchid As String) As String

        Dim strTitle As String = ""
        Dim strAuthor As String = ""
        Dim strISBN As String = ""
        Dim dt As New DataTable
        Dim db As New DbExecute
        strTitle = pchtitle
        strAuthor = pchauthor
        strISBN = pchisbn
        Dim checkMessage = pchtitle & vbCrLf & "-------------------------------------------------------"
        strSQL = " select edbid,pchid,pchtitle,pchauthor,pchisbn from lib_acqedbpickchoose "
        ' Both sides are wrapped in nvl(..., ' '). Oracle treats an empty string as NULL, so an
        ' empty title here matches a row whose title is NULL.
        strSQL &= " where nvl(pchtitle, ' ')=nvl('" & strTitle.Replace("'", "''") & "', ' ') "
        strSQL &= " and nvl(pchauthor, ' ')=nvl('" & strAuthor.Replace("'", "''") & "', ' ') "
        ' When no ISBN is given, the ISBN is not compared at all, so title and author alone decide
        ' the match.
        If pchisbn <> "" Then
            strSQL &= " and nvl(pchisbn, ' ')=nvl('" & strISBN.Replace("'", "''") & "', ' ') "
        End If
        ' edbid is required: ToId throws on an empty or non-numeric value.
        strSQL &= " and edbid=" & ToId(edbid)
        If pchid <> "" Then
            strSQL &= " and pchid not in (" & ToIdList(pchid) & ")"
        End If
        ' A Nothing result is treated the same as no rows, so a failed query reports "not
        ' repeated".
        dt = db.GetRows(strSQL)
        If dt Is Nothing OrElse dt.Rows.Count = 0 Then
            isRepeat = False
            RepeatNote = "ไม่ซ้ำ"
            checkMessage = checkMessage & vbCrLf & "ไม่ซ้ำ จากฐานข้อมูลงานจัดซื้อจัดหา"
        Else
            isRepeat = True
            RepeatNote = "ซ้ำ จากฐานข้อมูลงานจัดซื้อจัดหา"
            checkMessage = checkMessage & vbCrLf & "ซ้ำ จากฐานข้อมูลงานจัดซื้อจัดหา"
        End If

        If isRepeat = True Then
            RepeatMessage = "ผลการตรวจซ้ำ (ซ้ำ)" & vbCrLf & checkMessage
        End If
        If isRepeat = False Then
            RepeatMessage = "ผลการตรวจซ้ำ (ไม่ซ้ำ)" & vbCrLf & checkMessage
        End If

        Return RepeatMessage
    End Function

    ''' <summary>
    ''' Checks a title against both main records (lib_acqedb) and suggestions (lib_acqedbsuggest).
    ''' Rows whose status is 0 and the ids passed in edbid or esgid are left out. When there is a
    ''' match, it adds a per-status breakdown and a total count from SearchStatusCopy to the message
    ''' and the note.
    ''' </summary>
    Function CheckRepeat(ByVal title As String, ByVal esgid As String, ByVal edbid As String) As String
        Dim strTitle As String = ""
        Dim dt As New DataTable
        ' Dots are removed only from the value that is compared. The message header still shows
        ' the title as it was passed in.
        strTitle = Replace(title, ".", "") ' นำจุดออก เพื่อป้องกันความผิดพลาดของเทียบ str
        Dim checkMessage = title & vbCrLf & "-------------------------------------------------------"
        Dim db As New DbExecute


        ' Check from table lib_acqedb - The table used to store EDB data.
        strSQL = "select edbid,edbtitle from lib_acqedb where nvl(edbtitle, ' ')=nvl('" & strTitle.Replace("'", "''") & "', ' ') "
        ' edbid and esgid may each hold several comma-separated ids, so more than one record can
        ' be left out on each side.
        If edbid <> "" Then
            strSQL = strSQL & " and edbid not in (" & ToIdList(edbid) & ")"
        End If
        strSQL = strSQL & " and edbstatus<>0"
        ' Plain UNION removes identical (id, title) pairs across the two selects. Only the row
        ' count matters here.
        strSQL = strSQL & " union" ' เทียบแบบ กรอกชื่อเต็ม ถ้าเหมือนเต๊ะๆ ซ้ำ
        strSQL = strSQL & " select esgid,esgtitle from lib_acqedbsuggest where nvl(esgtitle, ' ')=nvl('" & strTitle.Replace("'", "''") & "', ' ') "
        If esgid <> "" Then
            strSQL = strSQL & " and esgid not in (" & ToIdList(esgid) & ")"
        End If
        strSQL = strSQL & " and esgstatus<>0"
        dt = db.GetRows(strSQL)
        If dt Is Nothing OrElse dt.Rows.Count = 0 Then
            isRepeat = False
            RepeatNote = "ไม่ซ้ำ"
            checkMessage = checkMessage & vbCrLf & "ไม่ซ้ำ จากฐานข้อมูลงานจัดซื้อจัดหา"
        Else
            isRepeat = True
            checkMessage = checkMessage & vbCrLf & "ซ้ำ จากฐานข้อมูลงานจัดซื้อจัดหา"


            ' The title is passed with its apostrophes already doubled, because SearchStatusCopy
            ' puts it into its SQL unchanged. This first call, with isSum left False, returns one
            ' line per status.
            checkMessage = checkMessage & SearchStatusCopy(strTitle.Replace("'", "''"))
            ' The second call passes isSum = True and returns only the total count. For example,
            ' rows with counts 2 and 1 give "3". If the detail query finds nothing, the count is
            ' empty.
            RepeatNote = "ซ้ำ จากฐานข้อมูลงานจัดซื้อจัดหา" & " จำนวน " & SearchStatusCopy(strTitle.Replace("'", "''"), True) & " รายการ"

        End If



        If isRepeat = True Then

            RepeatMessage = "ผลการตรวจซ้ำ (ซ้ำ)" & vbCrLf & checkMessage

        End If
        If isRepeat = False Then
            RepeatMessage = "ผลการตรวจซ้ำ (ไม่ซ้ำ)" & vbCrLf & checkMessage
        End If

        Return RepeatMessage
    End Function

    ''' <summary>
    ''' Counts the suggestion rows and the main rows whose title equals esgtitle exactly, grouped by
    ''' process-status description. Thai descriptions are used first, with English as the fallback.
    ''' esgtitle must already be SQL-escaped by the caller. On an exception the method shows error
    ''' 98 and returns Nothing.
    ''' </summary>
    Function SearchStatusCopy(ByVal esgtitle As String, Optional ByVal isSum As Boolean = False) As String
        Dim returnValue As String
        Dim countrows As String = ""
        Dim sumrows As Integer = 0
        Dim db As New DbExecute
        Try
            ' UNION ALL keeps a suggestion group and a main-record group that share the same
            ' status as separate rows. They are reported separately or added together below. The
            ' plain "=" comparison does not match NULL titles.
            strSQL = "select count(e.esgid) as countid ,nvl(p.pcsdetailthai,p.pcsdetaileng) as pcsdetail " &
        " from lib_acqedbsuggest e ,  lib_acqprocessstatus p" &
        " where e.esgtitle = '" & esgtitle & "'" &
        " and e.esgstatus =p.pcsid" &
        " group by e.esgtitle,nvl(p.pcsdetailthai,p.pcsdetaileng)" &
        " union all" &
        " select count(e.edbid) as countid ,nvl(p.pcsdetailthai,p.pcsdetaileng) as pcsdetail " &
        " from lib_acqedb e ,  lib_acqprocessstatus p" &
        " where e.edbtitle = '" & esgtitle & "'" &
        " and e.edbstatus =p.pcsid" &
        " group by e.edbtitle,nvl(p.pcsdetailthai,p.pcsdetaileng)"
            repeatDT = db.GetRows(strSQL)

            ' Detail mode builds one line per group: the status description, then its count.
            If Not isSum Then
                For Each dr As DataRow In repeatDT.Rows
                    countrows &= vbCrLf & "- " & "กำลังดำเนินการจัดซื้อจัดหาในขั้นตอน" & " : " & dr("PCSDETAIL").ToString() & " จำนวน : " & dr("COUNTID").ToString() & " " & "รายการ"
                Next
            Else
                ' Sum mode adds up every COUNTID. For example, counts 3 and 2 give "5". With no
                ' rows, the result stays "".
                For Each dr As DataRow In repeatDT.Rows
                    sumrows = sumrows + CInt(dr("COUNTID").ToString())
                    countrows = CStr(sumrows)
                Next
            End If
            returnValue = countrows

        Catch ex As Exception
            MessageBox.Show("06" & "." & formId & "." & 98 & "." & 1 & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
        Return returnValue
    End Function
#End Region


    ''' <summary>
    ''' Lists the distinct users who suggested items at the given status, together with a display
    ''' name. The type argument chooses the table: "suggest" uses lib_acqedbsuggest and "order" uses
    ''' lib_acqedb. The inner joins to vendor and status drop any row that has no matching vendor or
    ''' status.
    ''' </summary>
    Function QueryPatronSearch(ByVal status As Integer, ByVal type As String) As DataTable
        Dim db As New DbExecute
        Try
            Dim dt As New DataTable
            Select Case type
                Case "suggest"

                    ' With the "en" culture, English names come first and Thai names are the
                    ' fallback. Any other culture uses the reverse order. The same rule applies in
                    ' each branch below.
                    If BelsaVik.LocalSettings.Default.SysCulture.ToString = "en" Then
                        strSQL = "select distinct e.suggestuserid,"
                        strSQL = strSQL & " (select nvl(pt.fnameeng,pt.fnamethai)"
                        strSQL = strSQL & "  || ' '"
                        strSQL = strSQL & "  || nvl(pt.lnameeng,pt.lnamethai)"
                        strSQL = strSQL & "  from lib_ptmember pt,lib_ptuser u"
                        ' Suggestion rows store a user id, so the name is resolved through
                        ' lib_ptuser to the member record.
                        strSQL = strSQL & "  where e.suggestuserid = u.userid and u.memberid=pt.memberid"
                        strSQL = strSQL & "  ) as usersuggest"

                        strSQL = strSQL & " from lib_acqedbsuggest e,"
                        strSQL = strSQL & "  lib_acqvendor v,"
                        strSQL = strSQL & " lib_acqprocessstatus p"
                        strSQL = strSQL & "  where e.esgvdid = v.vdid"
                        strSQL = strSQL & " and e.esgstatus =p.pcsid"
                        strSQL = strSQL & " and e.esgstatus=" & status

                        strSQL = strSQL & " order by usersuggest"
                    Else
                        strSQL = "select distinct e.suggestuserid,"
                        strSQL = strSQL & " (select nvl(pt.fnamethai,pt.fnameeng)"
                        strSQL = strSQL & "  || ' '"
                        strSQL = strSQL & "  || nvl(pt.lnamethai,pt.lnameeng)"
                        strSQL = strSQL & "  from lib_ptmember pt,lib_ptuser u"
                        strSQL = strSQL & "  where e.suggestuserid = u.userid and u.memberid=pt.memberid"
                        strSQL = strSQL & "  ) as usersuggest"

                        strSQL = strSQL & " from lib_acqedbsuggest e,"
                        strSQL = strSQL & "  lib_acqvendor v,"
                        strSQL = strSQL & " lib_acqprocessstatus p"
                        strSQL = strSQL & "  where e.esgvdid = v.vdid"
                        strSQL = strSQL & " and e.esgstatus =p.pcsid"
                        strSQL = strSQL & " and e.esgstatus=" & status

                        strSQL = strSQL & " order by usersuggest"
                    End If
                Case "order"

                    If BelsaVik.LocalSettings.Default.SysCulture.ToString = "en" Then
                        strSQL = "select distinct e.EDBSUGGESTUSERID,"
                        strSQL = strSQL & " (select nvl(pt.fnameeng,pt.fnamethai)"
                        strSQL = strSQL & "  || ' '"
                        strSQL = strSQL & "  || nvl(pt.lnameeng,pt.lnamethai)"
                        strSQL = strSQL & "  from lib_ptmember pt,lib_ptuser u"
                        ' Main records are matched straight against pt.memberid, unlike the
                        ' suggestion branch, which goes through lib_ptuser.userid.
                        strSQL = strSQL & "  where e.EDBSUGGESTUSERID = pt.memberid and u.memberid=pt.memberid"
                        strSQL = strSQL & "  ) as usersuggest"

                        strSQL = strSQL & " from lib_acqedb e,"
                        strSQL = strSQL & "  lib_acqvendor v,"
                        strSQL = strSQL & " lib_acqprocessstatus p"
                        strSQL = strSQL & "  where e.edbvdid = v.vdid"
                        strSQL = strSQL & " and e.edbstatus =p.pcsid"
                        strSQL = strSQL & " and e.edbstatus=" & status
                        strSQL = strSQL & " order by usersuggest"
                    Else
                        strSQL = "select distinct e.EDBSUGGESTUSERID,"
                        strSQL = strSQL & " (select nvl(pt.fnamethai,pt.fnameeng)"
                        strSQL = strSQL & "  || ' '"
                        strSQL = strSQL & "  || nvl(pt.lnamethai,pt.lnameeng)"
                        strSQL = strSQL & "  from lib_ptmember pt,lib_ptuser u"
                        strSQL = strSQL & "  where e.EDBSUGGESTUSERID = pt.memberid and u.memberid=pt.memberid"
                        strSQL = strSQL & "  ) as usersuggest"

                        strSQL = strSQL & " from lib_acqedb e,"
                        strSQL = strSQL & "  lib_acqvendor v,"
                        strSQL = strSQL & " lib_acqprocessstatus p"
                        strSQL = strSQL & "  where e.edbvdid = v.vdid"
                        strSQL = strSQL & " and e.edbstatus =p.pcsid"
                        strSQL = strSQL & " and e.edbstatus=" & status
                        strSQL = strSQL & " order by usersuggest"
                    End If

            End Select

            dt = db.GetRows(strSQL)
            Return dt

        Catch ex As Exception
            MessageBox.Show("06" & "." & formId & "." & 99 & "." & 1 & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Returns every row of lib_acqedbtype ordered by edbtypeid. On an exception it returns Nothing
    ''' without showing a message.
    ''' </summary>
    Function QueryEDBType() As DataTable

        Dim db As New DbExecute
        Try
            Dim dt As New DataTable
            strSQL = "select * from lib_acqedbtype"
            strSQL = strSQL & " order by edbtypeid"
            dt = db.GetRows(strSQL)
            Return dt

        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Returns suggestions at status 2 with optional filters. The defaults mean "no filter": "" for
    ''' esgid and dates, "9999" for patronid, and 99 for searchtype. It then adds display columns
    ''' showing whether each row is complete.
    ''' </summary>
    Function QueryEDBSuggestionFromWeb(Optional ByVal esgid As String = "", Optional ByVal searchtype As Integer = 99, Optional ByVal keyword As String = "", Optional ByVal patronid As String = "9999", Optional ByVal dateFrom As String = "", Optional ByVal dateTo As String = "") As DataTable

        Dim dt As New DataTable
        Dim db As New DbExecute
        Try
            If BelsaVik.LocalSettings.Default.SysCulture.ToString = "en" Then
                strSQL = "select e.*,nvl(v.vdnameeng,v.vdnameth) as vendor,nvl(p.pcsdetaileng,p.pcsdetailthai) as pcsdetail" &
            " ,(select pt.fnameeng || ' ' || pt.lnameeng from   lib_ptmember pt,lib_ptuser u where e.suggestuserid = u.userid and u.memberid=pt.memberid) as usersuggest" &
            " from lib_acqedbsuggest e,lib_acqvendor v,lib_acqprocessstatus p" &
            " where e.esgvdid = v.vdid" &
            " and e.esgstatus=p.pcsid" &
            " and e.esgstatus=2"
                If esgid <> "" Then
                    strSQL = strSQL & " and e.esgid=" & ToId(esgid)
                End If
                If patronid <> "9999" Then
                    strSQL = strSQL & " and e.suggestuserid=" & ToId(patronid)
                End If
                ' The date range is applied only when both ends are given, and the values are
                ' compared as quoted string literals.
                If dateFrom <> "" And dateTo <> "" Then
                    strSQL = strSQL & " and e.esgdate between '" & dateFrom.Replace("'", "''") & "' and '" & dateTo.Replace("'", "''") & "'"
                End If
                ' A keyword has an effect only when searchtype is 0, which matches the title, or
                ' 1, which matches the vendor name. With the default of 99 the keyword is ignored.
                If keyword <> "" Then
                    Select Case searchtype
                        Case 0 ' ชื่อฐานข้อมูล 
                            strSQL = strSQL & " and lower(e.esgtitle) like lower('%" & objClass.ReTextToInsert(keyword) & "%') "
                        Case 1 ' ตัวแทนจำหน่าย
                            strSQL = strSQL & " and lower(nvl(v.vdnameeng,v.vdnameth)) like lower('%" & objClass.ReTextToInsert(keyword) & "%') "

                    End Select
                End If
                strSQL = strSQL & " order by e.esgtitle"
            Else
                strSQL = "select e.*,nvl(v.vdnameth,v.vdnameeng) as vendor,nvl(p.pcsdetailthai,p.pcsdetaileng) as pcsdetail" &
            " ,(select pt.fnamethai || ' ' || pt.lnamethai from   lib_ptmember pt,lib_ptuser u where e.suggestuserid =u.userid and u.memberid=pt.memberid) as usersuggest" &
            " from lib_acqedbsuggest e,lib_acqvendor v,lib_acqprocessstatus p" &
            " where e.esgvdid = v.vdid" &
            " and e.esgstatus=p.pcsid" &
            " and e.esgstatus=2"
                If esgid <> "" Then
                    strSQL = strSQL & " and e.esgid=" & ToId(esgid)
                End If
                If patronid <> "9999" Then
                    strSQL = strSQL & " and e.suggestuserid=" & ToId(patronid)
                End If
                If dateFrom <> "" And dateTo <> "" Then
                    strSQL = strSQL & " and e.esgdate between '" & dateFrom.Replace("'", "''") & "' and '" & dateTo.Replace("'", "''") & "'"
                End If
                If keyword <> "" Then
                    Select Case searchtype
                        Case 0 ' ชื่อฐานข้อมูล 
                            strSQL = strSQL & " and lower(e.esgtitle) like lower('%" & objClass.ReTextToInsert(keyword) & "%') "
                        Case 1 ' ตัวแทนจำหน่าย
                            strSQL = strSQL & " and lower(nvl(v.vdnameth,v.vdnameeng)) like lower('%" & objClass.ReTextToInsert(keyword) & "%') "

                    End Select
                End If
                strSQL = strSQL & " order by e.esgtitle"
            End If

            dt = db.GetRows(strSQL)
            ' The completeness columns are added only when DbExecute reports no error. Otherwise
            ' the method returns Nothing.
            If db.GetError = "" Then
                dt.Columns.Add("Complete", GetType(Drawing.Bitmap))
                dt.Columns.Add("ToolTip", GetType(String))
                dt.Columns.Add("CompleteComment", GetType(String))
                Dim Comment As String = ""
                With dt
                    For i = 0 To dt.Rows.Count - 1
                        ' The title is checked before the vendor, so a row missing both is marked
                        ' with only the missing-title comment.
                        If .Rows(i).Item("ESGTITLE").ToString.Trim.Length = 0 Then
                            .Rows(i).Item("Complete") = My.Resources.Incomplete16
                            .Rows(i).Item("ToolTip") = "No"
                            Comment = "-ไม่ระบุชื่อฐานข้อมูลอิเล็กทรอนิกส์"
                        ElseIf .Rows(i).Item("VENDOR").ToString.Trim.Length = 0 Then
                            .Rows(i).Item("Complete") = My.Resources.Incomplete16
                            .Rows(i).Item("ToolTip") = "No"
                            Comment = "-ไม่ระบุตัวแทนจำหน่าย"
                        Else
                            .Rows(i).Item("Complete") = My.Resources.Complete16
                            .Rows(i).Item("ToolTip") = "Yes"
                            Comment = ""
                        End If
                        .Rows(i).Item("CompleteComment") = Comment
                    Next i
                End With
                Return dt
            Else
                Return Nothing
            End If
        Catch ex As Exception
            ' After showing error 100, the method reaches its end without a Return and so returns
            ' Nothing.
            MessageBox.Show("06" & "." & formId & "." & 100 & "." & 1 & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

    End Function

#Region "Invoice ID (EDBNO)"
    ''' <summary>
    ''' Builds the next invoice number as a two-digit budget-year prefix followed by a four-digit
    ''' sequence. For example, with prefix "34": a current maximum of 340007 gives "340008", and a
    ''' maximum of 330120 becomes 330121, whose prefix "33" does not match, so the sequence restarts
    ''' at "340001".
    ''' </summary>
    Public Function Gen_EDBINVOICEID() As String
        Dim RevisionData As String = ""
        Dim budgetyear As String = ""
        Dim dbexe As New DbExecute
        Try
            ' nvl turns an empty table into 0, which takes the restart branch below.
            strSQL = "select nvl(max(edbinvid),0) from lib_acqedbinvoice"
            RevisionData = dbexe.GetResult(strSQL)
            budgetyear = objPolicy.QueryCurBudgetYear
            If budgetyear <> "" Then
                ' Takes the third and fourth characters, so a budget year shorter than four
                ' characters throws. The exception is caught below.
                budgetyear = budgetyear.Substring(2, 2) 'ตัดปีให้เหลือ 2 ตัวท้าย
                If Not IsDBNull(RevisionData) AndAlso CInt(RevisionData) > 0 Then
                    RevisionData = CStr(CInt(RevisionData) + 1)
                    ' Only the first two characters are compared with the year, so this relies on
                    ' the stored ids keeping the six-digit prefix-and-sequence form.
                    If Mid(RevisionData, 1, 2) <> budgetyear Then
                        RevisionData = budgetyear & "0001"
                    End If

                Else
                    ' Used when the table is empty, and when the maximum is not positive.
                    RevisionData = budgetyear & "0001"
                End If
                Return RevisionData
            Else
                Return ""
            End If

        Catch ex As Exception
            ' After showing error 101, the function reaches its end without a Return and so
            ' returns Nothing.
            MessageBox.Show("06" & "." & formId & "." & 101 & "." & 1 & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

        End Try
    End Function

#End Region


#End Region


End Class
