' Copies document rows from DataTables into typed DsDocument tables and shows them in the form's
' ReportViewer controls. Each create method fills its table row by row and overwrites _DocNo,
' _DocName and _ServerDate on every pass. It then applies a DocumentLayout to printDoc and points
' ReportViewer1 at documentpath. HeaderSubreportProcessingEventHandler, attached during creation,
' reads those three fields when the report requests its header, so the loop must finish before
' RefreshReport. ClaimDoc also fills ReportViewer2 with an envelope, Load removes tab pages by the
' envelope and attach flags, and closing asks for print status and releases each viewer's sandbox
' domain.
Imports BelsaVik.Database
Imports BelsaVik.Library
Imports Microsoft.Reporting.WinForms

Partial Public Class FrmShowDocument
    Inherits BelsaVik._inheritForm

#Region "Declaration"
#End Region

#Region "Create Document"
    ''' <summary>
    ''' Fills dtCRT with one report row per docDT row and shows it in ReportViewer1 using the report
    ''' file at documentpath. _DocNo, _DocName and _ServerDate are overwritten on each pass, so
    ''' after the loop they hold the last row's values, which the header subreport prints. An empty
    ''' docDT adds no rows and leaves those three fields as they were.
    ''' </summary>
    Private Sub CRTDoc(ByVal docDT As DataTable)
        Dim rptDS As New DsDocument
        Dim dtCRT As DataTable = rptDS.Tables("dtCRT")
        Dim CRTDT As New DataTable
        CRTDT = docDT

        Dim price As Double = 0.0

        For i As Integer = 0 To CRTDT.Rows.Count - 1
            Dim dr As DataRow = dtCRT.NewRow

            dr("no") = i + 1
            ' The document number is the form's no value followed by crtid; the crtid column below
            ' gets the same string.
            _DocNo = no + CRTDT.Rows(i).Item("crtid").ToString
            _DocName = CRTDT.Rows(i).Item("docname").ToString
            _ServerDate = CRTDT.Rows(i).Item("serverdate").ToString

            dr("invcode") = CRTDT.Rows(i).Item("invcode").ToString
            dr("crtid") = no + CRTDT.Rows(i).Item("crtid").ToString
            dr("sumqty") = CRTDT.Rows(i).Item("sumqty").ToString
            ' Each "<br>" becomes CR LF and each "<tab>" eight tab characters. Any backslash
            ' stored in the text is kept as it is.
            dr("body") = BodyText(CRTDT.Rows(i).Item("body").ToString)
            ' Replace leaves the two-character text \r\n for each <br>, and Regex.Unescape then
            ' turns it into a real CR LF; Unescape also interprets any other backslash escape
            ' already in the stored text.
            dr("docname") = System.Text.RegularExpressions.Regex.Unescape(Replace(CRTDT.Rows(i).Item("docname").ToString, "<br>", "\r\n"))
            dr("response") = System.Text.RegularExpressions.Regex.Unescape(Replace(CRTDT.Rows(i).Item("response").ToString, "<br>", "\r\n"))
            ' Empty text leaves the column unset instead of storing an empty string; the same
            ' check guards responsediv and approverposition.
            If CRTDT.Rows(i).Item("responseposition").ToString <> "" Then dr("responseposition") = System.Text.RegularExpressions.Regex.Unescape(Replace(CRTDT.Rows(i).Item("responseposition").ToString, "<br>", "\r\n"))
            If CRTDT.Rows(i).Item("responsediv").ToString <> "" Then dr("responsediv") = System.Text.RegularExpressions.Regex.Unescape(Replace(CRTDT.Rows(i).Item("responsediv").ToString, "<br>", "\r\n"))
            dr("approvername") = System.Text.RegularExpressions.Regex.Unescape(Replace(CRTDT.Rows(i).Item("approvername").ToString, "<br>", "\r\n"))
            If CRTDT.Rows(i).Item("approverposition").ToString <> "" Then dr("approverposition") = System.Text.RegularExpressions.Regex.Unescape(Replace(CRTDT.Rows(i).Item("approverposition").ToString, "<br>", "\r\n"))
            dr("crtcreatedate") = CRTDT.Rows(i).Item("crtcreatedate").ToString
            dr("footer") = System.Text.RegularExpressions.Regex.Unescape(Replace(CRTDT.Rows(i).Item("footer").ToString, "<br>", "\r\n"))
            dr("itemtitle") = CRTDT.Rows(i).Item("itemtitle").ToString
            dr("isbn") = CRTDT.Rows(i).Item("isbn").ToString
            dr("qty") = CRTDT.Rows(i).Item("qty").ToString
            dr("netprice") = CRTDT.Rows(i).Item("netprice").ToString
            ' CDbl needs numeric text, so an empty or non-numeric totalrequist throws here; a
            ' value of 12345.6 is shown as 12,345.60.
            dr("totalrequist") = CDbl(CRTDT.Rows(i).Item("totalrequist").ToString).ToString("#,##0.00")
            dr("crtreason") = CRTDT.Rows(i).Item("crtreason").ToString
            dr("serverdate") = CRTDT.Rows(i).Item("serverdate").ToString
            ' A fixed Thai label is put before the unit value, so the report shows label and value
            ' as one string.
            dr("unit") = "ชื่อหน่วยงาน " & CRTDT.Rows(i).Item("unit").ToString
            dr("price") = CRTDT.Rows(i).Item("price").ToString
            dr("discount") = CRTDT.Rows(i).Item("discount").ToString

            dtCRT.Rows.Add(dr)
        Next

        ' The layout gets docPath before Load_Setting, then setDocumentLayout applies it to
        ' printDoc with False as its second argument; ClaimDoc passes True only for the envelope.
        Dim documentlayout As New DocumentLayout
        documentlayout.docPath = documentpath
        documentlayout.Load_Setting()
        documentlayout.setDocumentLayout(printDoc, False)

        ReportViewer1.LocalReport.ReportPath = documentpath
        ReportViewer1.LocalReport.DataSources.Clear()
        ' The header handler answers this report's subreport requests with the DataSetHeader table
        ' and reads the fields set in the loop above, so it must be attached before RefreshReport
        ' and after the loop.
        AddHandler ReportViewer1.LocalReport.SubreportProcessing, AddressOf Me.HeaderSubreportProcessingEventHandler
        ' The name "DataSet1" has to match the dataset name inside the report file, or the report
        ' gets no data.
        ReportViewer1.LocalReport.DataSources.Add(New ReportDataSource("DataSet1", rptDS.Tables("dtCRT")))
        ReportViewer1.LocalReport.EnableExternalImages = True
        ReportViewer1.RefreshReport()
    End Sub
