''' <summary>
''' Dialog for entering an amount to add to or deduct from a unit, with a live preview of the new
''' actual and available balances. The caller passes the current balances to the constructor and
''' sets UnitName and FromFlag before showing it, because Load reads them. Each edit of the cost box
''' recomputes both previews. After an OK result the caller reads Cost and Note.
''' </summary>
Public Class DlgManageSourceUnit
    Dim acqrecord As New ACQ_RECORD
    Public Property Cost As String
    Public Property Note As String

    Private Property AvaAmount As String
    Private Property Actual As String
    ''' 1 = เพิ่ม 2 = ตัด
    Public Property UnitName As String
    ''' <summary>
    ''' Load and Save treat any value other than 1 as a deduction, but TextChanged negates the
    ''' amount only when the flag is 2.
    ''' </summary>
    Public Property FromFlag As Integer
    Public Sub New(ByVal AvaAmount As String, ByVal Actual As String)
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        _AvaAmount = AvaAmount
        _Actual = Actual

    End Sub

    Private Sub DlgManageSourceUnit_Load(sender As Object, e As EventArgs) Handles Me.Load
        tbxACTUAL.Text = Format(CDec(Actual), "#,##0.00")
        tbxAVAILABLE.Text = Format(CDec(AvaAmount), "#,##0.00")
        If FromFlag = 1 Then
            lbNote.Text = String.Format("เพิ่มไปยัง {0}", UnitName)
            lbAmount.Text = "จำนวนเงินที่ได้รับ"
        Else
            lbNote.Text = String.Format("ตัดออกจาก {0}", UnitName)
            lbAmount.Text = "จำนวนเงินที่ได้ตัดออก"
        End If
    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        If FromFlag = 1 Then
            Cost = tbxCost.Text
        Else
            ' Cost stays as text with the commas kept, so an entry of "1,000.00" becomes
            ' "-1,000.00".
            Cost = String.Format("-{0}", tbxCost.Text)
        End If

        Note = tbxNote.Text
        DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub tbxCost_TextChanged(sender As Object, e As EventArgs) Handles tbxCost.TextChanged
        Dim amount = ""
        Dim textColor As Color

        If tbxCost.TextLength <> 0 Then
            amount = "0"
            If FromFlag = 1 Then
                textColor = Drawing.Color.FromArgb(49, 160, 19)
            Else
                textColor = Drawing.Color.FromArgb(160, 34, 19)
            End If
        Else
            ' Clearing the box puts both previews back to the original balances and resets their
            ' colour to black.
            textColor = Drawing.Color.Black
            tbxACTUAL.Text = Format(CDec(Actual), "#,##0.00")
            tbxAVAILABLE.Text = Format(CDec(AvaAmount), "#,##0.00")
        End If
        tbxACTUAL.ForeColor = textColor
        tbxAVAILABLE.ForeColor = textColor
        Try
            If InStr(tbxCost.Text, ",") > 0 Then
                amount = tbxCost.Text.Replace(",", "")
            Else
                amount = tbxCost.Text
            End If
            If FromFlag = 2 Then
                amount = String.Format("-{0}", amount)
            End If
            ' Worked example: with Actual at 5000 and a deduction of "1,200", amount becomes
            ' "-1200" and the preview shows 3,800.00.
            tbxACTUAL.Text = Format(acqrecord.CStoDec(Actual) + acqrecord.CStoDec(amount), "#,##0.00")
            tbxAVAILABLE.Text = Format(acqrecord.CStoDec(AvaAmount) + acqrecord.CStoDec(amount), "#,##0.00")
            If FromFlag = 2 Then
                ' Only a deduction can disable Save, when the estimated balance would go below
                ' zero or the amount does not parse. An addition never changes the button.
                If (acqrecord.CStoDec(AvaAmount) + acqrecord.CStoDec(amount)) < 0 Then
                    btnSave.Enabled = False
                Else
                    btnSave.Enabled = True
                End If
            End If
        Catch ex As Exception
            ' If parsing throws, the previews keep their last values, and only a deduction blocks
            ' Save.
            If FromFlag = 2 Then
                btnSave.Enabled = False
            End If

        End Try

    End Sub

    Private Sub tbxCost_KeyPress(sender As Object, e As KeyPressEventArgs) Handles tbxCost.KeyPress
        Dim KeyAscii As Integer = Asc(e.KeyChar)

        ' Control characters such as backspace pass through. Apart from them, only the comma, the
        ' period, the digits and DEL are accepted.
        If KeyAscii >= 0 AndAlso KeyAscii <= 31 Then
            Exit Sub
        End If

        If KeyAscii = 44 Then
            Exit Sub
        End If

        If KeyAscii = 46 Then
            Exit Sub
        End If

        If KeyAscii >= 48 AndAlso KeyAscii <= 57 Then
            Exit Sub
        End If

        If KeyAscii = 127 Then
            Exit Sub
        End If

        e.Handled = True
    End Sub

    Private Sub tbxCost_Leave(sender As Object, e As EventArgs) Handles tbxCost.Leave
        Try
            ' Reformats the entry to two decimals with thousands separators. Text that CDec cannot
            ' convert is left as typed.
            tbxCost.Text = Format(CDec(tbxCost.Text), "#,##0.00")
        Catch ex As Exception

        End Try
    End Sub
End Class
