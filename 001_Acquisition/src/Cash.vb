' Reads cash borrowing and cash requisition records from the database and shapes them for
' on-screen lists and printed documents. Each query method writes one SQL statement into the
' shared strSQL field, runs it through a fresh DbExecute, and returns the resulting DataTable, or
' Nothing when DbExecute reports an error. The ID generators derive the next number from a table
' maximum and the current budget year. The list and item queries pick English or Thai name columns
' from the system culture, and the document methods fill template placeholders from per-row
' lookups. Caught exceptions are shown in a message box rather than rethrown.
Imports BelsaVik
Imports BelsaVik.Library
Imports BelsaVik.General
Imports BelsaVik.Dates
Imports BelsaVik.Strings
Imports BelsaVik.Files
Imports BelsaVik.Database
Imports System.Data.OleDb

''' <summary>
''' Instances carry state that several queries share. The budget objects and curBudgetID are set up
''' once, when the object is created. A Cash object created before the current budget changes
''' therefore keeps filtering on the earlier budget ID until a new instance is made.
''' </summary>
Public Class Cash

#Region "Variable Declaration "

    ''' <summary>
    ''' Second part of the error code shown by every Catch block in this class; its value comes from
    ''' _AcqSQL.
    ''' </summary>
    Private formId As Integer = _AcqSQL
    ''' <summary>
    ''' Each query method assigns it afresh with = and then extends it with +=, so it only ever
    ''' holds the statement built by the latest call.
    ''' </summary>
    Private strSQL As String = ""

    ''' <summary>
    ''' Supplies the current budget ID for the field below, and budget unit names for the document
    ''' methods.
    ''' </summary>
    Dim objBudget As New Budget
    ''' <summary>
    ''' Used by the document methods for user names, positions, agencies, long dates and the
    ''' thaibaht text.
    ''' </summary>
    Dim objClass As New AcqClass
    ''' <summary>
    ''' Supplies the current budget year that prefixes every generated ID.
    ''' </summary>
    Dim objPolicy As New Policy

    ''' <summary>
    ''' Field initializers run in declaration order, so objBudget already exists when this runs. The
    ''' value is read once per instance and appended unquoted to the SQL of QueryCashBorrowing and
    ''' QueryCashRequistion when their his argument is False.
    ''' </summary>
    Dim curBudgetID As String = objBudget.CurBudgetID()

#End Region


#Region "SQL FUNCTION"

    '20180323 First Step Class Created
    '20180509 Next Step 

#Region "GEN_BRCID"

    ''' <summary>
    ''' Returns the next borrowing ID as a two-digit budget-year prefix followed by a four-digit
    ''' running number. With budget year 2018 the prefix is 18: a table maximum of 180042 gives
    ''' 180043, a maximum of 170999 becomes 171000, whose prefix 17 differs, so the result restarts
    ''' at 180001, and an empty table also gives 180001. Returns an empty string when no budget year
    ''' is set, and Nothing after a caught exception.
    ''' </summary>
    Public Function Gen_BRCID() As String

        Dim CurNumber As String = ""
        Dim CacheNumber As String = ""
        ' A new executor per call, so no database state is carried between ID requests.
        Dim objExec As New DbExecute

        Try

            '-----Query Max ID In Database-----
            strSQL = "select nvl(max(brcid),0) from lib_acqborrowingcash"
            ' nvl turns the maximum of an empty table into 0, so GetResult yields "0" and the Else
            ' branch below starts the numbering at prefix plus 0001.
            CurNumber = objExec.GetResult(strSQL)
            ' Read on every call rather than cached, so a change of budget year affects the very
            ' next ID generated.
            CacheNumber = objPolicy.QueryCurBudgetYear()

            ' An empty year stops generation. Substring(2, 2) below also needs a year of at least
            ' four characters; for example, 2018 gives 18.
            If CacheNumber <> "" Then
                '-----Last two digits of the budget year-----
                CacheNumber = CacheNumber.Substring(2, 2)

                '-----If CurNumber Not Null-----
                If IsDBNull(CurNumber) = False AndAlso CInt(CurNumber) > 0 Then

                    '-----Add Cache Number-------
                    CurNumber = CInt(CurNumber) + 1

                    '-----According Budget Year, Gen ID-----
                    If Mid(CurNumber, 1, 2) <> CacheNumber Then
                        ' Reached when the incremented number carries a different leading pair of
                        ' digits from the current year, meaning the stored maximum belongs to
                        ' another budget year.
                        CurNumber = CacheNumber & "0001"
                    End If

                Else

                    '----- If CurNumber Is empty and budget table is exist -----
                    CurNumber = CacheNumber & "0001"

                End If

                ' Assigning to the function name instead of using Return lets the value be
                ' returned at End Function. A Catch path never assigns it, so the caller then
                ' receives Nothing.
                Gen_BRCID = CurNumber

            Else

                'Stop Function and Return Empty If budget year is Empty
                Return ""

            End If


        Catch ex As Exception

            ' The message text is 06, formId, 85 and 1 joined by dots, followed by the exception
            ' text. The third part differs in each method of this class.
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 85, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

        End Try

    End Function

#End Region

