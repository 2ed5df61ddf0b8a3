' Holds a form for entering one acquisition item (title, author, ISBN, edition, year, unit,
' quantity, price and net price) and works in new, edit or view mode. The constructor picks the
' mode, locks or unlocks the inputs through ClearControl and then calls Refresh, which fills the
' publisher, language, priority and media-type combo boxes from queries built by the Policy and
' Vendor objects. Key and focus handlers filter what each text box accepts, and Leave handlers
' format the two price boxes. Leaving the cover price copies it into the net price, so the net
' price has to be entered after the cover price. The add-publisher and exchange-rate dialogs feed
' results back into the same controls.
Imports BelsaVik
Imports BelsaVik.Message
Imports BelsaVik.MessageLanguage
Imports BelsaVik.Database

Public Class UcMap
    ''' <summary>
    ''' This id becomes the second part of every error code shown by the loaders, for example
    ''' "06.&lt;formId&gt;.3.1" for a priority load failure.
    ''' </summary>
    Dim formId As Integer = _UcMap
    Dim objClass As New AcqClass
    Dim objResource As New Resource
    Dim objVendor As New Vendor
    Dim objPolicy As New Policy
    ''' <summary>
    ''' This is scratch space shared by every loader; each one overwrites it before running its
    ''' query, so it never carries a value from one loader to the next.
    ''' </summary>
    Dim strSQL As String = ""
    Dim _mode As EditMode

#Region "NEW CLASS"
    ''' <summary>
    ''' The mode string must be "new", "edit" or "view" in that exact case; any other value leaves
    ''' _mode at the default member of EditMode.
    ''' </summary>
    Sub New(ByVal mode As String)
        InitializeComponent()
        ' The default reason and zeroed prices are set before the mode is applied, so view mode
        ' shows them as read-only text.
        txtReason.Text = getMessage(Me.GetType, "ใช้ประกอบการศึกษา")
        txtPrice.Text = "0.00"
        txtNetprice.Text = "0.00"
        Select Case mode
            Case "new"
                _mode = EditMode.New

            Case "edit"
                _mode = EditMode.Edit

            Case "view"
                _mode = EditMode.View
        End Select

        ' ClearControl only changes the controls for View and Edit; in New mode they keep their
        ' designer state.
        ClearControl(_mode)
        Refresh()
    End Sub
#End Region

    ''' <summary>
    ''' This override does not call the base Refresh, so calling it reloads all four combo boxes
    ''' from the database instead of repainting the control.
    ''' </summary>
    Public Overrides Sub Refresh()

        Load_BookPublisher()
        Load_Language()
        Load_Priority()
        Load_MediaType()

    End Sub

#Region "PROCEDURE"
    ''' <summary>
    ''' Only controls placed directly in TableLayoutPanel10 and buttons directly in FlowLayoutPanel2
    ''' are switched; controls nested deeper inside other containers keep their current state.
    ''' </summary>
    Private Sub ClearControl(ByVal mode As EditMode)
        If mode = EditMode.View Then

            ' View mode makes text boxes read-only rather than disabled, so their text can still
            ' be selected and copied, while combo boxes and buttons are disabled outright.
            For Each ctl As Control In TableLayoutPanel10.Controls
                If TypeOf ctl Is TextBox Then
                    CType(ctl, TextBox).BackColor = SystemColors.Control
                    CType(ctl, TextBox).ReadOnly = True
                    CType(ctl, TextBox).BorderStyle = BorderStyle.FixedSingle

                End If
                If TypeOf ctl Is ComboBox Then
                    CType(ctl, ComboBox).Enabled = False
                End If

                If TypeOf ctl Is Button Then
                    CType(ctl, Button).Enabled = False
                End If
            Next
            For Each ctl As Control In FlowLayoutPanel2.Controls
                If TypeOf ctl Is Button Then
                    CType(ctl, Button).Enabled = False
                End If
            Next

        ElseIf mode = EditMode.Edit Then

            For Each ctl As Control In TableLayoutPanel10.Controls
                If TypeOf ctl Is TextBox Then
                    CType(ctl, TextBox).BackColor = SystemColors.Window
                    CType(ctl, TextBox).ReadOnly = False
                    CType(ctl, TextBox).BorderStyle = BorderStyle.Fixed3D
                End If
                If TypeOf ctl Is ComboBox Then
                    CType(ctl, ComboBox).Enabled = True
                End If
                If TypeOf ctl Is Button Then
                    CType(ctl, Button).Enabled = True
                End If
            Next
            For Each ctl As Control In FlowLayoutPanel2.Controls
                If TypeOf ctl Is Button Then
                    CType(ctl, Button).Enabled = True
                End If
            Next

        End If

    End Sub

