' Records a renewal document for a set of EDB records whose ids arrive as one list string. The
' constructor generates a renewal document id, loads the listed records into the suggestion grid,
' totals their prices and fills the vendor combo. The budget button opens a budget dialog that
' supplies the budget id and approver, and warns when the budget's temporary balance is below the
' total. Save needs a document number and an approver. It then inserts the renewal, previews the
' generated document and writes the print status back before closing with OK.
Imports BelsaVik

Public Class FrmAddRenewalDocNo
    Inherits _inheritForm
    ''' <summary>
    ''' Second segment of every error code shown here, formatted as 06.formId.step.1.
    ''' </summary>
    Dim formId As Integer = GlobalVar._FrmAddRenewalDocNo 'Page ID for Locate Error.
    Dim strSQL As String = ""

    Dim EDBDT As New DataTable
    Dim objEdb As New EDB
    Dim objvendor As New Vendor
    Dim objClass As New AcqClass
    ''' <summary>
    ''' Kept as passed to the constructor and reused unchanged by the renewal insert on save.
    ''' </summary>
    Dim EDBLIST As String = ""
    Dim sUserID As String = ""
    ''' <summary>
    ''' Sum of edbprice over the loaded records, checked against the selected budget's temporary
    ''' balance.
    ''' </summary>
    Dim amount As Double = 0
    ''' <summary>
    ''' Both sUserID and sUPID stay empty until a budget is chosen, and save refuses while sUserID
    ''' is empty.
    ''' </summary>
    Dim sUPID As String = ""
#Region "Constructors"
    Public Sub New(ByVal _EDBIDList As String)
        InitializeComponent()

        txtID.Text = objEdb.GenRenewDocID()
        txtNo.Select()
        EDBLIST = _EDBIDList
        ' The list is pasted straight into the IN clause, so it must already be SQL list text such
        ' as 12,15.
        strSQL = "select * from lib_acqedb where edbid in(" & EDBLIST & ")"
        Dim dbx As New Database.DbExecute
        EDBDT = dbx.GetRows(strSQL)
        dgvSuggestion.Rows.Clear()
        ' Two records priced 100 and 250 give grid rows numbered 1 and 2 and an amount of 350.
        For i As Integer = 0 To EDBDT.Rows.Count - 1
            dgvSuggestion.Rows.Add((i + 1).ToString, EDBDT.Rows(i)("edbtitle").ToString, EDBDT.Rows(i)("edbid").ToString)
            amount += CDbl(EDBDT.Rows(i)("edbprice").ToString)
        Next

        ' Runs after EDBDT is filled because it preselects the vendor of the first loaded record.
        Load_Vendor()
    End Sub

#End Region
#Region "support function"
    Private Sub Load_Vendor()
        Try
            Dim dbx As New Database.DbExecute
            Dim rs As New DataTable

            strSQL = objvendor.QueryEDBVendor("")
            rs = dbx.GetRows(strSQL)
            ' With no vendors the combo is left unbound and nothing is preselected.
            If rs Is Nothing OrElse rs.Rows.Count = 0 Then
                Return
            End If

            cmbVendor.DataSource = rs
            cmbVendor.DisplayMember = rs.Columns("VDNAME").ToString
            cmbVendor.ValueMember = rs.Columns("VDID").ToString
            ' If no records were loaded, Rows(0) throws and the catch below reports error
            ' 06.formId.1.1.
            SelectValue(cmbVendor, EDBDT.Rows(0).Item("EDBVDID").ToString)
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 1, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub
#End Region
#Region "Controls"
#Region "Button"
    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        ' Cancelling reports Retry rather than Cancel to whoever opened this form.
        Me.DialogResult = Windows.Forms.DialogResult.Retry
        Me.Close()
    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        If txtNo.Text = "" Then
            MessageBox.Show("โปรดระบุเลขที่หนังสือ", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If
        If sUserID = "" Then
            MessageBox.Show("โปรดระบุผู้อนุมัติ", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If
        ' Nothing further happens when the insert returns False, so the form stays open for
        ' another try.
        If objEdb.InsertEDBRenewal(EDBLIST, GlobalVar.docType.RENEWAL, "RN", txtID.Text, txtNo.Text, Format(dtpCrtDate.Value, "yyyMMdd"), sUserID, sUPID) Then
            MessageBox.Show("บันทึกข้อมูลเรียบร้อยแล้ว", "", MessageBoxButtons.OK, MessageBoxIcon.Information)

            'BUG ID:688 Decline Document Workflow

            '(S)
            'Close this window and go to the Show Document preview window.

            Dim _objDocument As New AcqDocumentClass
            Dim _documentTable As New DataTable

            ' The culture setting picks the English or Thai template of the same document.
            If BelsaVik.LocalSettings.Default.SysCulture.ToString = "en" Then
                _documentTable = _objDocument.GetDocument("edbapvrenew", _
                                                      "edbapvrenew-EN", _
                                                      True, _
                                                      txtID.Text, _
                                                      "", 0, "", acqSort.Defaultvalue)
            Else
                _documentTable = _objDocument.GetDocument("edbapvrenew", _
                                                      "edbapvrenew-TH", _
                                                      True, _
                                                      txtID.Text, _
                                                      "", 0, "", acqSort.Defaultvalue)
            End If
            Dim frm As New FrmShowDocument(_documentTable, FrmShowDocument.Doc.edbapvrenew)

            ' The print flag is written only when the preview closes with OK.
            If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                '22-03-2016 
                '...Update PRINTFLAG information
                Try
                    strSQL = "update lib_acqedbrenewal set"
                    strSQL &= " EDBRNPRINTFLAG=" & frm._PrintStatus
                    ' The id is not quoted, so this relies on the generated renewal id being
                    ' numeric.
                    strSQL &= " where EDBRNID=" & txtID.Text
                    Dim dbx As New Database.DbExecute
                    dbx.Execute(strSQL)
                Catch ex As Exception
                    ' A failed flag update is only reported, and the form still closes with OK
                    ' because the renewal is already saved.
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 2, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End Try
                '(E)
            End If

            Me.DialogResult = Windows.Forms.DialogResult.OK

            '(E)

            Me.Close()
        End If

    End Sub

    Private Sub btnSelectUser_Click(sender As Object, e As EventArgs) Handles btnSelectUser.Click
        Dim balance, balanceTemp As Double
        balance = 0
        balanceTemp = 0

        Try
            Dim objP As New Policy
            Dim dlg As New DlgSelectBudget2(objP.QueryCurBudgetYear, False)

            ' Only an OK result copies the selection, so cancelling keeps any earlier budget and
            ' approver.
            If dlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
                sUPID = dlg._UPID

                txtBudget.Text = dlg._NameTH + " " + dlg._Year

                balance = dlg._Balance
                balanceTemp = dlg._BalanceTemp

                sUserID = dlg._ApproverID
                txtApprover.Text = dlg._ApproverName

                ' A temporary balance of 300 against an amount of 350 shows the warning, while an
                ' equal value hides it. The warning does not block saving.
                If balanceTemp < amount Then
                    lblWarning.Visible = True
                Else
                    lblWarning.Visible = False
                End If
            End If


        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 3, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub
#End Region
#End Region

End Class
