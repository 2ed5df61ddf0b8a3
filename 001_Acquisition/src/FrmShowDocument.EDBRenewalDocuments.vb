' Fills report tables for several EDB letters and records and shows them in the form's report
' viewers. Each builder copies the rows of a DataTable passed in by the caller into the matching
' table of a new DsDocument and binds that table to ReportViewer1 as "DataSet1". It first applies
' print settings through DocumentLayout for the report at documentpath, then clears old data
' sources, attaches subreport handlers and refreshes the viewer. The builders also set form fields
' such as _DocName, _ServerDate, _DocNo, edbid, teamid and upid inside the loop, so each ends up
' holding the last row's value. The pick-and-choose and renewal builders also fill a one-row
' envelope report in ReportViewer2 from the first document row and the first addressDT row.
Imports Microsoft.Reporting.WinForms
Imports System.Text.RegularExpressions
Partial Public Class FrmShowDocument
    Inherits BelsaVik._inheritForm


    ''' <summary>
    ''' Turns each source row into a dtTransaction row, copying amounts, balances, note and unit
    ''' name as text, so a DBNull cell becomes an empty string. An empty docDT still renders the
    ''' report, just with no detail rows.
    ''' </summary>
    Private Sub TransactionDoc(ByVal docDT As DataTable)
        Dim objDS As New DsDocument

        Dim DTtrans As DataTable = objDS.Tables("dtTransaction") '---- ชื่อของ DataTable in dataset
        Dim DocumentDT As New DataTable
        DocumentDT = docDT

        Dim sum As Double = 0
        For i As Integer = 0 To DocumentDT.Rows.Count - 1
            Dim drow As DataRow
            drow = DTtrans.NewRow
            ' This document type has no number or name, so both fields are cleared; _ServerDate
            ' keeps the serverdate of the last row.
            _DocNo = ""
            _DocName = ""
            _ServerDate = DocumentDT.Rows(i)("serverdate").ToString

            drow("acqtstdate") = DocumentDT.Rows(i)("acqtstdate").ToString
            drow("realamount") = DocumentDT.Rows(i)("realamount").ToString
            drow("realbalance") = DocumentDT.Rows(i)("realbalance").ToString
            drow("tempamount") = DocumentDT.Rows(i)("tempamount").ToString
            drow("tempbalance") = DocumentDT.Rows(i)("tempbalance").ToString
            drow("note") = DocumentDT.Rows(i)("note").ToString
            drow("unitname") = DocumentDT.Rows(i)("unitname").ToString
            ' Joins datefrom and dateto into one range label between fixed Thai words, so the
            ' report shows a single text column rather than two dates.
            drow("datefrom") = "วันที่ " & DocumentDT.Rows(i)("datefrom").ToString & " ถึง วันที่ " & DocumentDT.Rows(i)("dateto").ToString
            DTtrans.Rows.Add(drow)
        Next

        Dim docLayout As New DocumentLayout
        docLayout.docPath = documentpath
        docLayout.Load_Setting()
        docLayout.setDocumentLayout(printDoc, False) '----set ข้อมูลของเครื่องพิมพ์ grmPrinter จาก frmSetup

        '---set reportviewer---------
        ReportViewer1.LocalReport.ReportPath = documentpath
        ' Clearing first means only this table is bound as "DataSet1", even if another document
        ' was shown in this viewer before.
        ReportViewer1.LocalReport.DataSources.Clear()

        ' The header handler supplies data to subreports while the viewer processes the report,
        ' which happens when RefreshReport runs.
        AddHandler ReportViewer1.LocalReport.SubreportProcessing, AddressOf HeaderSubreportProcessingEventHandler

        ' The name "DataSet1" must match the dataset name declared in the RDLC at documentpath, or
        ' the report cannot find its rows.
        ReportViewer1.LocalReport.DataSources.Add(New ReportDataSource("DataSet1", objDS.Tables("dtTransaction")))
        ReportViewer1.LocalReport.EnableExternalImages = True
        ReportViewer1.RefreshReport()
    End Sub

    ''' <summary>
    ''' Builds the pick-and-choose letter, one dtEDBPickChoose row per source row, plus an envelope
    ''' addressed to the vendor contact of the first row.
    ''' </summary>
    Private Sub EDBPickChooseDoc(ByVal docDT As DataTable)
        Dim objDS As New DsDocument

        Dim DTEDBPickChoos As DataTable = objDS.Tables("dtEDBPickChoose") '---- ชื่อของ DataTable in dataset

        Dim DocymentDT As New DataTable
        DocymentDT = docDT

        For i As Integer = 0 To DocymentDT.Rows.Count - 1
            Dim drow As DataRow
            drow = DTEDBPickChoos.NewRow
            ' Row numbers start at 1 and follow the order of docDT.
            drow("no") = i + 1

            drow("pctitle") = DocymentDT.Rows(i)("pchtitle").ToString
            drow("pcauthor") = DocymentDT.Rows(i)("pchauthor").ToString
            drow("pcisbn") = DocymentDT.Rows(i)("pchisbn").ToString
            ' The purchase date text goes through objClass.ConvertLongDate before being stored, so
            ' the report gets that formatted form rather than the raw value.
            drow("pcdate") = objClass.ConvertLongDate(DocymentDT.Rows(i)("pchdate").ToString)
            ' Replace turns each "<br>" into the four literal characters backslash r backslash n,
            ' and Regex.Unescape then makes them CR LF; for example "A<br>B" becomes "A", CR LF,
            ' "B". Unescape also interprets any other backslash sequence already in the text.
            drow("subject") = Regex.Unescape(Replace(subject & DocymentDT.Rows(i)("subject").ToString, "<br>", "\r\n"))
            drow("docname") = Regex.Unescape(Replace(DocymentDT.Rows(i)("docname").ToString, "<br>", "\r\n"))
            ' Keeps the raw docname, without line-break conversion, in the form field; after the
            ' loop it holds the last row's name.
            _DocName = DocymentDT.Rows(i)("docname").ToString
            ' Each "<br>" becomes CR LF and each "<tab>" eight tab characters. Example:
            ' "A<br>B<tab>C" becomes "A", CR LF, "B", eight tabs, "C". Any backslash already stored
            ' in body is kept as it is.
            drow("body") = BodyText(DocymentDT.Rows(i)("body").ToString)
            drow("footer") = Regex.Unescape(Replace(DocymentDT.Rows(i)("footer").ToString, "<br>", "\r\n"))
            drow("patron") = Regex.Unescape(Replace(DocymentDT.Rows(i)("patron").ToString, "<br>", "\r\n"))
            ' "<br>" is replaced first, then the "[LOCATION]" placeholder gets the name for
            ' LibConfig.LocationID, and only then does Unescape run. As a result, backslashes in
            ' the location name are interpreted too.
            drow("position") = Regex.Unescape(Replace(Replace(DocymentDT.Rows(i)("position").ToString, "<br>", "\r\n"), "[LOCATION]", objClass.GetLocationName(BelsaVik.Library.LibConfig.LocationID)))

            drow("edbtitle") = DocymentDT.Rows(i)("edbtitle").ToString
            drow("edbdescription") = DocymentDT.Rows(i)("edbdescription").ToString
            ' The price must be numeric text, since CDbl of an empty or non-numeric string throws.
            ' For example 12345.5 is shown as "12,345.50" with the current culture's separators.
            drow("edbprice") = CDbl(DocymentDT.Rows(i)("edbprice").ToString).ToString("#,##0.00")
            drow("serverdate") = DocymentDT.Rows(i)("serverdate").ToString
            _ServerDate = DocymentDT.Rows(i)("serverdate").ToString

            ' The form's docto prefix is placed before the contact name, and the result gets the
            ' same "<br>" conversion as the other letter fields.
            drow("vdcontact") = Regex.Unescape(Replace(docto + DocymentDT.Rows(i)("VDCONTECTPERSON").ToString, "<br>", "\r\n"))
            drow("vdaddress") = "ที่อยู่ : " + DocymentDT.Rows(i)("vdaddress").ToString
            drow("vdprovince") = DocymentDT.Rows(i)("province").ToString
            drow("vdpostcode") = DocymentDT.Rows(i)("vdpostcode").ToString
            ' An empty fax number still prints its label, with a dash in place of the number; the
            ' phone number below follows the same rule.
            If DocymentDT.Rows(i)("VDFAX").ToString <> "" Then
                drow("VDFAX") = "โทรสาร : " + DocymentDT.Rows(i)("VDFAX").ToString
            Else
                drow("VDFAX") = "โทรสาร : -"
            End If
            If DocymentDT.Rows(i)("vdtel").ToString <> "" Then
                drow("vdtel") = "โทรศัพท์ : " + DocymentDT.Rows(i)("vdtel").ToString
            Else
                drow("vdtel") = "โทรศัพท์ : -"
            End If
            drow("vendor") = DocymentDT.Rows(i)("vendor").ToString
            DTEDBPickChoos.Rows.Add(drow)
        Next

        Dim docLayout As New DocumentLayout
        docLayout.docPath = documentpath
        docLayout.Load_Setting()
        docLayout.setDocumentLayout(printDoc, False) '----set ข้อมูลของเครื่องพิมพ์ grmPrinter จาก frmSetup

        '---set reportviewer---------
        ReportViewer1.LocalReport.ReportPath = documentpath
        ReportViewer1.LocalReport.DataSources.Clear()

        AddHandler ReportViewer1.LocalReport.SubreportProcessing, AddressOf HeaderSubreportProcessingEventHandler
        ReportViewer1.LocalReport.DataSources.Add(New ReportDataSource("DataSet1", objDS.Tables("dtEDBPickChoose")))
        ReportViewer1.LocalReport.EnableExternalImages = True
        ReportViewer1.RefreshReport()

        ' EnvelopeTitle
        Dim _objDS As New DsDocument
        ' The envelope uses a separate DsDocument so its table is independent of the letter's
        ' dataset.
        Dim DTEnvelop As DataTable = _objDS.Tables("dtEnvelope")
        Dim DTenvRow As DataRow = DTEnvelop.NewRow
        ' Sender name and address come from the first row of addressDT, so that table must have at
        ' least one row here.
        DTenvRow("docfrom") = addressDT.Rows(0)("LOCATIONNAMETHAI").ToString
        DTenvRow("addrfrom") = addressDT.Rows(0)("address").ToString
        ' Only row 0 of the document feeds the envelope, so an empty docDT throws at this point
        ' even though the letter loop above accepted it.
        DTenvRow("docto") = docto + DocymentDT.Rows(0)("VDCONTECTPERSON").ToString
        ' The recipient address is the street address, a newline and the province name looked up
        ' from the VDPROVINCE code. The letter rows use the "province" column as it comes.
        DTenvRow("addrto") = DocymentDT.Rows(0)("vdaddress").ToString & vbNewLine & objClass.GetProvinceName(DocymentDT.Rows(0)("VDPROVINCE").ToString)
        DTenvRow("postcodeto") = DocymentDT.Rows(0)("VDPOSTCODE").ToString
        DTEnvelop.Rows.Add(DTenvRow)
        ' docPath is switched to the envelope layout after the letter's settings were loaded, and
        ' setDocumentLayout is called with True for this report without calling Load_Setting
        ' again.
        docLayout.docPath = My.Application.Info.DirectoryPath + "\Acquisition\Document\RptEnvelope.rdlc"
        docLayout.setDocumentLayout(printDoc, True)

        ReportViewer2.LocalReport.ReportPath = My.Application.Info.DirectoryPath + "\Acquisition\Document\RptEnvelope.rdlc"
        ReportViewer2.LocalReport.DataSources.Clear()
        ReportViewer2.LocalReport.DataSources.Add(New ReportDataSource("DataSet1", _objDS.Tables("dtEnvelope")))
        ReportViewer2.RefreshReport()

    End Sub

    ''' <summary>
    ''' Builds the estimate document from docDT and attaches a second handler that supplies the
    ''' ranked estimate subreport.
    ''' </summary>
    Private Sub EDBEstimateDoc(ByVal docDT As DataTable)
        Dim objDS As New DsDocument

        Dim DTEDBPickChoos As DataTable = objDS.Tables("dtEDBEstimate") '---- ชื่อของ DataTable in dataset

        Dim DocymentDT As New DataTable
        DocymentDT = docDT

        Dim sum As Double = 0
        For i As Integer = 0 To DocymentDT.Rows.Count - 1
            Dim drow As DataRow
            drow = DTEDBPickChoos.NewRow
            drow("no") = i + 1
            ' edbid is read later by EstimateSubreportProcessingEventHandler when the subreport is
            ' processed, so it must be set before RefreshReport runs; with several rows, the last
            ' row's id is the one used.
            edbid = DocymentDT.Rows(i)("edbid").ToString
            _DocNo = ""
            _DocName = DocymentDT.Rows(i)("docname").ToString
            _ServerDate = DocymentDT.Rows(i)("serverdate").ToString
            drow("subject") = Regex.Unescape(Replace(subject & DocymentDT.Rows(i)("subject").ToString, "<br>", "\r\n"))
            drow("docname") = Regex.Unescape(Replace(DocymentDT.Rows(i)("docname").ToString, "<br>", "\r\n"))
            drow("body") = BodyText(DocymentDT.Rows(i)("body").ToString)
            drow("patron") = Regex.Unescape(Replace(DocymentDT.Rows(i)("patron").ToString, "<br>", "\r\n"))
            drow("edbtitle") = DocymentDT.Rows(i)("edbtitle").ToString
            drow("edbdescription") = DocymentDT.Rows(i)("edbdescription").ToString
            drow("serverdate") = DocymentDT.Rows(i)("serverdate").ToString

            ' Comment text and the DD column are copied as text into cmtdetail and cmtdate.
            drow("cmtdetail") = DocymentDT.Rows(i)("detail").ToString
            drow("cmtdate") = DocymentDT.Rows(i)("DD").ToString

            DTEDBPickChoos.Rows.Add(drow)
        Next

        Dim docLayout As New DocumentLayout
        docLayout.docPath = documentpath
        docLayout.Load_Setting()
        docLayout.setDocumentLayout(printDoc, False) '----set ข้อมูลของเครื่องพิมพ์ grmPrinter จาก frmSetup
        docLayout.setDocumentLayout(printDoc, False) '----set ข้อมูลของเครื่องพิมพ์ grmPrinter จาก frmSetup

        '---set reportviewer---------
        ReportViewer1.LocalReport.ReportPath = documentpath
        ReportViewer1.LocalReport.DataSources.Clear()
        ' Both handlers stay attached, so each subreport request runs them in the order they were
        ' added.
        AddHandler ReportViewer1.LocalReport.SubreportProcessing, AddressOf EstimateSubreportProcessingEventHandler

        AddHandler ReportViewer1.LocalReport.SubreportProcessing, AddressOf HeaderSubreportProcessingEventHandler

        ReportViewer1.LocalReport.DataSources.Add(New ReportDataSource("DataSet1", objDS.Tables("dtEDBEstimate")))
        ReportViewer1.LocalReport.EnableExternalImages = True
        ReportViewer1.RefreshReport()
    End Sub

    ''' <summary>
    ''' Supplies the estimate subreport's data by querying the rows again through EDB.EDBEstimateDoc
    ''' for the current _type and edbid, instead of reusing the main report's table.
    ''' </summary>
    Public Sub EstimateSubreportProcessingEventHandler(ByVal sender As Object, ByVal e As SubreportProcessingEventArgs)
        ' link sub form ต้อง fill ชื่อ dataset ให้ตรงกัน
        Dim objClass As New EDB
        Dim objDS As New DsDocument

        Dim DTEDBPickChoos As DataTable = objDS.Tables("dtEDBEstimate") '---- ชื่อของ DataTable in dataset

        Dim DocymentDT As New DataTable
        ' The third argument fixes which estimate template is requested; the rows returned must
        ' have the same columns as those read below.
        DocymentDT = objClass.EDBEstimateDoc(_type, edbid, "edbestimate-TH")

        For i As Integer = 0 To DocymentDT.Rows.Count - 1
            Dim drow As DataRow
            drow = DTEDBPickChoos.NewRow
            drow("no") = i + 1
            _DocNo = ""
            ' Overwrites _DocName and _ServerDate again while the report is being processed, so
            ' they end with the values of the subreport's last row.
            _DocName = DocymentDT.Rows(i)("docname").ToString
            _ServerDate = DocymentDT.Rows(i)("serverdate").ToString
            drow("subject") = Regex.Unescape(Replace(subject & DocymentDT.Rows(i)("subject").ToString, "<br>", "\r\n"))
            drow("docname") = Regex.Unescape(Replace(DocymentDT.Rows(i)("docname").ToString, "<br>", "\r\n"))
            drow("body") = BodyText(DocymentDT.Rows(i)("body").ToString)
            drow("patron") = Regex.Unescape(Replace(DocymentDT.Rows(i)("patron").ToString, "<br>", "\r\n"))
            drow("edbtitle") = DocymentDT.Rows(i)("edbtitle").ToString
            drow("edbdescription") = DocymentDT.Rows(i)("edbdescription").ToString
            drow("serverdate") = DocymentDT.Rows(i)("serverdate").ToString

            drow("estrank") = DocymentDT.Rows(i)("rank").ToString
            drow("estdate") = DocymentDT.Rows(i)("DD").ToString

            Dim img As Image
            ' The brank cell must hold a Bitmap; a DBNull or any other type makes DirectCast
            ' throw.
            img = DirectCast(DocymentDT.Rows(i)("brank"), Bitmap)
            Dim ms As New System.IO.MemoryStream
            ' The image is stored as PNG bytes because the typed column rank takes a byte array.
            img.Save(ms, System.Drawing.Imaging.ImageFormat.Png)
            drow("rank") = ms.ToArray()

            DTEDBPickChoos.Rows.Add(drow)
        Next

        ' The subreport finds its rows under "DataSet1" in its own definition, so the name must
        ' match there as well.
        e.DataSources.Add(New ReportDataSource("DataSet1", objDS.Tables("dtEDBEstimate")))

    End Sub

    ''' <summary>
    ''' Builds the examination record, numbering each document with the form's no prefix and
    ''' stamping the examination date.
    ''' </summary>
    Private Sub EDBExaimDoc(ByVal docDT As DataTable)
        Dim objDS As New DsDocument

        Dim DTExaim As DataTable = objDS.Tables("dtExaim") '---- ชื่อของ DataTable in dataset

        Dim DocymentDT As New DataTable
        DocymentDT = docDT

        Dim sum As Double = 0
        For i As Integer = 0 To DocymentDT.Rows.Count - 1
            Dim drow As DataRow
            drow = DTExaim.NewRow
            ' Stores the row's EXCTEAMID in the form field teamid; with several rows, the last one
            ' remains.
            teamid = DocymentDT.Rows(i)("EXCTEAMID").ToString
            drow("no") = i + 1
            ' _DocNo and the excno column share the same prefixed value, for example a prefix of
            ' "X/" and EDBEXCNO 15 give "X/15".
            _DocNo = no & DocymentDT.Rows(i)("EDBEXCNO").ToString
            _DocName = DocymentDT.Rows(i)("docname").ToString
            _ServerDate = DocymentDT.Rows(i)("serverdate").ToString

            drow("excno") = no & DocymentDT.Rows(i)("EDBEXCNO").ToString
            drow("subject") = Regex.Unescape(Replace(subject & DocymentDT.Rows(i)("subject").ToString, "<br>", "\r\n"))
            drow("docname") = Regex.Unescape(Replace(DocymentDT.Rows(i)("docname").ToString, "<br>", "\r\n"))
            drow("body") = BodyText(DocymentDT.Rows(i)("body").ToString)
            drow("patron") = Regex.Unescape(Replace(DocymentDT.Rows(i)("patron").ToString, "<br>", "\r\n"))
            drow("position") = Regex.Unescape(Replace(Replace(DocymentDT.Rows(i)("position").ToString, "<br>", "\r\n"), "[LOCATION]", objClass.GetLocationName(BelsaVik.Library.LibConfig.LocationID)))
            ' The isbn column of dtExaim is filled from edblink, and itemtitle from edbtitle, so
            ' the report's names differ from the source names.
            drow("isbn") = DocymentDT.Rows(i)("edblink").ToString
            drow("tel") = DocymentDT.Rows(i)("tel").ToString
            drow("fax") = DocymentDT.Rows(i)("fax").ToString
            drow("itemtitle") = DocymentDT.Rows(i)("edbtitle").ToString
            drow("price") = DocymentDT.Rows(i)("price").ToString
            drow("serverdate") = DocymentDT.Rows(i)("serverdate").ToString
            ' A fixed Thai label is placed before the examination date, and the date text is used
            ' as returned by the query.
            drow("EXCDATE") = "วันที่ตรวจรับ " & DocymentDT.Rows(i)("EDBEXCDATE").ToString

            DTExaim.Rows.Add(drow)
        Next

        Dim docLayout As New DocumentLayout
        docLayout.docPath = documentpath
        docLayout.Load_Setting()
        docLayout.setDocumentLayout(printDoc, False) '----set ข้อมูลของเครื่องพิมพ์ grmPrinter จาก frmSetup
        docLayout.setDocumentLayout(printDoc, False) '----set ข้อมูลของเครื่องพิมพ์ grmPrinter จาก frmSetup

        '---set reportviewer---------
        ReportViewer1.LocalReport.ReportPath = documentpath
        ReportViewer1.LocalReport.DataSources.Clear()
        ' The examine-team handler is attached first, then the header handler, so both run for
        ' each subreport request.
        AddHandler ReportViewer1.LocalReport.SubreportProcessing, AddressOf ExamineTeamSubreportProcessingEventHandler

        AddHandler ReportViewer1.LocalReport.SubreportProcessing, AddressOf HeaderSubreportProcessingEventHandler

        ReportViewer1.LocalReport.DataSources.Add(New ReportDataSource("DataSet1", objDS.Tables("dtExaim")))
        ReportViewer1.LocalReport.EnableExternalImages = True
        ReportViewer1.RefreshReport()
    End Sub

    ''' <summary>
    ''' Builds the renewal letter into dtEDBTrialDoc and its envelope, copying document, approver,
    ''' database and vendor fields from each source row.
    ''' </summary>
    Private Sub EDBRenewalDoc(ByVal docDT As DataTable)
        Dim objDS As New DsDocument

        Dim DTEDBBudget As DataTable = objDS.Tables("dtEDBTrialDoc") '---- ชื่อของ DataTable in dataset

        Dim DocymentDT As New DataTable
        DocymentDT = docDT

        For i As Integer = 0 To DocymentDT.Rows.Count - 1
            Dim drow As DataRow
            drow = DTEDBBudget.NewRow
            ' Stores the row's upid in the form field upid; after the loop, it holds the last
            ' row's value.
            upid = DocymentDT.Rows(i)("upid").ToString
            drow("no") = i + 1
            ' The document number is the form's no prefix followed by EDBRNNUMBER; the same value
            ' goes to _DocNo and, from row 0, to the envelope.
            drow("docno") = no & DocymentDT.Rows(i)("EDBRNNUMBER").ToString
            _DocNo = no & DocymentDT.Rows(i)("EDBRNNUMBER").ToString
            drow("approver") = DocymentDT.Rows(i)("approver").ToString
            drow("subject") = Regex.Unescape(Replace(subject & DocymentDT.Rows(i)("subject").ToString, "<br>", "\r\n"))
            drow("docname") = Regex.Unescape(Replace(DocymentDT.Rows(i)("docname").ToString, "<br>", "\r\n"))
            _DocName = DocymentDT.Rows(i)("docname").ToString
            drow("body") = BodyText(DocymentDT.Rows(i)("body").ToString)
            drow("footer") = Regex.Unescape(Replace(DocymentDT.Rows(i)("footer").ToString, "<br>", "\r\n"))
            drow("patron") = Regex.Unescape(Replace(DocymentDT.Rows(i)("patron").ToString, "<br>", "\r\n"))
            drow("position") = Regex.Unescape(Replace(Replace(DocymentDT.Rows(i)("position").ToString, "<br>", "\r\n"), "[LOCATION]", objClass.GetLocationName(BelsaVik.Library.LibConfig.LocationID)))
            drow("edblink") = DocymentDT.Rows(i)("edblink").ToString
            drow("edbtitle") = DocymentDT.Rows(i)("edbtitle").ToString
            drow("edbdescription") = DocymentDT.Rows(i)("edbdescription").ToString
            ' edbprice follows the same rule as in the pick-and-choose letter: it must be numeric
            ' text and is formatted with two decimals and group separators.
            drow("edbprice") = CDbl(DocymentDT.Rows(i)("edbprice").ToString).ToString("#,##0.00")
            drow("officer") = DocymentDT.Rows(i)("officer").ToString
            drow("serverdate") = DocymentDT.Rows(i)("serverdate").ToString
            _ServerDate = DocymentDT.Rows(i)("serverdate").ToString

            ' docto is built from the approver name with the docto prefix, while vdcontact below
            ' uses the same prefix with the vendor contact.
            drow("docto") = Regex.Unescape(Replace(docto + DocymentDT.Rows(i)("approver").ToString, "<br>", "\r\n"))
            drow("approverposition") = DocymentDT.Rows(i)("approverposition").ToString

            drow("vdcontact") = Regex.Unescape(Replace(docto + DocymentDT.Rows(i)("VDCONTECTPERSON").ToString, "<br>", "\r\n"))
            drow("vdaddress") = "ที่อยู่ : " + DocymentDT.Rows(i)("vdaddress").ToString
            drow("vdprovince") = DocymentDT.Rows(i)("province").ToString
            drow("vdpostcode") = DocymentDT.Rows(i)("vdpostcode").ToString
            ' A missing fax or phone number still prints its label, followed by a dash.
            If DocymentDT.Rows(i)("VDFAX").ToString <> "" Then
                drow("VDFAX") = "โทรสาร : " + DocymentDT.Rows(i)("VDFAX").ToString
            Else
                drow("VDFAX") = "โทรสาร : -"
            End If
            If DocymentDT.Rows(i)("vdtel").ToString <> "" Then
                drow("vdtel") = "โทรศัพท์ : " + DocymentDT.Rows(i)("vdtel").ToString
            Else
                drow("vdtel") = "โทรศัพท์ : -"
            End If
            drow("vendor") = DocymentDT.Rows(i)("vendor").ToString
            DTEDBBudget.Rows.Add(drow)
        Next

        Dim docLayout As New DocumentLayout
        docLayout.docPath = documentpath
        docLayout.Load_Setting()
        docLayout.setDocumentLayout(printDoc, False) '----set ข้อมูลของเครื่องพิมพ์ grmPrinter จาก frmSetup

        '---set reportviewer---------
        ReportViewer1.LocalReport.ReportPath = documentpath
        ReportViewer1.LocalReport.DataSources.Clear()
        ' EDBBudgetSubreportProcessingEventHandler and the header handler are both attached before
        ' refresh, in this order.
        AddHandler ReportViewer1.LocalReport.SubreportProcessing, AddressOf EDBBudgetSubreportProcessingEventHandler

        AddHandler ReportViewer1.LocalReport.SubreportProcessing, AddressOf HeaderSubreportProcessingEventHandler

        ReportViewer1.LocalReport.DataSources.Add(New ReportDataSource("DataSet1", objDS.Tables("dtEDBTrialDoc")))
        ReportViewer1.LocalReport.EnableExternalImages = True
        ReportViewer1.RefreshReport()

        ' EnvelopeTitle
        Dim _objDS As New DsDocument
        Dim DTEnvelop As DataTable = _objDS.Tables("dtEnvelope")
        Dim DTenvRow As DataRow = DTEnvelop.NewRow
        ' The envelope repeats the letter's prefixed number, taken from the first row only; an
        ' empty docDT throws here.
        DTenvRow("docno") = no & DocymentDT.Rows(0)("EDBRNNUMBER").ToString
        DTenvRow("docfrom") = addressDT.Rows(0)("LOCATIONNAMETHAI").ToString
        DTenvRow("addrfrom") = addressDT.Rows(0)("address").ToString
        DTenvRow("docto") = docto + DocymentDT.Rows(0)("VDCONTECTPERSON").ToString
        DTenvRow("addrto") = DocymentDT.Rows(0)("vdaddress").ToString & vbNewLine & objClass.GetProvinceName(DocymentDT.Rows(0)("VDPROVINCE").ToString)
        DTenvRow("postcodeto") = DocymentDT.Rows(0)("VDPOSTCODE").ToString
        DTEnvelop.Rows.Add(DTenvRow)
        docLayout.docPath = My.Application.Info.DirectoryPath + "\Acquisition\Document\RptEnvelope.rdlc"
        ' The envelope layout is applied with True after docPath is pointed at RptEnvelope.rdlc;
        ' the letter's settings were loaded earlier from documentpath.
        docLayout.setDocumentLayout(printDoc, True)

        ReportViewer2.LocalReport.ReportPath = My.Application.Info.DirectoryPath + "\Acquisition\Document\RptEnvelope.rdlc"
        ReportViewer2.LocalReport.DataSources.Clear()
        ReportViewer2.LocalReport.DataSources.Add(New ReportDataSource("DataSet1", _objDS.Tables("dtEnvelope")))
        ReportViewer2.RefreshReport()

    End Sub

End Class
