' A user control for entering or viewing one acquisition media record. On construction it maps a
' mode string to an edit mode, locks or unlocks the inputs, then fills five lookup combo boxes
' from queries built by Policy and Vendor objects. Each loader runs its query through a new
' DbExecute, binds the rows, picks a default and reports failures with a dotted error code built
' from formId. Key-press handlers limit what can be typed into the numeric and ISBN fields, the
' ISBN box is checked when it loses focus, and the two add buttons open a vendor dialog and reload
' the matching list after OK.
Imports BelsaVik

Public Class UcCMPMedia

    ''' <summary>
    ''' Second part of every error code shown by the loaders, so a message such as
    ''' "06.&lt;formId&gt;.3.1" can be traced to this control.
    ''' </summary>
    Dim formId As Integer = GlobalVar._UcCMPMedia
    ''' <summary>
    ''' Shared by all loaders; each one overwrites it, so after Refresh it holds the last query run,
    ''' the media-type query.
    ''' </summary>
    Dim strSQL As String = ""
    Dim objClass As New AcqClass
    Dim objResource As New Resource
    Dim objVendor As New Vendor
    Dim objPolicy As New Policy
    ''' <summary>
    ''' Set only by the constructor. A mode string other than "new", "edit" or "view" leaves it at
    ''' the enum's default value.
    ''' </summary>
    Private _mode As GlobalVar.EditMode

    ''' <summary>
    ''' The mode must be applied before Refresh so that the read-only or editable styling is in
    ''' place before the combo boxes are filled. The reason box gets a localized default text first.
    ''' </summary>
    Sub New(mode As String)
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        txtReason.Text = MessageLanguage.getMessage(Me.GetType(), "ใช้เพื่อค้นคว้าเพิ่มเติม")
        Select Case mode
            Case "new"
                _mode = GlobalVar.EditMode.New
            Case "edit"
                _mode = GlobalVar.EditMode.Edit
            Case "view"
                _mode = GlobalVar.EditMode.View
        End Select
        ' New mode matches neither branch in ClearControl, so the designer's default styling stays
        ' as it is.
        ClearControl(_mode)
        Refresh()
    End Sub

    ''' <summary>
    ''' Overrides Control.Refresh to reload the lookup lists rather than repaint. Donors,
    ''' publishers, languages, priorities and media types load in that order, and each loader
    ''' catches its own errors, so one failed query does not stop the rest.
    ''' </summary>
    Public Overrides Sub Refresh()
        Load_Doner()
        Load_BookPublisher()
        Load_Language()
        Load_Priority()
        Load_MediaType()
    End Sub

    Private Sub Load_MediaType()
        Try
            Dim dbExecute = New Database.DbExecute()
            Dim dt = New DataTable()
            strSQL = objPolicy.Mediatype
            dt = dbExecute.GetRows(strSQL)
            ' An empty or missing result leaves the combo box bound to whatever it had before.
            ' Nothing is cleared and no message is shown.
            If dt Is Nothing OrElse dt.Rows.Count() = 0 Then
            Else
                cmbType.DataSource = dt
                cmbType.DisplayMember = dt.Columns("TYPENAME").ToString()
                cmbType.ValueMember = dt.Columns("TYPEID").ToString()
                ' Passes "0" as the value to preselect. The publisher and donor lists do the same.
                SelectValue(cmbType, "0")
            End If
        Catch ex As Exception
            ' Third part of the code is the loader's own number: 1 here, then 2 for languages, 3
            ' for priorities, 4 for publishers and 5 for donors. The fourth part is always 1.
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 1, 1) + vbCrLf + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    ''' <summary>
    ''' Walks only the direct children of TableLayoutPanel10, so controls nested in other containers
    ''' are not touched. View makes text boxes read-only and greyed and disables combo boxes and
    ''' buttons. Edit reverses each of those settings.
    ''' </summary>
    Private Sub ClearControl(mode As GlobalVar.EditMode)
        If mode = GlobalVar.EditMode.View Then
            For Each ctr As Control In TableLayoutPanel10.Controls
                If TypeOf (ctr) Is TextBox Then
                    Dim txt As TextBox = ctr
                    txt.BackColor = SystemColors.Control
                    txt.ReadOnly = True
                    txt.BorderStyle = BorderStyle.FixedSingle
                End If
                If TypeOf (ctr) Is ComboBox Then
                    Dim cb As ComboBox = ctr
                    cb.Enabled = False
                End If
                If TypeOf (ctr) Is Button Then
                    Dim bt As Button = ctr
                    bt.Enabled = False
                End If
            Next
        ElseIf mode = GlobalVar.EditMode.Edit Then
            For Each ctr As Control In TableLayoutPanel10.Controls
                If TypeOf (ctr) Is TextBox Then
                    Dim txt As TextBox = ctr
                    txt.BackColor = SystemColors.Window
                    txt.ReadOnly = False
                    txt.BorderStyle = BorderStyle.Fixed3D
                End If
                If TypeOf (ctr) Is ComboBox Then
                    Dim cb As ComboBox = ctr
                    cb.Enabled = True
                End If
                If TypeOf (ctr) Is Button Then
                    Dim bt As Button = ctr
                    bt.Enabled = True
                End If
            Next
        End If
    End Sub

    Private Sub Load_Language()
        Try
            Dim dbExecute = New Database.DbExecute()
            Dim dt = New DataTable()
            strSQL = objPolicy.Language
            dt = dbExecute.GetRows(strSQL)
            If dt Is Nothing OrElse dt.Rows.Count() = 0 Then
            Else
                cmbLanguage.DataSource = dt
                cmbLanguage.DisplayMember = dt.Columns("NAME").ToString()
                cmbLanguage.ValueMember = dt.Columns("LANGCODE").ToString()
                ' Defaults to the row whose LANGCODE is "tha".
                SelectValue(cmbLanguage, "tha")
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 2, 1) + vbCrLf + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Sub Load_Priority()
        Try
            Dim dbExecute = New Database.DbExecute()
            Dim dt = New DataTable()
            strSQL = objPolicy.Priority
            dt = dbExecute.GetRows(strSQL)
            If dt Is Nothing OrElse dt.Rows.Count() = 0 Then
            Else
                cmbPriority.DataSource = dt
                cmbPriority.DisplayMember = dt.Columns("PRIONAME").ToString()
                cmbPriority.ValueMember = dt.Columns("PRIOID").ToString()
                ' The default priority comes from AcqClass rather than a fixed value.
                SelectValue(cmbPriority, objClass.GetPrioID)
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 3, 1) + vbCrLf + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Sub Load_BookPublisher()
        Try
            Dim dbExecute = New Database.DbExecute()
            Dim dt = New DataTable()
            ' An empty filter string is passed, and the result is bound to cmbPublisher.
            ' Load_Doner does the same with QueryDoner.
            strSQL = objVendor.QueryPublisher("")
            dt = dbExecute.GetRows(strSQL)
            If dt Is Nothing OrElse dt.Rows.Count() = 0 Then
            Else
                cmbPublisher.DataSource = dt
                cmbPublisher.DisplayMember = dt.Columns("VDNAME").ToString()
                cmbPublisher.ValueMember = dt.Columns("VDID").ToString()
                SelectValue(cmbPublisher, "0")
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 4, 1) + vbCrLf + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Sub Load_Doner()
        Try
            Dim dbExecute = New Database.DbExecute()
            Dim dt = New DataTable()
            strSQL = objVendor.QueryDoner("")
            dt = dbExecute.GetRows(strSQL)
            If dt Is Nothing OrElse dt.Rows.Count() = 0 Then
            Else
                cmbDoner.DataSource = dt
                cmbDoner.DisplayMember = dt.Columns("VDNAME").ToString()
                cmbDoner.ValueMember = dt.Columns("VDID").ToString()
                SelectValue(cmbDoner, "0")
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 5, 1) + vbCrLf + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Sub txtBookTitle_GotFocus(sender As Object, e As EventArgs)
        ' Title and author call ChangeKeyBoard with 1. The numeric and code fields below call it
        ' with 0. None of these handlers has a Handles clause here.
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
        toolTip1.SetToolTip(txtAuthor, MessageLanguage.getMessage(Me.GetType(), "ระบุชื่อผู้แต่ง (กรณีมีผู้แต่งมากกว่า 1 คน ใช้ ""และ"" ในการเชื่อม)"))
    End Sub

    Private Sub txtISBN_MouseHover(sender As Object, e As EventArgs) Handles txtISBN.MouseHover
        toolTip1.SetToolTip(txtISBN, MessageLanguage.getMessage(Me.GetType(), "ระบุ ISBN ไม่เกิน 13 หลัก Ex.xxxxxxxxxxxxx"))
    End Sub

    Private Sub txtEdition_MouseHover(sender As Object, e As EventArgs) Handles txtEdition.MouseHover
        toolTip1.SetToolTip(txtEdition, MessageLanguage.getMessage(Me.GetType(), "ครั้งที่พิมพ์ กรณีที่ไม่ระบุครั้งที่พิมพ์บนหน้าปก ให้ระบุครั้งที่พิมพ์เป็น 1"))
    End Sub

    ''' <summary>
    ''' Accepts control characters 0 to 31 (backspace, Enter and similar), digits 48 to 57 (Keys.D0
    ''' to Keys.D9 share those codes), DEL 127, and Keys.X, which is 88, the uppercase "X" only. A
    ''' lowercase "x" is blocked, as is every other character. Pasted text is not filtered by this
    ''' handler.
    ''' </summary>
    Private Sub txtISBN_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtISBN.KeyPress
        Dim KeyAscii As Integer = Asc(e.KeyChar)
        If KeyAscii >= 0 AndAlso KeyAscii <= 31 Then
            Exit Sub
        End If
        If KeyAscii >= Keys.D0 AndAlso KeyAscii <= Keys.D9 Then
            Exit Sub
        End If
        If KeyAscii = Keys.X Then
            Exit Sub
        End If
        If KeyAscii = 127 Then
            Exit Sub
        End If
        e.Handled = True
    End Sub

    ''' <summary>
    ''' Example: "978 0 12" becomes "978012" before it is verified. An empty box skips the check.
    ''' </summary>
    Private Sub txtISBN_Leave(sender As Object, e As EventArgs) Handles txtISBN.Leave
        If txtISBN.TextLength > 0 Then
            txtISBN.Text = Replace(txtISBN.Text, " ", "")
            If Not ISBN_ISSN.Verify(txtISBN.Text) Then
                ' Yes keeps the invalid value and lets focus move on. No puts focus back on the
                ' ISBN box.
                If MessageBox.Show(MessageLanguage.getMessage(Me.GetType(), "ระบุ ISBN : {0} ไม่ถูกต้อง  vbCrLf  ต้องการทำงานต่อหรือไม่", txtISBN.Text), "", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = DialogResult.Yes Then
                    Exit Sub
                Else
                    ' The Select is queued with BeginInvoke so it runs after the Leave event
                    ' finishes. Setting focus from inside Leave is unreliable in WinForms.
                    BeginInvoke(New MethodInvoker(AddressOf txtISBN.Select))
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same filter as the ISBN box without the "X": only control characters, digits and DEL get
    ''' through. txtYear uses an identical filter.
    ''' </summary>
    Private Sub txtQuantity_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtQuantity.KeyPress
        Dim KeyAscii As Integer = Asc(e.KeyChar)
        If KeyAscii >= 0 AndAlso KeyAscii <= 31 Then
            Exit Sub
        End If
        If KeyAscii >= Keys.D0 AndAlso KeyAscii <= Keys.D9 Then
            Exit Sub
        End If
        If KeyAscii = 127 Then
            Exit Sub
        End If
        e.Handled = True
    End Sub

    Private Sub txtYear_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtYear.KeyPress
        Dim KeyAscii As Integer = Asc(e.KeyChar)
        If KeyAscii >= 0 AndAlso KeyAscii <= 31 Then
            Exit Sub
        End If
        If KeyAscii >= Keys.D0 AndAlso KeyAscii <= Keys.D9 Then
            Exit Sub
        End If
        If KeyAscii = 127 Then
            Exit Sub
        End If
        e.Handled = True
    End Sub

    Private Sub txtUnit_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtUnit.KeyPress
        Dim KeyAscii As Integer = Asc(e.KeyChar)
        If KeyAscii >= 0 AndAlso KeyAscii <= 31 Then
            Exit Sub
        End If
        ' Unit also accepts comma (44) and period (46), so a value such as 1,250.50 can be typed.
        ' Digits, control characters and DEL are accepted as in the other filters.
        If KeyAscii = 44 Then
            Exit Sub
        End If
        If KeyAscii = 46 Then
            Exit Sub
        End If
        If KeyAscii >= Keys.D0 AndAlso KeyAscii <= Keys.D9 Then
            Exit Sub
        End If
        If KeyAscii = 127 Then
            Exit Sub
        End If
        e.Handled = True
    End Sub

    Private Sub btnAddPublisher_Click(sender As Object, e As EventArgs) Handles btnAddPublisher.Click
        ' The six flags differ from the donor dialog's only in which position is True: the second
        ' here, the fourth below. Using disposes the dialog once it closes.
        Using frmAddPublisher = New FrmAddVendor(False, True, False, False, False, False)
        If frmAddPublisher.ShowDialog() = DialogResult.OK Then
            ' The publisher list is reloaded only after OK, which resets its selection to the "0"
            ' default.
            Load_BookPublisher()
        End If
        End Using
    End Sub

    Private Sub btnAddVendor_Click(sender As Object, e As EventArgs) Handles btnAddVendor.Click
        ' Although the button is named for vendors, an OK result reloads cmbDoner through
        ' Load_Doner.
        Using frmAddVendor = New FrmAddVendor(False, False, False, True, False, False)
        If frmAddVendor.ShowDialog() = DialogResult.OK Then
            Load_Doner()
        End If
        End Using
    End Sub

End Class