#End Region

#Region "Create Document"
    ''' <summary>
    ''' Same flow as CRTDoc for dtClearBRC, keyed by brcid, with a fixed Thai document name and
    ''' extra money and flag columns.
    ''' </summary>
    Private Sub ClearBRCDoc(ByVal docDT As DataTable)
        Dim rptDS As New DsDocument
        Dim dtClearBRC As DataTable = rptDS.Tables("dtClearBRC")
        Dim clearbrcDT As New DataTable
        clearbrcDT = docDT

        Dim price As Double = 0.0

        For i As Integer = 0 To clearbrcDT.Rows.Count - 1
            Dim dr As DataRow = dtClearBRC.NewRow

            dr("no") = i + 1
            _DocNo = no + clearbrcDT.Rows(i).Item("brcid").ToString
            _DocName = clearbrcDT.Rows(i).Item("docname").ToString
            _ServerDate = clearbrcDT.Rows(i).Item("serverdate").ToString

            dr("brcid") = no + clearbrcDT.Rows(i).Item("brcid").ToString
            dr("brcno") = clearbrcDT.Rows(i).Item("brcno").ToString
            dr("sumqty") = clearbrcDT.Rows(i).Item("sumqty").ToString
            dr("body") = BodyText(clearbrcDT.Rows(i).Item("body").ToString)
            ' docname here is a fixed Thai title, not the docname column; _DocName for the header
            ' still comes from the input row above.
            dr("docname") = "ใบเคลียร์การขอยืมเงินสด"
            dr("response") = System.Text.RegularExpressions.Regex.Unescape(Replace(clearbrcDT.Rows(i).Item("response").ToString, "<br>", "\r\n"))
            If clearbrcDT.Rows(i).Item("responseposition").ToString <> "" Then dr("responseposition") = System.Text.RegularExpressions.Regex.Unescape(Replace(clearbrcDT.Rows(i).Item("responseposition").ToString, "<br>", "\r\n"))
            dr("approvername") = System.Text.RegularExpressions.Regex.Unescape(Replace(clearbrcDT.Rows(i).Item("approvername").ToString, "<br>", "\r\n"))
            If clearbrcDT.Rows(i).Item("approverposition").ToString <> "" Then dr("approverposition") = System.Text.RegularExpressions.Regex.Unescape(Replace(clearbrcDT.Rows(i).Item("approverposition").ToString, "<br>", "\r\n"))
            dr("brccreatedate") = clearbrcDT.Rows(i).Item("brccreatedate").ToString
            dr("footer") = System.Text.RegularExpressions.Regex.Unescape(Replace(clearbrcDT.Rows(i).Item("footer").ToString, "<br>", "\r\n"))
            dr("itemtitle") = clearbrcDT.Rows(i).Item("itemtitle").ToString
            dr("isbn") = clearbrcDT.Rows(i).Item("isbn").ToString
            dr("qty") = clearbrcDT.Rows(i).Item("qty").ToString
            dr("netprice") = clearbrcDT.Rows(i).Item("netprice").ToString
            dr("totalborrowing") = CDbl(clearbrcDT.Rows(i).Item("totalborrowing").ToString).ToString("#,##0.00")
            dr("brcreason") = clearbrcDT.Rows(i).Item("brcreason").ToString
            dr("serverdate") = clearbrcDT.Rows(i).Item("serverdate").ToString
            dr("unit") = "ชื่อหน่วยงาน " & clearbrcDT.Rows(i).Item("unit").ToString
            ' brcfee, clearmoney and returnmoney are formatted like totalborrowing, so each must
            ' hold numeric text or CDbl throws.
            dr("brcfee") = CDbl(clearbrcDT.Rows(i).Item("brcfee").ToString).ToString("#,##0.00")
            ' CBool accepts "True" or "False" and numeric text, where "0" gives False and any
            ' other number True; empty text throws.
            dr("complete") = CBool(clearbrcDT.Rows(i).Item("complete").ToString)
            dr("return") = CBool(clearbrcDT.Rows(i).Item("return").ToString)
            dr("plus") = CBool(clearbrcDT.Rows(i).Item("plus").ToString)
            dr("clearmoney") = CDbl(clearbrcDT.Rows(i).Item("clearmoney").ToString).ToString("#,##0.00")
            dr("returnmoney") = CDbl(clearbrcDT.Rows(i).Item("returnmoney").ToString).ToString("#,##0.00")
            dr("returndate") = clearbrcDT.Rows(i).Item("returndate").ToString
            dr("price") = clearbrcDT.Rows(i).Item("price").ToString
            dr("discount") = clearbrcDT.Rows(i).Item("discount").ToString

            dtClearBRC.Rows.Add(dr)
        Next

        Dim documentlayout As New DocumentLayout
        documentlayout.docPath = documentpath
        documentlayout.Load_Setting()
        documentlayout.setDocumentLayout(printDoc, False)

        ReportViewer1.LocalReport.ReportPath = documentpath
        ReportViewer1.LocalReport.DataSources.Clear()
        AddHandler ReportViewer1.LocalReport.SubreportProcessing, AddressOf Me.HeaderSubreportProcessingEventHandler
        ReportViewer1.LocalReport.DataSources.Add(New ReportDataSource("DataSet1", rptDS.Tables("dtClearBRC")))
        ReportViewer1.LocalReport.EnableExternalImages = True
        ReportViewer1.RefreshReport()
    End Sub