#Region "GEN_CRTID"

    ''' <summary>
    ''' Same numbering scheme as Gen_BRCID, applied to the crtid column of the requisition table.
    ''' For example, budget year 2018 with a stored maximum of 180007 gives 180008. An empty table,
    ''' or a maximum from an earlier year, gives 180001.
    ''' </summary>
    Public Function Gen_CRTID() As String

        Dim CurNumber As String = ""
        Dim CacheNumber As String = ""
        Dim objExec As New DbExecute

        Try

            '-----Query Max ID In Database-----
            strSQL = "select nvl(max(crtid),0) from lib_acqcashrequistion"
            ' Requisition IDs are counted independently of borrowing IDs, because only this
            ' table's maximum is read.
            CurNumber = objExec.GetResult(strSQL)
            CacheNumber = objPolicy.QueryCurBudgetYear()

            ' Without a budget year the method returns an empty string, and callers get no ID.
            If CacheNumber <> "" Then
                '-----Last two digits of the budget year-----
                CacheNumber = CacheNumber.Substring(2, 2)

                '-----If CurNumber Not Null-----
                If IsDBNull(CurNumber) = False AndAlso CInt(CurNumber) > 0 Then

                    '-----Add Cache Number-------
                    CurNumber = CInt(CurNumber) + 1

                    '-----According Budget Year, Gen ID-----
                    If Mid(CurNumber, 1, 2) <> CacheNumber Then
                        ' A change of year restarts the count; for example, 171000 becomes 180001
                        ' once the policy year is 2018.
                        CurNumber = CacheNumber & "0001"
                    End If

                Else

                    '----- If CurNumber Is empty and budget table is exist -----
                    CurNumber = CacheNumber & "0001"

                End If

                ' Left as Nothing if an exception is caught before this assignment.
                Gen_CRTID = CurNumber

            Else

                'Stop Function and Return Empty If budget year is Empty
                Return ""

            End If


        Catch ex As Exception

            ' Third part of the code is 86 for this method.
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 86, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

        End Try

    End Function

#End Region

#Region "GEN_INVOICEID"

    ''' <summary>
    ''' Same numbering as Gen_BRCID, applied to invid in the invoice table. For example, budget year
    ''' 2018 with a maximum of 180120 gives 180121, and a maximum of 0 gives 180001.
    ''' </summary>
    Public Function Gen_INVOICEID() As String

        Dim CurNumber As String = ""
        Dim CacheNumber As String = ""
        Dim objExec As New DbExecute

        Try

            '-----Query Max ID In Database-----
            strSQL = "select nvl(max(invid),0) from lib_acqinvoice"
            ' The maximum is taken over the whole invoice table, whatever budget year each row
            ' belongs to.
            CurNumber = objExec.GetResult(strSQL)
            CacheNumber = objPolicy.QueryCurBudgetYear()

            ' The year check comes before any parsing, so an empty year never reaches CInt.
            If CacheNumber <> "" Then
                '-----Last two digits of the budget year-----
                CacheNumber = CacheNumber.Substring(2, 2)

                '-----If CurNumber Not Null-----
                If IsDBNull(CurNumber) = False AndAlso CInt(CurNumber) > 0 Then

                    '-----Add Cache Number-------
                    CurNumber = CInt(CurNumber) + 1

                    '-----According Budget Year, Gen ID-----
                    If Mid(CurNumber, 1, 2) <> CacheNumber Then
                        ' Reset to prefix plus 0001 when the incremented number starts with
                        ' another year's digits.
                        CurNumber = CacheNumber & "0001"
                    End If

                Else

                    '----- If CurNumber Is empty and budget table is exist -----
                    CurNumber = CacheNumber & "0001"

                End If

                ' The result is a string; the CInt arithmetic above is converted back to text when
                ' it is assigned to CurNumber.
                Gen_INVOICEID = CurNumber

            Else

                'Stop Function and Return Empty If budget year is Empty
                Return ""

            End If


        Catch ex As Exception

            ' Third part of the code is 87 for this method.
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 87, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

        End Try

    End Function

#End Region

#Region "queryCashBorrowing"

    ''' <summary>
    ''' Lists borrowing records, with a qty column counting their linked items. Empty filters are
    ''' skipped, and locid or upid equal to 9999 are skipped as well. keyword must equal brcid
    ''' exactly. With his False, only current-budget records whose recoverflag is 0 or transferflag
    ''' is 1 appear; with his True, all budget years are listed. A numeric filter that SqlNumber
    ''' rejects raises an exception, which the Catch turns into a message box and a Nothing result.
    ''' </summary>
    Public Function QueryCashBorrowing(status As String, locid As String, upid As String, keyword As String, submit As String, Optional processid As String = "", Optional his As Boolean = False) As DataTable

        Dim dt As New DataTable
        Dim objExec As New DbExecute

        Try

            ' The two branches differ only in the unit name column. Both alias it unitnamethai, so
            ' callers read one column name in either culture.
            If LocalSettings.Default.SysCulture.ToString = "en" Then
                strSQL = "select count(ci.acqitemid) as qty ,c.brcid,c.approver,c.createofficer,c.brccreatedate,c.brcstatus,c.printflag,c.sendmailflag,c.responsible,c.totalborrowing,c.upid,u.unitnameeng || ' ' || b.year as unitnamethai"
                strSQL += ",c.brcno,c.recoverflag,c.transferflag,c.brcfee"
                ' Inner joins through lib_acqborrowingitem and lib_acqitem drop borrowings that
                ' have no items. They also make the location and process filters count only the
                ' items that match.
                strSQL += " from lib_acqborrowingcash c,lib_acqborrowingitem ci,lib_acqitem i"
                strSQL += ",lib_acqbudget b,lib_acqunit u,lib_acqunitpolicy uc"
                strSQL += " where c.brcid = ci.brcid"
                strSQL += " and ci.acqitemid=i.acqitemid"
                ' The unit policy row links each borrowing's upid to its unit and budget, which
                ' gives the label and the budgetid filter.
                strSQL += " and u.unitid=uc.unitid and b.budgetid=uc.budgetid"
                strSQL += " and c.upid=uc.upid"
                If his = False Then
                    ' The parentheses keep the or from bypassing the budget condition.
                    strSQL += " and (c.recoverflag=0 or c.transferflag=1) and b.budgetid=" & curBudgetID
                End If
                If processid <> "" Then
                    ' processid may be a comma list such as 3,5. SqlNumberList checks each entry
                    ' before it is placed inside in().
                    strSQL += " and i.processid in (" & SqlNumberList(processid) & ")"
                End If
                If status <> "" Then
                    strSQL += " and c.brcstatus=" & SqlNumber(status)
                End If
                ' VB And evaluates both sides. A value that is either empty or 9999 leaves the
                ' location unrestricted.
                If locid <> "" And locid <> "9999" Then
                    strSQL += " and i.locationid=" & SqlNumber(locid)
                End If
                If upid <> "" And upid <> "9999" Then
                    strSQL += " and c.upid=" & SqlNumber(upid)
                End If
                If keyword <> "" Then
                    ' A Nothing keyword compares equal to an empty string in VB, so it is skipped.
                    ' Inside the literal, each single quote is doubled.
                    strSQL += " and c.brcid='" & If(keyword, "").Replace("'", "''") & "'"
                End If
                If submit <> "" Then
                    ' Filters on brcsubmitstatus; the requisition list has no such filter.
                    strSQL += " and c.brcsubmitstatus=" & SqlNumber(submit)
                End If
                ' Every non-aggregated selected expression, including the concatenated unit label,
                ' is repeated here so that count works per borrowing.
                strSQL += " group by c.brcid,c.approver,c.createofficer,c.brccreatedate,c.brcstatus,c.printflag,c.sendmailflag,c.responsible,c.totalborrowing,c.upid,u.unitnameeng || ' ' || b.year "
                strSQL += ",c.brcno,c.recoverflag,c.transferflag,c.brcfee"
                ' Newest IDs first, because IDs grow with the budget-year prefix and then the
                ' running number.
                strSQL += " order by c.brcid desc"


            Else

                strSQL = "select count(ci.acqitemid) as qty ,c.brcid,c.approver,c.createofficer,c.brccreatedate,c.brcstatus,c.printflag,c.sendmailflag,c.responsible,c.totalborrowing,c.upid,u.unitnamethai || ' ' || b.year as unitnamethai"
                strSQL += ",c.brcno,c.recoverflag,c.transferflag,c.brcfee"
                strSQL += " from lib_acqborrowingcash c,lib_acqborrowingitem ci,lib_acqitem i"
                strSQL += ",lib_acqbudget b,lib_acqunit u,lib_acqunitpolicy uc"
                strSQL += " where c.brcid = ci.brcid"
                strSQL += " and ci.acqitemid=i.acqitemid"
                strSQL += " and u.unitid=uc.unitid and b.budgetid=uc.budgetid"
                strSQL += " and c.upid=uc.upid"
                If his = False Then
                    strSQL += " and (c.recoverflag=0 or c.transferflag=1) and b.budgetid=" & curBudgetID
                End If
                If processid <> "" Then
                    strSQL += " and i.processid in (" & SqlNumberList(processid) & ")"
                End If
                If status <> "" Then
                    strSQL += " and c.brcstatus=" & SqlNumber(status)
                End If
                If locid <> "" And locid <> "9999" Then
                    strSQL += " and i.locationid=" & SqlNumber(locid)
                End If
                If upid <> "" And upid <> "9999" Then
                    strSQL += " and c.upid=" & SqlNumber(upid)
                End If
                If keyword <> "" Then
                    strSQL += " and c.brcid='" & If(keyword, "").Replace("'", "''") & "'"
                End If
                If submit <> "" Then
                    strSQL += " and c.brcsubmitstatus=" & SqlNumber(submit)
                End If
                strSQL += " group by c.brcid,c.approver,c.createofficer,c.brccreatedate,c.brcstatus,c.printflag,c.sendmailflag,c.responsible,c.totalborrowing,c.upid,u.unitnamethai || ' ' || b.year "
                strSQL += ",c.brcno,c.recoverflag,c.transferflag,c.brcfee"
                strSQL += " order by c.brcid desc"

            End If

            ' GetRows reports database errors through GetError rather than by throwing, so that
            ' text is checked before the rows are returned.
            dt = objExec.GetRows(strSQL)

            If objExec.GetError = "" Then
                Return dt
            Else
                Return Nothing
            End If


        Catch ex As Exception

            ' After the message the function returns Nothing, since the Try never returned.
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 88, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

        End Try

    End Function

#End Region

