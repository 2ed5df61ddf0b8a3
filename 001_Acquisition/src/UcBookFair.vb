' A user control for entering one book-fair acquisition item. It fills four lookup combo boxes
' from database queries, restricts and reformats what is typed, and locks or unlocks its inputs
' according to an edit mode. The constructor sets the default reason and price text and runs the
' four loaders, then maps the mode string and calls ClearControl, so the lists are bound before
' the mode is applied. Price and net price stay linked: a new price is copied into net price, and
' net price is checked against the price when the user leaves it.
Imports System.Windows.Forms
Imports BelsaVik

<System.ComponentModel.ToolboxItem(False)> _
Public Class UcBookFair

    '--- Private ---
    '---------------
    Private formId As Integer = GlobalVar._UcBookFair
    ''' <summary>
    ''' Supplies the default priority, the keyboard switching on focus, and the clean-up of price
    ''' text before it is parsed.
    ''' </summary>
    Private objClass As New AcqClass
    Private objResource As New Resource

    ''' <summary>
    ''' Builds the publisher and book shop queries. objPolicy below builds the language and priority
    ''' queries.
    ''' </summary>
    Private objVendor As New Vendor
    Private objPolicy As New Policy

    ''' <summary>
    ''' Shared by all four loaders. Each one overwrites it just before running its query, so it only
    ''' ever holds the last query sent.
    ''' </summary>
    Private strSQL As String = ""
    Private _mode As GlobalVar.EditMode

    ''' <summary>
    ''' Expects "new", "edit" or "view". Any other string matches no Case and leaves _mode at its
    ''' default value before ClearControl runs.
    ''' </summary>
    Public Sub New(ByVal mode As String)
        ' This call is required by the designer.
        InitializeComponent()

        Me.txtReason.Text = MessageLanguage.getMessage(Me.GetType, "ใช้เพื่อค้นคว้าเพิ่มเติม")
        Me.txtPrice.Text = "0.00"
        Me.txtNetprice.Text = "0.00"

        ' The lists are filled here, before the mode is known, so a read-only view still shows
        ' bound values in its disabled combo boxes.
        Load_BookShop()
        Load_BookPublisher()
        Load_Language()
        Load_Priority()

        Select Case mode
            Case "new"
                _mode = GlobalVar.EditMode.New
            Case "edit"
                _mode = GlobalVar.EditMode.Edit
            Case "view"
                _mode = GlobalVar.EditMode.View
        End Select
        ClearControl(_mode)
        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' Only View and Edit change anything, and only for the direct children of TableLayoutPanel10
    ''' and the buttons in FlowLayoutPanel2. In New mode the controls keep their designer state.
    ''' View makes text boxes read-only with a flat, greyed look rather than disabling them, so
    ''' their text can still be selected. Edit restores the normal look, which lets the same control
    ''' switch back after being shown in View.
    ''' </summary>
    Private Sub ClearControl(ByVal mode As GlobalVar.EditMode)
        If mode = GlobalVar.EditMode.View Then

            For Each ctrl As Control In TableLayoutPanel10.Controls
                If TypeOf ctrl Is TextBox Then
                    With DirectCast(ctrl, TextBox)
                        .BackColor = System.Drawing.SystemColors.Control
                        .ReadOnly = True
                        .BorderStyle = BorderStyle.FixedSingle
                    End With
                End If
                If TypeOf ctrl Is ComboBox Then
                    With DirectCast(ctrl, ComboBox)
                        .Enabled = False
                    End With
                End If
                If TypeOf ctrl Is Button Then
                    With DirectCast(ctrl, Button)
                        .Enabled = False
                    End With
                End If
            Next

            For Each c As Control In FlowLayoutPanel2.Controls
                If TypeOf c Is Button Then
                    With DirectCast(c, Button)
                        .Enabled = False
                    End With
                End If
            Next

        ElseIf mode = GlobalVar.EditMode.Edit Then

            For Each ctrl As Control In TableLayoutPanel10.Controls
                If TypeOf ctrl Is TextBox Then
                    With DirectCast(ctrl, TextBox)
                        .BackColor = System.Drawing.SystemColors.Window
                        .ReadOnly = False
                        .BorderStyle = BorderStyle.Fixed3D
                    End With
                End If
                If TypeOf ctrl Is ComboBox Then
                    With DirectCast(ctrl, ComboBox)
                        .Enabled = True
                    End With
                End If
                If TypeOf ctrl Is Button Then
                    With DirectCast(ctrl, Button)
                        .Enabled = True
                    End With
                End If
            Next

            For Each c As Control In FlowLayoutPanel2.Controls
                If TypeOf c Is Button Then
                    With DirectCast(c, Button)
                        .Enabled = True
                    End With
                End If
            Next

        End If
    End Sub

    ''' <summary>
    ''' Binds the language list so that NAME is shown and LANGCODE is the value, then asks for "tha"
    ''' as the starting choice. An empty or missing result leaves the combo box unbound.
    ''' </summary>
    Private Sub Load_Language()
        Try
            Dim dt As New DataTable
            Dim db As New Database.DbExecute

            strSQL = objPolicy.Language
            dt = db.GetRows(strSQL)

            If dt Is Nothing OrElse dt.Rows.Count = 0 Then
                Exit Sub
            End If

            Me.cmbLanguage.DataSource = dt
            Me.cmbLanguage.DisplayMember = dt.Columns("NAME").ToString
            Me.cmbLanguage.ValueMember = dt.Columns("LANGCODE").ToString
            SelectValue(Me.cmbLanguage, "tha")

        Catch ex As Exception
            ' The code reads 06.formId.1.1. The third number identifies the loader (1 language, 2
            ' priority, 3 publisher, 4 book shop), so a user report can be traced to one query.
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 1, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern as Load_Language, showing PRIONAME with PRIOID as the value. The starting value
    ''' comes from objClass.GetPrioID rather than a fixed literal.
    ''' </summary>
    Private Sub Load_Priority()
        Try
            Dim dt As New DataTable
            Dim db As New Database.DbExecute

            strSQL = objPolicy.Priority
            dt = db.GetRows(strSQL)

            If dt Is Nothing OrElse dt.Rows.Count = 0 Then
                Exit Sub
            End If

            Me.cmbPriority.DataSource = dt
            Me.cmbPriority.DisplayMember = dt.Columns("PRIONAME").ToString
            Me.cmbPriority.ValueMember = dt.Columns("PRIOID").ToString
            SelectValue(Me.cmbPriority, objClass.GetPrioID)

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 2, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    ''' <summary>
    ''' Also called again after a publisher is added. Rebinding replaces the whole list and sets the
    ''' selection back to "0".
    ''' </summary>
    Private Sub Load_BookPublisher()
        Try
            Dim dt As New DataTable
            Dim db As New Database.DbExecute

            strSQL = objVendor.QueryPublisher("")
            dt = db.GetRows(strSQL)

            If dt Is Nothing OrElse dt.Rows.Count = 0 Then
                Exit Sub
            End If
            ' Data Source
            Me.cmbPublisher.DataSource = dt
            ' Column Name
            Me.cmbPublisher.DisplayMember = dt.Columns("VDNAME").ToString
            ' Code
            Me.cmbPublisher.ValueMember = dt.Columns("VDID").ToString
            SelectValue(Me.cmbPublisher, "0")

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 3, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    ''' <summary>
    ''' Unlike the other loaders, this one picks the first row by index instead of by value. That is
    ''' valid here because the early exit guarantees at least one row.
    ''' </summary>
    Private Sub Load_BookShop()
        Try
            Dim dt As New DataTable
            Dim db As New Database.DbExecute

            strSQL = objVendor.QueryBookShop("")
            dt = db.GetRows(strSQL)

            If dt Is Nothing OrElse dt.Rows.Count = 0 Then
                Exit Sub
            End If
            ' Data Source
            Me.cmbBookShop.DataSource = dt
            ' Column Name
            Me.cmbBookShop.DisplayMember = dt.Columns("VDNAME").ToString
            ' Code
            Me.cmbBookShop.ValueMember = dt.Columns("VDID").ToString
            Me.cmbBookShop.SelectedIndex = 0

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 4, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub


#Region "method of control"
#Region "Focus"
    ''' <summary>
    ''' Title and author use ChangeKeyBoard(1). The ISBN, edition, year, unit, quantity and price
    ''' fields use 0.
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
    Private Sub txtPrice_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        objClass.ChangeKeyBoard(0)
    End Sub
    ''' <summary>
    ''' Wired to txtPrice.GotFocus and txtNetprice.GotFocus.
    ''' </summary>
    Private Sub txtNetprice_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPrice.GotFocus, txtNetprice.GotFocus
        objClass.ChangeKeyBoard(0)
    End Sub
#End Region
#Region "Mouse Hover"
    Private Sub txtAuthor_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAuthor.MouseHover
        Me.ToolTip1.SetToolTip(Me.txtAuthor, MessageLanguage.getMessage(Me.GetType, "ระบุชื่อผู้แต่ง (กรณีมีผู้แต่งมากกว่า 1 คน ใช้ ""และ"" ในการเชื่อม)"))
    End Sub
    Private Sub txtISBN_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtISBN.MouseHover
        Me.ToolTip1.SetToolTip(Me.txtISBN, MessageLanguage.getMessage(Me.GetType, "ระบุ ISBN ไม่เกิน 13 หลัก Ex.xxxxxxxxxxxxx"))
    End Sub
    Private Sub txtEdition_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEdition.MouseHover
        Me.ToolTip1.SetToolTip(Me.txtEdition, MessageLanguage.getMessage(Me.GetType, "ครั้งที่พิมพ์ กรณีที่ไม่ระบุครั้งที่พิมพ์บนหน้าปก ให้ระบุครั้งที่พิมพ์เป็น 1"))
    End Sub

#End Region

#Region "Keypress Event"
    ''' <summary>
    ''' Lets through control characters (0–31, including Backspace), digits 48–57, uppercase X (88)
    ''' and Delete (127). Setting e.Handled discards every other key, so spaces and hyphens cannot
    ''' be typed, although pasted text can still contain them.
    ''' </summary>
    Private Sub txtISBN_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtISBN.KeyPress
        ''--- 0 - 9 ---
        Select Case Asc(e.KeyChar)
            Case 0 To 31, 48 To 57, 88, 127
                Exit Sub
        End Select
        e.Handled = True

    End Sub
    Private Sub txtISBN_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtISBN.Leave
        If txtISBN.TextLength > 0 Then
            ' Strips spaces, which can still arrive by paste, before the check digit is verified.
            Me.txtISBN.Text = Replace(Me.txtISBN.Text, " ", "")

            If Not BelsaVik.ISBN_ISSN.Verify(Me.txtISBN.Text) Then
                ' If the user answers Yes the invalid ISBN is kept and focus moves on. If the
                ' answer is No, focus is sent back to the box.
                If MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "ระบุ ISBN : {0} ไม่ถูกต้อง  vbCrLf  ต้องการทำงานต่อหรือไม่", Me.txtISBN.Text), "", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.Yes Then
                    Exit Sub
                End If
                ' Posted through BeginInvoke so that Select runs after the current focus change
                ' completes. Calling Select directly inside Leave would be overridden by the move
                ' already in progress.
                BeginInvoke(New MethodInvoker(AddressOf txtISBN.Select))

            End If
        End If

    End Sub
    ''' <summary>
    ''' Net price and price accept digits, comma (44) and period (46) as well as control keys and
    ''' Delete, so grouped values such as 1,250.00 can be typed.
    ''' </summary>
    Private Sub txtNetprice_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNetprice.KeyPress
        Select Case Asc(e.KeyChar)
            Case 0 To 31, 44, 46, 48 To 57, 127
                Exit Sub
        End Select
        e.Handled = True
    End Sub
    ''' <summary>
    ''' Leaving the box empty copies the cover price. A value that equals zero also takes the cover
    ''' price. Any other number is reformatted and must not exceed the price: with a price of
    ''' 1,200.00, entering 1500 becomes 1,500.00, fails the check, and is cleared with focus sent
    ''' back. Any exception ends the handler silently.
    ''' </summary>
    Private Sub txtNetprice_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNetprice.Leave

        Try
            If Me.txtNetprice.TextLength > 0 Then
                txtNetprice.Text = objClass.ReTextToInsert(Me.txtNetprice.Text)
                If IsNumeric(txtNetprice.Text) Then
                    ' CInt rounds, so a value that rounds to zero, such as 0.4, is also treated as
                    ' zero and replaced by the price.
                    If CInt(txtNetprice.Text) = 0 Then
                        txtNetprice.Text = txtPrice.Text
                    Else
                        txtNetprice.Text = CDbl(Me.txtNetprice.Text).ToString("#,##0.00")
                    End If

                    If CDbl(Me.txtNetprice.Text) > CDbl(Me.txtPrice.Text) Then
                        MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "ราคาสุทธิต้องน้อยกว่าหรือเท่ากับราคาปก"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        txtNetprice.Clear()
                        BeginInvoke(New MethodInvoker(AddressOf txtNetprice.Select))
                        Exit Sub
                    End If

                Else
                    MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "ระบุราคาเป็นตัวเลข"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    txtNetprice.Clear()
                    BeginInvoke(New MethodInvoker(AddressOf txtNetprice.Select))
                    Exit Sub
                End If
            Else
                txtNetprice.Text = txtPrice.Text
            End If

        Catch ex As Exception
        End Try
    End Sub

    Private Sub txtPrice_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPrice.KeyPress
        Select Case Asc(e.KeyChar)
            Case 0 To 31, 44, 46, 48 To 57, 127
                Exit Sub
        End Select
        e.Handled = True
    End Sub
    ''' <summary>
    ''' After ReTextToInsert, a numeric result such as 1234.5 is shown as 1,234.50 in both price
    ''' boxes. This means changing the price always resets any net price entered earlier. An empty
    ''' box becomes 0.00, and non-numeric text is cleared with focus sent back.
    ''' </summary>
    Private Sub txtPrice_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPrice.Leave
        Try
            If Me.txtPrice.TextLength > 0 Then
                Me.txtPrice.Text = objClass.ReTextToInsert(Me.txtPrice.Text)
                If IsNumeric(Me.txtPrice.Text) Then
                    Me.txtPrice.Text = CDbl(Me.txtPrice.Text).ToString("#,##0.00")
                    Me.txtNetprice.Text = CDbl(Me.txtPrice.Text).ToString("#,##0.00")

                Else
                    MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "ระบุราคาเป็นตัวเลข"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Me.txtPrice.Clear()
                    BeginInvoke(New MethodInvoker(AddressOf txtPrice.Select))
                    Exit Sub
                End If
            Else
                Me.txtPrice.Text = "0.00"
            End If

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Quantity and year accept only digits plus control keys and Delete, so no decimal separator
    ''' can be typed.
    ''' </summary>
    Private Sub txtQuantity_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtQuantity.KeyPress
        ''--- 0 - 9 ---
        Select Case Asc(e.KeyChar)
            Case 0 To 31, 48 To 57, 127
                Exit Sub
        End Select
        e.Handled = True
    End Sub
    Private Sub txtYear_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtYear.KeyPress
        Select Case Asc(e.KeyChar)
            Case 0 To 31, 48 To 57, 127
                Exit Sub
        End Select
        e.Handled = True
    End Sub
    ''' <summary>
    ''' Unit also allows comma and period, like the price fields.
    ''' </summary>
    Private Sub txtUnit_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtUnit.KeyPress
        Select Case Asc(e.KeyChar)
            Case 0 To 31, 44, 46, 48 To 57, 127
                Exit Sub
        End Select
        e.Handled = True
    End Sub
