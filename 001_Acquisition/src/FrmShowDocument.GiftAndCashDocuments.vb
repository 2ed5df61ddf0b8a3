' Turns a DataTable of document rows into RDLC reports shown in two ReportViewer controls on the
' form. Each method copies the caller's rows into the matching table of a new DsDocument, one
' output row per input row, turning stored "<br>" markers into line breaks. It then binds that
' table as "DataSet1" to ReportViewer1, using the report at documentpath. The CMP method and both
' THK methods then build a single envelope row from the first document row, the vendor address
' from QueryVendorAddress and the first row of addressDT, and show it in ReportViewer2. Every
' method also leaves _DocNo, _DocName and _ServerDate set from the last row it read.
Partial Public Class FrmShowDocument
    Inherits BelsaVik._inheritForm

#Region "CMP"
    ''' <summary>
    ''' Fills dtCMP from docDT, shows it, then shows the envelope. docDT must have at least one row.
    ''' With none, the loop is skipped and an empty letter is shown, then reading Rows(0) for the
    ''' envelope throws IndexOutOfRangeException.
    ''' </summary>
    Private Sub CMPDoc(ByVal docDT As DataTable)
        Dim ds As New DsDocument
        ' dt belongs to ds, so the rows added to it are what ds.Tables("dtCMP") later hands to the
        ' report. Every column name used in the loop must exist in this typed table, or the Item
        ' setter throws.
        Dim dt As DataTable = ds.Tables("dtCMP")
        Dim docInfo As New DataTable
        docInfo = docDT

        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        Dim totalamount As Double = 0.0
        Dim items As String = ""

        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''


        For i As Integer = 0 To docInfo.Rows.Count - 1
            ' NewRow gives a row with the table's columns, but it is not part of the table until
            ' Rows.Add at the end of the pass.
            Dim dr As DataRow = dt.NewRow
            ' One-based position: the first input row gets 1.
            dr.Item("no") = i + 1
            ' These three form fields are overwritten on each pass, so after the loop they hold
            ' the last row's values. With an empty docDT they keep whatever they held before.
            _DocNo = no + docInfo.Rows(i).Item("cmpid").ToString
            _DocName = docInfo.Rows(i).Item("docname").ToString
            _ServerDate = docInfo.Rows(i).Item("serverdate").ToString
            dr.Item("cmpno") = docInfo.Rows(i).Item("cmpno").ToString
            dr.Item("cmpid") = no + docInfo.Rows(i).Item("cmpid").ToString
            ' Replace turns each "<br>" into the four characters backslash, r, backslash, n, and
            ' Regex.Unescape then turns those into a real CR LF. For example, "Dear<br>Sir"
            ' becomes "Dear", CR LF, "Sir". subject is joined on first, so its own markers are
            ' converted too. Unescape also acts on any other backslash escape in the text, such as
            ' \t, and throws ArgumentException on one it does not know, such as \q.
            dr.Item("cmpsubject") = System.Text.RegularExpressions.Regex.Unescape(Replace(subject + docInfo.Rows(i).Item("cmpsubject").ToString, "<br>", "\r\n"))
            ' Same two-step conversion as the subject, with docto joined in front of the stored
            ' recipient.
            dr.Item("cmpto") = System.Text.RegularExpressions.Regex.Unescape(Replace(docto + docInfo.Rows(i).Item("cmpto").ToString, "<br>", "\r\n"))
            ' The footer is copied as stored, with no "<br>" conversion.
            dr.Item("cmpfooter") = docInfo.Rows(i).Item("cmpfooter").ToString
            ' "<br>" becomes CR LF and "<tab>" eight tab characters. Any backslash stored in the
            ' body is kept as it is.
            dr.Item("cmpbody") = BodyText(docInfo.Rows(i).Item("cmpbody").ToString)

            dr.Item("cmppatron") = System.Text.RegularExpressions.Regex.Unescape(Replace(docInfo.Rows(i).Item("cmppatron").ToString, "<br>", "\r\n"))
            dr.Item("cmpposition") = System.Text.RegularExpressions.Regex.Unescape(Replace(docInfo.Rows(i).Item("cmpposition").ToString, "<br>", "\r\n"))
            dr.Item("title") = docInfo.Rows(i).Item("itemTitle").ToString
            dr.Item("isbn") = docInfo.Rows(i).Item("sgisbn").ToString
            dr.Item("year") = docInfo.Rows(i).Item("sgyear").ToString
            dr.Item("edition") = docInfo.Rows(i).Item("sgedition").ToString
            ' The quantity here comes from sgquantity, while both THK methods take it from
            ' recpqty.
            dr.Item("qty") = docInfo.Rows(i).Item("sgquantity").ToString
            dr.Item("serverdate") = docInfo.Rows(i).Item("serverdate").ToString
            dr.Item("docname") = System.Text.RegularExpressions.Regex.Unescape(Replace(docInfo.Rows(i).Item("docname").ToString, "<br>", "\r\n"))
            dt.Rows.Add(dr)
        Next


        ' The report path is set before Load_Setting, and this same DocumentLayout object is
        ' reused for the envelope further down.
        Dim doclay As New DocumentLayout
        doclay.docPath = documentpath
        doclay.Load_Setting()
        doclay.setDocumentLayout(printDoc, False)

        ' documentpath serves both as the layout settings path above and as the report definition
        ' here.
        ReportViewer1.LocalReport.ReportPath = documentpath
        ' LocalReport keeps its data sources between calls on the same viewer, so they are cleared
        ' before the new table is added.
        ReportViewer1.LocalReport.DataSources.Clear()
        ' Subreports get their data through the SubreportProcessing event, so the header handler
        ' has to be attached before RefreshReport renders.
        AddHandler ReportViewer1.LocalReport.SubreportProcessing, AddressOf HeaderSubreportProcessingEventHandler
        ' "DataSet1" has to match the dataset name declared in the .rdlc file, or the report gets
        ' no data for it.
        ReportViewer1.LocalReport.DataSources.Add(New Microsoft.Reporting.WinForms.ReportDataSource("DataSet1", ds.Tables("dtCMP")))
        ' Lets the report load images from paths outside the report file; it must be set before
        ' rendering starts.
        ReportViewer1.LocalReport.EnableExternalImages = True
        ReportViewer1.RefreshReport()


        'envelope
        Dim dsEnvelope As New DsDocument
        ' The envelope gets its own DsDocument, so its table is separate from the letter's
        ' dataset.
        Dim dtEnvelope As DataTable = dsEnvelope.Tables("dtEnvelope")
        Dim drEnvelope As DataRow = dtEnvelope.NewRow
        Dim vndt As New DataTable
        ' Only the first document row feeds the envelope: its vdid selects the vendor, and its
        ' cmpid and cmpto give the number and recipient. The query result must have at least one
        ' row, since Rows(0) is read below.
        vndt = QueryVendorAddress(docInfo.Rows(0).Item("vdid").ToString)
        drEnvelope.Item("docno") = no + docInfo.Rows(0).Item("cmpid").ToString
        ' The sender's name and address come from the first row of addressDT, which must hold at
        ' least one row.
        drEnvelope.Item("docfrom") = addressDT.Rows(0).Item("LOCATIONNAMETHAI").ToString
        drEnvelope.Item("addrfrom") = addressDT.Rows(0).Item("address").ToString
        drEnvelope.Item("docto") = docto + docInfo.Rows(0).Item("cmpto").ToString
        ' The street address and the province name end up on two lines with CR LF between them;
        ' GetProvinceName receives the raw VDPROVINCE text.
        drEnvelope.Item("addrto") = vndt.Rows(0).Item("vdaddrth").ToString + vbCrLf + objClass.GetProvinceName(vndt.Rows(0).Item("VDPROVINCE").ToString)
        drEnvelope.Item("postcodeto") = vndt.Rows(0).Item("VDPOSTCODE").ToString
        dtEnvelope.Rows.Add(drEnvelope)

        ' The same DocumentLayout now points at the envelope report and is applied with True,
        ' without another Load_Setting call.
        doclay.docPath = My.Application.Info.DirectoryPath + "\Acquisition\Document\RptEnvelope.rdlc"
        doclay.setDocumentLayout(printDoc, True)

        ' The envelope report is found under the application's own folder, not through
        ' documentpath.
        ReportViewer2.LocalReport.ReportPath = My.Application.Info.DirectoryPath + "\Acquisition\Document\RptEnvelope.rdlc"
        ReportViewer2.LocalReport.DataSources.Clear()
        ReportViewer2.LocalReport.DataSources.Add(New Microsoft.Reporting.WinForms.ReportDataSource("DataSet1", dsEnvelope.Tables("dtEnvelope")))
        ReportViewer2.RefreshReport()
    End Sub

    ''' <summary>
    ''' Like THKDoc, but it builds a numbered item list that replaces "[LIST]" in every body, and it
    ''' passes several fields through objClass.ArabicToThai. Unlike the other methods, no
    ''' DocumentLayout step is taken before showing the report. An empty docDT fails at the envelope
    ''' step, just as in CMPDoc.
    ''' </summary>
    Private Sub THKDocDORLAVEX(ByVal docDT As DataTable)
        Dim ds As New DsDocument
        Dim dt As DataTable = ds.Tables("dtTHK")
        Dim docInfo As New DataTable
        docInfo = docDT

        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        Dim totalamount As Double = 0.0
        ' items gathers one line per row of docDT, and the finished list is put into the body of
        ' every row, not only the row it came from.
        Dim items As String = ""
        For i As Integer = 0 To docInfo.Rows.Count - 1


            ' Each line is nine spaces, the one-based number, the title between doubled single
            ' quotes, a Thai label with recpqty, a Thai unit word and CR LF. For a first row with
            ' title "ABC" and recpqty 3, the text before ArabicToThai is nine spaces followed by
            ' "1. ''ABC''  จำนวน 3 เล่ม". Because BodyText runs after the list is swapped in, any
            ' "<br>" or "<tab>" inside a title is converted as well.
            items += objClass.ArabicToThai("         " + (i + 1).ToString + ". ''" + docInfo.Rows(i).Item("itemTitle").ToString + "''  จำนวน " + docInfo.Rows(i).Item("recpqty").ToString + " เล่ม" + vbCrLf)
        Next
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        For i As Integer = 0 To docInfo.Rows.Count - 1
            Dim dr As DataRow = dt.NewRow
            dr.Item("no") = i + 1
            _DocNo = no + docInfo.Rows(i).Item("thkid").ToString
            _DocName = docInfo.Rows(i).Item("docname").ToString
            _ServerDate = docInfo.Rows(i).Item("serverdate").ToString

            ' thkno is filled only here, not in THKDoc, and goes through ArabicToThai.
            dr.Item("thkno") = objClass.ArabicToThai(docInfo.Rows(i).Item("thkno").ToString)
            dr.Item("thkid") = no + docInfo.Rows(i).Item("thkid").ToString
            dr.Item("thksubject") = System.Text.RegularExpressions.Regex.Unescape(Replace(subject + docInfo.Rows(i).Item("thksubject").ToString, "<br>", "\r\n"))
            dr.Item("thkto") = System.Text.RegularExpressions.Regex.Unescape(Replace(docto + docInfo.Rows(i).Item("thkto").ToString, "<br>", "\r\n"))
            dr.Item("thkfooter") = System.Text.RegularExpressions.Regex.Unescape(Replace(docInfo.Rows(i).Item("thkfooter").ToString, "<br>", "\r\n"))
            ' [LIST] is swapped in before the <br> and <tab> steps. ArabicToThai then runs over the
            ' whole finished body.
            dr.Item("thkbody") = objClass.ArabicToThai(BodyText(Replace(docInfo.Rows(i).Item("thkbody").ToString, "[LIST]", items)))
            dr.Item("thkpatron") = System.Text.RegularExpressions.Regex.Unescape(Replace(docInfo.Rows(i).Item("thkpatron").ToString, "<br>", "\r\n"))
            dr.Item("thkposition") = System.Text.RegularExpressions.Regex.Unescape(Replace(docInfo.Rows(i).Item("thkposition").ToString, "<br>", "\r\n"))
            dr.Item("title") = docInfo.Rows(i).Item("itemTitle").ToString
            dr.Item("isbn") = docInfo.Rows(i).Item("sgisbn").ToString
            dr.Item("year") = docInfo.Rows(i).Item("sgyear").ToString
            dr.Item("edition") = docInfo.Rows(i).Item("sgedition").ToString
            ' Same recpqty value that the item list above uses.
            dr.Item("qty") = docInfo.Rows(i).Item("recpqty").ToString

            ' The row's serverdate goes through ArabicToThai, while _ServerDate above keeps the
            ' raw text.
            dr.Item("serverdate") = objClass.ArabicToThai(docInfo.Rows(i).Item("serverdate").ToString)
            dr.Item("docname") = System.Text.RegularExpressions.Regex.Unescape(Replace(docInfo.Rows(i).Item("docname").ToString, "<br>", "\r\n"))
            dt.Rows.Add(dr)
        Next

        ' The report is bound straight away, with no layout step, and the same header handler as
        ' CMPDoc is attached.
        ReportViewer1.LocalReport.ReportPath = documentpath
        ReportViewer1.LocalReport.DataSources.Clear()
        AddHandler ReportViewer1.LocalReport.SubreportProcessing, AddressOf HeaderSubreportProcessingEventHandler
        ReportViewer1.LocalReport.DataSources.Add(New Microsoft.Reporting.WinForms.ReportDataSource("DataSet1", ds.Tables("dtTHK")))
        ReportViewer1.LocalReport.EnableExternalImages = True
        ReportViewer1.RefreshReport()

        'envelope
        Dim dsEnvelope As New DsDocument
        Dim dtEnvelope As DataTable = dsEnvelope.Tables("dtEnvelope")
        Dim drEnvelope As DataRow = dtEnvelope.NewRow
        Dim vndt As New DataTable
        vndt = QueryVendorAddress(docInfo.Rows(0).Item("vdid").ToString)
        drEnvelope.Item("docno") = no + docInfo.Rows(0).Item("thkid").ToString
        drEnvelope.Item("docfrom") = addressDT.Rows(0).Item("LOCATIONNAMETHAI").ToString
        drEnvelope.Item("addrfrom") = addressDT.Rows(0).Item("address").ToString
        drEnvelope.Item("docto") = docto + docInfo.Rows(0).Item("thkto").ToString
        ' Address and province are joined first, and ArabicToThai then runs over the whole
        ' two-line text; the post code gets the same treatment.
        drEnvelope.Item("addrto") = objClass.ArabicToThai(vndt.Rows(0).Item("vdaddrth").ToString + vbCrLf + objClass.GetProvinceName(vndt.Rows(0).Item("VDPROVINCE").ToString))
        drEnvelope.Item("postcodeto") = objClass.ArabicToThai(vndt.Rows(0).Item("VDPOSTCODE").ToString)
        dtEnvelope.Rows.Add(drEnvelope)

        ' Same envelope report file as the other envelope methods.
        ReportViewer2.LocalReport.ReportPath = My.Application.Info.DirectoryPath + "\Acquisition\Document\RptEnvelope.rdlc"
        ReportViewer2.LocalReport.DataSources.Clear()
        ReportViewer2.LocalReport.DataSources.Add(New Microsoft.Reporting.WinForms.ReportDataSource("DataSet1", dsEnvelope.Tables("dtEnvelope")))
        ReportViewer2.RefreshReport()
    End Sub

#End Region

#Region "THK"
    ''' <summary>
    ''' Fills dtTHK from docDT and shows the letter and its envelope, in the same order of steps as
    ''' CMPDoc. The body gets only BodyText, with no "[LIST]" replacement and no ArabicToThai. docDT
    ''' and the vendor address result must each have at least one row for the envelope part.
    ''' </summary>
    Private Sub THKDoc(ByVal docDT As DataTable)
        Dim ds As New DsDocument
        Dim dt As DataTable = ds.Tables("dtTHK")
        Dim docInfo As New DataTable
        docInfo = docDT

        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        Dim totalamount As Double = 0.0

        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        For i As Integer = 0 To docInfo.Rows.Count - 1
            Dim dr As DataRow = dt.NewRow
            dr.Item("no") = i + 1
            _DocNo = no + docInfo.Rows(i).Item("thkid").ToString
            _DocName = docInfo.Rows(i).Item("docname").ToString
            _ServerDate = docInfo.Rows(i).Item("serverdate").ToString

            ' The id gets the same leading value as _DocNo, so the report and the form field show
            ' the same number.
            dr.Item("thkid") = no + docInfo.Rows(i).Item("thkid").ToString
            dr.Item("thksubject") = System.Text.RegularExpressions.Regex.Unescape(Replace(subject + docInfo.Rows(i).Item("thksubject").ToString, "<br>", "\r\n"))
            dr.Item("thkto") = System.Text.RegularExpressions.Regex.Unescape(Replace(docto + docInfo.Rows(i).Item("thkto").ToString, "<br>", "\r\n"))
            dr.Item("thkfooter") = System.Text.RegularExpressions.Regex.Unescape(Replace(docInfo.Rows(i).Item("thkfooter").ToString, "<br>", "\r\n"))
            dr.Item("thkbody") = BodyText(docInfo.Rows(i).Item("thkbody").ToString)

            dr.Item("thkpatron") = System.Text.RegularExpressions.Regex.Unescape(Replace(docInfo.Rows(i).Item("thkpatron").ToString, "<br>", "\r\n"))
            dr.Item("thkposition") = System.Text.RegularExpressions.Regex.Unescape(Replace(docInfo.Rows(i).Item("thkposition").ToString, "<br>", "\r\n"))
            dr.Item("title") = docInfo.Rows(i).Item("itemTitle").ToString
            dr.Item("isbn") = docInfo.Rows(i).Item("sgisbn").ToString
            dr.Item("year") = docInfo.Rows(i).Item("sgyear").ToString
            dr.Item("edition") = docInfo.Rows(i).Item("sgedition").ToString
            ' Quantity comes from recpqty, as in THKDocDORLAVEX.
            dr.Item("qty") = docInfo.Rows(i).Item("recpqty").ToString
            dr.Item("serverdate") = docInfo.Rows(i).Item("serverdate").ToString
            dr.Item("docname") = System.Text.RegularExpressions.Regex.Unescape(Replace(docInfo.Rows(i).Item("docname").ToString, "<br>", "\r\n"))
            dt.Rows.Add(dr)
        Next

        Dim doclay As New DocumentLayout
        doclay.docPath = documentpath
        doclay.Load_Setting()
        doclay.setDocumentLayout(printDoc, False)

        ReportViewer1.LocalReport.ReportPath = documentpath
        ReportViewer1.LocalReport.DataSources.Clear()
        AddHandler ReportViewer1.LocalReport.SubreportProcessing, AddressOf HeaderSubreportProcessingEventHandler
        ReportViewer1.LocalReport.DataSources.Add(New Microsoft.Reporting.WinForms.ReportDataSource("DataSet1", ds.Tables("dtTHK")))
        ReportViewer1.LocalReport.EnableExternalImages = True
        ReportViewer1.RefreshReport()


        'envelope
        Dim dsEnvelope As New DsDocument
        Dim dtEnvelope As DataTable = dsEnvelope.Tables("dtEnvelope")
        Dim drEnvelope As DataRow = dtEnvelope.NewRow
        Dim vndt As New DataTable
        ' As in CMPDoc, the envelope reads Rows(0) of docDT and of the vendor result without
        ' checking either.
        vndt = QueryVendorAddress(docInfo.Rows(0).Item("vdid").ToString)
        drEnvelope.Item("docno") = no + docInfo.Rows(0).Item("thkid").ToString
        drEnvelope.Item("docfrom") = addressDT.Rows(0).Item("LOCATIONNAMETHAI").ToString
        drEnvelope.Item("addrfrom") = addressDT.Rows(0).Item("address").ToString
        drEnvelope.Item("docto") = docto + docInfo.Rows(0).Item("thkto").ToString
        drEnvelope.Item("addrto") = vndt.Rows(0).Item("vdaddrth").ToString + vbCrLf + objClass.GetProvinceName(vndt.Rows(0).Item("VDPROVINCE").ToString)
        drEnvelope.Item("postcodeto") = vndt.Rows(0).Item("VDPOSTCODE").ToString
        dtEnvelope.Rows.Add(drEnvelope)

        ' The layout object from the letter step is pointed at the envelope report and applied
        ' with True.
        doclay.docPath = My.Application.Info.DirectoryPath + "\Acquisition\Document\RptEnvelope.rdlc"
        doclay.setDocumentLayout(printDoc, True)

        ReportViewer2.LocalReport.ReportPath = My.Application.Info.DirectoryPath + "\Acquisition\Document\RptEnvelope.rdlc"
        ReportViewer2.LocalReport.DataSources.Clear()
        ReportViewer2.LocalReport.DataSources.Add(New Microsoft.Reporting.WinForms.ReportDataSource("DataSet1", dsEnvelope.Tables("dtEnvelope")))
        ReportViewer2.RefreshReport()
    End Sub
