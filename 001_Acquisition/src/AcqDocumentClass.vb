' Looks up the data behind acquisition documents and returns it as DataTables. GetDocTemplate
' reads template text and signer details from lib_acqdocumenttemplate for the configured location.
' GetDocument maps a document type key to a query on the matching acquisition class and passes on
' the arguments that query takes. The only state the methods share is strSQL, which GetDocTemplate
' rebuilds from scratch on each call, so nothing from an earlier query carries over.
Imports BelsaVik
Imports BelsaVik.Database
Imports BelsaVik.Database.DataFunc
Imports BelsaVik.Library
Imports BelsaVik.Library.DropdownListdata
Imports BelsaVik.Library.MainDBTable
Imports BelsaVik.LocalSettings

Imports System.Security.Cryptography
Imports System.Convert
Imports System.ComponentModel
Imports System.IO.File
Imports BelsaVik.LibraryManagement
Imports Oracle.ManagedDataAccess.Client

Public Class AcqDocumentClass
    ''' <summary>
    ''' Instance-level query text. Calls on the same instance overwrite it, so one instance should
    ''' not build two queries at once.
    ''' </summary>
    Dim strSQL As String = ""

    ''' <summary>
    ''' Returns template rows matched on docabb (the docid argument), doctype and the current
    ''' LibConfig.LocationID. If nothing matches, the table is empty.
    ''' </summary>
    Public Function GetDocTemplate(ByVal docid As String, ByVal doctype As String) As DataTable
        Dim tableTmp As New DataTable
        Dim dbm As New DbExecute

        ' Both branches build the same query text, so the culture setting does not change which
        ' rows come back.
        If LocalSettings.Default.SysCulture.ToString = "en" Then
            strSQL = "select docid, subject, body, footer,patron,position,tel,fax"
            strSQL += " from lib_acqdocumenttemplate"
            strSQL += " where docabb= :docid and locationid= :locationid and doctype= :doctype"
        Else
            strSQL = "select docid, subject, body, footer,patron,position,tel,fax"
            strSQL += " from lib_acqdocumenttemplate"
            strSQL += " where docabb= :docid and locationid= :locationid and doctype= :doctype"
        End If

        ' Values are bound by name as Varchar2 parameters of size 100 rather than joined into the
        ' SQL text. The location comes from configuration, not from the caller.
        tableTmp = dbm.GetRows(strSQL, New SQLParam() {New SQLParam(":docid", docid, OracleDbType.Varchar2, 100), New SQLParam(":locationid", LibConfig.LocationID, OracleDbType.Varchar2, 100), New SQLParam(":doctype", doctype, OracleDbType.Varchar2, 100)})

        Return tableTmp
    End Function

    ''' <summary>
    ''' Dispatches on the type key. Each branch uses only the arguments its query needs: status is
    ''' read only by "register" and "journalrenew", order only by "order", doc only by
    ''' "quotationbookfair", and vdid by "quotationbookfair", "quotation" and "edbpickchoose". A key
    ''' with no matching case returns a new, empty DataTable with no columns.
    ''' </summary>
    Public Function GetDocument(ByVal type As String, ByVal docname As String, ByVal isdoc As Boolean, Optional ByVal id As String = "", Optional ByVal vdid As String = "", Optional ByVal status As Integer = 0, Optional ByVal doc As String = "", Optional ByVal order As acqSort = acqSort.Defaultvalue) As DataTable
        Dim tableTmp As New DataTable
        Dim isdoctmp As Integer = 1

        ' The flag becomes a number for the queries: True gives 1 and False gives 2. The starting
        ' value of 1 is always overwritten here.
        If isdoc = True Then
            isdoctmp = 1
        Else
            isdoctmp = 2
        End If

        Dim dbm As New DbExecute

        Select Case type
            Case "quotationbookfair"
                Dim bf As New BookFair
                tableTmp = bf.QueryBookfairQuotationDoc(id, docname, isdoctmp, vdid, doc)
            Case "orderbookfair"
                Dim bf As New BookFair
                tableTmp = bf.QueryBookfairOrderDoc(id, docname, isdoctmp)
            Case "order"
                Dim x As New PO
                tableTmp = x.QueryOrderDoc(id, docname, isdoctmp, order)
            Case "approve"
                Dim ap As New Acquisition.Approve
                tableTmp = ap.QueryAPVDOC(id, docname, isdoctmp)
            ' The vendor query takes only docname and ignores id and isdoc.
            Case "vendor"
                Dim vd As New Acquisition.Vendor
                tableTmp = vd.QueryVendorDocument(docname)
            ' The compliment and thanks queries get the id followed by four empty strings, and
            ' docname and isdoc are ignored.
            Case "cmp"
                Dim acm As New Compliment
                tableTmp = acm.ComplimentDoc(id, "", "", "", "")
            Case "thk"
                Dim acm As New Compliment
                tableTmp = acm.ThanksDocument(id, "", "", "", "")
            Case "quotation"
                Dim rm As New Quotation
                tableTmp = rm.QueryQuotationDoc(id, vdid)
            Case "borrowing"
                Dim cb As New Acquisition.Cash
                tableTmp = cb.QueryCashBorrowingDoc(id, docname, isdoctmp)
            Case "borrowingclear"
                Dim cb As New Acquisition.Cash
                tableTmp = cb.QueryClearCashBorrowingDoc(id, docname, isdoctmp)
            Case "requishion"
                Dim cr As New Acquisition.Cash
                tableTmp = cr.QueryCashRequistionDoc(id, docname, isdoctmp)
            Case "resourcestatus"
                Dim cr As New Resource
                tableTmp = cr.QueryReportForUser(id, docname, isdoctmp)
            Case "resourcecat"
                Dim cr As New Resource
                tableTmp = cr.QueryReportBibForUser(id, docname, isdoctmp)
            Case "receipt"
                Dim rser As New Resource
                tableTmp = rser.QueryExaimDoc(id, docname, isdoctmp)
            Case "claim"
                Dim rser As New Resource
                tableTmp = rser.QueryClaimDoc(id, docname, isdoctmp)
            Case "register"
                Dim serial As New AcqSerialClass
                tableTmp = serial.QueryJRegisterDoc(status, id, docname, isdoctmp)
            Case "journalrenew"
                Dim serial As New AcqSerialClass
                tableTmp = serial.QueryJRenewDoc(status, id, docname, isdoctmp)
            Case "journalclaim"
                Dim serial As New AcqSerialClass
                tableTmp = serial.QueryJClaimDoc(id, docname, isdoctmp)
            Case "edbtrial"
                Dim edb As New EDB
                tableTmp = edb.EDBTrialDoc(id, docname, isdoctmp)
            ' "edbvdtrial" makes the same call as "edbtrial", so the two keys return the same
            ' result. Likewise "edborder" matches "edbapvorder" and "edbrenew" matches
            ' "edbapvrenew".
            Case "edbvdtrial"
                Dim edb As New EDB
                tableTmp = edb.EDBTrialDoc(id, docname, isdoctmp)
            Case "edbapvorder"
                Dim edb As New EDB
                tableTmp = edb.EDBAPVOrderDoc(id, docname, isdoctmp)
            Case "edborder"
                Dim edb As New EDB
                tableTmp = edb.EDBAPVOrderDoc(id, docname, isdoctmp)
            Case "edbapvrenew"
                Dim edb As New EDB
                tableTmp = edb.EDBAPVRenewalDoc(id, docname, isdoctmp)
            Case "edbrenew"
                Dim edb As New EDB
                tableTmp = edb.EDBAPVRenewalDoc(id, docname, isdoctmp)
            Case "edbreceipt"
                Dim edb As New EDB
                tableTmp = edb.EDBExaimDoc(id, docname, isdoctmp)
            ' "edbtrest" and "edbest" share EDBCommentDoc and differ only in the first argument:
            ' "trial" for this key and "edb" for "edbest".
            Case "edbtrest"
                Dim edb As New EDB
                tableTmp = edb.EDBCommentDoc("trial", id, docname, isdoctmp)
            Case "edbest"
                Dim edb As New EDB
                tableTmp = edb.EDBCommentDoc("edb", id, docname, isdoctmp)
            Case "edbpickchoose"
                Dim edb As New EDB
                tableTmp = edb.EDBPickandChooseDoc(id, docname, vdid, isdoctmp)
        End Select

        Return tableTmp
    End Function
End Class
