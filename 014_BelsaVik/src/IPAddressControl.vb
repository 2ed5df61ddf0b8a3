Imports System.ComponentModel

''' <summary>
''' An IPv4 address typed into four fields of up to three digits; Text is the fields joined by
''' dots ("..." when empty) and sets them from such a text. A dot or a third digit moves on to the
''' next field, Backspace in an empty field back to the one before, and a field over 255 becomes
''' 255. AllowInternalTab lets Tab stop at each field instead of leaving the control; AutoHeight
''' keeps the height to one line of the font.
''' </summary>
Public Class IPAddressControl
    Inherits UserControl

    Private ReadOnly fields As New List(Of TextBox)
    Private _allowInternalTab As Boolean
    Private _autoHeight As Boolean = True

    Public Sub New()
        BorderStyle = BorderStyle.Fixed3D
        BackColor = SystemColors.Window
        For i As Integer = 0 To 3
            Dim t As New TextBox With {.BorderStyle = BorderStyle.None, .MaxLength = 3, .TextAlign = HorizontalAlignment.Center, .TabStop = (i = 0), .BackColor = BackColor}
            AddHandler t.KeyPress, AddressOf field_KeyPress
            AddHandler t.KeyDown, AddressOf field_KeyDown
            AddHandler t.TextChanged, AddressOf field_TextChanged
            AddHandler t.Leave, AddressOf field_Leave
            fields.Add(t)
            Controls.Add(t)
        Next
        Size = New Size(136, 23)
    End Sub

    <Browsable(True), EditorBrowsable(EditorBrowsableState.Always), DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)>
    Public Overrides Property Text As String
        Get
            If fields Is Nothing Then Return MyBase.Text
            Return String.Join(".", fields.Select(Function(f) f.Text))
        End Get
        Set(value As String)
            Dim parts() As String = If(value, "").Split("."c)
            For i As Integer = 0 To 3
                fields(i).Text = If(i < parts.Length, parts(i).Trim, "")
            Next
            OnTextChanged(EventArgs.Empty)
        End Set
    End Property

    Public Property AllowInternalTab As Boolean
        Get
            Return _allowInternalTab
        End Get
        Set(value As Boolean)
            _allowInternalTab = value
            For i As Integer = 1 To 3
                fields(i).TabStop = value
            Next
        End Set
    End Property

    Public Property AutoHeight As Boolean
        Get
            Return _autoHeight
        End Get
        Set(value As Boolean)
            _autoHeight = value
            If value Then Height = 0
        End Set
    End Property

    Public Property [ReadOnly] As Boolean
        Get
            Return fields(0).ReadOnly
        End Get
        Set(value As Boolean)
            For Each f In fields
                f.ReadOnly = value
                f.BackColor = BackColor
            Next
        End Set
    End Property

    Protected Overrides Sub SetBoundsCore(x As Integer, y As Integer, width As Integer, height As Integer, specified As BoundsSpecified)
        If _autoHeight AndAlso fields IsNot Nothing Then height = fields(0).PreferredHeight + (Me.Height - ClientSize.Height) + 2
        MyBase.SetBoundsCore(x, y, width, height, specified)
    End Sub

    Protected Overrides Sub OnFontChanged(e As EventArgs)
        MyBase.OnFontChanged(e)
        If _autoHeight AndAlso fields IsNot Nothing Then Height = 0
    End Sub

    Protected Overrides Sub OnBackColorChanged(e As EventArgs)
        MyBase.OnBackColorChanged(e)
        If fields Is Nothing Then Exit Sub
        For Each f In fields
            f.BackColor = BackColor
        Next
    End Sub

    ''' <summary>Four equal fields with room for a dot between each two.</summary>
    Protected Overrides Sub OnLayout(e As LayoutEventArgs)
        MyBase.OnLayout(e)
        If fields Is Nothing Then Exit Sub
        Dim dot As Integer = TextRenderer.MeasureText(".", Font).Width
        Dim w As Integer = Math.Max(1, (ClientSize.Width - 3 * dot) \ 4)
        For i As Integer = 0 To fields.Count - 1
            fields(i).SetBounds(i * (w + dot), Math.Max(0, (ClientSize.Height - fields(i).Height) \ 2), w, fields(i).Height)
        Next
    End Sub

    Protected Overrides Sub OnPaint(e As PaintEventArgs)
        MyBase.OnPaint(e)
        If fields Is Nothing Then Exit Sub
        For i As Integer = 0 To 2
            Dim r As New Rectangle(fields(i).Right, fields(i).Top, fields(i + 1).Left - fields(i).Right, fields(i).Height)
            TextRenderer.DrawText(e.Graphics, ".", Font, r, If(Enabled, ForeColor, SystemColors.GrayText), TextFormatFlags.HorizontalCenter Or TextFormatFlags.Bottom)
        Next
    End Sub

    Private Sub field_KeyPress(sender As Object, e As KeyPressEventArgs)
        Dim f As TextBox = DirectCast(sender, TextBox)
        If e.KeyChar = "."c Then
            e.Handled = True
            If f.Text <> "" AndAlso f.SelectionLength = 0 Then moveTo(fields.IndexOf(f) + 1, 0)
        ElseIf Not Char.IsDigit(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    Private Sub field_KeyDown(sender As Object, e As KeyEventArgs)
        Dim f As TextBox = DirectCast(sender, TextBox)
        Dim i As Integer = fields.IndexOf(f)
        If f.SelectionLength > 0 Then Exit Sub
        If (e.KeyCode = Keys.Back OrElse e.KeyCode = Keys.Left) AndAlso f.SelectionStart = 0 AndAlso i > 0 Then
            e.SuppressKeyPress = True
            moveTo(i - 1, fields(i - 1).TextLength)
        ElseIf e.KeyCode = Keys.Right AndAlso f.SelectionStart = f.TextLength AndAlso i < 3 Then
            e.SuppressKeyPress = True
            moveTo(i + 1, 0)
        End If
    End Sub

    Private Sub field_TextChanged(sender As Object, e As EventArgs)
        Dim f As TextBox = DirectCast(sender, TextBox)
        If f.Focused AndAlso f.TextLength = 3 AndAlso f.SelectionStart = 3 Then moveTo(fields.IndexOf(f) + 1, 0)
        OnTextChanged(EventArgs.Empty)
    End Sub

    Private Sub field_Leave(sender As Object, e As EventArgs)
        Dim f As TextBox = DirectCast(sender, TextBox)
        Dim n As Integer
        If Integer.TryParse(f.Text, n) AndAlso n > 255 Then f.Text = "255"
    End Sub

    Private Sub moveTo(ByVal index As Integer, ByVal caret As Integer)
        If index < 0 OrElse index > 3 Then Exit Sub
        fields(index).Focus()
        fields(index).Select(caret, If(caret = 0, fields(index).TextLength, 0))
    End Sub
End Class