#Region "OTHER"
    ''' <summary>
    ''' Each loader follows the same pattern: run the query, bind the table, then select a default
    ''' value. If the query returns nothing or no rows, the combo keeps whatever source it had
    ''' before.
    ''' </summary>
    Private Sub Load_MediaType()

        Try
            Dim dt As New DataTable
            Dim db As New DbExecute

            strSQL = objPolicy.Mediatype

            dt = db.GetRows(strSQL)

            If dt Is Nothing OrElse dt.Rows.Count = 0 Then Return
            cmbType.DataSource = dt
            cmbType.DisplayMember = dt.Columns("TYPENAME").ToString
            cmbType.ValueMember = dt.Columns("TYPEID").ToString
            ' The list starts on the row whose TYPEID is "0".
            SelectValue(cmbType, "0")
        Catch ex As Exception
            ' Any failure, including a missing column name, is shown to the user as code
            ' 06.formId.1.1 with the exception text, and the form keeps running.
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 1, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

    End Sub
    Private Sub Load_Language()
        Try
            Dim dt As New DataTable
            Dim db As New DbExecute

            strSQL = objPolicy.Language

            dt = db.GetRows(strSQL)

            If dt Is Nothing OrElse dt.Rows.Count = 0 Then Return
            cmbLanguage.DataSource = dt
            cmbLanguage.DisplayMember = dt.Columns("NAME").ToString
            cmbLanguage.ValueMember = dt.Columns("LANGCODE").ToString
            ' The language combo starts on LANGCODE "tha".
            SelectValue(cmbLanguage, "tha")
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 2, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

    End Sub
    Private Sub Load_Priority()

        Try
            Dim dt As New DataTable
            Dim db As New DbExecute

            strSQL = objPolicy.Priority

            dt = db.GetRows(strSQL)

            If dt Is Nothing OrElse dt.Rows.Count = 0 Then Return
            cmbPriority.DataSource = dt
            cmbPriority.DisplayMember = dt.Columns("PRIONAME").ToString
            cmbPriority.ValueMember = dt.Columns("PRIOID").ToString
            ' The default priority comes from objClass, not from a fixed literal as in the other
            ' loaders.
            SelectValue(cmbPriority, objClass.GetPrioID)

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 3, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

    End Sub
    Private Sub Load_BookPublisher()
        Try

            Dim dt As New DataTable
            Dim db As New DbExecute

            ' The publisher query is built with an empty argument, and its rows bind VDNAME as the
            ' display text and VDID as the value.
            strSQL = objVendor.QueryPublisher("")
            dt = db.GetRows(strSQL)

            ' An empty result leaves the current publisher list as it was.
            If dt Is Nothing OrElse dt.Rows.Count = 0 Then

            Else

                cmbPublisher.DataSource = dt
                cmbPublisher.DisplayMember = dt.Columns("VDNAME").ToString
                cmbPublisher.ValueMember = dt.Columns("VDID").ToString
                SelectValue(cmbPublisher, "0")

            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 4, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

    End Sub

#End Region

#End Region

#Region "EVENT"

#Region "GOTFOCUS"
    Private Sub txtBookTitle_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        ' ChangeKeyBoard receives 1 for the title and author boxes and 0 for the number-style
        ' boxes below.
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
    ''' This handler is attached to both txtPrice and txtNetprice through its Handles clause.
    ''' </summary>
    Private Sub txtNetprice_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPrice.GotFocus, txtNetprice.GotFocus
        objClass.ChangeKeyBoard(0)
    End Sub

#End Region

#Region "MOUSEOVER"

    Private Sub txtAuthor_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAuthor.MouseHover

        ' The tooltip text is looked up through getMessage on every hover, using the Thai message
        ' as the key.
        ToolTip1.SetToolTip(Me.txtAuthor, getMessage(Me.GetType, "ระบุชื่อผู้แต่ง (กรณีมีผู้แต่งมากกว่า 1 คน ใช้ ""และ"" ในการเชื่อม)"))

    End Sub

    Private Sub txtISBN_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtISBN.MouseHover
        ToolTip1.SetToolTip(Me.txtISBN, getMessage(Me.GetType, "ระบุ ISBN ไม่เกิน 13 หลัก Ex.xxxxxxxxxxxxx"))

    End Sub

    Private Sub txtEdition_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEdition.MouseHover

        ToolTip1.SetToolTip(Me.txtEdition, getMessage(Me.GetType, "ครั้งที่พิมพ์ กรณีที่ไม่ระบุครั้งที่พิมพ์บนหน้าปก ให้ระบุครั้งที่พิมพ์เป็น 1"))

    End Sub

#End Region

#Region "VALIDATE"
    Private Sub txtISBN_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtISBN.KeyPress
        ' Only control keys, digits, uppercase X (code 88) and DEL pass; a lowercase x or a hyphen
        ' is swallowed by setting Handled.
        Select Case Asc(e.KeyChar)
            Case 0 To 31                     'control character  การกดแป้นต่างๆ
            Case 48 To 57                    'numeric characters ตัวเลข
            Case 88                          'X
            Case 127                         'delete
            Case Else : e.Handled = True
        End Select

    End Sub
    Private Sub txtISBN_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtISBN.Leave

        If txtISBN.TextLength > 0 Then

            ' Spaces are stripped before checking because pasted text can still contain them,
            ' since the key filter does not run on paste.
            txtISBN.Text = Replace(txtISBN.Text, " ", "") ' ลบช่องว่าง

            If Not ISBN_ISSN.Verify(txtISBN.Text) Then
                ' Answering Yes keeps the invalid ISBN; answering No sends focus back to the box.
                If MessageBox.Show(getMessage(Me.GetType, "ระบุ ISBN : {0} ไม่ถูกต้อง  vbCrLf  ต้องการทำงานต่อหรือไม่", txtISBN.Text), "", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.Yes Then
                Else
                    ' Focus is moved back through BeginInvoke so that the Select call runs after
                    ' the current focus change has finished, rather than from inside the Leave
                    ' event.
                    BeginInvoke(New MethodInvoker(AddressOf txtISBN.Select))
                End If
            End If
        End If

    End Sub

    Private Sub txtNetprice_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNetprice.KeyPress
        ' Comma and period are allowed so that grouped amounts such as 1,250.50 can be typed.
        Select Case Asc(e.KeyChar)
            Case 0 To 31                     'control character  การกดแป้นต่างๆ
            Case 44                          'comma
            Case 46                          'period
            Case 48 To 57                    'numeric characters ตัวเลข
            Case 127                         'delete
            Case Else : e.Handled = True
        End Select

    End Sub

    Private Sub txtNetprice_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNetprice.Leave

        Try

            ' Leaving the box empty makes the net price equal to the cover price.
            If txtNetprice.TextLength = 0 Then
                txtNetprice.Text = txtPrice.Text
                Exit Sub
            End If

            txtNetprice.Text = objClass.ReTextToInsert(txtNetprice.Text)

            If IsNumeric(txtNetprice.Text) Then
                ' CInt rounds before the zero test, so 0.4 (and 0.5, under banker's rounding)
                ' counts as zero and is replaced by the cover price, while 0.6 becomes 1 and is
                ' kept as "0.60".
                If CInt(txtNetprice.Text) = 0 Then
                    txtNetprice.Text = txtPrice.Text
                Else
                    txtNetprice.Text = CDbl(txtNetprice.Text).ToString("#,##0.00")
                End If

                ' Both values are parsed back from their comma-grouped form. For example, cover
                ' "100.00" and net "150" gives 150 > 100, so the net box is cleared and refocused.
                If (CDbl(txtNetprice.Text) > CDbl(txtPrice.Text)) Then
                    MessageBox.Show(getMessage(Me.GetType, "ราคาสุทธิต้องน้อยกว่าหรือเท่ากับราคาปก"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    txtNetprice.Clear()
                    BeginInvoke(New MethodInvoker(AddressOf txtNetprice.Select))
                    Exit Sub
                End If
            Else
                MessageBox.Show(getMessage(Me.GetType, "ระบุราคาเป็นตัวเลข"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                txtNetprice.Clear()
                BeginInvoke(New MethodInvoker(AddressOf txtNetprice.Select))
                Exit Sub
            End If


        Catch ex As Exception

        End Try


    End Sub

    Private Sub txtPrice_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPrice.KeyPress
        Select Case Asc(e.KeyChar)
            Case 0 To 31                     'control character  การกดแป้นต่างๆ
            Case 44                          'comma
            Case 46                          'period
            Case 48 To 57                    'numeric characters ตัวเลข
            Case 127                         'delete
            Case Else : e.Handled = True
        End Select

    End Sub

    Private Sub txtPrice_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPrice.Leave

        Try
            ' An empty cover price becomes "0.00" and does not touch the net price.
            If txtPrice.TextLength = 0 Then
                txtPrice.Text = "0.00"
                Exit Sub
            End If


            txtPrice.Text = objClass.ReTextToInsert(txtPrice.Text)

            If IsNumeric(txtPrice.Text) Then
                ' This formats the value with grouping and two decimals, so "1234.5" becomes
                ' "1,234.50".
                txtPrice.Text = CDbl(txtPrice.Text).ToString("#,##0.00")
                ' Every valid cover price entry overwrites the net price, so any net price typed
                ' earlier is lost.
                txtNetprice.Text = CDbl(txtPrice.Text).ToString("#,##0.00")

            Else
                MessageBox.Show(getMessage(Me.GetType, "ระบุราคาเป็นตัวเลข"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                txtPrice.Clear()
                BeginInvoke(New MethodInvoker(AddressOf txtPrice.Select))
                Exit Sub
            End If
        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' Quantity accepts only whole digits; comma and period are blocked.
    ''' </summary>
    Private Sub txtQuantity_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtQuantity.KeyPress
        Select Case Asc(e.KeyChar)
            Case 0 To 31                     'control character  การกดแป้นต่างๆ
            Case 48 To 57                    'numeric characters ตัวเลข
            Case 127                         'delete
            Case Else : e.Handled = True
        End Select

    End Sub

    ''' <summary>
    ''' Year also takes digits only, and no length or range is checked here.
    ''' </summary>
    Private Sub txtYear_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtYear.KeyPress
        Select Case Asc(e.KeyChar)
            Case 0 To 31                     'control character  การกดแป้นต่างๆ
            Case 48 To 57                    'numeric characters ตัวเลข
            Case 127                         'delete
            Case Else : e.Handled = True
        End Select

    End Sub

    ''' <summary>
    ''' Unit allows comma and period in the same way as the price boxes.
    ''' </summary>
    Private Sub txtUnit_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtUnit.KeyPress
        Select Case Asc(e.KeyChar)
            Case 0 To 31                     'control character  การกดแป้นต่างๆ
            Case 44                          'comma
            Case 46                          'period
            Case 48 To 57                    'numeric characters ตัวเลข
            Case 127                         'delete
            Case Else : e.Handled = True
        End Select

    End Sub