#End Region

#Region "BRC"
    ''' <summary>
    ''' Fills dtBRC from docDT and shows it in ReportViewer1 only. No envelope is built, so an empty
    ''' docDT just gives an empty report rather than an error.
    ''' </summary>
    Private Sub BRCDoc(ByVal docDT As DataTable)
        Dim ds As New DsDocument
        Dim dt As DataTable = ds.Tables("dtBRC")
        Dim docInfo As New DataTable
        docInfo = docDT
        Dim totalamount As Double = 0.0


        For i As Integer = 0 To docInfo.Rows.Count - 1
            Dim dr As DataRow = dt.NewRow
            dr.Item("no") = i + 1
            _DocNo = no + docInfo.Rows(i).Item("brcid").ToString
            _DocName = docInfo.Rows(i).Item("docname").ToString
            _ServerDate = docInfo.Rows(i).Item("serverdate").ToString

            dr.Item("brcid") = no + docInfo.Rows(i).Item("brcid").ToString
            dr.Item("sumqty") = docInfo.Rows(i).Item("sumqty").ToString
            ' Body text goes through the same BodyText helper as the letter bodies.
            dr.Item("body") = BodyText(docInfo.Rows(i).Item("body").ToString)
            dr.Item("docname") = System.Text.RegularExpressions.Regex.Unescape(Replace(docInfo.Rows(i).Item("docname").ToString, "<br>", "\r\n"))
            dr.Item("response") = System.Text.RegularExpressions.Regex.Unescape(Replace(docInfo.Rows(i).Item("response").ToString, "<br>", "\r\n"))
            ' The three position and division fields are written only when the source text is
            ' non-empty; otherwise the new row keeps the default its dtBRC column has.
            If docInfo.Rows(i).Item("responseposition").ToString <> "" Then
                dr.Item("responseposition") = System.Text.RegularExpressions.Regex.Unescape(Replace(docInfo.Rows(i).Item("responseposition").ToString, "<br>", "\r\n"))
            End If
            If docInfo.Rows(i).Item("responsediv").ToString <> "" Then
                dr.Item("responsediv") = System.Text.RegularExpressions.Regex.Unescape(Replace(docInfo.Rows(i).Item("responsediv").ToString, "<br>", "\r\n"))
            End If
            dr.Item("approvername") = System.Text.RegularExpressions.Regex.Unescape(Replace(docInfo.Rows(i).Item("approvername").ToString, "<br>", "\r\n"))
            If docInfo.Rows(i).Item("approverposition").ToString <> "" Then
                dr.Item("approverposition") = System.Text.RegularExpressions.Regex.Unescape(Replace(docInfo.Rows(i).Item("approverposition").ToString, "<br>", "\r\n"))
            End If
            ' The create date is copied as stored, with no label in front.
            dr.Item("brccreatedate") = docInfo.Rows(i).Item("brccreatedate").ToString
            dr.Item("footer") = System.Text.RegularExpressions.Regex.Unescape(Replace(docInfo.Rows(i).Item("footer").ToString, "<br>", "\r\n"))
            dr.Item("itemtitle") = docInfo.Rows(i).Item("itemtitle").ToString
            dr.Item("isbn") = docInfo.Rows(i).Item("isbn").ToString
            dr.Item("qty") = docInfo.Rows(i).Item("qty").ToString
            dr.Item("netprice") = docInfo.Rows(i).Item("netprice").ToString
            ' CDbl parses the text with the current culture, and the format adds thousands
            ' separators and two decimals, so "1234.5" becomes "1,234.50". A null or empty value
            ' turns into "" after ToString, and CDbl throws InvalidCastException on it.
            dr.Item("totalborrowing") = CDbl(docInfo.Rows(i).Item("totalborrowing").ToString).ToString("#,##0.00")
            dr.Item("brcreason") = docInfo.Rows(i).Item("brcreason").ToString
            dr.Item("serverdate") = docInfo.Rows(i).Item("serverdate").ToString
            ' The unit name gets a fixed Thai label in front; CRTDocDORLAVEX copies unit without
            ' one.
            dr.Item("unit") = "ชื่อหน่วยงาน " + docInfo.Rows(i).Item("unit").ToString
            dr.Item("discount") = docInfo.Rows(i).Item("discount").ToString
            dr.Item("price") = docInfo.Rows(i).Item("price").ToString
            dr.Item("discount") = docInfo.Rows(i).Item("discount").ToString
            dt.Rows.Add(dr)
        Next

        ' Same layout step as CMPDoc and THKDoc, applied before the report is bound.
        Dim doclay As New DocumentLayout
        doclay.docPath = documentpath
        doclay.Load_Setting()
        doclay.setDocumentLayout(printDoc, False)

        ReportViewer1.LocalReport.ReportPath = documentpath
        ReportViewer1.LocalReport.DataSources.Clear()
        ' The standard header handler is attached here, as in CMPDoc.
        AddHandler ReportViewer1.LocalReport.SubreportProcessing, AddressOf HeaderSubreportProcessingEventHandler
        ReportViewer1.LocalReport.DataSources.Add(New Microsoft.Reporting.WinForms.ReportDataSource("DataSet1", ds.Tables("dtBRC")))
        ReportViewer1.LocalReport.EnableExternalImages = True
        ReportViewer1.RefreshReport()
    End Sub