#Region "queryCashBorrowingItem"

    ''' <summary>
    ''' Returns the titles inside one borrowing, one row per bibliographic record and price
    ''' combination, with qty copies. Two copies of one title at different prices give two rows,
    ''' because price, netprice and discount are grouped. Titles whose priority or publisher row is
    ''' missing are dropped by the inner joins. pcsid optionally narrows the items to a comma list
    ''' of process IDs.
    ''' </summary>
    Public Function QueryCashBorrowingItem(brcid As String, pcsid As String) As DataTable

        Dim dt As New DataTable
        Dim objExec As New DbExecute

        Try

            If LocalSettings.Default.SysCulture.ToString = "en" Then
                strSQL = "select i.acqbibid,count(i.acqbibid) as qty"
                strSQL += " ,bib.title ||' / '|| bib.author as itemtitle,bib.isbn"
                strSQL += " ,bib.year,bib.edition,i.price,i.netprice,i.discount"
                ' English prefers the English priority and vendor names and falls back to Thai
                ' when they are null. The Thai branch shows the Thai priority name without a
                ' fallback.
                strSQL += " ,nvl(pr.prionameeng,pr.prioname) as prioname, nvl(v.vdnameeng,v.vdnameth) as vdname, bib.repeatflag"
                strSQL += " from lib_acqitem i,lib_acqbib bib,lib_acqborrowingcash c,lib_acqborrowingitem ci"
                strSQL += " ,lib_acqprio pr,lib_acqvendor v"
                strSQL += " where i.acqitemid = ci.acqitemid"
                strSQL += " and i.acqbibid=bib.acqbibid"
                strSQL += " and c.brcid=ci.brcid"
                strSQL += " and pr.prioid = bib.prioid"
                strSQL += " and bib.publisherid = v.vdid"
                ' brcid is compared as quoted text with quotes doubled; a Nothing argument is
                ' turned into an empty string first.
                strSQL += " and ci.brcid='" & If(brcid, "").Replace("'", "''") & "'"
                If pcsid <> "" Then
                    strSQL += " and i.processid in (" & SqlNumberList(pcsid) & ")"
                End If
                ' The group by repeats the title/author concatenation and the nvl expressions
                ' exactly as they appear in the select list.
                strSQL += " group by i.acqbibid,bib.title ||' / '|| bib.author,bib.isbn"
                strSQL += " ,bib.year,bib.edition,i.price,i.netprice,i.discount"
                strSQL += " ,nvl(pr.prionameeng,pr.prioname) , nvl(v.vdnameeng,v.vdnameth), bib.repeatflag"

            Else

                strSQL = "select i.acqbibid,count(i.acqbibid) as qty"
                strSQL += " ,bib.title ||' / '|| bib.author as itemtitle,bib.isbn"
                strSQL += " ,bib.year,bib.edition,i.price,i.netprice,i.discount"
                strSQL += " ,pr.prioname, nvl(v.vdnameth,v.vdnameeng) as vdname, bib.repeatflag"
                strSQL += " from lib_acqitem i,lib_acqbib bib,lib_acqborrowingcash c,lib_acqborrowingitem ci"
                strSQL += " ,lib_acqprio pr,lib_acqvendor v"
                strSQL += " where i.acqitemid = ci.acqitemid"
                strSQL += " and i.acqbibid=bib.acqbibid"
                strSQL += " and c.brcid=ci.brcid"
                strSQL += " and pr.prioid = bib.prioid"
                strSQL += " and bib.publisherid = v.vdid"
                strSQL += " and ci.brcid='" & If(brcid, "").Replace("'", "''") & "'"
                If pcsid <> "" Then
                    strSQL += " and i.processid in (" & SqlNumberList(pcsid) & ")"
                End If
                strSQL += " group by i.acqbibid,bib.title ||' / '|| bib.author,bib.isbn"
                strSQL += " ,bib.year,bib.edition,i.price,i.netprice,i.discount"
                strSQL += " ,pr.prioname, nvl(v.vdnameth,v.vdnameeng), bib.repeatflag"

            End If

            ' An error reported by the executor yields Nothing, not an empty table, so callers
            ' need to check for both.
            dt = objExec.GetRows(strSQL)

            If objExec.GetError = "" Then
                Return dt
            Else
                Return Nothing
            End If

        Catch ex As Exception

            ' Third part of the code is 89; the function then returns Nothing.
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 89, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

        End Try

    End Function

#End Region

#Region "CashBRQueryBudgetSearch"

    ''' <summary>
    ''' Builds the distinct year and budget-unit choices that occur among borrowed items, labelled
    ''' as the year, a colon and the unit name, newest year first. The join uses the item's upid, so
    ''' the choices follow where items are budgeted. There is no current-budget filter, so every
    ''' year with borrowed items appears.
    ''' </summary>
    Public Function CashBRQueryBudgetSearch(Optional processid As String = "") As DataTable
        Dim objExec As New DbExecute

        Try
            Dim dt As New DataTable

            If LocalSettings.Default.SysCulture.ToString = "en" Then
                ' distinct, together with group by on the same columns, leaves one row per year,
                ' upid and label.
                strSQL = "select distinct b.year,i.upid,b.year || ': ' || nvl(u.unitnameeng,u.unitnamethai) as unitname"
                strSQL += " from lib_acqitem i,lib_acqbib bib,lib_acqborrowingcash c,lib_acqborrowingitem ci"
                strSQL += " ,lib_acqunit u,lib_acqbudget b,lib_acqunitpolicy uc"
                strSQL += " where i.acqitemid = ci.acqitemid"
                strSQL += " and i.acqbibid=bib.acqbibid"
                strSQL += " and c.brcid=ci.brcid"
                strSQL += " and i.upid=uc.upid"
                strSQL += " and u.unitid=uc.unitid"
                strSQL += " and b.budgetid=uc.budgetid"
                If processid <> "" Then
                    ' The same comma-list check as the other queries applies to processid here.
                    strSQL += " and i.processid in(" & SqlNumberList(processid) & ")"
                End If
                strSQL += " group by b.year,i.upid,b.year || ': ' || nvl(u.unitnameeng,u.unitnamethai)"
                ' Sorted by year descending, then alphabetically by label within each year.
                strSQL += " order by b.year desc,b.year || ': ' || nvl(u.unitnameeng,u.unitnamethai)"
            Else

                strSQL = "select distinct b.year,i.upid,b.year || ': ' || nvl(u.unitnamethai,u.unitnameeng) as unitname"
                strSQL += " from lib_acqitem i,lib_acqbib bib,lib_acqborrowingcash c,lib_acqborrowingitem ci"
                strSQL += " ,lib_acqunit u,lib_acqbudget b,lib_acqunitpolicy uc"
                strSQL += " where i.acqitemid = ci.acqitemid"
                strSQL += " and i.acqbibid=bib.acqbibid"
                strSQL += " and c.brcid=ci.brcid"
                strSQL += " and i.upid=uc.upid"
                strSQL += " and u.unitid=uc.unitid"
                strSQL += " and b.budgetid=uc.budgetid"
                If processid <> "" Then
                    strSQL += " and i.processid in(" & SqlNumberList(processid) & ")"
                End If
                strSQL += " group by b.year,i.upid,b.year || ': ' || nvl(u.unitnamethai,u.unitnameeng)"
                strSQL += " order by b.year desc,b.year || ': ' || nvl(u.unitnamethai,u.unitnameeng)"

            End If

            dt = objExec.GetRows(strSQL)

            If objExec.GetError = "" Then
                Return dt
            Else
                Return Nothing
            End If

        Catch ex As Exception
            ' Unlike most query methods in this class, this one returns Nothing explicitly after
            ' the message.
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 90, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return Nothing
        End Try

    End Function

#End Region

#Region "CashCRTQueryBudgetSearch"

    ''' <summary>
    ''' Produces the same year and unit choices for cash requisitions. Here the policy row is
    ''' reached through the requisition header's upid, while the selected upid column is the item's.
    ''' </summary>
    Public Function CashCRTQueryBudgetSearch(Optional processid As String = "") As DataTable
        Dim objExec As New DbExecute

        Try
            Dim dt As New DataTable


            If LocalSettings.Default.SysCulture.ToString = "en" Then
                strSQL = "select distinct b.year,i.upid,b.year || ': ' || nvl(u.unitnameeng,u.unitnamethai) as unitname"
                strSQL += " from lib_acqcashrequistion c,lib_acqcashrequistionitem ci,lib_acqitem i"
                strSQL += ",lib_acqbudget b,lib_acqunit u,lib_acqunitpolicy uc"
                strSQL += " where c.crtid = ci.crtid"
                strSQL += " and ci.acqitemid=i.acqitemid"
                ' These join conditions tie each unit policy to its unit name and budget year.
                strSQL += " and u.unitid=uc.unitid and b.budgetid=uc.budgetid"
                strSQL += " and c.upid=uc.upid"
                If processid <> "" Then
                    strSQL += " and i.processid in(" & SqlNumberList(processid) & ")"
                End If
                strSQL += " group by b.year,i.upid,b.year || ': ' || nvl(u.unitnameeng,u.unitnamethai)"
                strSQL += " order by b.year desc,b.year || ': ' || nvl(u.unitnameeng,u.unitnamethai)"
            Else
                strSQL = "select distinct b.year,i.upid,b.year || ': ' || nvl(u.unitnamethai,u.unitnameeng) as unitname"
                strSQL += " from lib_acqcashrequistion c,lib_acqcashrequistionitem ci,lib_acqitem i"
                strSQL += ",lib_acqbudget b,lib_acqunit u,lib_acqunitpolicy uc"
                strSQL += " where c.crtid = ci.crtid"
                strSQL += " and ci.acqitemid=i.acqitemid"
                strSQL += " and u.unitid=uc.unitid and b.budgetid=uc.budgetid"
                strSQL += " and c.upid=uc.upid"
                If processid <> "" Then
                    strSQL += " and i.processid in(" & SqlNumberList(processid) & ")"
                End If
                strSQL += " group by b.year,i.upid,b.year || ': ' || nvl(u.unitnamethai,u.unitnameeng)"
                strSQL += " order by b.year desc,b.year || ': ' || nvl(u.unitnamethai,u.unitnameeng)"

            End If
            ' Returns Nothing if the executor reports an error, and also after a caught exception.
            dt = objExec.GetRows(strSQL)

            If objExec.GetError = "" Then
                Return dt
            Else
                Return Nothing
            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 91, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return Nothing
        End Try

    End Function

#End Region

#Region "queryCashRequistion"

    ''' <summary>
    ''' Requisition counterpart of QueryCashBorrowing, with the same status, location, unit,
    ''' keyword, process and history filters. It has no submit filter and no fee column. qty counts
    ''' linked items per requisition. With his False, only current-budget rows with recoverflag 0 or
    ''' transferflag 1 are returned.
    ''' </summary>
    Public Function QueryCashRequistion(status As String, locid As String, upid As String, keyword As String, Optional processid As String = "", Optional his As Boolean = False) As DataTable

        Dim dt As New DataTable
        Dim objExec As New DbExecute

        Try

            If LocalSettings.Default.SysCulture.ToString = "en" Then
                ' The alias unitnamethai is kept in the English branch too, so callers read the
                ' same column name.
                strSQL = "select count(ci.acqitemid) as qty ,c.crtid,c.approver,c.createofficer,c.crtcreatedate,c.crtstatus,c.printflag,c.sendmailflag,c.responsible,c.totalrequist,c.upid,u.unitnameeng  || ' ' || b.year as unitnamethai"
                strSQL += ",c.crtno,c.recoverflag,c.transferflag"
                strSQL += " from lib_acqcashrequistion c,lib_acqcashrequistionitem ci,lib_acqitem i"
                strSQL += ",lib_acqbudget b,lib_acqunit u,lib_acqunitpolicy uc"
                strSQL += " where c.crtid = ci.crtid"
                strSQL += " and ci.acqitemid=i.acqitemid"
                strSQL += " and u.unitid=uc.unitid and b.budgetid=uc.budgetid"
                strSQL += " and c.upid=uc.upid"
                If his = False Then
                    ' Uses the curBudgetID captured when the instance was created, appended
                    ' unquoted.
                    strSQL += " and (c.recoverflag=0 or c.transferflag=1) and b.budgetid=" & curBudgetID
                End If

                If processid <> "" Then
                    strSQL += " and i.processid in(" & SqlNumberList(processid) & ")"
                End If
                If status <> "" Then
                    strSQL += " and c.crtstatus=" & SqlNumber(status)
                End If

                ' Both empty and 9999 leave the location unrestricted.
                If locid <> "" And locid <> "9999" Then
                    strSQL += " and i.locationid=" & SqlNumber(locid)
                End If

                If upid <> "" And upid <> "9999" Then
                    strSQL += " and c.upid=" & SqlNumber(upid)
                End If

                If keyword <> "" Then
                    ' Exact match on crtid, with quotes doubled; a Nothing keyword was already
                    ' skipped by the check above.
                    strSQL += " and c.crtid='" & If(keyword, "").Replace("'", "''") & "'"
                End If

                ' Repeats each non-aggregated select expression so that qty is counted per
                ' requisition.
                strSQL += " group by c.crtid,c.approver,c.createofficer,c.crtcreatedate,c.crtstatus,c.printflag,c.sendmailflag,c.responsible,c.totalrequist,c.upid,u.unitnameeng || ' ' || b.year "
                strSQL += ",c.crtno,c.recoverflag,c.transferflag"
                ' Newest requisition IDs first.
                strSQL += " order by c.crtid desc"
            Else

                strSQL = "select count(ci.acqitemid) as qty ,c.crtid,c.approver,c.createofficer,c.crtcreatedate,c.crtstatus,c.printflag,c.sendmailflag,c.responsible,c.totalrequist,c.upid,u.unitnamethai  || ' ' || b.year  as unitnamethai"
                strSQL += ",c.crtno,c.recoverflag,c.transferflag"
                strSQL += " from lib_acqcashrequistion c,lib_acqcashrequistionitem ci,lib_acqitem i"
                strSQL += ",lib_acqbudget b,lib_acqunit u,lib_acqunitpolicy uc"
                strSQL += " where c.crtid = ci.crtid"
                strSQL += " and ci.acqitemid=i.acqitemid"
                strSQL += " and u.unitid=uc.unitid and b.budgetid=uc.budgetid"
                strSQL += " and c.upid=uc.upid"
                If his = False Then
                    strSQL += " and (c.recoverflag=0 or c.transferflag=1) and b.budgetid=" & curBudgetID
                End If
                If processid <> "" Then
                    strSQL += " and i.processid in(" & SqlNumberList(processid) & ")"
                End If
                If status <> "" Then
                    strSQL += " and c.crtstatus=" & SqlNumber(status)
                End If

                If locid <> "" And locid <> "9999" Then
                    strSQL += " and i.locationid=" & SqlNumber(locid)
                End If

                If upid <> "" And upid <> "9999" Then
                    strSQL += " and c.upid=" & SqlNumber(upid)
                End If

                If keyword <> "" Then
                    strSQL += " and c.crtid='" & If(keyword, "").Replace("'", "''") & "'"
                End If

                strSQL += " group by c.crtid,c.approver,c.createofficer,c.crtcreatedate,c.crtstatus,c.printflag,c.sendmailflag,c.responsible,c.totalrequist,c.upid,u.unitnamethai || ' ' || b.year "
                strSQL += ",c.crtno,c.recoverflag,c.transferflag"
                strSQL += " order by c.crtid desc"

            End If
            dt = objExec.GetRows(strSQL)

            If objExec.GetError = "" Then
                Return dt
            Else
                Return Nothing
            End If


        Catch ex As Exception

            ' Third part of the code is 92; the function then returns Nothing.
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 92, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

        End Try

    End Function

#End Region

#Region "queryCashRequistionItem"

    ''' <summary>
    ''' Lists the titles in one requisition, grouped by bibliographic record and price, with qty
    ''' copies. Unlike QueryCashBorrowingItem, it takes no process filter, so every linked item
    ''' counts.
    ''' </summary>
    Public Function QueryCashRequistionItem(crtid As String) As DataTable

        Dim dt As New DataTable
        Dim objExec As New DbExecute

        Try

            If LocalSettings.Default.SysCulture.ToString = "en" Then
                strSQL = "select i.acqbibid,count(i.acqbibid) as qty"
                strSQL += " ,bib.title ||' / '|| bib.author as itemtitle,bib.isbn"
                strSQL += " ,bib.year,bib.edition,i.price,i.netprice,i.discount"
                ' English names are preferred with a Thai fallback; the Thai branch below reverses
                ' the vendor fallback order.
                strSQL += " ,nvl(pr.prionameeng,pr.prioname) as prioname, nvl(v.vdnameeng,v.vdnameth) as vdname, bib.repeatflag"
                strSQL += " from lib_acqitem i,lib_acqbib bib,lib_acqcashrequistion c,lib_acqcashrequistionitem ci"
                strSQL += " ,lib_acqprio pr,lib_acqvendor v"
                strSQL += " where i.acqitemid = ci.acqitemid"
                strSQL += " and i.acqbibid=bib.acqbibid"
                strSQL += " and c.crtid=ci.crtid"
                strSQL += " and pr.prioid = bib.prioid"
                strSQL += " and bib.publisherid = v.vdid"
                ' The ID is quoted text with single quotes doubled.
                strSQL += " and ci.crtid='" & If(crtid, "").Replace("'", "''") & "'"
                strSQL += " group by i.acqbibid,bib.title ||' / '|| bib.author,bib.isbn"
                strSQL += " ,bib.year,bib.edition,i.price,i.netprice,i.discount"
                strSQL += " ,nvl(pr.prionameeng,pr.prioname),  nvl(v.vdnameeng,v.vdnameth), bib.repeatflag"

            Else

                strSQL = "select i.acqbibid,count(i.acqbibid) as qty"
                strSQL += " ,bib.title ||' / '|| bib.author as itemtitle,bib.isbn"
                strSQL += " ,bib.year,bib.edition,i.price,i.netprice,i.discount"
                strSQL += " ,pr.prioname, nvl(v.vdnameth,v.vdnameeng) as vdname, bib.repeatflag"
                strSQL += " from lib_acqitem i,lib_acqbib bib,lib_acqcashrequistion c,lib_acqcashrequistionitem ci"
                strSQL += " ,lib_acqprio pr,lib_acqvendor v"
                strSQL += " where i.acqitemid = ci.acqitemid"
                strSQL += " and i.acqbibid=bib.acqbibid"
                strSQL += " and c.crtid=ci.crtid"
                strSQL += " and pr.prioid = bib.prioid"
                strSQL += " and bib.publisherid = v.vdid"
                strSQL += " and ci.crtid='" & If(crtid, "").Replace("'", "''") & "'"
                strSQL += " group by i.acqbibid,bib.title ||' / '|| bib.author,bib.isbn"
                strSQL += " ,bib.year,bib.edition,i.price,i.netprice,i.discount"
                strSQL += " ,pr.prioname, nvl(v.vdnameth,v.vdnameeng), bib.repeatflag"

            End If

            ' Returns Nothing when GetError is set.
            dt = objExec.GetRows(strSQL)

            If objExec.GetError = "" Then
                Return dt
            Else
                Return Nothing
            End If

        Catch ex As Exception

            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 93, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

        End Try

    End Function

