' Fills the form's local report viewers from a DataTable of document rows. Each routine copies and
' reformats every row into a typed DsDocument table, binds it as "DataSet1" to ReportViewer1 using
' the report at documentpath, then builds one envelope row for ReportViewer2 from the first detail
' row and the first row of addressDT. OrderBookFairDoc and QuoDoc also apply a DocumentLayout page
' setup to printDoc. QuoDoc also loads a quotation comparison into ReportViewer3 and records in
' attach whether one exists. Text fields go through a "<br>" replacement and Regex.Unescape, and
' the fields _DocNo, _DocName and _ServerDate are refreshed for tag substitution, so all three
' routines need at least one detail row and one address row.
Imports System.Text.RegularExpressions
Imports BelsaVik
Imports BelsaVik.Modules.Common
Imports System.Drawing.Printing
Imports SolrNet.Utils
Imports Microsoft.Reporting.WinForms

Partial Public Class FrmShowDocument
    Inherits BelsaVik._inheritForm

    ''' <summary>
    ''' Produces one dtOrder row per input row, numbered from 1. Every column named below must exist
    ''' in docDT, or Item throws ArgumentException.
    ''' </summary>
    Private Sub OrderBookFairDoc(ByVal docDT As DataTable)
        Dim ds As New DsDocument
        Dim dt As DataTable = ds.Tables("dtOrder")
        Dim tableDetail As New DataTable
        tableDetail = docDT
        Dim total As Double = 0.0
        For i As Integer = 0 To tableDetail.Rows.Count - 1 Step 1
            Dim dtrow As DataRow = dt.NewRow
            dtrow.Item("no") = i + 1

            '<<<--------Set data for replace dynamic tag to text
            Me._DocNo = no + tableDetail.Rows(i).Item("orderid").ToString
            ' These three fields are overwritten on every pass, so after the loop they hold the
            ' last row's document number, name and server date.
            Me._DocName = tableDetail.Rows(i).Item("docname").ToString
            Me._ServerDate = tableDetail.Rows(i).Item("serverdate").ToString

            '<<<-------- Set data for replace dynamic tag to text
            dtrow.Item("ordernumber") = tableDetail.Rows(i).Item("ordernumber").ToString
            ' In VB "\r\n" is four literal characters, not a line break. Regex.Unescape turns them
            ' into a real carriage return and line feed, and also converts any other backslash
            ' escape already in the text. Me.subject is prepended before the replacement, so
            ' markers inside it are converted too.
            dtrow.Item("SUBJECT") = Regex.Unescape(Replace(Me.subject + tableDetail.Rows(i).Item("SUBJECT").ToString, "<br>", "\r\n"))
            dtrow.Item("DOCNAME") = Regex.Unescape(Replace(tableDetail.Rows(i).Item("DOCNAME").ToString, "<br>", "\r\n"))
            dtrow.Item("FOOTER") = Regex.Unescape(Replace(tableDetail.Rows(i).Item("FOOTER").ToString, "<br>", "\r\n"))
            ' "<br>" becomes a real line break and "<tab>" eight tab characters. For example,
            ' "A<tab>B" becomes "A", eight tab characters, then "B".
            dtrow.Item("body") = BodyText(tableDetail.Rows(i).Item("body").ToString)
            ' "[OFFICER]" becomes the name of the logged-in user. It is inserted after the "<br>"
            ' replacement but before Unescape, so any backslash sequence in that name is also
            ' interpreted.
            dtrow.Item("PATRON") = Regex.Unescape(Replace(Replace(tableDetail.Rows(i).Item("PATRON").ToString, "<br>", "\r\n"), "[OFFICER]", objClass.GetUserNameByOfficerid(Member.Users.UserID)))
            ' "[LOCATION]" becomes the name of the configured library location, in the same order
            ' as the officer tag above.
            dtrow.Item("position") = Regex.Unescape(Replace(Replace(tableDetail.Rows(i).Item("position").ToString, "<br>", "\r\n"), "[LOCATION]", objClass.GetLocationName(Library.LibConfig.LocationID)))
            dtrow.Item("itemTitle") = tableDetail.Rows(i).Item("itemTitle").ToString
            dtrow.Item("isbn") = tableDetail.Rows(i).Item("isbn").ToString
            dtrow.Item("qty") = tableDetail.Rows(i).Item("qty").ToString
            dtrow.Item("price") = tableDetail.Rows(i).Item("price").ToString
            dtrow.Item("netprice") = tableDetail.Rows(i).Item("netprice").ToString
            dtrow.Item("totalmoney") = tableDetail.Rows(i).Item("totalmoney").ToString
            dtrow.Item("serverdate") = tableDetail.Rows(i).Item("serverdate").ToString
            ' Uses the same no prefix as _DocNo, so the report and the envelope show the same
            ' document number.
            dtrow.Item("orderid") = no + tableDetail.Rows(i).Item("orderid").ToString
            ' The source column holds a province key, which is resolved to its display name here.
            dtrow.Item("VDPROVINCE") = objClass.GetProvinceName(tableDetail.Rows(i).Item("VDPROVINCE").ToString)
            dtrow.Item("vdaddrth") = "ที่อยู่ : " + tableDetail.Rows(i).Item("vdaddrth").ToString

            dtrow.Item("VDPOSTCODE") = tableDetail.Rows(i).Item("VDPOSTCODE").ToString
            ' An empty fax or telephone value still gets its label, followed by "-". For example,
            ' "" yields the label plus "-", and "021234" yields the label plus "021234".
            If tableDetail.Rows(i).Item("VDFAX").ToString <> "" Then
                dtrow.Item("VDFAX") = "โทรสาร : " + tableDetail.Rows(i).Item("VDFAX").ToString
            Else
                dtrow.Item("VDFAX") = "โทรสาร : -"
            End If
            If tableDetail.Rows(i).Item("vdtel").ToString <> "" Then
                dtrow.Item("vdtel") = "โทรศัพท์ : " + tableDetail.Rows(i).Item("vdtel").ToString
            Else
                dtrow.Item("vdtel") = "โทรศัพท์ : -"
            End If

            dtrow.Item("VDNAME") = tableDetail.Rows(i).Item("VDNAME").ToString
            dtrow.Item("VDCONTECTPERSON") = Regex.Unescape(Replace(Me.docto + tableDetail.Rows(i).Item("VDCONTECTPERSON").ToString, "<br>", "\r\n"))
            dtrow.Item("sumqty") = tableDetail.Rows(i).Item("sumqty").ToString
            ' CDbl parses with the current culture and throws InvalidCastException on an empty or
            ' non-numeric value, including DBNull. The "#,##0.00" format gives 12345.5 as
            ' "12,345.50" and 0 as "0.00".
            dtrow.Item("total") = CDbl(tableDetail.Rows(i).Item("total").ToString()).ToString("#,##0.00")
            dtrow.Item("vdmail") = tableDetail.Rows(i).Item("vdmail").ToString
            dtrow.Item("discount") = tableDetail.Rows(i).Item("discount").ToString
            dtrow.Item("vdid") = tableDetail.Rows(i).Item("vdid").ToString

            dt.Rows.Add(dtrow)
        Next

        ' docPath must be set before Load_Setting reads the settings. setDocumentLayout then
        ' applies them to printDoc, with False for the main document.
        Dim docl As DocumentLayout = New DocumentLayout
        docl.docPath = Me.documentpath
        docl.Load_Setting()
        docl.setDocumentLayout(printDoc, False)

        Me.ReportViewer1.LocalReport.ReportPath = documentpath
        ' Clearing first keeps an earlier call's data source from staying bound. The name
        ' "DataSet1" must match the dataset name declared in the report definition.
        Me.ReportViewer1.LocalReport.DataSources.Clear()

        ' Subreports in the layout get their data through HeaderSubreportProcessingEventHandler,
        ' which is attached here on every call.
        AddHandler Me.ReportViewer1.LocalReport.SubreportProcessing, New SubreportProcessingEventHandler(AddressOf HeaderSubreportProcessingEventHandler)
        Me.ReportViewer1.LocalReport.DataSources.Add(New ReportDataSource("DataSet1", ds.Tables("dtOrder")))

        ' Lets the report show images referenced by external path. It is set before RefreshReport
        ' renders.
        Me.ReportViewer1.LocalReport.EnableExternalImages = True
        Me.ReportViewer1.RefreshReport()

        Dim ds1 As New DsDocument
        Dim dt1 As DataTable = ds1.Tables("dtEnvelope")
        Dim dtrow1 As DataRow = dt1.NewRow
        ' The envelope uses only row 0 of tableDetail and of addressDT, so an empty docDT throws
        ' IndexOutOfRangeException here, after the main report has already been refreshed.
        dtrow1.Item("docno") = no + tableDetail.Rows(0).Item("orderid").ToString
        dtrow1.Item("docfrom") = Me.addressDT.Rows(0).Item("LOCATIONNAMETHAI").ToString
        dtrow1.Item("addrfrom") = Me.addressDT.Rows(0).Item("address").ToString
        dtrow1.Item("docto") = Me.docto + tableDetail.Rows(0).Item("VDCONTECTPERSON").ToString
        ' Puts the vendor address and the province name on separate lines, without the label
        ' prefix that the detail table adds.
        dtrow1.Item("addrto") = tableDetail.Rows(0).Item("vdaddrth").ToString + vbNewLine + objClass.GetProvinceName(tableDetail.Rows(0).Item("VDPROVINCE").ToString)
        dtrow1.Item("postcodeto") = tableDetail.Rows(0).Item("VDPOSTCODE").ToString
        dt1.Rows.Add(dtrow1)

        'show envelope
        docl.docPath = My.Application.Info.DirectoryPath + "\Acquisition\Document\RptEnvelope.rdlc"
        ' The same DocumentLayout object is reused: only docPath and the True flag differ, and the
        ' settings loaded for the main document stay in it.
        docl.setDocumentLayout(printDoc, True)

        Me.ReportViewer2.LocalReport.ReportPath = My.Application.Info.DirectoryPath + "\Acquisition\Document\RptEnvelope.rdlc"
        Me.ReportViewer2.LocalReport.DataSources.Clear()
        Me.ReportViewer2.LocalReport.DataSources.Add(New ReportDataSource("DataSet1", ds1.Tables("dtEnvelope")))
        Me.ReportViewer2.RefreshReport()

    End Sub

    ''' <summary>
    ''' Follows the same flow as OrderBookFairDoc for quotation rows, keyed by qtid. It then builds
    ''' a comparison page when one exists.
    ''' </summary>
    Private Sub QuoDoc(ByVal docDT As DataTable)
        Dim ds As New DsDocument
        Dim dt As DataTable = ds.Tables("dtQuo")
        Dim tableDetail As New DataTable
        tableDetail = docDT
        Dim total As Double = 0.0
        For i As Integer = 0 To tableDetail.Rows.Count - 1 Step 1
            Dim dtrow As DataRow = dt.NewRow
            dtrow.Item("no") = i + 1

            '<<<--------Set data for replace dynamic tag to text
            Me._DocNo = no + tableDetail.Rows(i).Item("qtid").ToString
            Me._DocName = tableDetail.Rows(i).Item("docname").ToString
            Me._ServerDate = tableDetail.Rows(i).Item("serverdate").ToString

            '<<<--------Set data for replace dynamic tag to text
            dtrow.Item("qtid") = no + tableDetail.Rows(i).Item("qtid").ToString
            ' The quotation table keeps telephone and fax values as stored, with no label or "-"
            ' fallback.
            dtrow.Item("qunumber") = tableDetail.Rows(i).Item("qunumber").ToString
            dtrow.Item("DOCNAME") = Regex.Unescape(Replace(tableDetail.Rows(i).Item("DOCNAME").ToString, "<br>", "\r\n"))
            dtrow.Item("VDNAME") = tableDetail.Rows(i).Item("VDNAME").ToString
            dtrow.Item("QTENDDATE") = tableDetail.Rows(i).Item("QTENDDATE").ToString
            dtrow.Item("QTSUBJECT") = Regex.Unescape(Replace(Me.subject + tableDetail.Rows(i).Item("QTSUBJECT").ToString, "<br>", "\r\n"))
            dtrow.Item("QTFOOTER") = Regex.Unescape(Replace(tableDetail.Rows(i).Item("QTFOOTER").ToString, "<br>", "\r\n"))
            dtrow.Item("QTPATRON") = Regex.Unescape(Replace(tableDetail.Rows(i).Item("QTPATRON").ToString, "<br>", "\r\n"))
            dtrow.Item("QTPOSITION") = Regex.Unescape(Replace(tableDetail.Rows(i).Item("QTPOSITION").ToString, "<br>", "\r\n"))
            dtrow.Item("QTTEL") = tableDetail.Rows(i).Item("QTTEL").ToString
            dtrow.Item("QTFAX") = tableDetail.Rows(i).Item("QTFAX").ToString
            dtrow.Item("VDPROVINCE") = objClass.GetProvinceName(tableDetail.Rows(i).Item("VDPROVINCE").ToString)
            dtrow.Item("vdaddrth") = tableDetail.Rows(i).Item("vdaddrth").ToString
            dtrow.Item("VDPOSTCODE") = tableDetail.Rows(i).Item("VDPOSTCODE").ToString
            dtrow.Item("VDFAX") = tableDetail.Rows(i).Item("VDFAX").ToString
            dtrow.Item("vdtel") = tableDetail.Rows(i).Item("vdtel").ToString
            dtrow.Item("VDNAME") = tableDetail.Rows(i).Item("VDNAME").ToString
            dtrow.Item("VDCONTECTPERSON") = Regex.Unescape(Replace(Me.docto + tableDetail.Rows(i).Item("VDCONTECTPERSON").ToString, "<br>", "\r\n"))
            dtrow.Item("itemTitle") = tableDetail.Rows(i).Item("itemTitle").ToString
            ' "[DUEDATE]" is replaced with the same row's QTENDDATE before BodyText runs. For
            ' example, "reply by [DUEDATE]" with QTENDDATE "X" becomes "reply by X".
            dtrow.Item("QTBODY") = BodyText(Replace(tableDetail.Rows(i).Item("QTBODY").ToString, "[DUEDATE]", tableDetail.Rows(i).Item("QTENDDATE").ToString))
            dtrow.Item("isbn") = tableDetail.Rows(i).Item("isbn").ToString
            dtrow.Item("serverdate") = tableDetail.Rows(i).Item("serverdate").ToString
            dtrow.Item("qty") = tableDetail.Rows(i).Item("qty").ToString
            dtrow.Item("vdmail") = tableDetail.Rows(i).Item("vdmail").ToString

            dt.Rows.Add(dtrow)
        Next

        Dim docl As DocumentLayout = New DocumentLayout
        docl.docPath = Me.documentpath
        docl.Load_Setting()
        docl.setDocumentLayout(printDoc, False)

        Me.ReportViewer1.LocalReport.ReportPath = documentpath
        Me.ReportViewer1.LocalReport.DataSources.Clear()

        AddHandler Me.ReportViewer1.LocalReport.SubreportProcessing, New SubreportProcessingEventHandler(AddressOf HeaderSubreportProcessingEventHandler)
        Me.ReportViewer1.LocalReport.DataSources.Add(New ReportDataSource("DataSet1", ds.Tables("dtQuo")))

        Me.ReportViewer1.LocalReport.EnableExternalImages = True
        Me.ReportViewer1.RefreshReport()

        Dim ds1 As New DsDocument
        Dim dt1 As DataTable = ds1.Tables("dtEnvelope")
        Dim dtrow1 As DataRow = dt1.NewRow
        dtrow1.Item("docno") = no + tableDetail.Rows(0).Item("qtid").ToString
        dtrow1.Item("docfrom") = Me.addressDT.Rows(0).Item("LOCATIONNAMETHAI").ToString
        dtrow1.Item("addrfrom") = Me.addressDT.Rows(0).Item("address").ToString
        dtrow1.Item("docto") = Me.docto + tableDetail.Rows(0).Item("VDCONTECTPERSON").ToString
        dtrow1.Item("addrto") = tableDetail.Rows(0).Item("vdaddrth").ToString + vbNewLine + objClass.GetProvinceName(tableDetail.Rows(0).Item("VDPROVINCE").ToString)
        dtrow1.Item("postcodeto") = tableDetail.Rows(0).Item("VDPOSTCODE").ToString
        dt1.Rows.Add(dtrow1)

        'show envelope
        docl.docPath = My.Application.Info.DirectoryPath + "\Acquisition\Document\RptEnvelope.rdlc"
        docl.setDocumentLayout(printDoc, True)

        Me.ReportViewer2.LocalReport.ReportPath = My.Application.Info.DirectoryPath + "\Acquisition\Document\RptEnvelope.rdlc"
        Me.ReportViewer2.LocalReport.DataSources.Clear()
        Me.ReportViewer2.LocalReport.DataSources.Add(New ReportDataSource("DataSet1", ds1.Tables("dtEnvelope")))
        Me.ReportViewer2.RefreshReport()

        'show comparision
        Dim dtCompare As New DataTable
        ' Looks up the comparison by the raw qtid of row 0, without the no prefix used for
        ' display.
        dtCompare = objQuo.QueryQuoCompareDoc(tableDetail.Rows(0).Item("qtid").ToString)
        If dtCompare.Rows.Count = 0 OrElse dtCompare Is Nothing Then
            Me.attach = False
            Exit Sub
        Else
            ' attach records whether a comparison page exists. In the empty case the routine exits
            ' before touching ReportViewer3, so that viewer keeps whatever it showed before.
            Me.attach = True
            Dim ds2 As New DsDocument
            Dim dt2 As DataTable = ds2.Tables("dtQuoCompare")
            With dtCompare
                For i As Integer = 0 To .Rows.Count - 1 Step 1
                    Dim dtrow2 As DataRow = dt2.NewRow
                    ' The sequence number is stored as text here, while the main loops store an
                    ' integer.
                    dtrow2.Item("no") = (i + 1).ToString
                    dtrow2.Item("qtid") = no + .Rows(i).Item("qtid").ToString
                    dtrow2.Item("vdid") = .Rows(i).Item("vdid").ToString
                    dtrow2.Item("vdname") = .Rows(i).Item("vdname").ToString
                    dtrow2.Item("itemtitle") = .Rows(i).Item("itemtitle").ToString
                    ' Price, discount and offer are parsed with CDbl and given two decimals. An
                    ' empty or DBNull value throws InvalidCastException, because its ToString is
                    ' an empty string.
                    dtrow2.Item("price") = CDbl(.Rows(i).Item("price").ToString()).ToString("#,##0.00")
                    dtrow2.Item("discount") = CDbl(.Rows(i).Item("discount").ToString()).ToString("#,##0.00")
                    dtrow2.Item("offer") = CDbl(.Rows(i).Item("offer").ToString()).ToString("#,##0.00")
                    dtrow2.Item("qtyitem") = .Rows(i).Item("qtyitem").ToString
                    dtrow2.Item("quantity") = .Rows(i).Item("quantity").ToString
                    dtrow2.Item("selectflag") = .Rows(i).Item("selectflag").ToString
                    dtrow2.Item("sumselect") = .Rows(i).Item("sumselect").ToString
                    dtrow2.Item("transfertime") = .Rows(i).Item("transfertime").ToString
                    dtrow2.Item("serverdate") = .Rows(i).Item("serverdate").ToString
                    dt2.Rows.Add(dtrow2)
                Next
            End With

            ' The comparison report has a fixed path under the application directory, and no
            ' DocumentLayout is applied to printDoc for it.
            Me.ReportViewer3.LocalReport.ReportPath = My.Application.Info.DirectoryPath + "\Acquisition\Document\RptQuoCompare.rdlc"
            Me.ReportViewer3.LocalReport.DataSources.Clear()
            Me.ReportViewer3.LocalReport.DataSources.Add(New ReportDataSource("DataSet1", ds2.Tables("dtQuoCompare")))
            Me.ReportViewer3.RefreshReport()
        End If

    End Sub

    ''' <summary>
    ''' Builds the dtCMP document. One combined item list is placed into every row's body. The
    ''' envelope address comes from a separate vendor lookup, and no DocumentLayout page setup is
    ''' applied.
    ''' </summary>
    Private Sub CMPDocDORLAVEX(ByVal docDT As DataTable)
        Dim ds As New DsDocument
        Dim dt As DataTable = ds.Tables("dtCMP")
        Dim tableDetail As New DataTable
        tableDetail = docDT
        Dim total As Double = 0.0
        Dim _list As String = ""
        For j As Integer = 0 To tableDetail.Rows.Count - 1 Step 1
            ' Each item adds one line: nine spaces, the 1-based index, the title between doubled
            ' apostrophes, then the quantity text, all passed through ArabicToThai. For example, j
            ' = 0, title "T" and quantity 3 give nine spaces, then "1. ''T''", the label, "3" and
            ' the unit.
            _list += objClass.ArabicToThai(Space(9) + (j + 1).ToString + ". ''" + tableDetail.Rows(j).Item("itemTitle").ToString + "''  จำนวน " + tableDetail.Rows(j).Item("sgquantity").ToString + " เล่ม" + vbNewLine)
        Next
        For i As Integer = 0 To tableDetail.Rows.Count - 1 Step 1
            Dim dtrow As DataRow = dt.NewRow
            dtrow.Item("no") = i + 1

            '<<<--------Set data for replace dynamic tag to text
            Me._DocNo = no + tableDetail.Rows(i).Item("cmpid").ToString
            Me._DocName = tableDetail.Rows(i).Item("docname").ToString
            Me._ServerDate = tableDetail.Rows(i).Item("serverdate").ToString

            '<<<--------Set data for replace dynamic tag to text
            dtrow.Item("cmpno") = objClass.ArabicToThai(tableDetail.Rows(i).Item("cmpno").ToString)
            dtrow.Item("cmpid") = no + tableDetail.Rows(i).Item("cmpid").ToString
            dtrow.Item("cmpsubject") = Regex.Unescape(Replace(Me.subject + tableDetail.Rows(i).Item("cmpsubject").ToString, "<br>", "\r\n"))
            dtrow.Item("cmpto") = Regex.Unescape(Replace(Me.docto + tableDetail.Rows(i).Item("cmpto").ToString, "<br>", "\r\n"))
            dtrow.Item("cmpfooter") = Regex.Unescape(Replace(tableDetail.Rows(i).Item("cmpfooter").ToString, "<br>", "\r\n"))
            ' "[LIST]" is replaced with the full list in every row, so each row's body contains
            ' all items. BodyText runs after that insertion, and ArabicToThai runs last on the
            ' finished text.
            dtrow.Item("cmpbody") = objClass.ArabicToThai(BodyText(Replace(tableDetail.Rows(i).Item("cmpbody").ToString, "[LIST]", _list)))
            dtrow.Item("cmppatron") = Regex.Unescape(Replace(tableDetail.Rows(i).Item("cmppatron").ToString, "<br>", "\r\n"))
            dtrow.Item("cmpposition") = Regex.Unescape(Replace(tableDetail.Rows(i).Item("cmpposition").ToString, "<br>", "\r\n"))
            ' The source columns itemTitle, sgisbn, sgyear, sgedition and sgquantity are mapped to
            ' differently named dtCMP columns.
            dtrow.Item("title") = tableDetail.Rows(i).Item("itemTitle").ToString
            dtrow.Item("isbn") = tableDetail.Rows(i).Item("sgisbn").ToString
            dtrow.Item("year") = tableDetail.Rows(i).Item("sgyear").ToString
            dtrow.Item("edition") = tableDetail.Rows(i).Item("sgedition").ToString
            dtrow.Item("qty") = tableDetail.Rows(i).Item("sgquantity").ToString
            dtrow.Item("serverdate") = objClass.ArabicToThai(tableDetail.Rows(i).Item("serverdate").ToString)
            dtrow.Item("docname") = Regex.Unescape(Replace(tableDetail.Rows(i).Item("docname").ToString, "<br>", "\r\n"))

            dt.Rows.Add(dtrow)
        Next

        Me.ReportViewer1.LocalReport.ReportPath = documentpath
        Me.ReportViewer1.LocalReport.DataSources.Clear()

        AddHandler Me.ReportViewer1.LocalReport.SubreportProcessing, New SubreportProcessingEventHandler(AddressOf HeaderSubreportProcessingEventHandler)
        Me.ReportViewer1.LocalReport.DataSources.Add(New ReportDataSource("DataSet1", ds.Tables("dtCMP")))

        Me.ReportViewer1.LocalReport.EnableExternalImages = True
        Me.ReportViewer1.RefreshReport()

        'show envelope
        Dim ds1 As New DsDocument
        Dim dt1 As DataTable = ds1.Tables("dtEnvelope")
        Dim dtrow1 As DataRow = dt1.NewRow

        Dim dtVD As New DataTable
        ' The recipient address is queried by the vdid of row 0 instead of being read from docDT,
        ' and the query result must contain at least one row.
        dtVD = QueryVendorAddress(tableDetail.Rows(0).Item("vdid").ToString)

        dtrow1.Item("docno") = no + tableDetail.Rows(0).Item("cmpid").ToString
        dtrow1.Item("docfrom") = Me.addressDT.Rows(0).Item("LOCATIONNAMETHAI").ToString
        dtrow1.Item("addrfrom") = Me.addressDT.Rows(0).Item("address").ToString
        ' The recipient name comes from the cmpto column with Me.docto prepended. The body row
        ' stores the same prefix after "<br>" conversion, but the envelope does not convert it.
        dtrow1.Item("docto") = Me.docto + tableDetail.Rows(0).Item("cmpto").ToString
        dtrow1.Item("addrto") = objClass.ArabicToThai(dtVD.Rows(0).Item("vdaddrth").ToString + vbNewLine + objClass.GetProvinceName(dtVD.Rows(0).Item("VDPROVINCE").ToString))
        dtrow1.Item("postcodeto") = objClass.ArabicToThai(dtVD.Rows(0).Item("VDPOSTCODE").ToString)
        dt1.Rows.Add(dtrow1)

        ' The envelope is bound here without any DocumentLayout call, unlike the other two
        ' routines.
        ReportViewer2.LocalReport.ReportPath = My.Application.Info.DirectoryPath + "\Acquisition\Document\RptEnvelope.rdlc"
        ReportViewer2.LocalReport.DataSources.Clear()
        ReportViewer2.LocalReport.DataSources.Add(New ReportDataSource("DataSet1", ds1.Tables("dtEnvelope")))
        ReportViewer2.RefreshReport()
    End Sub
End Class
