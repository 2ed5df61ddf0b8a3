' Builds and prints a library fine receipt for one invoice, either an overdue fine receipt (type
' "1") or a lost-item receipt (type "2"). The constructor reads the printer from saved settings,
' copies the template rows, logo, margins and slip width for the receipt type from CirMod, and
' loads the invoice rows with a query text stored in the database. Print runs MapInvoiceData,
' which turns the template's header, detail and footer rows into one table of lines shaped
' "align\text" or "align\text\align\text", and then hands that table to a PrintDocument.
' BeginPrint sizes the page before printing starts. PrintPage draws the lines, keeping rowindex
' across pages and having it reset before each copy.
Imports BelsaVik
Imports BelsaVik.Library
Imports System.IO
Imports System.Windows.Forms
Imports Oracle.ManagedDataAccess.Client

Public Class PrintInvoice
    Private Const FormID As Integer = 49
    Dim invoicedata As DataTable
    Dim fintype As String = ""
    Dim InvoiceID As String = ""
    Dim PrinterName As String = ""
    ''' <summary>
    ''' Layout rows for the receipt type, each with invdpart (1 header, 2 detail, 3 footer), align,
    ''' display, Data, queryText, Name and ordertext; copied so the shared CirMod table is left
    ''' untouched.
    ''' </summary>
    Dim dtTemplate As New DataTable
    Dim SlipWidth As String
    ''' <summary>
    ''' Four margin values in the order left, top, right, bottom, applied to the page in BeginPrint.
    ''' </summary>
    Dim Padding() As String
    Dim printLogo As Boolean = False
    Dim ImgPrintLogo As Image = Nothing
    Dim logoH As Integer = 0
    Dim logoW As Integer = 0
    Dim imgPrintAlign As String
    Dim topMarG As Integer = 0
    Dim strSQL As String
    Public geterror As String = ""
    Dim dtINVDDetail As DataTable 'ข้อมูลสำหรับพิมพ์ใบเสร็จรายใบ
    Dim printFont As Font ' ฟอร์มตัวอักษร
    Dim streamToPrint As StreamReader
    Dim dtprint As New DataTable
    Dim PrDoc As New Printing.PrintDocument
    Dim PrDlg As New PrintDialog
    ''' <summary>
    ''' Index in dtprint of the next line to draw; it survives between PrintPage calls so each page
    ''' continues where the last one stopped.
    ''' </summary>
    Dim rowindex As Integer
    Dim fontheight As Single
    ''' <summary>
    ''' Set by CreateInvoice; Print stops without printing when mapping failed.
    ''' </summary>
    Dim invoiceMapped As Boolean = False
    ''' <summary>
    ''' Returns before loading templates or invoice rows when printing is switched off or getPrinter
    ''' fails.
    ''' </summary>
    Public Sub New(ByVal fintype As String, ByVal InvoiceID As String)
        Me.fintype = fintype
        Me.InvoiceID = InvoiceID
        If CirMod.printInvoicetype = CirMod.ePrinttype.noprint Then
            Exit Sub
        Else
            If Not getPrinter() Then
                Exit Sub
            End If
        End If

        Select Case fintype
            Case "1"
                ' Reloads the invoice settings only when the cached template is missing or empty,
                ' then takes a private copy.
                If IsNothing(CirMod.dtFinINVDTemplate) OrElse CirMod.dtFinINVDTemplate.Rows.Count = 0 Then
                    CirMod.GetInvoiceSetting()
                End If
                dtTemplate = CirMod.dtFinINVDTemplate.Copy()
                ImgPrintLogo = CirMod.FinInvProp.ImgLogoSlip
                Padding = CirMod.FinInvProp.Padding
                SlipWidth = CirMod.FinInvProp.SlipWidth
            Case "2"
                If IsNothing(CirMod.dtLostFinINVDTemplate) OrElse CirMod.dtLostFinINVDTemplate.Rows.Count = 0 Then
                    CirMod.GetInvoiceSetting()
                End If
                dtTemplate = CirMod.dtLostFinINVDTemplate.Copy()
                ImgPrintLogo = CirMod.LostFinInvProp.ImgLogoSlip
                Padding = CirMod.LostFinInvProp.Padding
                SlipWidth = CirMod.LostFinInvProp.SlipWidth
            Case Else
                dtTemplate = Nothing
                ' An unknown fine type leaves no template, so only types "1" and "2" can be
                ' mapped.
                MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "รูปแบบค่าปรับไม่ถูกต้อง"))
        End Select

        ' Logo width and height are kept for PrintPage, which places the logo by them, and for
        ' BeginPrint, which adds the height to the slip length.
        If ImgPrintLogo Is Nothing Then
            topMarG = 10
            logoH = 0
            logoW = 0
        Else
            topMarG = ImgPrintLogo.Height + 10
            logoH = ImgPrintLogo.Height
            logoW = ImgPrintLogo.Width
        End If

        InvoiceDetail(InvoiceID)
        CirUtil.TimeServer()
    End Sub
    ''' <summary>
    ''' The saved printer is read with GetSetting under "belsavik3_0"/"setting": Printer_General for
    ''' A4, Printer_Slip for slips. A missing key keeps the current PrinterName, empty at first,
    ''' which makes Print show the print dialog. Returns False only when an exception occurs.
    ''' </summary>
    Public Function getPrinter() As Boolean
        Dim result As Boolean = True
        Try
            Select Case CirMod.printInvoicetype
                Case CirMod.ePrinttype.noprint
                    MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "กฏกำหนด ไม่พิมพ์ใบเสร็จรับเงิน"))
                Case CirMod.ePrinttype.A4
                    PrinterName = GetSetting("belsavik3_0", "setting", "Printer_General", PrinterName)
                Case CirMod.ePrinttype.slip
                    PrinterName = GetSetting("belsavik3_0", "setting", "Printer_Slip", PrinterName)
            End Select

            PrDlg.Document = PrDoc
            result = True
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 1, "1") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            result = False
        End Try

        Return result
    End Function
    ''' <summary>
    ''' Looks up the default query text for this fine type and the current print type, the enum name
    ''' passed as text. Returns "" when an exception occurs.
    ''' </summary>
    Private Function getSQL(ByVal fintype As String) As String
        Dim result As String = ""
        Try
            strSQL = "select cirinvdquery from lib_cirinvdtemplate "
            strSQL += " where cirfintypeid = :cirfintypeid "
            strSQL += " and printtype = :printtype and setdefault = :setdefault "
            Dim sp() As Database.SQLParam = { _
                New Database.SQLParam(":cirfintypeid", fintype, OracleDbType.Varchar2, 100), _
                New Database.SQLParam(":printtype", CirMod.printInvoicetype.ToString, OracleDbType.Varchar2, 100), _
                New Database.SQLParam(":setdefault", "1", OracleDbType.Varchar2, 100) _
                }
            Dim db As New Database.DbExecute
            result = db.GetResult(strSQL, sp)
            If db.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 2, "1") & vbCrLf & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 2, "2") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return ""
        End Try
        Return result
    End Function
    Private Sub InvoiceDetail(ByVal invID As String)
        Try
            Dim db As New Database.DbExecute
            ' The stored query is a String.Format pattern whose {0} takes the invoice id; each
            ' quote is doubled first, so A'1 becomes A''1 and stays inside a quoted SQL literal.
            dtINVDDetail = db.GetRows(String.Format(getSQL(fintype), Replace(invID, "'", "''")))
            If db.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 3, "1") & vbCrLf & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 3, "2") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Fills header tokens from the first invoice row only. On an exception, such as no rows, it
    ''' shows the error and returns the text with the tokens replaced up to that point. "[Officer]"
    ''' does not match inside "[Officerid]" because its closing bracket comes earlier.
    ''' </summary>
    Public Function ReplaceInvoiceHeader(ByVal templatestr As String) As String
        Try
            Dim InvoiceID = CirUtil.INVDDB2Display(dtINVDDetail.Rows(0)("invoiceid").ToString)
            templatestr = Replace(templatestr, "[Patroncode]", dtINVDDetail.Rows(0)("patroncode").ToString)
            templatestr = Replace(templatestr, "[PatronName]", dtINVDDetail.Rows(0)("Patronname").ToString)
            templatestr = Replace(templatestr, "[PatronType]", dtINVDDetail.Rows(0)("PTTYPENAMETHAI").ToString)
            templatestr = Replace(templatestr, "[Printdate]", CirMod.dateserver.ToString("dd MMM yyyy", Threading.Thread.CurrentThread.CurrentCulture) + " " + Dates.DateTime.to_LongTime(CirMod.Totime))
            templatestr = Replace(templatestr, "[Officer]", dtINVDDetail.Rows(0)("officername").ToString)
            templatestr = Replace(templatestr, "[Officerid]", dtINVDDetail.Rows(0)("officerid").ToString)
            templatestr = Replace(templatestr, "[InvoiceID]", InvoiceID)
            ' The pay date comes from transacdate through to_ShortDate and CDate, formatted in the
            ' current culture, followed by transactime as a long time.
            templatestr = Replace(templatestr, "[Paydate]", CDate(Dates.DateTime.to_ShortDate(dtINVDDetail.Rows(0)("transacdate").ToString)).ToString("dd MMM yyyy", Threading.Thread.CurrentThread.CurrentCulture) + " " + Dates.DateTime.to_LongTime(dtINVDDetail.Rows(0)("transactime").ToString))
            templatestr = Replace(templatestr, "[Paymenttype]", dtINVDDetail.Rows(0)("cpname").ToString)
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 4, "2") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        Return templatestr
    End Function
    ''' <summary>
    ''' Lost-item tokens always come from the first row. [sum] is price times count, so price 350
    ''' with mullost 2 gives "\r\700". The "\r\" prefix makes PrintPage draw the value as a
    ''' right-aligned second column.
    ''' </summary>
    Public Function replaceInvoiceLostDetail(ByVal templatestr As String) As String
        Try
            templatestr = Replace(templatestr, "[n]", dtINVDDetail.Rows(0)("mullost").ToString)
            templatestr = Replace(templatestr, "[price]", dtINVDDetail.Rows(0)("lostitemprice").ToString)
            templatestr = Replace(templatestr, "[sum]", "\r\" & CDbl(dtINVDDetail.Rows(0)("lostitemprice").ToString) * CDbl(dtINVDDetail.Rows(0)("mullost").ToString))
            templatestr = Replace(templatestr, "[fee]", "\r\" & dtINVDDetail.Rows(0)("lostfee").ToString)
            templatestr = Replace(templatestr, "[itemfine]", "\r\" & dtINVDDetail.Rows(0)("titemfine").ToString)
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 5, "2") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return templatestr
    End Function
    ''' <summary>
    ''' Errors while filling the deposit are ignored so the officer tokens are still filled; when
    ''' PartDeposit is off, [currentdeposit] stays in the text.
    ''' </summary>
    Public Function ReplaceInvoicefooter(ByVal templatestr As String) As String
        Try
            If CirMod.PartDeposit Then
                templatestr = Replace(templatestr, "[currentdeposit]", dtINVDDetail.Rows(0)("currentdeposit").ToString)
            End If
        Catch ex As Exception
        End Try

        Try
            templatestr = Replace(templatestr, "[Officer]", dtINVDDetail.Rows(0)("officername").ToString)
            templatestr = Replace(templatestr, "[Officerid]", dtINVDDetail.Rows(0)("officerid").ToString)
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 6, "2") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return templatestr
    End Function
    ''' <summary>
    ''' Fills dtprint in print order: header, a blank line and column headings, detail lines, total,
    ''' amount in words, footer. Returns False after showing the error when any step throws.
    ''' </summary>
    Public Function MapInvoiceData() As Boolean
        Dim dtHeader As New DataTable
        Dim dtDetail As New DataTable
        Dim dtFooter As New DataTable
        dtprint.Columns.Add("data", GetType(String))
        Dim sumpay As Double = 0
        ' Clone copies only the schema, so all three part tables have the single "data" column and
        ' ImportRow into dtprint lines up.
        dtHeader = dtprint.Clone
        dtDetail = dtprint.Clone
        dtFooter = dtprint.Clone
        Try

            Dim row() As DataRow = dtTemplate.Select("invdpart = '1'")
            For Each r As DataRow In row
                Dim align As String = r("align").ToString + "\"
                Dim data As String = getDataText(r)

                ' A LOGO row gives no text line; it only turns logo drawing on and records its
                ' alignment for PrintPage.
                If UCase(r("display").ToString) = "LOGO" Then
                    printLogo = True
                    imgPrintAlign = r("align").ToString
                Else
                    align += getDataText(r)
                    align = ReplaceInvoiceHeader(align)
                    dtHeader.Rows.Add(align)
                End If
            Next

            row = dtTemplate.Select("invdpart = '2'")
            If fintype = "1" Then
                ' One line is produced for each pair of invoice row and detail template row, so 3
                ' items and 2 template rows give 6 lines.
                For Each rd As DataRow In dtINVDDetail.Rows
                    For Each r As DataRow In row
                        Dim align As String = r("align").ToString + "\"
                        Dim item As String
                        Select Case UCase(r("Data").ToString)
                            Case "[BARCODE]"
                                align += rd("Barcode").ToString
                                ' A template row with ordertext "0" carries the amount: it adds
                                ' the item's Realpaymoney as a right column and also adds it to
                                ' sumpay, the printed total.
                                If r("ordertext").ToString = "0" Then
                                    align += "\r\" & CDbl(rd("Realpaymoney")).ToString("N2")
                                    sumpay += CDbl(rd("Realpaymoney"))
                                End If
                            Case "[TITLE]"
                                item = rd("Title").ToString
                                ' On slips a long title is cut to 30 characters plus "...", so a
                                ' 45-character title prints as its first 30 followed by "...".
                                If CirMod.printInvoicetype = CirMod.ePrinttype.slip Then
                                    'check len
                                    If Len(item) > 30 Then
                                        align = align & Mid(item, 1, 30) & "..."
                                    Else
                                        align += item
                                    End If
                                Else
                                    align += item
                                End If
                                If r("ordertext").ToString = "0" Then
                                    align += "\r\" & CDbl(rd("Realpaymoney")).ToString("N2")
                                    sumpay += CDbl(rd("Realpaymoney"))
                                End If
                            Case "[CALLNO]"
                                align += rd("CallNo").ToString
                                If r("ordertext").ToString = "0" Then
                                    align += "\r\" & CDbl(rd("Realpaymoney")).ToString("N2")
                                    sumpay += CDbl(rd("Realpaymoney"))
                                End If
                            Case "[BIBID]"
                                align += rd("Bibid").ToString
                                If r("ordertext").ToString = "0" Then
                                    align += "\r\" & CDbl(rd("Realpaymoney")).ToString("N2")
                                    sumpay += CDbl(rd("Realpaymoney"))
                                End If
                            Case Else
                                align += getDataText(r)
                        End Select
                        If align <> "" Then
                            dtDetail.Rows.Add(align)
                        End If
                    Next
                Next
            ElseIf fintype = "2" Then
                ' Lost-item detail lines hold no per-item amounts; any other token goes through
                ' replaceInvoiceLostDetail, which reads the first row.
                For Each rd As DataRow In dtINVDDetail.Rows
                    For Each r As DataRow In row
                        Dim align As String = r("align").ToString + "\"
                        Dim item As String
                        Select Case UCase(r("Data").ToString)
                            Case "[BARCODE]"
                                align += rd("Barcode").ToString
                            Case "[TITLE]"
                                item = rd("Title").ToString
                                If CirMod.printInvoicetype = CirMod.ePrinttype.slip Then
                                    'check len
                                    If Len(item) > 30 Then
                                        align = align & Mid(item, 1, 30) & "..."
                                    Else
                                        align += item
                                    End If
                                Else
                                    align += item
                                End If
                            Case "[CALLNO]"
                                align += rd("CallNo").ToString
                            Case "[BIBID]"
                                align += rd("Bibid").ToString
                            Case Else
                                align += replaceInvoiceLostDetail(r("Data").ToString)
                        End Select
                        If align <> "" Then
                            dtDetail.Rows.Add(align)
                        End If
                    Next
                Next
            End If

            row = dtTemplate.Select("invdpart = '3'")
            For Each r As DataRow In row
                Dim align As String = r("align").ToString + "\"
                align += getDataText(r)
                align = ReplaceInvoicefooter(align)
                dtFooter.Rows.Add(align)
            Next

            For Each r As DataRow In dtHeader.Rows
                dtprint.ImportRow(r)
            Next
            ' The heading row for type "1" has two columns, the resource on the left and the fine
            ' on the right, matching the detail lines.
            Select Case fintype
                Case "1"
                    dtprint.Rows.Add("l\" & "     ")
                    dtprint.Rows.Add("l\" & "ทรัพยากร\r\ค่าปรับ ")
                Case "2"
                    dtprint.Rows.Add("l\" & "     ")
                    dtprint.Rows.Add("l\" & "ทรัพยากร")
            End Select
            For Each r As DataRow In dtDetail.Rows
                dtprint.ImportRow(r)
            Next

            If fintype = "2" Then
                ' For lost items the total is rebuilt from the first row: price 300 times 1, plus
                ' fee 50, plus fine 20 gives 370.
                Dim lostitem As Double = CDbl(dtINVDDetail.Rows(0)("lostitemprice").ToString) * CDbl(dtINVDDetail.Rows(0)("mullost").ToString)
                Dim lostfee As Double = CDbl(dtINVDDetail.Rows(0)("lostfee").ToString)
                Dim lostfine As Double = CDbl(dtINVDDetail.Rows(0)("titemfine").ToString)
                sumpay = lostfine + lostfee + lostitem
            End If

            dtprint.Rows.Add("l\" & "     ")
            ' The total goes out as a right-hand column with two decimals, followed by a line
            ' holding the text CirUtil.thaibaht returns for the same amount.
            dtprint.Rows.Add(String.Format("l\รวมค่าปรับ\r\{0} บาท", sumpay.ToString("N2")))
            Dim tb As String = CirUtil.thaibaht(sumpay)
            dtprint.Rows.Add(String.Format("l\จำนวนเงิน ({0})", tb))

            For Each r As DataRow In dtFooter.Rows
                dtprint.ImportRow(r)
            Next

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 7, "1") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try
        Return True
    End Function
    ''' <summary>
    ''' A non-empty Data value is returned as it is. Otherwise queryText, if present, is run and its
    ''' single result returned. LOCATION and LOCATIONTEL queries are patterns that take
    ''' LibConfig.LocationID as {0}. With both empty the result is "".
    ''' </summary>
    Public Function getDataText(ByVal row As DataRow) As String
        Dim result As String = ""
        Dim db As New Database.DbExecute
        If row("Data").ToString = "" Then
            If row("queryText").ToString <> "" Then
                Select Case UCase(row("Name").ToString)
                    Case "LOCATIONTEL", "LOCATION"
                        strSQL = String.Format(row("queryText").ToString, LibConfig.LocationID)
                    Case Else
                        strSQL = row("queryText").ToString
                End Select
                result = db.GetResult(strSQL)
            Else
                result = ""
            End If
        Else
            result = row("Data").ToString
        End If
        Return result
    End Function
    ''' <summary>
    ''' Replaces the PrintDocument made at construction with a new one wired to BeginPrint and
    ''' PrintPage, and points the dialog at it so settings picked there reach this document.
    ''' </summary>
    Private Sub CreateInvoice()

        invoiceMapped = MapInvoiceData()
        rowindex = 0

        Try
            printFont = New Font("tahoma", 9)
            PrDoc = New Drawing.Printing.PrintDocument()
            AddHandler PrDoc.BeginPrint, AddressOf PrDoc_BeginPrint
            AddHandler PrDoc.PrintPage, AddressOf PrDoc_PrintPage

            PrDlg.Document = PrDoc
        Finally
        End Try


    End Sub
    Public Sub Print()
        If CirMod.printInvoicetype = CirMod.ePrinttype.noprint Then
            Exit Sub
        End If

        CreateInvoice()
        If Not invoiceMapped Then
            Exit Sub
        End If
        ' Number of copies from saved settings, default 1; a non-numeric value makes CInt throw,
        ' which the Catch below reports.
        Dim copy As String = GetSetting("belsavik3_0", "setting", "SlipCopy", "1")
        Try
            If PrinterName = "" Then
                ' With no saved printer the user picks one; cancelling the dialog prints nothing.
                If PrDlg.ShowDialog = Windows.Forms.DialogResult.OK Then
                    For i As Integer = 1 To CInt(copy)
                        ' PrintPage leaves rowindex at the end of dtprint, so each copy must start
                        ' again from row 0.
                        rowindex = 0
                        PrDoc.Print()
                    Next
                End If
            ElseIf PrinterName <> "" Then
                PrDoc.PrinterSettings.PrinterName = PrinterName
                For i As Integer = 1 To CInt(copy)
                    rowindex = 0
                    PrDoc.Print()
                Next
            Else
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3} :", "03", FormID, 8, "1") & MessageLanguage.getMessage(Me.GetType, "กรุณาติดตั้งเครื่อง Printer ก่อนสั่งพิมพ์เอกสาร"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3} :", "03", FormID, 8, "2") & MessageLanguage.getMessage(Me.GetType, "มีปัญหาเกี่ยวกับการพิมพ์ระบบขอยกเลิกการพิมพ์") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Finally
        End Try

    End Sub
    Private Sub AnyImage(ByVal g As System.Drawing.Graphics, ByVal Logo As Image, ByVal xPos As Integer, ByVal yPos As Integer)
        Dim pixas As New PointF(xPos, yPos)
        g.DrawImage(Logo, pixas)
    End Sub
    ''' <summary>
    ''' Draws one page. It returns HasMorePages True while lines remain, and the framework then
    ''' calls it again with rowindex where this page stopped.
    ''' </summary>
    Private Sub PrDoc_PrintPage(ByVal sender As Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)
        Dim linesPerPage As Single = 0
        Dim yPos As Single = 0
        Dim Count As Integer = 0
        Dim rowcount As String = Nothing
        Dim leftX As Single = ev.MarginBounds.Left
        Dim rightX As Single = (ev.PageSettings.PaperSize.Width - 2 * ev.MarginBounds.Left) / 2
        Dim topY As Single = ev.MarginBounds.Top
        Dim text As String = Nothing
        Dim data2 As String = Nothing
        Dim xPosc As Single = leftX
        Dim xPosr As Single = leftX
        Dim ykursor As Integer = 80

        ' Lines that fit between the margins; a 1000-unit margin height and a 15-unit font height
        ' give 66.67, so Count runs 0 to 66 and 67 lines fit.
        linesPerPage = ev.MarginBounds.Height / printFont.GetHeight(ev.Graphics)

        ' The logo is drawn only on the first page of each copy, and the text below it moves down
        ' by the logo height.
        If rowindex = 0 And printLogo Then
            Select Case imgPrintAlign
                Case "c"
                    ' Centring and right alignment are measured from zero across the margin width,
                    ' not from the left margin.
                    xPosc = (ev.MarginBounds.Width / 2) - (logoW / 2)
                Case "r"
                    xPosc = (ev.MarginBounds.Width) - (logoW)
                Case Else
                    xPosc = leftX
            End Select
            AnyImage(ev.Graphics, ImgPrintLogo, xPosc, topY)
            topY += logoH
        End If

        While Count < linesPerPage

            xPosc = leftX

            If rowindex < dtprint.Rows.Count Then
                text = dtprint.Rows.Item(rowindex).Item("Data").ToString
                Try
                    ' The text of the following row decides HasMorePages after the loop; past the
                    ' last row it becomes Nothing.
                    rowcount = dtprint.Rows.Item(rowindex + 1).Item("Data").ToString
                Catch ex As Exception
                    rowcount = Nothing
                End Try

            Else
                Exit While
            End If

            ' A line such as "l\Title\r\50.00" splits into l, Title, r, 50.00: alignment and text
            ' for the left column, then for the right column.
            Dim data() As String = Split(text, "\")

            text = ""
            data2 = ""
            ' A line without a backslash, or with an unknown alignment code, draws empty text but
            ' still uses a line position.
            If data.Length > 1 Then
                Select Case data(0)
                    Case "l"
                        text = data(1)
                    Case "c"
                        text = data(1)
                        xPosc = (ev.MarginBounds.Width / 2) - ev.Graphics.MeasureString(text, printFont).Width / 2
                    Case "r"
                        text = data(1)
                        xPosc = ev.MarginBounds.Width - ev.Graphics.MeasureString(text, printFont).Width
                End Select
            End If
            ' Each line sits one font height below the previous one, offset 10 units from topY.
            yPos = topY + (Count * printFont.GetHeight(ev.Graphics)) + 10

            If data.Length > 3 Then
                Select Case data(2)
                    Case "l"
                        data2 = data(3)
                    Case "c"
                        data2 = data(3)
                        xPosr = (ev.MarginBounds.Width / 2) - ev.Graphics.MeasureString(data2, printFont).Width / 2
                    Case "r"
                        data2 = data(3)
                        xPosr = ev.MarginBounds.Width - ev.Graphics.MeasureString(data2, printFont).Width
                End Select
                ev.Graphics.DrawString(data2, printFont, System.Drawing.Brushes.Black, xPosr, yPos, New StringFormat())
            End If

            If data2 <> "" Then
                ' When the left text would come within 10 units of the right column, characters
                ' are dropped from its end until the gap is at least 10 or the text is empty, so a
                ' long title never overprints the amount.
                Dim ck As Single = xPosr - (xPosc + ev.Graphics.MeasureString(text, printFont).Width)
                If ck < 10 Then
                    While text.Length > 0 AndAlso ((xPosr - (xPosc + ev.Graphics.MeasureString(text, printFont).Width)) < 10)
                        text = text.Substring(0, text.Length - 1)
                    End While
                End If
            End If
            ev.Graphics.DrawString(text, printFont, System.Drawing.Brushes.Black, xPosc, yPos, New StringFormat())

            Count += 1
            rowindex += 1

        End While
        ' rowcount holds the row after the last line drawn, so the job ends exactly when that line
        ' was the last in dtprint, including when dtprint is empty.
        If Not rowcount Is Nothing Then
            ev.HasMorePages = True
            Exit Sub
        Else
            ev.HasMorePages = False
        End If

    End Sub

    ''' <summary>
    ''' Runs once per PrDoc.Print call, before the first page, and sets the page size and margins
    ''' for the current print type.
    ''' </summary>
    Private Sub PrDoc_BeginPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs)
        Dim i As Integer = dtprint.Rows.Count
        ' Slip length grows with the line count; 20 lines and a 100-unit logo give 15*20+100+50 =
        ' 450 hundredths of an inch.
        Dim w As Integer = (15 * i) + logoH + 50

        Select Case CirMod.printInvoicetype
            Case CirMod.ePrinttype.A4
                Dim aPageSetUp As New Printing.PageSettings()
                aPageSetUp.Landscape = False
                Dim aPaper As Printing.PaperSize = aPageSetUp.PaperSize
                aPaper.RawKind = Printing.PaperKind.A4Small
                aPageSetUp.PaperSize = aPaper
                ' OriginAtMargins False makes drawing coordinates start at the page edge, which is
                ' why PrintPage adds the margin bounds itself; the padding values are converted to
                ' integer margins.
                If Not IsNothing(Padding) Then
                    PrDoc.OriginAtMargins = False
                    aPageSetUp.Margins.Left = Padding(0)
                    aPageSetUp.Margins.Top = Padding(1)
                    aPageSetUp.Margins.Right = Padding(2)
                    aPageSetUp.Margins.Bottom = Padding(3)
                End If
                PrDoc.DefaultPageSettings = aPageSetUp
            Case CirMod.ePrinttype.slip
                PrDoc.OriginAtMargins = False
                Dim apage As New Printing.PageSettings
                apage.Landscape = False
                ' Custom paper named "slip", SlipWidth wide and w long, both in hundredths of an
                ' inch.
                apage.PaperSize = New System.Drawing.Printing.PaperSize("slip", SlipWidth, w)
                apage.Margins.Left = Padding(0)
                apage.Margins.Top = Padding(1)
                apage.Margins.Right = Padding(2)
                apage.Margins.Bottom = Padding(3)
                PrDoc.DefaultPageSettings = apage
        End Select

    End Sub

End Class
