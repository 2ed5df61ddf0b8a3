' Turns a table of fetched document rows into report data for three document types: approver
' documents (dtApprove), order documents (dtOrder) and quotation documents (dtQuo). Each one is
' shown in ReportViewer1, with a matching envelope in ReportViewer2, and the quotation path also
' fills a comparison report in ReportViewer3. Each builder copies every source row into a typed
' DsDocument table. Along the way it expands "<br>" markers into real line breaks, prefixes fields
' with the form's no, subject and docto values, and writes the last row's number, name and server
' date into _DocNo, _DocName and _ServerDate. Page setup goes through DocumentLayout into the
' shared printDoc before each viewer is loaded. Envelopes read only the first source row and the
' first row of addressDT, so both must hold at least one row.
Imports Microsoft.Reporting.WinForms
Imports System.Drawing.Printing
Imports System.Text.RegularExpressions
Imports BelsaVik

Partial Public Class FrmShowDocument
    Inherits BelsaVik._inheritForm


    ''' <summary>
    ''' Fills dtApprove with one row per source row and points ReportViewer1 at the template in
    ''' documentpath with the budget and header subreport handlers attached. It then builds a
    ''' one-row envelope addressed to the approver of the first source row. It also leaves upid and
    ''' apvdocid holding the values from the last source row.
    ''' </summary>
    Private Sub APVDoc(docDT As DataTable)
        Dim ds As New DsDocument
        Dim dtApprover As DataTable = ds.Tables("dtApprove")

        Dim MoneyTotal As Double
        Dim docTable As New DataTable
        docTable = docDT

        MoneyTotal = 0
        ' With zero source rows the loop adds nothing, but the envelope step below still reads
        ' docTable.Rows(0) and throws IndexOutOfRangeException.
        For i As Integer = 0 To docTable.Rows.Count - 1
            Dim dr As DataRow = dtApprover.NewRow
            upid = docTable.Rows(i)("upid").ToString
            apvdocid = docTable.Rows(i)("APPORID").ToString
            dr("no") = (i + 1)
            dr("apporno") = no & docTable.Rows(i)("apporno").ToString
            _DocNo = no & docTable.Rows(i)("apporno").ToString
            dr("approver") = docTable.Rows(i)("approver").ToString
            ' "<br>" is first replaced by the four-character escape text \r\n, which
            ' Regex.Unescape then turns into a real CR LF. Unescape also interprets any other
            ' backslash sequence in the text and throws ArgumentException on one it does not
            ' recognise. The subject prefix is joined on before the replacement, so markers inside
            ' it are expanded too.
            dr("subject") = Regex.Unescape(Replace(subject & docTable.Rows(i)("subject").ToString, "<br>", "\r\n"))
            dr("docname") = Regex.Unescape(Replace(docTable.Rows(i)("docname").ToString, "<br>", "\r\n"))
            _DocName = docTable.Rows(i)("docname").ToString
            ' "[qty]" is filled in first, then "<br>" becomes a real line break and "<tab>" eight
            ' tab characters. Any backslash stored in the body is kept as it is.
            dr("body") = BodyText(Replace(docTable.Rows(i)("body").ToString, "[qty]", docTable.Rows(i)("qty").ToString))
            dr("footer") = Regex.Unescape(Replace(docTable.Rows(i)("footer").ToString, "<br>", "\r\n"))
            ' [OFFICER] becomes the name looked up for the logged-in user before line breaks are
            ' expanded, so every row carries the same name whatever the row holds.
            dr("patron") = Regex.Unescape(Replace(Replace(docTable.Rows(i)("patron").ToString, "[OFFICER]", objClass.GetUserNameByOfficerid(Member.Users.UserID)), "<br>", "\r\n"))
            dr("itemtitle") = docTable.Rows(i)("itemtitle").ToString
            dr("qty") = docTable.Rows(i)("qty").ToString
            dr("price") = docTable.Rows(i)("price").ToString
            dr("money") = docTable.Rows(i)("money").ToString
            dr("officer") = docTable.Rows(i)("officer").ToString
            dr("serverdate") = docTable.Rows(i)("serverdate").ToString
            _ServerDate = docTable.Rows(i)("serverdate").ToString
            ' The amount-in-words field is computed by objClass.thaibaht from the row's sum
            ' column, not from money.
            dr("thaibaht") = objClass.thaibaht(docTable.Rows(i)("sum").ToString)
            dr("docto") = Regex.Unescape(Replace(docto & docTable.Rows(i)("approver").ToString, "<br>", "\r\n"))
            dr("apvmail") = docTable.Rows(i)("apvmail").ToString
            dr("dposition") = Regex.Unescape(Replace(docTable.Rows(i)("dposition").ToString, "<br>", "\r\n"))
            dr("isbn") = docTable.Rows(i)("isbn").ToString
            dr("netprice") = docTable.Rows(i)("netprice").ToString
            ' Discount is parsed with CDbl under the current culture and reformatted with
            ' thousands separators and two decimals, e.g. 1234.5 becomes 1,234.50. An empty or
            ' non-numeric value throws InvalidCastException.
            dr("discount") = CDbl(docTable.Rows(i)("discount").ToString).ToString("#,##0.00")
            dtApprover.Rows.Add(dr)
        Next
        Dim docLayout As New DocumentLayout
        docLayout.docPath = documentpath
        docLayout.Load_Setting()
        ' The layout is applied to printDoc twice, first for the main template and then for
        ' RptBudget.rdlc, with Load_Setting called only before the first of the two.
        docLayout.setDocumentLayout(printDoc, False) 'setup landscape portrait for all pages
        docLayout.docPath = My.Application.Info.DirectoryPath & "\Acquisition\Document\RptBudget.rdlc"
        docLayout.setDocumentLayout(printDoc, False)


        ReportViewer1.LocalReport.ReportPath = documentpath
        ReportViewer1.LocalReport.DataSources.Clear()
        ' Both the budget and header subreport handlers are attached here, whereas OrderDoc and
        ' QuoBookfairDoc attach only the header handler.
        AddHandler Me.ReportViewer1.LocalReport.SubreportProcessing, AddressOf BudgetSubreportProcessingEventHandler
        AddHandler Me.ReportViewer1.LocalReport.SubreportProcessing, AddressOf HeaderSubreportProcessingEventHandler

        ' The data source name DataSet1 has to match the dataset name declared in the template, or
        ' the report finds no data.
        ReportViewer1.LocalReport.DataSources.Add(New ReportDataSource("DataSet1", ds.Tables("dtApprove")))
        ReportViewer1.LocalReport.EnableExternalImages = True
        ReportViewer1.RefreshReport()

        'Envelope
        Dim dsEnve As New DsDocument
        Dim dtEnvelope As DataTable = dsEnve.Tables("dtEnvelope")
        Dim drEnvelope As DataRow = dtEnvelope.NewRow
        Dim apprAddr As DataTable = New DataTable
        ' The recipient address is looked up by the first row's APPROVERID. The lookup must return
        ' at least one row, because Rows(0) is read below without a check.
        apprAddr = QueryMemberAddress(docTable.Rows(0)("APPROVERID").ToString)

        drEnvelope("docno") = no & docTable.Rows(0)("apporno").ToString
        drEnvelope("docfrom") = addressDT.Rows(0)("LOCATIONNAMETHAI").ToString
        drEnvelope("addrfrom") = addressDT.Rows(0)("address").ToString
        drEnvelope("docto") = docto & docTable.Rows(0)("approver").ToString
        ' addrto stacks the street address and the province name looked up from provid, separated
        ' by a line break.
        drEnvelope("addrto") = apprAddr.Rows(0)("address").ToString & vbNewLine & objClass.GetProvinceName(apprAddr.Rows(0)("provid").ToString)
        drEnvelope("postcodeto") = apprAddr.Rows(0)("POSTCODE").ToString
        dtEnvelope.Rows.Add(drEnvelope)

        docLayout.docPath = My.Application.Info.DirectoryPath & "\Acquisition\Document\RptEnvelope.rdlc"
        ' Envelope page setup is applied with True, where the letter pages use False, and without
        ' a fresh Load_Setting.
        docLayout.setDocumentLayout(printDoc, True)
        ReportViewer2.LocalReport.ReportPath = My.Application.Info.DirectoryPath & "\Acquisition\Document\RptEnvelope.rdlc"
        ReportViewer2.LocalReport.DataSources.Clear()
        ReportViewer2.LocalReport.DataSources.Add(New ReportDataSource("DataSet1", dsEnve.Tables("dtEnvelope")))
        ReportViewer2.RefreshReport()
    End Sub

    ''' <summary>
    ''' Follows the APVDoc flow for dtOrder: one row per source row with vendor contact details on
    ''' each row, and ReportViewer1 with only the header subreport handler. The envelope is
    ''' addressed to the vendor contact of the first source row, so an empty source table throws
    ''' there.
    ''' </summary>
    Private Sub OrderDoc(docDT As DataTable)
        Dim ds As New DsDocument
        Dim dtOrder As DataTable = ds.Tables("dtOrder")
        Dim MoneyTotal As Double
        Dim docTable As New DataTable
        docTable = docDT

        MoneyTotal = 0
        For i As Integer = 0 To docTable.Rows.Count - 1
            Dim dr As DataRow = dtOrder.NewRow
            dr("no") = (i + 1)
            ' _DocNo, _DocName and _ServerDate are overwritten on each pass, so after the loop
            ' they hold the last row's values.
            _DocNo = no & docTable.Rows(i)("orderid").ToString
            _DocName = docTable.Rows(i)("docname").ToString
            _ServerDate = docTable.Rows(i)("serverdate").ToString
            dr("ordernumber") = docTable.Rows(i)("ordernumber").ToString
            dr("SUBJECT") = Regex.Unescape(Replace(subject & docTable.Rows(i)("SUBJECT").ToString, "<br>", "\r\n"))
            dr("DOCNAME") = Regex.Unescape(Replace(docTable.Rows(i)("DOCNAME").ToString, "<br>", "\r\n"))
            dr("FOOTER") = Regex.Unescape(Replace(docTable.Rows(i)("FOOTER").ToString, "<br>", "\r\n"))
            dr("body") = BodyText(docTable.Rows(i)("body").ToString)
            ' Here line breaks are expanded before [OFFICER] is replaced, the reverse of APVDoc.
            ' In both, the inserted name still passes through Regex.Unescape.
            dr("PATRON") = Regex.Unescape(Replace(Replace(docTable.Rows(i)("PATRON").ToString, "<br>", "\r\n"), "[OFFICER]", objClass.GetUserNameByOfficerid(Member.Users.UserID)))
            ' [LOCATION] is filled from the configured library location, whereas QuoBookfairDoc
            ' takes it from the row's own locationname.
            dr("position") = Regex.Unescape(Replace(Replace(docTable.Rows(i)("position").ToString, "<br>", "\r\n"), "[LOCATION]", objClass.GetLocationName(Library.LibConfig.LocationID)))
            dr("itemTitle") = docTable.Rows(i)("itemTitle").ToString
            dr("isbn") = docTable.Rows(i)("isbn").ToString
            dr("qty") = docTable.Rows(i)("qty").ToString
            dr("price") = docTable.Rows(i)("price").ToString
            dr("netprice") = docTable.Rows(i)("netprice").ToString
            dr("totalmoney") = docTable.Rows(i)("totalmoney").ToString
            dr("serverdate") = docTable.Rows(i)("serverdate").ToString
            dr("orderid") = no & docTable.Rows(i)("orderid").ToString
            dr("VDPROVINCE") = objClass.GetProvinceName(docTable.Rows(i)("VDPROVINCE").ToString)
            dr("vdaddrth") = "ที่อยู่ : " & docTable.Rows(i)("vdaddrth").ToString
            dr("VDPOSTCODE") = docTable.Rows(i)("VDPOSTCODE").ToString
            ' An empty fax or telephone value still prints its label followed by a dash, so the
            ' vendor block keeps the same lines on every row.
            If docTable.Rows(i)("VDFAX").ToString <> "" Then
                dr("VDFAX") = "โทรสาร : " & docTable.Rows(i)("VDFAX").ToString
            Else
                dr("VDFAX") = "โทรสาร : -"
            End If
            If docTable.Rows(i)("vdtel").ToString <> "" Then
                dr("vdtel") = "โทรศัพท์ : " & docTable.Rows(i)("vdtel").ToString
            Else
                dr("vdtel") = "โทรศัพท์ : -"
            End If
            dr("VDNAME") = docTable.Rows(i)("VDNAME").ToString
            dr("VDCONTECTPERSON") = Regex.Unescape(Replace(docto & docTable.Rows(i)("VDCONTECTPERSON").ToString, "<br>", "\r\n"))
            dr("sumqty") = docTable.Rows(i)("sumqty").ToString
            ' Only total is reformatted to #,##0.00 here; discount and the other amounts are
            ' copied as plain text.
            dr("total") = CDbl(docTable.Rows(i)("total").ToString).ToString("#,##0.00")
            dr("vdmail") = docTable.Rows(i)("vdmail").ToString
            dr("discount") = docTable.Rows(i)("discount").ToString
            dr("vdid") = docTable.Rows(i)("vdid").ToString
            dtOrder.Rows.Add(dr)
        Next
        Dim docLayout As New DocumentLayout
        docLayout.docPath = documentpath
        docLayout.Load_Setting()
        docLayout.setDocumentLayout(printDoc, False) 'setup landscape portrait for all pages

        ReportViewer1.LocalReport.ReportPath = documentpath

        ReportViewer1.LocalReport.DataSources.Clear()

        AddHandler Me.ReportViewer1.LocalReport.SubreportProcessing, AddressOf HeaderSubreportProcessingEventHandler

        ReportViewer1.LocalReport.DataSources.Add(New ReportDataSource("DataSet1", ds.Tables("dtOrder")))
        ReportViewer1.LocalReport.EnableExternalImages = True
        ReportViewer1.RefreshReport()

        'Envelope
        Dim dsEnve As New DsDocument
        Dim dtEnvelope As DataTable = dsEnve.Tables("dtEnvelope")
        Dim drEnvelope As DataRow = dtEnvelope.NewRow
        drEnvelope("docno") = no & docTable.Rows(0)("orderid").ToString
        drEnvelope("docfrom") = addressDT.Rows(0)("LOCATIONNAMETHAI").ToString
        drEnvelope("addrfrom") = addressDT.Rows(0)("address").ToString
        drEnvelope("docto") = docto & docTable.Rows(0)("VDCONTECTPERSON").ToString
        ' The envelope uses the raw vdaddrth without the label added to the row copy above,
        ' followed by the province name on a new line.
        drEnvelope("addrto") = docTable.Rows(0)("vdaddrth").ToString & vbNewLine & objClass.GetProvinceName(docTable.Rows(0)("VDPROVINCE").ToString)
        drEnvelope("postcodeto") = docTable.Rows(0)("VDPOSTCODE").ToString

        dtEnvelope.Rows.Add(drEnvelope)

        docLayout.docPath = My.Application.Info.DirectoryPath & "\Acquisition\Document\RptEnvelope.rdlc"
        docLayout.setDocumentLayout(printDoc, True)
        ReportViewer2.LocalReport.ReportPath = My.Application.Info.DirectoryPath & "\Acquisition\Document\RptEnvelope.rdlc"
        ReportViewer2.LocalReport.DataSources.Clear()
        ReportViewer2.LocalReport.DataSources.Add(New ReportDataSource("DataSet1", dsEnve.Tables("dtEnvelope")))
        ReportViewer2.RefreshReport()
    End Sub

    ''' <summary>
    ''' Supplies a subreport's DataSetHeader source as a one-row dtVendor table carrying only the
    ''' first value of its VDID parameter, and applies the ReportTestSub.rdlc layout to printDoc
    ''' each time it runs. A VDID parameter with no values makes Values(0) throw.
    ''' </summary>
    Public Sub VendorSubreportProcessingEventHandler(ByVal sender As Object, ByVal e As SubreportProcessingEventArgs)
        Dim dshead As New DsDocument
        Dim dtHead As DataTable = dshead.Tables("dtVendor")

        Dim headDT As New DataTable

        Dim drHead As DataRow = dtHead.NewRow
        drHead("vdid") = e.Parameters("VDID").Values(0)
        dtHead.Rows.Add(drHead)

        Dim docLayout As New DocumentLayout
        docLayout.docPath = My.Application.Info.DirectoryPath & "\Acquisition\Document\ReportTestSub.rdlc"
        docLayout.Load_Setting()
        docLayout.setDocumentLayout(printDoc, False)

        ' The name DataSetHeader must match the dataset declared in the subreport definition.
        e.DataSources.Add(New ReportDataSource("DataSetHeader", dshead.Tables("dtVendor")))
    End Sub

    ''' <summary>
    ''' Builds dtQuo rows and an envelope addressed to the first row's vendor contact. When a
    ''' comparison exists for the first row's qtid, it also fills a comparison table in
    ''' ReportViewer3. The form field attach records whether that third report was filled.
    ''' </summary>
    Private Sub QuoBookfairDoc(docDT As DataTable)
        Dim ds As New DsDocument
        Dim dtOrder As DataTable = ds.Tables("dtQuo")
        Dim MoneyTotal As Double
        Dim docTable As New DataTable
        docTable = docDT

        MoneyTotal = 0
        For i As Integer = 0 To docTable.Rows.Count - 1
            Dim dr As DataRow = dtOrder.NewRow
            dr("no") = (i + 1)
            _DocNo = no & docTable.Rows(i)("qtid").ToString
            _DocName = docTable.Rows(i)("docname").ToString
            _ServerDate = docTable.Rows(i)("serverdate").ToString
            dr("DOCNAME") = Regex.Unescape(Replace(docTable.Rows(i)("DOCNAME").ToString, "<br>", "\r\n"))
            dr("VDNAME") = docTable.Rows(i)("VDNAME").ToString
            dr("QTENDDATE") = docTable.Rows(i)("duedate").ToString
            ' [DUEDATE] in the subject, and in the body below, is replaced with the row's duedate
            ' text, which is also copied as-is into QTENDDATE.
            dr("QTSUBJECT") = Regex.Unescape(Replace(Replace(subject & docTable.Rows(i)("SUBJECT").ToString, "<br>", "\r\n"), "[DUEDATE]", docTable.Rows(i)("duedate").ToString))
            dr("QTFOOTER") = Regex.Unescape(Replace(docTable.Rows(i)("FOOTER").ToString, "<br>", "\r\n"))
            dr("QTPATRON") = Regex.Unescape(Replace(docTable.Rows(i)("PATRON").ToString, "<br>", "\r\n"))
            ' Unlike OrderDoc, [LOCATION] comes from the row's locationname column rather than
            ' from the configured location.
            dr("QTPOSITION") = Regex.Unescape(Replace(Replace(docTable.Rows(i)("POSITION").ToString, "<br>", "\r\n"), "[LOCATION]", docTable.Rows(i)("locationname").ToString))
            dr("QTTEL") = docTable.Rows(i)("TEL").ToString
            dr("QTFAX") = docTable.Rows(i)("FAX").ToString
            dr("VDPROVINCE") = objClass.GetProvinceName(docTable.Rows(i)("VDPROVINCE").ToString)
            dr("vdaddrth") = docTable.Rows(i)("vdaddrth").ToString
            dr("VDPOSTCODE") = docTable.Rows(i)("VDPOSTCODE").ToString
            ' Vendor fax and telephone are copied raw here, with no label and no dash for empty
            ' values, unlike OrderDoc.
            dr("VDFAX") = docTable.Rows(i)("VDFAX").ToString
            dr("vdtel") = docTable.Rows(i)("vdtel").ToString
            dr("VDNAME") = docTable.Rows(i)("VDNAME").ToString
            dr("VDCONTECTPERSON") = Regex.Unescape(Replace(docto & docTable.Rows(i)("VDCONTECTPERSON").ToString, "<br>", "\r\n"))
            dr("itemTitle") = docTable.Rows(i)("itemTitle").ToString
            dr("QTBODY") = BodyText(Replace(docTable.Rows(i)("BODY").ToString, "[DUEDATE]", docTable.Rows(i)("duedate").ToString))
            dr("isbn") = docTable.Rows(i)("isbn").ToString
            dr("serverdate") = docTable.Rows(i)("serverdate").ToString
            dr("vdmail") = docTable.Rows(i)("vdmail").ToString
            dtOrder.Rows.Add(dr)
        Next
        Dim docLayout As New DocumentLayout
        docLayout.docPath = documentpath
        docLayout.Load_Setting()
        docLayout.setDocumentLayout(printDoc, False) 'setup landscape portrait for all pages

        ReportViewer1.LocalReport.ReportPath = documentpath

        ReportViewer1.LocalReport.DataSources.Clear()

        AddHandler Me.ReportViewer1.LocalReport.SubreportProcessing, AddressOf HeaderSubreportProcessingEventHandler

        ReportViewer1.LocalReport.DataSources.Add(New ReportDataSource("DataSet1", ds.Tables("dtQuo")))
        ReportViewer1.LocalReport.EnableExternalImages = True
        ReportViewer1.RefreshReport()

        'Envelope
        Dim dsEnve As New DsDocument
        Dim dtEnvelope As DataTable = dsEnve.Tables("dtEnvelope")
        Dim drEnvelope As DataRow = dtEnvelope.NewRow
        drEnvelope("docno") = no & docTable.Rows(0)("qtid").ToString
        drEnvelope("docfrom") = addressDT.Rows(0)("LOCATIONNAMETHAI").ToString
        drEnvelope("addrfrom") = addressDT.Rows(0)("address").ToString
        drEnvelope("docto") = docto & docTable.Rows(0)("VDCONTECTPERSON").ToString
        drEnvelope("addrto") = docTable.Rows(0)("vdaddrth").ToString & vbNewLine & objClass.GetProvinceName(docTable.Rows(0)("VDPROVINCE").ToString)
        drEnvelope("postcodeto") = docTable.Rows(0)("VDPOSTCODE").ToString

        dtEnvelope.Rows.Add(drEnvelope)

        docLayout.docPath = My.Application.Info.DirectoryPath & "\Acquisition\Document\RptEnvelope.rdlc"
        docLayout.setDocumentLayout(printDoc, True)
        ReportViewer2.LocalReport.ReportPath = My.Application.Info.DirectoryPath & "\Acquisition\Document\RptEnvelope.rdlc"
        ReportViewer2.LocalReport.DataSources.Clear()
        ReportViewer2.LocalReport.DataSources.Add(New ReportDataSource("DataSet1", dsEnve.Tables("dtEnvelope")))
        ReportViewer2.RefreshReport()

        'CompareQuoDoc
        Dim quoCompareDT As New DataTable
        ' Comparison rows are fetched only for the first source row's qtid, so a source table
        ' mixing several quotations is compared on the first one alone.
        quoCompareDT = objQuo.QueryQuoCompareDoc(docTable.Rows(0)("qtid").ToString)
        ' A Nothing result and an empty table both set attach to False and leave ReportViewer3
        ' without a new report.
        If quoCompareDT Is Nothing OrElse quoCompareDT.Rows.Count = 0 Then
            attach = False
        Else
            attach = True
            Dim dsQuoCompare As New DsDocument
            Dim dtQuoCompare As DataTable = dsQuoCompare.Tables("dtQuoCompare")

            Dim QuoCompareDoc As DataTable = quoCompareDT
            For quorow As Integer = 0 To QuoCompareDoc.Rows.Count - 1
                Dim qouDR As DataRow = dtQuoCompare.NewRow
                qouDR("no") = (quorow + 1).ToString
                ' The qtid gets the same no prefix as the envelope's docno, so both show the
                ' identical document number.
                qouDR("qtid") = no & QuoCompareDoc.Rows(quorow)("qtid").ToString
                qouDR("vdid") = QuoCompareDoc.Rows(quorow)("vdid").ToString
                qouDR("vdname") = QuoCompareDoc.Rows(quorow)("vdname").ToString
                qouDR("itemtitle") = QuoCompareDoc.Rows(quorow)("itemtitle").ToString
                ' Price, discount and offer are parsed with CDbl and shown with separators and two
                ' decimals, e.g. 980 becomes 980.00. An empty or non-numeric value throws
                ' InvalidCastException.
                qouDR("price") = CDbl(QuoCompareDoc.Rows(quorow)("price").ToString).ToString("#,##0.00")
                qouDR("discount") = CDbl(QuoCompareDoc.Rows(quorow)("discount").ToString).ToString("#,##0.00")
                qouDR("offer") = CDbl(QuoCompareDoc.Rows(quorow)("offer").ToString).ToString("#,##0.00")
                qouDR("qtyitem") = QuoCompareDoc.Rows(quorow)("qtyitem").ToString
                qouDR("quantity") = QuoCompareDoc.Rows(quorow)("quantity").ToString
                qouDR("selectflag") = QuoCompareDoc.Rows(quorow)("selectflag").ToString
                qouDR("sumselect") = QuoCompareDoc.Rows(quorow)("sumselect").ToString
                qouDR("transfertime") = QuoCompareDoc.Rows(quorow)("transfertime").ToString
                qouDR("serverdate") = QuoCompareDoc.Rows(quorow)("serverdate").ToString
                dtQuoCompare.Rows.Add(qouDR)
            Next
            QuoCompareDoc = Nothing

            ' The comparison template is loaded only when rows exist, and it gets no
            ' DocumentLayout page setup of its own.
            ReportViewer3.LocalReport.ReportPath = My.Application.Info.DirectoryPath & "\Acquisition\Document\RptQuoCompare.rdlc"
            ReportViewer3.LocalReport.DataSources.Clear()
            ReportViewer3.LocalReport.DataSources.Add(New ReportDataSource("DataSet1", dsQuoCompare.Tables("dtQuoCompare")))
            ReportViewer3.RefreshReport()
        End If
    End Sub


End Class
