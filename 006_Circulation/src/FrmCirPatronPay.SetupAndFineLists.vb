' Sets up the patron fine-payment form: it loads a patron, lists their outstanding overdue and
' lost-item fines with a running total, and pages their payment history. Refresh enables or
' disables the pay, reduce and except buttons by user permission and rebuilds the patron panel. It
' then loads a patron from displayPatronid, or else from the shared LinkPatronID, and finally
' binds the payment types. Entering a code goes through PreparePatron, which rejects deleted or
' expired members, and only on success does readFine fill the grids. btnClear_Click and ClearForm
' both end in ClearData, which empties the panel, ids, grids and totals.
Imports BelsaVik
Imports BelsaVik.Database
Partial Public Class FrmCirPatronPay
    Inherits BelsaVik._inheritForm
    Implements ItfCirculation

    ''' <summary>
    ''' When non-empty, Refresh loads this patron ahead of LinkPatronID; it is set through
    ''' displayPatronid.
    ''' </summary>
    Private displaypatronid_ As String = ""
    ''' <summary>
    ''' Lets code that holds only the ItfCirculation interface reach this form as a Form.
    ''' </summary>
    Public ReadOnly Property getForm() As System.Windows.Forms.Form Implements ItfCirculation.getForm
        Get
            Return Me
        End Get
    End Property
    Public Property displayPatronid() As String
        Get
            Return displaypatronid_
        End Get
        Set(ByVal value As String)
            displaypatronid_ = value
        End Set
    End Property
    Public Sub unloadMe()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Running fine total shared by showRFine, which resets it, and showLostRFine, which adds
    ''' lost-item fines on top; it feeds txtrfine, the fine tab caption and the deposit comparison.
    ''' </summary>
    Dim totalRfine As Double = 0.0
    ''' <summary>
    ''' Preselects the first row-per-page entry so the combo does not start empty.
    ''' </summary>
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        cboRowPerPage.SelectedIndex = 0

    End Sub
    ''' <summary>
    ''' Reapplies privileges and rebuilds the patron panel on every call, so a fresh UscPatron
    ''' replaces any earlier one before a patron is loaded into it.
    ''' </summary>
    Public Overrides Sub Refresh()

        'ช๊คว่าใช้สิทธิจ่ายค่าปรับ
        If Member.UserPrivilege.Permission("PAYPRIVFLAG") Then
            btnNormalPay.Enabled = True
        Else
            btnNormalPay.Enabled = False
        End If

        If Member.UserPrivilege.Permission("REDUCEFINEPRIVFLAG") Then
            btnReduce.Enabled = True
        Else
            btnReduce.Enabled = False
        End If

        If Member.UserPrivilege.Permission("EXCEPTFINEPRIVFLAG") Then
            btnExcept.Enabled = True
        Else
            btnExcept.Enabled = False
        End If

        ' The controls are copied into an array first so they can be disposed after the live
        ' collection is emptied, instead of changing the collection while iterating it.
        Dim oldControls(gbxPatron.Controls.Count - 1) As Control
        gbxPatron.Controls.CopyTo(oldControls, 0)
        gbxPatron.Controls.Clear()
        For Each oldControl As Control In oldControls
            oldControl.Dispose()
        Next
        ' objUcPatron must exist before PreparePatron or ClearData run below, since both write
        ' into it.
        objUcPatron = New UscPatron
        gbxPatron.Controls.Add(objUcPatron)
        objUcPatron.Dock = DockStyle.Fill
        objUcPatron.Show()

        ' UCase makes the setting check case-insensitive; with NO or FALSE the linked patron is
        ' dropped, so only displayPatronid can preload one.
        If UCase(ShowPatronBefore) = "NO" OrElse UCase(ShowPatronBefore) = "FALSE" Then LinkPatronID = ""

        ' Priority order: an explicit displayPatronid, then the linked patron; with neither but a
        ' leftover Patronid, the form is cleared; otherwise the cursor waits in the code box.
        If displaypatronid_ <> "" Then
            Patronid = displaypatronid_
            txtPatroncode.Text = CirPatron.GetpatronCode(Patronid)
            Dim bRet As Boolean = True
            bRet = PreparePatron(Patronid)
            If bRet Then readFine()

        ElseIf LinkPatronID <> "" Then
            Patronid = LinkPatronID
            txtPatroncode.Text = CirPatron.GetpatronCode(Patronid)
            Dim bRet As Boolean = True
            bRet = PreparePatron(Patronid)
            If bRet Then readFine()

        ElseIf LinkPatronID = "" And Patronid <> "" Then
            btnClear_Click(Nothing, New System.EventArgs)

        Else
            txtPatroncode.Select()
        End If

        ' The handler is detached while the combo is rebound so setting DataSource and
        ' SelectedValue does not run it; loadPaymenttype already leaves txtrefdoc disabled.
        RemoveHandler cboPaymenttype.SelectedIndexChanged, AddressOf cboPaymenttype_SelectedIndexChanged
        loadPaymenttype()
        AddHandler cboPaymenttype.SelectedIndexChanged, AddressOf cboPaymenttype_SelectedIndexChanged

    End Sub
    ''' <summary>
    ''' A reference document is only entered for payment types other than 1 and 2; for those two the
    ''' field is emptied and locked.
    ''' </summary>
    Private Sub cboPaymenttype_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs)
        Dim cbovalue As String = cboPaymenttype.SelectedValue.ToString

        Select Case cbovalue
            Case "1", "2" ' Cash And Refund
                txtrefdoc.Enabled = False
                txtrefdoc.Text = ""
                Return
        End Select
        txtrefdoc.Enabled = True
    End Sub

    ''' <summary>
    ''' Lists active payment types sorted by name; type 2 is only offered when PartDeposit is on.
    ''' </summary>
    Public Sub loadPaymenttype()
        Dim strSql As String = "select CPID,CPNAME from lib_cirpaymenttype where CPSTATUS = '1'  "
        If Not PartDeposit Then
            strSql &= " and cpid <> 2 " ' select ทุกตัวยกเว้นชำระค่าธรรมเนียม
        End If
        strSql = strSql & " order by cpname"

        Dim dt As DataTable = New DbExecute().GetRows(strSql)
        txtrefdoc.Enabled = False
        If Not IsNothing(dt) Then

            cboPaymenttype.DisplayMember = "CPNAME"
            cboPaymenttype.ValueMember = "CPID"
            cboPaymenttype.DataSource = dt

            ' With PartDeposit on and PayFineType set to 1 the default is type 2, the Refund
            ' entry; otherwise it is type 1, Cash.
            If PartDeposit And Parameters.getParam("PayFineType") = "1" Then
                cboPaymenttype.SelectedValue = "2" ' Refund
            Else
                cboPaymenttype.SelectedValue = "1" ' Cash 
            End If

        End If
    End Sub
    Private Sub txtpatroncode_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPatroncode.GotFocus
        ChangeKeyBoard("E") 'บังคับภาษาอังกฤษ
    End Sub
    ''' <summary>
    ''' Enter with a non-empty code looks up the id; an empty id from the lookup is reported by
    ''' PreparePatron.
    ''' </summary>
    Private Sub txtPatroncode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) _
   Handles txtPatroncode.KeyDown
        If txtPatroncode.Text <> "" Then
            If e.KeyCode = Keys.Enter Then
                Patronid = CirPatron.GetpatronID(txtPatroncode.Text.Trim)
                Dim bRet As Boolean = True
                bRet = PreparePatron(Patronid)
                If bRet Then readFine()

            End If
        End If
    End Sub
    ''' <summary>
    ''' Same lookup path as pressing Enter in the code box.
    ''' </summary>
    Private Sub btnPatronOk_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles btnPatronOk.Click
        If txtPatroncode.Text <> "" Then
            Patronid = CirPatron.GetpatronID(txtPatroncode.Text.Trim)
            Dim bRet As Boolean = True
            bRet = PreparePatron(Patronid)
            If bRet Then readFine()
        End If
    End Sub
    ''' <summary>
    ''' Returns True only when a non-deleted, current or just renewed patron is loaded into
    ''' objPatron and the panel; every False path leaves the fine grids empty because ClearForm runs
    ''' first.
    ''' </summary>
    Public Function PreparePatron(ByVal _Patronid As String) As Boolean
        ' ClearForm ends in ClearData, which blanks the Patronid field; the id survives because it
        ' arrived ByVal in _Patronid and is written back next. Example: btnPatronOk passes
        ' Patronid "P1", ClearData sets the field to "", then it is restored to "P1".
        ClearForm()
        Patronid = _Patronid
        If Patronid = "" Then
            lblresult.Text = getMessage("ไม่พบสมาชิกที่ระบุ")
            txtPatroncode.Select()
            Return False
        End If

        ' A non-empty geterror makes this return False without any message here.
        objPatron = New CirPatron(Patronid, True)

        If objPatron.geterror <> "" Then
            Return False
        End If

        objUcPatron.setPatron(objPatron)
        objUcPatron.Refresh()

        ' LinkPatronID carries the current patron across circulation screens; switching to a
        ' different patron first runs CirFormClear on this form.
        If LinkPatronID = "" Then
            LinkPatronID = Patronid
        ElseIf (LinkPatronID <> Patronid) Then
            CirFormClear(Me)
            LinkPatronID = Patronid

        End If

        ' Deleted patrons are rejected and the whole form, including LinkPatronID, is reset.
        If objPatron.ISDeleted Then
            MessageBox.Show(getMessage("สมาชิกชื่อ {0} ถูกลบข้อมูลแล้ว", objPatron.Patronname), "", _
                MessageBoxButtons.OK, MessageBoxIcon.Warning)
            btnClear_Click(Nothing, New System.EventArgs)
            objPatron = Nothing
            txtPatroncode.Text = ""
            txtPatroncode.Select()
            Return False
        End If

        ' Expired patrons may be renewed on the spot; after LoadRenewUser the patron is reloaded
        ' by rPatronid so the panel shows fresh data. Declining resets the form and returns False.
        If objPatron.ISExpired Then
            If MessageBox.Show(getMessage("สมาชิกชื่อ {0} หมดอายุการเป็นสมาชิกห้องสมุด" & vbNewLine & _
                                      "ต้องการต่ออายุการเป็นสมาชิก ใช่หรือไม่", objPatron.Patronname), "", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then

                CirItfPatron.LoadRenewUser(objPatron.rPatronid)

                Dim rPatron As String = objPatron.rPatronid

                objPatron = New CirPatron(rPatron, True)
                If objPatron.geterror <> "" Then
                    Return False
                End If
                objUcPatron.setPatron(objPatron)
                objUcPatron.Refresh()
            Else

                btnClear_Click(Nothing, New System.EventArgs)
                objPatron = Nothing
                txtPatroncode.Text = ""
                txtPatroncode.Select()
                Return False

            End If
        End If
        Return True
    End Function

    ''' <summary>
    ''' Unlike ClearForm, this also clears the reference document and LinkPatronID, so the patron is
    ''' no longer linked.
    ''' </summary>
    Private Sub btnClear_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
   Handles btnClear.Click

        objPatron = Nothing
        txtPatroncode.Text = ""
        txtPatroncode.Focus()
        lblresult.Text = ""
        txtrefdoc.Text = ""
        LinkPatronID = ""
        ClearData()
    End Sub
    ''' <summary>
    ''' Keeps LinkPatronID and txtrefdoc, which lets PreparePatron clear the screen and still
    ''' compare against the link.
    ''' </summary>
    Public Sub ClearForm()
        objPatron = Nothing
        txtPatroncode.Text = ""
        txtPatroncode.Focus()
        lblresult.Text = ""
        ClearData()
    End Sub
    ''' <summary>
    ''' Returns the patron panel to its blank state with the default picture and zero deposit, then
    ''' empties both patron ids, the three grids and the totals.
    ''' </summary>
    Public Sub ClearData()
        'ล้าง ข้อมูลแสดงหน้าสมาชิก
        objUcPatron.txtPatronName.Text = ""
        objUcPatron.txtPatronCode.Text = ""
        objUcPatron.txtPatrontype.Text = ""
        objUcPatron.txtLastContactDate.Text = ""
        objUcPatron.txtLastContactAct.Text = ""
        objUcPatron.txtexpiredate.Text = ""
        objUcPatron.txtagenciesname.Text = ""
        objUcPatron.txtemail.Text = ""
        objUcPatron.pbPatron.Image = My.Resources.User
        objUcPatron.lblcurrentDeposit.Text = "0"
        objUcPatron.rPatronID = ""
        rPatronid = ""
        Patronid = ""
        ClearDGV()
        ClearText()

    End Sub
    Private Sub ClearDGV()
        dgvFine.Rows.Clear()
        dgvlostrFine.Rows.Clear()
        dgvPayHistory.Rows.Clear()
    End Sub
    Private Sub ClearText()
        txtrfine.Text = ""
        txtamountPay.Text = ""
        ' Captions return to zero so an empty form never shows the last patron's totals.
        tpFine.Text = getMessage("รายการค่าปรับ ฿(0)")
        tpPayHistory.Text = getMessage("ประวัติการจ่ายค่าปรับ (0)")

    End Sub
    ''' <summary>
    ''' Order matters: showRFine zeroes totalRfine and showLostRFine adds to it. Example: overdue
    ''' fines 20 and 15 plus a lost-item fine of 100 leave txtrfine and the fine tab at 135.00.
    ''' </summary>
    Public Sub readFine()
        showRFine()
        showLostRFine()
        ShowPayHistory()
    End Sub
    Public Sub showRFine()
        totalRfine = 0.0
        dgvFine.Rows.Clear()
        txtrfine.Text = "0.00"
        txtamountPay.Text = "0.00"
        Try
            ' With no patron the method warns and stops, leaving the totals at 0.00 as set above.
            If Patronid.Trim = "" Then
                MessageBox.Show("โปรดระบุข้อมูลสมาชิก")
                Exit Sub
            End If

            Dim tblRFine As New DataTable
            tblRFine = CirPatron.GetRfine(Patronid)
            ' Nothing and an empty table both fall through to the caption update, so the tab shows
            ' 0.00.
            If tblRFine Is Nothing Then
            ElseIf tblRFine.Rows.Count = 0 Then
            ElseIf tblRFine.Rows.Count > 0 Then
                If dgvFine.Rows.Count > 0 Then dgvFine.Rows.Clear()

                For Each r As DataRow In tblRFine.Rows
                    ' The amount text is converted to Double implicitly when added; a non-numeric
                    ' value lands in the Catch below.
                    totalRfine += r("totalmoney").ToString
                    ' Dates are normalised by to_ShortDate and shown as day, short month and year
                    ' in the current UI culture.
                    Dim returndate As String = CDate(Dates.DateTime.to_ShortDate(r("returndate").ToString)).ToString("dd MMM yyyy", Threading.Thread.CurrentThread.CurrentUICulture)
                    Dim duedate As String = CDate(Dates.DateTime.to_ShortDate(r("duedate").ToString)).ToString("dd MMM yyyy", Threading.Thread.CurrentThread.CurrentUICulture)
                    ' Cell order follows the grid's columns: unchecked box, blank cell, type, item
                    ' id, barcode, call number, title, class with collection in brackets, due
                    ' date, return date, amount, note, then the CirID and FINTRANSACID keys.
                    dgvFine.Rows.Add(False, "", r("cirtypename").ToString, r("itemid").ToString, r("barcode"), _
                                     r("Callno"), r("title"), r("itemclassname").ToString & "(" & _
                                     r("collectionname").ToString & ")", duedate, returndate, CDbl(r("totalmoney").ToString).ToString("N2"), r("TRANSACNOTE"), r("CirID"), _
                                     r("FINTRANSACID"))
                Next

                txtrfine.Text = totalRfine.ToString("N2")

                ' A deposit below the outstanding total offers a top-up, after which the deposit
                ' is re-read for the panel. Here the total holds only overdue fines; showLostRFine
                ' repeats the check with lost-item fines included, so the prompt can appear twice.
                If PartDeposit And Parameters.getParam("PayFineType") = "1" Then
                    If objPatron.CurrentDeposit < totalRfine Then
                        If MessageBox.Show(getMessage("เงินประกันคงเหลือต่ำกว่าค่าปรับค้างจ่าย ต้องการเติมเงินประกันหรือไม่?"), "",
                                           MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                            'เสนอโอนเงินประกัน ไป เงินฝากมา
                            CirItfPatron.LoadPatronDeposit(objPatron.rPatronid)
                            'refresh เงินคงเหลือ
                            objPatron.CurrentDeposit = CirPatron.GetCurrentDeposit(objPatron.rPatronid)
                            objUcPatron.lblcurrentDeposit.Text = objPatron.CurrentDeposit.ToString()
                        End If
                    End If
                End If

            End If

            Dim msg As String = "รายการค่าปรับ ฿({0})"
            tpFine.Text = getMessage(msg, totalRfine.ToString("N2"))
            dgvFine.ClearSelection()

        Catch ex As Exception
            ' Error code 03.FormID.1.1 identifies this method; showLostRFine uses 2 in the third
            ' position.
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 1, "1") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Does not reset totalRfine, so it must run after showRFine; with no lost items, txtrfine
    ''' keeps the overdue total.
    ''' </summary>
    Public Sub showLostRFine()
        dgvlostrFine.Rows.Clear()
        Try
            Dim tblRFine As New DataTable
            tblRFine = CirPatron.GetLostRfine(True, Patronid)
            If tblRFine Is Nothing Then
            ElseIf tblRFine.Rows.Count = 0 Then
            ElseIf tblRFine.Rows.Count > 0 Then
                If dgvlostrFine.Rows.Count > 0 Then dgvlostrFine.Rows.Clear()

                For Each r As DataRow In tblRFine.Rows
                    totalRfine += r("itemfine").ToString
                    Dim informdate As String = CDate(Dates.DateTime.to_ShortDate(r("informdate").ToString)).ToString("dd MMM yyyy", Threading.Thread.CurrentThread.CurrentUICulture)
                    Dim duedate As String = CDate(Dates.DateTime.to_ShortDate(r("duedate").ToString)).ToString("dd MMM yyyy", Threading.Thread.CurrentThread.CurrentUICulture)
                    ' Same grid layout as the overdue list, with the inform date in place of the
                    ' return date and a blank note.
                    dgvlostrFine.Rows.Add(False, "", r("cirtypename").ToString, r("itemid").ToString, r("barcode"), _
                                          r("Callno"), r("title"), r("itemclassname").ToString & "(" & _
                                          r("collectionname").ToString & ")", duedate, informdate, CDbl(r("itemfine").ToString).ToString("N2"), "", r("CirID"), _
                                          r("FINTRANSACID"))

                Next

                txtrfine.Text = totalRfine.ToString("N2")

                If PartDeposit And Parameters.getParam("PayFineType") = "1" Then
                    If objPatron.CurrentDeposit < totalRfine Then
                        If MessageBox.Show(getMessage("เงินประกันคงเหลือต่ำกว่าค่าปรับค้างจ่าย ต้องการเติมเงินประกันหรือไม่?"), "",
                                           MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                            'เสนอโอนเงินประกัน ไป เงินฝากมา
                            CirItfPatron.LoadPatronDeposit(objPatron.rPatronid)
                            'refresh เงินคงเหลือ
                            objPatron.CurrentDeposit = CirPatron.GetCurrentDeposit(objPatron.rPatronid)
                            objUcPatron.lblcurrentDeposit.Text = objPatron.CurrentDeposit.ToString()
                        End If
                    End If

                End If
            End If

            ' The caption is rewritten with the combined total, replacing the overdue-only value
            ' set by showRFine.
            Dim msg As String = "รายการค่าปรับ ฿({0})"
            tpFine.Text = getMessage(msg, totalRfine.ToString("N2"))
            dgvlostrFine.ClearSelection()

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 2, "1") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try

    End Sub


    ''' <summary>
    ''' Loads the whole payment history once, keeps its row count for paging and shows page 0; the
    ''' tab caption shows the total row count, not the rows on one page.
    ''' </summary>
    Private Sub ShowPayHistory()
        dtpayhistory = Fine.GetPayHistory(Patronid)
        rowCount = dtpayhistory.Rows.Count
        pageNo = 0
        showPayHistoryPage(pageNo)
        Dim msg As String = "ประวัติการจ่ายค่าปรับ ({0})"
        tpPayHistory.Text = getMessage(msg, dtpayhistory.Rows.Count)

    End Sub

End Class