#End Region

#Region "queryCashBorrowingDoc"

    ''' <summary>
    ''' Prepares rows for printing one borrowing document: one row per title and price, each
    ''' carrying the borrowing header and the template chosen by docname, document type and the
    ''' configured location. Lookup columns are added and filled per row, and the template body has
    ''' its placeholders replaced. If no template or no item matches, the inner joins return no
    ''' rows, and an empty table with the added columns comes back.
    ''' </summary>
    Public Function QueryCashBorrowingDoc(docid As String, docname As String, type As Integer) As DataTable

        Dim objExec As New DbExecute

        Try

            Dim dt As New DataTable
            strSQL = "select count(ci.acqitemid) as qty,b.acqbibid,c.brcid,c.brcno,c.approver,c.createofficer,c.brccreatedate"
            strSQL += " ,c.responsible,c.totalborrowing,c.upid,c.brcreason,c.brcfee"
            strSQL += " ,b.title ||' / '|| b.author as itemtitle,i.netprice,b.isbn"
            strSQL += " ,i.price,i.discount"
            strSQL += " ,d.docname,d.subject,d.body,d.footer"
            strSQL += " from lib_acqborrowingcash c,lib_acqborrowingitem ci"
            strSQL += " ,lib_acqitem i,lib_acqbib b"
            strSQL += " ,lib_acqdocumenttemplate d"
            strSQL += " where c.brcid = ci.brcid"
            strSQL += " and ci.acqitemid=i.acqitemid"
            strSQL += " and i.acqbibid=b.acqbibid"
            ' The template has to match all three of docabb, the library location and doctype.
            ' type is an Integer, so it is appended without quotes.
            strSQL += " and d.docabb='" & If(docname, "").Replace("'", "''") & "'"
            strSQL += " and d.locationid=" & BelsaVik.Library.LibConfig.LocationID
            strSQL += " and d.doctype=" & type
            strSQL += " and c.brcid='" & If(docid, "").Replace("'", "''") & "'"
            strSQL += " group by b.acqbibid,c.brcid,c.brcno,c.approver,c.createofficer,c.brccreatedate"
            strSQL += " ,c.responsible,c.totalborrowing,c.upid,c.brcreason,c.brcfee"
            strSQL += " ,b.title ||' / '|| b.author ,i.netprice,b.isbn"
            strSQL += " ,i.price,i.discount"
            strSQL += " ,d.docname,d.subject,d.body,d.footer"
            ' itemtitle is the select alias, so rows print in title/author order.
            strSQL += "  order by  itemtitle"

            dt = objExec.GetRows(strSQL)

            If objExec.GetError = "" Then
                ' Columns are added before any row is touched, because assigning Item of a missing
                ' column throws.
                dt.Columns.Add("sumqty", GetType(Integer))
                dt.Columns.Add("thaibaht", GetType(String))
                dt.Columns.Add("officer", GetType(String))
                dt.Columns.Add("response", GetType(String))
                dt.Columns.Add("responseposition", GetType(String))
                dt.Columns.Add("serverdate", GetType(String))
                dt.Columns.Add("approvername", GetType(String))
                dt.Columns.Add("approverposition", GetType(String))
                dt.Columns.Add("responsediv", GetType(String))
                dt.Columns.Add("unit", GetType(String))

                If dt.Rows.Count > 0 Then

                    With dt

                        Dim sumqty As Integer = 0

                        For irow = 0 To dt.Rows.Count - 1

                            ' The unit name is looked up by passing the header's upid to
                            ' GetBudgetNameByBudgetID.
                            .Rows(irow).Item("unit") = objBudget.GetBudgetNameByBudgetID(.Rows(irow).Item("upid").ToString())

                            ' Replaces the raw create date with the DateTime.Format result, using
                            ' a slash separator.
                            .Rows(irow).Item("brccreatedate") = DateTime.Format(.Rows(irow).Item("brccreatedate").ToString(), "/")
                            .Rows(irow).Item("officer") = objClass.GetUserNameByOfficerid(dt.Rows(irow).Item("createofficer"))
                            .Rows(irow).Item("responseposition") = objClass.GetUserPosition(dt.Rows(irow).Item("responsible"))
                            ' response must be filled before the [PATRON] replacement below, and
                            ' responsediv and thaibaht before theirs, because those replacements
                            ' read these columns.
                            .Rows(irow).Item("response") = objClass.GetUserNameByMemberid(dt.Rows(irow).Item("responsible"))

                            .Rows(irow).Item("responsediv") = objClass.GetAgencyByMemberid(dt.Rows(irow).Item("responsible"))

                            .Rows(irow).Item("approvername") = objClass.GetUserNameByMemberid(dt.Rows(irow).Item("approver"))
                            .Rows(irow).Item("approverposition") = objClass.GetUserPosition(dt.Rows(irow).Item("approver"))
                            ' Holds the result of objClass.thaibaht for the borrowing total; it
                            ' feeds the [THAIBAHT] placeholder.
                            .Rows(irow).Item("thaibaht") = objClass.thaibaht(dt.Rows(irow).Item("totalborrowing"))

                            ' Running total of copies across all rows. It is only complete after
                            ' this loop, which is why [QTY] is replaced in a second pass.
                            sumqty = sumqty + CInt(.Rows(irow).Item("qty").ToString)

                            ' Each row carries its own copy of the template body, so the
                            ' replacements run on every row. All rows share one borrowing header,
                            ' so they end with the same text.
                            .Rows(irow).Item("body") = .Rows(irow).Item("body").ToString.Replace("[PATRON]", .Rows(irow).Item("response").ToString)
                            .Rows(irow).Item("body") = .Rows(irow).Item("body").ToString.Replace("[DIVISION]", .Rows(irow).Item("responsediv").ToString)
                            .Rows(irow).Item("body") = .Rows(irow).Item("body").ToString.Replace("[REASON]", .Rows(irow).Item("brcreason").ToString)
                            .Rows(irow).Item("body") = .Rows(irow).Item("body").ToString.Replace("[POSITION]", .Rows(irow).Item("responseposition").ToString)
                            ' [TOTAL] uses the pattern #,##0.00; for example, 12500 becomes
                            ' 12,500.00 under a culture with comma grouping. A null total makes
                            ' CDbl of an empty string throw, which leads to the Catch and a
                            ' Nothing result.
                            .Rows(irow).Item("body") = .Rows(irow).Item("body").ToString.Replace("[TOTAL]", CDbl(.Rows(irow).Item("totalborrowing").ToString).ToString("#,##0.00"))
                            .Rows(irow).Item("body") = .Rows(irow).Item("body").ToString.Replace("[THAIBAHT]", .Rows(irow).Item("thaibaht").ToString)

                            ' In English the server date goes through to_ShortDate. Otherwise
                            ' ConvertLongDate receives the server date read with the extra True
                            ' argument.
                            If LocalSettings.Default.SysCulture.ToString = "en" Then
                                .Rows(irow).Item("serverdate") = DateTime.to_ShortDate(DateTime.GetServerDateTime("yyyyMMdd"))
                            Else
                                .Rows(irow).Item("serverdate") = objClass.ConvertLongDate(DateTime.GetServerDateTime("yyyyMMdd", True))
                            End If

                        Next

                        ' Second pass. For example, rows with qty 2 and 3 give a sumqty of 5,
                        ' which is written to both rows and substituted for [QTY].
                        For irow = 0 To dt.Rows.Count - 1

                            .Rows(irow).Item("sumqty") = sumqty
                            .Rows(irow).Item("body") = .Rows(irow).Item("body").ToString.Replace("[QTY]", .Rows(irow).Item("sumqty").ToString)

                        Next

                    End With

                End If

                ' An empty but error-free result is still returned with the added columns, so
                ' report bindings find every column.
                Return dt
            Else
                Return Nothing
            End If

        Catch ex As Exception

            ' Third part of the code is 94; the function then returns Nothing.
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 94, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

        End Try

    End Function

#End Region

#Region "queryCashRequistionDoc"

    ''' <summary>
    ''' Builds document rows for one requisition in the same way as QueryCashBorrowingDoc, but also
    ''' joins its invoices through lib_acqlinkcrtinvc. A requisition with no linked invoice yields
    ''' no rows. A requisition with several invoices repeats each title once per invoice code and
    ''' date, because those columns are grouped.
    ''' </summary>
    Public Function QueryCashRequistionDoc(docid As String, docname As String, type As Integer) As DataTable

        Dim objExec As New DbExecute

        Try

            Dim dt As New DataTable
            strSQL = "select count(ci.acqitemid) as qty,b.acqbibid,iv.invcode,iv.invdate,c.crtid,c.crtno,c.approver,c.createofficer,c.crtcreatedate"
            strSQL += " ,c.responsible,c.totalrequist,c.upid,c.crtreason,c.crtfee"
            strSQL += " ,b.title ||' / '|| b.author as itemtitle,i.netprice,b.isbn"
            strSQL += " ,i.price,i.discount"
            strSQL += " ,d.docname,d.subject,d.body,d.footer"
            strSQL += " from lib_acqcashrequistion c,lib_acqcashrequistionitem ci"
            strSQL += " ,lib_acqitem i,lib_acqbib b"
            strSQL += " ,lib_acqdocumenttemplate d"
            strSQL += " ,lib_acqlinkcrtinvc lv,lib_acqinvoice iv"
            strSQL += " where c.crtid = ci.crtid"
            strSQL += " and ci.acqitemid=i.acqitemid"
            strSQL += " and i.acqbibid=b.acqbibid"
            strSQL += " and d.docabb='" & If(docname, "").Replace("'", "''") & "'"
            strSQL += " and d.locationid=" & BelsaVik.Library.LibConfig.LocationID
            strSQL += " and d.doctype=" & type
            strSQL += " and c.crtid='" & If(docid, "").Replace("'", "''") & "'"
            ' Both link conditions are needed: the first ties the link row to its invoice, and the
            ' second restricts it to this requisition.
            strSQL += " and lv.invid=iv.invid and lv.crtid=c.crtid"
            strSQL += " group by b.acqbibid,iv.invcode,iv.invdate,c.crtid,c.crtno,c.approver,c.createofficer,c.crtcreatedate"
            strSQL += " ,c.responsible,c.totalrequist,c.upid,c.crtreason,c.crtfee"
            strSQL += " ,b.title ||' / '|| b.author ,i.netprice,b.isbn"
            strSQL += " ,i.price,i.discount"
            strSQL += " ,d.docname,d.subject,d.body,d.footer"
            strSQL += "  order by  itemtitle"

            dt = objExec.GetRows(strSQL)

            If objExec.GetError = "" Then
                ' Added before the loop for the same reason as in the borrowing document: Item
                ' assignment needs the column to exist.
                dt.Columns.Add("sumqty", GetType(Integer))
                dt.Columns.Add("thaibaht", GetType(String))
                dt.Columns.Add("officer", GetType(String))
                dt.Columns.Add("response", GetType(String))
                dt.Columns.Add("responseposition", GetType(String))
                dt.Columns.Add("serverdate", GetType(String))
                dt.Columns.Add("approvername", GetType(String))
                dt.Columns.Add("approverposition", GetType(String))
                dt.Columns.Add("unit", GetType(String))
                dt.Columns.Add("responsediv", GetType(String))

                If dt.Rows.Count > 0 Then

                    With dt

                        Dim sumqty As Integer = 0

                        For irow = 0 To dt.Rows.Count - 1

                            ' The header's upid is passed to GetBudgetNameByBudgetID, as in
                            ' QueryCashBorrowingDoc.
                            .Rows(irow).Item("unit") = objBudget.GetBudgetNameByBudgetID(.Rows(irow).Item("upid").ToString())

                            ' The create date goes through ConvertLongDate in both cultures here,
                            ' unlike the slash format used in the borrowing documents.
                            .Rows(irow).Item("crtcreatedate") = objClass.ConvertLongDate(.Rows(irow).Item("crtcreatedate").ToString)
                            .Rows(irow).Item("officer") = objClass.GetUserNameByOfficerid(dt.Rows(irow).Item("createofficer"))
                            .Rows(irow).Item("responseposition") = objClass.GetUserPosition(dt.Rows(irow).Item("responsible"))
                            .Rows(irow).Item("response") = objClass.GetUserNameByMemberid(dt.Rows(irow).Item("responsible"))

                            .Rows(irow).Item("responsediv") = objClass.GetAgencyByMemberid(dt.Rows(irow).Item("responsible"))

                            .Rows(irow).Item("approvername") = objClass.GetUserNameByMemberid(dt.Rows(irow).Item("approver"))
                            .Rows(irow).Item("approverposition") = objClass.GetUserPosition(dt.Rows(irow).Item("approver"))


                            ' thaibaht and the [TOTAL] text below are both taken from
                            ' totalrequist.
                            .Rows(irow).Item("thaibaht") = objClass.thaibaht(dt.Rows(irow).Item("totalrequist"))

                            ' The copy total accumulates over every row, including rows repeated
                            ' per invoice.
                            sumqty = sumqty + CInt(.Rows(irow).Item("qty").ToString)

                            .Rows(irow).Item("body") = .Rows(irow).Item("body").ToString.Replace("[PATRON]", .Rows(irow).Item("response").ToString)
                            .Rows(irow).Item("body") = .Rows(irow).Item("body").ToString.Replace("[DIVISION]", .Rows(irow).Item("responsediv").ToString)
                            .Rows(irow).Item("body") = .Rows(irow).Item("body").ToString.Replace("[REASON]", .Rows(irow).Item("crtreason").ToString)
                            .Rows(irow).Item("body") = .Rows(irow).Item("body").ToString.Replace("[POSITION]", .Rows(irow).Item("responseposition").ToString)
                            ' A null totalrequist makes CDbl throw, so the method returns Nothing
                            ' after the message.
                            .Rows(irow).Item("body") = .Rows(irow).Item("body").ToString.Replace("[TOTAL]", CDbl(.Rows(irow).Item("totalrequist").ToString).ToString("#,##0.00"))
                            .Rows(irow).Item("body") = .Rows(irow).Item("body").ToString.Replace("[THAIBAHT]", .Rows(irow).Item("thaibaht").ToString)

                            If LocalSettings.Default.SysCulture.ToString = "en" Then
                                .Rows(irow).Item("serverdate") = DateTime.to_ShortDate(DateTime.GetServerDateTime("yyyyMMdd"))
                                ' invdate is reformatted by the same culture rule as serverdate:
                                ' to_ShortDate in English, otherwise ConvertLongDate.
                                .Rows(irow).Item("invdate") = DateTime.to_ShortDate(.Rows(irow).Item("invdate").ToString)
                            Else
                                .Rows(irow).Item("serverdate") = objClass.ConvertLongDate(DateTime.GetServerDateTime("yyyyMMdd", True))
                                .Rows(irow).Item("invdate") = objClass.ConvertLongDate(.Rows(irow).Item("invdate").ToString)
                            End If

                        Next


                        ' Writes the finished copy total into every row and replaces [QTY].
                        For irow = 0 To dt.Rows.Count - 1

                            .Rows(irow).Item("sumqty") = sumqty
                            .Rows(irow).Item("body") = .Rows(irow).Item("body").ToString.Replace("[QTY]", .Rows(irow).Item("sumqty").ToString)

                        Next

                    End With

                End If

                Return dt
            Else
                Return Nothing
            End If

        Catch ex As Exception

            ' Third part of the code is 95.
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 95, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

        End Try

    End Function

#End Region

#Region "QueryAcqItemForClearCash"

    ''' <summary>
    ''' Lists the titles among chosen acquisition items, with qty copies, vendor, process
    ''' description, the suggesting patron's name and the examined price. status narrows the items
    ''' to one process ID, and acqitemid to a comma list of item IDs. With both empty, every
    ''' examined item is grouped. Items without an examine, patron, vendor or process-status row are
    ''' dropped by the inner joins.
    ''' </summary>
    Public Function QueryAcqItemForClearCash(status As String, acqitemid As String) As DataTable
        ' If GetRows throws, dt is still this empty AcqItem table, and the final Return hands it
        ' back instead of Nothing.
        Dim dt As New DataTable("AcqItem")
        Dim objExec As New DbExecute

        Try

            If LocalSettings.Default.SysCulture.ToString = "en" Then
                strSQL = "select bib.acqbibid,count(i.acqitemid) as qty,"
                strSQL += "  bib.title"
                strSQL += " ||' / '"
                strSQL += " || bib.author as itemtitle,"
                strSQL += " nvl(v.vdnameeng,v.vdnameth) as vdname,"
                ' The English branch also aliases its process text as pcsdetailthai and its patron
                ' name as usersuggest, so callers use one set of column names.
                strSQL += " nvl(p.pcsdetaileng,p.pcsdetailthai) as pcsdetailthai,"
                strSQL += " pt.fnameeng"
                strSQL += " || ' '"
                strSQL += " || pt.lnameeng as usersuggest "
                strSQL += " ,e.price as eprice,bib.year,bib.edition,bib.isbn,i.netprice,i.discount,i.price"
                strSQL += " from lib_acqitem i,"
                strSQL += " lib_acqbib bib,"
                strSQL += " lib_acqvendor v,"
                strSQL += " lib_acqprocessstatus p,"
                strSQL += " lib_ptmember pt"
                strSQL += ",lib_acqexamine e"
                strSQL += " where bib.publisherid = v.vdid"
                strSQL += " and i.processid       = p.pcsid"
                strSQL += " and bib.patronid = pt.memberid"
                strSQL += " and i.acqbibid        = bib.acqbibid"
                ' Grouping on e.price as well splits copies of one title whose examined prices
                ' differ.
                strSQL += " and e.acqitemid=i.acqitemid"

                If status <> "" Then
                    strSQL += " and i.processid      = " & SqlNumber(status)
                End If

                If acqitemid <> "" Then
                    ' The item list is checked entry by entry by SqlNumberList before it is placed
                    ' inside in().
                    strSQL += " and i.acqitemid in( " & SqlNumberList(acqitemid) & ")"
                End If

                strSQL += " group by bib.acqbibid,"
                strSQL += "  bib.title"
                strSQL += "  ||' / '"
                strSQL += " || bib.author,"
                strSQL += " nvl(v.vdnameeng,v.vdnameth),"
                strSQL += " nvl(p.pcsdetaileng,p.pcsdetailthai),"
                strSQL += "  pt.fnameeng"
                strSQL += " || ' '"
                strSQL += " || pt.lnameeng  "
                strSQL += " ,e.price,bib.year,bib.edition,bib.isbn,i.netprice,i.discount,i.price"
                strSQL += " order by "
                strSQL += "  bib.title"
                strSQL += "  ||' / '"
                strSQL += " || bib.author"

            Else

                strSQL = "select bib.acqbibid,count(i.acqitemid) as qty,"
                strSQL += "  bib.title"
                strSQL += " ||' / '"
                strSQL += " || bib.author as itemtitle,"
                strSQL += " nvl(v.vdnameth,v.vdnameeng) as vdname,"
                strSQL += " p.pcsdetailthai,"
                strSQL += " pt.fnamethai"
                strSQL += " || ' '"
                strSQL += " || pt.lnamethai as usersuggest "
                strSQL += " ,e.price as eprice,bib.year,bib.edition,bib.isbn,i.netprice,i.discount,i.price"
                strSQL += " from lib_acqitem i,"
                strSQL += " lib_acqbib bib,"
                strSQL += " lib_acqvendor v,"
                strSQL += " lib_acqprocessstatus p,"
                strSQL += " lib_ptmember pt"
                strSQL += ",lib_acqexamine e"
                strSQL += " where bib.publisherid = v.vdid"
                strSQL += " and i.processid       = p.pcsid"
                strSQL += " and bib.patronid = pt.memberid"
                strSQL += " and i.acqbibid        = bib.acqbibid"
                strSQL += " and e.acqitemid=i.acqitemid"

                If status <> "" Then
                    strSQL += " and i.processid      = " & SqlNumber(status)
                End If

                If acqitemid <> "" Then
                    strSQL += " and i.acqitemid in( " & SqlNumberList(acqitemid) & ")"
                End If

                strSQL += " group by bib.acqbibid,"
                strSQL += "  bib.title"
                strSQL += "  ||' / '"
                strSQL += " || bib.author,"
                strSQL += " nvl(v.vdnameth, v.vdnameeng),"
                strSQL += " p.pcsdetailthai,"
                strSQL += "  pt.fnamethai"
                strSQL += " || ' '"
                strSQL += " || pt.lnamethai  "
                strSQL += " ,e.price,bib.year,bib.edition,bib.isbn,i.netprice,i.discount,i.price"
                strSQL += " order by "
                strSQL += "  bib.title"
                strSQL += "  ||' / '"
                strSQL += " || bib.author"

            End If


            dt = objExec.GetRows(strSQL)

            If objExec.GetError = "" Then
                Return dt
            Else
                ' An error reported by the executor still returns Nothing here.
                Return Nothing
            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 96, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

        ' Reached only after a caught exception, since every successful path returns inside the
        ' Try.
        Return dt

    End Function