#End Region

#Region "TOR"
    ''' <summary>
    ''' Fills dtCRT and shows it with the DORLAVEX header subreport handler. This document has no
    ''' envelope.
    ''' </summary>
    Private Sub CRTDocDORLAVEX(ByVal docDT As DataTable)
        Dim ds As New DsDocument
        Dim dt As DataTable = ds.Tables("dtCRT")
        Dim docInfo As New DataTable
        docInfo = docDT
        Dim totalamount As Double = 0.0


        ' With no rows the loop is skipped and an empty report is shown; nothing in this method
        ' reads Rows(0).
        For i As Integer = 0 To docInfo.Rows.Count - 1
            Dim dr As DataRow = dt.NewRow
            dr.Item("no") = i + 1
            _DocNo = no + docInfo.Rows(i).Item("crtid").ToString
            _DocName = docInfo.Rows(i).Item("docname").ToString
            _ServerDate = docInfo.Rows(i).Item("serverdate").ToString
            dr.Item("invcode") = docInfo.Rows(i).Item("invcode").ToString
            dr.Item("invdate") = docInfo.Rows(i).Item("invdate").ToString
            dr.Item("crtid") = no + docInfo.Rows(i).Item("crtid").ToString
            dr.Item("sumqty") = docInfo.Rows(i).Item("sumqty").ToString
            ' Same BodyText conversion as in BRCDoc.
            dr.Item("body") = BodyText(docInfo.Rows(i).Item("body").ToString)
            dr.Item("docname") = System.Text.RegularExpressions.Regex.Unescape(Replace(docInfo.Rows(i).Item("docname").ToString, "<br>", "\r\n"))
            dr.Item("response") = System.Text.RegularExpressions.Regex.Unescape(Replace(docInfo.Rows(i).Item("response").ToString, "<br>", "\r\n"))
            ' As in BRCDoc, these optional fields are set only when the stored text is non-empty,
            ' and otherwise keep the dtCRT column default.
            If docInfo.Rows(i).Item("responseposition").ToString <> "" Then
                dr.Item("responseposition") = System.Text.RegularExpressions.Regex.Unescape(Replace(docInfo.Rows(i).Item("responseposition").ToString, "<br>", "\r\n"))
            End If
            If docInfo.Rows(i).Item("responsediv").ToString <> "" Then
                dr.Item("responsediv") = System.Text.RegularExpressions.Regex.Unescape(Replace(docInfo.Rows(i).Item("responsediv").ToString, "<br>", "\r\n"))
            End If
            dr.Item("approvername") = System.Text.RegularExpressions.Regex.Unescape(Replace(docInfo.Rows(i).Item("approvername").ToString, "<br>", "\r\n"))
            If docInfo.Rows(i).Item("approverposition").ToString <> "" Then
                dr.Item("approverposition") = System.Text.RegularExpressions.Regex.Unescape(Replace(docInfo.Rows(i).Item("approverposition").ToString, "<br>", "\r\n"))
            End If
            ' The create date gets a Thai label in front, unlike brccreatedate in BRCDoc.
            dr.Item("crtcreatedate") = "วันที่ " + docInfo.Rows(i).Item("crtcreatedate").ToString
            dr.Item("footer") = System.Text.RegularExpressions.Regex.Unescape(Replace(docInfo.Rows(i).Item("footer").ToString, "<br>", "\r\n"))
            dr.Item("itemtitle") = docInfo.Rows(i).Item("itemtitle").ToString
            dr.Item("isbn") = docInfo.Rows(i).Item("isbn").ToString
            dr.Item("qty") = docInfo.Rows(i).Item("qty").ToString
            dr.Item("netprice") = docInfo.Rows(i).Item("netprice").ToString

            ' Same culture-dependent parse and "#,##0.00" formatting as totalborrowing in BRCDoc,
            ' with the same exception on an empty or null value.
            dr.Item("totalrequist") = CDbl(docInfo.Rows(i).Item("totalrequist").ToString).ToString("#,##0.00")
            dr.Item("crtreason") = docInfo.Rows(i).Item("crtreason").ToString

            dr.Item("serverdate") = docInfo.Rows(i).Item("serverdate").ToString


            dr.Item("unit") = docInfo.Rows(i).Item("unit").ToString
            dr.Item("price") = docInfo.Rows(i).Item("price").ToString
            dr.Item("discount") = docInfo.Rows(i).Item("discount").ToString
            ' The thaibaht text is copied as stored, with no conversion.
            dr.Item("thaibaht") = docInfo.Rows(i).Item("thaibaht").ToString


            dt.Rows.Add(dr)
        Next

        ' Layout is applied from documentpath before binding, as in BRCDoc.
        Dim doclay As New DocumentLayout
        doclay.docPath = documentpath
        doclay.Load_Setting()
        doclay.setDocumentLayout(printDoc, False)

        ReportViewer1.LocalReport.ReportPath = documentpath
        ReportViewer1.LocalReport.DataSources.Clear()
        ' This is the only method here that attaches
        ' DORLAVEXHeaderSubreportProcessingEventHandler; the other four attach
        ' HeaderSubreportProcessingEventHandler.
        AddHandler ReportViewer1.LocalReport.SubreportProcessing, AddressOf DORLAVEXHeaderSubreportProcessingEventHandler
        ' The table is bound under the same "DataSet1" name the other reports use, so the CRT
        ' report definition must declare a dataset of that name.
        ReportViewer1.LocalReport.DataSources.Add(New Microsoft.Reporting.WinForms.ReportDataSource("DataSet1", ds.Tables("dtCRT")))
        ReportViewer1.LocalReport.EnableExternalImages = True
        ReportViewer1.RefreshReport()
    End Sub
#End Region

End Class
