''' <summary>
''' Creates an approval order for a comma-separated list of EDB ids passed to the constructor. The
''' constructor loads those rows into EDBDT, fills the grid and the running total, and then loads
''' vendors. The budget dialog sets sUPID, sUserID and the balance that is checked against the
''' total. Saving requires the document number and sUPID, creates the order under the id generated
''' at open, shows the printable document, and records its print status.
''' </summary>
Public Class FrmCreateEDBApvDoc

    ''' <summary>
    ''' Used as the second part of every error code, "06.formId.step.1".
    ''' </summary>
    Dim formId As Integer = GlobalVar._FrmCreateEDBApvDoc
    Dim strSQL As String = ""


    Dim EDBDT As New DataTable
    Dim objEdb As New EDB
    Dim objvendor As New Vendor
    Dim objClass As New AcqClass
    Dim EDBLIST As String = ""
    Dim sUserID As String = ""
    Dim sUPID As String = ""
    Dim sBalance As Double
    ''' <summary>
    ''' Temporary balance from the budget dialog, compared with amount to decide whether the warning
    ''' shows.
    ''' </summary>
    Dim sBalanceTemp As Double
    ''' <summary>
    ''' Sum of edbprice over the loaded rows, for example 1,200.50 + 300 = 1,500.50, shown as
    ''' "#,##0.00".
    ''' </summary>
    Dim amount As Double = 0.0



    ''' <summary>
    ''' sgidlist is placed verbatim inside IN (...), so it must already be a comma-separated id
    ''' list; the same string is kept in EDBLIST and passed on when saving.
    ''' </summary>
    Sub New(ByVal sgidlist As String)
        InitializeComponent()
        Try
            ' The order id is generated once on open and reused by save, the document lookup and
            ' the print-flag update.
            txtID.Text = objEdb.GenEDBOrderDocID
            txtNo.Select()
            EDBLIST = sgidlist
            strSQL = "select * from lib_acqedb where edbid in(" & sgidlist & ")"
            Dim db As New BelsaVik.Database.DbExecute
            EDBDT = db.GetRows(strSQL)

            dgvSuggestion.Rows.Clear()
            ' Each price is parsed with CDbl, so a null or non-numeric edbprice throws to the
            ' catch, leaving later rows, the total and the vendor list unloaded.
            For i = 0 To EDBDT.Rows.Count - 1
                dgvSuggestion.Rows.Add((i + 1).ToString(), EDBDT.Rows(i)("edbtitle").ToString(), EDBDT.Rows(i)("edbid").ToString(), CDbl(EDBDT.Rows(i)("edbprice").ToString).ToString("#,##0.00"))
                amount += CDbl(EDBDT.Rows(i)("edbprice").ToString)
            Next
            lblAmount.Text = "รวม " & amount.ToString("#,##0.00") & " บาท"

            ' Runs last because it reads the first row of EDBDT.
            Load_Vendor()

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 1, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub Load_Vendor()
        Try
            Dim vdDt As New DataTable
            strSQL = objvendor.QueryEDBVendor("")
            Dim db As New BelsaVik.Database.DbExecute
            vdDt = db.GetRows(strSQL)
            ' With no vendors, the combo stays unbound and nothing is preselected.
            If vdDt Is Nothing OrElse vdDt.Rows.Count = 0 Then
                Exit Sub
            End If
            cmbVendor.DataSource = vdDt
            cmbVendor.DisplayMember = vdDt.Columns("VDNAME").ToString
            cmbVendor.ValueMember = vdDt.Columns("VDID").ToString
            ' Preselects the first EDB row's vendor; an empty EDBDT makes Rows(0) throw, reported
            ' with step 2.
            SelectValue(cmbVendor, EDBDT.Rows(0)("EDBVDID").ToString())
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 2, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click
        ' Cancel reports Retry to the caller, not Cancel.
        Me.DialogResult = System.Windows.Forms.DialogResult.Retry
        Me.Close()
    End Sub

    Private Sub btnSave_Click(sender As System.Object, e As System.EventArgs) Handles btnSave.Click
        If txtNo.Text = "" Then
            MessageBox.Show(getMessage("โปรดระบุเลขที่หนังสือ"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        ElseIf sUPID = "" Then
            MessageBox.Show(getMessage("โปรดระบุงบประมาณ"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        Try
            ' When this returns False, no message appears and the form stays open.
            If objEdb.CreateEDBApvOrder(EDBLIST, txtID.Text, txtNo.Text, Format(dtpCrtDate.Value, "yyyMMdd"), sUserID, sUPID) Then
                MessageBox.Show(getMessage("บันทึกข้อมูลเรียบร้อยแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)

                Dim acdoc As New AcqDocumentClass
                Dim dt As New DataTable
                ' Any culture other than "en" gets the Thai template.
                If BelsaVik.LocalSettings.Default.SysCulture.ToString = "en" Then
                    dt = acdoc.GetDocument("edbapvorder", "edbapvorder-EN", True, txtID.Text, "", 0, "", acqSort.Defaultvalue)
                Else
                    dt = acdoc.GetDocument("edbapvorder", "edbapvorder-TH", True, txtID.Text, "", 0, "", acqSort.Defaultvalue)
                End If
                Dim ff As New FrmShowDocument(dt, FrmShowDocument.Doc.edbapvorder)
                ' The print flag is written only when the viewer returns OK.
                If ff.ShowDialog = DialogResult.OK Then
                    strSQL = "update  LIB_ACQEDBORDER set"
                    strSQL &= " EDBORPRINTFLAG=" & ff._PrintStatus
                    strSQL &= " where EDBORID=" & txtID.Text
                    Dim db As New BelsaVik.Database.DbExecute
                    db.Execute(strSQL)
                End If

                ' The form closes with OK once the order exists, whether or not the print flag was
                ' updated.
                Me.DialogResult = DialogResult.OK
                Me.Close()
            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 3, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub btnSelectBudget_Click(sender As System.Object, e As System.EventArgs) Handles btnSelectBudget.Click
        Try
            Dim objPolicy As New Policy
            Dim dlg As New DlgSelectBudget2(objPolicy.QueryCurBudgetYear, False)
            If dlg.ShowDialog() = DialogResult.OK Then
                sUPID = dlg._UPID
                txtBudget.Text = dlg._NameTH & " " + dlg._Year
                sBalance = CDbl(dlg._Balance)
                sBalanceTemp = CDbl(dlg._BalanceTemp)

                sUserID = dlg._ApproverID
                txtApprover.Text = dlg._ApproverName

            End If

            ' This also runs when the dialog is cancelled, using earlier values; with none chosen
            ' sBalanceTemp is 0, so any positive amount shows the warning.
            If sBalanceTemp < amount Then
                lblWarning.Visible = True
            Else
                lblWarning.Visible = False
            End If

        Catch ex As Exception
            ' Clearing sUPID on failure blocks saving until a budget is chosen again.
            sUPID = ""
            txtBudget.Text = ""
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 4, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub
End Class
