' Turns a source DataTable of document data into rows of typed DsDocument tables, binds them to
' the form's report viewers, and refreshes the viewers. Each builder copies source rows into a
' table, turning "<br>" markers into line breaks along the way. As it goes it overwrites shared
' form fields such as _DocName and _ServerDate, so after the loop they hold the last row's values.
' It then sets up a DocumentLayout, points ReportViewer1 at documentpath, replaces its data
' sources with "DataSet1", and attaches SubreportProcessing handlers that fill subreports when the
' report renders. Only the order builder also fills an envelope report in ReportViewer2, using the
' first source row.
Imports BelsaVik
Imports BelsaVik.Library
Imports Microsoft.Reporting.WinForms
Imports System.Text.RegularExpressions

Partial Public Class FrmShowDocument
    Inherits _inheritForm
#Region "Document"
    ''' <summary>
    ''' Builds the order document, one report row per source row, with vendor contact, address, fax
    ''' and phone fields, and then builds the envelope from the first row.
    ''' </summary>
    Private Sub EDBOrderDoc(docDT As DataTable)

        Dim ds As New DsDocument
        Dim dt As DataTable = ds.Tables("dtEDBTrialDoc")
        Dim dtDoc As New DataTable
        dtDoc = docDT

        ' upid, _DocNo, _DocName and _ServerDate are reassigned on every pass, so with three rows
        ' they end up holding row index 2's values; handlers that run later read these fields.
        For n = 0 To dtDoc.Rows.Count - 1
            Dim dr As DataRow = dt.NewRow()
            upid = dtDoc.Rows(n)("upid").ToString
            ' The running number starts at 1, so source row 0 prints as 1.
            dr("no") = n + 1
            ' The form field no is put in front of the EDBORNUMBER value to make the printed
            ' document number, and the same text is kept in _DocNo.
            dr("docno") = no + dtDoc.Rows(n)("EDBORNUMBER").ToString
            _DocNo = no + dtDoc.Rows(n)("EDBORNUMBER").ToString
            dr("approver") = dtDoc.Rows(n)("approver").ToString
            ' VB string literals do not process escapes, so "\r\n" here is four literal characters
            ' that Regex.Unescape then turns into CR LF: "A<br>B" becomes "A\r\nB" and then A, CR,
            ' LF, B. Unescape also acts on any other backslash sequence already in the field, and
            ' it raises an exception on one it cannot parse.
            dr("subject") = Regex.Unescape(Replace(subject + dtDoc.Rows(n)("subject").ToString, "<br>", "\r\n"))
            dr("docname") = Regex.Unescape(Replace(dtDoc.Rows(n)("docname").ToString, "<br>", "\r\n"))
            _DocName = dtDoc.Rows(n)("docname").ToString
            ' The "<br>" text is turned into a real CR LF, and "<tab>" into eight tab characters.
            ' Any backslash stored in the body is kept as it is.
            dr("body") = BodyText(dtDoc.Rows(n)("body").ToString)
            dr("footer") = Regex.Unescape(Replace(dtDoc.Rows(n)("footer").ToString, "<br>", "\r\n"))
            dr("patron") = Regex.Unescape(Replace(dtDoc.Rows(n)("patron").ToString, "<br>", "\r\n"))
            ' "<br>" is replaced first, then the [LOCATION] token is replaced with
            ' objClass.GetLocationName(LibConfig.LocationID). Because Unescape runs last,
            ' backslashes in the location name are unescaped too.
            dr("position") = Regex.Unescape(Replace(Replace(dtDoc.Rows(n)("position").ToString, "<br>", "\r\n"), "[LOCATION]", objClass.GetLocationName(LibConfig.LocationID)))
            dr("edblink") = dtDoc.Rows(n)("edblink").ToString
            dr("edbtitle") = dtDoc.Rows(n)("edbtitle").ToString
            dr("edbdescription") = dtDoc.Rows(n)("edbdescription").ToString
            ' The price is parsed with CDbl under the current culture and then regrouped, so
            ' "1234.5" prints as "1,234.50". An empty or non-numeric value makes CDbl throw.
            dr("edbprice") = CDbl(dtDoc.Rows(n)("edbprice").ToString).ToString("#,##0.00")
            dr("officer") = dtDoc.Rows(n)("officer").ToString
            dr("serverdate") = dtDoc.Rows(n)("serverdate").ToString
            _ServerDate = dtDoc.Rows(n)("serverdate").ToString
            ' The addressee line is the form field docto followed by the approver name, with
            ' "<br>" turned into line breaks.
            dr("docto") = Regex.Unescape(Replace(docto + dtDoc.Rows(n)("approver").ToString, "<br>", "\r\n"))
            dr("approverposition") = dtDoc.Rows(n)("approverposition").ToString
            ' The contact line also uses the docto prefix, here followed by the VDCONTECTPERSON
            ' column.
            dr("vdcontact") = Regex.Unescape(Replace(docto + dtDoc.Rows(n)("VDCONTECTPERSON").ToString, "<br>", "\r\n"))
            dr("vdaddress") = "ที่อยู่ : " + dtDoc.Rows(n)("vdaddress").ToString
            dr("vdprovince") = dtDoc.Rows(n)("province").ToString
            dr("vdpostcode") = dtDoc.Rows(n)("vdpostcode").ToString
            ' An empty fax or phone value still prints its label, followed by a dash instead of a
            ' number.
            If dtDoc.Rows(n)("VDFAX").ToString <> "" Then
                dr("VDFAX") = "โทรสาร : " + dtDoc.Rows(n)("VDFAX").ToString
            Else
                dr("VDFAX") = "โทรสาร : -"
            End If
            If dtDoc.Rows(n)("vdtel").ToString <> "" Then
                dr("vdtel") = "โทรศัพท์ : " + dtDoc.Rows(n)("vdtel").ToString
            Else
                dr("vdtel") = "โทรศัพท์ : -"
            End If
            dr("vendor") = dtDoc.Rows(n)("vendor").ToString

            dt.Rows.Add(dr)
        Next

        ' docPath is set before Load_Setting is called. The same layout object is used again below
        ' for the envelope.
        Dim layout As DocumentLayout = New DocumentLayout()
        layout.docPath = documentpath
        layout.Load_Setting()
        layout.setDocumentLayout(printDoc, False)
        ReportViewer1.LocalReport.ReportPath = documentpath
        ' Clearing first leaves this table as the only top-level source. The name "DataSet1" has
        ' to match the dataset name used in the report definition at documentpath.
        ReportViewer1.LocalReport.DataSources.Clear()
        ' The handler runs at render time for each subreport and adds that subreport's data.
        AddHandler ReportViewer1.LocalReport.SubreportProcessing, AddressOf HeaderSubreportProcessingEventHandler
        ReportViewer1.LocalReport.DataSources.Add(New ReportDataSource("DataSet1", ds.Tables("dtEDBTrialDoc")))
        ' The report is allowed to load images that are referenced from outside the report
        ' definition.
        ReportViewer1.LocalReport.EnableExternalImages = True
        ReportViewer1.RefreshReport()


        ' The envelope uses only row 0 of the source, so an empty source table fails here on the
        ' Rows(0) index, after the main report has already been bound.
        Dim ds2 As New DsDocument
        Dim dt2 As DataTable = ds2.Tables("dtEnvelope")

        Dim dr2 As DataRow = dt2.NewRow()
        dr2("docno") = no + dtDoc.Rows(0)("EDBORNUMBER").ToString
        ' Sender name and address come from the first row of the form's addressDT table.
        dr2("docfrom") = addressDT.Rows(0)("LOCATIONNAMETHAI").ToString
        dr2("addrfrom") = addressDT.Rows(0)("address").ToString
        dr2("docto") = docto + dtDoc.Rows(0)("VDCONTECTPERSON").ToString
        ' The recipient address is the vendor address, a line break, and the name that
        ' objClass.GetProvinceName returns for the VDPROVINCE code. The main report instead copies
        ' the "province" column directly.
        dr2("addrto") = dtDoc.Rows(0)("vdaddress").ToString + vbNewLine + objClass.GetProvinceName(dtDoc.Rows(0)("VDPROVINCE").ToString)
        dr2("postcodeto") = dtDoc.Rows(0)("VDPOSTCODE").ToString
        dt2.Rows.Add(dr2)

        ' Load_Setting is not called again. The layout gets the envelope report path, built under
        ' the application directory, and True is passed instead of False.
        layout.docPath = My.Application.Info.DirectoryPath + "\Acquisition\Document\RptEnvelope.rdlc"
        layout.setDocumentLayout(printDoc, True)
        ReportViewer2.LocalReport.ReportPath = My.Application.Info.DirectoryPath + "\Acquisition\Document\RptEnvelope.rdlc"
        ReportViewer2.LocalReport.DataSources.Clear()
        ReportViewer2.LocalReport.DataSources.Add(New ReportDataSource("DataSet1", ds2.Tables("dtEnvelope")))
        ReportViewer2.RefreshReport()
    End Sub
    ''' <summary>
    ''' Builds the same rows as the order document but without edblink or the vendor contact,
    ''' address, fax and phone fields. It also adds a budget subreport, and it builds no envelope.
    ''' </summary>
    Private Sub EDBApproveOrderDoc(docDT As DataTable)

        Dim ds As New DsDocument
        Dim dt As DataTable = ds.Tables("dtEDBTrialDoc")
        Dim dtDoc As New DataTable
        dtDoc = docDT

        For n = 0 To dtDoc.Rows.Count - 1
            Dim dr As DataRow = dt.NewRow()
            upid = dtDoc.Rows(n)("upid").ToString
            dr("no") = n + 1
            dr("docno") = no + dtDoc.Rows(n)("EDBORNUMBER").ToString
            _DocNo = no + dtDoc.Rows(n)("EDBORNUMBER").ToString
            dr("approver") = dtDoc.Rows(n)("approver").ToString
            dr("subject") = Regex.Unescape(Replace(subject + dtDoc.Rows(n)("subject").ToString, "<br>", "\r\n"))
            dr("docname") = Regex.Unescape(Replace(dtDoc.Rows(n)("docname").ToString, "<br>", "\r\n"))
            _DocName = dtDoc.Rows(n)("docname").ToString
            dr("body") = BodyText(dtDoc.Rows(n)("body").ToString)
            dr("footer") = Regex.Unescape(Replace(dtDoc.Rows(n)("footer").ToString, "<br>", "\r\n"))
            dr("patron") = Regex.Unescape(Replace(dtDoc.Rows(n)("patron").ToString, "<br>", "\r\n"))
            dr("position") = Regex.Unescape(Replace(Replace(dtDoc.Rows(n)("position").ToString, "<br>", "\r\n"), "[LOCATION]", objClass.GetLocationName(LibConfig.LocationID)))
            dr("edbtitle") = dtDoc.Rows(n)("edbtitle").ToString
            dr("edbdescription") = dtDoc.Rows(n)("edbdescription").ToString
            dr("edbprice") = CDbl(dtDoc.Rows(n)("edbprice").ToString).ToString("#,##0.00")
            dr("officer") = dtDoc.Rows(n)("officer").ToString
            dr("serverdate") = dtDoc.Rows(n)("serverdate").ToString
            _ServerDate = dtDoc.Rows(n)("serverdate").ToString
            dr("docto") = Regex.Unescape(Replace(docto + dtDoc.Rows(n)("approver").ToString, "<br>", "\r\n"))
            dr("approverposition") = dtDoc.Rows(n)("approverposition").ToString
            dr("vendor") = dtDoc.Rows(n)("vendor").ToString

            dt.Rows.Add(dr)
        Next

        Dim layout As DocumentLayout = New DocumentLayout()
        layout.docPath = documentpath
        layout.Load_Setting()
        layout.setDocumentLayout(printDoc, False)
        ReportViewer1.LocalReport.ReportPath = documentpath
        ReportViewer1.LocalReport.DataSources.Clear()
        ' Both handlers are attached to the same event, so each subreport request runs both of
        ' them in the order added, and each adds its own data source to the event arguments.
        AddHandler ReportViewer1.LocalReport.SubreportProcessing, AddressOf EDBBudgetSubreportProcessingEventHandler
        AddHandler ReportViewer1.LocalReport.SubreportProcessing, AddressOf HeaderSubreportProcessingEventHandler
        ReportViewer1.LocalReport.DataSources.Add(New ReportDataSource("DataSet1", ds.Tables("dtEDBTrialDoc")))
        ReportViewer1.LocalReport.EnableExternalImages = True
        ReportViewer1.RefreshReport()
    End Sub
    ''' <summary>
    ''' Fills a subreport's "DataSetBudget" source from objBudget.QueryBudgetNamebyUpid, using upid
    ''' and an empty second argument. It copies each returned row into a new dtBudget table.
    ''' </summary>
    Public Sub EDBBudgetSubreportProcessingEventHandler(sender As Object, e As SubreportProcessingEventArgs)
        Dim obj As New Approve
        Dim dsDoc As New DsDocument
        Dim dtDoc As DataTable = dsDoc.Tables("dtBudget")
        Dim objDt As New DataTable
        ' This runs while the report renders, so it reads whatever value upid holds at that
        ' moment, which is the last source row's value set by the builder loop.
        objDt = objBudget.QueryBudgetNamebyUpid(upid, "")
        For n = 0 To objDt.Rows.Count - 1
            Dim dr As DataRow = dtDoc.NewRow()
            dr("upid") = objDt.Rows(n)("upid").ToString
            ' The Thai and English unit names each get a space and the year appended, so "Unit A"
            ' with year "Y" becomes "Unit A Y". The year is also stored on its own.
            dr("unitnamethai") = objDt.Rows(n)("unitnamethai").ToString + " " + objDt.Rows(n)("year").ToString()
            dr("year") = objDt.Rows(n)("year").ToString()
            dr("unitnameeng") = objDt.Rows(n)("unitnameeng").ToString + " " + objDt.Rows(n)("year").ToString()
            dr("unitcode") = objDt.Rows(n)("unitcode").ToString
            ' Amount, balance and balancetemp are copied as text with no formatting, unlike
            ' edbprice in the builders.
            dr("amount") = objDt.Rows(n)("amount").ToString
            dr("balance") = objDt.Rows(n)("balance").ToString
            dr("balancetemp") = objDt.Rows(n)("balancetemp").ToString
            dtDoc.Rows.Add(dr)
        Next
        ' The source name "DataSetBudget" has to match the dataset name the subreport definition
        ' expects.
        e.DataSources.Add(New ReportDataSource("DataSetBudget", dsDoc.Tables("dtBudget")))
    End Sub
    ''' <summary>
    ''' Fills the same fields, in the same way, as EDBTrialDoc below, taking the document number
    ''' from EDBTRNUMBER. Only the header subreport handler is attached.
    ''' </summary>
    Private Sub EDBTrialVendorDoc(docDT As DataTable)

        Dim ds As New DsDocument
        Dim dt As DataTable = ds.Tables("dtEDBTrialDoc")
        Dim dtDoc As New DataTable
        dtDoc = docDT

        For n = 0 To dtDoc.Rows.Count - 1
            Dim dr As DataRow = dt.NewRow()
            upid = dtDoc.Rows(n)("upid").ToString
            dr("no") = n + 1
            ' The document number here comes from EDBTRNUMBER instead of EDBORNUMBER.
            dr("docno") = no + dtDoc.Rows(n)("EDBTRNUMBER").ToString
            _DocNo = no + dtDoc.Rows(n)("EDBTRNUMBER").ToString
            dr("approver") = dtDoc.Rows(n)("approver").ToString
            dr("subject") = Regex.Unescape(Replace(subject + dtDoc.Rows(n)("subject").ToString, "<br>", "\r\n"))
            dr("docname") = Regex.Unescape(Replace(dtDoc.Rows(n)("docname").ToString, "<br>", "\r\n"))
            _DocName = dtDoc.Rows(n)("docname").ToString
            dr("body") = BodyText(dtDoc.Rows(n)("body").ToString)
            dr("footer") = Regex.Unescape(Replace(dtDoc.Rows(n)("footer").ToString, "<br>", "\r\n"))
            dr("patron") = Regex.Unescape(Replace(dtDoc.Rows(n)("patron").ToString, "<br>", "\r\n"))
            dr("position") = Regex.Unescape(Replace(Replace(dtDoc.Rows(n)("position").ToString, "<br>", "\r\n"), "[LOCATION]", objClass.GetLocationName(LibConfig.LocationID)))
            dr("edbtitle") = dtDoc.Rows(n)("edbtitle").ToString
            dr("edbdescription") = dtDoc.Rows(n)("edbdescription").ToString
            dr("edbprice") = CDbl(dtDoc.Rows(n)("edbprice").ToString).ToString("#,##0.00")
            dr("officer") = dtDoc.Rows(n)("officer").ToString
            dr("serverdate") = dtDoc.Rows(n)("serverdate").ToString
            _ServerDate = dtDoc.Rows(n)("serverdate").ToString
            dr("docto") = Regex.Unescape(Replace(docto + dtDoc.Rows(n)("approver").ToString, "<br>", "\r\n"))
            dr("approverposition") = dtDoc.Rows(n)("approverposition").ToString
            dr("vendor") = dtDoc.Rows(n)("vendor").ToString

            dt.Rows.Add(dr)
        Next

        Dim layout As DocumentLayout = New DocumentLayout()
        layout.docPath = documentpath
        layout.Load_Setting()
        layout.setDocumentLayout(printDoc, False)
        ReportViewer1.LocalReport.ReportPath = documentpath
        ReportViewer1.LocalReport.DataSources.Clear()
        AddHandler ReportViewer1.LocalReport.SubreportProcessing, AddressOf HeaderSubreportProcessingEventHandler
        ReportViewer1.LocalReport.DataSources.Add(New ReportDataSource("DataSet1", ds.Tables("dtEDBTrialDoc")))
        ReportViewer1.LocalReport.EnableExternalImages = True
        ReportViewer1.RefreshReport()
    End Sub
    ''' <summary>
    ''' Builds the trial document rows and binds them with the header subreport handler. There is no
    ''' budget subreport and no envelope.
    ''' </summary>
    Private Sub EDBTrialDoc(docDT As DataTable)

        Dim ds As New DsDocument
        Dim dt As DataTable = ds.Tables("dtEDBTrialDoc")
        Dim dtDoc As New DataTable
        dtDoc = docDT

        For n = 0 To dtDoc.Rows.Count - 1
            Dim dr As DataRow = dt.NewRow()
            upid = dtDoc.Rows(n)("upid").ToString
            dr("no") = n + 1
            dr("docno") = no + dtDoc.Rows(n)("EDBTRNUMBER").ToString
            _DocNo = no + dtDoc.Rows(n)("EDBTRNUMBER").ToString
            dr("approver") = dtDoc.Rows(n)("approver").ToString
            dr("subject") = Regex.Unescape(Replace(subject + dtDoc.Rows(n)("subject").ToString, "<br>", "\r\n"))
            dr("docname") = Regex.Unescape(Replace(dtDoc.Rows(n)("docname").ToString, "<br>", "\r\n"))
            _DocName = dtDoc.Rows(n)("docname").ToString
            dr("body") = BodyText(dtDoc.Rows(n)("body").ToString)
            dr("footer") = Regex.Unescape(Replace(dtDoc.Rows(n)("footer").ToString, "<br>", "\r\n"))
            dr("patron") = Regex.Unescape(Replace(dtDoc.Rows(n)("patron").ToString, "<br>", "\r\n"))
            dr("position") = Regex.Unescape(Replace(Replace(dtDoc.Rows(n)("position").ToString, "<br>", "\r\n"), "[LOCATION]", objClass.GetLocationName(LibConfig.LocationID)))
            dr("edbtitle") = dtDoc.Rows(n)("edbtitle").ToString
            dr("edbdescription") = dtDoc.Rows(n)("edbdescription").ToString
            dr("edbprice") = CDbl(dtDoc.Rows(n)("edbprice").ToString).ToString("#,##0.00")
            dr("officer") = dtDoc.Rows(n)("officer").ToString
            dr("serverdate") = dtDoc.Rows(n)("serverdate").ToString
            _ServerDate = dtDoc.Rows(n)("serverdate").ToString
            dr("docto") = Regex.Unescape(Replace(docto + dtDoc.Rows(n)("approver").ToString, "<br>", "\r\n"))
            dr("approverposition") = dtDoc.Rows(n)("approverposition").ToString
            dr("vendor") = dtDoc.Rows(n)("vendor").ToString

            dt.Rows.Add(dr)
        Next

        Dim layout As DocumentLayout = New DocumentLayout()
        layout.docPath = documentpath
        layout.Load_Setting()
        layout.setDocumentLayout(printDoc, False)
        ReportViewer1.LocalReport.ReportPath = documentpath
        ReportViewer1.LocalReport.DataSources.Clear()
        AddHandler ReportViewer1.LocalReport.SubreportProcessing, AddressOf HeaderSubreportProcessingEventHandler
        ReportViewer1.LocalReport.DataSources.Add(New ReportDataSource("DataSet1", ds.Tables("dtEDBTrialDoc")))
        ReportViewer1.LocalReport.EnableExternalImages = True
        ReportViewer1.RefreshReport()
    End Sub
    ''' <summary>
    ''' Builds a list of vendors in the dtVendor table. Only _DocName and _ServerDate are updated
    ''' here, so upid and _DocNo keep whatever values an earlier builder left.
    ''' </summary>
    Private Sub VendorDoc(docDT As DataTable)

        Dim ds As New DsDocument
        Dim dt As DataTable = ds.Tables("dtVendor")
        Dim dtDoc As New DataTable
        dtDoc = docDT

        For n = 0 To dtDoc.Rows.Count - 1
            Dim dr As DataRow = dt.NewRow()
            _DocName = dtDoc.Rows(n)("docname").ToString
            _ServerDate = dtDoc.Rows(n)("serverdate").ToString
            ' The row number is copied from the source "no" column instead of being counted from 1
            ' as the other builders do.
            dr("no") = dtDoc.Rows(n)("no").ToString
            dr("vdid") = dtDoc.Rows(n)("vdid").ToString
            dr("VDNAMETH") = dtDoc.Rows(n)("VDNAMETH").ToString
            dr("VDNAMEENG") = dtDoc.Rows(n)("VDNAMEENG").ToString
            dr("VDCODE") = dtDoc.Rows(n)("VDCODE").ToString

            dt.Rows.Add(dr)
        Next

        Dim layout As DocumentLayout = New DocumentLayout()
        layout.docPath = documentpath
        layout.Load_Setting()
        layout.setDocumentLayout(printDoc, False)
        ReportViewer1.LocalReport.ReportPath = documentpath
        ReportViewer1.LocalReport.DataSources.Clear()
        AddHandler ReportViewer1.LocalReport.SubreportProcessing, AddressOf HeaderSubreportProcessingEventHandler
        ' A second handler supplies the location address subreport. Both handlers run for every
        ' subreport request.
        AddHandler ReportViewer1.LocalReport.SubreportProcessing, AddressOf LocationAddressSubreportProcessingEventHandler
        ReportViewer1.LocalReport.DataSources.Add(New ReportDataSource("DataSet1", ds.Tables("dtVendor")))
        ReportViewer1.LocalReport.EnableExternalImages = True
        ReportViewer1.RefreshReport()
    End Sub
#End Region

End Class
