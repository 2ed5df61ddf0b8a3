' Shows budget documents and budget summaries as local RDLC reports in ReportViewer1, built from a
' DataTable the caller passes in. The constructor and the Doc value choose one builder method.
' Each builder copies the caller's rows into a typed DsBudget table, formatting amounts along the
' way, and stores a document number, name and date in the form's fields. It then points the viewer
' at a report file under the application directory, binds the table and hooks the subreport
' handler. When the header subreport renders, the handler turns those fields, plus a logo path
' read from the database, into a one-row header table.
Imports Microsoft.Reporting.WinForms
Imports BelsaVik
Imports BelsaVik.Dates

Public Class FrmBudgetDoc
    Inherits BelsaVik._inheritForm
    Private Const FormID = 144
    ''' <summary>
    ''' Used only for ConvertLongDate, which turns the server date fetched as yyyyMMdd into the long
    ''' date text printed on the reports.
    ''' </summary>
    Private objClass As New AcqClass
    ''' <summary>
    ''' Picks the builder. The first constructor handles transfer, borrow and cancel; the second
    ''' handles summary, use, transfer and borrow. Any other value builds nothing, leaving the
    ''' viewer without a report.
    ''' </summary>
    Public Enum Doc
        transfer = 0
        borrow = 1
        cancel = 2
        summary = 3
        use = 4
    End Enum
    ''' <summary>
    ''' Report title passed to the second constructor; the summary builders copy it into the header
    ''' and into every row.
    ''' </summary>
    Dim _name As String = ""
    Dim _doctype As Doc
    Dim strSQL As String = ""
    Dim picPath As String = "", picUsername As String = "", picPwd As String = ""
    ''' <summary>
    ''' Header values read later by HeaderSubreportProcessingEventHandler. Each builder overwrites
    ''' them on every loop pass, so the header shows the values of the last row processed, or stays
    ''' empty if the input table has no rows.
    ''' </summary>
    Dim _DocNo As String = "", _DocName As String = "", _ServerDate As String = ""
    ''' <summary>
    ''' Single-document constructor: docDT must hold at least one row with a docname column, because
    ''' the window title is read from row 0 before any builder runs. An empty table throws there.
    ''' </summary>
    Public Sub New(ByVal type As Doc, ByVal docDT As DataTable)

        ' This call is required by the designer.

        InitializeComponent()

        _doctype = type
        PicParameter.loadFtpPath("4", False, picPath, picUsername, picPwd, "")
        Me.Text = docDT.Rows(0)("docname").ToString

        ' Summary and use have no branch here, so passing them to this constructor leaves the
        ' report unset.
        Select Case _doctype
            Case Doc.transfer : TransferDoc(docDT)
            Case Doc.borrow : BorrowDoc(docDT)
            Case Doc.cancel : Cancel_Doc(docDT)
        End Select

        Me.ReportViewer1.SetDisplayMode(Microsoft.Reporting.WinForms.DisplayMode.PrintLayout)

    End Sub
    ''' <summary>
    ''' Summary constructor: reportname becomes both the window title and _name, which the builders
    ''' write into the report header and rows. Cancel has no branch here.
    ''' </summary>
    Public Sub New(ByVal budget As DataTable, ByVal reportname As String, ByVal type As Doc)
        ' This call is required by the designer.
        InitializeComponent()
        Me.Text = reportname
        _name = reportname
        PicParameter.loadFtpPath("4", False, picPath, picUsername, picPwd, "")
        Select Case type
            Case Doc.summary : SummaryBudget(budget)
            Case Doc.use : SummaryUseBudget(budget)
            Case Doc.transfer : SummaryTransferDoc(budget)
            Case Doc.borrow : SummaryBorrowDoc(budget)
        End Select
        Me.ReportViewer1.SetDisplayMode(Microsoft.Reporting.WinForms.DisplayMode.PrintLayout)
    End Sub
    ''' <summary>
    ''' Builds the cancel list into dtCancel, one output row per input row, with a sequence number
    ''' starting at 1. The heading text is formatted through getMessage with each row's year, so the
    ''' header shows the year of the last row. Price, netprice and discount go through CDbl and are
    ''' printed with two decimals and thousands separators, for example 1234.5 as "1,234.50". A
    ''' value that is not numeric makes CDbl throw.
    ''' </summary>
    Private Sub Cancel_Doc(ByVal docDT As DataTable)
        Dim ds As New DsBudget
        Dim dt As DataTable = ds.Tables("dtCancel")
        Dim _docdt As New DataTable
        _docdt = docDT
        Dim item_amount As Double = 0
        For i As Integer = 0 To _docdt.Rows.Count - 1
            Dim dr As DataRow = dt.NewRow
            _DocNo = ""
            _DocName = getMessage("รายการรอเคลียร์เพื่อปิดงบประมาณ ปีงบประมาณ {0}", New Object() {_docdt.Rows(i)("year").ToString})
            _ServerDate = objClass.ConvertLongDate(Dates.DateTime.GetServerDateTime("yyyyMMdd", True))
            dr("no") = i + 1
            dr("docname") = getMessage("รายการรอเคลียร์เพื่อปิดงบประมาณ ปีงบประมาณ {0}", New Object() {_docdt.Rows(i)("year").ToString})
            dr("unitname") = _docdt.Rows(i)("unitnamethai").ToString()
            dr("itemTitle") = _docdt.Rows(i)("TITLE").ToString
            dr("isbn") = _docdt.Rows(i)("isbn").ToString
            dr("price") = CDbl(_docdt.Rows(i)("price").ToString()).ToString("#,##0.00")
            dr("netprice") = CDbl(_docdt.Rows(i)("netprice").ToString()).ToString("#,##0.00")
            dr("discount") = CDbl(_docdt.Rows(i)("discount").ToString).ToString("#,##0.00")
            dr("quantity") = _docdt.Rows(i)("qty").ToString
            dr("serverdate") = objClass.ConvertLongDate(Dates.DateTime.GetServerDateTime("yyyyMMdd", True))
            Dim qty As Double = 0
            ' Quantity uses TryParse, so a blank or unparsable qty counts as 0 and gives a total
            ' of 0.00 instead of an error. For example, qty "3" times netprice "1250.5" gives
            ' 3751.5, printed "3,751.50".
            Double.TryParse(_docdt.Rows(i)("qty").ToString, qty)
            dr("total") = (qty * CDbl(_docdt.Rows(i)("netprice").ToString)).ToString("#,##0.00")
            dr("pcsdetailthai") = _docdt.Rows(i)("pcsdetailthai").ToString
            dr("ACQTYPEDESC") = _docdt.Rows(i)("ACQTYPEDESC").ToString
            dt.Rows.Add(dr)
        Next
        ' Loads layout settings from the same report file before the viewer uses it and applies
        ' them to printDoc.
        Dim objdoc As New DocumentLayout
        objdoc.docPath = My.Application.Info.DirectoryPath & "\Acquisition\Document\RptCancel.rdlc"
        objdoc.Load_Setting()
        objdoc.setDocumentLayout(printDoc, False)
        ReportViewer1.LocalReport.ReportPath = My.Application.Info.DirectoryPath & "\Acquisition\Document\RptCancel.rdlc"
        ' Clearing first leaves exactly one data source; the name DataSet1 must match the dataset
        ' name defined inside RptCancel.rdlc.
        ReportViewer1.LocalReport.DataSources.Clear()
        AddHandler ReportViewer1.LocalReport.SubreportProcessing, AddressOf HeaderSubreportProcessingEventHandler
        ReportViewer1.LocalReport.DataSources.Add(New ReportDataSource("DataSet1", ds.Tables("dtCancel")))

        ' Needed so the header subreport can show the logo from the path that GetPicParameter
        ' returns.
        ReportViewer1.LocalReport.EnableExternalImages = True
        Me.ReportViewer1.RefreshReport()
    End Sub
    ''' <summary>
    ''' Copies summary columns one to one into dtBudgetReport as strings, with no number formatting.
    ''' Column1 and Column2 feed balance and balancetemp.
    ''' </summary>
    Private Sub SummaryBudget(ByVal docDT As DataTable)
        Dim ds As New DsBudget
        Dim dt As DataTable = ds.Tables("dtBudgetReport")
        Dim _docdt As New DataTable
        _docdt = docDT
        Dim item_amount As Double = 0
        For i As Integer = 0 To _docdt.Rows.Count - 1
            Dim dr As DataRow = dt.NewRow
            ' The last input row gets a blank number, so with four rows the numbers are 1, 2, 3
            ' and blank.
            If i <> _docdt.Rows.Count - 1 Then
                dr("no") = i + 1
            Else
                dr("no") = ""
            End If
            _DocNo = ""
            _DocName = _name
            ' Date text is built through getMessage from the long server date, both for the header
            ' field and for each row.
            _ServerDate = getMessage("วันที่ {0}", New Object() {objClass.ConvertLongDate(Dates.DateTime.GetServerDateTime("yyyyMMdd", True))})
            dr("reportheader") = _name
            dr("unitnamethai") = _docdt.Rows(i)("Colunitnamethai").ToString
            dr("unitcode") = _docdt.Rows(i)("ColCode").ToString
            dr("amount") = _docdt.Rows(i)("Colamount").ToString
            dr("balance") = _docdt.Rows(i)("Column1").ToString
            dr("balancetemp") = _docdt.Rows(i)("Column2").ToString
            dr("serverdate") = getMessage("วันที่ {0}", New Object() {objClass.ConvertLongDate(Dates.DateTime.GetServerDateTime("yyyyMMdd", True))})

            dr("borrow") = _docdt.Rows(i)("Colborrow").ToString
            dr("lender") = _docdt.Rows(i)("Collender").ToString
            dr("transferee") = _docdt.Rows(i)("Coltransferee").ToString
            dr("transferor") = _docdt.Rows(i)("Coltransferor").ToString

            dt.Rows.Add(dr)
        Next
        ReportViewer1.LocalReport.ReportPath = My.Application.Info.DirectoryPath & "\Acquisition\Document\RptBudgetYear.rdlc"
        ReportViewer1.LocalReport.DataSources.Clear()
        AddHandler ReportViewer1.LocalReport.SubreportProcessing, AddressOf HeaderSubreportProcessingEventHandler
        ReportViewer1.LocalReport.DataSources.Add(New ReportDataSource("DataSet1", ds.Tables("dtBudgetReport")))

        ReportViewer1.LocalReport.EnableExternalImages = True
        Me.ReportViewer1.RefreshReport()
    End Sub
    ''' <summary>
    ''' Works like SummaryBudget but adds the use, transfer, borrow and total columns and targets
    ''' dtUseBudget. As there, the last row is left unnumbered.
    ''' </summary>
    Private Sub SummaryUseBudget(ByVal docDT As DataTable)
        Dim ds As New DsBudget
        Dim dt As DataTable = ds.Tables("dtUseBudget")

        Dim _docdt As New DataTable
        _docdt = docDT
        Dim item_amount As Double = 0
        For i As Integer = 0 To _docdt.Rows.Count - 1
            Dim dr As DataRow = dt.NewRow
            If i <> _docdt.Rows.Count - 1 Then
                dr("no") = i + 1
            Else
                dr("no") = ""
            End If
            _DocNo = ""
            _DocName = _name
            _ServerDate = getMessage("วันที่ {0}", New Object() {objClass.ConvertLongDate(Dates.DateTime.GetServerDateTime("yyyyMMdd", True))})
            dr("reportheader") = _name
            dr("unitnamethai") = _docdt.Rows(i)("Colunitnamethai").ToString
            dr("unitcode") = _docdt.Rows(i)("ColCode").ToString
            dr("amount") = _docdt.Rows(i)("Colamount").ToString
            dr("balance") = _docdt.Rows(i)("Column1").ToString
            dr("balancetemp") = _docdt.Rows(i)("Column2").ToString
            dr("serverdate") = getMessage("วันที่ {0}", New Object() {objClass.ConvertLongDate(Dates.DateTime.GetServerDateTime("yyyyMMdd", True))})

            dr("use") = _docdt.Rows(i)("Coluse").ToString
            dr("transfer") = _docdt.Rows(i)("Coltransfer").ToString
            dr("borrow") = _docdt.Rows(i)("Colborrow").ToString
            dr("total") = _docdt.Rows(i)("Coltotal").ToString

            dt.Rows.Add(dr)
        Next
        ReportViewer1.LocalReport.ReportPath = My.Application.Info.DirectoryPath & "\Acquisition\Document\RptUseBudget.rdlc"
        ReportViewer1.LocalReport.DataSources.Clear()
        AddHandler ReportViewer1.LocalReport.SubreportProcessing, AddressOf HeaderSubreportProcessingEventHandler
        ' This report expects the data source name dsbudgetreport, not DataSet1; the names must
        ' match the report file.
        ReportViewer1.LocalReport.DataSources.Add(New ReportDataSource("dsbudgetreport", ds.Tables("dtUseBudget")))

        ReportViewer1.LocalReport.EnableExternalImages = True
        Me.ReportViewer1.RefreshReport()
    End Sub
    ''' <summary>
    ''' Lists borrowing records into dtSummaryBorrowing, numbering every row from 1, with no blank
    ''' last number. It takes the date from Colactdate and the document number from ColDOC.
    ''' </summary>
    Private Sub SummaryBorrowDoc(ByVal docDT As DataTable)
        Dim ds As New DsBudget
        Dim dt As DataTable = ds.Tables("dtSummaryBorrowing")

        Dim _docdt As New DataTable
        _docdt = docDT
        For i As Integer = 0 To _docdt.Rows.Count - 1
            Dim dr As DataRow = dt.NewRow
            _DocNo = ""
            _DocName = _name
            _ServerDate = getMessage("วันที่ {0}", New Object() {objClass.ConvertLongDate(Dates.DateTime.GetServerDateTime("yyyyMMdd", True))})

            dr("acqtstdate") = _docdt.Rows(i)("Colactdate").ToString
            dr("serverdate") = getMessage("วันที่ {0}", New Object() {objClass.ConvertLongDate(Dates.DateTime.GetServerDateTime("yyyyMMdd", True))})

            dr("no") = i + 1
            dr("docname") = _name
            dr("borrower") = _docdt.Rows(i)("Colborrower").ToString
            dr("lender") = _docdt.Rows(i)("Collender").ToString
            dr("real") = _docdt.Rows(i)("Colrealamount").ToString
            dr("docno") = _docdt.Rows(i)("ColDOC").ToString
            dt.Rows.Add(dr)
        Next
        Dim objdoc As New DocumentLayout
        objdoc.docPath = My.Application.Info.DirectoryPath & "\Acquisition\Document\RptSummaryBudgetBorrow.rdlc"
        objdoc.Load_Setting()
        objdoc.setDocumentLayout(printDoc, False)
        ReportViewer1.LocalReport.ReportPath = My.Application.Info.DirectoryPath & "\Acquisition\Document\RptSummaryBudgetBorrow.rdlc"
        ReportViewer1.LocalReport.DataSources.Clear()
        AddHandler ReportViewer1.LocalReport.SubreportProcessing, AddressOf HeaderSubreportProcessingEventHandler
        ReportViewer1.LocalReport.DataSources.Add(New ReportDataSource("DataSet1", ds.Tables("dtSummaryBorrowing")))

        ReportViewer1.LocalReport.EnableExternalImages = True
        Me.ReportViewer1.RefreshReport()
    End Sub
    ''' <summary>
    ''' Mirror of SummaryBorrowDoc for transfers: transferee and transferor replace borrower and
    ''' lender, and the output goes to dtSummaryTransfer.
    ''' </summary>
    Private Sub SummaryTransferDoc(ByVal docDT As DataTable)
        Dim ds As New DsBudget
        Dim dt As DataTable = ds.Tables("dtSummaryTransfer")

        Dim _docdt As New DataTable
        _docdt = docDT
        For i As Integer = 0 To _docdt.Rows.Count - 1
            Dim dr As DataRow = dt.NewRow
            _DocNo = ""
            _DocName = _name
            _ServerDate = getMessage("วันที่ {0}", New Object() {objClass.ConvertLongDate(Dates.DateTime.GetServerDateTime("yyyyMMdd", True))})

            dr("acqtstdate") = _docdt.Rows(i)("Colactdate").ToString
            dr("serverdate") = getMessage("วันที่ {0}", New Object() {objClass.ConvertLongDate(Dates.DateTime.GetServerDateTime("yyyyMMdd", True))})

            dr("no") = i + 1
            dr("docname") = _name
            dr("transferee") = _docdt.Rows(i)("Coltransferee").ToString
            dr("transferor") = _docdt.Rows(i)("Coltransferor").ToString
            dr("real") = _docdt.Rows(i)("Colrealamount").ToString
            dr("docno") = _docdt.Rows(i)("ColDOC").ToString
            dt.Rows.Add(dr)
        Next
        Dim objdoc As New DocumentLayout
        objdoc.docPath = My.Application.Info.DirectoryPath & "\Acquisition\Document\RptSummaryBudgetTransfer.rdlc"
        objdoc.Load_Setting()
        objdoc.setDocumentLayout(printDoc, False)
        ReportViewer1.LocalReport.ReportPath = My.Application.Info.DirectoryPath & "\Acquisition\Document\RptSummaryBudgetTransfer.rdlc"
        ReportViewer1.LocalReport.DataSources.Clear()
        AddHandler ReportViewer1.LocalReport.SubreportProcessing, AddressOf HeaderSubreportProcessingEventHandler
        ReportViewer1.LocalReport.DataSources.Add(New ReportDataSource("DataSet1", ds.Tables("dtSummaryTransfer")))

        ReportViewer1.LocalReport.EnableExternalImages = True
        Me.ReportViewer1.RefreshReport()
    End Sub
    ''' <summary>
    ''' Builds a single borrowing letter into dtBorrowing. Letter text, contact details and both
    ''' approvers are copied verbatim, and BORAMOUNT gets the two-decimal format.
    ''' </summary>
    Private Sub BorrowDoc(ByVal docDT As DataTable)
        Dim ds As New DsBudget
        Dim dt As DataTable = ds.Tables("dtBorrowing")

        Dim _docdt As New DataTable
        _docdt = docDT
        For i As Integer = 0 To _docdt.Rows.Count - 1
            Dim dr As DataRow = dt.NewRow
            ' BORID becomes the header document number; with several rows the last row's BORID is
            ' the one printed.
            _DocNo = _docdt.Rows(i)("BORID").ToString
            _DocName = _docdt.Rows(i)("DOCNAME").ToString
            _ServerDate = objClass.ConvertLongDate(Dates.DateTime.GetServerDateTime("yyyyMMdd", True))
            dr("BORID") = _docdt.Rows(i)("BORID").ToString
            dr("BORCODE") = _docdt.Rows(i)("BORCODE").ToString
            dr("BORROWER") = _docdt.Rows(i)("BORROWER").ToString
            dr("LENDER") = _docdt.Rows(i)("LENDER").ToString
            dr("BORDATE") = _docdt.Rows(i)("BORDATE").ToString
            dr("BORTIME") = _docdt.Rows(i)("BORTIME").ToString
            dr("BORAMOUNT") = CDbl(_docdt.Rows(i)("BORAMOUNT").ToString).ToString("#,##0.00")
            dr("BORSTATUS") = _docdt.Rows(i)("BORSTATUS").ToString
            dr("BORTYPE") = _docdt.Rows(i)("BORTYPE").ToString
            dr("OFFICERID") = _docdt.Rows(i)("OFFICERID").ToString
            dr("PAYFLAG") = _docdt.Rows(i)("PAYFLAG").ToString
            dr("serverdate") = objClass.ConvertLongDate(Dates.DateTime.GetServerDateTime("yyyyMMdd", True))

            dr("DOCNAME") = _docdt.Rows(i)("DOCNAME").ToString
            dr("SUBJECT") = _docdt.Rows(i)("SUBJECT").ToString
            dr("BODY") = _docdt.Rows(i)("BODY").ToString
            dr("FOOTER") = _docdt.Rows(i)("FOOTER").ToString
            dr("PATRON") = _docdt.Rows(i)("PATRON").ToString
            dr("POSITION") = _docdt.Rows(i)("POSITION").ToString
            dr("TEL") = _docdt.Rows(i)("TEL").ToString
            dr("FAX") = _docdt.Rows(i)("FAX").ToString
            dr("officername") = _docdt.Rows(i)("officername").ToString

            dr("fromname") = _docdt.Rows(i)("fromname").ToString
            dr("toname") = _docdt.Rows(i)("toname").ToString
            dr("fromapprover") = _docdt.Rows(i)("fromapprover").ToString
            dr("toapprover") = _docdt.Rows(i)("toapprover").ToString

            dt.Rows.Add(dr)
        Next
        ' The borrowing report file lives under the PolicyManagement folder, not the Acquisition
        ' folder used by the other builders.
        Dim objdoc As New DocumentLayout
        objdoc.docPath = My.Application.Info.DirectoryPath & "\PolicyManagement\AcqDocument\RptBorrowingReport.rdlc"
        objdoc.Load_Setting()
        objdoc.setDocumentLayout(printDoc, False)
        ReportViewer1.LocalReport.ReportPath = My.Application.Info.DirectoryPath & "\PolicyManagement\AcqDocument\RptBorrowingReport.rdlc"
        ReportViewer1.LocalReport.DataSources.Clear()
        AddHandler ReportViewer1.LocalReport.SubreportProcessing, AddressOf HeaderSubreportProcessingEventHandler
        ReportViewer1.LocalReport.DataSources.Add(New ReportDataSource("DataSet1", ds.Tables("dtBorrowing")))

        ReportViewer1.LocalReport.EnableExternalImages = True
        Me.ReportViewer1.RefreshReport()
    End Sub
    ''' <summary>
    ''' Builds a single transfer letter into dtTransfer. Code, transferee and transferor are
    ''' prefixed with label text through getMessage before being stored, and TNFAMOUNT is formatted
    ''' with two decimals.
    ''' </summary>
    Private Sub TransferDoc(ByVal docDT As DataTable)
        Dim ds As New DsBudget
        Dim dt As DataTable = ds.Tables("dtTransfer")

        Dim _docdt As New DataTable
        _docdt = docDT
        Dim item_amount As Double = 0
        For i As Integer = 0 To _docdt.Rows.Count - 1
            Dim dr As DataRow = dt.NewRow
            _DocNo = _docdt.Rows(i)("TNFID").ToString
            _DocName = _docdt.Rows(i)("DOCNAME").ToString
            _ServerDate = objClass.ConvertLongDate(Dates.DateTime.GetServerDateTime("yyyyMMdd", True))
            dr("TNFID") = _docdt.Rows(i)("TNFID").ToString
            dr("TNFCODE") = getMessage("เลขที่ใบตรวจรับ {0}", New Object() {_docdt.Rows(i)("TNFCODE").ToString})
            dr("TRANSFEREE") = getMessage("ผู้รับเงินโอน {0}", New Object() {_docdt.Rows(i)("TRANSFEREE").ToString})
            dr("TRANSFEROR") = getMessage("ผู้โอน {0}", New Object() {_docdt.Rows(i)("TRANSFEROR").ToString})

            dr("TNFDATE") = _docdt.Rows(i)("TNFDATE").ToString
            dr("TNFTIME") = _docdt.Rows(i)("TNFTIME").ToString
            dr("TNFAMOUNT") = CDbl(_docdt.Rows(i)("TNFAMOUNT").ToString).ToString("#,##0.00")
            dr("TNFSTATUS") = _docdt.Rows(i)("TNFSTATUS").ToString
            dr("OFFICERID") = _docdt.Rows(i)("OFFICERID").ToString
            dr("serverdate") = objClass.ConvertLongDate(Dates.DateTime.GetServerDateTime("yyyyMMdd", True))
            dr("DOCNAME") = _docdt.Rows(i)("DOCNAME").ToString
            dr("SUBJECT") = _docdt.Rows(i)("SUBJECT").ToString
            dr("BODY") = _docdt.Rows(i)("BODY").ToString
            dr("FOOTER") = _docdt.Rows(i)("FOOTER").ToString
            dr("PATRON") = _docdt.Rows(i)("PATRON").ToString
            dr("POSITION") = _docdt.Rows(i)("POSITION").ToString
            dr("TEL") = _docdt.Rows(i)("TEL").ToString
            dr("FAX") = _docdt.Rows(i)("FAX").ToString
            dr("officername") = _docdt.Rows(i)("officername").ToString

            dr("fromname") = _docdt.Rows(i)("fromname").ToString
            dr("toname") = _docdt.Rows(i)("toname").ToString
            dr("fromapprover") = _docdt.Rows(i)("fromapprover").ToString
            dr("toapprover") = _docdt.Rows(i)("toapprover").ToString

            dt.Rows.Add(dr)
        Next
        ' No DocumentLayout settings are applied before this report, unlike the cancel, borrow and
        ' summary borrow and transfer builders.
        ReportViewer1.LocalReport.ReportPath = My.Application.Info.DirectoryPath & "\PolicyManagement\AcqDocument\RptTransferReport.rdlc"
        ReportViewer1.LocalReport.DataSources.Clear()
        AddHandler ReportViewer1.LocalReport.SubreportProcessing, AddressOf HeaderSubreportProcessingEventHandler
        ' The transfer report's dataset is named dstransfer; binding under another name would
        ' leave the report without data.
        ReportViewer1.LocalReport.DataSources.Add(New ReportDataSource("dstransfer", ds.Tables("dtTransfer")))

        ReportViewer1.LocalReport.EnableExternalImages = True
        Me.ReportViewer1.RefreshReport()
    End Sub

    ''' <summary>
    ''' Refreshes again once the form loads, after the constructor has already set the report and
    ''' data source.
    ''' </summary>
    Private Sub FrmBudgetDoc_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.ReportViewer1.RefreshReport()
    End Sub
    ''' <summary>
    ''' Builds the logo location from the download column of lib_fileurl for the Logo group, matched
    ''' case-insensitively, with /logo.jpg appended. Any error returns an empty string, so the
    ''' header prints without a logo instead of failing.
    ''' </summary>
    Private Function GetPicParameter() As String
        Dim strpic As String = ""
        Dim picPath As String = ""
        Try
            Dim db As New BelsaVik.Database.DbExecute
            strSQL = "select download from lib_fileurl where lower(GROUPNAME)=lower('Logo')"
            picPath = db.GetResult(strSQL)
            strpic = picPath & "/logo.jpg"
        Catch ex As Exception
            strpic = ""
        End Try
        Return strpic
    End Function

    ''' <summary>
    ''' Runs for each subreport the viewer processes and builds a fresh one-row dtHeader from the
    ''' fields the last builder set. The logo query runs again on every call. The data source name
    ''' DataSetHeader must match the subreport's dataset.
    ''' </summary>
    Public Sub HeaderSubreportProcessingEventHandler(ByVal sender As Object, ByVal e As SubreportProcessingEventArgs)
        Dim ds As New DsDocument
        Dim dt As DataTable = ds.Tables("dtHeader")
        Dim _docdt As New DataTable
        Dim dr As DataRow = dt.NewRow
        dr("docname") = _DocName
        dr("docno") = _DocNo
        dr("serverdate") = _ServerDate
        dr("logopath") = GetPicParameter()
        dt.Rows.Add(dr)
        e.DataSources.Add(New ReportDataSource("DataSetHeader", ds.Tables("dtHeader")))
    End Sub
End Class
