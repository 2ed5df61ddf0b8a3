' A WinForms user control for entering book acquisition details: its combo boxes are filled from
' database queries, and its text boxes filter and check what is typed. The constructor maps a mode
' string to an edit mode, sets the controls in TableLayoutPanel10 to read-only or editable, and
' then calls Refresh, which runs the five Load_ routines. Each loader gets its SQL from a Policy
' or Vendor helper, runs it with a new DbExecute and binds the returned table to one combo box.
' Any exception is shown in a coded message box. The two add buttons open a vendor dialog and
' reload the matching combo when it returns OK.
Imports BelsaVik.Database
Imports BelsaVik

Public Class UcCMPMap

    ''' <summary>
    ''' Used as the second part of the dotted error code in every loader's message box.
    ''' </summary>
    Dim formId As Integer = GlobalVar._UcCMPMap
    ''' <summary>
    ''' Shared scratch field: each loader overwrites it with its own query before running it, so it
    ''' only holds the most recent query.
    ''' </summary>
    Private strSQL As String = ""
    Dim objClass As New AcqClass
    Dim objResource As New Resource
    Dim objVendor As New Vendor
    Dim objPolicy As New Policy

    ''' <summary>
    ''' Set once in the constructor and only read there, by ClearControl.
    ''' </summary>
    Dim _mode As GlobalVar.EditMode
    ''' <summary>
    ''' Only "new", "edit" and "view" are matched. Any other string leaves _mode at its default
    ''' value, and ClearControl then changes nothing because it acts only on View and Edit.
    ''' </summary>
    Public Sub New(ByVal mode As String)
        InitializeComponent()
        txtReason.Text = MessageLanguage.getMessage(Me.GetType, "ใช้เพื่อค้นคว้าเพิ่มเติม")

        Select Case mode
            Case "new"
                Me._mode = GlobalVar.EditMode.New
            Case "edit"
                Me._mode = GlobalVar.EditMode.Edit
            Case "view"
                Me._mode = GlobalVar.EditMode.View
        End Select
        ' Runs before the combos are bound, so in view mode they are already disabled when the
        ' data arrives.
        ClearControl(Me._mode)
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' Overrides Control.Refresh to reload every lookup list instead of calling the base repaint.
    ''' Anything that calls Refresh on this control reruns all five queries.
    ''' </summary>
    Public Overrides Sub Refresh()
        Call Load_Doner()
        Call Load_BookPublisher()
        Call Load_Language()
        Call Load_Priority()
        Call Load_MediaType()
    End Sub

    Private Sub Load_MediaType()
        Try
            Dim dbExec As New DbExecute
            Dim dt As New DataTable
            strSQL = objPolicy.Mediatype()
            dt = dbExec.GetRows(strSQL)
            ' A Nothing or empty result leaves the combo exactly as it was. After a reload from an
            ' add dialog, that means the earlier binding stays in place.
            If dt Is Nothing OrElse dt.Rows.Count = 0 Then

            Else
                ' The DataSource is assigned before DisplayMember and ValueMember, so the binding
                ' briefly uses default member names until both are set. The column lookups throw
                ' if the query lacks these columns, and the Catch below then reports it.
                Me.cmbType.DataSource = dt
                Me.cmbType.DisplayMember = dt.Columns("TYPENAME").ToString
                Me.cmbType.ValueMember = dt.Columns("TYPEID").ToString
                SelectValue(Me.cmbType, "0")

            End If
        Catch ex As Exception
            ' Produces a code such as "06.<formId>.1.1". The third number identifies the loader (1
            ' media type, 2 language, 3 priority, 4 publisher, 5 donor), followed by the exception
            ' text.
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 1, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' New mode matches neither branch, so controls keep their designer settings. Only direct
    ''' children of TableLayoutPanel10 are visited; controls nested in child containers are not
    ''' touched.
    ''' </summary>
    Private Sub ClearControl(ByVal mode As GlobalVar.EditMode)
        If mode = GlobalVar.EditMode.View Then
            ' View mode: text boxes become read-only with a flat, grey look, while combo boxes and
            ' buttons are disabled. The Edit branch below reverses each of these settings.
            For Each ctl As Control In Me.TableLayoutPanel10.Controls
                If TypeOf ctl Is TextBox Then
                    Dim dr = DirectCast(ctl, TextBox)
                    dr.BackColor = SystemColors.Control
                    dr.ReadOnly = True
                    dr.BorderStyle = BorderStyle.FixedSingle
                End If

                If TypeOf ctl Is ComboBox Then
                    Dim dt = DirectCast(ctl, ComboBox)
                    dt.Enabled = False
                End If

                If TypeOf ctl Is Button Then
                    Dim dc = DirectCast(ctl, Button)
                    dc.Enabled = False
                End If
            Next
        ElseIf mode = GlobalVar.EditMode.Edit Then
            For Each ctl As Control In Me.TableLayoutPanel10.Controls
                If TypeOf ctl Is TextBox Then
                    Dim dr = DirectCast(ctl, TextBox)
                    dr.BackColor = SystemColors.Window
                    dr.ReadOnly = False
                    dr.BorderStyle = BorderStyle.Fixed3D
                End If

                If TypeOf ctl Is ComboBox Then
                    Dim dt = DirectCast(ctl, ComboBox)
                    dt.Enabled = True
                End If

                If TypeOf ctl Is Button Then
                    Dim dc = DirectCast(ctl, Button)
                    dc.Enabled = True
                End If
            Next
        End If
    End Sub

    Private Sub Load_Language()
        Try
            Dim dbExec As New DbExecute
            Dim dt As New DataTable
            strSQL = objPolicy.Language()
            dt = dbExec.GetRows(strSQL)
            If dt Is Nothing OrElse dt.Rows.Count = 0 Then

            Else
                Me.cmbLanguage.DataSource = dt
                Me.cmbLanguage.DisplayMember = dt.Columns("NAME").ToString
                Me.cmbLanguage.ValueMember = dt.Columns("LANGCODE").ToString
                ' Language is preselected by its code and not by a numeric id like the other
                ' combos.
                SelectValue(Me.cmbLanguage, "tha")

            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 2, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub Load_Priority()
        Try
            Dim dbExec As New DbExecute
            Dim dt As New DataTable
            strSQL = objPolicy.Priority()
            dt = dbExec.GetRows(strSQL)
            If dt Is Nothing OrElse dt.Rows.Count = 0 Then

            Else
                Me.cmbPriority.DataSource = dt
                Me.cmbPriority.DisplayMember = dt.Columns("PRIONAME").ToString
                Me.cmbPriority.ValueMember = dt.Columns("PRIOID").ToString
                ' The default priority comes from AcqClass at load time, not from a fixed literal.
                SelectValue(Me.cmbPriority, objClass.GetPrioID)
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 3, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub Load_BookPublisher()
        Try
            Dim dbExec As New DbExecute
            Dim dt As New DataTable
            ' The empty-string argument is passed straight to the query builder, just as in
            ' Load_Doner.
            strSQL = objVendor.QueryPublisher("")
            dt = dbExec.GetRows(strSQL)
            If dt Is Nothing OrElse dt.Rows.Count = 0 Then

            Else
                Me.cmbPublisher.DataSource = dt
                Me.cmbPublisher.DisplayMember = dt.Columns("VDNAME").ToString
                Me.cmbPublisher.ValueMember = dt.Columns("VDID").ToString
                SelectValue(Me.cmbPublisher, "0")
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 4, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub Load_Doner()
        Try
            Dim dbExec As New DbExecute
            Dim dt As New DataTable
            strSQL = objVendor.QueryDoner("")
            dt = dbExec.GetRows(strSQL)
            If dt Is Nothing OrElse dt.Rows.Count = 0 Then

            Else
                Me.cmbDoner.DataSource = dt
                Me.cmbDoner.DisplayMember = dt.Columns("VDNAME").ToString
                Me.cmbDoner.ValueMember = dt.Columns("VDID").ToString
                SelectValue(Me.cmbDoner, "0")
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 5, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' These GotFocus handlers switch the input keyboard through AcqClass: title and author pass 1,
    ''' and the numeric and code fields pass 0.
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

    ''' <summary>
    ''' The tooltip text is looked up through MessageLanguage each time the mouse hovers, keyed by
    ''' this control's type.
    ''' </summary>
    Private Sub txtAuthor_MouseHover(sender As Object, e As EventArgs) Handles txtAuthor.MouseHover
        ToolTip1.SetToolTip(Me.txtAuthor, MessageLanguage.getMessage(Me.GetType, "ระบุชื่อผู้แต่ง (กรณีมีผู้แต่งมากกว่า 1 คน ใช้ ""และ"" ในการเชื่อม)"))

    End Sub

    Private Sub txtISBN_MouseHover(sender As Object, e As EventArgs) Handles txtISBN.MouseHover
        ToolTip1.SetToolTip(Me.txtISBN, MessageLanguage.getMessage(Me.GetType, "ระบุ ISBN ไม่เกิน 13 หลัก Ex.xxxxxxxxxxxxx"))

    End Sub

    Private Sub txtEdition_MouseHover(sender As Object, e As EventArgs) Handles txtEdition.MouseHover
        ToolTip1.SetToolTip(Me.txtEdition, MessageLanguage.getMessage(Me.GetType, "ครั้งที่พิมพ์ กรณีที่ไม่ระบุครั้งที่พิมพ์บนหน้าปก ให้ระบุครั้งที่พิมพ์เป็น 1"))
    End Sub

    Private Sub txtISBN_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtISBN.KeyPress
        ' Codes 0–31 are let through so control keys such as Backspace (8) still work, along with
        ' digits 48–57. Every other key is swallowed by setting Handled.
        Select Case Asc(e.KeyChar)
            Case 0 To 31
                Exit Sub
            Case 48 To 57
                Exit Sub
            ' Only uppercase X (88) is allowed, which covers a check character. Lowercase x (120)
            ' falls to Case Else and is blocked.
            Case 88 ' X
                Exit Sub
            Case 127 ' 127 DEL
                Exit Sub
            Case Else
                e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' Runs only when the field has text, so leaving an empty ISBN field never triggers a check.
    ''' </summary>
    Private Sub txtISBN_Leave(sender As Object, e As EventArgs) Handles txtISBN.Leave
        If txtISBN.TextLength > 0 Then
            ' Spaces are removed before verification, and the stripped text is written back. For
            ' example, "978 1 23" is checked and stored as "978123".
            txtISBN.Text = Replace(txtISBN.Text, " ", "")
            If ISBN_ISSN.Verify(txtISBN.Text) = False Then
                If MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "ระบุ ISBN : {0} ไม่ถูกต้อง  vbCrLf  ต้องการทำงานต่อหรือไม่", txtISBN.Text), "", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.Yes Then
                    Exit Sub
                Else
                    ' Answering No puts focus back on the ISBN box. The Select call is posted with
                    ' BeginInvoke so it runs after the current focus change finishes, instead of
                    ' inside the Leave event.
                    BeginInvoke(New MethodInvoker(AddressOf txtISBN.Select))
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Quantity and year use the same filter as ISBN without the X case: only control characters,
    ''' digits and DEL get through.
    ''' </summary>
    Private Sub txtQuantity_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtQuantity.KeyPress
        Select Case Asc(e.KeyChar)
            Case 0 To 31
                Exit Sub
            Case 48 To 57
                Exit Sub
            Case 127 ' 127 DEL
                Exit Sub
            Case Else
                e.Handled = True
        End Select
    End Sub

    Private Sub txtYear_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtYear.KeyPress
        Select Case Asc(e.KeyChar)
            Case 0 To 31
                Exit Sub
            Case 48 To 57
                Exit Sub
            Case 127 ' 127 DEL
                Exit Sub
            Case Else
                e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' Unit also accepts comma (44) and dot (46), so values such as "1,250.50" can be typed. The
    ''' filter checks only characters, not their order or how many separators appear.
    ''' </summary>
    Private Sub txtUnit_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtUnit.KeyPress
        Select Case Asc(e.KeyChar)
            Case 0 To 31
                Exit Sub
            Case 44 'COMMA
                Exit Sub
            Case 46 ' Dot
                Exit Sub
            Case 48 To 57
                Exit Sub
            Case 127 ' 127 DEL
                Exit Sub
            Case Else
                e.Handled = True

        End Select
    End Sub

    Private Sub btnAddPublisher_Click(sender As Object, e As EventArgs) Handles btnAddPublisher.Click
        ' The dialog is disposed by Using whatever the result. Only an OK result reloads the
        ' publisher list, which then resets the selection to "0".
        Using frmAdd As New FrmAddVendor(False, True, False, False, False, False)
        If frmAdd.ShowDialog = Windows.Forms.DialogResult.OK Then
            Call Load_BookPublisher()
        End If
        End Using
    End Sub

    ''' <summary>
    ''' Same pattern as the publisher button, with a different flag set passed to FrmAddVendor. On
    ''' OK it reloads the donor combo.
    ''' </summary>
    Private Sub btnAddVendor_Click(sender As Object, e As EventArgs) Handles btnAddVendor.Click
        Using frmAdd As New FrmAddVendor(False, False, False, True, False, False)
        If frmAdd.ShowDialog = Windows.Forms.DialogResult.OK Then
            Call Load_Doner()
        End If
        End Using
    End Sub
End Class
