' Turns a DataTable of document rows into typed DsDocument tables and shows them in the form's two
' ReportViewer controls: one for the document and one for its envelope. Each method copies every
' source row into a new table, turning "<br>" markers into line breaks and formatting money
' columns. It then uses one DocumentLayout object to lay out printDoc for each report file, binds
' the table as "DataSet1" and refreshes the viewer. The four letter methods also build a single
' envelope row. All of them read shared form state such as documentpath, printDoc, docto, subject,
' objClass and addressDT, and leave _DocName and _ServerDate set from the last row.
Imports System.Text.RegularExpressions
Imports Microsoft.Reporting.WinForms

Partial Public Class FrmShowDocument
    Inherits BelsaVik._inheritForm

#Region "ประกาศตัวแปร สำหรับพิมพ์เอกสาร"
    'พิมพ์เอกสาร
    'เอกสารแนบ

#End Region

    ''' <summary>
    ''' Builds a letter in the shared dtJRegister table without filling the regid or payment
    ''' columns, and leaves _DocNo unchanged, unlike JRegister and JExtend.
    ''' </summary>
    Private Sub JClaim(ByVal docDT As DataTable)
        Dim DsDoc As New DsDocument
        Dim table As DataTable = DsDoc.Tables("dtJRegister")
        Dim dt As New DataTable
        dt = docDT
        Dim sum_grandtotal As Double = 0

        Dim objectDesignReport As DocumentLayout

        ' Each source row becomes one report row. With an empty docDT the report gets no rows, and
        ' the envelope step below then throws on Rows(0).
        For i As Integer = 0 To dt.Rows.Count - 1
            Dim row As DataRow = table.NewRow

            ' These are overwritten on each pass, so after the loop they hold the values of the
            ' last source row.
            _DocName = dt.Rows(i)("docname").ToString
            _ServerDate = dt.Rows(i)("serverdate").ToString

            ' "<br>" becomes a real line break and "<tab>" eight tab characters. Any backslash
            ' stored in the body is kept as it is.
            row("body") = BodyText(dt.Rows(i)("body").ToString)
            ' VB strings have no escape sequences, so Replace inserts the four characters \r\n,
            ' and Regex.Unescape then turns them into a CR LF pair. For example, "Dear<br>Sir"
            ' becomes "Dear", CR, LF, "Sir". Unescape also decodes any other backslash sequence
            ' already in the text, and throws on a malformed one such as a trailing backslash.
            row("docto") = Regex.Unescape(Replace(docto & dt.Rows(i)("VDCONTECTPERSON").ToString, "<br>", "\r\n"))
            row("docname") = Regex.Unescape(Replace(dt.Rows(i)("docname").ToString, "<br>", "\r\n"))
            row("subject") = Regex.Unescape(Replace(subject & dt.Rows(i)("subject").ToString, "<br>", "\r\n"))
            row("serverdate") = docto & dt.Rows(i)("serverdate").ToString
            ' The sequence number counts from 1, so the third source row shows "3".
            row("no") = (i + 1).ToString
            row("title") = dt.Rows(i)("title").ToString
            ' The report column issn is filled from the query's isbn column.
            row("issn") = dt.Rows(i)("isbn").ToString
            row("patron") = Regex.Unescape(Replace(dt.Rows(i)("patron").ToString, "<br>", "\r\n"))
            ' "[LOCATION]" is replaced after the line-break markers and before Unescape, so the
            ' configured location's name also passes through Unescape. The name is looked up again
            ' for every row.
            row("position") = Regex.Unescape(Replace(Replace(dt.Rows(i)("position").ToString, "<br>", "\r\n"), "[LOCATION]", objClass.GetLocationName(BelsaVik.Library.LibConfig.LocationID)))
            table.Rows.Add(row)
        Next

        ' One DocumentLayout object is reused. Load_Setting is called once, then docPath is
        ' pointed at each report file in turn before setDocumentLayout applies it to printDoc. The
        ' document and subreport calls pass False, and only the envelope call passes True.
        objectDesignReport = New DocumentLayout

        'setDocumentLayout หน้าปกหนังสือ
        objectDesignReport.docPath = documentpath
        objectDesignReport.Load_Setting()
        objectDesignReport.setDocumentLayout(printDoc, False)

        'setDocumentLayout tab-ช่องเซ็น
        objectDesignReport.docPath = My.Application.Info.DirectoryPath & "\Acquisition\Document\RptSrlSubAddress.rdlc"
        objectDesignReport.setDocumentLayout(printDoc, False)

        ' Clearing the data sources first leaves exactly one source. Its name "DataSet1" must
        ' match the dataset name declared in the report definition, or the report cannot find its
        ' data.
        ReportViewer1.LocalReport.ReportPath = documentpath
        ReportViewer1.LocalReport.DataSources.Clear()
        ' Subreports in the report raise SubreportProcessing, and both handlers are attached so
        ' they can supply header and location address data. Handlers run in the order they were
        ' added.
        AddHandler ReportViewer1.LocalReport.SubreportProcessing, AddressOf HeaderSubreportProcessingEventHandler
        AddHandler ReportViewer1.LocalReport.SubreportProcessing, AddressOf LocationAddressSubreportProcessingEventHandler
        ReportViewer1.LocalReport.DataSources.Add(New ReportDataSource("DataSet1", DsDoc.Tables("dtJRegister")))
        ' Lets the report load images referenced by path or URL. It is set before RefreshReport
        ' processes the report.
        ReportViewer1.LocalReport.EnableExternalImages = True
        ReportViewer1.RefreshReport()

        ' The envelope uses its own DsDocument instance and a single row built from the first
        ' source row and the first row of addressDT. A letter with several rows therefore still
        ' gets one envelope, addressed to the first row's contact.
        Dim DsDoc2 As New DsDocument
        Dim enTable As DataTable = DsDoc2.Tables("dtEnvelope")
        Dim ensRow As DataRow = enTable.NewRow

        ensRow("docfrom") = addressDT.Rows(0)("LOCATIONNAMETHAI").ToString
        ensRow("addrfrom") = addressDT.Rows(0)("address").ToString

        ensRow("docto") = docto & dt.Rows(0)("VDCONTECTPERSON").ToString
        ' The address and the province name are joined by vbCrLf, so the province, looked up by
        ' objClass from the VDPROVINCE code, prints on its own line under the address.
        ensRow("addrto") = dt.Rows(0)("vdaddrth").ToString & vbCrLf & objClass.GetProvinceName(dt.Rows(0)("VDPROVINCE").ToString)
        ensRow("postcodeto") = dt.Rows(0)("VDPOSTCODE").ToString

        enTable.Rows.Add(ensRow)
        objectDesignReport.docPath = My.Application.Info.DirectoryPath & "\Acquisition\Document\RptEnvelope.rdlc"
        objectDesignReport.setDocumentLayout(printDoc, True)

        ' The envelope report path is built from the application folder, so RptEnvelope.rdlc must
        ' sit under Acquisition\Document beside the executable.
        ReportViewer2.LocalReport.ReportPath = My.Application.Info.DirectoryPath & "\Acquisition\Document\RptEnvelope.rdlc"
        ReportViewer2.LocalReport.DataSources.Clear()
        ReportViewer2.LocalReport.DataSources.Add(New ReportDataSource("DataSet1", DsDoc2.Tables("dtEnvelope")))

        ReportViewer2.RefreshReport()
    End Sub

    ''' <summary>
    ''' Fills the widest set of letter columns: payment amounts and type, frequency, start issue and
    ''' year, vendor name and footer. It is one of the two methods that set _DocNo.
    ''' </summary>
    Private Sub JRegister(ByVal docDT As DataTable)
        Dim DsDoc As New DsDocument
        Dim table As DataTable = DsDoc.Tables("dtJRegister")
        Dim dt As New DataTable
        dt = docDT
        Dim sum_grandtotal As Double = 0

        Dim objectDesignReport As DocumentLayout

        For i As Integer = 0 To dt.Rows.Count - 1
            Dim row As DataRow = table.NewRow
            ' no is prefixed to the regid. For example, if no holds "No. " and regid is 42, the
            ' row shows "No. 42". The same string is kept in _DocNo, which ends up with the last
            ' row's value.
            row("regid") = no & dt.Rows(i)("regid").ToString

            _DocNo = no & dt.Rows(i)("regid").ToString
            _DocName = dt.Rows(i)("docname").ToString
            _ServerDate = dt.Rows(i)("serverdate").ToString

            row("body") = BodyText(dt.Rows(i)("body").ToString)
            row("docto") = Regex.Unescape(Replace(docto & dt.Rows(i)("VDCONTECTPERSON").ToString, "<br>", "\r\n"))
            row("docname") = Regex.Unescape(Replace(dt.Rows(i)("docname").ToString, "<br>", "\r\n"))
            row("subject") = Regex.Unescape(Replace(subject & dt.Rows(i)("subject").ToString, "<br>", "\r\n"))
            row("serverdate") = docto & dt.Rows(i)("serverdate").ToString
            ' Money columns go through CDbl on the column's text and are formatted with thousands
            ' separators and two decimals, so 1234.5 becomes "1,234.50". A null column gives an
            ' empty string, and CDbl then throws InvalidCastException.
            row("fee") = CDbl(dt.Rows(i)("fee").ToString).ToString("#,##0.00")
            row("payamount") = CDbl(dt.Rows(i)("payamount").ToString).ToString("#,##0.00")
            row("payfee") = CDbl(dt.Rows(i)("payfee").ToString).ToString("#,##0.00")
            row("paydetail") = dt.Rows(i)("paydetail").ToString
            row("PAYTYPETH") = dt.Rows(i)("PAYTYPETH").ToString
            row("paydate") = dt.Rows(i)("paydate").ToString
            row("freqdesc") = dt.Rows(i)("freqdesc").ToString
            row("acqbibid") = dt.Rows(i)("acqbibid").ToString
            row("no") = (i + 1).ToString
            ' The query names the registration's vendor publisher; the letter reads vdname.
            row("vdname") = dt.Rows(i)("publisher").ToString
            row("title") = dt.Rows(i)("title").ToString
            row("issn") = dt.Rows(i)("isbn").ToString
            row("startissue") = dt.Rows(i)("startissue").ToString
            row("startyear") = dt.Rows(i)("startyear").ToString
            row("numyear") = dt.Rows(i)("numyear").ToString
            row("patron") = Regex.Unescape(Replace(dt.Rows(i)("patron").ToString, "<br>", "\r\n"))
            row("position") = Regex.Unescape(Replace(Replace(dt.Rows(i)("position").ToString, "<br>", "\r\n"), "[LOCATION]", objClass.GetLocationName(BelsaVik.Library.LibConfig.LocationID)))
            ' The footer gets the same line-break and unescape treatment as the other multiline
            ' text fields.
            row("footer") = Regex.Unescape(Replace(dt.Rows(i)("footer").ToString, "<br>", "\r\n"))

            table.Rows.Add(row)
        Next

        objectDesignReport = New DocumentLayout

        'setDocumentLayout หน้าปกหนังสือ
        objectDesignReport.docPath = documentpath
        objectDesignReport.Load_Setting()
        objectDesignReport.setDocumentLayout(printDoc, False)

        'setDocumentLayout tab-ช่องเซ็น
        objectDesignReport.docPath = My.Application.Info.DirectoryPath & "\Acquisition\Document\RptSrlSubAddress.rdlc"
        objectDesignReport.setDocumentLayout(printDoc, False)

        ReportViewer1.LocalReport.ReportPath = documentpath
        ReportViewer1.LocalReport.DataSources.Clear()

        ' Here the location address handler is attached before the header handler, the reverse of
        ' the other methods, so it runs first when a subreport is processed.
        AddHandler ReportViewer1.LocalReport.SubreportProcessing, AddressOf LocationAddressSubreportProcessingEventHandler
        AddHandler ReportViewer1.LocalReport.SubreportProcessing, AddressOf HeaderSubreportProcessingEventHandler
        ReportViewer1.LocalReport.DataSources.Add(New ReportDataSource("DataSet1", DsDoc.Tables("dtJRegister")))

        ReportViewer1.LocalReport.EnableExternalImages = True
        ReportViewer1.RefreshReport()


        Dim DsDoc2 As New DsDocument
        Dim enTable As DataTable = DsDoc2.Tables("dtEnvelope")
        Dim ensRow As DataRow = enTable.NewRow


        ensRow("docfrom") = addressDT.Rows(0)("LOCATIONNAMETHAI").ToString
        ensRow("addrfrom") = addressDT.Rows(0)("address").ToString

        ' As in the other letters, the envelope is addressed with docto prepended to the first
        ' row's contact person.
        ensRow("docto") = docto & dt.Rows(0)("VDCONTECTPERSON").ToString
        ensRow("addrto") = dt.Rows(0)("vdaddrth").ToString & vbCrLf & objClass.GetProvinceName(dt.Rows(0)("VDPROVINCE").ToString)
        ensRow("postcodeto") = dt.Rows(0)("VDPOSTCODE").ToString

        enTable.Rows.Add(ensRow)
        objectDesignReport.docPath = My.Application.Info.DirectoryPath & "\Acquisition\Document\RptEnvelope.rdlc"
        objectDesignReport.setDocumentLayout(printDoc, True)

        ReportViewer2.LocalReport.ReportPath = My.Application.Info.DirectoryPath & "\Acquisition\Document\RptEnvelope.rdlc"
        ReportViewer2.LocalReport.DataSources.Clear()

        ReportViewer2.LocalReport.DataSources.Add(New ReportDataSource("DataSet1", DsDoc2.Tables("dtEnvelope")))
        ReportViewer2.RefreshReport()
    End Sub

    ''' <summary>
    ''' Fills the same table as JRegister but without the PAYTYPETH, paydate, freqdesc, acqbibid,
    ''' no, vdname and footer columns, and leaves _DocNo unchanged.
    ''' </summary>
    Private Sub JCallInvoice(ByVal docDT As DataTable)
        Dim DsDoc As New DsDocument
        Dim table As DataTable = DsDoc.Tables("dtJRegister")
        Dim dt As New DataTable
        dt = docDT
        Dim sum_grandtotal As Double = 0

        Dim objectDesignReport As DocumentLayout

        For i As Integer = 0 To dt.Rows.Count - 1
            Dim row As DataRow = table.NewRow
            ' The regid is prefixed with no as in JRegister, but the result is not kept in _DocNo
            ' here.
            row("regid") = no & dt.Rows(i)("regid").ToString

            _DocName = dt.Rows(i)("docname").ToString
            _ServerDate = dt.Rows(i)("serverdate").ToString

            row("body") = BodyText(dt.Rows(i)("body").ToString)
            row("docto") = Regex.Unescape(Replace(docto & dt.Rows(i)("VDCONTECTPERSON").ToString, "<br>", "\r\n"))
            row("docname") = Regex.Unescape(Replace(dt.Rows(i)("docname").ToString, "<br>", "\r\n"))
            row("subject") = Regex.Unescape(Replace(subject & dt.Rows(i)("subject").ToString, "<br>", "\r\n"))
            row("serverdate") = docto & dt.Rows(i)("serverdate").ToString
            ' Same money formatting as JRegister; an empty fee, payamount or payfee value throws
            ' in CDbl.
            row("fee") = CDbl(dt.Rows(i)("fee").ToString).ToString("#,##0.00")
            row("payamount") = CDbl(dt.Rows(i)("payamount").ToString).ToString("#,##0.00")
            row("payfee") = CDbl(dt.Rows(i)("payfee").ToString).ToString("#,##0.00")
            row("paydetail") = dt.Rows(i)("paydetail").ToString
            row("title") = dt.Rows(i)("title").ToString
            row("issn") = dt.Rows(i)("isbn").ToString
            row("startissue") = dt.Rows(i)("startissue").ToString
            row("startyear") = dt.Rows(i)("startyear").ToString
            row("numyear") = dt.Rows(i)("numyear").ToString
            row("patron") = Regex.Unescape(Replace(dt.Rows(i)("patron").ToString, "<br>", "\r\n"))
            ' [LOCATION] expansion and line breaks work exactly as in the other letter methods.
            row("position") = Regex.Unescape(Replace(Replace(dt.Rows(i)("position").ToString, "<br>", "\r\n"), "[LOCATION]", objClass.GetLocationName(BelsaVik.Library.LibConfig.LocationID)))

            table.Rows.Add(row)
        Next

        objectDesignReport = New DocumentLayout

        'setDocumentLayout หน้าปกหนังสือ
        objectDesignReport.docPath = documentpath
        objectDesignReport.Load_Setting()
        objectDesignReport.setDocumentLayout(printDoc, False)

        'setDocumentLayout tab-ช่องเซ็น
        objectDesignReport.docPath = My.Application.Info.DirectoryPath & "\Acquisition\Document\RptSrlSubAddress.rdlc"
        objectDesignReport.setDocumentLayout(printDoc, False)

        ReportViewer1.LocalReport.ReportPath = documentpath
        ReportViewer1.LocalReport.DataSources.Clear()
        ' The header handler is attached first here, so it runs before the location address
        ' handler.
        AddHandler ReportViewer1.LocalReport.SubreportProcessing, AddressOf HeaderSubreportProcessingEventHandler
        AddHandler ReportViewer1.LocalReport.SubreportProcessing, AddressOf LocationAddressSubreportProcessingEventHandler
        ReportViewer1.LocalReport.DataSources.Add(New ReportDataSource("DataSet1", DsDoc.Tables("dtJRegister")))
        ReportViewer1.LocalReport.EnableExternalImages = True
        ReportViewer1.RefreshReport()


        Dim DsDoc2 As New DsDocument
        Dim enTable As DataTable = DsDoc2.Tables("dtEnvelope")
        Dim ensRow As DataRow = enTable.NewRow


        ensRow("docfrom") = addressDT.Rows(0)("LOCATIONNAMETHAI").ToString
        ensRow("addrfrom") = addressDT.Rows(0)("address").ToString

        ensRow("docto") = docto & dt.Rows(0)("VDCONTECTPERSON").ToString
        ' Province lookup and line joining match the other envelopes; only the first source row
        ' supplies the address.
        ensRow("addrto") = dt.Rows(0)("vdaddrth").ToString & vbCrLf & objClass.GetProvinceName(dt.Rows(0)("VDPROVINCE").ToString)
        ensRow("postcodeto") = dt.Rows(0)("VDPOSTCODE").ToString

        enTable.Rows.Add(ensRow)
        objectDesignReport.docPath = My.Application.Info.DirectoryPath & "\Acquisition\Document\RptEnvelope.rdlc"
        objectDesignReport.setDocumentLayout(printDoc, True)

        ReportViewer2.LocalReport.ReportPath = My.Application.Info.DirectoryPath & "\Acquisition\Document\RptEnvelope.rdlc"
        ReportViewer2.LocalReport.DataSources.Clear()

        ReportViewer2.LocalReport.DataSources.Add(New ReportDataSource("DataSet1", DsDoc2.Tables("dtEnvelope")))
        ReportViewer2.RefreshReport()
    End Sub

    ''' <summary>
    ''' Fills the same columns as JRegister but lays out only the main document before the envelope.
    ''' RptSrlSubAddress.rdlc is never applied here, although the location address handler is still
    ''' attached.
    ''' </summary>
    Private Sub JExtend(ByVal docDT As DataTable)
        Dim DsDoc As New DsDocument
        Dim table As DataTable = DsDoc.Tables("dtJRegister")
        Dim dt As New DataTable
        dt = docDT
        Dim sum_grandtotal As Double = 0

        Dim objectDesignReport As DocumentLayout

        For i As Integer = 0 To dt.Rows.Count - 1
            Dim row As DataRow = table.NewRow
            row("regid") = no & dt.Rows(i)("regid").ToString

            ' _DocNo is built the same way as in JRegister and ends with the last row's value.
            _DocNo = no & dt.Rows(i)("regid").ToString
            _DocName = dt.Rows(i)("docname").ToString
            _ServerDate = dt.Rows(i)("serverdate").ToString

            row("body") = BodyText(dt.Rows(i)("body").ToString)
            row("docto") = Regex.Unescape(Replace(docto & dt.Rows(i)("VDCONTECTPERSON").ToString, "<br>", "\r\n"))
            row("docname") = Regex.Unescape(Replace(dt.Rows(i)("docname").ToString, "<br>", "\r\n"))
            row("subject") = Regex.Unescape(Replace(subject & dt.Rows(i)("subject").ToString, "<br>", "\r\n"))
            row("serverdate") = docto & dt.Rows(i)("serverdate").ToString
            row("fee") = CDbl(dt.Rows(i)("fee").ToString).ToString("#,##0.00")
            row("payamount") = CDbl(dt.Rows(i)("payamount").ToString).ToString("#,##0.00")
            row("payfee") = CDbl(dt.Rows(i)("payfee").ToString).ToString("#,##0.00")
            row("PAYTYPETH") = dt.Rows(i)("PAYTYPETH").ToString
            row("paydetail") = dt.Rows(i)("paydetail").ToString
            row("paydate") = dt.Rows(i)("paydate").ToString
            row("freqdesc") = dt.Rows(i)("freqdesc").ToString
            row("acqbibid") = dt.Rows(i)("acqbibid").ToString
            row("no") = (i + 1).ToString
            row("vdname") = dt.Rows(i)("publisher").ToString
            row("footer") = Regex.Unescape(Replace(dt.Rows(i)("footer").ToString, "<br>", "\r\n"))
            row("title") = dt.Rows(i)("title").ToString
            row("issn") = dt.Rows(i)("isbn").ToString
            row("startissue") = dt.Rows(i)("startissue").ToString
            row("startyear") = dt.Rows(i)("startyear").ToString
            row("numyear") = dt.Rows(i)("numyear").ToString
            row("patron") = Regex.Unescape(Replace(dt.Rows(i)("patron").ToString, "<br>", "\r\n"))
            row("position") = Regex.Unescape(Replace(Replace(dt.Rows(i)("position").ToString, "<br>", "\r\n"), "[LOCATION]", objClass.GetLocationName(BelsaVik.Library.LibConfig.LocationID)))

            table.Rows.Add(row)
        Next

        ' Load_Setting runs before the first setDocumentLayout call, as in every method here; the
        ' object is then reused for the envelope.
        objectDesignReport = New DocumentLayout

        'setDocumentLayout หน้าปกหนังสือ
        objectDesignReport.docPath = documentpath
        objectDesignReport.Load_Setting()
        objectDesignReport.setDocumentLayout(printDoc, False)

        ReportViewer1.LocalReport.ReportPath = documentpath
        ReportViewer1.LocalReport.DataSources.Clear()
        AddHandler ReportViewer1.LocalReport.SubreportProcessing, AddressOf HeaderSubreportProcessingEventHandler
        AddHandler ReportViewer1.LocalReport.SubreportProcessing, AddressOf LocationAddressSubreportProcessingEventHandler
        ReportViewer1.LocalReport.DataSources.Add(New ReportDataSource("DataSet1", DsDoc.Tables("dtJRegister")))
        ReportViewer1.LocalReport.EnableExternalImages = True
        ReportViewer1.RefreshReport()


        Dim DsDoc2 As New DsDocument
        Dim enTable As DataTable = DsDoc2.Tables("dtEnvelope")
        Dim ensRow As DataRow = enTable.NewRow


        ensRow("docfrom") = addressDT.Rows(0)("LOCATIONNAMETHAI").ToString
        ensRow("addrfrom") = addressDT.Rows(0)("address").ToString

        ensRow("docto") = docto & dt.Rows(0)("VDCONTECTPERSON").ToString
        ensRow("addrto") = dt.Rows(0)("vdaddrth").ToString & vbCrLf & objClass.GetProvinceName(dt.Rows(0)("VDPROVINCE").ToString)
        ensRow("postcodeto") = dt.Rows(0)("VDPOSTCODE").ToString

        enTable.Rows.Add(ensRow)
        objectDesignReport.docPath = My.Application.Info.DirectoryPath & "\Acquisition\Document\RptEnvelope.rdlc"
        ' The envelope layout call passes True, as in the other letter methods.
        objectDesignReport.setDocumentLayout(printDoc, True)

        ReportViewer2.LocalReport.ReportPath = My.Application.Info.DirectoryPath & "\Acquisition\Document\RptEnvelope.rdlc"
        ReportViewer2.LocalReport.DataSources.Clear()

        ReportViewer2.LocalReport.DataSources.Add(New ReportDataSource("DataSet1", DsDoc2.Tables("dtEnvelope")))
        ReportViewer2.RefreshReport()
    End Sub

    ''' <summary>
    ''' Fills dtStatistic for a statistics report without an envelope. Only the header subreport
    ''' handler is attached, and ReportViewer2 is left untouched.
    ''' </summary>
    Private Sub StatOrderDoc(ByVal docDT As DataTable)
        Dim DsDoc As New DsDocument
        Dim table As DataTable = DsDoc.Tables("dtStatistic")
        Dim dt As New DataTable
        dt = docDT

        Dim objectDesignReport As DocumentLayout
        Dim params As New List(Of ReportParameter)

        For i As Integer = 0 To dt.Rows.Count - 1
            Dim row As DataRow = table.NewRow
            _DocName = dt.Rows(i)("docname").ToString
            _ServerDate = dt.Rows(i)("serverdate").ToString

            ' The sequence number is stored as an integer here, not as text as in the letter
            ' methods.
            row("no") = (i + 1)
            row("acqtype") = dt.Rows(i)("Colacqtype").ToString
            row("vendorname") = dt.Rows(i)("Colvdname").ToString
            row("locationname") = dt.Rows(i)("locationname").ToString
            ' Requested, received and not-received quantities are copied as text without numeric
            ' formatting, unlike the amount column.
            row("reqqty") = dt.Rows(i)("Colqty").ToString
            row("recpqty") = dt.Rows(i)("Colrecpqty").ToString
            row("noqty") = dt.Rows(i)("ColNoRecpQty").ToString
            ' Colamount is formatted like the letter money columns, and an empty value throws in
            ' CDbl.
            row("price") = CDbl(dt.Rows(i)("Colamount").ToString).ToString("#,##0.00")

            ' The sum columns are copied from each source row onto each report row, so whatever
            ' totals the query supplies are repeated on every row.
            row("sumqty") = dt.Rows(i)("sumqty").ToString
            row("sumrecpqty") = dt.Rows(i)("sumrecpqty").ToString
            row("sumnoqty") = dt.Rows(i)("sumnoqty").ToString
            ' sumprice also goes through CDbl and the "#,##0.00" format, so 50000 becomes
            ' "50,000.00".
            row("sumprice") = CDbl(dt.Rows(i)("sumprice").ToString).ToString("#,##0.00")

            table.Rows.Add(row)
        Next

        objectDesignReport = New DocumentLayout

        'setDocumentLayout หน้าปกหนังสือ
        objectDesignReport.docPath = documentpath
        objectDesignReport.Load_Setting()
        objectDesignReport.setDocumentLayout(printDoc, False)

        ' The report path reuses documentpath, the same file the layout was applied to just above.
        ReportViewer1.LocalReport.ReportPath = documentpath
        ReportViewer1.LocalReport.DataSources.Clear()
        AddHandler ReportViewer1.LocalReport.SubreportProcessing, AddressOf HeaderSubreportProcessingEventHandler
        ' The data source name "DataSet1" is the same as in the letter reports, but it is bound to
        ' the dtStatistic table.
        ReportViewer1.LocalReport.DataSources.Add(New ReportDataSource("DataSet1", DsDoc.Tables("dtStatistic")))
        ReportViewer1.LocalReport.EnableExternalImages = True
        ReportViewer1.RefreshReport()
    End Sub

End Class
