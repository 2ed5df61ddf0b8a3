' A dialog that records the official number and submission date for an existing cash document. It
' handles either a cash requisition (type "crt") or a cash borrowing (any other type). The
' constructor chooses the captions and puts the document id in txtCRTID. Save then runs the
' matching update, which writes the number, the date as a yyyMMdd string and status 1 into the row
' keyed by that id. The dialog closes with OK only when the update reports no error, while Cancel
' closes it with Cancel, so callers can test DialogResult.
Imports BelsaVik
Imports BelsaVik.Database
Public Class DlgAddCashNo
    ''' <summary>
    ''' Used as the second part of the error code shown when an update throws.
    ''' </summary>
    Dim formId As Integer = GlobalVar._FrmAddCashNo
    Dim strSQL As String = ""
    ''' <summary>
    ''' Set once in the constructor. Only the exact value "crt" selects the requisition path, and
    ''' any other value, including empty, selects borrowing.
    ''' </summary>
    Dim _type As String = ""
    ''' <summary>
    ''' docid goes into txtCRTID on both branches and later becomes the WHERE key of the update.
    ''' </summary>
    Public Sub New(ByVal type As String, ByVal docid As String)
        InitializeComponent()
        _type = type
        If type = "crt" Then
            Me.Text = getMessage("บันทึกเลขที่ใบเบิกเงินสด")
            lblTitle.Text = getMessage("บันทึกเลขที่ใบเบิกเงินสด")
            lblCashID.Text = getMessage("เลขที่อ้างอิงใบขอเบิกเงินสด")
            lblInvoice.Text = getMessage("เลขที่ใบเบิกเงินสด")
            txtCRTID.Text = docid
        Else
            Me.Text = getMessage("บันทึกเลขที่ใบยืมเงินสด")
            lblTitle.Text = getMessage("บันทึกเลขที่ใบยืมเงินสด")
            lblCashID.Text = getMessage("เลขที่อ้างอิงใบขอยืมเงินสด")
            lblInvoice.Text = getMessage("เลขที่ใบยืมเงินสด")
            txtCRTID.Text = docid
        End If
    End Sub
#Region "Update"
    Private Sub Update_BRC()
        ' An empty number stops before any database call and returns focus to the box, leaving the
        ' dialog open.
        If txtCrtNo.TextLength = 0 Then
            MessageBox.Show(getMessage("โปรดระบุเลขที่ใบยืมเงินสด"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txtCrtNo.Select()
            Exit Sub
        End If

        Try
            strSQL = "update LIB_ACQBORROWINGCASH set"
            ' Single quotes are doubled, so a number typed as A'1 is sent as 'A''1' inside the SQL
            ' literal.
            strSQL &= " BRCNO='" & Replace(txtCrtNo.Text, "'", "''") & "'"
            ' "yyy" prints at least three year digits, so a four-digit year prints in full and the
            ' value is eight characters: year, month, day.
            strSQL &= ",BRCSUBMITDATE='" & Format(dtpCrtDate.Value, "yyyMMdd") & "'"
            strSQL &= ",BRCSTATUS=1"
            strSQL &= " where BRCID='" & Replace(txtCRTID.Text, "'", "''") & "'"
            Dim db As New DbExecute
            db.Execute(strSQL)
            ' An empty GetError counts as success. Otherwise the dialog stays open showing the
            ' database message.
            If db.GetError = "" Then
                MessageBox.Show(getMessage("บันทึกข้อมูลเรียบร้อยแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                DialogResult = DialogResult.OK
                Me.Close()
            Else
                MessageBox.Show(db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        Catch ex As Exception
            ' The code reads 06.formId.1.1 on this path and is followed by the exception text.
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 1, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub
    ''' <summary>
    ''' Same steps as Update_BRC, but against the requisition table and CRT columns, and its
    ''' exception code ends in 2.1.
    ''' </summary>
    Private Sub Update_CRT()
        If txtCrtNo.TextLength = 0 Then
            MessageBox.Show(getMessage("โปรดระบุเลขที่ใบเบิกเงินสด"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txtCrtNo.Select()
            Exit Sub
        End If

        Try
            strSQL = "update LIB_ACQCASHREQUISTION set"
            strSQL &= " CRTNO='" & Replace(txtCrtNo.Text, "'", "''") & "'"
            strSQL &= ",CRTSUBMITDATE='" & Format(dtpCrtDate.Value, "yyyMMdd") & "'"
            strSQL &= ",CRTSTATUS=1"
            strSQL &= " where CRTID='" & Replace(txtCRTID.Text, "'", "''") & "'"
            Dim db As New DbExecute
            db.Execute(strSQL)
            If db.GetError = "" Then
                MessageBox.Show(getMessage("บันทึกข้อมูลเรียบร้อยแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                DialogResult = DialogResult.OK
                Me.Close()
            Else
                MessageBox.Show(db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 2, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub
#End Region
#Region "Button"
    ''' <summary>
    ''' Dispatches on the type passed to the constructor.
    ''' </summary>
    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        If _type = "crt" Then
            Update_CRT()
        Else
            Update_BRC()
        End If
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        ' Setting DialogResult before Close lets the caller read Cancel after the dialog returns.
        DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub
#End Region

End Class
