' A Windows Forms user control for entering or viewing a book's acquisition details, with
' free-text fields and four database-backed combo boxes (Doner, publisher, language, priority).
' The constructor maps a mode string to an EditMode, applies it to the field controls through
' ClearControl, then calls Refresh to fill the combo boxes. Each loader gets its SQL from a helper
' object, runs it, binds the returned table and preselects a default. Key-press handlers limit
' what can be typed into the numeric fields, the ISBN is verified when focus leaves it, and the
' two add buttons reload their list after an OK dialog.
Imports System.ComponentModel
Imports BelsaVik
Imports BelsaVik.MessageLanguage
<ToolboxItem(False)>
Public Class UcCMPBook
    Dim formId As Integer = _UcCMPBook
    ''' <summary>
    ''' Shared scratch field that each loader overwrites with its own query before running it, so
    ''' its value only means something inside the loader that just set it.
    ''' </summary>
    Dim strSQL As String = ""
    Dim objClass As New AcqClass
    Dim objResource As New Resource
    Dim objVendor As New Vendor
    Dim objPolicy As New Policy
    Private _mode As EditMode

    ''' <summary>
    ''' Reloads all four lookup lists; each loader catches its own errors, so a failure in one still
    ''' lets the later ones run.
    ''' </summary>
    Public Overrides Sub Refresh()
        Call Load_Doner()
        Call Load_BookPublisher()
        Call Load_Language()
        Call Load_Priority()
    End Sub
    ''' <summary>
    ''' A mode string other than "new", "edit" or "view" leaves _mode at the enum's default value.
    ''' ClearControl must run before Refresh so the control states are set before the lists are
    ''' bound.
    ''' </summary>
    Sub New(ByVal mode As String)
        InitializeComponent()

        txtReason.Text = getMessage(Me.GetType, "ใช้เพื่อค้นคว้าเพิ่มเติม")

        Select Case mode
            Case "new"
                _mode = EditMode.[New]
            Case "edit"
                _mode = EditMode.Edit
            Case "view"
                _mode = EditMode.View
        End Select

        ClearControl(_mode)
        Refresh()
    End Sub

    ''' <summary>
    ''' Only View and Edit change anything, so New keeps the designer's settings. The loops reach
    ''' only the direct children of TableLayoutPanel10, so controls nested inside other containers
    ''' are left as they are.
    ''' </summary>
    Private Sub ClearControl(ByVal mode As EditMode)
        ' View greys text boxes and makes them read-only and disables combo boxes and buttons;
        ' Edit restores the window colour, 3D border and enabled state.
        If mode = EditMode.View Then
            For Each ctlsView As Control In TableLayoutPanel10.Controls
                If TypeOf ctlsView Is System.Windows.Forms.TextBox Then
                    CType(ctlsView, TextBox).BackColor = System.Drawing.SystemColors.Control
                    CType(ctlsView, TextBox).ReadOnly = True
                    CType(ctlsView, TextBox).BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
                End If


                If TypeOf ctlsView Is System.Windows.Forms.ComboBox Then
                    CType(ctlsView, ComboBox).Enabled = False
                End If

                If TypeOf ctlsView Is System.Windows.Forms.Button Then
                    CType(ctlsView, Button).Enabled = False
                End If
            Next
        ElseIf mode = EditMode.Edit Then
            For Each ctls As Control In TableLayoutPanel10.Controls
                If TypeOf ctls Is System.Windows.Forms.TextBox Then
                    CType(ctls, TextBox).BackColor = System.Drawing.SystemColors.Window
                    CType(ctls, TextBox).ReadOnly = False
                    CType(ctls, TextBox).BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
                End If


                If TypeOf ctls Is System.Windows.Forms.ComboBox Then
                    CType(ctls, ComboBox).Enabled = True
                End If

                If TypeOf ctls Is System.Windows.Forms.Button Then
                    CType(ctls, Button).Enabled = True
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Every loader follows the same steps: query, return silently on Nothing or zero rows (leaving
    ''' the combo box unbound), bind DataSource, then set the display and value columns and
    ''' preselect a value. On an exception the warning begins with a code
    ''' "06.&lt;formId&gt;.&lt;loader&gt;.1", where the loader number is 1 here, 2 for priority, 3
    ''' for publisher and 4 for Doner.
    ''' </summary>
    Private Sub Load_Language()
        Try
            Dim db As New Database.DbExecute
            Dim dt As New DataTable
            strSQL = objPolicy.Language
            dt = db.GetRows(strSQL)
            If dt Is Nothing OrElse dt.Rows.Count = 0 Then Return

            cmbLanguage.DataSource = dt
            cmbLanguage.DisplayMember = dt.Columns("NAME").ToString
            cmbLanguage.ValueMember = dt.Columns("LANGCODE").ToString
            ' Preselects the row whose LANGCODE is "tha".
            SelectValue(cmbLanguage, "tha")
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 1, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try

    End Sub
    Private Sub Load_Priority()
        Try
            Dim dt As New DataTable
            Dim db As New Database.DbExecute

            strSQL = objPolicy.Priority
            dt = db.GetRows(strSQL)
            If dt Is Nothing OrElse dt.Rows.Count = 0 Then Return

            cmbPriority.DataSource = dt
            cmbPriority.DisplayMember = dt.Columns("PRIONAME").ToString
            cmbPriority.ValueMember = dt.Columns("PRIOID").ToString
            ' The default priority comes from objClass.GetPrioID rather than a fixed value.
            SelectValue(cmbPriority, objClass.GetPrioID)
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 2, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try

    End Sub
    Private Sub Load_BookPublisher()
        Try
            Dim dt As New DataTable
            strSQL = objVendor.QueryPublisher("")

            Dim db As New Database.DbExecute
            dt = db.GetRows(strSQL)
            If dt Is Nothing OrElse dt.Rows.Count = 0 Then Return

            cmbPublisher.DataSource = dt
            cmbPublisher.DisplayMember = dt.Columns("VDNAME").ToString
            cmbPublisher.ValueMember = dt.Columns("VDID").ToString
            ' Preselects the VDID "0" row, which also happens on every reload after a publisher is
            ' added.
            SelectValue(cmbPublisher, "0")
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 3, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
    Private Sub Load_Doner()

        Try
            Dim db As New Database.DbExecute
            Dim dt As New DataTable
            strSQL = objVendor.QueryDoner("")
            dt = db.GetRows(strSQL)
            If dt Is Nothing OrElse dt.Rows.Count = 0 Then Return

            cmbDoner.DataSource = dt
            cmbDoner.DisplayMember = dt.Columns("VDNAME").ToString
            cmbDoner.ValueMember = dt.Columns("VDID").ToString
            SelectValue(cmbDoner, "0")
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 4, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
    ''' <summary>
    ''' Title and author fields pass 1 to ChangeKeyBoard; the numeric and code fields below pass 0.
    ''' </summary>
    Private Sub txtBookTitle_GotFocus(sender As Object, e As EventArgs)
        objClass.ChangeKeyBoard(1)
    End Sub
    Private Sub txtAuthor_GotFocus(sender As Object, e As EventArgs)
        objClass.ChangeKeyBoard(1)
    End Sub
    Private Sub txtISBN_GotFocus(sender As Object, e As EventArgs)
        objClass.ChangeKeyBoard(0)
    End Sub
    Private Sub txtEdition_GotFocus(sender As Object, e As EventArgs)
        objClass.ChangeKeyBoard(0)
    End Sub
    Private Sub txtYear_GotFocus(sender As Object, e As EventArgs)
        objClass.ChangeKeyBoard(0)
    End Sub
    Private Sub txtUnit_GotFocus(sender As Object, e As EventArgs)
        objClass.ChangeKeyBoard(0)
    End Sub
    Private Sub txtQuantity_GotFocus(sender As Object, e As EventArgs)
        objClass.ChangeKeyBoard(0)
    End Sub
    Private Sub txtPrice_GotFocus(sender As Object, e As EventArgs)
        objClass.ChangeKeyBoard(0)
    End Sub
    Private Sub txtNetprice_GotFocus(sender As Object, e As EventArgs)
        objClass.ChangeKeyBoard(0)
    End Sub

    Private Sub txtAuthor_MouseHover(sender As Object, e As EventArgs) Handles txtAuthor.MouseHover
        ToolTip1.SetToolTip(txtAuthor, getMessage(Me.GetType, "ระบุชื่อผู้แต่ง (กรณีมีผู้แต่งมากกว่า 1 คน ใช้ ""และ"" ในการเชื่อม)"))
    End Sub
    Private Sub txtISBN_MouseHover(sender As Object, e As EventArgs) Handles txtISBN.MouseHover
        ToolTip1.SetToolTip(txtISBN, getMessage(Me.GetType, "ระบุ ISBN ไม่เกิน 13 หลัก Ex.xxxxxxxxxxxxx"))
    End Sub
    Private Sub txtEdition_MouseHover(sender As Object, e As EventArgs) Handles txtEdition.MouseHover
        ToolTip1.SetToolTip(txtEdition, getMessage(Me.GetType, "ครั้งที่พิมพ์ กรณีที่ไม่ระบุครั้งที่พิมพ์บนหน้าปก ให้ระบุครั้งที่พิมพ์เป็น 1"))
    End Sub

    ''' <summary>
    ''' Allows control characters (0-31, so Backspace works), digits 48-57, uppercase X (88) and DEL
    ''' (127); anything else is swallowed with Handled. For example, lowercase "x" (120) falls to
    ''' Case Else and is rejected.
    ''' </summary>
    Private Sub txtISBN_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtISBN.KeyPress
        Select Case Asc(e.KeyChar)
            Case 0 To 31
            Case 48 To 57
            Case 88
            Case 127
            Case Else
                e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' Spaces are removed before verifying, so "978 0 00 000000 0" is checked as one run of digits.
    ''' Choosing Yes keeps the value and lets focus move on.
    ''' </summary>
    Private Sub txtISBN_Leave(sender As Object, e As EventArgs) Handles txtISBN.Leave
        If txtISBN.TextLength > 0 Then
            txtISBN.Text = Replace(txtISBN.Text, " ", "")
            If ISBN_ISSN.Verify(txtISBN.Text) = False Then
                If MessageBox.Show(getMessage(Me.GetType, "ระบุ ISBN : {0} ไม่ถูกต้อง  vbCrLf  ต้องการทำงานต่อหรือไม่", txtISBN.Text), "", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.Yes Then
                Else
                    ' The reselect is queued with BeginInvoke so it runs after the focus change
                    ' now in progress; selecting directly inside Leave would be overridden by that
                    ' change.
                    BeginInvoke(New MethodInvoker(AddressOf txtISBN.Select))
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Quantity and year accept only control characters and digits, so signs and decimal points
    ''' cannot be typed.
    ''' </summary>
    Private Sub txtQuantity_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtQuantity.KeyPress
        Select Case Asc(e.KeyChar)
            Case 0 To 31
            Case 48 To 57
            Case 127
            Case Else
                e.Handled = True
        End Select
    End Sub
    Private Sub txtYear_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtYear.KeyPress
        Select Case Asc(e.KeyChar)
            Case 0 To 31
            Case 48 To 57
            Case 127
            Case Else
                e.Handled = True
        End Select
    End Sub
    ''' <summary>
    ''' Unit also allows comma and dot, so a keystroke sequence like "1,250.50" is accepted; the
    ''' text is not parsed here.
    ''' </summary>
    Private Sub txtUnit_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtUnit.KeyPress
        Select Case Asc(e.KeyChar)
            Case 0 To 31
            Case 44 'Comma
            Case 46 'Dot
            Case 48 To 57
            Case 127
            Case Else
                e.Handled = True
        End Select
    End Sub

    Private Sub btnAddPublisher_Click(sender As Object, e As EventArgs) Handles btnAddPublisher.Click
        ' The Using block disposes the dialog even when it is cancelled. This button and
        ' btnAddVendor pass different flag patterns to FrmAddVendor.
        Using frmvendor As New FrmAddVendor(False, True, False, False, False, False)
        If frmvendor.ShowDialog() = Windows.Forms.DialogResult.OK Then
            'ReLoad Publisher
            Load_BookPublisher()
        End If
        End Using
    End Sub

    Private Sub btnAddVendor_Click(sender As Object, e As EventArgs) Handles btnAddVendor.Click
        ' On OK only the Doner list is reloaded, and it again preselects VDID "0".
        Using frmvendor As New FrmAddVendor(False, False, False, True, False, False)
        If frmvendor.ShowDialog() = Windows.Forms.DialogResult.OK Then
            'ReLoad
            Load_Doner()
        End If
        End Using
    End Sub
End Class