#End Region

    ''' <summary>
    ''' Opens the vendor dialog with only its second flag set. The book shop button sets only the
    ''' third. On OK the list is reloaded so the new vendor appears.
    ''' </summary>
    Private Sub btnAddPublisher_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAddPublisher.Click
        Using dlg As New FrmAddVendor(False, True, False, False, False, False)
            If dlg.ShowDialog() = DialogResult.OK Then
                Load_BookPublisher()
            End If
        End Using
    End Sub

    ''' <summary>
    ''' A zero rate from the dialog changes nothing. Any other value overwrites both price and net
    ''' price, so net price equals the cover price afterwards.
    ''' </summary>
    Private Sub btnRate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRate.Click
        Using frmCurr As New DlgCurrency
        If frmCurr.ShowDialog = Windows.Forms.DialogResult.OK Then
            If frmCurr._Currency <> 0.00 Then
                Me.txtPrice.Text = CDbl(frmCurr._Currency).ToString("#,##0.00")
                Me.txtNetprice.Text = CDbl(frmCurr._Currency).ToString("#,##0.00")
            End If
        End If
        End Using
    End Sub
    Private Sub btnRate_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRate.MouseHover
        ' Uses Show rather than SetToolTip, so the tip appears at once on each hover instead of
        ' waiting for the tooltip's own delay.
        ToolTip1.Show("Exchange Rate", btnRate)
    End Sub

    Private Sub btnAddBookShop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddBookShop.Click
        Using dlg As New FrmAddVendor(False, False, True, False, False, False)
            If dlg.ShowDialog() = DialogResult.OK Then
                Load_BookShop()
            End If
        End Using
    End Sub

#End Region
End Class
