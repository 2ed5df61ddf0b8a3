' Dialog that collects a spine-label key and colour for a call-number type and bar number supplied
' by the caller, then exposes them through read-only properties. The confirm button checks that
' the key is filled in and not already present in lib_spinelabel before returning OK, so the
' caller should read the properties after that result.
Imports System.Windows.Forms
Imports BelsaVik.Database

Public Class FrmAddLabel

    Const formID As Integer = 42
    Dim strSQL As String

    Public Sub New(callnotype As String,barno As String)
        InitializeComponent()
        lblCallnoType.Text = callnotype
        lblBarNo.Text = barno
    End Sub

    Public ReadOnly Property CallNoType As String
        Get
            Return lblCallnoType.Text
        End Get
    End Property

    Public ReadOnly Property BarNo As Integer
        Get
            ' CInt throws if the bar-number label does not hold a number.
            Return CInt(lblBarNo.Text)
        End Get
    End Property

    Public ReadOnly Property BarKey As String
        Get
            Return txtBarKey.Text.Trim
        End Get
    End Property

    Public ReadOnly Property Color As String
        Get
            ' ColorTranslator.ToHtml gives a name for known colours, for example "Red", and
            ' "#RRGGBB" otherwise.
            Return Drawing.ColorTranslator.ToHtml(lblColor.BackColor)
        End Get
    End Property

    Private Sub btnSuccess_Click(sender As Object, e As EventArgs) Handles btnSuccess.Click
        'ตรวจสอบข้อมูลที่บังคับ
        If txtBarKey.Text.Trim = "" Then
            MessageBox.Show(getMessage("กรุณากรอกข้อมูลให้ครบ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        Dim db As New DbExecute
       
        'ตรวจสอบหมู่ซ้ำ
        strSQL = "select count(*) from lib_spinelabel "
        ' Lowering both sides makes the duplicate check case-insensitive, and doubling quotes
        ' turns O'Neil into O''Neil inside the SQL literal.
        strSQL &= "where barno='" & BarNo & "' and lower(barkey)='" & BarKey.ToLower.Replace("'", "''") & "' "
        If CallNoType = "พิเศษ" Then
            ' For this call-number type, existing 'LC' rows also count as duplicates.
            strSQL &= "and (callnotype='" & CallNoType.Replace("'", "''") & "' or callnotype='LC')"
        Else
            strSQL &= "and callnotype='" & CallNoType.Replace("'", "''") & "' "
        End If

        Dim i As Integer = db.ExecuteScalar(strSQL)
        ' Query failures are read from GetError after the call, not raised as exceptions.
        Dim strErr As String = db.GetError
        If strErr <> "" Then
            MessageBox.Show(getMsgErrorString(formID, 1) & "" & vbCrLf & strErr, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        ElseIf i > 0 Then
            MessageBox.Show(getMsgErrorString(formID, 2) & "" & vbCrLf & _
                            getMessage("เลขหมู่ ""{0}"" มีอยู่แล้ว ไม่สามารถซ้ำได้", BarKey), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Else
            ' Setting DialogResult closes the modal form, while the warnings above leave it open
            ' for correction.
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If

    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub lblColor_Click(sender As Object, e As EventArgs) Handles lblColor.Click
        If dlgColor.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' The chosen colour is held only in the label's BackColor, which the Color property
            ' reads.
            lblColor.BackColor = dlgColor.Color
        End If
    End Sub
End Class
