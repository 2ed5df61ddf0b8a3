' Shows circulation documents in a ReportViewer (checkout and return lists, lost-item notices,
' warning letters, Document Delivery lists, in-transit and delivery slips), or prints a checkout
' slip. The main constructor stores a type keyword and a source DataTable. Refresh uppercases the
' keyword and calls one builder, which usually copies docDT rows into a table of the typed dataset
' dsCir, formats the dates, points the viewer at an rdlc under the application's
' Circulation\Document folder, registers the data source and re-renders. A handler wired in the
' constructor supplies the one-row header table whenever a report's header subreport asks for
' data. Within this class the builders are called only from Refresh, so Load on its own renders
' whatever the viewer already holds.
Imports BelsaVik
Imports System.Globalization
Imports System.Threading
Imports Microsoft.Reporting.WinForms
Partial Public Class FrmCirDoc
    Inherits BelsaVik._inheritForm
    Const FormID As Integer = 0
    ''' <summary>
    ''' Source rows handed to the constructor; kept so each Refresh can rebuild the document from
    ''' the same data.
    ''' </summary>
    Dim DocTable As DataTable
    ''' <summary>
    ''' Document keyword chosen by the caller; Refresh compares it after UCase, so letter case does
    ''' not matter.
    ''' </summary>
    Dim type As String
    Dim objcirdoc As Cirdocument
    ''' <summary>
    ''' The image parameter is accepted but plays no part in building any document in the code
    ''' shown.
    ''' </summary>
    Public Sub New(ByVal type As String, ByVal docDT As DataTable, Optional ByVal image As Image = Nothing)
        InitializeComponent()
        Me.type = type
        Me.DocTable = docDT
        ' Attached once: Refresh may rebuild the document, and only reports with a header
        ' subreport raise SubreportProcessing.
        AddHandler Me.ReportViewer1.LocalReport.SubreportProcessing, AddressOf Me.HeaderSubreportProcessingEventHandler
    End Sub

    ''' <summary>
    ''' Load only re-renders the viewer. The report path and data sources are set by the builders,
    ''' and here only Refresh calls them.
    ''' </summary>
    Private Sub FrmCirDoc_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.ReportViewer1.RefreshReport()
    End Sub

    ''' <summary>
    ''' Dispatcher for the documents. Each builder sets its own report path and data sources and
    ''' calls RefreshReport itself.
    ''' </summary>
    Public Overrides Sub Refresh()
        MyBase.Refresh()
        ' Uppercasing lets "checkout", "Checkout" and "CHECKOUT" all reach the same case.
        Dim UtypeL As String = UCase(Me.type)
        Select Case UtypeL
            Case "LOST"
                LostDocument(Me.DocTable)
            Case "CHECKOUT"
                CheckoutList(Me.DocTable)
            Case "CHECKOUTSLIP"
                CheckoutListSLIP(Me.DocTable)
            Case "CHECKOUTHISTORY"
                Checkouthistory(Me.DocTable)
            Case "BOOKDROP"
                Bookdrop(Me.DocTable)
            Case "WARNINGRFINE"
                WarningRFine(Me.DocTable)
            Case "WARNINGLOST"
                WarningLost(Me.DocTable)
            Case "WARNINGOVERDUE"
                WarningOverdue(Me.DocTable)
            Case "DDDOCGRPBYDDLOCATION"
                Me.DDDOCGRPBYDDLOCATION(Me.DocTable)
            Case "DELIVERYDOCUMENT"
                Me.DELIVERYDOCUMENT(Me.DocTable)
            Case "DDLIST"
                Me.DDList(Me.DocTable)
            Case "RETURN"
                ReturnList(Me.DocTable)
            Case "INTRANSITITEM"
                Me.InTransitItem(Me.DocTable)
            Case "RDDELIVERY"
                Me.RdDelivery(Me.DocTable)
            ' An unknown keyword builds nothing, and the viewer is refreshed with whatever report
            ' it already held.
            Case Else
        End Select
        ' A second render after the builder, which has already refreshed. For CHECKOUTSLIP, which
        ' prints instead of loading a report, this renders the viewer's previous state.
        Me.ReportViewer1.RefreshReport()
    End Sub
    ''' <summary>
    ''' Report-id constructor. It stores no type or table and attaches no subreport handler, so
    ''' Refresh would find neither a keyword nor data to work from.
    ''' </summary>
    Public Sub New(ByVal rptID As Integer)
        InitializeComponent()
        ' Only id 11 returns quietly after InitializeComponent. Every other id falls through to
        ' the message box.
        Select Case rptID
            Case 11
                Exit Sub
        End Select
        ' Shown while the form is still being constructed, before the caller can display it.
        MessageBox.Show(getMessage("โปรดระบุรายการที่ต้องการ"))
    End Sub
    ''' <summary>
    ''' Builds a one-row header table each time a subreport asks for data. The table and source name
    ''' "datasetheader" must match the subreport's dataset. logopath is a file path, which the
    ''' report can load only because the builders of reports with this subreport also set
    ''' EnableExternalImages.
    ''' </summary>
    Public Sub HeaderSubreportProcessingEventHandler(ByVal sender As Object, ByVal e As SubreportProcessingEventArgs)
        ' A new DataSet and table are created on every event, so each subreport instance gets its
        ' own copy of the header.
        Dim ds As DataSet = New DataSet
        Dim dtHeader As DataTable = New DataTable("datasetheader")
        dtHeader.Columns.Add("nameL1", GetType(String))
        dtHeader.Columns.Add("nameL2", GetType(String))
        dtHeader.Columns.Add("nameL3", GetType(String))
        dtHeader.Columns.Add("logopath", GetType(String))
        ' A fresh ReportHeaderData is read on each call. The header lines and logo path come from
        ' it at render time, not when the form was built.
        Dim obj As ReportHeaderData = New ReportHeaderData
        Dim dr As DataRow = dtHeader.NewRow()
        dr("nameL1") = obj.Line1
        dr("nameL2") = obj.Line2
        dr("nameL3") = obj.Line3
        dr("logopath") = obj.LogoImg
        dtHeader.Rows.Add(dr)
        ds.Tables.Add(dtHeader)
        e.DataSources.Add(New Microsoft.Reporting.WinForms.ReportDataSource("datasetheader", ds.Tables("datasetheader")))
    End Sub
    ''' <summary>
    ''' Requires at least one row, because the agencies text comes from row 0. For an empty docDT,
    ''' Rows(0) throws before any report is set.
    ''' </summary>
    Sub CheckoutList(ByVal docDT As DataTable)
        Dim ds As New dsCir
        Dim dtChk As DataTable = ds.Tables("dtcheckout")
        Dim officername As String = CirUtil.GetOfficerName(CirMod.UserOfficer)
        Dim locationname As String = CirUtil.GetLocationName(Library.LibConfig.LocationID)
        ' A blank location name becomes "-", so the report never shows an empty location field.
        If locationname = "" Then locationname = "-"
        ' The print date is formatted with the UI culture's calendar and month names as two-digit
        ' day, abbreviated month and four-digit year. Under th-TH this gives a Buddhist-era year.
        Dim printdate As String = CirMod.dateserver.ToString("dd MMM yyyy", System.Threading.Thread.CurrentThread.CurrentUICulture)
        Dim locationtel As String = CirUtil.GetLocationTel(Library.LibConfig.LocationID)
        Dim agencies As String = ""
        ' The agencies lookup uses only the first row's userid, and the resulting text is written
        ' unchanged on every row of the list.
        CirMod.getAgenciesNameofUser(docDT.Rows(0).Item("userid").ToString(), agencies)
        For i As Integer = 0 To docDT.Rows.Count - 1
            Dim dr As DataRow = dtChk.NewRow()
            ' "no" is a 1-based sequence number stored as text, so the third row gets "3".
            dr("no") = (i + 1).ToString()
            dr("patroncode") = docDT.Rows(i).Item("patroncode").ToString()
            dr("patronname") = docDT.Rows(i).Item("patronname").ToString()
            dr("agencies") = agencies
            dr("title") = docDT.Rows(i).Item("title").ToString
            dr("barcode") = docDT.Rows(i).Item("barcode").ToString
            dr("officername") = officername
            dr("locationname") = locationname
            dr("printdate") = printdate
            dr("locationtel") = locationtel
            dr("patrontype") = docDT.Rows(i).Item("pttypenamethai")
            ' The date part is parsed by CDate in the current culture, then re-formatted in the UI
            ' culture. When duetime is empty, the result keeps a trailing space after the date.
            dr("duedate") = CDate(Dates.DateTime.to_ShortDate(docDT.Rows(i).Item("duedate").ToString())).ToString("dd MMM yyyy", System.Threading.Thread.CurrentThread.CurrentUICulture) + " " + If(docDT.Rows(i).Item("duetime").ToString() <> "", Dates.DateTime.to_LongTime(docDT.Rows(i).Item("duetime").ToString()), "")
            ' Unlike duedate, checkouttime is converted with no empty check, so every row needs a
            ' value that to_LongTime accepts.
            dr("checkoutdate") = CDate(Dates.DateTime.to_ShortDate(docDT.Rows(i).Item("checkoutdate").ToString())).ToString("dd MMM yyyy", System.Threading.Thread.CurrentThread.CurrentUICulture) + " " + Dates.DateTime.to_LongTime(docDT.Rows(i).Item("checkouttime").ToString())
            dtChk.Rows.Add(dr)
        Next
        ' The path is built from the application folder, so the rdlc must ship beside the
        ' executable under Circulation\Document.
        Me.ReportViewer1.LocalReport.ReportPath = My.Application.Info.DirectoryPath & "\Circulation\Document\rptCheckoutList.rdlc"
        ' Clearing is required because the same viewer is reused across Refresh calls. Without it,
        ' sources registered by an earlier builder would remain alongside the new one.
        Me.ReportViewer1.LocalReport.DataSources.Clear()
        ' Lets the header subreport load its logo from the file path in logopath.
        Me.ReportViewer1.LocalReport.EnableExternalImages = True
        Me.ReportViewer1.SetDisplayMode(DisplayMode.PrintLayout)
        ' The name "dtcheckout" must match the dataset name inside rptCheckoutList.rdlc, or the
        ' report finds no data.
        Me.ReportViewer1.LocalReport.DataSources.Add(New Microsoft.Reporting.WinForms.ReportDataSource("dtcheckout", ds.Tables("dtcheckout")))
        Me.ReportViewer1.RefreshReport()
        Me.Text = getMessage("รายละเอียดการยืมทรัพยากร")
    End Sub
    ''' <summary>The checkout list printed on the slip printer instead of shown.</summary>
    Sub CheckoutListSLIP(ByVal docDT As DataTable)
        ' Sends the rows to PrintSlip as its checkout list report. The viewer itself is not given
        ' a report here.
        Dim slip As New PrintSlip(PrintSlip.eReportName.checkoutlist, docDT)
        slip.Print()
    End Sub
    Sub LostDocument(ByVal docDT As DataTable)
        ' In a single-line If, both statements after Then run only when docDT is Nothing. The
        ' report is then left as it was, and Refresh still re-renders it.
        If docDT Is Nothing Then MessageBox.Show(getMessage("ไม่มีข้อมูล")) : Exit Sub
        Dim ds As New dsCir
        Dim dtlost As DataTable = ds.Tables("dtlost")
        For i As Integer = 0 To docDT.Rows.Count - 1
            Dim dr As DataRow = dtlost.NewRow()
            dr("itemid") = docDT.Rows(i).Item("itemid").ToString
            dr("barcode") = docDT.Rows(i).Item("barcode").ToString
            dr("title") = docDT.Rows(i).Item("title").ToString
            dr("author") = docDT.Rows(i).Item("author").ToString
            dr("callno") = docDT.Rows(i).Item("callno").ToString
            dr("edition") = docDT.Rows(i).Item("edition").ToString
            dr("publisher") = docDT.Rows(i).Item("publisher").ToString
            ' These two fixed labels, each with an empty "[ ]" box, are written identically on
            ' every row so the printed form can be ticked by hand.
            dr("itemclass1") = "[ ] วัสดุตีพิมพ์ เช่น ทรัพยากร, วารสาร"
            dr("itemclass2") = "[ ] วัสดุไม่ตีพิมพ์ เช่น CD-ROM, VDO, เทป"
            dr("pubbeyear") = docDT.Rows(i).Item("pubbeyear").ToString
            dr("patrontype") = docDT.Rows(i).Item("patrontype").ToString
            dr("patroncode") = docDT.Rows(i).Item("patroncode").ToString
            dr("patronname") = docDT.Rows(i).Item("patronname").ToString
            ' The inform officer name is wrapped in parentheses. An empty name prints as "()".
            dr("informofficername") = "(" & docDT.Rows(i).Item("informofficername").ToString() & ")"
            ' The report's itemprice field takes the lostitemprice column, not a general item
            ' price.
            dr("itemprice") = docDT.Rows(i).Item("lostitemprice").ToString
            dr("duedate") = CDate(Dates.DateTime.to_ShortDate(docDT.Rows(i).Item("duedate").ToString())).ToString("dd MMM yyyy", System.Threading.Thread.CurrentThread.CurrentUICulture)
            dr("informdate") = CDate(Dates.DateTime.to_ShortDate(docDT.Rows(i).Item("informdate").ToString())).ToString("dd MMM yyyy", System.Threading.Thread.CurrentThread.CurrentUICulture)
            ' lostdue is informdate plus lostday days. With lostday "14" the date moves 14 days
            ' later, and an empty lostday adds 0, so lostdue equals informdate. A non-numeric
            ' lostday makes CInt throw.
            dr("lostdue") = CDate(Dates.DateTime.to_ShortDate(docDT.Rows(i).Item("informdate").ToString())).AddDays(If(docDT.Rows(i).Item("lostday").ToString() = "", 0, CInt(docDT.Rows(i).Item("lostday").ToString()))).ToString("dd MMM yyyy", System.Threading.Thread.CurrentThread.CurrentUICulture)
            dtlost.Rows.Add(dr)
        Next
        ' No EnableExternalImages call is made here, so the flag keeps whatever value an earlier
        ' builder left on the viewer.
        Me.ReportViewer1.LocalReport.ReportPath = My.Application.Info.DirectoryPath & "\Circulation\Document\rptLost.rdlc"
        Me.ReportViewer1.LocalReport.DataSources.Clear()
        Me.ReportViewer1.LocalReport.DataSources.Add(New Microsoft.Reporting.WinForms.ReportDataSource("dtlost", ds.Tables("dtlost")))
        Me.ReportViewer1.SetDisplayMode(DisplayMode.PrintLayout)
        Me.ReportViewer1.RefreshReport()
        Me.Text = getMessage("ใบแจ้งทรัพยากรสารสนเทศหาย")
    End Sub
    ''' <summary>
    ''' Neither the display mode nor the form title is set here, so both keep the values from before
    ''' this call.
    ''' </summary>
    Sub Checkouthistory(ByVal docDT As DataTable)
        Dim ds As New dsCir
        Dim dtCheckoutHis As DataTable = ds.Tables("dtCheckoutHis")
        For i As Integer = 0 To docDT.Rows.Count - 1
            Dim dr As DataRow = dtCheckoutHis.NewRow()
            dr("no") = (i + 1).ToString()
            dr("patroncode") = docDT.Rows(i).Item("patroncode").ToString
            dr("patronname") = docDT.Rows(i).Item("patronname").ToString
            dr("title") = docDT.Rows(i).Item("title").ToString
            dr("barcode") = docDT.Rows(i).Item("barcode").ToString
            dr("duedate") = CDate(Dates.DateTime.to_ShortDate(docDT.Rows(i).Item("duedate").ToString())).ToString("dd MMM yyyy", System.Threading.Thread.CurrentThread.CurrentUICulture)
            dtCheckoutHis.Rows.Add(dr)
        Next
        Me.ReportViewer1.LocalReport.ReportPath = My.Application.Info.DirectoryPath & "\Circulation\Document\rptCheckoutHistory.rdlc"
        Me.ReportViewer1.LocalReport.DataSources.Clear()
        Me.ReportViewer1.LocalReport.DataSources.Add(New Microsoft.Reporting.WinForms.ReportDataSource("dtCheckoutHis", ds.Tables("dtCheckoutHis")))
        Me.ReportViewer1.RefreshReport()
    End Sub
    ''' <summary>
    ''' Dates and the officer name are copied as the caller supplied them, with no reformatting.
    ''' docDT must already hold display-ready text in printdate and duedate.
    ''' </summary>
    Sub Bookdrop(ByVal docDT As DataTable)
        Dim ds As New dsCir
        Dim dtbookdrop As DataTable = ds.Tables("dtbookdrop")
        For i As Integer = 0 To docDT.Rows.Count - 1
            Dim dr As DataRow = dtbookdrop.NewRow()
            dr("no") = (i + 1).ToString()
            dr("patroncode") = docDT.Rows(i).Item("patroncode").ToString
            dr("patronname") = docDT.Rows(i).Item("patronname").ToString
            dr("title") = docDT.Rows(i).Item("title").ToString
            dr("barcode") = docDT.Rows(i).Item("barcode").ToString
            dr("callno") = docDT.Rows(i).Item("callno").ToString
            dr("officername") = docDT.Rows(i).Item("officername").ToString
            dr("printdate") = docDT.Rows(i).Item("printdate").ToString
            dr("duedate") = docDT.Rows(i).Item("duedate").ToString
            dtbookdrop.Rows.Add(dr)
        Next
        Me.ReportViewer1.LocalReport.ReportPath = My.Application.Info.DirectoryPath & "\Circulation\Document\rptBookdrop.rdlc"
        Me.ReportViewer1.LocalReport.DataSources.Clear()
        Me.ReportViewer1.LocalReport.DataSources.Add(New Microsoft.Reporting.WinForms.ReportDataSource("dtbookdrop", ds.Tables("dtbookdrop")))
        Me.ReportViewer1.SetDisplayMode(DisplayMode.PrintLayout)
        Me.ReportViewer1.RefreshReport()
        Me.Text = getMessage("รายละเอียดการคืนแบบ bookdrop")
    End Sub
    ''' <summary>
    ''' The three warning letters share one shape: a server-based print date, rows copied from
    ''' docDT, then A4 page settings before rendering.
    ''' </summary>
    Sub WarningRFine(ByVal docDT As DataTable)
        Dim ds As New dsCir
        Dim dtwarningrfine As DataTable = ds.Tables("dtwarningrfine")
        ' CirUtil.TimeServer is called before CirMod.dateserver is read. The print date is
        ' formatted once and reused on every row.
        CirUtil.TimeServer()
        Dim printdate As String = CirMod.dateserver.ToString("dd MMM yyyy", System.Threading.Thread.CurrentThread.CurrentUICulture)
        For i As Integer = 0 To docDT.Rows.Count - 1
            Dim dr As DataRow = dtwarningrfine.NewRow()
            dr("no") = (i + 1).ToString()
            dr("patroncode") = docDT.Rows(i).Item("patroncode").ToString
            dr("patronname") = docDT.Rows(i).Item("patronname").ToString
            dr("email") = docDT.Rows(i).Item("email").ToString
            dr("mobile") = docDT.Rows(i).Item("mobile").ToString
            dr("itemfine") = docDT.Rows(i).Item("itemfine").ToString
            dr("patrontype") = docDT.Rows(i).Item("patrontype").ToString
            dr("title") = docDT.Rows(i).Item("title").ToString
            dr("callno") = docDT.Rows(i).Item("callno").ToString
            dr("barcode") = docDT.Rows(i).Item("barcode").ToString
            dr("printdate") = printdate
            ' ParseExact requires to_ShortDate to return exactly dd/MM/yyyy. The year is read in
            ' the UI culture's calendar and written back in the same culture, so the year stays
            ' consistent from input to output.
            dr("duedate") = System.DateTime.ParseExact(Dates.DateTime.to_ShortDate(docDT.Rows(i).Item("duedate").ToString()), "dd/MM/yyyy", System.Globalization.CultureInfo.CurrentUICulture).ToString("dd MMM yyyy", System.Threading.Thread.CurrentThread.CurrentUICulture)
            ' Every row needs a returndate that parses. An empty or differently shaped value makes
            ' ParseExact throw and stops the whole letter.
            dr("returndate") = System.DateTime.ParseExact(Dates.DateTime.to_ShortDate(docDT.Rows(i).Item("returndate").ToString()), "dd/MM/yyyy", System.Globalization.CultureInfo.CurrentUICulture).ToString("dd MMM yyyy", System.Threading.Thread.CurrentThread.CurrentUICulture)
            dtwarningrfine.Rows.Add(dr)
        Next
        Me.ReportViewer1.LocalReport.ReportPath = My.Application.Info.DirectoryPath & "\Circulation\Document\rptWarningRfine.rdlc"
        Me.ReportViewer1.LocalReport.DataSources.Clear()
        Me.ReportViewer1.LocalReport.DataSources.Add(New Microsoft.Reporting.WinForms.ReportDataSource("dtwarningrfine", ds.Tables("dtwarningrfine")))

        ' PageSettings margins are in hundredths of an inch, so the top margin is 0.2 inch and the
        ' other sides are 0.1 inch.
        Dim ps As Printing.PageSettings = New Printing.PageSettings()
        ps.Margins.Top = 20
        ps.Margins.Bottom = 10
        ps.Margins.Left = 10
        ps.Margins.Right = 10

        ' The paper is identified only through RawKind set to A4. Width and height are not given
        ' explicitly.
        Dim psize As New Printing.PaperSize()
        psize.RawKind = Printing.PaperKind.A4
        ps.PaperSize = psize
        Me.ReportViewer1.SetPageSettings(ps)

        Me.ReportViewer1.SetDisplayMode(DisplayMode.PrintLayout)
        Me.ReportViewer1.RefreshReport()
        Me.Text = getMessage("ใบแจ้งเตือนค่าปรับค้างจ่าย")
    End Sub
    ''' <summary>
    ''' The same flow as WarningRFine, but only informdate is converted, and by CDate rather than
    ''' ParseExact, so any format the current culture recognises is accepted.
    ''' </summary>
    Sub WarningLost(ByVal docDT As DataTable)
        Dim ds As New dsCir
        Dim dtwarninglost As DataTable = ds.Tables("dtwarninglost")
        CirUtil.TimeServer()
        Dim printdate As String = CirMod.dateserver.ToString("dd MMM yyyy", System.Threading.Thread.CurrentThread.CurrentUICulture)
        For i As Integer = 0 To docDT.Rows.Count - 1
            Dim dr As DataRow = dtwarninglost.NewRow()
            dr("no") = (i + 1).ToString()
            dr("patroncode") = docDT.Rows(i).Item("patroncode").ToString
            dr("patronname") = docDT.Rows(i).Item("patronname").ToString
            dr("email") = docDT.Rows(i).Item("email").ToString
            dr("mobile") = docDT.Rows(i).Item("mobile").ToString
            dr("patrontype") = docDT.Rows(i).Item("patrontype").ToString
            dr("title") = docDT.Rows(i).Item("title").ToString
            dr("callno") = docDT.Rows(i).Item("callno").ToString
            dr("barcode") = docDT.Rows(i).Item("barcode").ToString
            dr("printdate") = printdate
            dr("informdate") = CDate(Dates.DateTime.to_ShortDate(docDT.Rows(i).Item("informdate").ToString())).ToString("dd MMM yyyy", System.Threading.Thread.CurrentThread.CurrentUICulture)
            dtwarninglost.Rows.Add(dr)
        Next
        Me.ReportViewer1.LocalReport.ReportPath = My.Application.Info.DirectoryPath & "\Circulation\Document\rptWarningLost.rdlc"
        Me.ReportViewer1.LocalReport.DataSources.Clear()
        Me.ReportViewer1.LocalReport.DataSources.Add(New Microsoft.Reporting.WinForms.ReportDataSource("dtwarninglost", ds.Tables("dtwarninglost")))

        Dim ps As Printing.PageSettings = New Printing.PageSettings()
        ps.Margins.Top = 20
        ps.Margins.Bottom = 10
        ps.Margins.Left = 10
        ps.Margins.Right = 10

        Dim psize As New Printing.PaperSize()
        psize.RawKind = Printing.PaperKind.A4
        ps.PaperSize = psize
        Me.ReportViewer1.SetPageSettings(ps)

        Me.ReportViewer1.SetDisplayMode(DisplayMode.PrintLayout)
        Me.ReportViewer1.RefreshReport()
        Me.Text = getMessage("ใบแจ้งเตือนสมาชิกที่แจ้งหายแล้วขาดการติดต่อเกินเวลาที่กำหนด")
    End Sub
    ''' <summary>
    ''' The same flow as the other warning letters, with the overdue day count taken from the
    ''' caller's diff column.
    ''' </summary>
    Sub WarningOverdue(ByVal docDT As DataTable)
        Dim ds As New dsCir
        Dim dtwarningoverdue As DataTable = ds.Tables("dtwarningoverdue")
        CirUtil.TimeServer()
        Dim printdate As String = CirMod.dateserver.ToString("dd MMM yyyy", System.Threading.Thread.CurrentThread.CurrentUICulture)
        For i As Integer = 0 To docDT.Rows.Count - 1
            Dim dr As DataRow = dtwarningoverdue.NewRow()
            dr("no") = (i + 1).ToString()
            dr("patroncode") = docDT.Rows(i).Item("patroncode").ToString
            dr("patronname") = docDT.Rows(i).Item("patronname").ToString
            dr("email") = docDT.Rows(i).Item("email").ToString
            dr("mobile") = docDT.Rows(i).Item("mobile").ToString
            dr("patrontype") = docDT.Rows(i).Item("patrontype").ToString
            dr("title") = docDT.Rows(i).Item("title").ToString
            dr("callno") = docDT.Rows(i).Item("callno").ToString
            dr("barcode") = docDT.Rows(i).Item("barcode").ToString
            dr("printdate") = printdate
            dr("duedate") = System.DateTime.ParseExact(Dates.DateTime.to_ShortDate(docDT.Rows(i).Item("duedate").ToString()), "dd/MM/yyyy", System.Globalization.CultureInfo.CurrentUICulture).ToString("dd MMM yyyy", System.Threading.Thread.CurrentThread.CurrentUICulture)
            ' claimtimes is always written as an empty string, so that report field prints blank.
            dr("claimtimes") = ""
            ' dayOverdue is copied as text from diff with no calculation here. The caller is
            ' responsible for the number of days.
            dr("dayOverdue") = docDT.Rows(i).Item("diff").ToString
            dtwarningoverdue.Rows.Add(dr)
        Next
        Me.ReportViewer1.LocalReport.ReportPath = My.Application.Info.DirectoryPath & "\Circulation\Document\rptWarningOverdue.rdlc"
        Me.ReportViewer1.LocalReport.DataSources.Clear()
        Me.ReportViewer1.LocalReport.DataSources.Add(New Microsoft.Reporting.WinForms.ReportDataSource("dtwarningoverdue", ds.Tables("dtwarningoverdue")))

        Dim ps As Printing.PageSettings = New Printing.PageSettings()
        ps.Margins.Top = 20
        ps.Margins.Bottom = 10
        ps.Margins.Left = 10
        ps.Margins.Right = 10

        Dim psize As New Printing.PaperSize()
        psize.RawKind = Printing.PaperKind.A4
        ps.PaperSize = psize
        Me.ReportViewer1.SetPageSettings(ps)

        Me.ReportViewer1.SetDisplayMode(DisplayMode.PrintLayout)
        Me.ReportViewer1.RefreshReport()
        Me.Text = getMessage("ใบแจ้งเตือนค้างส่งทรัพยากรเกินเวลาที่กำหนด")
    End Sub
    ''' <summary>
    ''' A Nothing table returns without touching the viewer, so Refresh re-renders the previous
    ''' report.
    ''' </summary>
    Private Sub DELIVERYDOCUMENT(ByVal docDT As DataTable)
        If IsNothing(docDT) Then Exit Sub
        Dim ds As New dsCir
        Dim dt As DataTable = ds.Tables("dtdd")
        CirUtil.TimeServer()
        Dim printdate As String = CirMod.dateserver.ToString("dd MMM yyyy", System.Threading.Thread.CurrentThread.CurrentUICulture)
        For i As Integer = 0 To docDT.Rows.Count - 1
            Dim dr As DataRow = dt.NewRow()
            dr("no") = (i + 1).ToString()
            dr("usercode") = docDT.Rows(i).Item("usercode").ToString
            dr("patronname") = docDT.Rows(i).Item("patronname").ToString
            dr("barcode") = docDT.Rows(i).Item("callno").ToString
            dr("title") = docDT.Rows(i).Item("title").ToString
            dr("ddlocname") = docDT.Rows(i).Item("ddlocationname").ToString
            ' fee comes from the group's summed cost column DDREQGRPSUMCOST as text.
            dr("fee") = docDT.Rows(i).Item("DDREQGRPSUMCOST").ToString
            dr("ddreqgrpid") = docDT.Rows(i).Item("ddreqgrpcode").ToString
            dr("printdate") = printdate
            dr("checkoutdate") = CDate(Dates.DateTime.to_ShortDate(docDT.Rows(i).Item("checkoutdate").ToString())).ToString("dd MMM yyyy", System.Threading.Thread.CurrentThread.CurrentUICulture)
            dr("duedate") = CDate(Dates.DateTime.to_ShortDate(docDT.Rows(i).Item("duedate").ToString())).ToString("dd MMM yyyy", System.Threading.Thread.CurrentThread.CurrentUICulture)
            ' The payment type name and current deposit are filled for every row, even when the
            ' standard layout below is chosen.
            dr("depositstatus") = docDT.Rows(i).Item("ddreqgrppaytypename").ToString
            dr("depositremaining") = docDT.Rows(i).Item("currentdeposit").ToString
            dt.Rows.Add(dr)
        Next
        ' The deposit layout is used only when CirMod.PartDeposit is True and PayFineType is "1".
        ' With PartDeposit True and the parameter "2", the standard layout is used. And does not
        ' short-circuit, so getParam runs in both cases.
        If CirMod.PartDeposit And Parameters.getParam("PayFineType") = "1" Then
            Me.ReportViewer1.LocalReport.ReportPath = My.Application.Info.DirectoryPath & "\Circulation\Document\rptdocumentdeliverydeposit.rdlc"
        Else
            Me.ReportViewer1.LocalReport.ReportPath = My.Application.Info.DirectoryPath & "\Circulation\Document\rptdocumentdelivery.rdlc"
        End If
        Me.ReportViewer1.LocalReport.DataSources.Clear()
        Me.ReportViewer1.LocalReport.EnableExternalImages = True
        Me.ReportViewer1.LocalReport.DataSources.Add(New Microsoft.Reporting.WinForms.ReportDataSource("dtdd", ds.Tables("dtdd")))

        Dim ps As Printing.PageSettings = New Printing.PageSettings()
        ps.Margins.Top = 20
        ps.Margins.Bottom = 10
        ps.Margins.Left = 10
        ps.Margins.Right = 10

        Dim psize As New Printing.PaperSize()
        psize.RawKind = Printing.PaperKind.A4
        ps.PaperSize = psize
        Me.ReportViewer1.SetPageSettings(ps)

        Me.ReportViewer1.SetDisplayMode(DisplayMode.PrintLayout)
        Me.ReportViewer1.RefreshReport()
        Me.Text = getMessage("ใบนำส่งรายการขอใช้บริการ Document Delivery จำแนกตามชื่อสมาชิก")
    End Sub
    ''' <summary>
    ''' Fills the same dtdd table as DELIVERYDOCUMENT, minus the deposit columns, for the layout
    ''' grouped by Document Delivery location.
    ''' </summary>
    Private Sub DDDOCGRPBYDDLOCATION(ByVal docDT As DataTable)
        If IsNothing(docDT) Then Exit Sub
        Dim ds As New dsCir
        Dim dt As DataTable = ds.Tables("dtdd")
        CirUtil.TimeServer()
        Dim printdate As String = CirMod.dateserver.ToString("dd MMM yyyy", System.Threading.Thread.CurrentThread.CurrentUICulture)
        For i As Integer = 0 To docDT.Rows.Count - 1
            Dim dr As DataRow = dt.NewRow()
            dr("no") = (i + 1).ToString()
            dr("usercode") = docDT.Rows(i).Item("usercode").ToString
            dr("patronname") = docDT.Rows(i).Item("patronname").ToString
            dr("barcode") = docDT.Rows(i).Item("callno").ToString
            dr("title") = docDT.Rows(i).Item("title").ToString
            dr("ddlocname") = docDT.Rows(i).Item("ddlocationname").ToString
            dr("fee") = docDT.Rows(i).Item("DDREQGRPSUMCOST").ToString
            dr("ddreqgrpid") = docDT.Rows(i).Item("ddreqgrpcode").ToString
            dr("printdate") = printdate
            dr("checkoutdate") = CDate(Dates.DateTime.to_ShortDate(docDT.Rows(i).Item("checkoutdate").ToString())).ToString("dd MMM yyyy", System.Threading.Thread.CurrentThread.CurrentUICulture)
            dr("duedate") = CDate(Dates.DateTime.to_ShortDate(docDT.Rows(i).Item("duedate").ToString())).ToString("dd MMM yyyy", System.Threading.Thread.CurrentThread.CurrentUICulture)
            dt.Rows.Add(dr)
        Next
        Me.ReportViewer1.LocalReport.ReportPath = My.Application.Info.DirectoryPath & "\Circulation\Document\rptDDbyLocation.rdlc"
        Me.ReportViewer1.LocalReport.DataSources.Clear()
        Me.ReportViewer1.LocalReport.EnableExternalImages = True
        ' The data source is registered as "dtdddoc" although the filled table is dtdd. The
        ' ReportDataSource name must match the dataset name inside rptDDbyLocation.rdlc, not the
        ' DataTable's own name.
        Me.ReportViewer1.LocalReport.DataSources.Add(New Microsoft.Reporting.WinForms.ReportDataSource("dtdddoc", ds.Tables("dtdd")))

        Dim ps As Printing.PageSettings = New Printing.PageSettings()
        ps.Margins.Top = 20
        ps.Margins.Bottom = 10
        ps.Margins.Left = 10
        ps.Margins.Right = 10

        Dim psize As New Printing.PaperSize()
        psize.RawKind = Printing.PaperKind.A4
        ps.PaperSize = psize
        Me.ReportViewer1.SetPageSettings(ps)

        Me.ReportViewer1.SetDisplayMode(DisplayMode.PrintLayout)
        Me.ReportViewer1.RefreshReport()
        Me.Text = getMessage("ใบนำส่งรายการขอใช้บริการ Document Delivery จำแนกตามจุดบริการ")
    End Sub
    ''' <summary>
    ''' The simplest delivery list: item identity, the requesting member and the print date, on A4
    ''' with the shared margins.
    ''' </summary>
    Private Sub DDList(ByVal docDT As DataTable)
        Dim ds As New dsCir
        Dim dt As DataTable = ds.Tables("dtddlist")
        CirUtil.TimeServer()
        Dim printdate As String = CirMod.dateserver.ToString("dd MMM yyyy", System.Threading.Thread.CurrentThread.CurrentUICulture)
        For i As Integer = 0 To docDT.Rows.Count - 1
            Dim dr As DataRow = dt.NewRow()
            dr("no") = (i + 1).ToString()
            dr("barcode") = docDT.Rows(i).Item("barcode").ToString
            dr("title") = docDT.Rows(i).Item("title").ToString
            dr("callno") = docDT.Rows(i).Item("callno").ToString
            dr("usercode") = docDT.Rows(i).Item("usercode").ToString
            dr("patronname") = docDT.Rows(i).Item("patronname").ToString
            dr("printdate") = printdate
            dt.Rows.Add(dr)
        Next
        Me.ReportViewer1.LocalReport.ReportPath = My.Application.Info.DirectoryPath & "\Circulation\Document\rptDDList.rdlc"
        Me.ReportViewer1.LocalReport.DataSources.Clear()
        Me.ReportViewer1.LocalReport.EnableExternalImages = True
        Me.ReportViewer1.LocalReport.DataSources.Add(New Microsoft.Reporting.WinForms.ReportDataSource("dtddlist", ds.Tables("dtddlist")))

        Dim ps As Printing.PageSettings = New Printing.PageSettings()
        ps.Margins.Top = 20
        ps.Margins.Bottom = 10
        ps.Margins.Left = 10
        ps.Margins.Right = 10

        Dim psize As New Printing.PaperSize()
        psize.RawKind = Printing.PaperKind.A4
        ps.PaperSize = psize
        Me.ReportViewer1.SetPageSettings(ps)

        Me.ReportViewer1.SetDisplayMode(DisplayMode.PrintLayout)
        Me.ReportViewer1.RefreshReport()
        Me.Text = getMessage("รายการขอยืม Document Delivery")
    End Sub
    ''' <summary>
    ''' Reuses the checkout table and the "dtcheckout" source name, so rptReturnList.rdlc reads the
    ''' same dataset shape as the checkout list.
    ''' </summary>
    Sub ReturnList(ByVal docDT As DataTable)
        Dim ds As New dsCir
        Dim dtChk As DataTable = ds.Tables("dtcheckout")
        Dim officername As String = CirUtil.GetOfficerName(CirMod.UserOfficer)
        Dim locationname As String = CirUtil.GetLocationName(Library.LibConfig.LocationID)
        If locationname = "" Then locationname = "-"
        ' CirUtil.TimeServer is not called here, so this date is CirMod.dateserver as last set
        ' elsewhere.
        Dim printdate As String = CirMod.dateserver.ToString("dd MMM yyyy", System.Threading.Thread.CurrentThread.CurrentUICulture)
        Dim locationtel As String = CirUtil.GetLocationTel(Library.LibConfig.LocationID)
        For i As Integer = 0 To docDT.Rows.Count - 1
            Dim dr As DataRow = dtChk.NewRow()
            dr("no") = (i + 1).ToString()
            dr("patroncode") = docDT.Rows(i).Item("patroncode").ToString()
            dr("patronname") = docDT.Rows(i).Item("patronname").ToString()
            ' Agencies are left blank on return lists, so no userid lookup is made and an empty
            ' docDT does not throw here.
            dr("agencies") = ""
            dr("title") = docDT.Rows(i).Item("title").ToString

            dr("barcode") = docDT.Rows(i).Item("barcode").ToString
            dr("officername") = officername
            dr("locationname") = locationname
            dr("printdate") = printdate
            dr("locationtel") = locationtel
            dr("patrontype") = docDT.Rows(i).Item("pttypenamethai")
            ' Only the due date is formatted, with the same trailing-space rule for an empty
            ' duetime as the checkout list. The checkoutdate column is left unset.
            dr("duedate") = CDate(Dates.DateTime.to_ShortDate(docDT.Rows(i).Item("duedate").ToString())).ToString("dd MMM yyyy", System.Threading.Thread.CurrentThread.CurrentUICulture) + " " + If(docDT.Rows(i).Item("duetime").ToString() <> "", Dates.DateTime.to_LongTime(docDT.Rows(i).Item("duetime").ToString()), "")
            dtChk.Rows.Add(dr)
        Next
        Me.ReportViewer1.LocalReport.ReportPath = My.Application.Info.DirectoryPath & "\Circulation\Document\rptReturnList.rdlc"
        Me.ReportViewer1.LocalReport.DataSources.Clear()
        Me.ReportViewer1.LocalReport.EnableExternalImages = True
        Me.ReportViewer1.SetDisplayMode(DisplayMode.PrintLayout)
        Me.ReportViewer1.LocalReport.DataSources.Add(New Microsoft.Reporting.WinForms.ReportDataSource("dtcheckout", ds.Tables("dtcheckout")))
        Me.ReportViewer1.RefreshReport()
        Me.Text = getMessage("รายละเอียดการคืนทรัพยากร")
    End Sub
    ''' <summary>
    ''' docDT must provide patronname, barcode, title, destination and status for each row, and
    ''' may give a source.
    ''' </summary>
    Sub InTransitItem(ByVal docDT As DataTable)
        Dim ds As New dsCir
        Dim dt As DataTable = ds.Tables("dtintransit")
        ' A row's source is its own when docDT gives one (the transit row's source), otherwise the
        ' configured location. Unlike the slips, a blank name is not replaced by "-".
        Dim source As String = CirUtil.GetLocationName(Library.LibConfig.LocationID)
        ' The print date is CirMod.dateserver as it stands; TimeServer is not called in this
        ' builder.
        Dim printdate As String = CirMod.dateserver.ToString("dd MMM yyyy", System.Threading.Thread.CurrentThread.CurrentUICulture)
        For i As Integer = 0 To docDT.Rows.Count - 1
            Dim dr As DataRow = dt.NewRow()
            dr("no") = (i + 1).ToString()
            dr("patronname") = docDT.Rows(i).Item("patronname").ToString()
            dr("barcode") = docDT.Rows(i).Item("barcode").ToString
            dr("title") = docDT.Rows(i).Item("title").ToString
            dr("source") = source
            If docDT.Columns.Contains("source") AndAlso docDT.Rows(i).Item("source").ToString() <> "" Then dr("source") = docDT.Rows(i).Item("source").ToString()
            dr("destination") = docDT.Rows(i).Item("destination").ToString()
            dr("printdate") = printdate
            dr("status") = docDT.Rows(i).Item("status").ToString()
            dt.Rows.Add(dr)
        Next
        Me.ReportViewer1.LocalReport.ReportPath = My.Application.Info.DirectoryPath & "\Circulation\Document\rptintransit.rdlc"
        Me.ReportViewer1.LocalReport.DataSources.Clear()
        Me.ReportViewer1.LocalReport.EnableExternalImages = True
        Me.ReportViewer1.SetDisplayMode(DisplayMode.PrintLayout)
        ' "dtintransit" is the dataset name rptintransit.rdlc must declare.
        Me.ReportViewer1.LocalReport.DataSources.Add(New Microsoft.Reporting.WinForms.ReportDataSource("dtintransit", ds.Tables("dtintransit")))
        Me.ReportViewer1.RefreshReport()
        Me.Text = getMessage("ใบนำส่งทรัพยากร")
    End Sub
    ''' <summary>
    ''' Unlike the other builders, no rows are copied into dsCir. The caller's table is bound
    ''' directly under the name "dtrd".
    ''' </summary>
    Sub RdDelivery(ByVal docDT As DataTable)
        Dim ds As New dsCir
        Dim dt As DataTable = ds.Tables("dtrd")
        Me.ReportViewer1.LocalReport.ReportPath = My.Application.Info.DirectoryPath & "\Circulation\Document\rptDeliver.rdlc"

        Me.ReportViewer1.LocalReport.DataSources.Clear()
        Me.ReportViewer1.LocalReport.EnableExternalImages = True
        ' Only this builder sets local processing explicitly. The other builders rely on the
        ' viewer's existing mode.
        Me.ReportViewer1.ProcessingMode = Microsoft.Reporting.WinForms.ProcessingMode.Local
        Me.ReportViewer1.SetDisplayMode(DisplayMode.PrintLayout)

        ' docDT is bound as it is, so its column names must match the fields rptDeliver.rdlc
        ' expects in its dtrd dataset, and any formatting must already be done.
        Me.ReportViewer1.LocalReport.DataSources.Add(New Microsoft.Reporting.WinForms.ReportDataSource("dtrd", docDT))

        Me.ReportViewer1.RefreshReport()
        Me.Text = getMessage("ที่อยู่จัดส่ง")
    End Sub
End Class
