' Checks whether a serial title, optionally with an ISBN, already exists in acquisition
' suggestions, acquisition orders or the main bibliographic records, and builds a user-facing
' message and short note from what it finds; the rest are lookup queries for frequencies, payment
' types, holdings, claim intervals, vendor names, patrons and budgets. CheckRepeat stores the
' cleaned title and ISBN in the class fields _TITLE and _ISBN, which SearchFromBIB reads
' afterwards, and SearchStatusCopy fills repeatDT, which CheckRepeat then walks. Results leave
' through class fields such as isRepeat, RepeatNote, RepeatMessage, ACQBIBID and BIBID as well as
' return values. Each query is built into the shared strSQL field with single quotes doubled. The
' lookups pick language-specific columns when LocalSettings culture is "en".
Imports BelsaVik.Database
Imports System.Windows.Forms
Imports BelsaVik

Partial Public Class AcqSerialClass

 
    ''' <summary>
    ''' Returns the full message and also sets isRepeat, isRepeatSG, isRepeatBIB, RepeatNote and
    ''' RepeatMessage. The message begins with the title as passed in, dots included, while matching
    ''' uses the dot-free form.
    ''' </summary>
    Public Function CheckRepeat(ByVal title As String, ByVal isbn As String) As String
        Dim DbExec As New DbExecute

        ' Dots are removed before matching, so "Acta. Med." is searched as "Acta Med". The stored
        ' value is what SearchFromBIB uses later, so this must run first.
        _TITLE = Replace(title, ".", "")
        _ISBN = isbn

        Dim SGDT As New DataTable
        Dim OrderDT As New DataTable
        Dim strTempMsg As String = title
        strTempMsg = strTempMsg & vbNewLine & "-------------------------------------------------------"

        '1. ตรวจกระบวนการจัดซื้อก่อน
        strSQL = "select sgid from lib_acqsuggestion where nvl(sgtitle, ' ')=nvl('" & _TITLE.Replace("'", "''") & "', ' ') "
        ' With an empty ISBN only the title is compared. isbn must not be Nothing, because .Length
        ' is read on it.
        If _ISBN.Length <> 0 Then
            strSQL &= " and nvl(sgisbn, ' ')=nvl('" & _ISBN.Replace("'", "''") & "', ' ') "
        End If
        SGDT = DbExec.GetRows(strSQL)

        ' nvl on both sides maps a null column and a null value to a single space, so they compare
        ' equal.
        strSQL = "select acqbibid from lib_acqbib where nvl(title, ' ')=nvl('" & _TITLE.Replace("'", "''") & "', ' ') "
        If _ISBN.Length <> 0 Then
            strSQL &= " and nvl(isbn, ' ')=nvl('" & _ISBN.Replace("'", "''") & "', ' ') "
        End If
        OrderDT = DbExec.GetRows(strSQL)
        ' The same order query runs a second time so that ACQBIBID receives GetResult's value for
        ' it.
        ACQBIBID = DbExec.GetResult(strSQL)

        ' With no suggestion or order match, the main records are still checked, and RepeatNote is
        ' then overwritten with RepeatNoteBib. In this case the note reflects only the
        ' bibliographic check.
        If SGDT.Rows.Count = 0 AndAlso OrderDT.Rows.Count = 0 Then
            isRepeatSG = False
            RepeatNote = "ไม่ซ้ำ"
            strTempMsg = strTempMsg & vbNewLine & "ไม่ซ้ำ จากฐานข้อมูลงานจัดซื้อจัดหา"

            strTempMsg = strTempMsg & SearchFromBIB()
            RepeatNote = RepeatNoteBib
        Else
            If SGDT.Rows.Count <> 0 Then
                SearchStatusCopy(SGDT.Rows(0)("SGID").ToString, "SG")
            End If
            ' Only the first matching order's id is passed. SearchStatusCopy replaces repeatDT
            ' with item counts grouped for that order.
            If OrderDT.Rows.Count <> 0 Then
                SearchStatusCopy(OrderDT.Rows(0)("ACQBIBID").ToString, "ORD")
            End If

            Dim SumOrderQty As Integer = 0
            strTempMsg = strTempMsg & vbNewLine & "ซ้ำ จากฐานข้อมูลงานจัดซื้อจัดหา"

            ' repeatDT holds one row per acquisition type and process status, each with a qty
            ' count. For example, 3 items in one status and 2 in another give two rows and
            ' SumOrderQty = 5.
            With repeatDT
                For i As Integer = 0 To .Rows.Count - 1
                    If .Rows(i)("ACQTYPEDESC").ToString <> "" Then
                        strTempMsg &= vbNewLine & "- กำลังดำเนินการจัดซื้อจัดหาด้วยวิธี " & .Rows(i)("ACQTYPEDESC").ToString
                    End If
                    strTempMsg &= vbNewLine & "  - ในขั้นตอน : " & .Rows(i)("PCSDETAILTHAI").ToString
                    strTempMsg &= vbNewLine & "  - จำนวน " & .Rows(i)("qty").ToString & " เล่ม(Copy)"

                    SumOrderQty = SumOrderQty + CInt(.Rows(i)("qty").ToString)
                Next
            End With

            isRepeatSG = True

            ' SearchFromBIB sets isRepeatBIB, which decides below whether the bibliographic note
            ' is appended to the order note.
            strTempMsg = strTempMsg & SearchFromBIB()

            strTempMsg &= vbNewLine & "หากต้องการดำเนินการต่อ โปรดเข้าสู่กระบวนการต่ออายุวารสาร"

            If isRepeatBIB = True Then
                RepeatNote = "ซ้ำ จากฐานข้อมูลงานจัดซื้อจัดหา จำนวน " & SumOrderQty & " เล่ม(Copy) / " & RepeatNoteBib
            Else
                RepeatNote = "ซ้ำ จากฐานข้อมูลงานจัดซื้อจัดหา จำนวน " & SumOrderQty & " เล่ม(Copy)"
            End If
        End If

        ' Exactly one of the four flag combinations applies. Any true flag gives isRepeat = True
        ' and the duplicate header; only both false gives the not-duplicate header.
        If isRepeatSG = True And isRepeatBIB = True Then
            isRepeat = True
            RepeatMessage = "ผลการตรวจซ้ำ (ซ้ำ)" & vbNewLine & strTempMsg
        End If
        If isRepeatSG = True And isRepeatBIB = False Then
            isRepeat = True
            RepeatMessage = "ผลการตรวจซ้ำ (ซ้ำ)" & vbNewLine & strTempMsg
        End If
        If isRepeatSG = False And isRepeatBIB = True Then
            isRepeat = True
            RepeatMessage = "ผลการตรวจซ้ำ (ซ้ำ)" & vbNewLine & strTempMsg
        End If
        If isRepeatSG = False And isRepeatBIB = False Then
            isRepeat = False
            RepeatMessage = "ผลการตรวจซ้ำ (ไม่ซ้ำ)" & vbNewLine & strTempMsg
        End If

        Return RepeatMessage
    End Function

    ''' <summary>
    ''' Reads _TITLE and _ISBN, so it relies on CheckRepeat having set them. The returned text
    ''' starts with a newline so it can be appended directly. It also sets isRepeatBIB and
    ''' RepeatNoteBib for the caller.
    ''' </summary>
    Public Function SearchFromBIB() As String
        Dim DbExec As New DbExecute
        Dim strMessage As String = ""

        'ตรวจกับฐานข้อมูลหลัก
        strSQL = "select b.bibid from lib_bibinfo b,lib_bibisbn i"
        strSQL &= " where nvl(b.title, ' ')=nvl('" & _TITLE.Replace("'", "''") & "', ' ') "
        If _ISBN.Length <> 0 Then
            strSQL &= " and nvl(i.isbnissn, ' ')=nvl('" & _ISBN.Replace("'", "''") & "', ' ') "
        End If
        ' Records whose bibstatusid is 0 or 2 are excluded from the duplicate check.
        strSQL &= " and (b.bibstatusid <> 0 and b.bibstatusid <> 2)"
        strSQL &= " and b.bibid=i.bibid"
        '1546/44
        strSQL &= " and b.mattypeid=2"

        ' The query is executed twice: GetResult stores a single value into BIBID, and GetRows
        ' supplies the row count used below.
        BIBID = DbExec.GetResult(strSQL) 'bigint
        Dim DT As DataTable = DbExec.GetRows(strSQL)
        If DT.Rows.Count = 0 Then
            strMessage &= vbNewLine & "ไม่ซ้ำ จากระเบียนบรรณานุกรม"
            isRepeatBIB = False
            RepeatNoteBib = "ไม่ซ้ำ"
        Else
            isRepeatBIB = True
            RepeatNoteBib = "ซ้ำ จากระเบียนบรรณานุกรม"
            strMessage &= vbNewLine & "ซ้ำ จากระเบียนบรรณานุกรม"
        End If
        Return strMessage
    End Function

    ''' <summary>
    ''' For any origin other than "SG", counts the items of the given lib_acqbib id per acquisition
    ''' type and process status and stores the table in repeatDT for CheckRepeat. Database errors
    ''' reported through GetError are raised as exceptions and rethrown, so they reach CheckRepeat's
    ''' caller.
    ''' </summary>
    Public Sub SearchStatusCopy(ByVal sgid As String, ByVal origin As String)
        Dim DbExec As New DbExecute
        Try
            If origin = "SG" Then
            Else
                strSQL = "select count(i.acqitemid) as qty, i.acqbibid,b.acqtypedesc,p.pcsdetailthai"
                strSQL = strSQL & " from lib_acqbib a,"
                strSQL = strSQL & " lib_acqitem i,"
                strSQL = strSQL & " lib_acqtype b,"
                strSQL = strSQL & " lib_acqprocessstatus p"
                strSQL = strSQL & " where i.acqtypeid = b.acqtypeid"
                strSQL = strSQL & " and a.acqbibid   =i.acqbibid"
                strSQL = strSQL & " and i.processid=p.pcsid"
                ' The id is compared as a quoted literal, with embedded quotes doubled.
                strSQL = strSQL & " and a.acqbibid   = '" & Replace(sgid, "'", "''") & "'"
                '1546/44
                strSQL = strSQL & " and a.mattypeid=2"
                strSQL = strSQL & " group by i.acqbibid,b.acqtypedesc,p.pcsdetailthai"
                Dim ordDT As DataTable = DbExec.GetRows(strSQL)
                If DbExec.GetError <> "" Then
                    Throw New Exception(DbExec.GetError)
                End If
                repeatDT = ordDT
            End If
        Catch ex As Exception
            Throw
        End Try
    End Sub


    ''' <summary>
    ''' Under "en", freqnamestatus is used when present and falls back to freqdesc; other cultures
    ''' return every column. An empty result or any exception yields Nothing rather than an empty
    ''' table, so callers must test for Nothing.
    ''' </summary>
    Public Function QueryFreq() As DataTable
        Dim DbExec As New DbExecute
        Try
            Dim objDT As New DataTable

            If LocalSettings.Default.SysCulture.ToString = "en" Then
                strSQL = "select freqid,numday,nvl(freqnamestatus,freqdesc) as freqdesc,freqtype from lib_srlfreq order by freqdesc"
            Else
                strSQL = "select * from lib_srlfreq order by freqdesc"
            End If

            objDT = DbExec.GetRows(strSQL)

            If (objDT Is Nothing) OrElse (objDT.Rows.Count = 0) Then
                Return Nothing
            Else
                Return objDT
            End If

        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Both branches alias the name as paytypename, so bound controls can use one column name.
    ''' Under "en", the English name falls back to the Thai one. An empty result or any exception
    ''' returns Nothing.
    ''' </summary>
    Public Function QueryPayType() As DataTable
        Dim DbExec As New DbExecute
        Try
            Dim objDT As New DataTable

            If LocalSettings.Default.SysCulture.ToString = "en" Then
                strSQL = "select paytypeid,nvl(paytypeen,paytypeth) as paytypename from lib_acqsrlpaytype order by paytypename"
            Else
                strSQL = "select paytypeid,paytypeth as paytypename from lib_acqsrlpaytype order by paytypename"
            End If

            objDT = DbExec.GetRows(strSQL)

            If (objDT Is Nothing) OrElse (objDT.Rows.Count = 0) Then
                Return Nothing
            Else
                Return objDT
            End If

        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Returns GetResult's value for the holdings of bibid at the configured LocationID, or "" on
    ''' an exception.
    ''' </summary>
    Public Function GetHoldings(ByVal bibid As String, Optional ByVal orderby As String = "ASC") As String
        Dim DbExec As New DbExecute
        'Return value is HoldingID
        Try
            Dim Result As String = ""
            ' Restricts the sort keyword so only ASC or DESC reaches the SQL. " desc " passes the
            ' trimmed, case-insensitive test and is appended unchanged; any other value becomes
            ' "ASC".
            If Not String.Equals(Trim(orderby), "DESC", StringComparison.OrdinalIgnoreCase) Then
                orderby = "ASC"
            End If
            strSQL = "select holdingid from lib_srlmarcholding"
            strSQL = strSQL & " where bibid='" & Replace(bibid, "'", "''") & "'"
            strSQL = strSQL & " and locationid=" & Library.LibConfig.LocationID

            strSQL = strSQL & " order by holdingid " & orderby

            Result = DbExec.GetResult(strSQL)
            Return Result

        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' GetResult's value is converted to Integer. Any failure, including a value that cannot
    ''' convert, returns 0.
    ''' </summary>
    Public Function GetClaimInterval(ByVal holdingid As String) As Integer
        Dim DbExec As New DbExecute
        Try
            Dim Result As Integer = 0
            strSQL = "select claiminterval from lib_srlmarcholding"
            strSQL = strSQL & " where holdingid='" & Replace(holdingid, "'", "''") & "'"

            Result = DbExec.GetResult(strSQL)
            Return Result

        Catch ex As Exception
            Return 0
        End Try

    End Function

    ''' <summary>
    ''' Names are returned in the current culture's language, falling back through nvl to the other
    ''' language when that column is null. On an exception, "" is returned.
    ''' </summary>
    Public Function GetVendorName(ByVal vdid As String) As String
        Dim DbExec As New DbExecute
        Dim strVDName As String = ""
        Try
            If LocalSettings.Default.SysCulture.ToString = "en" Then
                strSQL = "select nvl(vdnameeng,vdnameth) as vdname "
            Else
                strSQL = "select nvl(vdnameth,vdnameeng) as vdname"
            End If
            strSQL = strSQL & " from lib_acqvendor where vdid='" & Replace(vdid, "'", "''") & "'"
            strVDName = DbExec.GetResult(strSQL)
            Return strVDName
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Lists distinct patrons linked to acquisition records that have at least one item, matching
    ''' lib_ptmember and lib_ptuser. A non-empty status filters on a single process id. A GetError
    ''' result returns Nothing, and a caught exception leaves the function returning Nothing.
    ''' </summary>
    Public Function QueryPatronSearch(ByVal status As String) As DataTable
        Dim DT As New DataTable
        Dim DbExec As New DbExecute

        Try
            If LocalSettings.Default.SysCulture.ToString = "en" Then
                ' The name is assembled with nvl on each part, so a missing English first or last
                ' name falls back to the Thai part.
                strSQL = "select distinct b.patronid ,nvl(p.fnameeng,p.fnamethai) || ' ' || nvl(p.lnameeng,p.lnamethai) as usersuggest "
                strSQL = strSQL & " from lib_acqbib b,lib_ptmember p,lib_ptuser u,lib_acqitem i"
                strSQL = strSQL & " where b.patronid = p.memberid and u.memberid=p.memberid"
                strSQL = strSQL & " and i.acqbibid=b.acqbibid"
                strSQL = strSQL & " and b.mattypeid=2"   '1546/2
                'เพิ่มเงื่อนไขสถานะ
                If status <> "" Then
                    strSQL = strSQL & " and i.processid='" & Replace(status, "'", "''") & "'"
                End If
                strSQL = strSQL & " order by usersuggest"
            Else
                strSQL = "select distinct b.patronid ,nvl(p.fnamethai,p.fnameeng) || ' ' || nvl(p.lnamethai,p.lnameeng) as usersuggest "
                strSQL = strSQL & " from lib_acqbib b,lib_ptmember p,lib_ptuser u,lib_acqitem i"
                strSQL = strSQL & " where b.patronid = p.memberid and u.memberid=p.memberid"
                strSQL = strSQL & " and i.acqbibid=b.acqbibid"
                strSQL = strSQL & " and b.mattypeid=2"   '1546/2
                'เพิ่มเงื่อนไขสถานะ
                If status <> "" Then
                    strSQL = strSQL & " and i.processid='" & Replace(status, "'", "''") & "'"
                End If
                strSQL = strSQL & " order by usersuggest"
            End If
            DT = DbExec.GetRows(strSQL)
            If DbExec.GetError = "" Then
                Return DT
            Else
                Return Nothing
            End If
        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' Lists distinct budget-year and unit pairs for items of material type 2, newest year first.
    ''' status may hold several comma-separated process ids. A GetError result or an exception
    ''' returns Nothing.
    ''' </summary>
    Public Function QueryBudgetSearch(ByVal status As String) As DataTable
        Dim DT As New DataTable("Budget")

        Dim DbExec As New DbExecute
        Try
            If LocalSettings.Default.SysCulture.ToString = "en" Then
                strSQL = "select distinct b.year,i.upid,b.year || ': ' || nvl(u.unitnameeng,u.unitnamethai) as unitname"
                strSQL = strSQL & " from lib_acqitem i,lib_acqbib bib,lib_acqunit u,lib_acqunitpolicy uc,lib_acqbudget b"
                strSQL = strSQL & " where i.upid = uc.upid"
                strSQL = strSQL & " and i.acqbibid=bib.acqbibid and bib.mattypeid=2"  '1546/2
                strSQL = strSQL & " and uc.unitid = u.unitid"
                strSQL = strSQL & " and uc.budgetid=b.budgetid"
                'เพิ่มเงื่อนไขสถานะ
                If status <> "" Then
                    ' The comma list is expanded to quoted literals for IN. For example, "1, 3"
                    ' becomes '1','3'.
                    strSQL = strSQL & " and i.processid in (" & ToLiteralList(status) & ")"
                End If
                strSQL = strSQL & " order by b.year desc,b.year || ': ' || nvl(u.unitnameeng,u.unitnamethai)"
            Else
                strSQL = "select distinct b.year,i.upid,b.year || ': ' || nvl(u.unitnamethai,u.unitnameeng) as unitname"
                strSQL = strSQL & " from lib_acqitem i,lib_acqbib bib,lib_acqunit u,lib_acqunitpolicy uc,lib_acqbudget b"
                strSQL = strSQL & " where i.upid = uc.upid"
                strSQL = strSQL & " and i.acqbibid=bib.acqbibid and bib.mattypeid=2"  '1546/2
                strSQL = strSQL & " and uc.unitid = u.unitid"
                strSQL = strSQL & " and uc.budgetid=b.budgetid"
                'เพิ่มเงื่อนไขสถานะ
                If status <> "" Then
                    strSQL = strSQL & " and i.processid in (" & ToLiteralList(status) & ")"
                End If
                strSQL = strSQL & " order by b.year desc,b.year || ': ' || nvl(u.unitnamethai,u.unitnameeng)"
            End If
            DT = DbExec.GetRows(strSQL)
            If DbExec.GetError = "" Then
                Return DT
            Else
                Return Nothing
            End If

        Catch ex As Exception

        End Try
    End Function

    ''' <summary>
    ''' Splits on commas, trims each part, doubles embedded quotes and wraps each part in quotes.
    ''' For example, "A, B'C" gives 'A','B''C'. Callers pass only non-empty input; an empty string
    ''' would still produce one element, ''.
    ''' </summary>
    Private Shared Function ToLiteralList(ByVal values As String) As String
        Dim parts() As String = values.Split(","c)
        For i As Integer = 0 To parts.Length - 1
            parts(i) = "'" & Replace(Trim(parts(i)), "'", "''") & "'"
        Next
        Return String.Join(",", parts)
    End Function

End Class
