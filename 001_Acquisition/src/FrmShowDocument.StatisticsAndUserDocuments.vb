' Builds the printable reports for statistics, budget-cut, inspection and user-request documents
' on FrmShowDocument. Each method copies the caller's DataTable row by row into a table of a new
' DsDocument, mapping source columns onto the report's columns. Along the way it overwrites form
' fields such as _DocName and _ServerDate, so after the loop they hold the last row's values. It
' then applies DocumentLayout to the .rdlc at documentpath and binds the table as "DataSet1" on
' ReportViewer1. The two user-document methods also fill a one-row envelope table and show it in
' ReportViewer2 from RptEnvelope.rdlc.
Imports System.Linq
Imports VB = Microsoft.VisualBasic

Partial Public Class FrmShowDocument
    Inherits BelsaVik._inheritForm

#Region ".rdlc"
    ''' <summary>
    ''' Fills dtStatistic with one row per vendor line, giving requested, received and not-received
    ''' quantities. It shows that table through the report at documentpath.
    ''' </summary>
    Private Sub StatVendorDoc(docDT As DataTable)

        Dim ds As New DsDocument
        Dim dtMain As DataTable = ds.Tables("dtStatistic")
        Dim tmpdocDT As New DataTable
        ' The New DataTable is discarded at once, so tmpdocDT is the caller's docDT itself and not
        ' a copy.
        tmpdocDT = docDT
        For i As Integer = 0 To tmpdocDT.Rows.Count - 1
            Dim dr As DataRow = dtMain.NewRow
            ' These fields are rewritten on every pass. With rows A, B and C they end holding C's
            ' values, and an empty docDT leaves them as they were.
            _DocName = tmpdocDT.Rows(i).Item("docname").ToString
            _ServerDate = tmpdocDT.Rows(i).Item("serverdate").ToString
            ' Numbering is 1-based and follows docDT's row order: three rows give 1, 2 and 3.
            dr("no") = i + 1
            dr("vendorname") = tmpdocDT.Rows(i).Item("Colvdname").ToString
            dr("locationname") = tmpdocDT.Rows(i).Item("locationname").ToString
            ' Quantities are stored as their string forms. No arithmetic is done on them here, so
            ' reqqty, recpqty and noqty show exactly what docDT holds.
            dr("reqqty") = tmpdocDT.Rows(i).Item("Colqty").ToString
            dr("recpqty") = tmpdocDT.Rows(i).Item("Colrecpqty").ToString
            dr("noqty") = tmpdocDT.Rows(i).Item("ColNoRecpQty").ToString
            dtMain.Rows.Add(dr)

        Next

        Dim docLayout As New DocumentLayout
        docLayout.docPath = documentpath
        docLayout.Load_Setting()
        docLayout.setDocumentLayout(printDoc, False)
        ' The viewer loads the same file whose layout was just set through DocumentLayout.
        ReportViewer1.LocalReport.ReportPath = documentpath
        ' Clearing first means the report sees only this table. The name "DataSet1" must match the
        ' dataset name declared in the .rdlc.
        ReportViewer1.LocalReport.DataSources.Clear()
        ' Subreports in the .rdlc raise SubreportProcessing, and
        ' HeaderSubreportProcessingEventHandler is the handler attached here to answer them.
        AddHandler ReportViewer1.LocalReport.SubreportProcessing, New Microsoft.Reporting.WinForms.SubreportProcessingEventHandler(AddressOf HeaderSubreportProcessingEventHandler)
        ReportViewer1.LocalReport.DataSources.Add(New Microsoft.Reporting.WinForms.ReportDataSource("DataSet1", ds.Tables("dtStatistic")))
        ReportViewer1.LocalReport.EnableExternalImages = True
        ReportViewer1.RefreshReport()
    End Sub
    ''' <summary>
    ''' Uses the same dtStatistic table as StatVendorDoc, adding a unit name and three sum columns.
    ''' This lets one report definition show per-unit budget figures.
    ''' </summary>
    Private Sub StatBudgetDoc(docDT As DataTable)

        Dim ds As New DsDocument
        Dim dtMain As DataTable = ds.Tables("dtStatistic")
        Dim tmpdocDT As New DataTable
        tmpdocDT = docDT
        For i As Integer = 0 To tmpdocDT.Rows.Count - 1
            Dim dr As DataRow = dtMain.NewRow
            _DocName = tmpdocDT.Rows(i).Item("docname").ToString
            _ServerDate = tmpdocDT.Rows(i).Item("serverdate").ToString
            dr("no") = i + 1
            dr("unitname") = tmpdocDT.Rows(i).Item("Colunitname").ToString
            ' The report's vendorname column carries the Colyear value in this method.
            dr("vendorname") = tmpdocDT.Rows(i).Item("Colyear").ToString
            dr("locationname") = tmpdocDT.Rows(i).Item("locationname").ToString
            dr("reqqty") = tmpdocDT.Rows(i).Item("Colqty").ToString
            dr("recpqty") = tmpdocDT.Rows(i).Item("Colrecpqty").ToString
            dr("noqty") = tmpdocDT.Rows(i).Item("ColNoRecpQty").ToString
            ' The sums are read per row from docDT as already computed values, so every row
            ' repeats whatever totals the source supplies.
            dr("sumqty") = tmpdocDT.Rows(i).Item("sumqty").ToString
            dr("sumrecpqty") = tmpdocDT.Rows(i).Item("sumrecpqty").ToString
            dr("sumnoqty") = tmpdocDT.Rows(i).Item("sumnoqty").ToString
            dtMain.Rows.Add(dr)

        Next

        Dim docLayout As New DocumentLayout
        docLayout.docPath = documentpath
        docLayout.Load_Setting()

        docLayout.setDocumentLayout(printDoc, False)
        ReportViewer1.LocalReport.ReportPath = documentpath
        ReportViewer1.LocalReport.DataSources.Clear()
        AddHandler ReportViewer1.LocalReport.SubreportProcessing, New Microsoft.Reporting.WinForms.SubreportProcessingEventHandler(AddressOf HeaderSubreportProcessingEventHandler)
        ReportViewer1.LocalReport.DataSources.Add(New Microsoft.Reporting.WinForms.ReportDataSource("DataSet1", ds.Tables("dtStatistic")))
        ReportViewer1.LocalReport.EnableExternalImages = True
        ReportViewer1.RefreshReport()
    End Sub
    ''' <summary>
    ''' Fills dtExamineStat with each inspector's name, position and total count. It binds that
    ''' table instead of dtStatistic.
    ''' </summary>
    Private Sub StatExamineDoc(docDT As DataTable)

        Dim ds As New DsDocument
        Dim dtMain As DataTable = ds.Tables("dtExamineStat")
        Dim tmpdocDT As New DataTable
        tmpdocDT = docDT
        For i As Integer = 0 To tmpdocDT.Rows.Count - 1
            Dim dr As DataRow = dtMain.NewRow
            _DocName = tmpdocDT.Rows(i).Item("docname").ToString
            _ServerDate = tmpdocDT.Rows(i).Item("serverdate").ToString
            dr("no") = i + 1
            dr("patronname") = tmpdocDT.Rows(i).Item("Colpatronname").ToString
            dr("positionnamethai") = tmpdocDT.Rows(i).Item("Colposition").ToString
            dr("total") = tmpdocDT.Rows(i).Item("Coltotal").ToString
            dtMain.Rows.Add(dr)

        Next


        Dim docLayout As New DocumentLayout
        docLayout.docPath = documentpath
        docLayout.Load_Setting()

        docLayout.setDocumentLayout(printDoc, False)
        ReportViewer1.LocalReport.ReportPath = documentpath
        ReportViewer1.LocalReport.DataSources.Clear()
        AddHandler ReportViewer1.LocalReport.SubreportProcessing, New Microsoft.Reporting.WinForms.SubreportProcessingEventHandler(AddressOf HeaderSubreportProcessingEventHandler)
        ReportViewer1.LocalReport.DataSources.Add(New Microsoft.Reporting.WinForms.ReportDataSource("DataSet1", ds.Tables("dtExamineStat")))
        ReportViewer1.LocalReport.EnableExternalImages = True
        ReportViewer1.RefreshReport()
    End Sub
    ''' <summary>
    ''' Fills dtBudget with one line per budget unit affected by an inspection receipt. Each line
    ''' holds the balance before and after and the amount deducted.
    ''' </summary>
    Private Sub CutBudgetDoc(docDT As DataTable)

        Dim ds As New DsDocument
        Dim dtMain As DataTable = ds.Tables("dtBudget")
        Dim tmpdocDT As New DataTable
        tmpdocDT = docDT
        For i As Integer = 0 To tmpdocDT.Rows.Count - 1
            Dim dr As DataRow = dtMain.NewRow
            _DocName = tmpdocDT.Rows(i).Item("docname").ToString
            _ServerDate = tmpdocDT.Rows(i).Item("serverdate").ToString
            dr("upid") = tmpdocDT.Rows(i).Item("ColNo").ToString
            ' The heading column is a fixed Thai caption followed by the Coldocno value of the
            ' row.
            dr("unitcode") = "รายละเอียดการตัดงบประมาณ ใบตรวจรับเลขที่ " & tmpdocDT.Rows(i).Item("Coldocno").ToString
            dr("unitnamethai") = tmpdocDT.Rows(i).Item("Colunitname").ToString
            dr("balance") = tmpdocDT.Rows(i).Item("Colbalance").ToString
            dr("balancetemp") = tmpdocDT.Rows(i).Item("Colbefore").ToString
            ' Colamount is parsed with CDbl and reformatted: "1234.5" becomes "1,234.50" with two
            ' decimals always shown. An empty or non-numeric value makes CDbl throw before the row
            ' is added.
            dr("amount") = CDbl(tmpdocDT.Rows(i).Item("Colamount").ToString).ToString("#,##0.00")
            dtMain.Rows.Add(dr)

        Next

        Dim docLayout As New DocumentLayout
        docLayout.docPath = documentpath
        docLayout.Load_Setting()

        docLayout.setDocumentLayout(printDoc, False)
        ReportViewer1.LocalReport.ReportPath = documentpath
        ReportViewer1.LocalReport.DataSources.Clear()
        AddHandler ReportViewer1.LocalReport.SubreportProcessing, New Microsoft.Reporting.WinForms.SubreportProcessingEventHandler(AddressOf HeaderSubreportProcessingEventHandler)
        ReportViewer1.LocalReport.DataSources.Add(New Microsoft.Reporting.WinForms.ReportDataSource("DataSet1", ds.Tables("dtBudget")))
        ReportViewer1.LocalReport.EnableExternalImages = True
        ReportViewer1.RefreshReport()
    End Sub
    ''' <summary>
    ''' Builds the inspection document: one dtExaim row per received item, carrying header, body and
    ''' signature text. It is shown with both the examine-team and header subreport handlers
    ''' attached.
    ''' </summary>
    Private Sub ExaimDoc(docDT As DataTable)

        Dim ds As New DsDocument
        Dim dtMain As DataTable = ds.Tables("dtExaim")
        Dim tmpdocDT As New DataTable
        tmpdocDT = docDT
        Dim total = 0.0
        For i As Integer = 0 To tmpdocDT.Rows.Count - 1
            Dim dr As DataRow = dtMain.NewRow
            ' CInt throws on a non-integer excteamid. As with _DocName, teamid ends holding the
            ' last row's value.
            teamid = CInt(tmpdocDT.Rows(i).Item("excteamid").ToString)
            dr("no") = i + 1
            ' The document number is the form's prefix field no followed by excno. The same text
            ' goes into the excno column below.
            _DocNo = no & tmpdocDT.Rows(i).Item("excno").ToString
            _DocName = tmpdocDT.Rows(i).Item("docname").ToString
            _ServerDate = tmpdocDT.Rows(i).Item("serverdate").ToString
            dr("excno") = no & tmpdocDT.Rows(i).Item("excno").ToString
            ' Microsoft.VisualBasic Replace compares case-sensitively by default, so only
            ' lowercase "<br>" becomes the four characters \r\n. Regex.Unescape then turns those
            ' into CR LF: "A<br>B" becomes "A", CR LF, "B". Any other backslash sequence in the
            ' stored text is also read by Regex.Unescape.
            dr("subject") = System.Text.RegularExpressions.Regex.Unescape(Replace(subject & tmpdocDT.Rows(i).Item("subject").ToString, "<br>", "\r\n"))
            dr("docname") = System.Text.RegularExpressions.Regex.Unescape(Replace(tmpdocDT.Rows(i).Item("docname").ToString, "<br>", "\r\n"))
            ' "<br>" becomes CR LF and each "<tab>" eight tab characters. A backslash stored in
            ' the body is kept as it is.
            dr("body") = BodyText(tmpdocDT.Rows(i).Item("body").ToString)

            dr("patron") = System.Text.RegularExpressions.Regex.Unescape(Replace(tmpdocDT.Rows(i).Item("patron").ToString, "<br>", "\r\n"))
            ' "<br>" is replaced first, then "[LOCATION]" becomes the configured location's name,
            ' and Unescape runs last. The inserted location name therefore also passes through
            ' Regex.Unescape.
            dr("position") = System.Text.RegularExpressions.Regex.Unescape(Replace(Replace(tmpdocDT.Rows(i).Item("position").ToString, "<br>", "\r\n"), "[LOCATION]", objClass.GetLocationName(BelsaVik.Library.LibConfig.LocationID)))
            dr("tel") = tmpdocDT.Rows(i).Item("tel").ToString
            dr("fax") = tmpdocDT.Rows(i).Item("fax").ToString
            dr("itemtitle") = tmpdocDT.Rows(i).Item("itemtitle").ToString
            dr("qty") = tmpdocDT.Rows(i).Item("qty").ToString
            dr("isbn") = tmpdocDT.Rows(i).Item("isbn").ToString
            dr("price") = tmpdocDT.Rows(i).Item("recprice").ToString
            dr("quantity") = tmpdocDT.Rows(i).Item("quantity").ToString
            dr("recqty") = tmpdocDT.Rows(i).Item("recqty").ToString
            dr("estatus") = tmpdocDT.Rows(i).Item("estatus").ToString
            dr("serverdate") = tmpdocDT.Rows(i).Item("serverdate").ToString
            ' The inspection date is shown after a fixed Thai caption.
            dr("EXCDATE") = "วันที่ตรวจรับ " & tmpdocDT.Rows(i).Item("EXCDATE").ToString

            dtMain.Rows.Add(dr)

        Next

        Dim docLayout As New DocumentLayout
        docLayout.docPath = documentpath
        docLayout.Load_Setting()
        docLayout.setDocumentLayout(printDoc, False)
        ' Load_Setting runs once, while docPath is still documentpath. setDocumentLayout is then
        ' applied a second time with the path switched to the examine-team subreport file.
        docLayout.docPath = My.Application.Info.DirectoryPath & "\Acquisition\Document\RptExaimineTeam.rdlc"
        docLayout.setDocumentLayout(printDoc, False)
        ReportViewer1.LocalReport.ReportPath = documentpath
        ReportViewer1.LocalReport.DataSources.Clear()
        ' Both handlers are attached to the same event, so each subreport request reaches both of
        ' them.
        AddHandler ReportViewer1.LocalReport.SubreportProcessing, New Microsoft.Reporting.WinForms.SubreportProcessingEventHandler(AddressOf ExamineTeamSubreportProcessingEventHandler)
        AddHandler ReportViewer1.LocalReport.SubreportProcessing, New Microsoft.Reporting.WinForms.SubreportProcessingEventHandler(AddressOf HeaderSubreportProcessingEventHandler)
        ReportViewer1.LocalReport.DataSources.Add(New Microsoft.Reporting.WinForms.ReportDataSource("DataSet1", ds.Tables("dtExaim")))
        ReportViewer1.LocalReport.EnableExternalImages = True
        ReportViewer1.RefreshReport()
    End Sub
    ''' <summary>
    ''' Builds the reply document for a user's purchase suggestion. It fills one dtForUser row per
    ''' suggested title, with price, discount and total. It then prepares an envelope addressed to
    ''' the member in ReportViewer2.
    ''' </summary>
    Private Sub ForUserDoc(docDT As DataTable)

        Dim ds As New DsDocument
        Dim dtMain As DataTable = ds.Tables("dtForUser")
        Dim tmpdocDT As New DataTable
        tmpdocDT = docDT
        Dim total = 0.0
        For i As Integer = 0 To tmpdocDT.Rows.Count - 1
            Dim dr As DataRow = dtMain.NewRow
            dr("no") = i + 1
            _DocNo = no & tmpdocDT.Rows(i).Item("docid").ToString
            _DocName = tmpdocDT.Rows(i).Item("docname").ToString
            _ServerDate = tmpdocDT.Rows(i).Item("serverdate").ToString
            dr("docid") = no & tmpdocDT.Rows(i).Item("docid").ToString
            dr("subject") = System.Text.RegularExpressions.Regex.Unescape(Replace(subject & tmpdocDT.Rows(i).Item("subject").ToString, "<br>", "\r\n"))
            dr("docname") = System.Text.RegularExpressions.Regex.Unescape(Replace(tmpdocDT.Rows(i).Item("docname").ToString, "<br>", "\r\n"))
            dr("body") = BodyText(tmpdocDT.Rows(i).Item("body").ToString)

            ' "[OFFICER]" in the signature text becomes the name returned for the logged-in user's
            ' id. This happens after the "<br>" replacement and before Regex.Unescape, as in the
            ' position column.
            dr("PATRON") = System.Text.RegularExpressions.Regex.Unescape(Replace(Replace(tmpdocDT.Rows(i).Item("PATRON").ToString, "<br>", "\r\n"), "[OFFICER]", objClass.GetUserNameByOfficerid(BelsaVik.Member.Users.UserID)))
            dr("position") = System.Text.RegularExpressions.Regex.Unescape(Replace(Replace(tmpdocDT.Rows(i).Item("position").ToString, "<br>", "\r\n"), "[LOCATION]", objClass.GetLocationName(BelsaVik.Library.LibConfig.LocationID)))
            dr("tel") = tmpdocDT.Rows(i).Item("tel").ToString
            dr("fax") = tmpdocDT.Rows(i).Item("fax").ToString
            dr("itemtitle") = tmpdocDT.Rows(i).Item("itemtitle").ToString
            dr("qty") = tmpdocDT.Rows(i).Item("qty").ToString
            dr("isbn") = tmpdocDT.Rows(i).Item("isbn").ToString
            dr("netprice") = tmpdocDT.Rows(i).Item("netprice").ToString
            dr("publisher") = tmpdocDT.Rows(i).Item("publisher").ToString
            dr("usersuggest") = tmpdocDT.Rows(i).Item("usersuggest").ToString
            dr("serverdate") = tmpdocDT.Rows(i).Item("serverdate").ToString
            ' The member's name is prefixed by the form field docto. The envelope's docto column
            ' is built the same way.
            dr("member") = docto & tmpdocDT.Rows(i).Item("member").ToString
            dr("pcsdetailthai") = tmpdocDT.Rows(i).Item("pcsdetailthai").ToString
            ' Footer text goes through the same "<br>" and Unescape handling as subject and
            ' docname.
            dr("footer") = System.Text.RegularExpressions.Regex.Unescape(Replace(tmpdocDT.Rows(i).Item("footer").ToString, "<br>", "\r\n"))
            dr("price") = tmpdocDT.Rows(i).Item("price").ToString
            dr("discount") = tmpdocDT.Rows(i).Item("discount").ToString
            dr("total") = tmpdocDT.Rows(i).Item("total").ToString


            dtMain.Rows.Add(dr)

        Next

        Dim docLayout As New DocumentLayout
        docLayout.docPath = documentpath
        docLayout.Load_Setting()
        docLayout.setDocumentLayout(printDoc, False)
        ReportViewer1.LocalReport.ReportPath = documentpath
        ReportViewer1.LocalReport.DataSources.Clear()
      
        AddHandler ReportViewer1.LocalReport.SubreportProcessing, New Microsoft.Reporting.WinForms.SubreportProcessingEventHandler(AddressOf HeaderSubreportProcessingEventHandler)
        ReportViewer1.LocalReport.DataSources.Add(New Microsoft.Reporting.WinForms.ReportDataSource("DataSet1", ds.Tables("dtForUser")))
        ReportViewer1.LocalReport.EnableExternalImages = True
        ReportViewer1.RefreshReport()


        ' The envelope uses its own DsDocument, so its table does not share a dataset with the
        ' main report bound above.
        Dim ds1 As New DsDocument
        Dim dtMain1 As DataTable = ds1.Tables("dtEnvelope")
        Dim dr1 As DataRow = dtMain1.NewRow

        ' Only the first row of docDT and of addressDT is read, so both tables must hold at least
        ' one row. The loop above accepts an empty docDT, but Rows(0) throws on one.
        dr1("docno") = no & tmpdocDT.Rows(0).Item("docid").ToString
        dr1("docfrom") = addressDT.Rows(0).Item("LOCATIONNAMETHAI").ToString
        dr1("addrfrom") = addressDT.Rows(0).Item("address").ToString
        dr1("docto") = docto & tmpdocDT.Rows(0).Item("member").ToString
        ' The recipient address and postcode are left empty. The envelope shows the member's name
        ' under docto and the library's own name and address as the sender.
        dr1("addrto") = ""
        dr1("postcodeto") = ""

        dtMain1.Rows.Add(dr1)

        ' The layout object is reused with docPath switched to the envelope file.
        ' setDocumentLayout is called with True here, where the main document calls pass False.
        docLayout.docPath = My.Application.Info.DirectoryPath & "\Acquisition\Document\RptEnvelope.rdlc"
        docLayout.setDocumentLayout(printDoc, True)

        ' ReportViewer2 gets no SubreportProcessing handler and no EnableExternalImages setting.
        ' The envelope report is bound only to its single-row table.
        ReportViewer2.LocalReport.ReportPath = My.Application.Info.DirectoryPath & "\Acquisition\Document\RptEnvelope.rdlc"
        ReportViewer2.LocalReport.DataSources.Clear()
        ReportViewer2.LocalReport.DataSources.Add(New Microsoft.Reporting.WinForms.ReportDataSource("DataSet1", ds1.Tables("dtEnvelope")))
        ReportViewer2.RefreshReport()
    End Sub
    ''' <summary>
    ''' Same flow as ForUserDoc for bibliographic items: one dtForUserBib row per item, with call
    ''' number, barcode and item status, followed by the same envelope.
    ''' </summary>
    Private Sub ForUserBibDoc(docDT As DataTable)

        Dim ds As New DsDocument
        Dim dtMain As DataTable = ds.Tables("dtForUserBib")
        Dim tmpdocDT As New DataTable
        tmpdocDT = docDT
        Dim total = 0.0
        For i As Integer = 0 To tmpdocDT.Rows.Count - 1
            Dim dr As DataRow = dtMain.NewRow
            dr("no") = i + 1
            _DocNo = no & tmpdocDT.Rows(i).Item("docid").ToString
            _DocName = tmpdocDT.Rows(i).Item("docname").ToString
            _ServerDate = tmpdocDT.Rows(i).Item("serverdate").ToString
            dr("docid") = no & tmpdocDT.Rows(i).Item("docid").ToString
            dr("subject") = System.Text.RegularExpressions.Regex.Unescape(Replace(subject & tmpdocDT.Rows(i).Item("subject").ToString, "<br>", "\r\n"))
            dr("docname") = System.Text.RegularExpressions.Regex.Unescape(Replace(tmpdocDT.Rows(i).Item("docname").ToString, "<br>", "\r\n"))
            dr("body") = BodyText(tmpdocDT.Rows(i).Item("body").ToString)
            dr("PATRON") = System.Text.RegularExpressions.Regex.Unescape(Replace(Replace(tmpdocDT.Rows(i).Item("PATRON").ToString, "<br>", "\r\n"), "[OFFICER]", objClass.GetUserNameByOfficerid(BelsaVik.Member.Users.UserID)))
            dr("position") = System.Text.RegularExpressions.Regex.Unescape(Replace(Replace(tmpdocDT.Rows(i).Item("position").ToString, "<br>", "\r\n"), "[LOCATION]", objClass.GetLocationName(BelsaVik.Library.LibConfig.LocationID)))
            dr("tel") = tmpdocDT.Rows(i).Item("tel").ToString
            dr("fax") = tmpdocDT.Rows(i).Item("fax").ToString
            ' The source's lists and isbnissn columns are written to itemtitle and isbn. The
            ' report therefore uses the same column names as the dtForUser layout for these
            ' fields.
            dr("itemtitle") = tmpdocDT.Rows(i).Item("lists").ToString
            dr("qty") = tmpdocDT.Rows(i).Item("qty").ToString
            dr("isbn") = tmpdocDT.Rows(i).Item("isbnissn").ToString
            dr("usersuggest") = tmpdocDT.Rows(i).Item("usersuggest").ToString
            dr("serverdate") = tmpdocDT.Rows(i).Item("serverdate").ToString
            dr("member") = docto & tmpdocDT.Rows(i).Item("member").ToString
            ' The status shown is the item's status name text from ITEMSTATUSNAME.
            dr("status") = tmpdocDT.Rows(i).Item("ITEMSTATUSNAME").ToString
            dr("callno") = tmpdocDT.Rows(i).Item("callno").ToString
            dr("barcode") = tmpdocDT.Rows(i).Item("barcode").ToString
            dr("footer") = System.Text.RegularExpressions.Regex.Unescape(Replace(tmpdocDT.Rows(i).Item("footer").ToString, "<br>", "\r\n"))
            dtMain.Rows.Add(dr)

        Next


        Dim docLayout As New DocumentLayout
        docLayout.docPath = documentpath
        docLayout.Load_Setting()

        docLayout.setDocumentLayout(printDoc, False)
        ReportViewer1.LocalReport.ReportPath = documentpath
        ReportViewer1.LocalReport.DataSources.Clear()
       
        AddHandler ReportViewer1.LocalReport.SubreportProcessing, New Microsoft.Reporting.WinForms.SubreportProcessingEventHandler(AddressOf HeaderSubreportProcessingEventHandler)

        ReportViewer1.LocalReport.DataSources.Add(New Microsoft.Reporting.WinForms.ReportDataSource("DataSet1", ds.Tables("dtForUserBib")))
        ReportViewer1.LocalReport.EnableExternalImages = True
        ReportViewer1.RefreshReport()


        Dim ds1 As New DsDocument
        Dim dtMain1 As DataTable = ds1.Tables("dtEnvelope")
        Dim dr1 As DataRow = dtMain1.NewRow

        ' The envelope takes the document number and member from docDT's first row only. If the
        ' rows name different members, only the first appears.
        dr1("docno") = no & tmpdocDT.Rows(0).Item("docid").ToString
        dr1("docfrom") = addressDT.Rows(0).Item("LOCATIONNAMETHAI").ToString
        dr1("addrfrom") = addressDT.Rows(0).Item("address").ToString
        dr1("docto") = docto & tmpdocDT.Rows(0).Item("member").ToString
        dr1("addrto") = ""
        dr1("postcodeto") = ""

        dtMain1.Rows.Add(dr1)

        docLayout.docPath = My.Application.Info.DirectoryPath & "\Acquisition\Document\RptEnvelope.rdlc"
        docLayout.setDocumentLayout(printDoc, True)

        ReportViewer2.LocalReport.ReportPath = My.Application.Info.DirectoryPath & "\Acquisition\Document\RptEnvelope.rdlc"
        ReportViewer2.LocalReport.DataSources.Clear()
        ReportViewer2.LocalReport.DataSources.Add(New Microsoft.Reporting.WinForms.ReportDataSource("DataSet1", ds1.Tables("dtEnvelope")))
        ReportViewer2.RefreshReport()
    End Sub

#End Region


End Class