#End Region

#Region "queryClearCashBorrowingDoc"

    ''' <summary>
    ''' Builds document rows for settling a borrowing. It works like QueryCashBorrowingDoc, plus the
    ''' return date, the invoiced total and five settlement columns computed from the borrowed and
    ''' invoiced amounts. The unit name comes from QueryBudgetNamebyUpid rather than
    ''' GetBudgetNameByBudgetID.
    ''' </summary>
    Public Function QueryClearCashBorrowingDoc(docid As String, docname As String, type As Integer) As DataTable

        Dim objExec As New DbExecute

        Try

            Dim dt As New DataTable
            strSQL = "select count(ci.acqitemid) as qty,b.acqbibid,c.brcid,c.brcno,c.approver,c.createofficer,c.brccreatedate"
            strSQL += " ,c.responsible,c.totalborrowing,c.upid,c.brcreason,c.brcfee"
            strSQL += " ,c.returndate,c.totalinvoice"
            strSQL += " ,b.title ||' / '|| b.author as itemtitle,i.netprice,b.isbn"
            strSQL += " ,i.price,i.discount"
            strSQL += " ,d.docname,d.subject,d.body,d.footer"
            strSQL += " from lib_acqborrowingcash c,lib_acqborrowingitem ci"
            strSQL += " ,lib_acqitem i,lib_acqbib b"
            strSQL += " ,lib_acqdocumenttemplate d"
            strSQL += " where c.brcid = ci.brcid"
            strSQL += " and ci.acqitemid=i.acqitemid"
            strSQL += " and i.acqbibid=b.acqbibid"
            strSQL += " and d.docabb='" & If(docname, "").Replace("'", "''") & "'"
            strSQL += " and d.doctype=" & type
            strSQL += " and d.locationid=" & BelsaVik.Library.LibConfig.LocationID
            strSQL += " and c.brcid='" & If(docid, "").Replace("'", "''") & "'"
            strSQL += " group by b.acqbibid,c.brcid,c.brcno,c.approver,c.createofficer,c.brccreatedate"
            strSQL += " ,c.responsible,c.totalborrowing,c.upid,c.brcreason"
            strSQL += " ,c.brcfee,c.returndate,c.totalinvoice"
            strSQL += " ,b.title ||' / '|| b.author ,i.netprice,b.isbn"
            strSQL += " ,i.price,i.discount"
            strSQL += " ,d.docname,d.subject,d.body,d.footer"
            strSQL += "  order by  itemtitle"

            dt = objExec.GetRows(strSQL)

            If objExec.GetError = "" Then
                dt.Columns.Add("sumqty", GetType(Integer))
                dt.Columns.Add("thaibaht", GetType(String))
                dt.Columns.Add("officer", GetType(String))
                dt.Columns.Add("response", GetType(String))
                dt.Columns.Add("responseposition", GetType(String))
                dt.Columns.Add("serverdate", GetType(String))
                dt.Columns.Add("approvername", GetType(String))
                dt.Columns.Add("approverposition", GetType(String))
                dt.Columns.Add("unit", GetType(String))
                dt.Columns.Add("responsediv", GetType(String))

                ' For each row, exactly one of complete, return and plus ends up True, because the
                ' three comparisons below cover greater, smaller and equal.
                dt.Columns.Add("complete", GetType(Boolean))
                dt.Columns.Add("return", GetType(Boolean))
                dt.Columns.Add("plus", GetType(Boolean))
                dt.Columns.Add("clearmoney", GetType(Double))
                dt.Columns.Add("returnmoney", GetType(Double))


                If dt.Rows.Count > 0 Then

                    With dt

                        Dim sumqty As Integer = 0
                        Dim tmpprice As Double = 0.0

                        For irow = 0 To dt.Rows.Count - 1


                            ' Borrowed more than invoiced: for example, 10,000 borrowed and 8,500
                            ' invoiced sets return to True and clearmoney to 1,500, with
                            ' returnmoney 0.
                            If CDbl(.Rows(irow).Item("totalborrowing").ToString) > CDbl(.Rows(irow).Item("totalinvoice").ToString) Then

                                tmpprice = CDbl(.Rows(irow).Item("totalborrowing").ToString) - CDbl(.Rows(irow).Item("totalinvoice").ToString)

                                .Rows(irow).Item("plus") = False
                                .Rows(irow).Item("complete") = False
                                .Rows(irow).Item("return") = True
                                .Rows(irow).Item("clearmoney") = tmpprice
                                .Rows(irow).Item("returnmoney") = 0.0

                            End If

                            ' Invoiced more than borrowed: for example, 11,000 invoiced against
                            ' 10,000 borrowed sets plus to True and returnmoney to 1,000, with
                            ' clearmoney 0.
                            If CDbl(.Rows(irow).Item("totalinvoice").ToString) > CDbl(.Rows(irow).Item("totalborrowing").ToString) Then

                                tmpprice = CDbl(.Rows(irow).Item("totalinvoice").ToString) - CDbl(.Rows(irow).Item("totalborrowing").ToString)

                                .Rows(irow).Item("plus") = True
                                .Rows(irow).Item("complete") = False
                                .Rows(irow).Item("return") = False
                                .Rows(irow).Item("returnmoney") = tmpprice
                                .Rows(irow).Item("clearmoney") = 0.0

                            End If

                            ' Equal totals set complete to True and both amounts to 0. A null in
                            ' either total makes CDbl throw, and the method returns Nothing after
                            ' the message.
                            If CDbl(.Rows(irow).Item("totalinvoice").ToString) = CDbl(.Rows(irow).Item("totalborrowing").ToString) Then

                                tmpprice = CDbl(.Rows(irow).Item("totalinvoice").ToString) - CDbl(.Rows(irow).Item("totalborrowing").ToString)

                                .Rows(irow).Item("plus") = False
                                .Rows(irow).Item("complete") = True
                                .Rows(irow).Item("return") = False
                                .Rows(irow).Item("clearmoney") = 0.0
                                .Rows(irow).Item("returnmoney") = 0.0

                            End If

                            ' QueryBudgetNamebyUpid receives the header's upid and an empty second
                            ' argument.
                            .Rows(irow).Item("unit") = objBudget.QueryBudgetNamebyUpid(.Rows(irow).Item("upid").ToString, "")

                            .Rows(irow).Item("brccreatedate") = DateTime.Format(.Rows(irow).Item("brccreatedate").ToString(), "/")
                            .Rows(irow).Item("officer") = objClass.GetUserNameByOfficerid(dt.Rows(irow).Item("createofficer"))
                            .Rows(irow).Item("responseposition") = objClass.GetUserPosition(dt.Rows(irow).Item("responsible"))
                            .Rows(irow).Item("response") = objClass.GetUserNameByMemberid(dt.Rows(irow).Item("responsible"))

                            .Rows(irow).Item("responsediv") = objClass.GetAgencyByMemberid(dt.Rows(irow).Item("responsible"))

                            .Rows(irow).Item("approvername") = objClass.GetUserNameByMemberid(dt.Rows(irow).Item("approver"))
                            .Rows(irow).Item("approverposition") = objClass.GetUserPosition(dt.Rows(irow).Item("approver"))
                            ' thaibaht, [TOTAL] and [THAIBAHT] use the borrowed total, not the
                            ' invoiced one.
                            .Rows(irow).Item("thaibaht") = objClass.thaibaht(dt.Rows(irow).Item("totalborrowing"))

                            ' Accumulated here and written to every row in the second pass, once
                            ' all rows have been counted.
                            sumqty = sumqty + CInt(.Rows(irow).Item("qty").ToString)

                            .Rows(irow).Item("body") = .Rows(irow).Item("body").ToString.Replace("[PATRON]", .Rows(irow).Item("response").ToString)
                            .Rows(irow).Item("body") = .Rows(irow).Item("body").ToString.Replace("[DIVISION]", .Rows(irow).Item("responsediv").ToString)
                            .Rows(irow).Item("body") = .Rows(irow).Item("body").ToString.Replace("[REASON]", .Rows(irow).Item("brcreason").ToString)

                            .Rows(irow).Item("body") = .Rows(irow).Item("body").ToString.Replace("[POSITION]", .Rows(irow).Item("responseposition").ToString)
                            .Rows(irow).Item("body") = .Rows(irow).Item("body").ToString.Replace("[TOTAL]", CDbl(.Rows(irow).Item("totalborrowing").ToString).ToString("#,##0.00"))
                            .Rows(irow).Item("body") = .Rows(irow).Item("body").ToString.Replace("[THAIBAHT]", .Rows(irow).Item("thaibaht").ToString)

                            If LocalSettings.Default.SysCulture.ToString = "en" Then
                                .Rows(irow).Item("serverdate") = DateTime.to_ShortDate(DateTime.GetServerDateTime("yyyyMMdd"))
                            Else
                                .Rows(irow).Item("serverdate") = objClass.ConvertLongDate(DateTime.GetServerDateTime("yyyyMMdd", True))
                            End If

                            ' returndate is converted with ConvertLongDate in both cultures.
                            .Rows(irow).Item("returndate") = objClass.ConvertLongDate(.Rows(irow).Item("returndate").ToString)

                        Next

                        For irow = 0 To dt.Rows.Count - 1

                            .Rows(irow).Item("sumqty") = sumqty
                            ' [QTY] can only be filled now, once sumqty holds the copies of all
                            ' rows.
                            .Rows(irow).Item("body") = .Rows(irow).Item("body").ToString.Replace("[QTY]", .Rows(irow).Item("sumqty").ToString)

                        Next

                    End With

                End If

                Return dt
            Else
                Return Nothing
            End If


        Catch ex As Exception

            ' Third part of the code is 97; the function then returns Nothing.
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 97, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

        End Try

    End Function

