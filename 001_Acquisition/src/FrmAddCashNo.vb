' Records the document number and submit date for either a cash requisition or a cash borrowing
' request, chosen by the type passed to the constructor. The constructor keeps that type in _type,
' sets the captions for the chosen kind and puts the given document id into txtCRTID. On save,
' btnSave_Click routes to Update_CRT for "crt" and to Update_BRC otherwise. Each builds one
' UPDATE, runs it through Database.DbExecute and closes with DialogResult.OK only when no error
' text comes back.
Imports BelsaVik
Public Class FrmAddCashNo
    ''' <summary>
    ''' formId is used only as the second part of the dotted error code shown when an exception is
    ''' caught.
    ''' </summary>
    Private formId As Integer = GlobalVar._FrmAddCashNo
    Dim strSQL As String = ""
    ''' <summary>
    ''' Only the exact value "crt" selects the requisition path, so any other value, including an
    ''' empty string, is treated as borrowing.
    ''' </summary>
    Dim _type As String = ""
    Public Sub New(ByVal type As String, ByVal docid As String)
        InitializeComponent()
        _type = type
        ' Both branches put docid into txtCRTID, and that value becomes the WHERE key of the later
        ' update, so the row to change is fixed when the form is built.
        If type = "crt" Then
            Me.Text = Me.getMessage("บันทึกเลขที่ใบเบิกเงินสด")
            lblTitle.Text = Me.getMessage("บันทึกเลขที่ใบเบิกเงินสด")
            lblCashID.Text = Me.getMessage("เลขที่อ้างอิงใบขอเบิกเงินสด")
            lblInvoice.Text = Me.getMessage("เลขที่ใบเบิกเงินสด")
            txtCRTID.Text = docid
        Else
            Me.Text = Me.getMessage("บันทึกเลขที่ใบยืมเงินสด")
            lblTitle.Text = Me.getMessage("บันทึกเลขที่ใบยืมเงินสด")
            lblCashID.Text = Me.getMessage("เลขที่อ้างอิงใบขอยืมเงินสด")
            lblInvoice.Text = Me.getMessage("เลขที่ใบยืมเงินสด")
            txtCRTID.Text = docid
        End If

    End Sub
    Private Sub Update_BRC()
        ' An empty number stops the save and returns focus to the box, leaving the dialog open.
        If txtCrtNo.TextLength = 0 Then
            MessageBox.Show(Me.getMessage("โปรดระบุเลขที่ใบยืมเงินสด"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            txtCrtNo.Select()
        Else
            Try
                strSQL = "update LIB_ACQBORROWINGCASH set"
                ' Single quotes are doubled so the typed number stays inside its SQL string
                ' literal, e.g. O'1 is sent as 'O''1'.
                strSQL &= " BRCNO='" & txtCrtNo.Text.Replace("'", "''") & "'"
                strSQL &= ",BRCSUBMITDATE='" & Format(dtpCrtDate.Value, "yyyMMdd") & "'"
                strSQL &= ",BRCSTATUS=1"
                strSQL &= " where BRCID='" & txtCRTID.Text.Replace("'", "''") & "'"
                Dim objDB As New Database.DbExecute
                objDB.Execute(strSQL)
                ' An empty GetError is the success signal; otherwise its text is shown and the
                ' dialog stays open for another try.
                If objDB.GetError = "" Then
                    MessageBox.Show(Me.getMessage("บันทึกข้อมูลเรียบร้อยแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Me.DialogResult = System.Windows.Forms.DialogResult.OK
                    Me.Close()
                Else
                    MessageBox.Show(objDB.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If

            Catch ex As Exception
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 1, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Same flow as Update_BRC, but it writes the CRT columns of the requisition table.
    ''' </summary>
    Private Sub Update_CRT()
        If txtCrtNo.TextLength = 0 Then
            MessageBox.Show(Me.getMessage("โปรดระบุเลขที่ใบเบิกเงินสด"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            txtCrtNo.Select()
        Else
            Try
                strSQL = "update LIB_ACQCASHREQUISTION set"
                strSQL &= " CRTNO='" & txtCrtNo.Text.Replace("'", "''") & "'"
                strSQL &= ",CRTSUBMITDATE='" & Format(dtpCrtDate.Value, "yyyMMdd") & "'"
                strSQL &= ",CRTSTATUS=1"
                strSQL &= " where CRTID='" & txtCRTID.Text.Replace("'", "''") & "'"
                Dim objDB As New Database.DbExecute
                objDB.Execute(strSQL)
                If objDB.GetError = "" Then
                    MessageBox.Show(Me.getMessage("บันทึกข้อมูลเรียบร้อยแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Me.DialogResult = System.Windows.Forms.DialogResult.OK
                    Me.Close()
                Else
                    MessageBox.Show(objDB.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If

            Catch ex As Exception
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 2, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End Try
        End If
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        ' Cancel lets the caller tell an abandoned dialog from a saved one, which returns OK.
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()

    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        If _type = "crt" Then
            Update_CRT()
        Else
            Update_BRC()
        End If

    End Sub
End Class
