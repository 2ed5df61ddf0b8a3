' Turns a DataTable of document rows into an HTML letter, previews it in WebBrowser1 and mails it
' when the user confirms. The constructor first sets the label prefixes for the UI culture, then
' calls one builder chosen by EmailType. That builder copies the rows into a table from a new
' DsDocument, fills txtTo and txtFrom, and leaves the subject and HTML in strSubject and strBody.
' btnOK checks both address boxes, asks for confirmation and calls SendMail, which hands those
' same strings, mailVdid and the attachment text to a BelsaVik.SendMail object. The outcome is
' left in _SendStatus for the caller to read after the form closes.
Imports BelsaVik
Imports BelsaVik.Library

Public Class FrmShowEmail

    ''' <summary>
    ''' Chooses which builder the constructor runs. The values are numbered explicitly, so a caller
    ''' that stores or passes them as integers is not affected by the order of the members.
    ''' </summary>
    Public Enum EmailType
        apv = 0
        order = 1
        quo = 2
        cmp = 3
        foruser = 4
        status = 5
        foruserbib = 6
        thk = 7
        crt = 8
        edbtrial = 9
        edborder = 10
        edbapprove = 11
        edbapvrenew = 12
        edbtrialvendor = 13
        edbrenew = 14
    End Enum
    ''' <summary>
    ''' Backing value for _SendStatus. It starts at 0 and only btnOK sets it to 1, after SendMail
    ''' returns True.
    ''' </summary>
    Private send As Int32 = 0
    ''' <summary>
    ''' The caller reads this after the form closes. btnCancel also closes with DialogResult.OK, so
    ''' only this value, not DialogResult alone, tells a sent mail apart from a cancelled one.
    ''' </summary>
    Public Property _SendStatus() As Integer
        Get
            Return Me.send
        End Get
        Set(ByVal value As Integer)
            send = value
        End Set
    End Property

    Dim objDoc As New AcqDocumentClass
    ''' <summary>
    ''' Supplies the sender address (QuerySender), the user and location names that replace the
    ''' [OFFICER] and [LOCATION] tokens, and the thaibaht text shown beside approval totals. The
    ''' single instance is shared by every builder.
    ''' </summary>
    Dim objClass As New AcqClass
    ''' <summary>
    ''' Set inside the row loops of APVDoc, CRTDoc, EDBAPVRenewDoc and EDBTrialVendor. Each pass
    ''' overwrites it, so after a build it holds the upid of the last source row.
    ''' </summary>
    Dim upid As String = ""
    Dim strSQL As String = ""
    ''' <summary>
    ''' strBody and strSubject are written by the builder that the constructor runs and are read
    ''' later by SendMail. The HTML shown in the preview is therefore exactly the text that gets
    ''' mailed; nothing copies content back from WebBrowser1.
    ''' </summary>
    Dim strBody As String = ""
    Dim strSubject As String = ""
    ''' <summary>
    ''' Passed to the mail object as userid and vdid. QuoDoc, CMPDoc and THKDoc set mailVdid from
    ''' row 0 of the source table; for other types it keeps its initial value.
    ''' </summary>
    Dim mailUserid As String = ""
    Dim mailVdid As String = ""
    ''' <summary>
    ''' Prefixes written before the document number, the subject line and the addressee name. The
    ''' constructor replaces these Thai defaults with English ones when the culture setting is en.
    ''' Builders concatenate them into rows and body text, so they must be set before any builder
    ''' runs.
    ''' </summary>
    Dim no As String = "เลขที่ "
    Dim subject As String = "เรื่อง "
    Dim docto As String = "เรียน "
    ''' <summary>
    ''' Filled in step with txtAttach by btnAdd and emptied together with it by btnClear.
    ''' </summary>
    Private m_arAttachment As New ArrayList

    ''' <summary>
    ''' HTML-encodes a value from the data so that characters such as &lt;, &gt; and &amp; appear
    ''' literally instead of being parsed as markup; for example "A&lt;B &amp; C" becomes
    ''' "A&amp;lt;B &amp;amp; C". Builders use it for names and item cells. Subject, body, footer,
    ''' patron and position text are inserted as they are, so any markup stored in those columns is
    ''' rendered.
    ''' </summary>
    Private Shared Function HtmlText(ByVal value As String) As String
        Return System.Net.WebUtility.HtmlEncode(value)
    End Function

    ''' <summary>
    ''' Builds the letter during construction, so the preview, addresses, subject and body are
    ''' already filled when the form is shown. For any type that has a builder, docDT must contain
    ''' at least one row: every builder reads Rows(0) after its loop, and that read throws on an
    ''' empty table.
    ''' </summary>
    Public Sub New(ByVal docDT As DataTable, ByVal type As EmailType)

        ' This call is required by the designer.
        InitializeComponent()
        ' The comparison is exact and case-sensitive. Only the value "en" switches to English;
        ' "EN" or "en-US" keep the Thai labels. The Else branch reapplies the same Thai values as
        ' the field initialisers.
        If LocalSettings.Default.SysCulture.ToString = "en" Then
            no = "Doc No. "
            subject = "Subject : "
            docto = "To : "
        Else
            no = "เลขที่ "
            subject = "เรื่อง "
            docto = "เรียน "
        End If
        ' Add any initialization after the InitializeComponent() call.
        Select Case type
            Case EmailType.apv
                APVDoc(docDT)
            Case EmailType.order
                OrderDoc(docDT)
            Case EmailType.quo
                QuoDoc(docDT)
            Case EmailType.cmp
                CMPDoc(docDT)
            Case EmailType.thk
                THKDoc(docDT)
            Case EmailType.crt
                CRTDoc(docDT)
            Case EmailType.foruser
                UserDoc(docDT)
            ' status and edbtrial match a Case with no statements. No builder runs for them, so
            ' nothing is previewed and strSubject and strBody keep their initial values.
            Case EmailType.status
            Case EmailType.foruserbib
                UserBibDoc(docDT)
            Case EmailType.edbtrial
            Case EmailType.edborder
                EDBOrderDoc(docDT)
            Case EmailType.edbapprove
                EDBAPVOrderDoc(docDT)
            Case EmailType.edbapvrenew
                EDBAPVRenewDoc(docDT)
            Case EmailType.edbtrialvendor
                EDBTrialVendor(docDT)
            ' edbrenew uses the same builder as edbapvrenew. Both therefore produce the same
            ' letter, addressed from the source column email.
            Case EmailType.edbrenew
                EDBAPVRenewDoc(docDT)
        End Select
    End Sub

    ''' <summary>
    ''' Builds the letter to a library member from dtForUser. It has one numbered item row per
    ''' source row (title, ISBN, net price, quantity, status text) and is sent to the memberemail of
    ''' row 0. Letter-level fields such as subject, body, footer, signatory, phone and fax are
    ''' copied onto every row, but only row 0's values reach the output.
    ''' </summary>
    Private Sub UserDoc(ByVal docDT As DataTable)
        strBody = ""
        Dim objDs As New DsDocument
        ' Each call creates a new DsDocument, so the typed table starts empty and no rows carry
        ' over. NewRow returns a row with this table's columns; assigning to a column name the
        ' table lacks throws.
        Dim tb As DataTable = objDs.Tables("dtForUser")
        Dim dt As New DataTable
        ' dt refers to the caller's table itself, not a copy; the DataTable created on the line
        ' above is discarded. This method only reads from dt.
        dt = docDT
        For i As Integer = 0 To dt.Rows.Count - 1
            Dim newrows As DataRow = tb.NewRow
            ' Numbering starts at 1 and follows the order of the source rows; the render loop
            ' prints this value as the first cell.
            newrows("no") = i + 1
            newrows("docid") = no & dt.Rows(i)("docid").ToString
            newrows("subject") = dt.Rows(i)("subject").ToString
            newrows("docname") = dt.Rows(i)("docname").ToString
            newrows("body") = dt.Rows(i)("body").ToString
            ' [OFFICER] becomes the name of the logged-in user, and on the next line [LOCATION]
            ' becomes the configured location name. Replace is case-sensitive here, so a template
            ' containing [officer] keeps its token. Both lookups run once for each source row.
            newrows("patron") = Replace(dt.Rows(i)("patron").ToString, "[OFFICER]", objClass.GetUserNameByOfficerid(Member.Users.UserID))
            newrows("position") = Replace(dt.Rows(i)("position").ToString, "[LOCATION]", objClass.GetLocationName(LibConfig.LocationID))
            newrows("tel") = dt.Rows(i)("tel").ToString
            newrows("fax") = dt.Rows(i)("fax").ToString
            newrows("itemtitle") = dt.Rows(i)("itemtitle").ToString
            newrows("qty") = dt.Rows(i)("qty").ToString
            newrows("isbn") = dt.Rows(i)("isbn").ToString
            newrows("netprice") = dt.Rows(i)("netprice").ToString
            newrows("publisher") = dt.Rows(i)("publisher").ToString
            newrows("usersuggest") = dt.Rows(i)("usersuggest").ToString
            newrows("serverdate") = dt.Rows(i)("serverdate").ToString
            newrows("member") = docto & dt.Rows(i)("member").ToString
            newrows("pcsdetailthai") = dt.Rows(i)("pcsdetailthai").ToString
            newrows("memberemail") = dt.Rows(i)("memberemail").ToString
            newrows("footer") = dt.Rows(i)("footer").ToString
            tb.Rows.Add(newrows)
        Next
        ' The recipient, subject and header lines come from row 0 only. An empty source table
        ' makes this line throw.
        txtTo.Text = tb.Rows(0)("memberemail").ToString
        ' btnOK checks, and SendMail sends, whatever txtFrom holds at send time; this only sets
        ' its initial value.
        txtFrom.Text = objClass.QuerySender
        strSubject = tb.Rows(0)("subject").ToString
        ' The subject follows its localized label without encoding. The member line already
        ' carries the docto prefix and is encoded as a whole. The body is raw HTML, indented by
        ' the run of eight &nbsp; entities.
        strBody = subject & tb.Rows(0)("subject").ToString & "<br>"
        strBody &= HtmlText(tb.Rows(0)("member").ToString) & "<br>"
        strBody &= "&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;" & tb.Rows(0)("body").ToString & "<br><br>"


        ' Header row of the item table. The cells emitted in the loop below must keep the same
        ' order: number, title, ISBN, price per copy, quantity and status.
        strBody &= "<table align=center style='font-face:ms san serif; font-size:14px' cellpadding=3 cellspacing=1 border=0>"
        strBody &= "<tr valign=top bgcolor='#c0c0c0'>"
        strBody &= "<td align=center><b>ลำดับ</b></td>"
        strBody &= "<td align=center><b>ชื่อเรื่อง/ชื่อผู้แต่ง</b></td>"
        strBody &= "<td align=center><b>ISN</b></td>"
        strBody &= "<td align=center><b>ราคา/เล่ม</b></td>"
        strBody &= "<td align=center><b>จำนวน</b></td>"
        strBody &= "<td align=center><b>สถานะ</b></td>"
        strBody &= "</tr>"

        For i As Integer = 0 To tb.Rows.Count - 1
            strBody &= "<tr valign=top bgcolor='#eeeeee'>"
            strBody &= "<td align=right>" & tb.Rows(i)("no").ToString & "</td>"
            ' DataTable column lookup ignores case, so itemTitle reads the itemtitle column set
            ' above; the same applies to FOOTER and PATRON further down.
            strBody &= "<td>" & HtmlText(tb.Rows(i)("itemTitle").ToString) & "</td>"
            strBody &= "<td align=right>" & HtmlText(tb.Rows(i)("isbn").ToString) & "</td>"
            ' CDbl converts netprice using the current culture, and the format adds thousands
            ' separators and two decimals, so 1234.5 becomes 1,234.50. An empty or non-numeric
            ' value makes CDbl throw, and the constructor fails with it.
            strBody &= "<td align=right>" & CDbl(tb.Rows(i)("netprice").ToString).ToString("#,##0.00") & "</td>"
            strBody &= "<td align=right>" & HtmlText(tb.Rows(i)("qty").ToString) & "</td>"
            strBody &= "<td align=left>" & HtmlText(tb.Rows(i)("pcsdetailthai").ToString) & "</td>"
            strBody &= "</tr>"
        Next
        strBody &= "</table><br>"
        ' The closing block is taken from row 0: footer, signatory with [OFFICER] replaced,
        ' position with [LOCATION] replaced, then the phone and fax lines.
        strBody &= tb.Rows(0)("FOOTER").ToString & "<br>"
        strBody &= tb.Rows(0)("PATRON").ToString & "<br>"
        strBody &= tb.Rows(0)("position").ToString & "<br>"
        strBody &= "โทรศัพท์ " & tb.Rows(0)("tel").ToString & "<br>"
        strBody &= "โทรสาร " & tb.Rows(0)("fax").ToString & "<br>"
        strBody &= "<hr>WALAI AutoLib 3.0 "

        ' Setting DocumentText loads the HTML into the browser control for preview only; SendMail
        ' sends strBody, not the browser's document.
        WebBrowser1.DocumentText = strBody
    End Sub
    ''' <summary>
    ''' Same layout as UserDoc, built from dtForUserBib, with call number and barcode columns
    ''' instead of price, quantity and status. The source column names differ: lists supplies the
    ''' title and isbnissn the ISBN.
    ''' </summary>
    Private Sub UserBibDoc(ByVal docDT As DataTable)
        strBody = ""
        Dim objDs As New DsDocument
        Dim tb As DataTable = objDs.Tables("dtForUserBib")
        Dim dt As New DataTable
        dt = docDT
        For i As Integer = 0 To dt.Rows.Count - 1
            Dim newrows As DataRow = tb.NewRow
            newrows("no") = i + 1
            newrows("docid") = no & dt.Rows(i)("docid").ToString
            newrows("subject") = dt.Rows(i)("subject").ToString
            newrows("docname") = dt.Rows(i)("docname").ToString
            newrows("body") = dt.Rows(i)("body").ToString
            newrows("patron") = Replace(dt.Rows(i)("patron").ToString, "[OFFICER]", objClass.GetUserNameByOfficerid(Member.Users.UserID))
            newrows("position") = Replace(dt.Rows(i)("position").ToString, "[LOCATION]", objClass.GetLocationName(LibConfig.LocationID))
            newrows("tel") = dt.Rows(i)("tel").ToString
            newrows("fax") = dt.Rows(i)("fax").ToString
            ' lists is stored under itemtitle so the render loop can read it as itemTitle, the
            ' same way UserDoc does.
            newrows("itemtitle") = dt.Rows(i)("lists").ToString
            newrows("qty") = dt.Rows(i)("qty").ToString
            newrows("isbn") = dt.Rows(i)("isbnissn").ToString
            newrows("usersuggest") = dt.Rows(i)("usersuggest").ToString
            newrows("serverdate") = dt.Rows(i)("serverdate").ToString
            newrows("member") = docto & dt.Rows(i)("member").ToString
            newrows("callno") = dt.Rows(i)("callno").ToString
            newrows("barcode") = dt.Rows(i)("barcode").ToString
            newrows("footer") = dt.Rows(i)("footer").ToString
            newrows("memberemail") = dt.Rows(i)("memberemail").ToString

            tb.Rows.Add(newrows)
        Next
        ' The mail goes to the member address in row 0.
        txtTo.Text = tb.Rows(0)("memberemail").ToString
        txtFrom.Text = objClass.QuerySender
        strSubject = tb.Rows(0)("subject").ToString
        strBody = subject & tb.Rows(0)("subject").ToString & "<br>"
        strBody &= HtmlText(tb.Rows(0)("member").ToString) & "<br>"
        strBody &= "&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;" & tb.Rows(0)("body").ToString & "<br><br>"


        strBody &= "<table align=center style='font-face:ms san serif; font-size:14px' cellpadding=3 cellspacing=1 border=0>"
        strBody &= "<tr valign=top bgcolor='#c0c0c0'>"
        strBody &= "<td align=center><b>ลำดับ</b></td>"
        strBody &= "<td align=center><b>ชื่อเรื่อง/ชื่อผู้แต่ง</b></td>"
        strBody &= "<td align=center><b>ISN</b></td>"
        strBody &= "<td align=center><b>เลขเรียก</b></td>"
        strBody &= "<td align=center><b>บาร์โค้ด</b></td>"
        strBody &= "</tr>"

        ' One table row per copied source row, with title, ISBN, call number and barcode encoded;
        ' no numeric conversion happens in this loop.
        For i As Integer = 0 To tb.Rows.Count - 1
            strBody &= "<tr valign=top bgcolor='#eeeeee'>"
            strBody &= "<td align=right>" & tb.Rows(i)("no").ToString & "</td>"
            strBody &= "<td>" & HtmlText(tb.Rows(i)("itemTitle").ToString) & "</td>"
            strBody &= "<td align=right>" & HtmlText(tb.Rows(i)("isbn").ToString) & "</td>"
            strBody &= "<td align=right>" & HtmlText(tb.Rows(i)("callno").ToString) & "</td>"
            strBody &= "<td align=left>" & HtmlText(tb.Rows(i)("barcode").ToString) & "</td>"
            strBody &= "</tr>"
        Next
        strBody &= "</table><br>"
        strBody &= tb.Rows(0)("FOOTER").ToString & "<br>"
        strBody &= tb.Rows(0)("PATRON").ToString & "<br>"
        strBody &= tb.Rows(0)("position").ToString & "<br>"
        strBody &= "โทรศัพท์ " & tb.Rows(0)("tel").ToString & "<br>"
        strBody &= "โทรสาร " & tb.Rows(0)("fax").ToString & "<br>"
        strBody &= "<hr>WALAI AutoLib 3.0 "

        WebBrowser1.DocumentText = strBody
    End Sub

    ''' <summary>
    ''' Builds the approval letter sent to the approver address apvmail. It contains a priced item
    ''' table, a grand total from the source sum column and the thaibaht text for that total. The
    ''' [qty] token in the body template is filled with the sumQTY column.
    ''' </summary>
    Private Sub APVDoc(ByVal docDT As DataTable)
        strBody = ""
        Dim objDs As New DsDocument
        ' dtApprove is also used by CRTDoc, with the same column mapping.
        Dim tb As DataTable = objDs.Tables("dtApprove")
        Dim dt As New DataTable
        dt = docDT
        Dim sum As Double = 0
        For i As Integer = 0 To dt.Rows.Count - 1
            Dim newrows As DataRow = tb.NewRow
            ' Overwritten on every pass, so after the loop upid holds the last row's value.
            upid = dt.Rows(i)("upid").ToString
            newrows("no") = i + 1
            newrows("apporno") = no & dt.Rows(i)("apporno").ToString
            newrows("approver") = dt.Rows(i)("approver").ToString
            newrows("subject") = dt.Rows(i)("subject").ToString
            newrows("docname") = dt.Rows(i)("docname").ToString

            ' The nine leading spaces collapse when the HTML is rendered; the visible indent comes
            ' from the &nbsp; run added later. [qty] is matched case-sensitively: a body "Order of
            ' [qty] items" with sumQTY 12 becomes "Order of 12 items".
            newrows("body") = "         " & Replace(dt.Rows(i)("body").ToString, "[qty]", dt.Rows(i)("sumQTY").ToString)
            newrows("footer") = dt.Rows(i)("footer").ToString
            newrows("patron") = Replace(dt.Rows(i)("patron").ToString, "[OFFICER]", objClass.GetUserNameByOfficerid(Member.Users.UserID))
            newrows("position") = Replace(dt.Rows(i)("position").ToString, "[LOCATION]", objClass.GetLocationName(LibConfig.LocationID))
            newrows("itemtitle") = dt.Rows(i)("itemtitle").ToString
            newrows("qty") = dt.Rows(i)("qty").ToString
            newrows("price") = dt.Rows(i)("price").ToString
            newrows("money") = dt.Rows(i)("money").ToString
            newrows("officer") = dt.Rows(i)("officer").ToString
            newrows("serverdate") = dt.Rows(i)("serverdate").ToString

            ' thaibaht is computed from sum on every row, although only row 0's text is printed.
            ' CDbl throws if sum is empty or not numeric.
            newrows("thaibaht") = objClass.thaibaht(CDbl(dt.Rows(i)("sum").ToString))
            newrows("docto") = docto & dt.Rows(i)("approver").ToString
            newrows("apvmail") = dt.Rows(i)("apvmail").ToString
            ' dposition gets its own [LOCATION] replacement, because the signature block below
            ' prints dposition rather than position.
            newrows("dposition") = Replace(dt.Rows(i)("dposition").ToString, "[LOCATION]", objClass.GetLocationName(LibConfig.LocationID))
            newrows("isbn") = dt.Rows(i)("isbn").ToString
            newrows("sum") = dt.Rows(i)("sum").ToString
            newrows("sumqty") = dt.Rows(i)("sumqty").ToString

            tb.Rows.Add(newrows)
        Next
        ' The recipient is the approver address from row 0.
        txtTo.Text = tb.Rows(0)("apvmail").ToString
        txtFrom.Text = objClass.QuerySender
        strSubject = tb.Rows(0)("subject").ToString
        strBody = subject & tb.Rows(0)("subject").ToString & "<br>"
        ' docto contains the localized prefix plus the approver name, and the two are encoded
        ' together.
        strBody &= HtmlText(tb.Rows(0)("docto").ToString) & "<br>"
        strBody &= "&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;" & tb.Rows(0)("body").ToString & "<br><br>"


        strBody &= "<table align=center style='font-face:ms san serif; font-size:14px' cellpadding=3 cellspacing=1 border=0>"
        strBody &= "<tr valign=top bgcolor='#c0c0c0'>"
        strBody &= "<td align=center><b>ลำดับ</b></td>"
        strBody &= "<td align=center><b>ชื่อเรื่อง/ชื่อผู้แต่ง</b></td>"
        strBody &= "<td align=center><b>ISN</b></td>"
        strBody &= "<td align=center><b>ราคา/เล่ม</b></td>"
        strBody &= "<td align=center><b>จำนวน</b></td>"
        strBody &= "<td align=center><b>จำนวนเงิน</b></td>"
        strBody &= "</tr>"

        For i As Integer = 0 To tb.Rows.Count - 1
            strBody &= "<tr valign=top bgcolor='#eeeeee'>"
            strBody &= "<td align=right>" & tb.Rows(i)("no").ToString & "</td>"
            strBody &= "<td>" & HtmlText(tb.Rows(i)("itemTitle").ToString) & "</td>"
            strBody &= "<td align=right>" & HtmlText(tb.Rows(i)("isbn").ToString) & "</td>"
            strBody &= "<td align=right>" & CDbl(tb.Rows(i)("price").ToString).ToString("#,##0.00") & "</td>"
            strBody &= "<td align=right>" & HtmlText(tb.Rows(i)("qty").ToString) & "</td>"
            ' The line amount is recomputed here as qty times price instead of being read from
            ' money; qty 3 and price 120.50 give 361.50. CInt rounds a fractional quantity to the
            ' nearest integer, halves to the even number, before multiplying.
            strBody &= "<td align=right>" & (CInt(tb.Rows(i)("qty").ToString) * CDbl(tb.Rows(i)("price").ToString)).ToString("#,##0.00") & "</td>"
            strBody &= "</tr>"
        Next
        strBody &= "</table><br>"
        ' The grand total is row 0's sum column, not the sum of the line amounts above, followed
        ' by the thaibaht text in parentheses. The two figures agree only when the source sum
        ' matches the lines.
        strBody &= "รวมเป็นเงิน " & CDbl(tb.Rows(0)("sum").ToString).ToString("#,##0.00") & " บาท (" & tb.Rows(0)("thaibaht").ToString & ")<br><br>"
        strBody &= tb.Rows(0)("FOOTER").ToString & "<br>"
        strBody &= tb.Rows(0)("PATRON").ToString & "<br>"
        ' dposition, not position, is printed as the signer's title.
        strBody &= tb.Rows(0)("dposition").ToString & "<br>"
        strBody &= "<hr>WALAI AutoLib 3.0 "

        WebBrowser1.DocumentText = strBody
    End Sub

    ''' <summary>
    ''' Builds the order letter sent to the vendor address vdmail and addressed to the vendor
    ''' contact. It has a priced item table and a total taken from totalmoney. Vendor address, phone
    ''' and fax columns are copied onto the rows, but the HTML below prints only contact, subject,
    ''' body, items, total, footer, patron and position.
    ''' </summary>
    Private Sub OrderDoc(ByVal docDT As DataTable)
        strBody = ""
        Dim objDs As New DsDocument
        Dim tb As DataTable = objDs.Tables("dtOrder")
        Dim dt As New DataTable
        dt = docDT
        Dim sum As Double = 0
        For i As Integer = 0 To dt.Rows.Count - 1
            Dim newrows As DataRow = tb.NewRow
            newrows("no") = i + 1
            newrows("ordernumber") = dt.Rows(i)("ordernumber").ToString
            newrows("SUBJECT") = dt.Rows(i)("SUBJECT").ToString
            newrows("DOCNAME") = dt.Rows(i)("DOCNAME").ToString
            newrows("FOOTER") = dt.Rows(i)("FOOTER").ToString
            ' Unlike APVDoc, the body is copied without any token replacement.
            newrows("BODY") = "         " & dt.Rows(i)("BODY").ToString
            newrows("PATRON") = Replace(dt.Rows(i)("PATRON").ToString, "[OFFICER]", objClass.GetUserNameByOfficerid(Member.Users.UserID))
            newrows("position") = Replace(dt.Rows(i)("position").ToString, "[LOCATION]", objClass.GetLocationName(LibConfig.LocationID))
            newrows("itemTitle") = dt.Rows(i)("itemTitle").ToString
            newrows("isbn") = dt.Rows(i)("isbn").ToString
            newrows("qty") = dt.Rows(i)("qty").ToString
            newrows("price") = dt.Rows(i)("price").ToString
            newrows("totalmoney") = dt.Rows(i)("totalmoney").ToString
            newrows("serverdate") = dt.Rows(i)("serverdate").ToString
            ' Only orderid gets the number prefix; ordernumber is copied as it is.
            newrows("orderid") = no & dt.Rows(i)("orderid").ToString
            newrows("VDPROVINCE") = dt.Rows(i)("VDPROVINCE").ToString
            newrows("vdaddrth") = dt.Rows(i)("vdaddrth").ToString
            newrows("VDPOSTCODE") = dt.Rows(i)("VDPOSTCODE").ToString
            newrows("VDFAX") = dt.Rows(i)("VDFAX").ToString
            newrows("vdtel") = dt.Rows(i)("vdtel").ToString
            newrows("VDNAME") = dt.Rows(i)("VDNAME").ToString
            ' The contact name gets the localized docto prefix and is printed as the greeting
            ' line.
            newrows("VDCONTECTPERSON") = docto & dt.Rows(i)("VDCONTECTPERSON").ToString
            newrows("sumqty") = dt.Rows(i)("sumqty").ToString
            newrows("vdmail") = dt.Rows(i)("vdmail").ToString
            newrows("netprice") = dt.Rows(i)("netprice").ToString
            tb.Rows.Add(newrows)
        Next
        ' The recipient is the vendor address from row 0.
        txtTo.Text = tb.Rows(0)("vdmail").ToString
        txtFrom.Text = objClass.QuerySender
        strSubject = tb.Rows(0)("subject").ToString
        strBody = subject & tb.Rows(0)("subject").ToString & "<br>"
        strBody &= HtmlText(tb.Rows(0)("VDCONTECTPERSON").ToString) & "<br>"
        strBody &= "&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;" & tb.Rows(0)("body").ToString & "<br><br>"


        strBody &= "<table align=center style='font-face:ms san serif; font-size:14px' cellpadding=3 cellspacing=1 border=0>"
        strBody &= "<tr valign=top bgcolor='#c0c0c0'>"
        strBody &= "<td align=center><b>ลำดับ</b></td>"
        strBody &= "<td align=center><b>ชื่อเรื่อง/ชื่อผู้แต่ง</b></td>"
        strBody &= "<td align=center><b>ISN</b></td>"
        strBody &= "<td align=center><b>ราคา/เล่ม</b></td>"
        strBody &= "<td align=center><b>จำนวน</b></td>"
        strBody &= "<td align=center><b>จำนวนเงิน</b></td>"
        strBody &= "</tr>"

        For i As Integer = 0 To tb.Rows.Count - 1
            strBody &= "<tr valign=top bgcolor='#eeeeee'>"
            strBody &= "<td align=right>" & tb.Rows(i)("no").ToString & "</td>"
            strBody &= "<td>" & HtmlText(tb.Rows(i)("itemTitle").ToString) & "</td>"
            strBody &= "<td align=right>" & HtmlText(tb.Rows(i)("isbn").ToString) & "</td>"
            ' The price column shows price, while the amount cell two lines below multiplies qty
            ' by netprice. With price 200, netprice 180 and qty 2, the row shows 200.00 and
            ' 360.00.
            strBody &= "<td align=right>" & CDbl(tb.Rows(i)("price").ToString).ToString("#,##0.00") & "</td>"
            strBody &= "<td align=right>" & HtmlText(tb.Rows(i)("qty").ToString) & "</td>"
            strBody &= "<td align=right>" & (CInt(tb.Rows(i)("qty").ToString) * CDbl(tb.Rows(i)("netprice").ToString)).ToString("#,##0.00") & "</td>"
            strBody &= "</tr>"
        Next
        strBody &= "</table><br>"
        ' The total is row 0's totalmoney, formatted with two decimals; no thaibaht text is added
        ' here.
        strBody &= "รวมเป็นเงิน " & CDbl(tb.Rows(0)("totalmoney").ToString).ToString("#,##0.00") & " บาท<br><br>"
        strBody &= tb.Rows(0)("FOOTER").ToString & "<br>"
        strBody &= tb.Rows(0)("PATRON").ToString & "<br>"
        strBody &= tb.Rows(0)("POSITION").ToString & "<br>"
        strBody &= "<hr>WALAI AutoLib 3.0 "

        WebBrowser1.DocumentText = strBody
    End Sub

    ''' <summary>
    ''' Builds the quotation request sent to the vendor address vdmail. The source uses QT-prefixed
    ''' columns for subject, body, footer, signatory, position, phone and fax, and the item table
    ''' lists quantity without prices. It also stores the vendor id in mailVdid for SendMail.
    ''' </summary>
    Private Sub QuoDoc(ByVal docDT As DataTable)
        strBody = ""
        Dim objDs As New DsDocument
        Dim tb As DataTable = objDs.Tables("dtQuo")
        Dim dt As New DataTable
        dt = docDT
        Dim sum As Double = 0
        For i As Integer = 0 To dt.Rows.Count - 1
            Dim newrows As DataRow = tb.NewRow
            newrows("no") = i + 1
            ' qtid gets the number prefix; qunumber is copied as it is.
            newrows("qtid") = no & dt.Rows(i)("qtid").ToString
            newrows("qunumber") = dt.Rows(i)("qunumber").ToString
            newrows("DOCNAME") = dt.Rows(i)("DOCNAME").ToString
            newrows("VDNAME") = dt.Rows(i)("VDNAME").ToString
            newrows("vdid") = dt.Rows(i)("vdid").ToString
            newrows("QTENDDATE") = dt.Rows(i)("QTENDDATE").ToString
            newrows("QTSUBJECT") = dt.Rows(i)("QTSUBJECT").ToString
            newrows("QTFOOTER") = dt.Rows(i)("QTFOOTER").ToString
            ' Like the other builders, the signatory and position templates get the [OFFICER] and
            ' [LOCATION] replacements here, under their QT column names.
            newrows("QTPATRON") = Replace(dt.Rows(i)("QTPATRON").ToString, "[OFFICER]", objClass.GetUserNameByOfficerid(Member.Users.UserID))
            newrows("QTPOSITION") = Replace(dt.Rows(i)("QTPOSITION").ToString, "[LOCATION]", objClass.GetLocationName(LibConfig.LocationID))
            newrows("QTTEL") = dt.Rows(i)("QTTEL").ToString
            newrows("QTFAX") = dt.Rows(i)("QTFAX").ToString
            newrows("VDPROVINCE") = dt.Rows(i)("VDPROVINCE").ToString
            newrows("vdaddrth") = dt.Rows(i)("vdaddrth").ToString
            newrows("VDPOSTCODE") = dt.Rows(i)("VDPOSTCODE").ToString
            newrows("VDFAX") = dt.Rows(i)("VDFAX").ToString
            newrows("vdtel") = dt.Rows(i)("vdtel").ToString
            newrows("VDNAME") = dt.Rows(i)("VDNAME").ToString
            newrows("VDCONTECTPERSON") = docto & dt.Rows(i)("VDCONTECTPERSON").ToString
            newrows("itemTitle") = dt.Rows(i)("itemTitle").ToString
            newrows("QTBODY") = "         " & dt.Rows(i)("QTBODY").ToString
            newrows("isbn") = dt.Rows(i)("isbn").ToString
            newrows("serverdate") = dt.Rows(i)("serverdate").ToString
            newrows("qty") = dt.Rows(i)("qty").ToString
            newrows("vdmail") = dt.Rows(i)("vdmail").ToString
            tb.Rows.Add(newrows)
        Next
        txtTo.Text = tb.Rows(0)("vdmail").ToString
        txtFrom.Text = objClass.QuerySender
        ' mailVdid is read from the source dt, not from tb; SendMail passes it on as vdid.
        mailVdid = dt.Rows(0)("vdid").ToString
        strSubject = tb.Rows(0)("QTSUBJECT").ToString
        strBody = subject & tb.Rows(0)("QTSUBJECT").ToString & "<br>"
        strBody &= HtmlText(tb.Rows(0)("VDCONTECTPERSON").ToString) & "<br>"
        ' The body comes from QTBODY with its nine leading spaces, which the &nbsp; run replaces
        ' visually.
        strBody &= "&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;" & tb.Rows(0)("QTBODY").ToString & "<br><br>"


        strBody &= "<table align=center style='font-face:ms san serif; font-size:14px' cellpadding=3 cellspacing=1 border=0>"
        strBody &= "<tr valign=top bgcolor='#c0c0c0'>"
        strBody &= "<td align=center><b>ลำดับ</b></td>"
        strBody &= "<td align=center><b>ชื่อเรื่อง/ชื่อผู้แต่ง</b></td>"
        strBody &= "<td align=center><b>ISN</b></td>"
        strBody &= "<td align=center><b>จำนวน</b></td>"
        strBody &= "</tr>"

        ' Four cells per row: number, encoded title, encoded ISBN and encoded quantity. The number
        ' of cells matches the four headers above.
        For i As Integer = 0 To tb.Rows.Count - 1
            strBody &= "<tr valign=top bgcolor='#eeeeee'>"
            strBody &= "<td align=right>" & tb.Rows(i)("no").ToString & "</td>"
            strBody &= "<td>" & HtmlText(tb.Rows(i)("itemTitle").ToString) & "</td>"
            strBody &= "<td align=right>" & HtmlText(tb.Rows(i)("isbn").ToString) & "</td>"
            strBody &= "<td align=right>" & HtmlText(tb.Rows(i)("qty").ToString) & "</td>"
            strBody &= "</tr>"
        Next
        strBody &= "</table><br>"
        strBody &= tb.Rows(0)("QTFOOTER").ToString & "<br>"
        strBody &= tb.Rows(0)("QTPATRON").ToString & "<br>"
        strBody &= tb.Rows(0)("QTPOSITION").ToString & "<br>"
        strBody &= "<hr>WALAI AutoLib 3.0 "

        WebBrowser1.DocumentText = strBody

    End Sub

    ''' <summary>
    ''' Builds a letter from dtCMP listing title, ISBN, year, edition and quantity, sends it to
    ''' vdmail and stores vdid in mailVdid. The source sg* columns are renamed to the table's
    ''' shorter names: isbn, year, edition and qty.
    ''' </summary>
    Private Sub CMPDoc(ByVal docDT As DataTable)
        strBody = ""
        Dim objDs As New DsDocument
        Dim tb As DataTable = objDs.Tables("dtCMP")
        Dim dt As New DataTable
        dt = docDT
        Dim sum As Double = 0
        For i As Integer = 0 To dt.Rows.Count - 1
            Dim newrows As DataRow = tb.NewRow
            newrows("no") = i + 1
            newrows("cmpid") = no & dt.Rows(i)("cmpid").ToString
            newrows("cmpsubject") = dt.Rows(i)("cmpsubject").ToString
            newrows("cmpto") = docto & dt.Rows(i)("cmpto").ToString
            newrows("cmpfooter") = dt.Rows(i)("cmpfooter").ToString
            newrows("cmpbody") = "         " & dt.Rows(i)("cmpbody").ToString
            newrows("cmppatron") = Replace(dt.Rows(i)("cmppatron").ToString, "[OFFICER]", objClass.GetUserNameByOfficerid(Member.Users.UserID))
            newrows("cmpposition") = Replace(dt.Rows(i)("cmpposition").ToString, "[LOCATION]", objClass.GetLocationName(LibConfig.LocationID))
            ' The source itemtitle is stored as title, and the render loop reads it under that
            ' name.
            newrows("title") = dt.Rows(i)("itemtitle").ToString
            newrows("isbn") = dt.Rows(i)("sgisbn").ToString
            newrows("year") = dt.Rows(i)("sgyear").ToString
            newrows("edition") = dt.Rows(i)("sgedition").ToString
            newrows("qty") = dt.Rows(i)("sgquantity").ToString
            newrows("serverdate") = dt.Rows(i)("serverdate").ToString
            newrows("docname") = dt.Rows(i)("docname").ToString
            newrows("vdid") = dt.Rows(i)("vdid").ToString
            newrows("vdmail") = dt.Rows(i)("vdmail").ToString
            tb.Rows.Add(newrows)
        Next
        txtTo.Text = tb.Rows(0)("vdmail").ToString
        txtFrom.Text = objClass.QuerySender
        ' The vendor id comes from the source row 0 and is sent as vdid.
        mailVdid = dt.Rows(0)("vdid").ToString
        strSubject = tb.Rows(0)("cmpsubject").ToString
        strBody = subject & tb.Rows(0)("cmpsubject").ToString & "<br>"
        strBody &= HtmlText(tb.Rows(0)("cmpto").ToString) & "<br>"
        ' Only one <br> follows the body here before the table, where the book-order builders use
        ' two.
        strBody &= "&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;" & tb.Rows(0)("cmpbody").ToString & "<br>"


        strBody &= "<table align=center style='font-face:ms san serif; font-size:14px' cellpadding=3 cellspacing=1 border=0>"
        strBody &= "<tr valign=top bgcolor='#c0c0c0'>"
        strBody &= "<td align=center><b>ลำดับ</b></td>"
        strBody &= "<td align=center><b>ชื่อเรื่อง/ชื่อผู้แต่ง</b></td>"
        strBody &= "<td align=center><b>ISN</b></td>"
        strBody &= "<td align=center><b>ปีพิมพ์</b></td>"
        strBody &= "<td align=center><b>ครั้งที่พิมพ์</b></td>"
        strBody &= "<td align=center><b>จำนวน</b></td>"
        strBody &= "</tr>"

        ' Six cells per row, all encoded except the number, matching the six headers above.
        For i As Integer = 0 To tb.Rows.Count - 1
            strBody &= "<tr valign=top bgcolor='#eeeeee'>"
            strBody &= "<td align=right>" & tb.Rows(i)("no").ToString & "</td>"
            strBody &= "<td>" & HtmlText(tb.Rows(i)("title").ToString) & "</td>"
            strBody &= "<td align=right>" & HtmlText(tb.Rows(i)("isbn").ToString) & "</td>"
            strBody &= "<td align=right>" & HtmlText(tb.Rows(i)("year").ToString) & "</td>"
            strBody &= "<td align=right>" & HtmlText(tb.Rows(i)("edition").ToString) & "</td>"
            strBody &= "<td align=right>" & HtmlText(tb.Rows(i)("qty").ToString) & "</td>"
            strBody &= "</tr>"
        Next
        strBody &= "</table><br>"
        strBody &= tb.Rows(0)("cmpfooter").ToString & "<br>"
        strBody &= tb.Rows(0)("cmppatron").ToString & "<br>"
        strBody &= tb.Rows(0)("cmpposition").ToString & "<br>"
        strBody &= "<hr>WALAI AutoLib 3.0 "

        WebBrowser1.DocumentText = strBody

    End Sub

    ''' <summary>
    ''' Produces the same output as CMPDoc by writing thk* source columns into the cmp* columns of
    ''' dtCMP, so everything after the loop is identical to CMPDoc. The source must provide thkid,
    ''' thksubject, thkto, thkfooter, thkbody, thkpatron and thkposition together with the sg* item
    ''' columns, itemtitle, vdid and vdmail.
    ''' </summary>
    Private Sub THKDoc(ByVal docDT As DataTable)
        strBody = ""
        Dim objDs As New DsDocument
        ' The rest of the method reads dtCMP's column names, not the source's.
        Dim tb As DataTable = objDs.Tables("dtCMP")
        Dim dt As New DataTable
        dt = docDT
        Dim sum As Double = 0
        For i As Integer = 0 To dt.Rows.Count - 1
            Dim newrows As DataRow = tb.NewRow
            newrows("no") = i + 1
            ' thkid is stored under cmpid with the number prefix.
            newrows("cmpid") = no & dt.Rows(i)("thkid").ToString
            newrows("cmpsubject") = dt.Rows(i)("thksubject").ToString
            newrows("cmpto") = docto & dt.Rows(i)("thkto").ToString
            newrows("cmpfooter") = dt.Rows(i)("thkfooter").ToString
            newrows("cmpbody") = "         " & dt.Rows(i)("thkbody").ToString
            newrows("cmppatron") = Replace(dt.Rows(i)("thkpatron").ToString, "[OFFICER]", objClass.GetUserNameByOfficerid(Member.Users.UserID))
            newrows("cmpposition") = Replace(dt.Rows(i)("thkposition").ToString, "[LOCATION]", objClass.GetLocationName(LibConfig.LocationID))
            newrows("title") = dt.Rows(i)("itemtitle").ToString
            newrows("isbn") = dt.Rows(i)("sgisbn").ToString
            newrows("year") = dt.Rows(i)("sgyear").ToString
            newrows("edition") = dt.Rows(i)("sgedition").ToString
            newrows("qty") = dt.Rows(i)("sgquantity").ToString
            newrows("serverdate") = dt.Rows(i)("serverdate").ToString
            newrows("docname") = dt.Rows(i)("docname").ToString
            newrows("vdid") = dt.Rows(i)("vdid").ToString
            newrows("vdmail") = dt.Rows(i)("vdmail").ToString
            tb.Rows.Add(newrows)
        Next
        txtTo.Text = tb.Rows(0)("vdmail").ToString
        txtFrom.Text = objClass.QuerySender
        ' As in CMPDoc, the vendor id from the source row 0 is kept for SendMail.
        mailVdid = dt.Rows(0)("vdid").ToString
        strSubject = tb.Rows(0)("cmpsubject").ToString
        strBody = subject & tb.Rows(0)("cmpsubject").ToString & "<br>"
        strBody &= HtmlText(tb.Rows(0)("cmpto").ToString) & "<br>"
        strBody &= "&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;" & tb.Rows(0)("cmpbody").ToString & "<br>"


        strBody &= "<table align=center style='font-face:ms san serif; font-size:14px' cellpadding=3 cellspacing=1 border=0>"
        strBody &= "<tr valign=top bgcolor='#c0c0c0'>"
        strBody &= "<td align=center><b>ลำดับ</b></td>"
        strBody &= "<td align=center><b>ชื่อเรื่อง/ชื่อผู้แต่ง</b></td>"
        strBody &= "<td align=center><b>ISN</b></td>"
        strBody &= "<td align=center><b>ปีพิมพ์</b></td>"
        strBody &= "<td align=center><b>ครั้งที่พิมพ์</b></td>"
        strBody &= "<td align=center><b>จำนวน</b></td>"
        strBody &= "</tr>"

        ' Same cells as CMPDoc's loop, read from the cmp* columns filled above.
        For i As Integer = 0 To tb.Rows.Count - 1
            strBody &= "<tr valign=top bgcolor='#eeeeee'>"
            strBody &= "<td align=right>" & tb.Rows(i)("no").ToString & "</td>"
            strBody &= "<td>" & HtmlText(tb.Rows(i)("title").ToString) & "</td>"
            strBody &= "<td align=right>" & HtmlText(tb.Rows(i)("isbn").ToString) & "</td>"
            strBody &= "<td align=right>" & HtmlText(tb.Rows(i)("year").ToString) & "</td>"
            strBody &= "<td align=right>" & HtmlText(tb.Rows(i)("edition").ToString) & "</td>"
            strBody &= "<td align=right>" & HtmlText(tb.Rows(i)("qty").ToString) & "</td>"
            strBody &= "</tr>"
        Next
        strBody &= "</table><br>"
        strBody &= tb.Rows(0)("cmpfooter").ToString & "<br>"
        strBody &= tb.Rows(0)("cmppatron").ToString & "<br>"
        strBody &= tb.Rows(0)("cmpposition").ToString & "<br>"
        strBody &= "<hr>WALAI AutoLib 3.0 "

        WebBrowser1.DocumentText = strBody

    End Sub
    ''' <summary>
    ''' Builds a letter with the same table, mapping and output as APVDoc: approver address, [qty]
    ''' filled from sumQTY, priced lines, and a total with thaibaht text. EmailType crt selects it.
    ''' </summary>
    Private Sub CRTDoc(ByVal docDT As DataTable)
        strBody = ""
        Dim objDs As New DsDocument
        Dim tb As DataTable = objDs.Tables("dtApprove")
        Dim dt As New DataTable
        dt = docDT
        Dim sum As Double = 0
        For i As Integer = 0 To dt.Rows.Count - 1
            Dim newrows As DataRow = tb.NewRow
            ' As in APVDoc, upid ends up holding the last row's value.
            upid = dt.Rows(i)("upid").ToString
            newrows("no") = i + 1
            newrows("apporno") = no & dt.Rows(i)("apporno").ToString
            newrows("approver") = dt.Rows(i)("approver").ToString
            newrows("subject") = dt.Rows(i)("subject").ToString
            newrows("docname") = dt.Rows(i)("docname").ToString

            newrows("body") = "         " & Replace(dt.Rows(i)("body").ToString, "[qty]", dt.Rows(i)("sumQTY").ToString)
            newrows("footer") = dt.Rows(i)("footer").ToString
            newrows("patron") = Replace(dt.Rows(i)("patron").ToString, "[OFFICER]", objClass.GetUserNameByOfficerid(Member.Users.UserID))
            newrows("position") = Replace(dt.Rows(i)("position").ToString, "[LOCATION]", objClass.GetLocationName(LibConfig.LocationID))
            newrows("itemtitle") = dt.Rows(i)("itemtitle").ToString
            newrows("qty") = dt.Rows(i)("qty").ToString
            newrows("price") = dt.Rows(i)("price").ToString
            newrows("money") = dt.Rows(i)("money").ToString
            newrows("officer") = dt.Rows(i)("officer").ToString
            newrows("serverdate") = dt.Rows(i)("serverdate").ToString

            ' As in APVDoc, thaibaht is computed per row and only row 0's text is printed.
            newrows("thaibaht") = objClass.thaibaht(CDbl(dt.Rows(i)("sum").ToString))
            newrows("docto") = docto & dt.Rows(i)("approver").ToString
            newrows("apvmail") = dt.Rows(i)("apvmail").ToString
            newrows("dposition") = Replace(dt.Rows(i)("dposition").ToString, "[LOCATION]", objClass.GetLocationName(LibConfig.LocationID))
            newrows("isbn") = dt.Rows(i)("isbn").ToString
            newrows("sum") = dt.Rows(i)("sum").ToString
            newrows("sumqty") = dt.Rows(i)("sumqty").ToString

            tb.Rows.Add(newrows)
        Next
        txtTo.Text = tb.Rows(0)("apvmail").ToString
        txtFrom.Text = objClass.QuerySender
        strSubject = tb.Rows(0)("subject").ToString
        strBody = subject & tb.Rows(0)("subject").ToString & "<br>"
        strBody &= HtmlText(tb.Rows(0)("docto").ToString) & "<br>"
        strBody &= "&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;" & tb.Rows(0)("body").ToString & "<br><br>"


        strBody &= "<table align=center style='font-face:ms san serif; font-size:14px' cellpadding=3 cellspacing=1 border=0>"
        strBody &= "<tr valign=top bgcolor='#c0c0c0'>"
        strBody &= "<td align=center><b>ลำดับ</b></td>"
        strBody &= "<td align=center><b>ชื่อเรื่อง/ชื่อผู้แต่ง</b></td>"
        strBody &= "<td align=center><b>ISN</b></td>"
        strBody &= "<td align=center><b>ราคา/เล่ม</b></td>"
        strBody &= "<td align=center><b>จำนวน</b></td>"
        strBody &= "<td align=center><b>จำนวนเงิน</b></td>"
        strBody &= "</tr>"

        For i As Integer = 0 To tb.Rows.Count - 1
            strBody &= "<tr valign=top bgcolor='#eeeeee'>"
            strBody &= "<td align=right>" & tb.Rows(i)("no").ToString & "</td>"
            strBody &= "<td>" & HtmlText(tb.Rows(i)("itemTitle").ToString) & "</td>"
            strBody &= "<td align=right>" & HtmlText(tb.Rows(i)("isbn").ToString) & "</td>"
            strBody &= "<td align=right>" & CDbl(tb.Rows(i)("price").ToString).ToString("#,##0.00") & "</td>"
            strBody &= "<td align=right>" & HtmlText(tb.Rows(i)("qty").ToString) & "</td>"
            ' The line amount is qty times price: qty 4 at 99.75 gives 399.00.
            strBody &= "<td align=right>" & (CInt(tb.Rows(i)("qty").ToString) * CDbl(tb.Rows(i)("price").ToString)).ToString("#,##0.00") & "</td>"
            strBody &= "</tr>"
        Next
        strBody &= "</table><br>"
        ' The total is row 0's sum column, not the sum of the line amounts.
        strBody &= "รวมเป็นเงิน " & CDbl(tb.Rows(0)("sum").ToString).ToString("#,##0.00") & " บาท (" & tb.Rows(0)("thaibaht").ToString & ")<br><br>"
        strBody &= tb.Rows(0)("FOOTER").ToString & "<br>"
        strBody &= tb.Rows(0)("PATRON").ToString & "<br>"
        strBody &= tb.Rows(0)("dposition").ToString & "<br>"
        strBody &= "<hr>WALAI AutoLib 3.0 "

        WebBrowser1.DocumentText = strBody
    End Sub

    ''' <summary>
    ''' Builds a letter about electronic database items, sent to the vendor address vdmail and
    ''' addressed to the vendor contact, listing title, description and price. Unlike the book
    ''' builders, the header lines read the source dt directly. patron is copied without an
    ''' [OFFICER] replacement.
    ''' </summary>
    Private Sub EDBOrderDoc(ByVal docDT As DataTable)
        strBody = ""
        Dim objDs As New DsDocument
        ' dtEDBTrialDoc is shared by the four database builders; each fills a different subset of
        ' its columns.
        Dim tb As DataTable = objDs.Tables("dtEDBTrialDoc")
        Dim dt As New DataTable
        dt = docDT
        Dim sum As Double = 0
        For i As Integer = 0 To dt.Rows.Count - 1
            Dim newrows As DataRow = tb.NewRow
            newrows("no") = i + 1
            ' The document number comes from EDBORNUMBER and gets the localized prefix.
            newrows("docno") = no & dt.Rows(i)("EDBORNUMBER").ToString
            newrows("approver") = dt.Rows(i)("approver").ToString
            newrows("subject") = dt.Rows(i)("subject").ToString
            newrows("docname") = dt.Rows(i)("docname").ToString
            newrows("body") = dt.Rows(i)("body").ToString
            newrows("footer") = dt.Rows(i)("footer").ToString
            newrows("patron") = dt.Rows(i)("patron").ToString
            newrows("position") = Replace(dt.Rows(i)("position").ToString, "[LOCATION]", objClass.GetLocationName(LibConfig.LocationID))
            newrows("edblink") = dt.Rows(i)("edblink").ToString
            newrows("edbtitle") = dt.Rows(i)("edbtitle").ToString
            newrows("edbdescription") = dt.Rows(i)("edbdescription").ToString
            ' The price is stored in tb already formatted, so 1234.5 is stored as "1,234.50". The
            ' render loop parses it back with CDbl, so the text must parse under the current
            ' culture's separators.
            newrows("edbprice") = CDbl(dt.Rows(i)("edbprice").ToString).ToString("#,##0.00")
            newrows("officer") = dt.Rows(i)("officer").ToString
            newrows("serverdate") = dt.Rows(i)("serverdate").ToString
            newrows("docto") = docto & dt.Rows(i)("approver").ToString
            newrows("approverposition") = dt.Rows(i)("approverposition").ToString
            newrows("vdcontact") = docto & dt.Rows(i)("VDCONTECTPERSON").ToString
            newrows("vdaddress") = "ที่อยู่ : " & dt.Rows(i)("vdaddress").ToString
            newrows("vdprovince") = dt.Rows(i)("province").ToString
            newrows("vdpostcode") = dt.Rows(i)("vdpostcode").ToString
            ' An empty fax becomes the label followed by a dash instead of an empty value; phone
            ' gets the same treatment below.
            If dt.Rows(i)("VDFAX").ToString <> "" Then
                newrows("VDFAX") = "โทรสาร : " & dt.Rows(i)("VDFAX").ToString
            Else
                newrows("VDFAX") = "โทรสาร : -"
            End If


            If dt.Rows(i)("vdtel").ToString <> "" Then
                newrows("vdtel") = "โทรศัพท์ : " & dt.Rows(i)("vdtel").ToString
            Else
                newrows("vdtel") = "โทรศัพท์ : -"
            End If

            newrows("vendor") = dt.Rows(i)("vendor").ToString

            tb.Rows.Add(newrows)
        Next
        ' The recipient is read from the source dt's vdmail, so tb needs no address column.
        txtTo.Text = dt.Rows(0)("vdmail").ToString
        txtFrom.Text = objClass.QuerySender
        strSubject = dt.Rows(0)("subject").ToString
        strBody = subject & dt.Rows(0)("subject").ToString & "<br>"
        ' docto sits outside HtmlText here and only the contact name is encoded, whereas the book
        ' builders encode the prefixed value.
        strBody &= docto & HtmlText(dt.Rows(0)("VDCONTECTPERSON").ToString) & "<br>"
        strBody &= "&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;" & dt.Rows(0)("body").ToString & "<br><br>"


        strBody &= "<table align=center style='font-face:ms san serif; font-size:14px' cellpadding=3 cellspacing=1 border=0>"
        strBody &= "<tr valign=top bgcolor='#c0c0c0'>"
        strBody &= "<td align=center><b>ลำดับ</b></td>"
        strBody &= "<td align=center><b>ชื่อฐานข้อมูลอิเล็กทรอนิกส์</b></td>"
        strBody &= "<td align=center><b>รายละเอียด</b></td>"
        strBody &= "<td align=center><b>ราคา</b></td>"
        strBody &= "</tr>"

        ' Four cells per row: number, encoded title, encoded description and the reformatted
        ' price.
        For i As Integer = 0 To tb.Rows.Count - 1
            strBody &= "<tr valign=top bgcolor='#eeeeee'>"
            strBody &= "<td align=right>" & tb.Rows(i)("no").ToString & "</td>"
            strBody &= "<td>" & HtmlText(tb.Rows(i)("edbtitle").ToString) & "</td>"
            strBody &= "<td>" & HtmlText(tb.Rows(i)("edbdescription").ToString) & "</td>"
            ' This parses the "#,##0.00" text stored above and formats it again; for a parsable
            ' value the output is the same as the stored text.
            strBody &= "<td align=right>" & CDbl(tb.Rows(i)("edbprice").ToString).ToString("#,##0.00") & "</td>"
            strBody &= "</tr>"
        Next
        strBody &= "</table><br>"
        strBody &= tb.Rows(0)("FOOTER").ToString & "<br>"
        strBody &= tb.Rows(0)("PATRON").ToString & "<br>"
        strBody &= tb.Rows(0)("POSITION").ToString & "<br>"
        strBody &= "<hr>WALAI AutoLib 3.0 "

        WebBrowser1.DocumentText = strBody
    End Sub


    ''' <summary>
    ''' Same table and row mapping as EDBOrderDoc, but sent to the source column email and addressed
    ''' to the approver instead of the vendor contact.
    ''' </summary>
    Private Sub EDBAPVOrderDoc(ByVal docDT As DataTable)
        strBody = ""
        Dim objDs As New DsDocument
        Dim tb As DataTable = objDs.Tables("dtEDBTrialDoc")
        Dim dt As New DataTable
        dt = docDT
        Dim sum As Double = 0
        For i As Integer = 0 To dt.Rows.Count - 1
            Dim newrows As DataRow = tb.NewRow
            newrows("no") = i + 1
            newrows("docno") = no & dt.Rows(i)("EDBORNUMBER").ToString
            newrows("approver") = dt.Rows(i)("approver").ToString
            newrows("subject") = dt.Rows(i)("subject").ToString
            newrows("docname") = dt.Rows(i)("docname").ToString
            newrows("body") = dt.Rows(i)("body").ToString
            newrows("footer") = dt.Rows(i)("footer").ToString
            newrows("patron") = dt.Rows(i)("patron").ToString
            newrows("position") = Replace(dt.Rows(i)("position").ToString, "[LOCATION]", objClass.GetLocationName(LibConfig.LocationID))
            newrows("edblink") = dt.Rows(i)("edblink").ToString
            newrows("edbtitle") = dt.Rows(i)("edbtitle").ToString
            newrows("edbdescription") = dt.Rows(i)("edbdescription").ToString
            newrows("edbprice") = CDbl(dt.Rows(i)("edbprice").ToString).ToString("#,##0.00")
            newrows("officer") = dt.Rows(i)("officer").ToString
            newrows("serverdate") = dt.Rows(i)("serverdate").ToString
            newrows("docto") = docto & dt.Rows(i)("approver").ToString
            newrows("approverposition") = dt.Rows(i)("approverposition").ToString
            newrows("vdcontact") = docto & dt.Rows(i)("VDCONTECTPERSON").ToString
            newrows("vdaddress") = "ที่อยู่ : " & dt.Rows(i)("vdaddress").ToString
            newrows("vdprovince") = dt.Rows(i)("province").ToString
            newrows("vdpostcode") = dt.Rows(i)("vdpostcode").ToString
            If dt.Rows(i)("VDFAX").ToString <> "" Then
                newrows("VDFAX") = "โทรสาร : " & dt.Rows(i)("VDFAX").ToString
            Else
                newrows("VDFAX") = "โทรสาร : -"
            End If


            If dt.Rows(i)("vdtel").ToString <> "" Then
                newrows("vdtel") = "โทรศัพท์ : " & dt.Rows(i)("vdtel").ToString
            Else
                newrows("vdtel") = "โทรศัพท์ : -"
            End If

            newrows("vendor") = dt.Rows(i)("vendor").ToString

            tb.Rows.Add(newrows)
        Next
        ' The recipient column here is email, not vdmail.
        txtTo.Text = dt.Rows(0)("email").ToString
        txtFrom.Text = objClass.QuerySender
        strSubject = dt.Rows(0)("subject").ToString
        strBody = subject & dt.Rows(0)("subject").ToString & "<br>"
        ' The greeting names the approver, encoded, with docto outside the encoding.
        strBody &= docto & HtmlText(dt.Rows(0)("approver").ToString) & "<br>"
        strBody &= "&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;" & dt.Rows(0)("body").ToString & "<br><br>"


        strBody &= "<table align=center style='font-face:ms san serif; font-size:14px' cellpadding=3 cellspacing=1 border=0>"
        strBody &= "<tr valign=top bgcolor='#c0c0c0'>"
        strBody &= "<td align=center><b>ลำดับ</b></td>"
        strBody &= "<td align=center><b>ชื่อฐานข้อมูลอิเล็กทรอนิกส์</b></td>"
        strBody &= "<td align=center><b>รายละเอียด</b></td>"
        strBody &= "<td align=center><b>ราคา</b></td>"
        strBody &= "</tr>"

        For i As Integer = 0 To tb.Rows.Count - 1
            strBody &= "<tr valign=top bgcolor='#eeeeee'>"
            strBody &= "<td align=right>" & tb.Rows(i)("no").ToString & "</td>"
            strBody &= "<td>" & HtmlText(tb.Rows(i)("edbtitle").ToString) & "</td>"
            strBody &= "<td>" & HtmlText(tb.Rows(i)("edbdescription").ToString) & "</td>"
            strBody &= "<td align=right>" & CDbl(tb.Rows(i)("edbprice").ToString).ToString("#,##0.00") & "</td>"
            strBody &= "</tr>"
        Next
        strBody &= "</table><br>"
        strBody &= tb.Rows(0)("FOOTER").ToString & "<br>"
        strBody &= tb.Rows(0)("PATRON").ToString & "<br>"
        strBody &= tb.Rows(0)("POSITION").ToString & "<br>"
        strBody &= "<hr>WALAI AutoLib 3.0 "

        WebBrowser1.DocumentText = strBody
    End Sub

    ''' <summary>
    ''' Runs for both edbapvrenew and edbrenew. The output matches EDBAPVOrderDoc, except that the
    ''' number comes from EDBRNNUMBER and upid is captured from the rows.
    ''' </summary>
    Private Sub EDBAPVRenewDoc(ByVal docDT As DataTable)
        strBody = ""
        Dim objDs As New DsDocument
        Dim tb As DataTable = objDs.Tables("dtEDBTrialDoc")
        Dim dt As New DataTable
        dt = docDT
        Dim sum As Double = 0
        For i As Integer = 0 To dt.Rows.Count - 1
            Dim newrows As DataRow = tb.NewRow
            upid = dt.Rows(i)("upid").ToString
            newrows("no") = i + 1
            newrows("docno") = no & dt.Rows(i)("EDBRNNUMBER").ToString
            newrows("approver") = dt.Rows(i)("approver").ToString
            ' The stored subject gets the label prefix, but strSubject and the first body line
            ' read dt's subject. The label therefore appears once in the body and not in the mail
            ' subject.
            newrows("subject") = subject & dt.Rows(i)("subject").ToString
            newrows("docname") = dt.Rows(i)("docname").ToString
            newrows("body") = dt.Rows(i)("body").ToString
            newrows("footer") = dt.Rows(i)("footer").ToString
            newrows("patron") = dt.Rows(i)("patron").ToString
            newrows("position") = Replace(dt.Rows(i)("position").ToString, "[LOCATION]", objClass.GetLocationName(LibConfig.LocationID))
            newrows("edblink") = dt.Rows(i)("edblink").ToString
            newrows("edbtitle") = dt.Rows(i)("edbtitle").ToString
            newrows("edbdescription") = dt.Rows(i)("edbdescription").ToString
            newrows("edbprice") = CDbl(dt.Rows(i)("edbprice").ToString).ToString("#,##0.00")
            newrows("officer") = dt.Rows(i)("officer").ToString
            newrows("serverdate") = dt.Rows(i)("serverdate").ToString
            newrows("docto") = docto & dt.Rows(i)("approver").ToString
            newrows("approverposition") = dt.Rows(i)("approverposition").ToString
            newrows("vdcontact") = docto & dt.Rows(i)("VDCONTECTPERSON").ToString
            newrows("vdaddress") = "ที่อยู่ : " & dt.Rows(i)("vdaddress").ToString
            newrows("vdprovince") = dt.Rows(i)("province").ToString
            newrows("vdpostcode") = dt.Rows(i)("vdpostcode").ToString
            If dt.Rows(i)("VDFAX").ToString <> "" Then
                newrows("VDFAX") = "โทรสาร : " & dt.Rows(i)("VDFAX").ToString
            Else
                newrows("VDFAX") = "โทรสาร : -"
            End If


            If dt.Rows(i)("vdtel").ToString <> "" Then
                newrows("vdtel") = "โทรศัพท์ : " & dt.Rows(i)("vdtel").ToString
            Else
                newrows("vdtel") = "โทรศัพท์ : -"
            End If

            newrows("vendor") = dt.Rows(i)("vendor").ToString

            tb.Rows.Add(newrows)
        Next
        ' The recipient is the source column email from row 0.
        txtTo.Text = dt.Rows(0)("email").ToString
        txtFrom.Text = objClass.QuerySender
        strSubject = dt.Rows(0)("subject").ToString
        strBody = subject & dt.Rows(0)("subject").ToString & "<br>"
        strBody &= docto & HtmlText(dt.Rows(0)("approver").ToString) & "<br>"
        strBody &= "&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;" & dt.Rows(0)("body").ToString & "<br><br>"


        strBody &= "<table align=center style='font-face:ms san serif; font-size:14px' cellpadding=3 cellspacing=1 border=0>"
        strBody &= "<tr valign=top bgcolor='#c0c0c0'>"
        strBody &= "<td align=center><b>ลำดับ</b></td>"
        strBody &= "<td align=center><b>ชื่อฐานข้อมูลอิเล็กทรอนิกส์</b></td>"
        strBody &= "<td align=center><b>รายละเอียด</b></td>"
        strBody &= "<td align=center><b>ราคา</b></td>"
        strBody &= "</tr>"

        For i As Integer = 0 To tb.Rows.Count - 1
            strBody &= "<tr valign=top bgcolor='#eeeeee'>"
            strBody &= "<td align=right>" & tb.Rows(i)("no").ToString & "</td>"
            strBody &= "<td>" & HtmlText(tb.Rows(i)("edbtitle").ToString) & "</td>"
            strBody &= "<td>" & HtmlText(tb.Rows(i)("edbdescription").ToString) & "</td>"
            strBody &= "<td align=right>" & CDbl(tb.Rows(i)("edbprice").ToString).ToString("#,##0.00") & "</td>"
            strBody &= "</tr>"
        Next
        strBody &= "</table><br>"
        strBody &= tb.Rows(0)("FOOTER").ToString & "<br>"
        strBody &= tb.Rows(0)("PATRON").ToString & "<br>"
        strBody &= tb.Rows(0)("POSITION").ToString & "<br>"
        strBody &= "<hr>WALAI AutoLib 3.0 "

        WebBrowser1.DocumentText = strBody
    End Sub

    ''' <summary>
    ''' Builds the trial letter from rows numbered by EDBTRNUMBER and sends it to vdmail, while the
    ''' greeting line names the approver. It copies fewer columns than the other database builders:
    ''' no link, vendor contact, address, phone or fax.
    ''' </summary>
    Private Sub EDBTrialVendor(ByVal docDT As DataTable)
        strBody = ""
        Dim objDs As New DsDocument
        Dim tb As DataTable = objDs.Tables("dtEDBTrialDoc")
        Dim dt As New DataTable
        dt = docDT
        Dim sum As Double = 0
        For i As Integer = 0 To dt.Rows.Count - 1
            Dim newrows As DataRow = tb.NewRow
            upid = dt.Rows(i)("upid").ToString
            newrows("no") = i + 1
            ' The number comes from EDBTRNUMBER with the localized prefix.
            newrows("docno") = no & dt.Rows(i)("EDBTRNUMBER").ToString
            newrows("approver") = dt.Rows(i)("approver").ToString
            newrows("subject") = subject & dt.Rows(i)("subject").ToString
            newrows("docname") = dt.Rows(i)("docname").ToString
            newrows("body") = dt.Rows(i)("body").ToString
            newrows("footer") = dt.Rows(i)("footer").ToString
            newrows("patron") = dt.Rows(i)("patron").ToString
            newrows("position") = Replace(dt.Rows(i)("position").ToString, "[LOCATION]", objClass.GetLocationName(LibConfig.LocationID))
            newrows("edbtitle") = dt.Rows(i)("edbtitle").ToString
            newrows("edbdescription") = dt.Rows(i)("edbdescription").ToString
            newrows("edbprice") = CDbl(dt.Rows(i)("edbprice").ToString).ToString("#,##0.00")
            newrows("officer") = dt.Rows(i)("officer").ToString
            newrows("serverdate") = dt.Rows(i)("serverdate").ToString
            newrows("docto") = docto & dt.Rows(i)("approver").ToString
            newrows("approverposition") = dt.Rows(i)("approverposition").ToString

            tb.Rows.Add(newrows)
        Next
        ' The mail goes to vdmail even though the greeting below addresses the approver.
        txtTo.Text = dt.Rows(0)("vdmail").ToString
        txtFrom.Text = objClass.QuerySender
        strSubject = dt.Rows(0)("subject").ToString
        strBody = subject & dt.Rows(0)("subject").ToString & "<br>"
        ' As in the other database builders, the body and footer lines come straight from the
        ' source and tb supplies the item rows.
        strBody &= docto & HtmlText(dt.Rows(0)("approver").ToString) & "<br>"
        strBody &= "&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;" & dt.Rows(0)("body").ToString & "<br><br>"


        strBody &= "<table align=center style='font-face:ms san serif; font-size:14px' cellpadding=3 cellspacing=1 border=0>"
        strBody &= "<tr valign=top bgcolor='#c0c0c0'>"
        strBody &= "<td align=center><b>ลำดับ</b></td>"
        strBody &= "<td align=center><b>ชื่อฐานข้อมูลอิเล็กทรอนิกส์</b></td>"
        strBody &= "<td align=center><b>รายละเอียด</b></td>"
        strBody &= "<td align=center><b>ราคา</b></td>"
        strBody &= "</tr>"

        For i As Integer = 0 To tb.Rows.Count - 1
            strBody &= "<tr valign=top bgcolor='#eeeeee'>"
            strBody &= "<td align=right>" & tb.Rows(i)("no").ToString & "</td>"
            strBody &= "<td>" & HtmlText(tb.Rows(i)("edbtitle").ToString) & "</td>"
            strBody &= "<td>" & HtmlText(tb.Rows(i)("edbdescription").ToString) & "</td>"
            strBody &= "<td align=right>" & CDbl(tb.Rows(i)("edbprice").ToString).ToString("#,##0.00") & "</td>"
            strBody &= "</tr>"
        Next
        strBody &= "</table><br>"
        strBody &= tb.Rows(0)("FOOTER").ToString & "<br>"
        strBody &= tb.Rows(0)("PATRON").ToString & "<br>"
        strBody &= tb.Rows(0)("POSITION").ToString & "<br>"
        strBody &= "<hr>WALAI AutoLib 3.0 "

        WebBrowser1.DocumentText = strBody
    End Sub

    ''' <summary>
    ''' Replaces the attachment text with the single chosen path, discarding anything btnAdd
    ''' appended; m_arAttachment keeps its entries. dlgOpen is not reset here, so options left by an
    ''' earlier btnAdd, such as Multiselect, still apply, and FileName returns the first selected
    ''' file.
    ''' </summary>
    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        If dlgOpen.ShowDialog = Windows.Forms.DialogResult.OK Then
            txtAttach.Text = dlgOpen.FileName
        End If
    End Sub

    ''' <summary>
    ''' Checks that both address boxes contain text, asks for confirmation, then sends. Success
    ''' closes the form with DialogResult.OK and _SendStatus 1; failure closes it with
    ''' DialogResult.Retry and _SendStatus 0. Answering No leaves the form open and unchanged.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' Only emptiness is checked here; the address format is left to the mail object. Focus
        ' moves to the empty box so the user can fill it.
        If txtTo.TextLength = 0 Then
            MessageBox.Show(getMessage("โปรดระบุอีเมลผู้รับ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            txtTo.Select()
            Exit Sub
        End If
        If txtFrom.TextLength = 0 Then
            MessageBox.Show(getMessage("โปรดระบุอีเมลผู้ส่ง"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            txtFrom.Select()
            Exit Sub
        End If

        ' The prompt text goes through getMessage, as do the warnings above.
        If MessageBox.Show(getMessage("ยืนยันการส่งอีเมลหรือไม่"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            ' SendMail has already shown its own success or error message before returning.
            If SendMail() = True Then
                _SendStatus = 1
                Me.DialogResult = Windows.Forms.DialogResult.OK
                Me.Close()
            Else
                _SendStatus = 0
                Me.DialogResult = Windows.Forms.DialogResult.Retry
                Me.Close()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Copies the addresses, subject and HTML body into a new mail object, along with the fixed
    ''' module id, the user and vendor ids and the attachment list, then calls Send. It returns True
    ''' only when Send reports success. A False result shows the object's errormsg, and an exception
    ''' raised in the Try block is caught and its message shown; both cases return False.
    ''' </summary>
    Private Function SendMail() As Boolean
        Try
            Dim objMail As New BelsaVik.SendMail
            objMail.mailfrom = txtFrom.Text
            objMail.mailto = txtTo.Text
            objMail.mailsubject = strSubject
            objMail.mailbody = strBody
            ' A fixed module id is sent with every mail from this form.
            objMail.moduleid = "06"
            objMail.userid = mailUserid
            objMail.vdid = mailVdid
            ' Whitespace-only text means no attachments are set. A trailing semicolon, such as the
            ' one btnAdd leaves after its last path, is cut off: "a.pdf;b.pdf;" becomes
            ' "a.pdf;b.pdf". Only one final character is removed, and EndsWith runs on the
            ' untrimmed text.
            If txtAttach.Text.Trim <> "" Then
                If txtAttach.Text.EndsWith(";") Then
                    objMail.attachments = Mid(txtAttach.Text, 1, Len(txtAttach.Text) - 1)
                Else
                    objMail.attachments = txtAttach.Text
                End If
            End If

            ' Send is called with True, and its Boolean result decides the return value.
            If objMail.Send(True) Then
                MessageBox.Show(getMessage("ส่งอีเมลเรียบร้อย"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return True
            Else
                ' After the error text is shown, control falls through to Return False.
                MessageBox.Show(objMail.errormsg, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            Return False
        Catch ex As Exception
            MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Closes without sending. DialogResult is OK here, as after a successful send, so _SendStatus
    ''' 0 is what marks the cancel.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        _SendStatus = 0
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' Lets the user pick one or more existing files and appends each path to both m_arAttachment
    ''' and txtAttach, with a semicolon after each. Repeated use accumulates: picking a.pdf, then
    ''' b.pdf, leaves "a.pdf;b.pdf;".
    ''' </summary>
    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        ' Reset clears options and selections from any earlier use of dlgOpen, including
        ' btnBrowse, before the options below are applied.
        dlgOpen.Reset()
        dlgOpen.Multiselect = True
        dlgOpen.CheckFileExists = True
        dlgOpen.CheckPathExists = True
        ' Cancelling the dialog leaves both the text box and the list unchanged.
        If dlgOpen.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
        Dim mydlg As String()
        Dim s As String
        Dim nSize As Integer
        Dim i As Integer = 0
        ' FileNames holds every selected path, in the order the dialog returns them.
        mydlg = dlgOpen.FileNames
        nSize = mydlg.Length
        For i = 0 To nSize - 1

            m_arAttachment.Add(mydlg(i))
            s = mydlg(i)
            ' The separator is appended after every path, so the text ends with ";" once at least
            ' one file has been added; SendMail removes that final character.
            txtAttach.Text &= s
            txtAttach.Text &= ";"
        Next

    End Sub

    ''' <summary>
    ''' Empties both the list and the text box, so a following send carries no attachments.
    ''' </summary>
    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click
        m_arAttachment.Clear()
        txtAttach.Text = ""
    End Sub

End Class