#End Region

    ''' <summary>
    ''' Checks that a filter value is a plain integer before it is placed in SQL, and returns its
    ''' trimmed text. NumberStyles.Integer allows surrounding spaces and a leading sign, so " 12 "
    ''' returns 12 and -3 passes, while 1.5, 1,000 and an empty string throw ArgumentException.
    ''' Parsing into Decimal also accepts digit strings too long for Integer or Long. A Nothing
    ''' value fails at Trim with a NullReferenceException.
    ''' </summary>
    Private Function SqlNumber(value As String) As String
        Dim number As Decimal
        If Not Decimal.TryParse(value.Trim(), System.Globalization.NumberStyles.Integer, System.Globalization.CultureInfo.InvariantCulture, number) Then
            Throw New ArgumentException("Not a number: " & value)
        End If
        ' The trimmed original text is returned rather than number.ToString, so leading zeros such
        ' as 007 are kept.
        Return value.Trim()
    End Function

    Private Function SqlNumberList(values As String) As String
        ' Splits on commas and checks each piece through SqlNumber. For example, "1, 2,3" becomes
        ' 1,2,3, while the empty piece in "1,,2", or after a trailing comma, throws
        ' ArgumentException. Repeated values such as 3,3 are kept as they are.
        Return String.Join(",", Array.ConvertAll(Of String, String)(values.Split(","c), AddressOf SqlNumber))
    End Function

#End Region

End Class
