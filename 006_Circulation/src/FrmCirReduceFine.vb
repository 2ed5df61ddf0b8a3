''' <summary>
''' Lets the user lower an item's fine and record a reason for doing so. The caller sets itemName
''' and itemFine before the form loads, so that Load can display them. The OK button checks the
''' typed reduction and the reason, stores them, and closes the dialog with OK, after which the
''' caller reads ReduceFine and Note. While the user types, KeyUp previews the fine that will
''' remain, and focusing the reduction box switches the keyboard layout to English.
''' </summary>
Public Class FrmCirReduceFine
    Inherits BelsaVik._inheritForm

    ' Variables for FrmCirReduceFine
    Const FormID As Integer = 11
    Dim iname As String
    Dim reduce As Double
    ''' <summary>
    ''' The original fine, which is both the upper limit for the reduction and the base for the
    ''' remaining-amount preview.
    ''' </summary>
    Dim ifine As Double
    Dim total As Double
    Dim note_ As String
    ' ผู้ใช้ประกาศค่าตัวแปรเพื่อให้ฟอร์มอื่นเข้าถึง หรือกำหนดค่าได้

    Friend Property ReduceFine() As Double
        Get
            Return reduce
        End Get
        Set(ByVal value As Double)
            reduce = value
        End Set
    End Property

    Friend Property itemFine() As Double
        Get
            Return ifine
        End Get
        Set(ByVal value As Double)
            ifine = value
        End Set
    End Property

    Friend Property itemName() As String
        Get
            Return iname
        End Get
        Set(ByVal value As String)
            iname = value
        End Set
    End Property

    ''' <summary>
    ''' Read-only, because it is set only when OK validation passes.
    ''' </summary>
    Friend ReadOnly Property Note() As String
        Get
            Return note_
        End Get
    End Property

    Private Sub FrmCirReduceFine_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' UserInterface
        If iname <> "" Then txtItemname.Text = iname
        ' A zero fine is left blank, and the custom format drops trailing zeros, so 1234.5 shows
        ' as "1,234.5".
        If ifine <> 0 Then txtItemFine.Text = ifine.ToString("##,###.##")
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If txtReduce.Text = "" Then
            MessageBox.Show(getMessage("กรุณาระบุจำนวนเงินที่ต้องการลดหย่อน"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txtReduce.Select()
            Exit Sub
        ElseIf Not IsNumeric(txtReduce.Text) OrElse CDbl(txtReduce.Text) <= 0 Then
            MessageBox.Show(getMessage("กรุณาระบุจำนวนเงินที่ต้องการลดหย่อนให้ถูกต้อง" & vbCrLf & "ลดหย่อนได้เป็นจำนวนเงินตั้งแต่ 1 บาทขึ้นไป"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txtReduce.Select()
            Exit Sub
        ElseIf CDbl(txtReduce.Text) > ifine Then
            MessageBox.Show(getMessage("จำนวนเงินที่ลดหย่อนมากกว่าค่าปรับเดิม " & vbCrLf & "กรุณาระบุจำนวนเงินที่ต้องการลดหย่อนให้ถูกต้อง" & vbCrLf & "ลดหย่อนได้เป็นจำนวนเงินตั้งแต่ 1 บาทขึ้นไป"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txtReduce.Select()
            Exit Sub
        ElseIf txtnote.Text.Trim = "" Then
            MessageBox.Show(getMessage("โปรดระบุสาเหตุที่ลดหย่อนค่าปรับ"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txtnote.Select()
            Exit Sub
        Else
            reduce = CDbl(txtReduce.Text)
            note_ = txtnote.Text.Trim
            ' Setting DialogResult closes the modal dialog and reports success to the caller.
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Exit Sub
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Cancel leaves ReduceFine and Note unchanged.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub txtReduce_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtReduce.KeyUp
        If txtReduce.Text <> "" Then
            If IsNumeric(Trim(txtReduce.Text)) Then
                Dim reduceitem As Double = 0
                ' No limit is applied here, so a fine of 100 shows 70.00 for 30 and -50.00 for
                ' 150. The OK checks reject the second case.
                reduceitem = ifine - CDbl(txtReduce.Text)
                txtamount.Text = reduceitem.ToString("N2")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Despite its name, this handler is wired to txtReduce.
    ''' </summary>
    Private Sub txtamount_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtReduce.GotFocus
        'เปลี่ยน กี่บอร์ด
        ChangeKeyBoard("E")
    End Sub
    Sub ChangeKeyBoard(ByVal PressKey As String)
        'function บอกเพื่อเปลี่ยน Keyboard
        Dim iLayoutValue As Integer
        Dim sLayoutValue As String
        ' Any value other than "T" or "t" selects the English layout.
        If UCase(PressKey) = "T" Then
            'T=Thai kb
            sLayoutValue = "0000041e"
            iLayoutValue = LoadKeyboardLayout(sLayoutValue, 1)
        Else
            'E=English kb
            sLayoutValue = "00000409"
            iLayoutValue = LoadKeyboardLayout(sLayoutValue, 1)
        End If

    End Sub

End Class