#End Region

    ''' <summary>
    ''' Builds dtClaim for ReportViewer1 like CRTDoc, then builds a one-row envelope for
    ''' ReportViewer2 from the first claim row and the first row of addressDT. Because Rows(0) is
    ''' read after the loop, an empty docDT or addressDT throws when the envelope is built.
    ''' </summary>
    Private Sub ClaimDoc(ByVal docDT As DataTable)
        Dim rptDS As New DsDocument
        Dim dtClaim As DataTable = rptDS.Tables("dtClaim")
        Dim claimDT As New DataTable
        claimDT = docDT

        Dim price As Double = 0.0

        For i As Integer = 0 To claimDT.Rows.Count - 1
            Dim dr As DataRow = dtClaim.NewRow

            dr("no") = i + 1
            _DocNo = no + claimDT.Rows(i).Item("claimid").ToString
            _DocName = claimDT.Rows(i).Item("docname").ToString
            _ServerDate = claimDT.Rows(i).Item("serverdate").ToString

            dr("claimid") = no + claimDT.Rows(i).Item("claimid").ToString
            ' The form's subject text is joined before <br> is replaced, so a <br> inside subject
            ' also becomes a line break.
            dr("SUBJECT") = System.Text.RegularExpressions.Regex.Unescape(Replace(subject + claimDT.Rows(i).Item("SUBJECT").ToString, "<br>", "\r\n"))
            dr("DOCNAME") = System.Text.RegularExpressions.Regex.Unescape(Replace(claimDT.Rows(i).Item("DOCNAME").ToString, "<br>", "\r\n"))
            ' The leading spaces indent only the first footer line; lines after a <br> break start
            ' without them.
            dr("FOOTER") = System.Text.RegularExpressions.Regex.Unescape(Replace("         " + claimDT.Rows(i).Item("FOOTER").ToString, "<br>", "\r\n"))
            dr("body") = BodyText(claimDT.Rows(i).Item("body").ToString)
            dr("PATRON") = System.Text.RegularExpressions.Regex.Unescape(Replace(claimDT.Rows(i).Item("PATRON").ToString, "<br>", "\r\n"))
            ' <br> is replaced first, then [LOCATION] becomes the name for the current
            ' LibConfig.LocationID, and only then is the whole text unescaped, so the location
            ' name passes through Regex.Unescape too.
            dr("position") = System.Text.RegularExpressions.Regex.Unescape(Replace(Replace(claimDT.Rows(i).Item("position").ToString, "<br>", "\r\n"), "[LOCATION]", objClass.GetLocationName(BelsaVik.Library.LibConfig.LocationID)))
            dr("itemTitle") = claimDT.Rows(i).Item("itemTitle").ToString
            dr("isbn") = claimDT.Rows(i).Item("isbn").ToString
            dr("qty") = claimDT.Rows(i).Item("qty").ToString
            dr("price") = claimDT.Rows(i).Item("price").ToString
            dr("netprice") = claimDT.Rows(i).Item("netprice").ToString
            dr("totalmoney") = claimDT.Rows(i).Item("totalmoney").ToString
            dr("serverdate") = claimDT.Rows(i).Item("serverdate").ToString

            dr("orderid") = no + claimDT.Rows(i).Item("orderid").ToString
            ' The stored province value is turned into a name through objClass.GetProvinceName;
            ' the envelope address below does the same.
            dr("VDPROVINCE") = objClass.GetProvinceName(claimDT.Rows(i).Item("VDPROVINCE").ToString)
            dr("vdaddrth") = claimDT.Rows(i).Item("vdaddrth").ToString
            dr("VDPOSTCODE") = claimDT.Rows(i).Item("VDPOSTCODE").ToString
            dr("VDFAX") = claimDT.Rows(i).Item("VDFAX").ToString
            dr("vdtel") = claimDT.Rows(i).Item("vdtel").ToString
            dr("VDNAME") = claimDT.Rows(i).Item("VDNAME").ToString
            ' docto is put before the contact person here and again on the envelope's docto, so
            ' both read the same.
            dr("VDCONTECTPERSON") = System.Text.RegularExpressions.Regex.Unescape(Replace(docto + claimDT.Rows(i).Item("VDCONTECTPERSON").ToString, "<br>", "\r\n"))
            dr("sumqty") = claimDT.Rows(i).Item("sumqty").ToString
            dr("claimcreatedate") = claimDT.Rows(i).Item("claimcreatedate").ToString
            dr("discount") = claimDT.Rows(i).Item("discount").ToString
            dtClaim.Rows.Add(dr)
        Next

        Dim documentlayout As New DocumentLayout
        documentlayout.docPath = documentpath
        documentlayout.Load_Setting()
        documentlayout.setDocumentLayout(printDoc, False)

        ReportViewer1.LocalReport.ReportPath = documentpath
        ReportViewer1.LocalReport.DataSources.Clear()
        AddHandler ReportViewer1.LocalReport.SubreportProcessing, AddressOf Me.HeaderSubreportProcessingEventHandler
        ReportViewer1.LocalReport.DataSources.Add(New ReportDataSource("DataSet1", rptDS.Tables("dtClaim")))
        ReportViewer1.LocalReport.EnableExternalImages = True
        ReportViewer1.RefreshReport()

        Dim dsEnvelope As New DsDocument
        Dim dtEnvelope As DataTable = dsEnvelope.Tables("dtEnvelope")
        Dim drEnvelope As DataRow = dtEnvelope.NewRow


        ' The envelope number uses ordernumber, not claimid, still prefixed with no.
        drEnvelope("docno") = no + claimDT.Rows(0).Item("ordernumber").ToString
        drEnvelope("docfrom") = addressDT.Rows(0).Item("LOCATIONNAMETHAI").ToString
        drEnvelope("addrfrom") = addressDT.Rows(0).Item("address").ToString
        drEnvelope("docto") = docto + claimDT.Rows(0).Item("VDCONTECTPERSON").ToString
        ' The recipient address gets the province name on a second line, joined with CR LF.
        drEnvelope("addrto") = claimDT.Rows(0).Item("vdaddrth").ToString & Chr(13) & Chr(10) & objClass.GetProvinceName(claimDT.Rows(0).Item("VDPROVINCE").ToString)
        drEnvelope("postcodeto") = claimDT.Rows(0).Item("VDPOSTCODE").ToString
        dtEnvelope.Rows.Add(drEnvelope)

        ' The same DocumentLayout is reused with the envelope path; Load_Setting is not called
        ' again before setDocumentLayout runs with True.
        documentlayout.docPath = My.Application.Info.DirectoryPath & "\Acquisition\Document\RptEnvelope.rdlc"
        documentlayout.setDocumentLayout(printDoc, True)

        ReportViewer2.LocalReport.ReportPath = My.Application.Info.DirectoryPath & "\Acquisition\Document\RptEnvelope.rdlc"
        ReportViewer2.LocalReport.DataSources.Clear()
        ' No subreport handler is attached to ReportViewer2, so the envelope report gets only the
        ' dtEnvelope table.
        ReportViewer2.LocalReport.DataSources.Add(New ReportDataSource("DataSet1", dsEnvelope.Tables("dtEnvelope")))
        ReportViewer2.RefreshReport()
    End Sub

#Region "Add Subreport"
    ''' <summary>
    ''' Subreport handler that fills DataSetBudget with the budget rows returned for apvdocid,
    ''' querying each time the report requests the subreport. Each unit name gets the year appended
    ''' after a space, so a Thai name "A" with year "Y" shows as "A Y"; the English name is built
    ''' the same way.
    ''' </summary>
    Public Sub BudgetSubreportProcessingEventHandler(ByVal sender As Object, ByVal e As SubreportProcessingEventArgs)
        Dim objApprove As New Approve
        Dim rptDS As DsDocument = New DsDocument()
        'Specify DataTable
        Dim dtBudget As DataTable = rptDS.Tables("dtBudget")
        Dim BudgetDT As DataTable = New DataTable
        'Begin Retrieve Data From DB
        BudgetDT = objApprove.QueryBudgetForApproveDoc(apvdocid)
        For i As Integer = 0 To BudgetDT.Rows.Count - 1
            Dim dr As DataRow = dtBudget.NewRow
            dr("upid") = BudgetDT.Rows(i).Item("upid").ToString
            dr("unitnamethai") = BudgetDT.Rows(i).Item("unitnamethai").ToString & " " & BudgetDT.Rows(i).Item("year").ToString
            dr("year") = BudgetDT.Rows(i).Item("year").ToString
            dr("unitnameeng") = BudgetDT.Rows(i).Item("unitnameeng").ToString & " " & BudgetDT.Rows(i).Item("year").ToString
            dr("unitcode") = BudgetDT.Rows(i).Item("unitcode").ToString
            dr("amount") = BudgetDT.Rows(i).Item("amount").ToString
            dr("balance") = BudgetDT.Rows(i).Item("balance").ToString
            dr("balancetemp") = BudgetDT.Rows(i).Item("balancetemp").ToString
            dtBudget.Rows.Add(dr)
        Next
        e.DataSources.Add(New ReportDataSource("DataSetBudget", rptDS.Tables("dtBudget")))


    End Sub

    ''' <summary>
    ''' Header handler that reads the lib_acqsetting row for the current location and copies D_CODE1
    ''' to D_CODE14 into code1 to code14. Only Rows(0) is read, so with no setting row for the
    ''' location Rows(0) throws. Unlike HeaderSubreportProcessingEventHandler it sets no serverdate
    ''' and supplies its table as DataSet1.
    ''' </summary>
    Public Sub DORLAVEXHeaderSubreportProcessingEventHandler(ByVal sender As Object, ByVal e As SubreportProcessingEventArgs)
        Dim rptDS As DsDocument = New DsDocument()
        'Specify DataTable
        Dim dtHeader As DataTable = rptDS.Tables("dtHeaderDORLAVEX")
        Dim HeaderDT As DataTable = New DataTable
        Dim dbE As New DbExecute
        'Begin Retrieve Data From DB
        strSQL = "select * from  lib_acqsetting where locationid=" & LibConfig.LocationID & ""
        HeaderDT = dbE.GetRows(strSQL)

        Dim dr As DataRow = dtHeader.NewRow
        dr("docname") = _DocName
        dr("docno") = _DocNo
        dr("logopath") = GetPicParameter()
        dr("code1") = HeaderDT.Rows(0).Item("D_CODE1").ToString
        dr("code2") = HeaderDT.Rows(0).Item("D_CODE2").ToString
        dr("code3") = HeaderDT.Rows(0).Item("D_CODE3").ToString
        dr("code4") = HeaderDT.Rows(0).Item("D_CODE4").ToString
        dr("code5") = HeaderDT.Rows(0).Item("D_CODE5").ToString
        dr("code6") = HeaderDT.Rows(0).Item("D_CODE6").ToString
        dr("code7") = HeaderDT.Rows(0).Item("D_CODE7").ToString
        dr("code8") = HeaderDT.Rows(0).Item("D_CODE8").ToString
        dr("code9") = HeaderDT.Rows(0).Item("D_CODE9").ToString
        dr("code10") = HeaderDT.Rows(0).Item("D_CODE10").ToString
        dr("code11") = HeaderDT.Rows(0).Item("D_CODE11").ToString
        dr("code12") = HeaderDT.Rows(0).Item("D_CODE12").ToString
        dr("code13") = HeaderDT.Rows(0).Item("D_CODE13").ToString
        dr("code14") = HeaderDT.Rows(0).Item("D_CODE14").ToString
        dtHeader.Rows.Add(dr)
        e.DataSources.Add(New ReportDataSource("DataSet1", rptDS.Tables("dtHeaderDORLAVEX")))
    End Sub

    ''' <summary>
    ''' Gives the header subreport one row built from _DocName, _DocNo and _ServerDate, so it shows
    ''' the values left by the last row of whichever create method ran before RefreshReport.
    ''' </summary>
    Public Sub HeaderSubreportProcessingEventHandler(ByVal sender As Object, ByVal e As SubreportProcessingEventArgs)
        'Begin Prepare Dataset
        Dim rptDS As DsDocument = New DsDocument()
        'Specify DataTable
        Dim dtHeader As DataTable = rptDS.Tables("dtHeader")
        Dim HeaderDT As DataTable = New DataTable

        Dim dr As DataRow = dtHeader.NewRow
        dr("docname") = _DocName
        dr("docno") = _DocNo
        dr("serverdate") = _ServerDate
        dr("logopath") = GetPicParameter()
        dtHeader.Rows.Add(dr)

        ' The header report's own layout settings are loaded and applied to printDoc on each
        ' header request, after the create method has applied the main document's layout.
        Dim documentlayout As New DocumentLayout
        documentlayout.docPath = My.Application.Info.DirectoryPath & "\Acquisition\Document\RptReportHeader.rdlc"
        documentlayout.Load_Setting()
        documentlayout.setDocumentLayout(printDoc, False)

        e.DataSources.Add(New ReportDataSource("DataSetHeader", rptDS.Tables("dtHeader")))

    End Sub

    ''' <summary>
    ''' Fills DataSetExamineteam with the members of teamid in the order objPolicy returns them,
    ''' numbered from "1". Each display name is looked up by MEMBERID through objClass, one call per
    ''' member.
    ''' </summary>
    Public Sub ExamineTeamSubreportProcessingEventHandler(ByVal sender As Object, ByVal e As SubreportProcessingEventArgs)
        Dim rptDS As DsDocument = New DsDocument()
        'Specify DataTable
        Dim dtExamineTeam As DataTable = rptDS.Tables("dtExamineTeam")
        Dim ExamineteamDT As DataTable = New DataTable
        'Begin Retrieve Data From DB
        ExamineteamDT = objPolicy.GetExamineTeam(teamid)

        For i As Integer = 0 To ExamineteamDT.Rows.Count - 1
            Dim dr As DataRow = dtExamineTeam.NewRow
            dr("no") = (i + 1).ToString
            dr("officerid") = ExamineteamDT.Rows(i).Item("MEMBERID").ToString
            dr("positionid") = ExamineteamDT.Rows(i).Item("positionid").ToString
            dr("name") = objClass.GetUserNameByMemberid(ExamineteamDT.Rows(i).Item("MEMBERID").ToString)
            dr("positionname") = ExamineteamDT.Rows(i).Item("positionnamethai").ToString
            dtExamineTeam.Rows.Add(dr)
        Next
        e.DataSources.Add(New ReportDataSource("DataSetExamineteam", rptDS.Tables("dtExamineTeam")))
    End Sub

    Public Sub LocationAddressSubreportProcessingEventHandler(ByVal sender As Object, ByVal e As SubreportProcessingEventArgs)
        Dim rptDS As DsDocument = New DsDocument()
        'Specify DataTable
        Dim dtLocation As DataTable = rptDS.Tables("dtLocation")
        Dim locationDT As DataTable = New DataTable

        ' QueryLocationAddress returns Nothing when there are no rows or on any error. No
        ' location rows are added then.
        locationDT = QueryLocationAddress()
        For i As Integer = 0 To If(locationDT Is Nothing, -1, locationDT.Rows.Count - 1)
            Dim dr As DataRow = dtLocation.NewRow
            dr("LOCATIONINITIAL") = locationDT.Rows(i).Item("LOCATIONINITIAL").ToString
            ' Each location field gets a fixed Thai label and a colon before its value.
            dr("LOCATIONNAMETHAI") = "ชื่อหน่วยงาน : " & locationDT.Rows(i).Item("LOCATIONNAMETHAI").ToString
            dr("LOCATIONNAMEENG") = locationDT.Rows(i).Item("LOCATIONNAMEENG").ToString
            dr("ADDRESS") = "ที่อยู่ : " & locationDT.Rows(i).Item("ADDRESS").ToString
            dr("LOCATIONFAX") = "โทรสาร : " & locationDT.Rows(i).Item("LOCATIONFAX").ToString
            dr("LOCATIONTEL") = "โทรศัพท์ : " & locationDT.Rows(i).Item("LOCATIONTEL").ToString
            dtLocation.Rows.Add(dr)
        Next
        ' DataSetLocation is added even when no rows were copied, so the subreport still finds its
        ' dataset.
        e.DataSources.Add(New ReportDataSource("DataSetLocation", rptDS.Tables("dtLocation")))
    End Sub
