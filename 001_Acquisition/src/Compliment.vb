' Builds SQL for gift (complimentary) suggestions, and for the request and thank-you letters
' grouped from them, then runs it and adds display columns to the returned DataTables. Each query
' method branches on LocalSettings.Default.SysCulture. The "en" branch lists English name columns
' first with a Thai fallback through nvl, and the other branch does the reverse. All methods write
' into the shared strSQL field, so it always holds the last query built. GenCMPID and GenTHKID
' make the next year-prefixed document number. Failures show a message box with a code
' "06.formId.n.1", and the function then returns Nothing or "".
Imports BelsaVik
Public Class Compliment
    ''' <summary>
    ''' Every method starts its query with a plain assignment before appending to it, so text from
    ''' an earlier call never carries into the next one.
    ''' </summary>
    Dim strSQL As String = ""
    ''' <summary>
    ''' Supplies ReTextToInsert, which is applied to keywords and document ids before they are
    ''' embedded, and ConvertLongDate, which formats the non-English server date.
    ''' </summary>
    Dim objClass As New AcqClass
    ''' <summary>
    ''' Becomes the second segment of the error code shown in every Catch block, for example
    ''' "06.&lt;formId&gt;.3.1" from GenCMPID.
    ''' </summary>
    Dim formId As Integer = GlobalVar._AcqSQL
    ''' <summary>
    ''' สำหรับแสดงรายการอมนาการ และจัดหาเพิ่ม
    ''' </summary>
    ''' <param name="status">สถานะของข้อมูล</param>
    ''' <param name="cmptype">ประเภทข้อมูลเป็น cmp หรือ acq</param>
    ''' <param name="sgid">รหัส ข้อมูล</param>
    ''' <param name="locationid">รหัสสถานที่</param>
    ''' <param name="vdid">รหัสแหล่งอมนาการ</param>
    ''' <param name="searchtype">ลักษณะการค้นหา</param>
    ''' <param name="keyword">ค่าที่ใช้ค้นหา</param>
    Function QueryCompliment(ByVal status As Integer, ByVal cmptype As Integer, ByVal sgid As String, _
                             Optional ByVal locationid As String = "9999", Optional ByVal vdid As String = "9999", Optional ByVal searchtype As Integer = 999, Optional ByVal keyword As String = "") As DataTable
        ' The resource table is inner-joined to vendor, member and user, so a suggestion appears
        ' only when its vendor exists and its suggesting member has both a member row and a user
        ' row.
        Try
            Dim db As New BelsaVik.Database.DbExecute
            ' The two branches differ only in the select list (vendor, member and priority names).
            ' The filters and ordering are the same in both.
            If LocalSettings.Default.SysCulture.ToString = "en" Then
                strSQL = "select a.*,"
                strSQL &= " a.sgtitle || ' / ' || a.sgauthor as itemtitle,"
                strSQL &= " nvl(b.vdnameeng,b.vdnameth) as vdname,"
                strSQL &= " nvl(p.fnameeng,p.fnamethai) || ' ' || nvl(p.lnameeng,p.lnamethai) as usersuggest,"
                ' Correlated subqueries pull the priority name and weight for each row, and the
                ' weight becomes the first sort key at the end of the query.
                strSQL &= " (select nvl(prionameeng,prioname) from lib_acqprio where prioid = a.prioid) as prioname,"
                strSQL &= " (select weight from lib_acqprio where prioid = a.prioid) as weight"
                strSQL &= " from lib_acqcmpresource a,"
                strSQL &= " lib_acqvendor b,"
                strSQL &= " lib_ptmember p,lib_ptuser u"
                strSQL &= " where a.vdid = b.vdid"
                strSQL &= " and a.sgtype=" & cmptype
                ' Status 1 selects every row whose status is neither 0 nor 2, so it includes 1 and
                ' any other value. Any other status is an exact match, for example 3 gives
                ' "a.sgstatus = 3".
                If status = 1 Then ' สำหรับกรณีที่เรียกสถานะทำงาน ให้ตัวที่เลือกไปทำงานแสดงด้วย ซึ่งจะทับข้อความเก่า
                    strSQL &= " and a.sgstatus     <> 0 and a.sgstatus     <> 2"
                Else
                    strSQL &= " and a.sgstatus      = " & status
                End If
                ' An empty sgid skips this filter. Otherwise the text is appended as it is, so it
                ' must already be a number for the SQL to parse.
                If sgid <> "" Then strSQL &= " and a.sgid=" & sgid
                strSQL &= " and a.suggestuserid =p.memberid and u.memberid=p.memberid"
                ' "9999" is the "no filter" value that matches the optional defaults, for both
                ' location and vendor.
                If locationid <> "9999" Then strSQL &= " and a.locationid=" & locationid
                If vdid <> "9999" Then strSQL &= " and a.vdid=" & vdid
                If searchtype <> 9999 Then
                    ' searchtype 0 = ชื่อเรื่อง , 1 = ผู้แต่ง , 2 = ISBN
                    Select Case searchtype
                        Case 0
                            strSQL &= " and lower(a.sgtitle) like lower('%" & objClass.ReTextToInsert(keyword) & "%') "
                        Case 1
                            strSQL &= " and lower(a.sgauthor) like lower('%" & objClass.ReTextToInsert(keyword) & "%') "
                        Case 2
                            strSQL &= " and lower(bib.isbn) like lower('%" & objClass.ReTextToInsert(keyword) & "%') "
                    End Select
                End If
                ' Rows sort by priority weight ascending, then by title descending within each
                ' weight.
                strSQL &= " order by weight, a.sgtitle desc"
            Else
                strSQL = "select a.*,"
                strSQL &= " a.sgtitle || ' / ' || a.sgauthor as itemtitle,"
                strSQL &= " nvl(b.vdnameth,b.vdnameeng) as vdname,"
                strSQL &= " p.fnamethai || ' ' || p.lnamethai as usersuggest,"
                strSQL &= " (select prioname from lib_acqprio where prioid = a.prioid) as prioname,"
                strSQL &= " (select weight from lib_acqprio where prioid = a.prioid) as weight"
                strSQL &= " from lib_acqcmpresource a,"
                strSQL &= " lib_acqvendor b,"
                strSQL &= " lib_ptmember p,lib_ptuser u"
                strSQL &= " where a.vdid = b.vdid"
                strSQL &= " and a.sgtype=" & cmptype
                If status = 1 Then ' สำหรับกรณีที่เรียกสถานะทำงาน ให้ตัวที่เลือกไปทำงานแสดงด้วย ซึ่งจะทับข้อความเก่า
                    strSQL &= " and a.sgstatus     <> 0 and a.sgstatus     <> 2"
                Else
                    strSQL &= " and a.sgstatus      = " & status
                End If
                If sgid <> "" Then strSQL &= " and a.sgid=" & sgid
                strSQL &= " and a.suggestuserid =p.memberid and u.memberid=p.memberid"
                If locationid <> "9999" Then strSQL &= " and a.locationid=" & locationid
                If vdid <> "9999" Then strSQL &= " and a.vdid=" & vdid
                If searchtype <> 9999 Then
                    ' searchtype 0 = ชื่อเรื่อง , 1 = ผู้แต่ง , 2 = ISBN
                    Select Case searchtype
                        Case 0
                            strSQL &= " and lower(a.sgtitle) like lower('%" & objClass.ReTextToInsert(keyword) & "%') "
                        Case 1
                            strSQL &= " and lower(a.sgauthor) like lower('%" & objClass.ReTextToInsert(keyword) & "%') "
                        Case 2
                            strSQL &= " and lower(bib.isbn) like lower('%" & objClass.ReTextToInsert(keyword) & "%') "
                    End Select
                End If
                strSQL &= " order by weight, a.sgtitle desc"
            End If
            Dim dt As New DataTable
            ' The table returned by GetRows replaces the empty one created on the previous line.
            dt = db.GetRows(strSQL)
            'ตรวจสอบว่ารายการไหนข้อมูลไม่ครบ 
            dt.Columns.Add("Complete", GetType(Bitmap))
            dt.Columns.Add("ToolTip", GetType(String))
            dt.Columns.Add("CompleteComment", GetType(String))
            Dim tTip As String = ""
            With dt
                For i As Integer = 0 To dt.Rows.Count - 1
                    ' The checks run in a fixed order: title, author, vendor, quantity. The first
                    ' missing field wins, so a row with both an empty title and an empty author
                    ' records only the title message.
                    If dt.Rows.Item(i).Item("SGTITLE").ToString.Trim.Length = 0 Then
                        dt.Rows.Item(i).Item("Complete") = My.Resources.Incomplete16
                        dt.Rows.Item(i).Item("ToolTip") = "No"
                        tTip = "-ไม่ระบุชื่อเรื่อง"
                    ElseIf dt.Rows.Item(i).Item("SGAUTHOR").ToString.Trim.Length = 0 Then
                        dt.Rows.Item(i).Item("Complete") = My.Resources.Incomplete16
                        dt.Rows.Item(i).Item("ToolTip") = "No"
                        tTip = "-ไม่ระบุชื่อผู้แต่ง"
                    ElseIf dt.Rows.Item(i).Item("VDID").ToString.Trim = "0" Then
                        dt.Rows.Item(i).Item("Complete") = My.Resources.Incomplete16
                        dt.Rows.Item(i).Item("ToolTip") = "No"
                        tTip = "-ไม่ระบุแหล่งอภินันทนาการ"
                    ElseIf dt.Rows.Item(i).Item("SGQUANTITY").ToString().Trim.Length = 0 Then
                        dt.Rows.Item(i).Item("Complete") = My.Resources.Incomplete16
                        dt.Rows.Item(i).Item("ToolTip") = "No"
                        tTip = "-ไม่ระบุจำนวน"
                    Else
                        dt.Rows.Item(i).Item("Complete") = My.Resources.Complete16
                        dt.Rows.Item(i).Item("ToolTip") = "Yes"
                        ' tTip is reset for complete rows, so CompleteComment is empty for them
                        ' instead of keeping the previous row's message.
                        tTip = ""
                    End If
                    dt.Rows.Item(i).Item("CompleteComment") = tTip
                Next
            End With
            Return dt
        Catch ex As Exception
            ' The Catch has no Return, so on any failure the function returns Nothing after
            ' showing code "06.<formId>.1.1".
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 1, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Function
    ''' <summary>
    ''' query เอกสารภายใน
    ''' </summary>
    ''' <param name="cmpid">ถ้าค่ารหัส cmp เป็น 0 หรือว่าง แสดงว่าเป็น request ใหม่</param>
    ''' <param name="locationid">รหัสสถานที่</param>
    ''' <param name="vdid">รหัสแหล่งอภินันทนาการ</param>
    ''' <param name="sendflag">สถานะการส่ง</param>
    ''' <param name="printflag">สถานะการพิมพ์</param>
    Function ComplimentDocument(Optional ByVal cmpid As String = "", Optional ByVal locationid As String = "", Optional ByVal vdid As String = "", Optional ByVal sendflag As String = "", Optional ByVal printflag As String = "") As DataTable
        ' Each document joins to its items through lib_acqcmpitem. Only document columns and the
        ' vendor name are selected, so distinct collapses the one-row-per-item join back to one
        ' row per document. Empty parameters skip their filters.
        Try
            Dim dt As New DataTable
            Dim vd As New Vendor
            Dim db As New BelsaVik.Database.DbExecute

            If LocalSettings.Default.SysCulture.ToString = "en" Then
                strSQL = "select distinct d.*,nvl(v.vdnameeng,v.vdnameth) as vdname"
                strSQL &= " from lib_acqcmpdoc d,"
                strSQL &= " lib_acqcmpresource i,"
                strSQL &= " lib_acqcmpitem ci,lib_acqvendor v"
                strSQL &= " where i.sgid = ci.acqitemid "
                strSQL &= " and d.cmpid       = ci.cmpid"
                strSQL &= " and d.vdid = v.vdid"
                ' Location filters on the items, so a document is listed if any of its items is at
                ' that location.
                If locationid <> "" Then strSQL &= " and i.locationid=" & locationid
                If vdid <> "" Then strSQL &= " and d.vdid=" & vdid
                If cmpid <> "" Then strSQL &= " and d.cmpid=" & objClass.ReTextToInsert(cmpid)
                ' sendflag and printflag are placed inside IN (...), so a caller may pass a comma
                ' list: "0,1" becomes "d.sendflag in (0,1)".
                If sendflag <> "" Then strSQL &= " and d.sendflag in (" & sendflag & ")"
                If printflag <> "" Then strSQL &= " and d.printflag in (" & printflag & ")"
                strSQL &= " order by d.cmpid desc"
            Else
                strSQL = "select distinct d.*,nvl(v.vdnameth,v.vdnameeng) as vdname"
                strSQL &= " from lib_acqcmpdoc d,"
                strSQL &= " lib_acqcmpresource i,"
                strSQL &= " lib_acqcmpitem ci,lib_acqvendor v"
                strSQL &= " where i.sgid = ci.acqitemid"
                strSQL &= " and d.cmpid       = ci.cmpid"
                strSQL &= " and d.vdid = v.vdid"
                If locationid <> "" Then strSQL &= " and i.locationid=" & locationid
                If vdid <> "" Then strSQL &= " and d.vdid=" & vdid
                If cmpid <> "" Then strSQL &= " and d.cmpid=" & objClass.ReTextToInsert(cmpid)
                If sendflag <> "" Then strSQL &= " and d.sendflag in (" & sendflag & ")"
                If printflag <> "" Then strSQL &= " and d.printflag in (" & printflag & ")"
                strSQL &= " order by d.cmpid desc"
            End If

            dt = db.GetRows(strSQL)
            ' A database error returns Nothing rather than a partial table, so callers must check
            ' for Nothing before using the result.
            If db.GetError = "" Then
                dt.Columns.Add("serverdate", GetType(String))
                dt.Columns.Add("docname", GetType(String))
                dt.Columns.Add("vdmail", GetType(String))
                If dt.Rows.Count > 0 Then
                    With dt
                        For j As Integer = 0 To dt.Rows.Count - 1
                            If LocalSettings.Default.SysCulture.ToString = "en" Then
                                ' The same server date is fetched again for each row. The English
                                ' branch formats the yyyyMMdd string as a short date, and the
                                ' other branch asks with the extra True argument and passes the
                                ' result through ConvertLongDate.
                                .Rows(j).Item("serverdate") = Dates.DateTime.to_ShortDate(Dates.DateTime.GetServerDateTime("yyyyMMdd"))
                            Else
                                .Rows(j).Item("serverdate") = objClass.ConvertLongDate(Dates.DateTime.GetServerDateTime("yyyyMMdd", True))
                            End If
                            .Rows(j).Item("docname") = "หนังสือขออภินันทนาการ"
                            ' The vendor email is looked up once per row through
                            ' Vendor.GetVendorEmail, using that row's vdid.
                            .Rows(j).Item("vdmail") = vd.GetVendorEmail(.Rows(j).Item("vdid").ToString)
                        Next
                    End With
                End If
                Return dt
            Else
                Return Nothing
            End If
        Catch ex As Exception
            ' Uses the same code segment 2 as ComplimentDoc, and returns Nothing after the
            ' message.
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 2, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Function
    ''' <summary>
    ''' สำหรับดึงเอกสารของอมนาการ เพื่อยืนยัน
    ''' </summary>
    ''' <param name="locationid">สถานที่</param>
    ''' <param name="vdid">แหล่งอมัมาการ</param>
    ''' <param name="sendflag">สถานะการส่ง</param>
    ''' <param name="printflag">สถานะการพิมพ์</param>
    ''' <remarks>ใช้สำหรับดึงรายงาน ผลดำเนินงาน ในกรอบ 2 แยกสถานะตามเอกสาร </remarks>
    Function ComplimentDoc(Optional ByVal cmpid As String = "", Optional ByVal locationid As String = "", Optional ByVal vdid As String = "", Optional ByVal sendflag As String = "", Optional ByVal printflag As String = "") As DataTable
        ' This is the query from ComplimentDocument plus i.* and itemtitle. Because item columns
        ' are selected, distinct keeps one row per document-item pair. Rows are ordered by newest
        ' document, then item title, so a report can list each letter's items under it.
        Try
            Dim dt As New DataTable
            Dim vd As New Vendor
            Dim db As New BelsaVik.Database.DbExecute
            If LocalSettings.Default.SysCulture.ToString = "en" Then
                strSQL = "select distinct d.*,nvl(v.vdnameeng,v.vdnameth) as vdname"
                strSQL &= " ,i.*,i.sgtitle"
                strSQL &= " ||' / '"
                strSQL &= " || i.sgauthor as itemtitle "
                strSQL &= " from lib_acqcmpdoc d,"
                strSQL &= " lib_acqcmpresource i,"
                strSQL &= " lib_acqcmpitem ci,lib_acqvendor v"
                strSQL &= " where i.sgid = ci.acqitemid "
                strSQL &= " and d.cmpid       = ci.cmpid"
                strSQL &= " and d.vdid = v.vdid"
                If locationid <> "" Then strSQL &= " and i.locationid=" & locationid
                If vdid <> "" Then strSQL &= " and d.vdid=" & vdid
                If cmpid <> "" Then strSQL &= " and d.cmpid=" & objClass.ReTextToInsert(cmpid)
                If sendflag <> "" Then strSQL &= " and d.sendflag in (" & sendflag & ")"
                If printflag <> "" Then strSQL &= " and d.printflag in (" & printflag & ")"
                strSQL &= " order by d.cmpid desc"
                strSQL &= " ,itemtitle"
            Else
                strSQL = "select distinct d.*,nvl(v.vdnameth,v.vdnameeng) as vdname"
                strSQL &= " ,i.*,i.sgtitle"
                strSQL &= " ||' / '"
                strSQL &= " || i.sgauthor as itemtitle "
                strSQL &= " from lib_acqcmpdoc d,"
                strSQL &= " lib_acqcmpresource i,"
                strSQL &= " lib_acqcmpitem ci,lib_acqvendor v"
                strSQL &= " where i.sgid = ci.acqitemid"
                strSQL &= " and d.cmpid       = ci.cmpid"
                strSQL &= " and d.vdid = v.vdid"
                If locationid <> "" Then strSQL &= " and i.locationid=" & locationid
                If vdid <> "" Then strSQL &= " and d.vdid=" & vdid
                If cmpid <> "" Then strSQL &= " and d.cmpid=" & objClass.ReTextToInsert(cmpid)
                If sendflag <> "" Then strSQL &= " and d.sendflag in (" & sendflag & ")"
                If printflag <> "" Then strSQL &= " and d.printflag in (" & printflag & ")"
                strSQL &= " order by d.cmpid desc"
                strSQL &= " ,itemtitle"
            End If
            ' Error handling and the added serverdate, docname and vdmail columns follow the same
            ' steps as ComplimentDocument.
            dt = db.GetRows(strSQL)
            If db.GetError = "" Then
                dt.Columns.Add("serverdate", GetType(String))
                dt.Columns.Add("docname", GetType(String))
                dt.Columns.Add("vdmail", GetType(String))
                If dt.Rows.Count > 0 Then
                    With dt
                        For j As Integer = 0 To dt.Rows.Count - 1
                            If LocalSettings.Default.SysCulture.ToString = "en" Then
                                .Rows(j).Item("serverdate") = Dates.DateTime.to_ShortDate(Dates.DateTime.GetServerDateTime("yyyyMMdd"))
                            Else
                                .Rows(j).Item("serverdate") = objClass.ConvertLongDate(Dates.DateTime.GetServerDateTime("yyyyMMdd", True))
                            End If
                            .Rows(j).Item("docname") = "หนังสือขออภินันทนาการ"
                            .Rows(j).Item("vdmail") = vd.GetVendorEmail(.Rows(j).Item("vdid").ToString)
                        Next
                    End With
                End If
                Return dt
            Else
                Return Nothing
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 2, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Function
    ''' <summary>
    ''' แสดงรายการเอกสารที่เลือกร่วมกัน มาแสดงเฉพาะแหล่งเดียวกัน
    ''' </summary>
    ''' <param name="cmpid">รหัสหัวเอกสาร</param>
    ''' <remarks>ใช้กับพิมพ์เอกสาร แบบเป็นชุด</remarks>
    Function ComplimentResource(ByVal cmpid As String) As String
        ' Only returns the SQL text, without running it. The caller executes it, and it also
        ' overwrites strSQL. There is no culture branch, so the publisher name is always Thai
        ' first.
        strSQL = "select i.sgtitle || '/' || i.sgauthor as itemtitle,i.*,d.*"
        strSQL &= " , nvl(v.vdnameth,v.vdnameeng) as publisher"
        strSQL &= " from lib_acqcmpdoc d,"
        strSQL &= " lib_acqcmpresource i,"
        strSQL &= " lib_acqcmpitem ci,lib_acqvendor v"
        strSQL &= " where d.cmpid = " & cmpid
        strSQL &= " and d.cmpid = ci.cmpid"
        strSQL &= " and i.sgid = ci.acqitemid"
        ' The vendor is joined through the item's sgpublisher rather than the document's vdid, so
        ' "publisher" names each item's own publisher vendor.
        strSQL &= " and i.sgpublisher=v.vdid"
        strSQL &= " order by  itemtitle"
        Return strSQL
    End Function
    ''' <summary>
    ''' Next request-letter number: the highest cmpid plus one, unless its first two digits differ
    ''' from the current budget year, in which case numbering restarts at year &amp; "0001". Example
    ''' with year "2024" (prefix "24"): a maximum of 240012 gives "240013", while 230150 becomes
    ''' 230151, whose prefix "23" differs, so the result is "240001".
    ''' </summary>
    Function GenCMPID() As String
        Dim strMaxID As String = ""
        Dim strYear As String = ""
        Dim objPolicy As New Policy
        Dim db As New BelsaVik.Database.DbExecute
        Try
            ' nvl turns the maximum of an empty table into 0, which sends the code to the "first
            ' number of the year" branch below.
            strSQL = "select nvl(max(cmpid),0) from lib_acqcmpdoc"
            strMaxID = db.GetResult(strSQL)
            strYear = objPolicy.QueryCurBudgetYear
            ' Without a current budget year, no number can be built and "" is returned. Callers
            ' must treat "" as failure.
            If strYear <> "" Then
                ' Takes the third and fourth characters, for example "2024" gives "24". A year
                ' shorter than four characters throws, and the Catch then returns "".
                strYear = strYear.Substring(2, 2)
                If Not IsDBNull(strMaxID) AndAlso CInt(strMaxID) > 0 Then
                    strMaxID = CInt(strMaxID) + 1
                    ' The prefix is read from the incremented number itself, so ids are assumed to
                    ' be a two-digit year followed by the running count.
                    If Mid(strMaxID, 1, 2) <> strYear Then
                        strMaxID = strYear & "0001"
                    End If
                Else
                    strMaxID = strYear & "0001"
                End If
                Return strMaxID
            Else
                Return ""
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 3, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return ""
        End Try
    End Function
    ''' <summary>
    ''' Same numbering rule as GenCMPID, applied to thank-you letters in lib_acqthkdoc.thkid. Errors
    ''' use code segment 4.
    ''' </summary>
    Function GenTHKID() As String
        Dim strMaxID As String = ""
        Dim strYear As String = ""
        Dim objPolicy As New Policy
        Dim db As New BelsaVik.Database.DbExecute
        Try
            strSQL = "select nvl(max(thkid),0) from lib_acqthkdoc"
            strMaxID = db.GetResult(strSQL)
            strYear = objPolicy.QueryCurBudgetYear
            If strYear <> "" Then
                strYear = strYear.Substring(2, 2)
                ' An empty table gives 0 through nvl and starts at year & "0001". Otherwise max +
                ' 1 is kept only while its first two digits still equal the year.
                If Not IsDBNull(strMaxID) AndAlso CInt(strMaxID) > 0 Then
                    strMaxID = CInt(strMaxID) + 1
                    If Mid(strMaxID, 1, 2) <> strYear Then
                        strMaxID = strYear & "0001"
                    End If
                Else
                    strMaxID = strYear & "0001"
                End If
                Return strMaxID
            Else
                Return ""
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 4, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' The thank-you counterpart of ComplimentDoc. It reads lib_acqthkdoc and lib_acqthkitem and
    ''' returns one row per letter-item pair, ordered by thkid ascending and then item title.
    ''' </summary>
    Function ThanksDocument(Optional ByVal thkid As String = "", Optional ByVal locationid As String = "", Optional ByVal vdid As String = "", Optional ByVal sendflag As String = "", Optional ByVal printflag As String = "") As DataTable
        Try
            Dim dt As New DataTable
            Dim vd As New Vendor
            Dim db As New BelsaVik.Database.DbExecute
            If LocalSettings.Default.SysCulture.ToString = "en" Then
                strSQL = "select distinct d.*,nvl(v.vdnameeng,v.vdnameth) as vdname"
                strSQL &= " ,i.*,i.sgtitle"
                strSQL &= " ||' / '"
                strSQL &= " || i.sgauthor as itemtitle "
                strSQL &= " from lib_acqthkdoc d,"
                strSQL &= " lib_acqcmpresource i,"
                strSQL &= " lib_acqthkitem ci,lib_acqvendor v"
                strSQL &= " where i.sgid = ci.acqitemid "
                strSQL &= " and d.thkid       = ci.thkid"
                strSQL &= " and d.vdid = v.vdid"
                If locationid <> "" Then strSQL &= " and i.locationid=" & locationid
                If vdid <> "" Then strSQL &= " and d.vdid=" & vdid
                If thkid <> "" Then strSQL &= " and d.thkid=" & objClass.ReTextToInsert(thkid)
                If sendflag <> "" Then strSQL &= " and d.sendflag in (" & sendflag & ")"
                ' printflag is compared with "=", so it takes a single value, while sendflag is
                ' still placed in an IN list that accepts several values.
                If printflag <> "" Then strSQL &= " and d.printflag=" & printflag
                strSQL &= " order by d.thkid,itemtitle"
            Else
                strSQL = "select distinct d.*,nvl(v.vdnameth,v.vdnameeng) as vdname"
                strSQL &= " ,i.*,i.sgtitle"
                strSQL &= " ||' / '"
                strSQL &= " || i.sgauthor as itemtitle "
                strSQL &= " from lib_acqthkdoc d,"
                strSQL &= " lib_acqcmpresource i,"
                strSQL &= " lib_acqthkitem ci,lib_acqvendor v"
                strSQL &= " where i.sgid = ci.acqitemid"
                strSQL &= " and d.thkid       = ci.thkid"
                strSQL &= " and d.vdid = v.vdid"
                If locationid <> "" Then strSQL &= " and i.locationid=" & locationid
                If vdid <> "" Then strSQL &= " and d.vdid=" & vdid
                If thkid <> "" Then strSQL &= " and d.thkid=" & objClass.ReTextToInsert(thkid)
                If sendflag <> "" Then strSQL &= " and d.sendflag in (" & sendflag & ")"
                If printflag <> "" Then strSQL &= " and d.printflag=" & printflag
                strSQL &= " order by d.thkid,itemtitle"
            End If
            ' On success, each row gets the server date, the thank-you document name and the
            ' vendor email. A database error returns Nothing.
            dt = db.GetRows(strSQL)
            If db.GetError = "" Then
                dt.Columns.Add("serverdate", GetType(String))
                dt.Columns.Add("docname", GetType(String))
                dt.Columns.Add("vdmail", GetType(String))
                If dt.Rows.Count > 0 Then
                    With dt
                        For j As Integer = 0 To dt.Rows.Count - 1
                            If LocalSettings.Default.SysCulture.ToString = "en" Then
                                .Rows(j).Item("serverdate") = Dates.DateTime.to_ShortDate(Dates.DateTime.GetServerDateTime("yyyyMMdd"))
                            Else
                                .Rows(j).Item("serverdate") = objClass.ConvertLongDate(Dates.DateTime.GetServerDateTime("yyyyMMdd", True))
                            End If
                            .Rows(j).Item("docname") = "หนังสือขอบคุณ"
                            .Rows(j).Item("vdmail") = vd.GetVendorEmail(.Rows(j).Item("vdid").ToString)
                        Next
                    End With
                End If
                Return dt
            Else
                Return Nothing
            End If
        Catch ex As Exception
            ' Shows code segment 5 and then returns Nothing, because the Catch has no Return.
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 5, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Function
End Class
