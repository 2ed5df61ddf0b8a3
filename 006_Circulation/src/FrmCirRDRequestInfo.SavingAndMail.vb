' Loads a request's item rows into the item grid, totals their fees and shows the payment state,
' then sets which delivery, item and action controls can be used, based on the delivery type
' (ddTypeid) and the request's process code (rqcurrentprocess). The save functions read the grid
' and form fields back into ReqItemData and NDDRequestData objects and pass them to rd's update
' calls. SavePayRequest records a payment, and when rd reports "incorrecttotal" it runs
' SaveRequest and retries. sendmail fills an email template with the patron name, item titles and
' download link, then opens a send dialog. These steps share form fields (dtreqitem, dtrequest,
' ChangeFlagRequest, the control Tags), so ShowREQItem has to run before CheckDisplay and
' sendmail, which read what it sets.
Imports WaterMarkText
Imports BelsaVik
Imports System.Text.RegularExpressions
Imports System.ComponentModel

Partial Public Class FrmCirRDRequestInfo
    Inherits BelsaVik._inheritForm

    ''' <summary>
    ''' Fills the item grid from rd and the payment fields from the first row of dtrequest, so
    ''' dtrequest must already hold at least one row.
    ''' </summary>
    Private Sub ShowREQItem()
        Try
            Dim blnenable As Boolean = True
            Dim lstenablestate As New List(Of Integer)({2, 3})
            ' The flag passed to rd is False when the request is in process 2 or 3 and True
            ' otherwise; for example, rqcurrentprocess = 3 gives False.
            blnenable = If(lstenablestate.Contains(rqcurrentprocess), False, True)
            dtreqitem = rd.GetItemsDetials(blnenable)
            ' On a Nothing result it shows a code built as "03.<formid>.2.1" plus rd's error and
            ' leaves the grid and totals as they were.
            If IsNothing(dtreqitem) Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", formid, 2, "1") & vbNewLine & rd.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            Me.dgvReqItem.Rows.Clear()
            Dim blnaddcheckout As Boolean = False
            For Each dr As DataRow In dtreqitem.Rows
                Dim img As Image = My.Resources.Complete16
                ' Only items whose type id is not "1" can be marked incomplete, and only when the
                ' page is DBNull, the text "null" or the placeholder message; type "1" rows always
                ' get the complete icon.
                If dr("ddreqtypeid").ToString <> "1" And (IsDBNull(dr("page")) OrElse dr("page").ToString = "null" OrElse dr("page").ToString = "Page number not defined.") Then
                    img = My.Resources.Incomplete16
                End If
                ' In process 4, blnaddcheckout is recomputed for each row, so only type "1" rows
                ' with no cirid get the checkout icon; once one such row shows btnCheckout, later
                ' rows do not hide it again.
                If rqcurrentprocess = 4 Then
                    If dr("ddreqtypeid").ToString = "1" AndAlso dr("cirid").ToString = "" Then
                        blnaddcheckout = True
                        btnCheckout.Visible = True
                    Else
                        blnaddcheckout = False
                    End If
                End If
                ' The values are positional and must follow the grid's column order, because the
                ' save functions read cells back by column name. A DBNull feeprice makes CDbl
                ' throw, which ends the load in the Catch below.
                Me.dgvReqItem.Rows.Add(False, img,
                                      dr("ddreqtype").ToString,
                                      dr("barcode").ToString, dr("callno").ToString,
                                      dr("title").ToString, dr("page").ToString,
                                      dr("copynum").ToString, CDbl(dr("feeprice")).ToString("n2"),
                                      dr("actdetail").ToString, dr("rdstatus").ToString, If(blnaddcheckout, My.Resources.CheckOut16, CirMod.DGVBlankImage),
                                      My.Resources.Complete16, If(dr("rdcurrentprocess").ToString = "1", My.Resources.Deleted, CirMod.DGVBlankImage), dr("rdcurrentprocess").ToString, dr("itemid").ToString, dr("jmarcid").ToString, dr("ddreqtypeid").ToString, dr("rditemid").ToString, "0", dr("cirid").ToString)
                ' Rows in process 2 or 3 are greyed, and the same states are left out of the fee
                ' sum below.
                If dr("rdcurrentprocess").ToString = "3" OrElse dr("rdcurrentprocess").ToString = "2" Then
                    dgvReqItem.Rows(dgvReqItem.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.Gray
                End If
            Next
            dgvReqItem.ClearSelection()
            Dim lststatenotsum As New List(Of String)({"2", "3"})
            ' Example: fees 100 (process 1), 50 (process 3) and 25 (process 4) sum to 125, shown
            ' as "125.00".
            Dim totalcost As Double = (From p In dtreqitem
                                       Where Not lststatenotsum.Contains(p("rdcurrentprocess").ToString)
                                       Select CDbl(p("feeprice"))).Sum
            Me.txtsumfee.Text = totalcost.ToString("n2")
            ' Shipping and total cost come from the request row, not from the item sum just
            ' computed.
            Me.txtshippingcost.Text = CDbl(dtrequest.Rows(0).Item("shippingcost")).ToString("n2")
            Me.txttotalcost.Text = CDbl(dtrequest.Rows(0).Item("totalcost")).ToString("n2")
            ' With paymentstatus "1" the amount to pay shows 0.00; any other status shows the full
            ' total.
            If dtrequest.Rows(0).Item("paymentstatus").ToString = "1" Then 'payment Over
                Me.txtamountpay.Text = "0.00"
            Else
                Me.txtamountpay.Text = Me.txttotalcost.Text
            End If
            Select Case dtrequest.Rows(0).Item("paymentstatus").ToString
                Case "0" : lbPaymentstatus.Text = "ค้างชำระ"
                Case "1" : lbPaymentstatus.Text = "Received Pay slip"
                Case "2" : lbPaymentstatus.Text = "ชำระแล้ว"
            End Select
            txtamountpay.Enabled = True
            ' paydiff is totalcost minus receivedcost, with a blank receivedcost counted as 0.
            ' Example: total 300 and received 300 give 0, which disables the amount box and
            ' btnPay; a positive difference keeps the box enabled by the line above.
            paydiff = (CDbl(dtrequest.Rows(0).Item("totalcost")) - If(dtrequest.Rows(0).Item("receivedcost").ToString = "", 0, CDbl(dtrequest.Rows(0).Item("receivedcost").ToString))).ToString
            If paydiff > 0 Then
            ElseIf paydiff = 0 Then ' ชำระแล้ว
                txtamountpay.Enabled = False
                btnPay.Enabled = False
            Else 'จ่ายเกิน
                txtamountpay.Enabled = False
                btnPay.Enabled = False
            End If

            ' The slip path is kept in llpaymentslip.Tag, which both save functions send back as
            ' PAYMENTEVIDENCEPATH; with no path the Tag is left as it was.
            If dtrequest.Rows(0).Item("paymentevidencepath").ToString = "" Then
                Me.llpaymentslip.Text = "None"
                btnupload.Visible = False
            Else
                Me.llpaymentslip.Text = "View"
                Me.llpaymentslip.Tag = dtrequest.Rows(0).Item("paymentevidencepath").ToString
                btnupload.Visible = True
            End If
            Me.txtPaymentNote.Text = dtrequest.Rows(0).Item("PAYMENTNOTE").ToString
            ' A blank download link leaves whatever txtFilesend already holds.
            If dtrequest.Rows(0).Item("downloadlink").ToString <> "" Then
                Me.txtFilesend.Text = dtrequest.Rows(0).Item("downloadlink").ToString
            End If
        Catch ex As Exception
            MessageBox.Show("showreqitem1" & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' First hides or disables every action and delivery control, then re-enables by delivery type,
    ''' then by process code. Because the process block runs second, it can undo the type block;
    ''' process 1 disables txtFilesend even for type "1".
    ''' </summary>
    Private Sub CheckDisplay()
        Me.btnAccept.Text = "Save"
        Me.btnPrintAddress.Visible = False
        Me.btnUserReceived.Visible = False
        Me.btnCheckout.Visible = False
        Me.btnTransit.Visible = False

        Me.txtaddress.Enabled = False
        Me.cboprovince.Enabled = False
        Me.cbodistrict.Enabled = False
        Me.txtzipcode.Enabled = False
        Me.txtpointname.Enabled = False
        Me.txttimesend.Enabled = False
        Me.btnPointchange.Enabled = False
        Me.txtemail.Enabled = False
        Me.cboLogisticComp.Enabled = False
        Me.txttracking.Enabled = False
        Me.btnReject.Visible = False
        Me.btnAccept.Visible = False
        Me.btnPay.Enabled = False
        colAccept.Visible = False
        colReject.Visible = False
        ColCheckout.Visible = False
        ' Type "1" opens the email fields, "2" the pickup point fields and "3" the postal fields;
        ' any other type leaves all delivery fields disabled.
        Select Case ddTypeid
            Case "1" 'E-Book
                txtemail.Enabled = True
                txtFilesend.Enabled = True
                btnsendmail.Enabled = True
            Case "2" 'Point
                txtpointname.Enabled = True
                txttimesend.Enabled = True
                ' Point fields stay enabled but read-only, with the window background so they look
                ' active. The saves read their Tags, not typed text.
                txtpointname.ReadOnly = True
                txttimesend.ReadOnly = True
                txtpointname.BackColor = SystemColors.Window
                txttimesend.BackColor = SystemColors.Window
            Case "3" 'post
                txtaddress.Enabled = True
                cboprovince.Enabled = True
                cbodistrict.Enabled = True
                txtzipcode.Enabled = True
                cboLogisticComp.Enabled = True
                txttracking.Enabled = True
        End Select
        Select Case rqcurrentprocess
            ' Process 4 shows the checkout column and enables payment and save; address printing
            ' is for point or post, and point change and transit are for point only.
            Case 4
                ColCheckout.Visible = True
                btnPay.Enabled = True

                btnAccept.Visible = True
                If ddTypeid = "3" OrElse ddTypeid = "2" Then
                    btnPrintAddress.Visible = True
                End If
                If ddTypeid = "2" Then
                    Me.btnPointchange.Enabled = True
                    btnTransit.Visible = True
                End If
            Case 5
                ' In process 5 the point change button is enabled whatever the delivery type.
                btnAccept.Visible = True
                Me.btnPointchange.Enabled = True

                If ddTypeid = "2" Then Me.btnPointchange.Enabled = True
            Case 1
                ' Process 1 is the accept-or-reject step, so the main button reads "Accept" and
                ' Reject is shown.
                btnAccept.Text = "Accept"
                btnAccept.Visible = True
                btnReject.Visible = True
                txtFilesend.Enabled = False
                If ddTypeid = "2" Then Me.btnPointchange.Enabled = True
            Case 6, 9, 11, 12
                ' These processes allow recording user receipt and payment, and the cancel button
                ' is relabelled "Close".
                btnUserReceived.Visible = True
                btnPay.Enabled = True
                btnCancel.Text = "Close"
                If ddTypeid = "3" OrElse ddTypeid = "2" Then
                    btnPrintAddress.Visible = True
                End If
            Case 2, 3, 7, 8, 10
                ' Disables every control nested in these containers. The payment group stays
                ' usable only while the status label holds the unpaid text that ShowREQItem sets
                ' for paymentstatus "0", so this check depends on ShowREQItem having run.
                DisableControl(pnldelivery)
                DisableControl(gbItem)
                If Me.lbPaymentstatus.Text <> "ค้างชำระ" Then
                    DisableControl(gbpayment)
                End If
                ' btnPay is enabled after the DisableControl calls, so it ends enabled even if it
                ' sits inside one of those containers.
                btnPay.Enabled = True
                btnCancel.Text = "Close"

        End Select


    End Sub
    ''' <summary>
    ''' Sets Enabled to False through reflection on the given control and then, depth first, on
    ''' every nested child. It never re-enables anything.
    ''' </summary>
    Private Sub DisableControl(control As Control)
        Dim prop As Reflection.PropertyInfo = control.GetType().GetProperty("Enabled")
        If Not IsNothing(prop) Then prop.SetValue(control, False, Nothing)
        For Each ctrl As Control In control.Controls
            DisableControl(ctrl)
        Next
    End Sub

    ''' <summary>
    ''' Builds one ReqItemData per grid row and the request header from the form, then saves both in
    ''' one rd.UpdateAcceptRequest call. It returns False on validation failure, an rd error or an
    ''' exception.
    ''' </summary>
    Private Function SaveAcceptRequest() As Boolean
        Dim blnret As Boolean = False
        Try
            Dim lst As New List(Of ReqItemData)
            Dim nddmain As New NDDRequestData
            For Each dgrow As DataGridViewRow In Me.dgvReqItem.Rows
                ' A non-type-"1" row with an empty change flag must have a real page (not empty,
                ' "null" or the placeholder). The first row that fails stops the save, so nothing
                ' is sent.
                If (dgrow.Cells("colddreqtypeid").Value.ToString <> "1" AndAlso (Not (dgrow.Cells("colpage").Value.ToString <> "null" AndAlso dgrow.Cells("colpage").Value.ToString <> "") OrElse dgrow.Cells("colpage").Value.ToString = "Page number not defined.")) And dgrow.Cells("colchangeflag").Value.ToString = "" Then
                    MessageBox.Show("โปรดระบุเลขหน้า สำหรับการร้องขอแบบ Copy")
                    Return False
                End If
                Dim objrditem As New ReqItemData
                ' An empty change flag counts as 0; non-numeric text would throw and be reported
                ' by the Catch.
                Dim changeflag As Integer = If(dgrow.Cells("colchangeflag").Value.ToString = "", 0, CInt(dgrow.Cells("colchangeflag").Value))
                ' Flags 1 and 2 send the new copy count, page and fee with actid 5; flag 3 sends
                ' the replacement item id with actid 3. Otherwise actid 4 is set only for rows in
                ' process 1; other rows keep the object's default actid.
                Select Case changeflag
                    Case 1, 2 'changeqty
                        objrditem.copynum = dgrow.Cells("colcopynum").Value.ToString
                        objrditem.page = dgrow.Cells("colpage").Value.ToString
                        objrditem.feeprice = dgrow.Cells("coltotalfee").Value.ToString
                        objrditem.actid = 5
                    Case 3 'changeitem
                        objrditem.itemid = dgrow.Cells("colitemid").Value.ToString
                        objrditem.actid = 3
                    Case Else '-1, 0, 4
                        If dgrow.Cells("colrdcurrentprocess").Value.ToString = "1" Then
                            objrditem.actid = 4
                        End If
                End Select
                ' Every row is added to the list, including rows where no actid was set.
                objrditem.rditemid = dgrow.Cells("colrditemid").Value.ToString
                lst.Add(objrditem)
            Next
            nddmain.REQUESTID = requestid
            nddmain.TOTALCOST = If(txttotalcost.Text <> "", txttotalcost.Text, 0)
            ' Shipping cost is sent only when ChangeFlagRequest is 4.
            If ChangeFlagRequest = 4 Then
                nddmain.SHIPPINGCOST = Me.txtshippingcost.Text
            End If
            Select Case ddTypeid
                Case "1" 'E-Book
                    nddmain.SENDFILEEMAIL = txtemail.Text.Trim
                Case "2" 'Point
                    ' txtpointname.Tag must be set here, or ToString throws and the Catch returns
                    ' False.
                    nddmain.POINTID = txtpointname.Tag.ToString
                    nddmain.POINTNAME = txtpointname.Text
                    If txttimesend.Text.Trim <> "" Then
                        ' The time Tag is split on spaces; the first part becomes the date and the
                        ' second the time, so a Tag of "D T" gives date "D" and time "T". Any
                        ' further parts are ignored.
                        Dim arrtimesend() = Split(txttimesend.Tag.ToString, " ")
                        nddmain.POINTDELVDATE = arrtimesend(0)
                        nddmain.POINTDELVTIME = arrtimesend(1)
                    End If
                    nddmain.TEL = Me.txttelpoint.Text.Trim
                Case "3" 'Post
                    nddmain.ADDRESS = txtaddress.Text.Trim
                    nddmain.DISTRICTID = cbodistrict.SelectedValue.ToString
                    nddmain.PROVINCEID = cboprovince.SelectedValue.ToString
                    nddmain.POSTCODE = txtzipcode.Text.Trim
                    ' A selected value of "0" sends no logistics company, but the tracking code
                    ' below is sent either way.
                    If cboLogisticComp.SelectedValue.ToString <> "0" Then
                        nddmain.LOGISTICCOMPID = cboLogisticComp.SelectedValue.ToString
                    End If
                    nddmain.TRACKINGCODE = txttracking.Text.Trim
                    nddmain.TEL = Me.txtteladd.Text.Trim
                Case "4" 'Post
            End Select
            If Not IsNothing(llpaymentslip.Tag) Then
                nddmain.PAYMENTEVIDENCEPATH = llpaymentslip.Tag.ToString
            End If

            nddmain.PAYMENTNOTE = Me.txtPaymentNote.Text.Trim
            nddmain.OFFICERNOTE = Me.txtnote.Text.Trim

            blnret = rd.UpdateAcceptRequest(lst, nddmain)
            If Not blnret Then
                MessageBox.Show(rd.GetError)
            End If
        Catch ex As Exception
            blnret = False
            MessageBox.Show(ex.Message)
        End Try
        Return blnret
    End Function
    ''' <summary>
    ''' Saves the request header through rd.UpdateRequest. Per-item actions are added only when
    ''' ChangeFlagRequest is 7, 9 or 10; otherwise an empty item list is sent.
    ''' </summary>
    Private Function SaveRequest() As Boolean
        Dim objnddmain As New NDDRequestData
        Dim blnret As Boolean = False
        Dim lstcp As New List(Of Integer)({7, 9, 10}) 'update cirprocess if Cancel' accept received'
        Dim rditem As New ReqItemData
        Dim rditemlst As New List(Of ReqItemData)
        Try
            If lstcp.Contains(ChangeFlagRequest) Then 'update cirprocess
                rditemlst = New List(Of ReqItemData)
                For Each dgrow As DataGridViewRow In Me.dgvReqItem.Rows
                    ' For these flags every type "1" row must already have a circulation id
                    ' (checked out). One row without it stops the save before anything is sent.
                    If dgrow.Cells("colddreqtypeid").Value.ToString = "1" AndAlso dgrow.Cells("colcirid").Value.ToString = "" Then
                        MessageBox.Show("โปรดยืมทรัพยากร ก่อนบันทึกข้อมูลการจัดส่ง")
                        Return False
                    End If

                    rditem = New ReqItemData
                    ' Maps the request flag to an item action: 9 gives actid 10, 7 gives 7, and 10
                    ' gives 9, each with the row's item id.
                    Select Case ChangeFlagRequest
                        Case 9 'Cancel
                            rditem.actid = 10
                            rditem.itemid = dgrow.Cells("colitemid").Value.ToString
                        Case 7 'accept
                            rditem.actid = 7
                            rditem.itemid = dgrow.Cells("colitemid").Value.ToString
                        Case 10
                            rditem.actid = 9
                            rditem.itemid = dgrow.Cells("colitemid").Value.ToString
                    End Select
                    rditem.rditemid = dgrow.Cells("colrditemid").Value.ToString
                    rditem.ddreqtypeid = dgrow.Cells("colddreqtypeid").Value.ToString
                    rditemlst.Add(rditem)
                Next

            End If
            objnddmain.REQUESTID = requestid
            objnddmain.TOTALCOST = If(txttotalcost.Text <> "", txttotalcost.Text, 0)
            If ChangeFlagRequest = 4 Then
                objnddmain.SHIPPINGCOST = Me.txtshippingcost.Text
            End If
            Select Case ddTypeid
                Case "1" 'E-Book
                    objnddmain.SENDFILEEMAIL = txtemail.Text.Trim
                Case "2" 'Point
                    objnddmain.POINTID = txtpointname.Tag.ToString
                    objnddmain.POINTNAME = txtpointname.Text
                    If Me.txttimesend.Text.Trim <> "" Then
                        Dim arrtimesend() = Split(Me.txttimesend.Tag.ToString, " ")
                        objnddmain.POINTDELVDATE = arrtimesend(0)
                        objnddmain.POINTDELVTIME = arrtimesend(1)
                    End If
                    objnddmain.TEL = Me.txttelpoint.Text.Trim
                Case "3" 'Post
                    objnddmain.ADDRESS = txtaddress.Text.Trim
                    objnddmain.DISTRICTID = cbodistrict.SelectedValue.ToString
                    objnddmain.PROVINCEID = cboprovince.SelectedValue.ToString
                    objnddmain.POSTCODE = txtzipcode.Text.Trim
                    ' Unlike SaveAcceptRequest, the tracking code is sent only when a logistics
                    ' company other than "0" is selected.
                    If Me.cboLogisticComp.SelectedValue.ToString <> "0" Then
                        objnddmain.LOGISTICCOMPID = cboLogisticComp.SelectedValue.ToString
                        objnddmain.TRACKINGCODE = txttracking.Text.Trim
                    End If
                    objnddmain.TEL = txtteladd.Text.Trim
                Case "4" 'Scan doc
            End Select

            If Not IsNothing(llpaymentslip.Tag) Then
                objnddmain.PAYMENTEVIDENCEPATH = llpaymentslip.Tag.ToString
            End If
            objnddmain.PAYMENTNOTE = Me.txtPaymentNote.Text.Trim
            ' The download link is sent here but not by SaveAcceptRequest.
            objnddmain.DOWNLOADLINK = Me.txtFilesend.Text.Trim
            objnddmain.OFFICERNOTE = Me.txtnote.Text.Trim

            blnret = rd.UpdateRequest(rditemlst, objnddmain)
            If Not blnret Then
                MessageBox.Show(rd.GetError)
            Else
                ' SENDFILEEMAIL is filled only for type "1", so only e-book requests saved with
                ' flag 10 are offered the email, and only if alreadySendmail is False.
                If ChangeFlagRequest = 10 AndAlso objnddmain.SENDFILEEMAIL <> "" Then
                    If Not alreadySendmail Then
                        Dim dlg As DialogResult = MessageBox.Show("ส่งอีเมลแจ้งสมาชิกหรือไม่", "", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                        If dlg = DialogResult.Yes Then
                            sendmail()
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            blnret = False
            MessageBox.Show(ex.Message)
        End Try

        Return blnret
    End Function
    ''' <summary>
    ''' Records a payment from the total, the amount in txtamountpay, the selected payment type and
    ''' the reference document.
    ''' </summary>
    Private Function SavePayRequest() As Boolean
        Dim objndd As New NDDRequestData
        Dim blnret As Boolean = False
        Try
            objndd.REQUESTID = requestid
            objndd.TOTALCOST = If(txttotalcost.Text <> "", txttotalcost.Text, "0")
            objndd.RECEIVEDCOST = Me.txtamountpay.Text
            objndd.CPID = cboPaymenttype.SelectedValue.ToString
            objndd.REFDOC = txtrefdoc.Text
            blnret = rd.SavePay(objndd)
            If Not blnret Then
                ' When rd reports "incorrecttotal", SaveRequest first writes the current form
                ' (including TOTALCOST), and SavePay is retried once. If SaveRequest fails, its
                ' own message is followed by a generic failure message.
                If rd.GetError = "incorrecttotal" Then
                    Dim blnret2 As Boolean = SaveRequest()
                    If blnret2 Then
                        blnret = rd.SavePay(objndd)
                        If Not blnret Then
                            MessageBox.Show(rd.GetError)
                        End If
                    Else
                        MessageBox.Show("ทำรายการไม่สำเร็จ")
                    End If
                Else
                    MessageBox.Show(rd.GetError)
                End If
            End If
        Catch ex As Exception
            blnret = False
            MessageBox.Show(ex.Message)
        End Try
        Return blnret
    End Function

    Private Sub cboPaymenttype_SelectedIndexChanged(sender As Object, e As EventArgs)
        ' Payment types "1" and "2" take no reference document, so the box is cleared and
        ' disabled; every other type enables it and keeps its text.
        Select Case cboPaymenttype.SelectedValue.ToString
            Case "1", "2"
                Me.txtrefdoc.Enabled = False
                Me.txtrefdoc.Text = ""
            Case Else
                Me.txtrefdoc.Enabled = True
        End Select
    End Sub

    Private Sub btnsendmail_Click(sender As Object, e As EventArgs) Handles btnsendmail.Click
        ' Mail is only composed when a download link has been entered; otherwise focus moves to
        ' that box.
        If txtFilesend.Text.Trim = "" Then
            MessageBox.Show("โปรดระบุลิงก์ดาวน์โหลด")
            txtFilesend.Select()
            Exit Sub
        End If
        sendmail()
    End Sub

    ''' <summary>
    ''' Loads mail template 12 from rd and lists the titles of items with rdstatus "1" and type "3".
    ''' It uses the dtreqitem table loaded by ShowREQItem, not the grid.
    ''' </summary>
    Private Sub sendmail()
        Dim dtmail As DataTable = rd.GetEmaildata(12)
        Dim frmmail As New FrmCirSendmail
        Dim lsttitle As List(Of String) = (From p In dtreqitem
                                           Where p("rdstatus").ToString = "1" And p("ddreqtypeid").ToString = "3"
                                           Select p.Field(Of String)("title")).ToList
        Dim mailbody As String = dtmail.Rows(0).Item("body").ToString
        Dim itemname As String = vbNewLine
        ' With two titles "A" and "B", itemname becomes a newline, "1. A", newline, "2. B",
        ' newline. One title is used bare, and no titles leave a single newline.
        If lsttitle.Count > 1 Then
            For i As Integer = 0 To lsttitle.Count - 1
                itemname = itemname & (i + 1).ToString & ". " & lsttitle(i) & vbNewLine
            Next
        ElseIf lsttitle.Count = 1 Then
            itemname = lsttitle(0)
        End If
        ' Placeholder names are matched case-insensitively. The <br> and <tab> markers are
        ' converted after the substitutions, so such markers inside the inserted name, titles or
        ' link are converted too.
        mailbody = Regex.Replace(mailbody, "PatronName", objpatron.Patronname, RegexOptions.IgnoreCase)
        mailbody = Regex.Replace(mailbody, "ItemName", itemname, RegexOptions.IgnoreCase)
        mailbody = Regex.Replace(mailbody, "DownloadLink", txtFilesend.Text, RegexOptions.IgnoreCase)
        mailbody = Regex.Replace(mailbody, "<br>", vbNewLine, RegexOptions.IgnoreCase)
        mailbody = Regex.Replace(mailbody, "<tab>", vbTab, RegexOptions.IgnoreCase)
        frmmail.mailtype = dtmail.Rows(0).Item("MAILTYPENAME").ToString
        frmmail.mailto = txtemail.Text.Trim
        frmmail.subject = dtmail.Rows(0).Item("subject").ToString
        frmmail.Body = mailbody
        frmmail.sender = dtmail.Rows(0).Item("mailfrom").ToString
        Dim dlg As DialogResult = frmmail.ShowDialog()
        If dlg <> DialogResult.OK Then Exit Sub
    End Sub

#Region "Button Click Event"
    ''' <summary>
    ''' After confirmation, marks the request as received by the user through rd. On success it sets
    ''' pageChange and calls Saved; on failure it shows rd's error.
    ''' </summary>
    Private Sub btnUserReceived_Click(sender As Object, e As EventArgs) Handles btnUserReceived.Click
        Dim dlg As DialogResult = MessageBox.Show("ต้องการบันทึกการรับ ให้ผู้ใช้ หรือไม่", "", MessageBoxButtons.YesNo, MessageBoxIcon.Information)
        If dlg = DialogResult.Yes Then
            If Not rd.UserReceived(requestid) Then
                MessageBox.Show("บันทึกข้อมูลไม่สำเร็จ เนื่องจาก" & rd.GetError)
            Else
                pageChange = True
                MessageBox.Show("บันทึกข้อมูลเรียบร้อยแล้ว")
                Saved()
            End If
        End If
    End Sub

#End Region

End Class
