' Builds a budget document and shows it in a ReportViewer. A constructor picks one builder from
' the Doc value; the builder copies the caller's DataTable rows into a table of a new DsBudget
' dataset, formatting or templating some values. It then loads the page layout and binds the table
' to a matching .rdlc report. While filling rows, every builder also sets _DocName, _DocNo and
' _ServerDate. HeaderSubreportProcessingEventHandler reads these later, when the header subreport
' renders, so a builder must run before the report is processed. The header also gets a logo path
' that is queried from the database on every subreport request.
Imports BelsaVik.Report
Imports PolicyManagement.DocumentLayout
Imports BelsaVik.Database

Public Class FrmBudgetDoc
    Private Const FormID As Integer = 144
    ''' <summary>
    ''' Used only for ConvertLongDate, which turns the server date (requested as yyyyMMdd) into the
    ''' long date text printed on documents and headers.
    ''' </summary>
    Private objClass As New AcqClass
    ''' <summary>
    ''' Report title from the second constructor. Builders copy it into row columns and into the
    ''' header's document name. It stays empty when the first constructor is used.
    ''' </summary>
    Dim _name As String = ""
    Private _doctype As Doc
    ''' <summary>
    ''' Holds the last query built by GetPicParameter, overwritten on each header request.
    ''' </summary>
    Dim strSQL As String = ""
    ''' <summary>
    ''' These three values are passed to loadFtpPath in both constructors before any builder runs.
    ''' </summary>
    Dim picPath As String = ""
    Dim picUsername As String = ""
    Dim picPwd As String = ""
    ''' <summary>
    ''' The first constructor handles transfer, borrow and cancel. The second handles summary, use,
    ''' transfer and borrow. Any other value matches no Case, so no builder runs and the viewer gets
    ''' only its display mode.
    ''' </summary>
    Enum Doc
        transfer
        borrow
        cancel
        summary
        use
    End Enum
    ''' <summary>
    ''' Header values shared with the subreport handler. Builders assign them inside their row
    ''' loops, so the header shows whatever the last input row produced, and they stay empty if the
    ''' input has no rows.
    ''' </summary>
    Dim _DocNo As String = ""
    Dim _DocName As String = ""
    Dim _ServerDate As String = ""
    ''' <summary>
    ''' Single-document constructor. docDT must have at least one row with a docname column, because
    ''' the title is read from Rows(0) before dispatch; an empty table throws here.
    ''' </summary>
    Sub New(type As PolicyManagement.FrmBudgetDoc.Doc, docDT As DataTable)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        _doctype = type
        ' Called before any report is built, so it runs even when the Select below matches no
        ' case.
        BelsaVik.PicParameter.loadFtpPath("4", False, picPath, picUsername, picPwd, "")
        Me.Text = docDT.Rows(0)("docname").ToString
        ' Only the transfer and borrow builders take _DocName from the data; Cancel_Doc builds its
        ' own title.
        Select Case _doctype
            Case FrmBudgetDoc.Doc.transfer
                TransferDoc(docDT)
            Case FrmBudgetDoc.Doc.borrow
                BorrowDoc(docDT)
            Case Doc.cancel
                Cancel_Doc(docDT)
        End Select

        ' Set after the builder has bound the report, so the viewer opens straight into page
        ' layout.
        ReportViewer1.SetDisplayMode(Microsoft.Reporting.WinForms.DisplayMode.PrintLayout)


    End Sub
    ''' <summary>
    ''' Summary constructor. _name is stored before dispatch because every summary builder copies it
    ''' into rows and into the header.
    ''' </summary>
    Sub New(budget As DataTable, reportname As String, ByVal type As Doc)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        Me.Text = reportname
        _name = reportname
        BelsaVik.PicParameter.loadFtpPath("4", False, picPath, picUsername, picPwd, "")
        Select Case type
            Case Doc.summary
                SummaryBudget(budget)
            Case Doc.use
                SummaryUseBudget(budget)
            Case FrmBudgetDoc.Doc.transfer
                SummaryTransferDoc(budget)
            Case FrmBudgetDoc.Doc.borrow
                SummaryBorrowDoc(budget)
        End Select

        ReportViewer1.SetDisplayMode(Microsoft.Reporting.WinForms.DisplayMode.PrintLayout)


    End Sub

    ''' <summary>
    ''' One cancel row per input row, numbered from 1. Each row needs year, unitnamethai, TITLE,
    ''' isbn, price, netprice, discount, qty, pcsdetailthai and ACQTYPEDESC. The header title is
    ''' built from the year of the last row processed.
    ''' </summary>
    Private Sub Cancel_Doc(docDT As DataTable)
        Dim ds As New DsBudget
        Dim dt As DataTable = ds.Tables("dtCancel")
        Dim dtDetail As New DataTable
        dtDetail = docDT
        Dim total As Double = 0
        For i As Integer = 0 To dtDetail.Rows.Count - 1

            Dim dr As DataRow = dt.NewRow
            _DocNo = ""
            ' getMessage fills {0} with the year, so the header and each row carry the same title
            ' text.
            _DocName = getMessage("รายการรอเคลียร์เพื่อปิดงบประมาณ ปีงบประมาณ {0}", dtDetail.Rows(i)("year").ToString)
            ' Server time is requested twice per row, here and for the serverdate column, so the
            ' values can differ if a loop crosses midnight.
            _ServerDate = objClass.ConvertLongDate(BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd", True))
            dr("no") = i + 1
            dr("docname") = getMessage("รายการรอเคลียร์เพื่อปิดงบประมาณ ปีงบประมาณ {0}", dtDetail.Rows(i)("year").ToString)
            dr("unitname") = dtDetail.Rows(i)("unitnamethai").ToString
            dr("itemTitle") = dtDetail.Rows(i)("TITLE").ToString
            dr("isbn") = dtDetail.Rows(i)("isbn").ToString
            ' CDbl on the text of the value throws InvalidCastException when the column is empty
            ' or DBNull (ToString gives an empty string). Values are shown with grouping and two
            ' decimals, e.g. 1234.5 becomes "1,234.50".
            dr("price") = CDbl(dtDetail.Rows(i)("price").ToString).ToString("#,##0.00")
            dr("netprice") = CDbl(dtDetail.Rows(i)("netprice").ToString).ToString("#,##0.00")
            dr("discount") = CDbl(dtDetail.Rows(i)("discount").ToString).ToString("#,##0.00")
            dr("quantity") = dtDetail.Rows(i)("qty").ToString
            dr("serverdate") = objClass.ConvertLongDate(BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd", True))
            ' Line total is qty times netprice. Val reads the leading number of qty and gives 0
            ' for text it cannot read, while CDbl still throws on bad netprice. Example: qty "3",
            ' netprice "150.5" gives 451.5, shown as "451.50".
            dr("total") = (Val(dtDetail.Rows(i)("qty").ToString) * CDbl(dtDetail.Rows(i)("netprice").ToString)).ToString("#,##0.00")
            dr("pcsdetailthai") = dtDetail.Rows(i)("pcsdetailthai").ToString
            dr("ACQTYPEDESC") = dtDetail.Rows(i)("ACQTYPEDESC").ToString
            dt.Rows.Add(dr)
        Next
        ' The layout object reads settings stored for this .rdlc path and applies them to
        ' printDoc, so the path must match the report path set below.
        Dim docLayout As New DocumentLayout
        docLayout.docPath = My.Application.Info.DirectoryPath & "\PolicyManagement\AcqDocument\RptCancel.rdlc"
        docLayout.Load_Setting()
        docLayout.setDocumentLayout(printDoc, False)
        ReportViewer1.LocalReport.ReportPath = My.Application.Info.DirectoryPath & "\PolicyManagement\AcqDocument\RptCancel.rdlc"
        ReportViewer1.LocalReport.DataSources.Clear()
        ' The handler supplies the header dataset for any subreport in the .rdlc. Without it the
        ' header subreport has no data source.
        AddHandler ReportViewer1.LocalReport.SubreportProcessing, AddressOf HeaderSubreportProcessingEventHandler
        ' "DataSet1" must match the dataset name declared inside RptCancel.rdlc, or rendering
        ' fails.
        ReportViewer1.LocalReport.DataSources.Add(New Microsoft.Reporting.WinForms.ReportDataSource("DataSet1", ds.Tables("dtCancel")))
        ' Needed so the report can load the logo from the external path the header handler
        ' provides.
        ReportViewer1.LocalReport.EnableExternalImages = True
        ReportViewer1.RefreshReport()
    End Sub

    ''' <summary>
    ''' Budget summary. The caller's columns Colunitnamethai, ColCode, Colamount, Column1, Column2,
    ''' Colborrow, Collender, Coltransferee and Coltransferor map to the report columns. The last
    ''' input row is left unnumbered.
    ''' </summary>
    Private Sub SummaryBudget(docDT As DataTable)
        Dim ds As New DsBudget
        Dim dt As DataTable = ds.Tables("dtBudgetReport")
        Dim dtDetail As New DataTable
        dtDetail = docDT
        Dim total As Double = 0
        For i As Integer = 0 To dtDetail.Rows.Count - 1

            Dim dr As DataRow = dt.NewRow
            ' Every row but the last gets a sequence number. With four rows the numbers are 1, 2,
            ' 3 and blank; with a single row that row is blank.
            If i <> dtDetail.Rows.Count - 1 Then
                dr("no") = i + 1
            Else
                dr("no") = ""
            End If

            _DocNo = ""
            _DocName = _name
            ' The header date is wrapped in the same getMessage date template that the serverdate
            ' column uses below.
            _ServerDate = getMessage("วันที่ {0}", objClass.ConvertLongDate(BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd", True)))
            dr("reportheader") = _name
            dr("unitnamethai") = dtDetail.Rows(i)("Colunitnamethai").ToString
            dr("unitcode") = dtDetail.Rows(i)("ColCode").ToString
            dr("amount") = dtDetail.Rows(i)("Colamount").ToString
            ' Column1 and Column2 are positional names from the caller's table and feed balance
            ' and balancetemp. Their order must stay in step with the caller.
            dr("balance") = dtDetail.Rows(i)("Column1").ToString
            dr("balancetemp") = dtDetail.Rows(i)("Column2").ToString

            dr("serverdate") = getMessage("วันที่ {0}", objClass.ConvertLongDate(BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd", True)))
            dr("borrow") = dtDetail.Rows(i)("Colborrow").ToString
            dr("lender") = dtDetail.Rows(i)("Collender").ToString
            dr("transferee") = dtDetail.Rows(i)("Coltransferee").ToString
            dr("transferor") = dtDetail.Rows(i)("Coltransferor").ToString
            dt.Rows.Add(dr)
        Next
        Dim docLayout As New DocumentLayout
        docLayout.docPath = My.Application.Info.DirectoryPath & "\PolicyManagement\AcqDocument\RptBudgetReport.rdlc"
        docLayout.Load_Setting()
        docLayout.setDocumentLayout(printDoc, False)
        ReportViewer1.LocalReport.ReportPath = My.Application.Info.DirectoryPath & "\PolicyManagement\AcqDocument\RptBudgetReport.rdlc"
        ReportViewer1.LocalReport.DataSources.Clear()
        AddHandler ReportViewer1.LocalReport.SubreportProcessing, AddressOf HeaderSubreportProcessingEventHandler
        ReportViewer1.LocalReport.DataSources.Add(New Microsoft.Reporting.WinForms.ReportDataSource("DataSet1", ds.Tables("dtBudgetReport")))
        ReportViewer1.LocalReport.EnableExternalImages = True
        ReportViewer1.RefreshReport()
    End Sub
    ''' <summary>
    ''' Budget-usage summary. It follows the same pattern as SummaryBudget, including the blank
    ''' number on the last row, but fills use, transfer, borrow and total from Coluse, Coltransfer,
    ''' Colborrow and Coltotal.
    ''' </summary>
    Private Sub SummaryUseBudget(docDT As DataTable)
        Dim ds As New DsBudget
        Dim dt As DataTable = ds.Tables("dtUseBudget")
        Dim dtDetail As New DataTable
        dtDetail = docDT
        Dim total As Double = 0
        For i As Integer = 0 To dtDetail.Rows.Count - 1

            Dim dr As DataRow = dt.NewRow
            ' Same numbering as SummaryBudget: the last input row gets an empty "no".
            If i <> dtDetail.Rows.Count - 1 Then
                dr("no") = i + 1
            Else
                dr("no") = ""
            End If

            _DocNo = ""
            _DocName = _name
            _ServerDate = getMessage("วันที่ {0}", objClass.ConvertLongDate(BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd", True)))
            dr("reportheader") = _name
            dr("unitnamethai") = dtDetail.Rows(i)("Colunitnamethai").ToString
            dr("unitcode") = dtDetail.Rows(i)("ColCode").ToString
            dr("amount") = dtDetail.Rows(i)("Colamount").ToString
            dr("balance") = dtDetail.Rows(i)("Column1").ToString
            dr("balancetemp") = dtDetail.Rows(i)("Column2").ToString
            dr("serverdate") = getMessage("วันที่ {0}", objClass.ConvertLongDate(BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd", True)))
            dr("use") = dtDetail.Rows(i)("Coluse").ToString
            dr("transfer") = dtDetail.Rows(i)("Coltransfer").ToString
            dr("borrow") = dtDetail.Rows(i)("Colborrow").ToString
            dr("total") = dtDetail.Rows(i)("Coltotal").ToString
            dt.Rows.Add(dr)
        Next
        Dim docLayout As New DocumentLayout
        docLayout.docPath = My.Application.Info.DirectoryPath & "\PolicyManagement\AcqDocument\RptUseBudgetReport.rdlc"
        docLayout.Load_Setting()
        docLayout.setDocumentLayout(printDoc, False)
        ReportViewer1.LocalReport.ReportPath = My.Application.Info.DirectoryPath & "\PolicyManagement\AcqDocument\RptUseBudgetReport.rdlc"
        ReportViewer1.LocalReport.DataSources.Clear()
        ' Header data comes from the same handler, so the header shows _name and the templated
        ' date set in the loop.
        AddHandler ReportViewer1.LocalReport.SubreportProcessing, AddressOf HeaderSubreportProcessingEventHandler
        ReportViewer1.LocalReport.DataSources.Add(New Microsoft.Reporting.WinForms.ReportDataSource("DataSet1", ds.Tables("dtUseBudget")))
        ReportViewer1.LocalReport.EnableExternalImages = True
        ReportViewer1.RefreshReport()
    End Sub

    ''' <summary>
    ''' Borrowing summary. Unlike the budget summaries, every row is numbered from 1, and values are
    ''' copied as text without numeric formatting. That includes Colrealamount, so bad amounts do
    ''' not throw here.
    ''' </summary>
    Private Sub SummaryBorrowDoc(ByVal docDT As DataTable)
        Dim ds As New DsBudget
        Dim dt As DataTable = ds.Tables("dtSummaryBorrowing")
        Dim dtDetail As New DataTable
        dtDetail = docDT
        For i As Integer = 0 To dtDetail.Rows.Count - 1

            Dim dr As DataRow = dt.NewRow

            _DocNo = ""
            _DocName = _name
            _ServerDate = getMessage("วันที่ {0}", objClass.ConvertLongDate(BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd", True)))
            ' The caller's Colactdate feeds the acqtstdate column of the report table.
            dr("acqtstdate") = dtDetail.Rows(i)("Colactdate").ToString
            dr("serverdate") = getMessage("วันที่ {0}", objClass.ConvertLongDate(BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd", True)))
            dr("no") = i + 1
            dr("docname") = _name
            dr("borrower") = dtDetail.Rows(i)("Colborrower").ToString
            dr("lender") = dtDetail.Rows(i)("Collender").ToString
            dr("real") = dtDetail.Rows(i)("Colrealamount").ToString
            dr("docno") = dtDetail.Rows(i)("ColDOC").ToString
            dt.Rows.Add(dr)
        Next
        Dim docLayout As New DocumentLayout
        docLayout.docPath = My.Application.Info.DirectoryPath & "\PolicyManagement\AcqDocument\RptSummaryBorrowing.rdlc"
        docLayout.Load_Setting()
        docLayout.setDocumentLayout(printDoc, False)
        ReportViewer1.LocalReport.ReportPath = My.Application.Info.DirectoryPath & "\PolicyManagement\AcqDocument\RptSummaryBorrowing.rdlc"
        ReportViewer1.LocalReport.DataSources.Clear()
        AddHandler ReportViewer1.LocalReport.SubreportProcessing, AddressOf HeaderSubreportProcessingEventHandler
        ' Bound as "DataSet1", which must match the dataset name in RptSummaryBorrowing.rdlc.
        ReportViewer1.LocalReport.DataSources.Add(New Microsoft.Reporting.WinForms.ReportDataSource("DataSet1", ds.Tables("dtSummaryBorrowing")))
        ReportViewer1.LocalReport.EnableExternalImages = True
        ReportViewer1.RefreshReport()

    End Sub
    ''' <summary>
    ''' Transfer summary, parallel to SummaryBorrowDoc: every row is numbered, and transferee and
    ''' transferor replace borrower and lender.
    ''' </summary>
    Private Sub SummaryTransferDoc(ByVal docDT As DataTable)
        Dim ds As New DsBudget
        Dim dt As DataTable = ds.Tables("dtSummaryTransfer")
        Dim dtDetail As New DataTable
        dtDetail = docDT
        For i As Integer = 0 To dtDetail.Rows.Count - 1

            Dim dr As DataRow = dt.NewRow

            _DocNo = ""
            _DocName = _name
            _ServerDate = getMessage("วันที่ {0}", objClass.ConvertLongDate(BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd", True)))
            dr("acqtstdate") = dtDetail.Rows(i)("Colactdate").ToString
            dr("serverdate") = getMessage("วันที่ {0}", objClass.ConvertLongDate(BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd", True)))
            dr("no") = i + 1
            dr("docname") = _name
            dr("transferee") = dtDetail.Rows(i)("Coltransferee").ToString
            dr("transferor") = dtDetail.Rows(i)("Coltransferor").ToString
            ' Amounts are copied as given, so any formatting must already be in Colrealamount.
            dr("real") = dtDetail.Rows(i)("Colrealamount").ToString
            dr("docno") = dtDetail.Rows(i)("ColDOC").ToString
            dt.Rows.Add(dr)
        Next
        Dim docLayout As New DocumentLayout
        docLayout.docPath = My.Application.Info.DirectoryPath & "\PolicyManagement\AcqDocument\RptSummaryTransfer.rdlc"
        docLayout.Load_Setting()
        docLayout.setDocumentLayout(printDoc, False)
        ReportViewer1.LocalReport.ReportPath = My.Application.Info.DirectoryPath & "\PolicyManagement\AcqDocument\RptSummaryTransfer.rdlc"
        ReportViewer1.LocalReport.DataSources.Clear()
        AddHandler ReportViewer1.LocalReport.SubreportProcessing, AddressOf HeaderSubreportProcessingEventHandler
        ReportViewer1.LocalReport.DataSources.Add(New Microsoft.Reporting.WinForms.ReportDataSource("DataSet1", ds.Tables("dtSummaryTransfer")))
        ReportViewer1.LocalReport.EnableExternalImages = True
        ReportViewer1.RefreshReport()

    End Sub

    ''' <summary>
    ''' Borrow document. Each input row becomes one report row with letter parts (subject, body,
    ''' footer, approvers). The header number is "การยืมเลขที่ " followed by BORID, taken from the
    ''' last row.
    ''' </summary>
    Private Sub BorrowDoc(ByVal docDT As DataTable)
        Dim ds As New DsBudget
        Dim dt As DataTable = ds.Tables("dtBorrowing")
        Dim dtDetail As New DataTable
        dtDetail = docDT
        For i As Integer = 0 To dtDetail.Rows.Count - 1

            Dim dr As DataRow = dt.NewRow
            _DocNo = "การยืมเลขที่ " & dtDetail.Rows(i)("BORID").ToString
            _DocName = dtDetail.Rows(i)("DOCNAME").ToString
            _ServerDate = objClass.ConvertLongDate(BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd", True))
            dr("BORID") = dtDetail.Rows(i)("BORID").ToString
            dr("BORCODE") = dtDetail.Rows(i)("BORCODE").ToString
            dr("BORROWER") = dtDetail.Rows(i)("BORROWER").ToString
            dr("LENDER") = dtDetail.Rows(i)("LENDER").ToString
            dr("BORDATE") = dtDetail.Rows(i)("BORDATE").ToString
            dr("BORTIME") = dtDetail.Rows(i)("BORTIME").ToString
            ' Only BORAMOUNT is parsed and formatted; it throws if the value is empty or not
            ' numeric.
            dr("BORAMOUNT") = CDbl(dtDetail.Rows(i)("BORAMOUNT").ToString).ToString("#,##0.00")
            dr("BORSTATUS") = dtDetail.Rows(i)("BORSTATUS").ToString
            dr("BORTYPE") = dtDetail.Rows(i)("BORTYPE").ToString
            dr("OFFICERID") = dtDetail.Rows(i)("OFFICERID").ToString
            dr("PAYFLAG") = dtDetail.Rows(i)("PAYFLAG").ToString
            dr("serverdate") = objClass.ConvertLongDate(BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd", True))
            dr("DOCNAME") = dtDetail.Rows(i)("DOCNAME").ToString
            dr("SUBJECT") = dtDetail.Rows(i)("SUBJECT").ToString
            dr("BODY") = dtDetail.Rows(i)("BODY").ToString
            dr("FOOTER") = dtDetail.Rows(i)("FOOTER").ToString
            dr("PATRON") = dtDetail.Rows(i)("PATRON").ToString
            dr("POSITION") = dtDetail.Rows(i)("POSITION").ToString
            dr("TEL") = dtDetail.Rows(i)("TEL").ToString
            dr("FAX") = dtDetail.Rows(i)("FAX").ToString
            dr("officername") = dtDetail.Rows(i)("officername").ToString
            dr("fromname") = dtDetail.Rows(i)("fromname").ToString
            dr("toname") = dtDetail.Rows(i)("toname").ToString
            dr("fromapprover") = dtDetail.Rows(i)("fromapprover").ToString
            dr("toapprover") = dtDetail.Rows(i)("toapprover").ToString
            dt.Rows.Add(dr)
        Next
        Dim docLayout As New DocumentLayout
        docLayout.docPath = My.Application.Info.DirectoryPath & "\PolicyManagement\AcqDocument\RptBorrowBudget.rdlc"
        docLayout.Load_Setting()
        docLayout.setDocumentLayout(printDoc, False)
        ReportViewer1.LocalReport.ReportPath = My.Application.Info.DirectoryPath & "\PolicyManagement\AcqDocument\RptBorrowBudget.rdlc"
        ReportViewer1.LocalReport.DataSources.Clear()
        AddHandler ReportViewer1.LocalReport.SubreportProcessing, AddressOf HeaderSubreportProcessingEventHandler
        ' This report's dataset is named "dsBorrow", not "DataSet1", and the name must match
        ' RptBorrowBudget.rdlc.
        ReportViewer1.LocalReport.DataSources.Add(New Microsoft.Reporting.WinForms.ReportDataSource("dsBorrow", ds.Tables("dtBorrowing")))
        ReportViewer1.LocalReport.EnableExternalImages = True
        ReportViewer1.RefreshReport()

    End Sub

    ''' <summary>
    ''' Transfer document, parallel to BorrowDoc. It uses TNFID for the header number, and TNFCODE,
    ''' TRANSFEREE and TRANSFEROR are placed into labelled getMessage templates rather than copied
    ''' raw.
    ''' </summary>
    Private Sub TransferDoc(ByVal docDT As DataTable)
        Dim ds As New DsBudget
        Dim dt As DataTable = ds.Tables("dtTransfer")
        Dim dtDetail As New DataTable
        dtDetail = docDT
        Dim total As Double = 0
        For i As Integer = 0 To dtDetail.Rows.Count - 1

            Dim dr As DataRow = dt.NewRow
            _DocNo = "การโอนเลขที่ " & dtDetail.Rows(i)("TNFID").ToString
            _DocName = dtDetail.Rows(i)("DOCNAME").ToString
            _ServerDate = objClass.ConvertLongDate(BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd", True))
            dr("TNFID") = dtDetail.Rows(i)("TNFID").ToString
            ' The stored value becomes the filled template text, so the .rdlc prints label and
            ' value together.
            dr("TNFCODE") = getMessage("เลขที่ใบตรวจรับ {0}", dtDetail.Rows(i)("TNFCODE").ToString)
            dr("TRANSFEREE") = getMessage("ผู้รับเงินโอน {0}", dtDetail.Rows(i)("TRANSFEREE").ToString)
            dr("TRANSFEROR") = getMessage("ผู้โอน {0}", dtDetail.Rows(i)("TRANSFEROR").ToString)
            dr("TNFDATE") = dtDetail.Rows(i)("TNFDATE").ToString
            dr("TNFTIME") = dtDetail.Rows(i)("TNFTIME").ToString
            ' Only TNFAMOUNT is parsed, as "#,##0.00", and it throws on empty or non-numeric
            ' input.
            dr("TNFAMOUNT") = CDbl(dtDetail.Rows(i)("TNFAMOUNT").ToString).ToString("#,##0.00")
            dr("TNFSTATUS") = dtDetail.Rows(i)("TNFSTATUS").ToString
            dr("OFFICERID") = dtDetail.Rows(i)("OFFICERID").ToString
            dr("serverdate") = objClass.ConvertLongDate(BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd", True))
            dr("DOCNAME") = dtDetail.Rows(i)("DOCNAME").ToString
            dr("SUBJECT") = dtDetail.Rows(i)("SUBJECT").ToString
            dr("BODY") = dtDetail.Rows(i)("BODY").ToString
            dr("FOOTER") = dtDetail.Rows(i)("FOOTER").ToString
            dr("PATRON") = dtDetail.Rows(i)("PATRON").ToString
            dr("POSITION") = dtDetail.Rows(i)("POSITION").ToString
            dr("TEL") = dtDetail.Rows(i)("TEL").ToString
            dr("FAX") = dtDetail.Rows(i)("FAX").ToString
            dr("officername") = dtDetail.Rows(i)("officername").ToString
            dr("fromname") = dtDetail.Rows(i)("fromname").ToString
            dr("toname") = dtDetail.Rows(i)("toname").ToString
            dr("fromapprover") = dtDetail.Rows(i)("fromapprover").ToString
            dr("toapprover") = dtDetail.Rows(i)("toapprover").ToString
            dt.Rows.Add(dr)
        Next
        Dim docLayout As New DocumentLayout
        docLayout.docPath = My.Application.Info.DirectoryPath & "\PolicyManagement\AcqDocument\RptTransferBudget.rdlc"
        docLayout.Load_Setting()
        docLayout.setDocumentLayout(printDoc, False)
        ReportViewer1.LocalReport.ReportPath = My.Application.Info.DirectoryPath & "\PolicyManagement\AcqDocument\RptTransferBudget.rdlc"
        ReportViewer1.LocalReport.DataSources.Clear()
        AddHandler ReportViewer1.LocalReport.SubreportProcessing, AddressOf HeaderSubreportProcessingEventHandler
        ' The dataset name "dstransfer" must match RptTransferBudget.rdlc.
        ReportViewer1.LocalReport.DataSources.Add(New Microsoft.Reporting.WinForms.ReportDataSource("dstransfer", ds.Tables("dtTransfer")))
        ReportViewer1.LocalReport.EnableExternalImages = True
        ReportViewer1.RefreshReport()

    End Sub


    ''' <summary>
    ''' The constructor already bound and refreshed the report, and this renders it again once the
    ''' form is shown.
    ''' </summary>
    Private Sub FrmBudgetDoc_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Me.ReportViewer1.RefreshReport()
    End Sub

    ''' <summary>
    ''' Builds the logo location from the download value of the lib_fileurl row whose group name
    ''' equals Logo, ignoring case, with "/logo.jpg" appended. Any exception from the query turns
    ''' into an empty string, so the header renders without a logo instead of failing.
    ''' </summary>
    Private Function GetPicParameter() As String
        Dim rtn As String = ""
        Dim strGroup As String = ""

        Try
            Dim objExec As New DbExecute
            ' Built as a literal string with no user input, and stored in the shared strSQL field.
            Me.strSQL = "select download from lib_fileurl where lower(GROUPNAME)=lower('Logo')"
            strGroup = objExec.GetResult(Me.strSQL)
            rtn = strGroup & "/logo.jpg"
        Catch ex As Exception
            rtn = ""
        End Try
        Return rtn
    End Function 'GetPicParameter

    ''' <summary>
    ''' Runs for each subreport processing request, and for each one it builds a fresh one-row
    ''' header table from the shared fields. It adds that table without checking which subreport
    ''' asked, so every subreport receives "DataSetHeader".
    ''' </summary>
    Sub HeaderSubreportProcessingEventHandler(ByVal sender As Object, ByVal e As Microsoft.Reporting.WinForms.SubreportProcessingEventArgs)

        Dim ds As New DSDocument
        Dim dt As DataTable = ds.Tables("dtHeader")
        Dim dtDetail As New DataTable
        Dim dr As DataRow = dt.NewRow
        dr("docname") = _DocName
        dr("docno") = _DocNo
        dr("serverdate") = _ServerDate
        ' The database is queried for every subreport request, not once per form.
        dr("logopath") = GetPicParameter()
        dt.Rows.Add(dr)
        ' "DataSetHeader" must match the dataset name in the header subreport's .rdlc.
        e.DataSources.Add(New Microsoft.Reporting.WinForms.ReportDataSource("DataSetHeader", ds.Tables("dtHeader")))
    End Sub
End Class
