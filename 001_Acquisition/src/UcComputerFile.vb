' A data-entry control for one acquired item. It fills four combo boxes (publisher, language,
' priority, media type) from database queries and switches its fields between read-only and
' editable by mode. Keystroke filters limit numeric fields, and leave handlers reformat and check
' the price fields. Price and net price are linked: leaving a non-empty price overwrites net
' price, and net price may not exceed price. The constructor sets defaults, applies the mode, then
' calls Refresh to load the lists.
Imports System.Data.SqlClient
Imports BelsaVik
Imports BelsaVik.Database
Imports System.Data
Imports System.Environment

''' <summary>
''' แบบฟอร์ม รับเข้าทรัพยากรสารสนเทศ
''' </summary>
Public Class UcComputerFile

    ''' <summary>
    ''' Used as the second segment of the error codes that the loaders show.
    ''' </summary>
    Dim formId As Integer = GlobalVar._UcComputerFile
    Private objClass As New AcqClass
    Private objResource As New Resource
    Private objVendor As New Vendor
    Private objPolicy As New Policy
    ''' <summary>
    ''' Scratch field for query text. Each loader overwrites it just before GetRows, so no value
    ''' carries over from one loader to the next.
    ''' </summary>
    Private strSQL As String = ""
    ''' <summary>
    ''' Set only in the constructor. A mode string other than the three matched leaves the enum's
    ''' zero value.
    ''' </summary>
    Private _mode As GlobalVar.EditMode

    ''' <summary>
    ''' InitializeComponent must run before any control is touched. Defaults are written before
    ''' ClearControl so that a view-mode form still shows them in its read-only boxes.
    ''' </summary>
    Public Sub New(ByVal mode As String)
        InitializeComponent()
        txtReason.Text = MessageLanguage.getMessage(Me.GetType, "ใช้เพื่อค้นคว้าเพิ่มเติม")
        ' Same "#,##0.00" shape that the price leave handlers produce.
        txtPrice.Text = "0.00"
        txtNetprice.Text = "0.00"
        ' Matching is exact and case-sensitive, so "Edit" matches none of these cases and leaves
        ' _mode unset.
        Select Case mode
            Case "new"
                _mode = GlobalVar.EditMode.New
            Case "edit"
                _mode = GlobalVar.EditMode.Edit
            Case "view"
                _mode = GlobalVar.EditMode.View
        End Select
        ClearControl(_mode)
        ' Refresh is overridden below, so this call loads the combo lists from the database.
        Refresh()
    End Sub

    ''' <summary>
    ''' Reloads all four lists. Each loader catches its own exceptions, so one failed query does not
    ''' stop the rest.
    ''' </summary>
    Public Overrides Sub Refresh()
        Load_BookPublisher()
        Load_Language()
        Load_Priority()
        Load_MediaType()
    End Sub

    ''' <summary>
    ''' Only visits direct children of TableLayoutPanel10 and the buttons in FlowLayoutPanel2;
    ''' controls nested deeper are left alone. New mode matches neither branch and keeps the
    ''' designer's settings.
    ''' </summary>
    Private Sub ClearControl(ByVal mode As GlobalVar.EditMode)

        ' View mode: text boxes become read-only with a flat border and the control background
        ' colour; combos and buttons are disabled.
        If mode = GlobalVar.EditMode.View Then
            For Each ctrl As Control In Me.TableLayoutPanel10.Controls
                If TypeOf ctrl Is TextBox Then
                    Dim txt As TextBox = CType(ctrl, TextBox)
                    txt.BackColor = SystemColors.Control
                    txt.ReadOnly = True
                    txt.BorderStyle = BorderStyle.FixedSingle
                End If
                If TypeOf ctrl Is ComboBox Then
                    Dim cmb As ComboBox = CType(ctrl, ComboBox)
                    cmb.Enabled = False
                End If
                If TypeOf ctrl Is Button Then
                    Dim bt As Button = CType(ctrl, Button)
                    bt.Enabled = False
                End If
            Next
            ' Only buttons in this panel are toggled; other controls in it keep their state.
            For Each ctrl As Control In Me.FlowLayoutPanel2.Controls
                If TypeOf ctrl Is Button Then
                    Dim bt As Button = CType(ctrl, Button)
                    bt.Enabled = False
                End If
            Next
        ElseIf mode = GlobalVar.EditMode.Edit Then
            For Each ctrl As Control In Me.TableLayoutPanel10.Controls
                If TypeOf ctrl Is TextBox Then
                    Dim txt As TextBox = CType(ctrl, TextBox)
                    txt.BackColor = SystemColors.Window
                    txt.ReadOnly = False
                    txt.BorderStyle = BorderStyle.Fixed3D
                End If
                If TypeOf ctrl Is ComboBox Then
                    Dim cmb As ComboBox = CType(ctrl, ComboBox)
                    cmb.Enabled = True
                End If
                If TypeOf ctrl Is Button Then
                    Dim bt As Button = CType(ctrl, Button)
                    bt.Enabled = True
                End If
            Next
            For Each ctrl As Control In Me.FlowLayoutPanel2.Controls
                If TypeOf ctrl Is Button Then
                    Dim bt As Button = CType(ctrl, Button)
                    bt.Enabled = True
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Binds the media-type query result to cmbType and preselects the item whose value is "0".
    ''' </summary>
    Private Sub Load_MediaType()
        Dim db As New DbExecute
        Try
            Dim dt As New DataTable
            strSQL = objPolicy.Mediatype
            dt = db.GetRows(strSQL)
            ' On a missing or empty result the method returns early, so the combo keeps any
            ' earlier binding.
            If dt Is Nothing OrElse dt.Rows.Count = 0 Then
                Return
            End If

            cmbType.DataSource = dt
            ' If the TYPENAME or TYPEID columns are absent, the lookup throws and the catch below
            ' shows the error.
            cmbType.DisplayMember = dt.Columns("TYPENAME").ToString
            cmbType.ValueMember = dt.Columns("TYPEID").ToString
            SelectValue(cmbType, "0")

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 1, 1) + vbCrLf + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub Load_Language()
        Try
            Dim dt As New DataTable
            Dim db As New DbExecute
            strSQL = objPolicy.Language
            dt = db.GetRows(strSQL)
            If dt Is Nothing OrElse dt.Rows.Count = 0 Then
                Return
            End If

            cmbLanguage.DataSource = dt
            cmbLanguage.DisplayMember = dt.Columns("NAME").ToString
            cmbLanguage.ValueMember = dt.Columns("LANGCODE").ToString
            ' Language defaults to the row whose LANGCODE is "tha".
            SelectValue(cmbLanguage, "tha")
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 2, 1) + vbCrLf + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub Load_Priority()
        Try
            Dim dt As New DataTable
            Dim db As New DbExecute
            strSQL = objPolicy.Priority
            dt = db.GetRows(strSQL)
            If dt Is Nothing OrElse dt.Rows.Count = 0 Then
                Return
            End If

            cmbPriority.DataSource = dt
            cmbPriority.DisplayMember = dt.Columns("PRIONAME").ToString
            cmbPriority.ValueMember = dt.Columns("PRIOID").ToString
            ' Priority defaults to the ID that objClass.GetPrioID returns.
            SelectValue(cmbPriority, objClass.GetPrioID)
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 3, 1) + vbCrLf + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub Load_BookPublisher()
        Try
            Dim dt As New DataTable
            Dim db As New DbExecute
            ' Publishers come from the Vendor query. btnAddPublisher_Click reruns this loader
            ' after a vendor is added.
            strSQL = objVendor.QueryPublisher("")
            dt = db.GetRows(strSQL)
            If dt Is Nothing OrElse dt.Rows.Count = 0 Then
                Return
            End If

            cmbPublisher.DataSource = dt
            cmbPublisher.DisplayMember = dt.Columns("VDNAME").ToString
            cmbPublisher.ValueMember = dt.Columns("VDID").ToString
            SelectValue(cmbPublisher, "0")
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 4, 1) + vbCrLf + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Title and author pass 1 to ChangeKeyBoard; the code and number fields below pass 0.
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
    ''' This handler is attached by Handles to both price boxes; the GotFocus handlers above have no
    ''' Handles clause here.
    ''' </summary>
    Private Sub txtNetprice_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPrice.GotFocus, txtNetprice.GotFocus
        objClass.ChangeKeyBoard(0)
    End Sub

    Private Sub txtAuthor_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAuthor.MouseHover
        ' Tooltip text is looked up through MessageLanguage on each hover, keyed by the Thai
        ' source text.
        toolTip1.SetToolTip(txtAuthor, MessageLanguage.getMessage(Me.GetType, "ระบุชื่อผู้แต่ง (กรณีมีผู้แต่งมากกว่า 1 คน ใช้ ""และ"" ในการเชื่อม)"))
    End Sub


    Private Sub txtISBN_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtISBN.MouseHover
        toolTip1.SetToolTip(txtISBN, MessageLanguage.getMessage(Me.GetType, "ระบุ ISBN ไม่เกิน 13 หลัก Ex.xxxxxxxxxxxxx"))
    End Sub

    Private Sub txtEdition_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEdition.MouseHover
        toolTip1.SetToolTip(txtEdition, MessageLanguage.getMessage(Me.GetType, "ครั้งที่พิมพ์ กรณีที่ไม่ระบุครั้งที่พิมพ์บนหน้าปก ให้ระบุครั้งที่พิมพ์เป็น 1"))
    End Sub

    ''' <summary>
    ''' Allows control characters, digits, uppercase X (88) and DEL. A lowercase x is rejected.
    ''' Pasted text skips this filter, which is why Leave verifies the whole value.
    ''' </summary>
    Private Sub txtISBN_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtISBN.KeyPress
        Select Case Asc(e.KeyChar)
            Case 0 To 31
                'allows control keys
            Case 48 To 57
                'Accepted
            Case 88
                'allows "X"
            Case 127
                'allows delete
            Case Else
                e.Handled = True
        End Select
    End Sub

    Private Sub txtISBN_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtISBN.Leave
        ' An empty ISBN skips the check. Spaces are removed first so Verify sees only the
        ' characters.
        If txtISBN.TextLength > 0 Then
            txtISBN.Text = Replace(txtISBN.Text, " ", "")
            Dim check As Boolean = ISBN_ISSN.Verify(txtISBN.Text)
            If check = False Then
                ' Answering Yes keeps the invalid ISBN and lets focus move on; No puts focus back
                ' in the box.
                If MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "ระบุ ISBN : {0} ไม่ถูกต้อง  vbCrLf  ต้องการทำงานต่อหรือไม่", txtISBN.Text), "", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.Yes Then
                Else
                    ' BeginInvoke runs Select after the Leave event has finished, because changing
                    ' focus during Leave is not reliable in WinForms.
                    BeginInvoke(New MethodInvoker(AddressOf txtISBN.Select))
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Digits, comma, period, control keys and DEL, so typed values like "1,250.50" get through.
    ''' </summary>
    Private Sub txtNetprice_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNetprice.KeyPress
        Select Case Asc(e.KeyChar)
            Case 0 To 31
                'allows control keys
            Case 44
                'comma
            Case 46
                '.
            Case 48 To 57
                'accept options
            Case 127
                'allows delete
            Case Else
                e.Handled = True
        End Select
    End Sub

    Private Sub txtNetprice_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNetprice.Leave
        Try
            If txtNetprice.TextLength <> 0 Then
                ' The text passes through ReTextToInsert before the numeric checks below.
                txtNetprice.Text = objClass.ReTextToInsert(txtNetprice.Text)
                If IsNumeric(txtNetprice.Text) Then
                    ' A zero net price falls back to the cover price. Example: price "1,200.00"
                    ' and net typed as "0" gives net "1,200.00".
                    If CInt(txtNetprice.Text) = 0 Then
                        txtNetprice.Text = txtPrice.Text
                    Else
                        txtNetprice.Text = CDbl(txtNetprice.Text).ToString("#,##0.00")
                    End If

                    ' Compared as Double. Example: price 100.00 and net 150 shows the warning,
                    ' clears net price and refocuses it.
                    If CDbl(txtNetprice.Text) > CDbl(txtPrice.Text) Then
                        MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "ราคาสุทธิต้องน้อยกว่าหรือเท่ากับราคาปก"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        txtNetprice.Clear()
                        BeginInvoke(New MethodInvoker(AddressOf txtNetprice.Select))
                        Return
                    End If
                Else
                    MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "ระบุราคาเป็นตัวเลข"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    txtNetprice.Clear()
                    BeginInvoke(New MethodInvoker(AddressOf txtNetprice.Select))
                    Return
                End If
            Else
                ' Leaving net price empty copies the cover price into it.
                txtNetprice.Text = txtPrice.Text
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub txtPrice_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPrice.KeyPress
        Select Case Asc(e.KeyChar)
            Case 0 To 31
                'allows control keys
            Case 44
                'comma
            Case 46
                '.
            Case 48 To 57
                'accept options
            Case 127
                'allows delete
            Case Else
                e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' A non-empty numeric price is formatted, and the same value is written into net price,
    ''' replacing any earlier net price. Example: "1500" makes both boxes "1,500.00".
    ''' </summary>
    Private Sub txtPrice_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPrice.Leave
        Try
            If Not txtPrice.TextLength = 0 Then
                txtPrice.Text = objClass.ReTextToInsert(txtPrice.Text)
                If IsNumeric(txtPrice.Text) Then
                    txtPrice.Text = CDbl(txtPrice.Text).ToString("#,##0.00")
                    txtNetprice.Text = CDbl(txtPrice.Text).ToString("#,##0.00")
                Else
                    MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "ระบุราคาเป็นตัวเลข"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    txtPrice.Clear()
                    BeginInvoke(New MethodInvoker(AddressOf txtPrice.Select))
                    Return
                End If
            Else
                ' An empty price becomes "0.00"; net price is not touched on this path.
                txtPrice.Text = "0.00"
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Quantity accepts whole digits only, with no separators.
    ''' </summary>
    Private Sub txtQuantity_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtQuantity.KeyPress
        Select Case Asc(e.KeyChar)
            Case 0 To 31
                'allows control keys
            Case 48 To 57
                'accept options
            Case 127
                'allows delete
            Case Else
                e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' Year accepts digits only.
    ''' </summary>
    Private Sub txtYear_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtYear.KeyPress
        Select Case Asc(e.KeyChar)
            Case 0 To 31
                'allows control keys
            Case 48 To 57
                'accept options
            Case 127
                'allows delete
            Case Else
                e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' Unit accepts comma and period like the price fields.
    ''' </summary>
    Private Sub txtUnit_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtUnit.KeyPress
        Select Case Asc(e.KeyChar)
            Case 0 To 31
                'allows control keys
            Case 44
                'comma
            Case 46
                '.
            Case 48 To 57
                'accept options
            Case 127
                'allows delete
            Case Else
                e.Handled = True
        End Select
    End Sub

    Private Sub btnAddPublisher_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddPublisher.Click
        ' The publisher list is reloaded only when the dialog returns OK. The form is disposed
        ' explicitly because a form shown with ShowDialog is not disposed when it closes.
        Dim frm As New FrmAddVendor(False, True, False, False, False, False)
        Dim r As DialogResult = frm.ShowDialog()
        If r = Windows.Forms.DialogResult.OK Then
            Load_BookPublisher()
        End If
        frm.Dispose()
    End Sub

    Private Sub btnRate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRate.Click
        Dim frm As New DlgCurrency
        Dim r As DialogResult = frm.ShowDialog
        If r = Windows.Forms.DialogResult.OK Then
            ' A zero result leaves both prices unchanged. A non-zero result sets price and net
            ' price to the same value, replacing any discounted net price.
            If frm._Currency <> 0 Then
                txtPrice.Text = CDbl(frm._Currency).ToString("#,##0.00")
                txtNetprice.Text = CDbl(frm._Currency).ToString("#,##0.00")
            End If
        End If
        frm.Dispose()
    End Sub

    Private Sub btnRate_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRate.MouseHover
        ' Shows the hint at once with Show, unlike the text boxes, which register a tooltip with
        ' SetToolTip.
        ToolTip1.Show("Exchange Rate", btnRate)
    End Sub
End Class