#End Region

    ''' <summary>
    ''' Shows FrmPrintDialog before the form closes. print takes frm._Complete whichever way the
    ''' dialog was closed, because the assignment after the If runs in every case. Then each
    ''' viewer's report sandbox domain is released.
    ''' </summary>
    Private Sub FrmShowDocument_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim frm As New FrmPrintDialog
        If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
            print = frm._Complete
        End If
        print = frm._Complete
        frm.Dispose()


        ' IsDisposed skips any viewer that is already disposed before its LocalReport is touched.
        If Not ReportViewer1.IsDisposed Then
            ReportViewer1.LocalReport.ReleaseSandboxAppDomain()
        End If

        If Not ReportViewer2.IsDisposed Then
            ReportViewer2.LocalReport.ReleaseSandboxAppDomain()
        End If

        If Not ReportViewer3.IsDisposed Then
            ReportViewer3.LocalReport.ReleaseSandboxAppDomain()
        End If

        ' The form reports OK to its caller whether or not the print dialog was confirmed.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    ''' <summary>
    ''' Keeps the tab pages that match envelope and attach: index 1 is removed when envelope is
    ''' False and index 2 when attach is False, so index 1 holds the envelope page and index 2 the
    ''' attach page. With both flags True nothing is removed.
    ''' </summary>
    Private Sub FrmShowDocument_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ReportViewer1.RefreshReport()

        If envelope = True AndAlso attach = True Then

        End If
        If envelope = True AndAlso attach = False Then
            TabControl1.TabPages(2).Dispose()
        End If
        If envelope = False AndAlso attach = True Then
            TabControl1.TabPages(1).Dispose()
        End If
        If envelope = False AndAlso attach = False Then
            ' Disposing a TabPage removes it from the TabControl, so the page at index 2 shifts to
            ' index 1 and this second call removes it too, leaving only page 0.
            TabControl1.TabPages(1).Dispose()
            TabControl1.TabPages(1).Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Reads the lib_location row for the current LibConfig.LocationID for the location subreport.
    ''' </summary>
    Private Function QueryLocationAddress() As DataTable
        Try
            Dim acqLocDT As New DataTable
            Dim dbE As New DbExecute
            strSQL = "select * from lib_location where locationid=" & LibConfig.LocationID & ""
            acqLocDT = dbE.GetRows(strSQL)

            If acqLocDT Is Nothing OrElse acqLocDT.Rows.Count = 0 Then Return Nothing
            Return acqLocDT
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Returns the lib_acqvendor rows for a numeric vendor id. A non-numeric vdid returns Nothing
    ''' before any query. With no rows the If is skipped and the function ends, which returns
    ''' Nothing. And evaluates both sides, so a Nothing from GetRows throws on Rows and the Catch
    ''' returns Nothing.
    ''' </summary>
    Private Function QueryVendorAddress(ByVal vdid As String) As DataTable
        Try
            Dim acqVdDT As New DataTable
            Dim dbE As New DbExecute
            Dim vdidNum As Long
            ' Parsing to Long means only a whole number reaches the SQL text.
            If Not Long.TryParse(vdid, vdidNum) Then Return Nothing
            strSQL = "select * from lib_acqvendor where vdid=" & vdidNum & ""
            acqVdDT = dbE.GetRows(strSQL)
            If acqVdDT.Rows.Count > 0 And acqVdDT IsNot Nothing Then
                Return acqVdDT
            End If
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Same pattern for a member, selecting only address, provid and postcode; a non-numeric id, no
    ''' rows or any exception all give Nothing.
    ''' </summary>
    Private Function QueryMemberAddress(ByVal memberid As String) As DataTable
        Try
            Dim dbE As New DbExecute
            Dim ptmemDT As New DataTable
            Dim memberidNum As Long
            If Not Long.TryParse(memberid, memberidNum) Then Return Nothing
            strSQL = "select address,provid,postcode from lib_ptmember where memberid=" & memberidNum & ""
            ptmemDT = dbE.GetRows(strSQL)

            If ptmemDT.Rows.Count > 0 And ptmemDT IsNot Nothing Then
                Return ptmemDT
            End If
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

End Class