#End Region

#Region "OTHER"

    Private Sub btnAddPublisher_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAddPublisher.Click

        ' The six flags are passed straight to FrmAddVendor; only the second one is True here.
        Dim dlg As New FrmAddVendor(False, True, False, False, False, False)
        If dlg.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' Reloading on OK shows the new publisher, but it resets the selection to VDID "0"
            ' rather than selecting the added entry.
            Load_BookPublisher()
        End If
        ' A dialog shown with ShowDialog is not disposed when it closes, so it is disposed here
        ' explicitly.
        dlg.Dispose()

    End Sub

    Private Sub btnRate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRate.Click
        Dim dlg As New DlgCurrency
        If dlg.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' A returned amount of 0 is treated as no result, and both prices are left unchanged.
            If dlg._Currency = 0 Then
            Else
                ' A converted amount such as 350.5 fills both boxes as "350.50". This skips the
                ' Leave checks, so the two prices start out equal.
                txtPrice.Text = CDbl(dlg._Currency).ToString("#,##0.00")
                txtNetprice.Text = CDbl(dlg._Currency).ToString("#,##0.00")
            End If
        End If
        dlg.Dispose()
    End Sub

    Private Sub btnRate_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRate.MouseHover
        ' ToolTip.Show displays the text at once on each hover instead of registering it through
        ' SetToolTip.
        ToolTip1.Show("Exchange Rate", Me.btnRate)
    End Sub

#End Region

#End Region




End Class
