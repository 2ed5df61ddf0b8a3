' Builds and prints a receipt for one patron invoice of one of five transaction types, "1" to "5".
' The constructor picks the printer from saved settings, copies the template and logo for the
' type, and loads the invoice's detail rows with a query that is itself read from the database.
' Print calls MapInvoiceData, which turns the template's header, detail and footer rows into lines
' of the form alignment\text, with an optional second alignment\text, in dtprint. PrDoc_BeginPrint
' sizes the page from the line count, and PrDoc_PrintPage draws the lines, using rowindex as a
' cursor shared across pages and copies.
Imports System.IO
Imports System.Drawing.Printing
Public Class PrintInvoice

    Private Const FormID As Integer = 0
    Private invoicedata As DataTable
    Private fintype As String = ""
    Private InvoiceID As String = ""
    Private PrinterName As String = ""
    Private Printer_Report As String = ""
    Private Printer_Slip As String = ""
    Private Printer_Label As String = ""
    Private Printer_General As String = ""

    ''' <summary>
    ''' Copy of the template rows for the chosen type; MapInvoiceData reads its invdpart, align,
    ''' display, Data, ordertext, queryText and Name columns. New sets it to Nothing for an unknown
    ''' type, which makes Print do nothing.
    ''' </summary>
    Private dtTemplate As New DataTable

    'logo setup
    Private printLogo As Boolean = False
    ''' <summary>
    ''' Logo for the chosen type; its height feeds topMarG, and PrDoc_PrintPage draws it only when
    ''' the template has a LOGO header row.
    ''' </summary>
    Private ImgPrintLogo As Image = Nothing
    ''' <summary>
    ''' Alignment code of the LOGO template row: "c" centres the logo, "r" puts it against the right
    ''' page edge, and anything else puts it at the left margin.
    ''' </summary>
    Dim imgPrintAlign As String
    ''' <summary>
    ''' Extra height reserved for the logo when the slip page length is computed in
    ''' PrDoc_BeginPrint: the logo height plus 20, or just 20 without a logo.
    ''' </summary>
    Dim topMarG As Integer = 0
    'end logo

    Dim strSQL As String
    ''' <summary>
    ''' Last database error text from loading the invoice details, kept public so callers can check
    ''' it after construction.
    ''' </summary>
    Public geterror As String = ""

    'Invoice data
    Dim dtINVDDetail As DataTable

    'Declare a Font object.
    Dim printFont As Font

    Private streamToPrint As StreamReader
    Private PrDoc As New System.Drawing.Printing.PrintDocument
    Private PrDlg As New Windows.Forms.PrintDialog
    ''' <summary>
    ''' Final print lines in one string column, in the order header, column heading, detail, totals,
    ''' footer.
    ''' </summary>
    Private dtprint As New DataTable
    ''' <summary>
    ''' Index of the next dtprint line to draw. It carries over between PrintPage calls so a second
    ''' page resumes where the first stopped, and Print resets it to 0 before each copy.
    ''' </summary>
    Private rowindex As Integer
    Private fontheight As Single

    Public Sub New(ByVal fintype As String, ByVal InvoiceID As String)
        Me.fintype = fintype
        Me.InvoiceID = InvoiceID
        ' When reading the printer settings throws, construction stops here and no template, logo
        ' or invoice data is loaded.
        If Not getPrinter() Then Exit Sub
        Select Case fintype
            Case "1"
                dtTemplate = dtPTFineInvTemplate.Copy()
                ImgPrintLogo = ImgLogoFineSlip
            Case "2"
                dtTemplate = dtPTLostInvTemplate.Copy()
                ImgPrintLogo = ImgLogoLostSlip
            Case "3"
                dtTemplate = dtPTFinInvTemplate.Copy()
                ImgPrintLogo = ImgLogoSlip
            Case "4" 'refund
                dtTemplate = dtPTRefundInvTemplate.Copy()
                ImgPrintLogo = ImgLogorefundSlip
            Case "5" 'cancel
                dtTemplate = dtPTCancelInvTemplate.Copy()
                ImgPrintLogo = ImgLogocancelSlip
            ' Any other type code leaves dtTemplate as Nothing, so a later Print call returns at
            ' once.
            Case Else
                dtTemplate = Nothing
                MessageBox.Show(BelsaVik.MessageLanguage.getMessage(Me.GetType(), "รูปแบบค่าปรับไม่ถูกต้อง"))
        End Select
        ' Logo height plus a 20-unit gap; with no logo only the gap is kept.
        If ImgPrintLogo Is Nothing Then
            topMarG = 20
        Else
            topMarG = ImgPrintLogo.Height + 20
        End If
        ' Loads the detail rows that every Replace method reads, so it must finish before
        ' MapInvoiceData runs.
        InvoiceDetail(InvoiceID)
        TimeServer()
    End Sub

    Public Function getPrinter() As Boolean
        Dim chk As Boolean = True
        Try
            ' GetSetting reads the saved printer names, falling back to PrinterName, which is
            ' still empty at this point.
            Printer_Slip = GetSetting("belsavik3_0", "setting", "Printer_Slip", PrinterName)
            Printer_General = GetSetting("belsavik3_0", "setting", "Printer_General", PrinterName)
            ' printInvoicetype 0 leaves PrinterName empty, which makes Print show the printer
            ' dialog. 1 uses the general printer and 2 uses the slip printer.
            Select Case PtMod.printInvoicetype
                Case 0

                Case 1
                    PrinterName = Printer_General
                Case 2
                    PrinterName = Printer_Slip
            End Select
            PrDlg.Document = PrDoc
            chk = True
        Catch ex As Exception
            chk = False
        End Try
        ' The result is False only when reading the settings threw an exception.
        Return chk
    End Function
    Private Function getSQL(ByVal fintype As String) As String
        Dim str As String = ""
        Dim dbc As New BelsaVik.Database.DbExecute
        ' Fetches the stored detail query for this type and print type, marked as default. The
        ' returned text is a format string whose {0} InvoiceDetail fills with the invoice id.
        str = dbc.GetResult("select CirINVDQuery from lib_cirinvdtemplate where CIRFINTYPEID = '" & fintype & "' and printtype = '" & PtMod.printInvoicetype & "' and setdefault = '1' ")
        Return str
    End Function

    Private Sub InvoiceDetail(ByVal invoiceid As String)
        Dim dbc As New BelsaVik.Database.DbExecute
        ' The stored query is completed with the invoice id and run. For the fine type it returns
        ' one row per item, and MapInvoiceData loops over those rows.
        dtINVDDetail = dbc.GetRows(String.Format(getSQL(fintype), invoiceid))
        ' A failed query is reported in a message box and kept in geterror; construction still
        ' continues.
        If dbc.GetError <> "" Then
            geterror = dbc.GetError
            MessageBox.Show(geterror)
        End If
    End Sub

    ''' <summary>
    ''' Fills the header placeholders from the first detail row, so at least one row must have been
    ''' loaded. Each Replace call swaps every occurrence of its tag.
    ''' </summary>
    Public Function ReplaceInvoiceHeader(ByVal templatestr As String) As String
        templatestr = Replace(templatestr, "[Patroncode]", dtINVDDetail.Rows(0).Item("patroncode").ToString)
        templatestr = Replace(templatestr, "[PatronName]", dtINVDDetail.Rows(0).Item("Patronname").ToString)
        templatestr = Replace(templatestr, "[PatronType]", dtINVDDetail.Rows(0).Item("PTTYPENAMETHAI").ToString)
        ' The print date comes from the date and time kept in PtMod, not from the invoice row.
        templatestr = Replace(templatestr, "[Printdate]", PtMod.dateserver.ToString("dd MMM yyyy") & " " & BelsaVik.Dates.DateTime.to_LongTime(PtMod.Totime))
        templatestr = Replace(templatestr, "[Officer]", dtINVDDetail.Rows(0).Item("officername").ToString)
        templatestr = Replace(templatestr, "[Officerid]", dtINVDDetail.Rows(0).Item("officerid").ToString)
        templatestr = Replace(templatestr, "[InvoiceID]", dtINVDDetail.Rows(0).Item("invoiceid").ToString)
        ' The pay date is the transaction date reformatted as day, short month name and year,
        ' followed by the transaction time in long form.
        templatestr = Replace(templatestr, "[Paydate]", CDate(BelsaVik.Dates.DateTime.to_ShortDate(dtINVDDetail.Rows(0).Item("transacdate").ToString)).ToString("dd MMM yyyy") & " " & BelsaVik.Dates.DateTime.to_LongTime(dtINVDDetail.Rows(0).Item("transactime").ToString))
        Return templatestr
    End Function

    ''' <summary>
    ''' Detail placeholders for type "3", all taken from the first detail row, whichever row
    ''' MapInvoiceData is looping over.
    ''' </summary>
    Public Function replaceInvoiceRefillDepositDetail(ByVal templatestr As String) As String
        templatestr = Replace(templatestr, "[TotalRefill]", dtINVDDetail.Rows(0).Item("FTFUNDTRANSAC").ToString)
        templatestr = Replace(templatestr, "[CurrentBalance]", dtINVDDetail.Rows(0).Item("CURRENTDEPOSIT").ToString)
        templatestr = Replace(templatestr, "[Paydate]", CDate(BelsaVik.Dates.DateTime.to_ShortDate(dtINVDDetail.Rows(0).Item("transacdate").ToString)).ToString("dd MMM yyyy") & " " & BelsaVik.Dates.DateTime.to_LongTime(dtINVDDetail.Rows(0).Item("transactime").ToString))
        Return templatestr
    End Function

    ''' <summary>
    ''' Same as the type "3" fill but for type "4", putting the transaction amount into
    ''' [TotalRefund].
    ''' </summary>
    Public Function replaceInvoiceRefundDepositDetail(ByVal templatestr As String) As String
        templatestr = Replace(templatestr, "[TotalRefund]", dtINVDDetail.Rows(0).Item("FTFUNDTRANSAC").ToString)
        templatestr = Replace(templatestr, "[CurrentBalance]", dtINVDDetail.Rows(0).Item("CURRENTDEPOSIT").ToString)
        templatestr = Replace(templatestr, "[Paydate]", CDate(BelsaVik.Dates.DateTime.to_ShortDate(dtINVDDetail.Rows(0).Item("transacdate").ToString)).ToString("dd MMM yyyy") & " " & BelsaVik.Dates.DateTime.to_LongTime(dtINVDDetail.Rows(0).Item("transactime").ToString))
        Return templatestr
    End Function

    ''' <summary>
    ''' Type "5" fill; it also adds the referenced invoice id through [RefInvoice].
    ''' </summary>
    Public Function replaceCancelInvoiceDepositDetail(ByVal templatestr As String) As String
        templatestr = Replace(templatestr, "[RefInvoice]", dtINVDDetail.Rows(0).Item("FIINVOICEREF").ToString)
        templatestr = Replace(templatestr, "[Canceltotal]", dtINVDDetail.Rows(0).Item("FTFUNDTRANSAC").ToString)
        templatestr = Replace(templatestr, "[CurrentBalance]", dtINVDDetail.Rows(0).Item("CURRENTDEPOSIT").ToString)
        templatestr = Replace(templatestr, "[Paydate]", CDate(BelsaVik.Dates.DateTime.to_ShortDate(dtINVDDetail.Rows(0).Item("transacdate").ToString)).ToString("dd MMM yyyy") & " " & BelsaVik.Dates.DateTime.to_LongTime(dtINVDDetail.Rows(0).Item("transactime").ToString))
        Return templatestr
    End Function

    ''' <summary>
    ''' Lost-item placeholders from the first detail row. The money tags are given a "\r\" prefix so
    ''' the amount becomes a second, right-aligned segment on the same printed line.
    ''' </summary>
    Public Function replaceInvoiceLostDetail(ByVal templatestr As String) As String
        templatestr = Replace(templatestr, "[n]", dtINVDDetail.Rows(0).Item("mullost").ToString)
        templatestr = Replace(templatestr, "[price]", dtINVDDetail.Rows(0).Item("lostitemprice").ToString)
        ' [sum] is price times quantity, for example price 250 and mullost 2 give "\r\500". Both
        ' fields must convert to numbers with CDbl, or this throws.
        templatestr = Replace(templatestr, "[sum]", "\r\" & CDbl(dtINVDDetail.Rows(0).Item("lostitemprice").ToString) * CDbl(dtINVDDetail.Rows(0).Item("mullost").ToString))
        templatestr = Replace(templatestr, "[fee]", "\r\" & dtINVDDetail.Rows(0).Item("lostfee").ToString)
        templatestr = Replace(templatestr, "[itemfine]", "\r\" & dtINVDDetail.Rows(0).Item("titemfine").ToString)

        Return templatestr
    End Function


    ''' <summary>
    ''' Footer fill only swaps the officer tags; other footer text comes from the Data column or
    ''' from queryText.
    ''' </summary>
    Public Function ReplaceInvoicefooter(ByVal templatestr As String) As String
        templatestr = Replace(templatestr, "[Officer]", dtINVDDetail.Rows(0).Item("officername").ToString)
        templatestr = Replace(templatestr, "[Officerid]", dtINVDDetail.Rows(0).Item("officerid").ToString)
        Return templatestr
    End Function

    ''' <summary>
    ''' Assembles dtprint from the template and detail rows. The header uses invdpart 1, the detail
    ''' uses part 2 once per detail row, and the footer uses part 3. Fixed heading, total and
    ''' separator lines are added between them according to the type. It always returns True.
    ''' </summary>
    Public Function MapInvoiceData() As Boolean
        Dim dtprint_Header As New DataTable
        Dim dtprint_Detail As New DataTable
        Dim dtprint_Footer As New DataTable
        ' The helper tables are clones taken after the column is added, so each of them has the
        ' same single column and their rows can be imported into dtprint.
        dtprint.Columns.Add("data", GetType(String))
        ' Running total for the fine type, built from the amounts of item lines; the lost type
        ' overwrites it later with its own sum.
        Dim totalMun As Double = 0
        dtprint_Header = dtprint.Clone()
        dtprint_Detail = dtprint.Clone()
        dtprint_Footer = dtprint.Clone()

        Dim drHeader() As DataRow = dtTemplate.Select("invdpart = '1'")
        For Each itemdr As DataRow In drHeader

            Dim rowstr As String = itemdr("align").ToString() & "\"
            Dim strvalue As String = getDataText(itemdr)
            'logo
            If UCase(itemdr.Item("display").ToString()) = "LOGO" Then
                printLogo = True
                imgPrintAlign = itemdr.Item("align").ToString()
                dtprint_Header.Rows.Add("l\     ")
            Else
                rowstr = rowstr & getDataText(itemdr)
                rowstr = ReplaceInvoiceHeader(rowstr)
                dtprint_Header.Rows.Add(rowstr)
            End If
        Next
        drHeader = dtTemplate.Select("invdpart = '2'") '-- detail
        ' Fine type: every detail row produces one line per detail template row. The template row
        ' whose ordertext is "0" also gets that item's paid amount as a right-aligned second
        ' segment, with two decimals, and adds it to totalMun.
        If fintype = "1" Then
            For Each row As DataRow In dtINVDDetail.Rows
                For Each itemdr As DataRow In drHeader
                    Dim rowstr As String = itemdr("align").ToString() & "\"
                    Dim cmoHName As String = UCase(itemdr.Item("Data").ToString())
                    Select Case cmoHName
                        Case "[BARCODE]"
                            rowstr &= row.Item("Barcode").ToString
                            If itemdr.Item("ordertext").ToString = "0" Then
                                ' For example, items paid 20 and 15 add "\r\20.00" and "\r\15.00"
                                ' to their lines and leave totalMun at 35.
                                rowstr &= "\r\" & CDbl(row.Item("Realpaymoney")).ToString("N2")
                                totalMun += CDbl(row.Item("Realpaymoney"))
                            End If
                        Case "[TITLE]"
                            Dim title As String
                            Dim Subtitle As String
                            Dim fintitle As String
                            title = row.Item("Title").ToString
                            ' On the slip printer a title longer than 30 characters is cut to its
                            ' first 30 characters and "..." is added; a 40-character title prints
                            ' as 33.
                            If printInvoicetype = 2 Then
                                If Len(title) > 30 Then
                                    Subtitle = Mid(title, 1, 30)
                                    fintitle = Subtitle & "..."
                                    rowstr &= fintitle
                                Else
                                    rowstr &= title
                                End If
                            Else
                                rowstr &= title
                            End If
                            If itemdr.Item("ordertext").ToString = "0" Then
                                rowstr &= "\r\" & CDbl(row.Item("Realpaymoney")).ToString("N2")
                                totalMun += CDbl(row.Item("Realpaymoney"))
                            End If
                        Case "[CALLNO]"
                            rowstr &= row.Item("CallNo").ToString
                            If itemdr.Item("ordertext").ToString = "0" Then
                                rowstr &= "\r\" & CDbl(row.Item("Realpaymoney")).ToString("N2")
                                totalMun += CDbl(row.Item("Realpaymoney"))
                            End If
                        Case "[BIBID]"
                            rowstr &= row.Item("Bibid").ToString
                            If itemdr.Item("ordertext").ToString = "0" Then
                                rowstr &= "\r\" & CDbl(row.Item("Realpaymoney")).ToString("N2")
                                totalMun += CDbl(row.Item("Realpaymoney"))
                            End If
                        Case Else
                            ' Template rows that name no item field print their literal Data text
                            ' or their query result.
                            rowstr &= getDataText(itemdr)
                    End Select
                    If rowstr <> "" Then
                        dtprint_Detail.Rows.Add(rowstr)
                    End If
                Next
            Next
        ElseIf fintype = "2" Then
            For Each row As DataRow In dtINVDDetail.Rows
                For Each itemdr As DataRow In drHeader
                    Dim rowstr As String = itemdr("align").ToString() & "\"
                    Dim cmoHName As String = UCase(itemdr.Item("Data").ToString())
                    Select Case cmoHName
                        Case "[BARCODE]"
                            rowstr &= row.Item("Barcode").ToString
                        Case "[TITLE]"
                            Dim title As String
                            Dim Subtitle As String
                            Dim fintitle As String
                            title = row.Item("Title").ToString
                            If printInvoicetype = 2 Then
                                If Len(title) > 30 Then
                                    Subtitle = Mid(title, 1, 30)
                                    fintitle = Subtitle & "..."
                                    rowstr &= fintitle
                                Else
                                    rowstr &= title
                                End If
                            Else
                                rowstr &= title
                            End If
                        Case "[CALLNO]"
                            rowstr &= row.Item("CallNo").ToString
                        Case "[BIBID]"
                            rowstr &= row.Item("Bibid").ToString
                        Case Else
                            rowstr &= replaceInvoiceLostDetail(itemdr.Item("Data").ToString)
                    End Select
                    If rowstr <> "" Then
                        dtprint_Detail.Rows.Add(rowstr)
                    End If
                Next
            Next
        ElseIf fintype = "3" Then
            For Each row As DataRow In dtINVDDetail.Rows
                For Each itemdr As DataRow In drHeader
                    Dim rowstr As String = itemdr("align").ToString() & "\"
                    rowstr &= replaceInvoiceRefillDepositDetail(itemdr.Item("Data").ToString)
                    If rowstr <> "" Then
                        dtprint_Detail.Rows.Add(rowstr)
                    End If
                Next
            Next
        ElseIf fintype = "4" Then
            For Each row As DataRow In dtINVDDetail.Rows
                For Each itemdr As DataRow In drHeader
                    Dim rowstr As String = itemdr("align").ToString() & "\"
                    rowstr &= replaceInvoiceRefundDepositDetail(itemdr.Item("Data").ToString)
                    If rowstr <> "" Then
                        dtprint_Detail.Rows.Add(rowstr)
                    End If
                Next
            Next

        ElseIf fintype = "5" Then
            For Each row As DataRow In dtINVDDetail.Rows
                For Each itemdr As DataRow In drHeader
                    Dim rowstr As String = itemdr("align").ToString() & "\"
                    rowstr &= replaceCancelInvoiceDepositDetail(itemdr.Item("Data").ToString)
                    If rowstr <> "" Then
                        dtprint_Detail.Rows.Add(rowstr)
                    End If
                Next
            Next
        End If

        drHeader = dtTemplate.Select("invdpart = '3'")
        For Each itemdr As DataRow In drHeader
            Dim rowstr As String = itemdr("align").ToString() & "\"
            rowstr = rowstr & getDataText(itemdr)
            ' Footer lines get only the officer placeholders filled.
            rowstr = ReplaceInvoicefooter(rowstr)
            dtprint_Footer.Rows.Add(rowstr)
        Next
        'header
        For Each itemrow As DataRow In dtprint_Header.Rows
            dtprint.ImportRow(itemrow)
        Next
        'content
        Select Case fintype
            Case "1" 'fine
                dtprint.Rows.Add("l\     ")
                dtprint.Rows.Add("l\ทรัพยากร\r\ค่าปรับ ")
            Case "2" 'lost
                dtprint.Rows.Add("l\     ")
                dtprint.Rows.Add("l\ทรัพยากร")
            Case "3", "4", "5"
                dtprint.Rows.Add("l\----------------------------------------------")
        End Select

        For Each itemrow As DataRow In dtprint_Detail.Rows
            dtprint.ImportRow(itemrow)
        Next
        Dim totaltext As String
        ' Only fine and lost receipts get a total line, followed by the amount line built by
        ' thaibaht from the same total.
        If fintype = "1" Or fintype = "2" Then
            Dim totallost As Double = 0
            Dim totalfee As Double = 0
            Dim totalitemfine As Double = 0
            If fintype = "2" Then
                ' Lost total = price × quantity + lost fee + item fine. For example 300 × 1 + 50 +
                ' 20 = 370.
                totallost = CDbl(dtINVDDetail.Rows(0).Item("lostitemprice").ToString) * CDbl(dtINVDDetail.Rows(0).Item("mullost").ToString)
                totalfee = CDbl(dtINVDDetail.Rows(0).Item("lostfee").ToString)
                totalitemfine = CDbl(dtINVDDetail.Rows(0).Item("titemfine").ToString)
                totalMun = totalitemfine + totalfee + totallost
            End If
            ' The total is formatted with default Double formatting, not N2, so 370 prints as
            ' "370" while item lines show two decimals.
            dtprint.Rows.Add(String.Format("l\รวมค่าปรับ\r\{0} บาท", totalMun))
            dtprint.Rows.Add("l\     ")
            totaltext = thaibaht(totalMun)
            dtprint.Rows.Add(String.Format("l\จำนวนเงิน ({0})", totaltext))
        ElseIf fintype = "3" Then
        End If
        Select Case fintype
            ' Deposit receipts close the detail block with a dashed rule and a blank line before
            ' the footer.
            Case "3", "4", "5"
                dtprint.Rows.Add("l\----------------------------------------------")
                dtprint.Rows.Add("l\     ")
        End Select


        For Each itemrow As DataRow In dtprint_Footer.Rows
            dtprint.ImportRow(itemrow)
        Next

        Return True
    End Function

    ''' <summary>
    ''' Returns the template row's Data text when it has one. Otherwise it runs the row's queryText
    ''' and returns that result, or an empty string when both are empty.
    ''' </summary>
    Public Function getDataText(ByVal row As DataRow) As String
        Dim returnstr As String = ""

        If row.Item("Data").ToString = "" Then
            If row.Item("queryText").ToString <> "" Then
                Dim dbc As BelsaVik.Database.DbExecute
                Select Case UCase(row("Name").ToString())
                    ' Only rows named LOCATION or LOCATIONTEL have their query completed with the
                    ' current location id in {0}; all other queries run unchanged.
                    Case "LOCATIONTEL", "LOCATION"
                        strSQL = String.Format(row.Item("queryText").ToString(), BelsaVik.Library.LibConfig.LocationID)
                    Case Else
                        strSQL = row.Item("queryText").ToString
                End Select
                dbc = New BelsaVik.Database.DbExecute
                returnstr = dbc.GetResult(strSQL)
            Else
                returnstr = ""
            End If
        Else
            returnstr = row.Item("Data").ToString()
        End If
        Return returnstr
    End Function

    ''' <summary>
    ''' Builds the print lines, then makes a new PrintDocument with the handlers attached. This
    ''' replaces the document that getPrinter attached to the dialog, so the dialog and printing
    ''' both use this one.
    ''' </summary>
    Private Sub CreateInvoice()
        MapInvoiceData()
        rowindex = 0
        Try
            ' PrintPage uses this font both for line height and for measuring centred and
            ' right-aligned text.
            printFont = New Font("tahoma", 9)
            PrDoc = New System.Drawing.Printing.PrintDocument

            AddHandler PrDoc.BeginPrint, AddressOf PrDoc_BeginPrint
            AddHandler PrDoc.PrintPage, AddressOf PrDoc_PrintPage
            PrDlg.Document = PrDoc
        Finally
        End Try
    End Sub


    Public Sub Print()
        ' A type with no receipt template was reported by New: there is nothing to print.
        If dtTemplate Is Nothing Then Exit Sub
        CreateInvoice()
        ' Number of copies from saved settings, "1" by default; the string is converted to a
        ' number for the loop bound.
        Dim slipcopy As String = GetSetting("belsavik3_0", "setting", "SlipCopy", "1")
        Try
            Try
                ' With no printer name saved, the user picks one in the dialog, and cancelling
                ' prints nothing. Otherwise the saved name is used directly.
                If PrinterName = "" Then
                    If PrDlg.ShowDialog() = DialogResult.OK Then
                        Dim xy As Integer
                        For xy = 1 To slipcopy
                            ' Each copy must start from the first line, since PrintPage advances
                            ' rowindex while drawing.
                            rowindex = 0
                            PrDoc.Print()
                        Next
                    End If
                ElseIf PrinterName <> "" Then
                    PrDoc.PrinterSettings.PrinterName = PrinterName
                    Dim xy As Integer
                    For xy = 1 To slipcopy
                        rowindex = 0
                        PrDoc.Print()
                    Next
                Else
                    MessageBox.Show(BelsaVik.MessageLanguage.getMessage(Me.GetType(), "กรุณาติดตั้งเครื่อง Printer ก่อนสั่งพิมพ์เอกสาร"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If

            Catch ex As Exception
                MessageBox.Show(ex.Message)
                MessageBox.Show(BelsaVik.MessageLanguage.getMessage(Me.GetType(), "มีปัญหาเกี่ยวกับการพิมพ์ระบบขอยกเลิกการพิมพ์"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End Try
        Finally
        End Try
    End Sub

    Private Sub AnyImage(ByVal g As Graphics, ByVal Logo As Image, ByVal xPos As Integer, ByVal yPos As Integer)
        Dim Coord As New PointF(xPos, yPos)
        g.DrawImage(Logo, Coord)
    End Sub

    ''' <summary>
    ''' Draws as many dtprint lines as fit in the margin height, starting at rowindex. A line is
    ''' split on backslashes: part 0 and part 1 are the first alignment and text, and parts 2 and 3,
    ''' when present, are a second segment drawn at the same height.
    ''' </summary>
    Private Sub PrDoc_PrintPage(ByVal sender As Object, _
       ByVal ev As System.Drawing.Printing.PrintPageEventArgs)
        Dim lineCount As Single = 0
        Dim yPos As Single = 0
        Dim counter As Integer = 0
        Dim nextText As String = Nothing
        Dim currentPrintTX As String = Nothing
        Dim lineLeft As Single = ev.MarginBounds.Left
        Dim lineRight As Single = ev.MarginBounds.Left + (ev.PageSettings.PaperSize.Width - (2 * ev.MarginBounds.Left)) / 2
        Dim lineTop As Single = ev.MarginBounds.Top
        Dim lineCenter As Single
        Dim xText As Single = lineLeft
        Dim yText As Integer = 80
        'logo
        lineCount = ev.MarginBounds.Height / printFont.GetHeight(ev.Graphics)
        ' The logo is drawn only at the top of the first page, and it pushes all text down by its
        ' height.
        If rowindex = 0 And printLogo Then
            Select Case imgPrintAlign
                Case "c"
                    ' Centring example: a page 300 wide and a logo 100 wide put the logo at x =
                    ' 100.
                    xText = ev.PageBounds.Width / 2 - ImgPrintLogo.Width / 2
                Case "r"
                    xText = ev.PageBounds.Width - ImgPrintLogo.Width
                Case Else
                    xText = lineLeft
            End Select
            AnyImage(ev.Graphics, ImgPrintLogo, xText, lineTop)
            lineTop = lineTop + ImgPrintLogo.Height
        End If
        'end logo
        ' Loop through each row. Each row from dtprint contains the positioning and values
        While counter < lineCount
            xText = lineLeft
            If rowindex < dtprint.Rows.Count Then
                currentPrintTX = dtprint.Rows(rowindex).Item("Data").ToString
                Try
                    ' Reading one line ahead throws past the last line, leaving nextText Nothing,
                    ' and that decides below whether another page follows.
                    nextText = dtprint.Rows(rowindex + 1).Item("Data").ToString
                Catch ex As Exception
                    nextText = Nothing
                End Try
            Else
                Exit While
            End If
            'Separate values from dtprint. Format r\value
            Dim txtstate() As String = Split(currentPrintTX, "\")
            If txtstate.Length > 1 Then
                ' The first alignment must be a lowercase l, c or r. Any other code leaves the
                ' whole raw line, backslashes included, to be drawn at the left margin.
                Select Case txtstate(0)
                    Case "l"
                        'This is a left value and don't need extra processing
                        currentPrintTX = txtstate(1)
                    Case "c"
                        ' This is a center value so check the entire page width
                        currentPrintTX = txtstate(1)
                        xText = ev.PageBounds.Width / 2 - ev.Graphics.MeasureString(currentPrintTX, printFont).Width / 2
                    Case "r"
                        'This is a Right aligned value so check the entire page width
                        currentPrintTX = txtstate(1)
                        xText = ev.PageBounds.Width - ev.Graphics.MeasureString(currentPrintTX, printFont).Width
                End Select
            End If
            'Set vertical position.
            yPos = lineTop + (counter * printFont.GetHeight(ev.Graphics)) + 10
            'Draw text
            ev.Graphics.DrawString(currentPrintTX, printFont, System.Drawing.Brushes.Black, xText, yPos, New StringFormat)

            ' The second segment is matched case-insensitively, and "r" puts it flush with the
            ' right page edge. For example "l\Total\r\150" draws "Total" at the left and "150" at
            ' the right.
            If txtstate.Length > 3 Then
                Select Case LCase(txtstate(2))
                    Case "l"
                        'This is a left value and don't need extra processing
                        currentPrintTX = txtstate(3)
                    Case "c"
                        ' This is a center value so check the entire page width
                        currentPrintTX = txtstate(3)
                        xText = ev.PageBounds.Width / 2 - ev.Graphics.MeasureString(currentPrintTX, printFont).Width / 2
                    Case "r"
                        'This is a Right aligned value so check the entire page width
                        currentPrintTX = txtstate(3)
                        xText = ev.PageBounds.Width - ev.Graphics.MeasureString(currentPrintTX, printFont).Width
                End Select
                ev.Graphics.DrawString(currentPrintTX, printFont, System.Drawing.Brushes.Black, xText, yPos, New StringFormat)
            End If
            counter += 1
            rowindex += 1
        End While

        ' A further page is requested only when the line after the last one drawn exists.
        If nextText IsNot Nothing Then
            ev.HasMorePages = True
        Else
            ev.HasMorePages = False
        End If
    End Sub

    ''' <summary>
    ''' Runs at the start of each Print call, so the page setup is applied again for every copy.
    ''' </summary>
    Private Sub PrDoc_BeginPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs)
        Dim pageH As Integer

        ' Slip length allows 15 units per line plus topMarG plus 50. For example 20 lines and an
        ' 80-high logo give 300 + 100 + 50 = 450.
        pageH = 15 * dtprint.Rows.Count + topMarG + 50
        Select Case printInvoicetype
            Case 1 'A 4
                Dim pagesetup1 As New System.Drawing.Printing.PageSettings()
                pagesetup1.Landscape = False
                If Not IsNothing(Padding) Then
                    PrDoc.OriginAtMargins = False
                    ' Padding holds the margins in the order left, top, right, bottom.
                    pagesetup1.Margins.Left = CInt(Padding(0))
                    pagesetup1.Margins.Top = CInt(Padding(1))
                    pagesetup1.Margins.Right = CInt(Padding(2))
                    pagesetup1.Margins.Bottom = CInt(Padding(3))
                End If
                PrDoc.OriginAtMargins = True
                PrDoc.DefaultPageSettings = pagesetup1
            Case 2 'slip
                PrDoc.OriginAtMargins = False
                Dim pagesetupslip As New System.Drawing.Printing.PageSettings()
                pagesetupslip.Landscape = False
                ' A custom paper size named "slip", SlipWidth wide and as long as the computed
                ' pageH, so the whole receipt fits on one page. printInvoicetype 0 keeps the
                ' printer's default page settings.
                pagesetupslip.PaperSize = New PaperSize("slip", SlipWidth, pageH)
                pagesetupslip.Margins.Left = CInt(Padding(0))
                pagesetupslip.Margins.Top = CInt(Padding(1))
                pagesetupslip.Margins.Right = CInt(Padding(2))
                pagesetupslip.Margins.Bottom = CInt(Padding(3))
                PrDoc.DefaultPageSettings = pagesetupslip
        End Select

    End Sub

End Class
