' Fills the procurement grid from the form's dt table and wires the toolbar buttons that reload
' it, either sorted by ACQRECCODE or narrowed by criteria packed into ValueGrobal.GetFilter. Each
' button first sets typeSort, flagid or the filter text and then calls LoadFastACQ. LoadFastACQ
' clears the grid, chooses DataSort or DataFilterSearch by flagid, and hands the result to
' DataRowAdd. Both paths build a DataView and copy it with ToTable, so dt itself is never
' reordered or trimmed. DataRowAdd stages each row in the shared _Datasql object and creates fresh
' status bitmaps that the next LoadFastACQ disposes.
Imports System.ServiceModel
Imports Oracle.ManagedDataAccess.Client
Partial Public Class frmFastAcqNew
    Inherits BelsaVik._inheritForm

    Private Sub LoadFastACQ()

        ' Taken from dt before any view is built. For flagid 0 and 1 the label prints
        ' dt.Rows.Count in both places, so the two numbers always match; only the filter path can
        ' show a smaller first number.
        Dim TotalRecord As String = dt.Rows.Count.ToString
        ' Cleared first because DataRowAdd only appends, so reloading without this would duplicate
        ' rows. The per-row bitmaps are released with them; ImgDup and ImgDupWarning are the
        ' form's own, shared by every row the duplicate check marks, and stay.
        For Each gridRow As DataGridViewRow In dgvProcurement.Rows
            If Not gridRow.IsNewRow Then
                For Each cell As DataGridViewCell In gridRow.Cells
                    If TypeOf cell.Value Is Image AndAlso cell.Value IsNot ImgDup AndAlso cell.Value IsNot ImgDupWarning Then DirectCast(cell.Value, Image).Dispose()
                Next
            End If
        Next
        dgvProcurement.Rows.Clear()
        ' Any flagid other than 0, 1 or 2 leaves the grid empty and the label unchanged.
        If flagid = 0 Then
            ' Branches 0 and 1 do the same work. Flag 0 comes from the sort toggle, refresh and
            ' import, and flag 1 from an OK'd filter dialog whose filter text is empty.
            Dim DS As DataTable = DataSort(dt, typeSort)
            DataRowAdd(DS)
            lMessageCount.Text = String.Format("Showing {0} of {1} Data", dt.Rows.Count, TotalRecord)
        ElseIf flagid = 1 Then
            Dim DS As DataTable = DataSort(dt, typeSort)
            DataRowAdd(DS)
            lMessageCount.Text = String.Format("Showing {0} of {1} Data", dt.Rows.Count, TotalRecord)
        ElseIf flagid = 2 Then
            ' The filtered count comes from the result table, so the label reads, for example,
            ' "Filter 12 of 340 Data".
            Dim DF As DataTable = DataFilterSearch(dt, typeSort)
            DataRowAdd(DF)
            lMessageCount.Text = String.Format("Filter {0} of {1} Data", DF.Rows.Count, TotalRecord)
        End If

    End Sub
    Private Function DataSort(ByVal DataAll As DataTable, ByVal typeSort As String) As DataTable

        ' typeSort is appended as the sort direction, giving for example "ACQRECCODE Desc" after
        ' the sort button toggles it.
        Dim ORDERBY As String = String.Format("ACQRECCODE {0}", typeSort)
        Dim dvView As DataView
        ' An empty row filter keeps every row, and CurrentRows leaves out rows marked deleted.
        ' ToTable copies the view into a new table, so the caller gets rows in sorted order while
        ' dt keeps its own order.
        dvView = New DataView(DataAll, "", ORDERBY, DataViewRowState.CurrentRows)
        DataSort = dvView.ToTable()

        Return DataSort

    End Function
    Private Function DataFilterSearch(ByVal DataAll As DataTable, ByVal typeSort As String) As DataTable
        Dim SQLstring As String = ""
        Dim FlagAnd As Boolean
        Dim TitleFilter As String = ""
        Dim AuthorFilter As String = ""
        Dim ISNFilter As String = ""
        Dim CreateDateFromFilter As String = ""
        Dim CreateDateToFilter As String = ""
        Dim CompleteFlagFilter As String = ""
        Dim BudgetIDFilter As String = ""
        Dim UnitFilter As String = ""
        Dim SetTypeFilter As String = ""
        Dim LocationFilter As String = ""
        Dim LangFilter As String = ""
        Dim CreateOfficerFilter As String = ""
        Dim ProcessFilter As String = ""
        Dim VendorFilter As String = ""
        Dim PublisherFilter As String = ""
        Dim UserNameFilter As String = ""
        Dim ONumFilter As String = ""
        Dim INumFilter As String = ""
        ' Fixed to "AND", so every criterion present must match; the joining logic below inserts
        ' it only between clauses.
        Dim OperatorFilter As String = "AND"
        Dim ValueGridFilter As String = ValueGrobal.GetFilter
        ' Criteria are separated by Chr(19) and each criterion's fields by Chr(18), with the value
        ' at index 1. For example, "Title" Chr(18) "abc" becomes TITLE Like '%abc%'. A criterion
        ' name is matched against the field before the first Chr(18).
        Dim words As String() = ValueGridFilter.Split(New Char() {Chr(19)})
        ' A key that appears twice keeps its last value, and keys not listed below are ignored.
        For Each word As String In words
            Dim key As String = word.Split(New Char() {Chr(18)})(0)
            If (key = "Title") Then
                ' Each recognised key needs at least a value field after its name, otherwise
                ' reading index 1 throws IndexOutOfRangeException.
                Dim FilterList As String() = word.Split(New Char() {Chr(18)})
                TitleFilter = FilterList(1)
            End If
            If (key = "Author") Then
                Dim FilterList As String() = word.Split(New Char() {Chr(18)})
                AuthorFilter = FilterList(1)
            End If
            If (key = "ISN") Then
                Dim FilterList As String() = word.Split(New Char() {Chr(18)})
                ISNFilter = FilterList(1)
            End If
            If (key = "CreateDate") Then
                ' CreateDate carries two values, the from bound at index 1 and the to bound at
                ' index 2, so it needs three fields.
                Dim FilterList As String() = word.Split(New Char() {Chr(18)})
                CreateDateFromFilter = FilterList(1)
                CreateDateToFilter = FilterList(2)
            End If
            If (key = "Complete") Then
                Dim FilterList As String() = word.Split(New Char() {Chr(18)})
                CompleteFlagFilter = FilterList(1)
            End If
            If (key = "BudgetID") Then
                Dim FilterList As String() = word.Split(New Char() {Chr(18)})
                BudgetIDFilter = FilterList(1)
            End If
            If (key = "UnitID") Then
                Dim FilterList As String() = word.Split(New Char() {Chr(18)})
                UnitFilter = FilterList(1)
            End If
            If (key = "SetType") Then
                Dim FilterList As String() = word.Split(New Char() {Chr(18)})
                SetTypeFilter = FilterList(1)
            End If
            If (key = "Location") Then
                Dim FilterList As String() = word.Split(New Char() {Chr(18)})
                LocationFilter = FilterList(1)
            End If
            If (key = "Langcode") Then
                Dim FilterList As String() = word.Split(New Char() {Chr(18)})
                LangFilter = FilterList(1)
            End If
            If (key = "CreateOfficer") Then
                Dim FilterList As String() = word.Split(New Char() {Chr(18)})
                CreateOfficerFilter = FilterList(1)
            End If
            If (key = "Process") Then
                Dim FilterList As String() = word.Split(New Char() {Chr(18)})
                ProcessFilter = FilterList(1)
            End If
            If (key = "Vendor") Then
                Dim FilterList As String() = word.Split(New Char() {Chr(18)})
                VendorFilter = FilterList(1)
            End If
            If (key = "Publisher") Then
                Dim FilterList As String() = word.Split(New Char() {Chr(18)})
                PublisherFilter = FilterList(1)
            End If
            If (key = "SuggestionPerson") Then
                Dim FilterList As String() = word.Split(New Char() {Chr(18)})
                UserNameFilter = FilterList(1)
            End If
            If (key = "ONUM") Then
                Dim FilterList As String() = word.Split(New Char() {Chr(18)})
                ONumFilter = FilterList(1)
            End If
            If (key = "INUM") Then
                Dim FilterList As String() = word.Split(New Char() {Chr(18)})
                INumFilter = FilterList(1)
            End If
        Next
        ' Clauses are appended in this fixed sequence whatever order the criteria had in the
        ' filter text. For example, ONUM "PO1" with BudgetID "B1" yields " BUDGETID = 'B1' AND
        ' ordernumber Like 'PO1%'".
        If Not (TitleFilter.Length = 0) Then
            ' Doubling single quotes keeps a quote in the title literal instead of ending the
            ' expression string; the value then also passes through acqRecord.RepleceForFilter
            ' before it goes between the % wildcards.
            TitleFilter = Replace(TitleFilter, "'", "''")
            TitleFilter = acqRecord.RepleceForFilter(TitleFilter)
            SQLstring += String.Format("TITLE Like '%{0}%'", TitleFilter)
            FlagAnd = True
        End If
        If Not (AuthorFilter.Length = 0) Then
            AuthorFilter = Replace(AuthorFilter, "'", "''")
            AuthorFilter = acqRecord.RepleceForFilter(AuthorFilter)
            ' FlagAnd records whether a clause has already been written. The first clause goes in
            ' bare, and each later one is prefixed with OperatorFilter, which keeps the expression
            ' free of a leading AND.
            If FlagAnd = True Then
                SQLstring += String.Format(" {0} AUTHOR Like '%{1}%'", OperatorFilter, AuthorFilter)
            Else
                SQLstring += String.Format(" AUTHOR Like '%{0}%'", AuthorFilter)
                FlagAnd = True
            End If
        End If
        If Not (ISNFilter.Length = 0) Then
            ISNFilter = ISNFilter.Replace("'", "''")
            ISNFilter = acqRecord.RepleceForFilter(ISNFilter)
            If FlagAnd = True Then
                SQLstring += String.Format(" {0} ISBNISSN Like '%{1}%'", OperatorFilter, ISNFilter)
            Else
                SQLstring += String.Format(" ISBNISSN Like '%{0}%'", ISNFilter)
                FlagAnd = True
            End If
        End If
        ' Only the from bound is checked for emptiness; both bounds are inclusive. The values are
        ' inserted with no quotes or escaping, so the filter text must already hold them in a form
        ' a DataView expression accepts.
        If Not (CreateDateFromFilter.Length = 0) Then
            If FlagAnd = True Then
                SQLstring += String.Format(" {0} CREATEDATE >= {1} and CREATEDATE <= {2}", OperatorFilter, CreateDateFromFilter, CreateDateToFilter)
            Else
                SQLstring += String.Format(" CREATEDATE >= {0} and CREATEDATE <= {1}", CreateDateFromFilter, CreateDateToFilter)
                FlagAnd = True
            End If
        End If
        ' A value of "-1" is skipped as well as an empty one, so it adds no completion clause.
        If Not (CompleteFlagFilter.Length = 0) And Not (CompleteFlagFilter = "-1") Then
            If FlagAnd = True Then
                SQLstring += String.Format(" {0} COMPLETEFLAG = '{1}'", OperatorFilter, CompleteFlagFilter)
            Else
                SQLstring += String.Format(" COMPLETEFLAG = '{0}'", CompleteFlagFilter)
                FlagAnd = True
            End If
        End If
        ' Equality clauses compare the column against the value as a quoted string literal, so
        ' only an exact match passes.
        If Not (BudgetIDFilter.Length = 0) Then
            If FlagAnd = True Then
                SQLstring += String.Format(" {0} BUDGETID = '{1}'", OperatorFilter, BudgetIDFilter)
            Else
                SQLstring += String.Format(" BUDGETID = '{0}'", BudgetIDFilter)
                FlagAnd = True
            End If
        End If
        If Not (UnitFilter.Length = 0) Then
            If FlagAnd = True Then
                SQLstring += String.Format(" {0} UNITID = '{1}'", OperatorFilter, UnitFilter)
            Else
                SQLstring += String.Format(" UNITID = '{0}'", UnitFilter)
                FlagAnd = True
            End If
        End If
        If Not (SetTypeFilter.Length = 0) Then
            If FlagAnd = True Then
                SQLstring += String.Format(" {0} ACQRECTYPEID = '{1}'", OperatorFilter, SetTypeFilter)
            Else
                SQLstring += String.Format(" ACQRECTYPEID = '{0}'", SetTypeFilter)
                FlagAnd = True
            End If
        End If

        ' Like the completion flag, a location of "-1" adds no clause.
        If Not (LocationFilter.Length = 0) And Not (LocationFilter = "-1") Then
            If FlagAnd = True Then
                SQLstring += String.Format(" {0} LOCATIONID = '{1}'", OperatorFilter, LocationFilter)
            Else
                SQLstring += String.Format(" LOCATIONID = '{0}'", LocationFilter)
                FlagAnd = True
            End If
        End If

        ' Quotes are doubled as for Title, but there is no RepleceForFilter step; the match is a
        ' contains match on LANGCODE.
        If Not (LangFilter.Length = 0) Then
            LangFilter = Replace(LangFilter, "'", "''")
            If FlagAnd = True Then
                SQLstring += String.Format(" {0} LANGCODE Like '%{1}%'", OperatorFilter, LangFilter)
            Else
                SQLstring += String.Format(" LANGCODE Like '%{0}%'", LangFilter)
                FlagAnd = True
            End If
        End If
        If Not (CreateOfficerFilter.Length = 0) Then
            If FlagAnd = True Then
                SQLstring += String.Format(" {0} CREATEOFFICER = '{1}'", OperatorFilter, CreateOfficerFilter)
            Else
                SQLstring += String.Format(" CREATEOFFICER = '{0}'", CreateOfficerFilter)
                FlagAnd = True
            End If
        End If
        If Not (ProcessFilter.Length = 0) Then
            If FlagAnd = True Then
                SQLstring += String.Format(" {0} processid = '{1}'", OperatorFilter, ProcessFilter)
            Else
                SQLstring += String.Format(" processid = '{0}'", ProcessFilter)
                FlagAnd = True
            End If
        End If
        If Not (VendorFilter.Length = 0) Then
            If FlagAnd = True Then
                SQLstring += String.Format(" {0} vdid = '{1}'", OperatorFilter, VendorFilter)
            Else
                SQLstring += String.Format(" vdid = '{0}'", VendorFilter)

                FlagAnd = True
            End If
        End If
        If Not (PublisherFilter.Length = 0) Then
            If FlagAnd = True Then
                SQLstring += String.Format(" {0} publisherid = '{1}'", OperatorFilter, PublisherFilter)
            Else
                SQLstring += String.Format(" publisherid = '{0}'", PublisherFilter)
                FlagAnd = True
            End If
        End If
        If Not (UserNameFilter.Length = 0) Then
            If FlagAnd = True Then
                SQLstring += String.Format(" {0} userid = '{1}'", OperatorFilter, UserNameFilter)
            Else
                SQLstring += String.Format(" userid = '{0}'", UserNameFilter)
                FlagAnd = True
            End If
        End If
        If Not (ONumFilter.Length = 0) Then
            ONumFilter = Replace(ONumFilter, "'", "''")
            If FlagAnd = True Then
                ' A trailing wildcard only makes this a prefix match: "PO1" matches "PO123" but
                ' not "XPO1".
                SQLstring += String.Format(" {0} ordernumber Like '{1}%'", OperatorFilter, ONumFilter)
            Else
                SQLstring += String.Format(" ordernumber Like '{0}%'", ONumFilter)
                FlagAnd = True
            End If
        End If
        If Not (INumFilter.Length = 0) Then
            INumFilter = Replace(INumFilter, "'", "''")
            If FlagAnd = True Then
                SQLstring += String.Format(" {0} invoicenumber Like '{1}%'", OperatorFilter, INumFilter)
            Else
                SQLstring += String.Format(" invoicenumber Like '{0}%'", INumFilter)
                FlagAnd = True
            End If
        End If

        ' When no criterion produced a clause, SQLstring stays empty and the result equals what
        ' DataSort returns.
        Dim ORDERBY As String = String.Format("ACQRECCODE {0}", typeSort)
        Dim dvView As DataView
        dvView = New DataView(DataAll, SQLstring, ORDERBY, DataViewRowState.CurrentRows)
        DataFilterSearch = dvView.ToTable()

        Return DataFilterSearch
    End Function
    Private Sub DataRowAdd(ByVal dataAll As DataTable)
        ' New bitmaps are created for every row, so each grid cell owns its image. This is why
        ' LoadFastACQ can dispose every image that is not one of the shared duplicate icons.
        Dim imagePrint, imagePrintDB, imagePrintACQ As Bitmap
        Dim usercode As String = BelsaVik.Member.Users.UserID
        Dim conCode As String = "tha"

        For Each row As DataRow In dataAll.Rows
            ' _Datasql is a single form-level object overwritten on every pass. It only stages one
            ' row's values for the Rows.Add call after the With block.
            With _Datasql
                .CHECK = False
                .ACQRECTYPEID = row("acqrectypeid").ToString
                .ACQRECTYPENAME = row("typename").ToString
                ' acqrecid, completeflag and prioid go through CInt, so these columns must hold
                ' numeric non-null values; a DBNull makes CInt throw InvalidCastException.
                .ACQID = CInt(row("acqrecid"))
                .ACQRECCODE = row("acqreccode").ToString
                .COMPLETEFLAG = CInt(row("completeflag"))
                ' Only the text "1" counts as complete; any other value, including empty, gets the
                ' warning icon.
                If row("completeflag").ToString = "1" Then
                    imagePrint = New Bitmap(My.Resources.Complete16)
                Else
                    imagePrint = New Bitmap(My.Resources.warning_circle)
                End If
                .DUPLICATEFLAGDB = row("DupDBFlag").ToString
                ' The two duplicate columns share one rule: "1" shows the warning icon, and
                ' anything else shows the blank Noback image.
                If row("DupDBFlag").ToString = "1" Then
                    imagePrintDB = New Bitmap(My.Resources.warning_circle)
                Else
                    imagePrintDB = New Bitmap(My.Resources.Noback)
                End If
                .DUPLICATEFLAGACQ = row("DupACQFlag").ToString
                If row("DupACQFlag").ToString = "1" Then
                    imagePrintACQ = New Bitmap(My.Resources.warning_circle)
                Else
                    imagePrintACQ = New Bitmap(My.Resources.Noback)
                End If
                .PRIOID = CInt(row("prioid"))
                .PRIONAME = row("priority").ToString
                .CREATEDATE = acqRecord.ConDate(row("createdate").ToString, "Month", conCode, "")
                .CREATETIME = acqRecord.ConTime(row("createtime").ToString, "HHMM")
                .TITLE = row("title").ToString
                .AUTHOR = row("author").ToString
                .ISN = row("ISBNISSN").ToString
                .LANGCODE = row("LANGCODE").ToString
                .LANGCODENAME = row("Language").ToString
                .PUBLISHERID = row("publisherid").ToString
                .PUBLISHERIDNAME = row("Publisher").ToString
                .YEAR = row("year").ToString
                .EDITION = row("edition").ToString
                ' Unit is shown with thousands separators, for example 1234 becomes "1,234", and
                ' an empty value stays an empty string.
                If row("unit").ToString.Length <> 0 Then
                    .UNIT = Format(row("unit"), "#,##0")
                Else
                    .UNIT = ""
                End If
                If row("copy").ToString.Length <> 0 Then
                    ' A non-empty copy value must be integer text for CInt to succeed. An empty
                    ' value becomes 0, and that is the number placed in the grid.
                    .Copy = CInt(row("copy").ToString)
                    .DCOPY = Format(row("copy"), "#,##0")
                Else
                    .Copy = 0
                    .DCOPY = "0"
                End If
                .EXPIREDATE = acqRecord.ConDate(row("expiredate").ToString, "Month", conCode, "")
                .LOCATIONID = row("locationid").ToString
                .LOCATIONNAME = row("locationname").ToString
                .REASON = row("reason").ToString
                .VDID = row("vdid").ToString
                .VDIDNAME = row("vendor").ToString
                ' Prices get two decimals and separators, for example 1500 becomes "1,500.00";
                ' quantity gets no decimals.
                .DCOVERPRICE = Format(row("coverprice"), "#,##0.00")
                .DNETPRICE = Format(row("netprice"), "#,##0.00")
                .DQUANTITY = Format(row("quantity"), "#,##0")
                .BUDGETID = row("budgetid").ToString
                .BUDGETNAME = row("budgetname").ToString
                .UNITID = row("unitid").ToString
                .UNITIDNAME = row("UnitName").ToString
                .NOTE = row("note").ToString
                .CREATEOFFICER = row("createofficer").ToString
                .CREATEOFFICERNAME = row("USERNAME").ToString
                .USERID = row("userid").ToString
                .USERNAME = row("SuggestName").ToString
                .ORDERNUMBER = row("ordernumber").ToString
                .ORDEREVDPATH = row("orderevdpath").ToString
                .INVOICENUMBER = row("invoicenumber").ToString
                .INVOICEEVDPATH = row("invoiceevdpath").ToString
                .ACQRECSOURCEID = row("acqrecsourceid").ToString
                .ACQRECSOURCEIDNAME = row("ACQRECSOURCE").ToString
                .PROCESSID = row("processid").ToString
                .PROCESSNAME = row("PROCESSNAME").ToString
            End With
            ' The argument order has to match the grid's column order exactly, since Rows.Add
            ' fills cells by position. The check box receives the text "False", and each status
            ' image sits just before its flag value.
            dgvProcurement.Rows.Add(CStr(_Datasql.CHECK), _Datasql.ACQRECTYPEID, _Datasql.ACQRECTYPENAME, _Datasql.ACQID, imagePrint,
                                    _Datasql.COMPLETEFLAG, imagePrintDB, _Datasql.DUPLICATEFLAGDB, imagePrintACQ, _Datasql.DUPLICATEFLAGACQ,
                                    _Datasql.ACQRECCODE, _Datasql.PRIOID, _Datasql.PRIONAME, _Datasql.CREATEDATE, _Datasql.CREATETIME,
                                    _Datasql.TITLE, _Datasql.AUTHOR, _Datasql.ISN, _Datasql.LANGCODE, _Datasql.LANGCODENAME,
                                    _Datasql.PUBLISHERID, _Datasql.PUBLISHERIDNAME,
                                    _Datasql.YEAR, _Datasql.EDITION, _Datasql.UNIT, _Datasql.Copy, _Datasql.EXPIREDATE,
                                    _Datasql.LOCATIONID, _Datasql.LOCATIONNAME, _Datasql.REASON, _Datasql.VDID, _Datasql.VDIDNAME,
                                    _Datasql.DCOVERPRICE, _Datasql.DNETPRICE, _Datasql.DQUANTITY, _Datasql.BUDGETID, _Datasql.BUDGETNAME,
                                    _Datasql.UNITID, _Datasql.UNITIDNAME, _Datasql.NOTE, _Datasql.CREATEOFFICER, _Datasql.CREATEOFFICERNAME,
                                    _Datasql.USERID, _Datasql.USERNAME, _Datasql.ORDERNUMBER, _Datasql.ORDEREVDPATH,
                                    _Datasql.INVOICENUMBER, _Datasql.INVOICEEVDPATH, _Datasql.ACQRECSOURCEID, _Datasql.ACQRECSOURCEIDNAME, _Datasql.PROCESSID, _Datasql.PROCESSNAME)
        Next
    End Sub
    ''' <summary>
    ''' Handles the tsSort button. It flips the direction between "Asc" and "Desc" (any other value
    ''' is left as it is) and reloads with flagid 0, which shows all rows sorted even while
    ''' ValueGrobal.GetFilter still holds text.
    ''' </summary>
    Private Sub tsbExport_Click(sender As Object, e As EventArgs) Handles tsSort.Click
        If typeSort = "Asc" Then
            typeSort = "Desc"
        ElseIf typeSort = "Desc" Then
            typeSort = "Asc"
        End If
        flagid = 0
        LoadFastACQ()
    End Sub
    Private Sub tsbSort_Click(sender As Object, e As EventArgs) Handles tsbSort.Click
        ' The dialog is seeded with the current filters and the display names kept from the last
        ' accepted filter, so it can show what is already applied.
        Dim DlgSearch As New DlgFilterSearch(1)
        DlgSearch.GetFilters = Me.GetFilters
        DlgSearch.BudgetName = F_BUDGETNAME
        DlgSearch.UnitName = F_UNITNAME
        DlgSearch.PublisherName = F_PublisherName
        DlgSearch.VendorName = F_VendorName
        DlgSearch.SuggestionPersonName = F_SuggestionPersonName
        ' A cancelled dialog changes nothing: the grid, the names and flagid all stay as they
        ' were.
        DlgSearch.ShowDialog()
        If DlgSearch.DialogResult = DialogResult.OK Then
            ' In VB a string compared with Nothing treats Nothing and "" alike, so an empty filter
            ' text takes the Else branch and only re-sorts.
            If ValueGrobal.GetFilter <> Nothing Then
                ' The display names are stored only when a filter is in force, ready to seed the
                ' next dialog.
                F_BUDGETNAME = DlgSearch.BudgetName
                F_UNITNAME = DlgSearch.UnitName
                F_PublisherName = DlgSearch.PublisherName
                F_VendorName = DlgSearch.VendorName
                F_SuggestionPersonName = DlgSearch.SuggestionPersonName
                flagid = 2
                LoadFastACQ()
            Else
                flagid = 1
                LoadFastACQ()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Resets to the unfiltered view. The combo boxes and LoadQueryACQ run before LoadFastACQ, so
    ''' the grid is built from whatever dt holds after them.
    ''' </summary>
    Private Sub tsbRefresh_Click(sender As Object, e As EventArgs) Handles tsRefresh.Click
        ValueGrobal.GetFilter = ""
        flagid = 0
        ComboboxLoading()
        LoadQueryACQ()
        LoadFastACQ()
        ' The duplicate report is emptied and redrawn with an empty argument, so no stale
        ' duplicate results remain after the refresh.
        CodeDupReport.Rows.Clear()
        DisplayReport("")
    End Sub
    Private Sub tsImport_Click(sender As Object, e As EventArgs) Handles tsImport.Click
        Dim ImporAcqFormFile As New DlgImportFile
        ImporAcqFormFile.ShowDialog()
        ' After a successful import the data is reloaded unfiltered with flagid 0.
        ' ValueGrobal.GetFilter is left as it was.
        If ImporAcqFormFile.DialogResult = DialogResult.OK Then
            flagid = 0
            LoadQueryACQ()
            LoadFastACQ()
        End If
    End Sub
End Class
