' Provides a user control for entering one book for acquisition, with its bibliographic fields,
' prices, reason, publisher, language and priority. The constructor turns a mode string into an
' edit mode, locks or unlocks the input controls to match, then calls Refresh to fill the three
' combo boxes from database queries and preselect their defaults. Key-press handlers filter
' characters as they are typed, and Leave handlers clean up and check each value once focus moves
' on. Leaving the cover price box also rewrites the net price, so the two price boxes stay tied
' together. Each loader writes the shared strSQL field just before it runs its query.
Imports BelsaVik.Database
Imports BelsaVik

<System.ComponentModel.ToolboxItem(False)> _
Public Class UcBook

    ''' <summary>
    ''' Becomes the second part of the error codes shown by the three loaders.
    ''' </summary>
    Dim formId As Integer = GlobalVar._UcBook
    Dim objClass As New AcqClass
    Dim objResource As New Resource
    Dim objVendor As New Vendor
    Dim objPolicy As New Policy
    ''' <summary>
    ''' Holds query text for whichever loader ran last; each loader assigns it before use, so no
    ''' value carries over between calls.
    ''' </summary>
    Dim strSQL As String = ""

    ''' <summary>
    ''' Set only in the constructor; a mode string other than "new", "edit" or "view" leaves it at
    ''' the enum's zero value.
    ''' </summary>
    Private _mode As GlobalVar.EditMode

    Public Sub New(ByVal mode As String)
        ' This call is required by the designer.
        InitializeComponent()
        ' The default reason goes through MessageLanguage so it appears in the current interface
        ' language.
        txtReason.Text = MessageLanguage.getMessage(Me.GetType, "ใช้เพื่อค้นคว้าเพิ่มเติม")
        ' Both prices start at "0.00" so the Leave handlers always have a number to copy or
        ' compare.
        txtPrice.Text = "0.00"
        txtNetprice.Text = "0.00"
        Select Case mode
            Case "new"
                _mode = GlobalVar.EditMode.New
            Case "edit"
                _mode = GlobalVar.EditMode.Edit
            Case "view"
                _mode = GlobalVar.EditMode.View
        End Select

        ' The controls are locked or unlocked before the lists load. In New mode nothing changes,
        ' so the controls keep their designer settings.
        ClearControl(_mode)
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' Reloads all three lookup combo boxes. Each loader queries afresh and reselects its default,
    ''' so any choice the user made in them is replaced.
    ''' </summary>
    Public Overrides Sub Refresh()
        Load_BookPublisher()
        Load_Language()
        Load_Priority()
    End Sub

    ''' <summary>
    ''' Only View and Edit are handled. Only direct children of the two panels are touched; controls
    ''' nested deeper keep their state.
    ''' </summary>
    Private Sub ClearControl(ByVal mode As GlobalVar.EditMode)
        ' View mode gives text boxes a read-only, flat look in the control colour, and disables
        ' every combo box and button.
        If mode = GlobalVar.EditMode.View Then
            For Each ctrl As Control In TableLayoutPanel10.Controls
                If TypeOf ctrl Is TextBox Then
                    Dim tb As TextBox = CType(ctrl, TextBox)
                    tb.BackColor = SystemColors.Control
                    tb.ReadOnly = True
                    tb.BorderStyle = Windows.Forms.BorderStyle.FixedSingle
                End If
                If TypeOf ctrl Is ComboBox Then
                    Dim cb As ComboBox = CType(ctrl, ComboBox)
                    cb.Enabled = False
                End If
                If TypeOf ctrl Is Button Then
                    Dim bt As Button = CType(ctrl, Button)
                    bt.Enabled = False
                End If
            Next

            ' Only the buttons in FlowLayoutPanel2 are toggled; other controls there stay as they
            ' are.
            For Each ctrl As Control In FlowLayoutPanel2.Controls
                If TypeOf ctrl Is Button Then
                    Dim bt As Button = CType(ctrl, Button)
                    bt.Enabled = False
                End If
            Next

        ElseIf mode = GlobalVar.EditMode.Edit Then
            ' Edit mode reverses each View setting, so switching from View to Edit fully restores
            ' input.
            For Each ctrl As Control In TableLayoutPanel10.Controls
                If TypeOf ctrl Is TextBox Then
                    Dim tb As TextBox = CType(ctrl, TextBox)
                    tb.BackColor = SystemColors.Window
                    tb.ReadOnly = False
                    tb.BorderStyle = Windows.Forms.BorderStyle.Fixed3D
                End If
                If TypeOf ctrl Is ComboBox Then
                    Dim cb As ComboBox = CType(ctrl, ComboBox)
                    cb.Enabled = True
                End If
                If TypeOf ctrl Is Button Then
                    Dim bt As Button = CType(ctrl, Button)
                    bt.Enabled = True
                End If
            Next

            For Each ctrl As Control In FlowLayoutPanel2.Controls
                If TypeOf ctrl Is Button Then
                    Dim bt As Button = CType(ctrl, Button)
                    bt.Enabled = True
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' All three loaders follow the same pattern: get the query text from a helper object, run it,
    ''' and stop if the result is null or empty, which leaves the combo unbound. Otherwise they bind
    ''' the display and value columns and pass a default value to SelectValue.
    ''' </summary>
    Private Sub Load_Language()
        Try
            Dim dt As New DataTable
            Dim db As New DbExecute
            strSQL = objPolicy.Language

            dt = db.GetRows(strSQL)
            If dt Is Nothing OrElse dt.Rows.Count = 0 Then
                Exit Sub
            End If
            cmbLanguage.DataSource = dt
            cmbLanguage.DisplayMember = dt.Columns("NAME").ToString
            cmbLanguage.ValueMember = dt.Columns("LANGCODE").ToString

            ' The code "tha" is passed to SelectValue as the default language.
            SelectValue(cmbLanguage, "tha")
        Catch ex As Exception
            ' The error code has the form "06.<formId>.1.1". The third part is 1 here, 2 in
            ' Load_Priority and 3 in Load_BookPublisher, so the message shows which loader failed.
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 1, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End Try
    End Sub

    Private Sub Load_Priority()
        Try
            Dim dt As New DataTable
            Dim db As New DbExecute
            strSQL = objPolicy.Priority

            dt = db.GetRows(strSQL)
            If dt Is Nothing OrElse dt.Rows.Count = 0 Then
                Exit Sub
            End If
            cmbPriority.DataSource = dt
            cmbPriority.DisplayMember = dt.Columns("PRIONAME").ToString
            cmbPriority.ValueMember = dt.Columns("PRIOID").ToString

            ' The default priority comes from objClass.GetPrioID rather than from a fixed value.
            SelectValue(cmbPriority, objClass.GetPrioID)
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 2, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End Try
    End Sub

    Private Sub Load_BookPublisher()
        Try
            Dim dt As New DataTable
            Dim db As New DbExecute
            ' An empty string is passed to QueryPublisher when building the publisher query.
            strSQL = objVendor.QueryPublisher("")
            dt = db.GetRows(strSQL)
            If dt Is Nothing OrElse dt.Rows.Count = 0 Then
                Exit Sub
            End If
            cmbPublisher.DataSource = dt
            cmbPublisher.DisplayMember = dt.Columns("VDNAME").ToString
            cmbPublisher.ValueMember = dt.Columns("VDID").ToString

            ' "0" is passed to SelectValue as the default publisher id.
            SelectValue(cmbPublisher, "0")
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 3, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' The GotFocus handlers call ChangeKeyBoard with 1 for the title and author boxes, and with 0
    ''' for the code and number boxes.
    ''' </summary>
    Private Sub txtBookTitle_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        objClass.ChangeKeyBoard(1)
    End Sub

    Private Sub txtAuthor_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        objClass.ChangeKeyBoard(1)
    End Sub

    Private Sub txtISBN_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        objClass.ChangeKeyBoard(0)
    End Sub

    Private Sub txtEdition_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        objClass.ChangeKeyBoard(0)
    End Sub

    Private Sub txtYear_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        objClass.ChangeKeyBoard(0)
    End Sub

    Private Sub txtUnit_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        objClass.ChangeKeyBoard(0)
    End Sub

    Private Sub txtQuantity_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        objClass.ChangeKeyBoard(0)
    End Sub

    Private Sub txtPrice_GotFocus(sender As Object, e As EventArgs)
        objClass.ChangeKeyBoard(0)
    End Sub

    ''' <summary>
    ''' This one handler serves the GotFocus events of both price boxes.
    ''' </summary>
    Private Sub txtNetprice_GotFocus(sender As Object, e As EventArgs) Handles txtPrice.GotFocus, txtNetprice.GotFocus
        objClass.ChangeKeyBoard(0)
    End Sub

    ''' <summary>
    ''' Tooltip text is fetched through MessageLanguage on each hover, so it follows the current
    ''' language.
    ''' </summary>
    Private Sub txtAuthor_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAuthor.MouseHover
        ToolTip1.SetToolTip(txtAuthor, MessageLanguage.getMessage(Me.GetType, "ระบุชื่อผู้แต่ง (กรณีมีผู้แต่งมากกว่า 1 คน ใช้ ""และ"" ในการเชื่อม)"))
    End Sub

    Private Sub txtISBN_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtISBN.MouseHover
        ToolTip1.SetToolTip(txtISBN, MessageLanguage.getMessage(Me.GetType, "ระบุ ISBN ไม่เกิน 13 หลัก Ex.xxxxxxxxxxxxx"))
    End Sub

    Private Sub txtEdition_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEdition.MouseHover
        ToolTip1.SetToolTip(txtEdition, MessageLanguage.getMessage(Me.GetType, "ครั้งที่พิมพ์ กรณีที่ไม่ระบุครั้งที่พิมพ์บนหน้าปก ให้ระบุครั้งที่พิมพ์เป็น 1"))
    End Sub

    Private Sub txtISBN_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtISBN.KeyPress
        ' Allows control characters (0–31, including backspace), the digits 48–57, 127, and 88,
        ' which is an uppercase "X" for the check digit. A lowercase "x" (120) is swallowed like
        ' any other key.
        Select Case Asc(e.KeyChar)
            Case 0 To 31, 48 To 57, 88, 127

            Case Else
                e.Handled = True
        End Select
    End Sub

    Private Sub txtISBN_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtISBN.Leave
        If txtISBN.TextLength > 0 Then
            ' Pasted text does not pass through the KeyPress filter, so spaces are removed here
            ' before the ISBN is checked.
            txtISBN.Text = Replace(txtISBN.Text, " ", "")
            If ISBN_ISSN.Verify(txtISBN.Text) = False Then
                ' Yes keeps the failing ISBN and lets focus move on; No sends focus back to the
                ' box.
                If MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "ระบุ ISBN : {0} ไม่ถูกต้อง  vbCrLf  ต้องการทำงานต่อหรือไม่", txtISBN.Text), "", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.Yes Then
                    Exit Sub
                Else
                    ' BeginInvoke runs Select after the Leave event has finished, because moving
                    ' focus back while focus is still changing is unreliable in WinForms.
                    BeginInvoke(New MethodInvoker(AddressOf txtISBN.Select))
                End If
            End If
        End If
    End Sub

    Private Sub txtNetprice_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNetprice.KeyPress
        Select Case Asc(e.KeyChar)
            ' Prices also allow comma (44) and period (46), so grouped or decimal amounts can be
            ' typed.
            Case 0 To 31, 44, 46, 48 To 57, 127
                'Allow number
            Case Else
                e.Handled = True
        End Select
    End Sub

    Private Sub txtNetprice_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNetprice.Leave
        Try
            ' Any non-zero length counts as true here. An empty box instead takes the cover price.
            If txtNetprice.TextLength Then
                txtNetprice.Text = objClass.ReTextToInsert(txtNetprice.Text)
                If IsNumeric(Me.txtNetprice.Text) Then
                    ' A net price of zero means "same as the cover price". For example, with a
                    ' cover price of 250.00, typing 0 makes the net price "250.00".
                    If CInt(Me.txtNetprice.Text) = 0 Then
                        Me.txtNetprice.Text = Me.txtPrice.Text
                    Else
                        Me.txtNetprice.Text = CDbl(txtNetprice.Text).ToString("#,##0.00")
                    End If
                    ' Net price may not exceed the cover price. For example, with a cover of
                    ' 200.00, a net of 250 shows the message, clears the box and refocuses it.
                    If CDbl(txtNetprice.Text) > CDbl(txtPrice.Text) Then
                        MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "ราคาสุทธิต้องน้อยกว่าหรือเท่ากับราคาปก"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        txtNetprice.Clear()
                        BeginInvoke(New MethodInvoker(AddressOf txtNetprice.Select))
                        Exit Sub
                    End If
                Else
                    MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "ระบุราคาเป็นตัวเลข"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    txtNetprice.Clear()
                    BeginInvoke(New MethodInvoker(AddressOf txtNetprice.Select))
                    Exit Sub
                End If
            Else
                Me.txtNetprice.Text = txtPrice.Text
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub txtPrice_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPrice.KeyPress
        Select Case Asc(e.KeyChar)
            Case 0 To 31, 44, 46, 48 To 57, 127
                'Allow number
            Case Else
                e.Handled = True
        End Select
    End Sub

    Private Sub txtPrice_Leave(sender As Object, e As EventArgs) Handles txtPrice.Leave
        Try
            ' A valid cover price is formatted and also overwrites the net price. For example,
            ' "1500" becomes "1,500.00" in both boxes, replacing any earlier net price.
            If txtPrice.TextLength Then
                txtPrice.Text = objClass.ReTextToInsert(txtPrice.Text)
                If IsNumeric(Me.txtPrice.Text) Then
                    Me.txtPrice.Text = CDbl(txtPrice.Text).ToString("#,##0.00")
                    Me.txtNetprice.Text = CDbl(txtPrice.Text).ToString("#,##0.00")
                Else
                    MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "ระบุราคาเป็นตัวเลข"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    txtPrice.Clear()
                    BeginInvoke(New MethodInvoker(AddressOf txtPrice.Select))
                    Exit Sub
                End If
            Else
                ' An emptied box goes back to "0.00", so the net-price check still has a number to
                ' convert.
                Me.txtPrice.Text = "0.00"
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub txtQuantity_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtQuantity.KeyPress
        Select Case Asc(e.KeyChar)
            ' Quantity allows digits only, with no separators.
            Case 0 To 31, 48 To 57, 127
                'Allow number 0-9
            Case Else
                e.Handled = True
        End Select
    End Sub

    Private Sub txtYear_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtYear.KeyPress
        Select Case Asc(e.KeyChar)
            ' Year likewise allows digits only.
            Case 0 To 31, 48 To 57, 127
                'Allow number 0-9
            Case Else
                e.Handled = True
        End Select
    End Sub

    Private Sub txtUnit_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtUnit.KeyPress
        ' Unit allows comma and period like the price boxes.
        Select Case Asc(e.KeyChar)
            Case 0 To 31, 44, 46, 48 To 57, 127
                'Allow number
            Case Else
                e.Handled = True
        End Select
    End Sub
    Private Sub btnAddPublisher_Click(sender As Object, e As EventArgs) Handles btnAddPublisher.Click
        ' The publisher list is reloaded only when the dialog returns OK, and the reload resets
        ' the selection to the "0" default.
        Dim frm As New FrmAddVendor(False, True, False, False, False, False)
        If frm.ShowDialog = DialogResult.OK Then
            Call Load_BookPublisher()
        End If
        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here.
        frm.Dispose()
    End Sub
    Private Sub btnRate_Click(sender As Object, e As EventArgs) Handles btnRate.Click
        Dim dlgC As New DlgCurrency
        If dlgC.ShowDialog = DialogResult.OK Then
            ' A zero result leaves the prices untouched. Any other value replaces both the cover
            ' and net price, formatted to two decimals.
            If dlgC._Currency <> 0.0 Then
                txtPrice.Text = CDbl(dlgC._Currency).ToString("#,##0.00")
                txtNetprice.Text = CDbl(dlgC._Currency).ToString("#,##0.00")
            End If
        End If
        dlgC.Dispose()
    End Sub
    ''' <summary>
    ''' The "Exchange Rate" text is fixed English and does not go through MessageLanguage.
    ''' </summary>
    Private Sub btnRate_MouseHover(sender As Object, e As EventArgs) Handles btnRate.MouseHover
        ' Uses the shared ToolTip1, like the text boxes do.
        ToolTip1.Show("Exchange Rate", btnRate)
    End Sub
End Class
