' Lets an operator view one patron and set or clear its lock, with a reason required when locking.
' A patron is found by code (Enter key or search button), through a search dialog, or passed to
' the constructor, and LoadUser fills the fields from a PTUser held in objUser. Saving compares
' the checkboxes and reason against objUser's stored Locked and Lockcause values, asks for Yes/No
' confirmation, then calls the matching PTUser save method. When opened with a user id, the lookup
' controls are hidden and the clear button closes the form with Cancel instead of resetting it.
Imports BelsaVik.LocalSettings
Public Class FrmPTLock
    Private Const FormID As Integer = 7
    Private strSQL As String = ""
    Private userid As String = ""
    ''' <summary>
    ''' True when the constructor received a user id; it decides both the layout set in Load and
    ''' what the clear button does.
    ''' </summary>
    Private openuser As Boolean
    ''' <summary>
    ''' The patron being shown; ChecklockUnlock reads its Locked and Lockcause, and Clear or a
    ''' failed lookup replaces it with an empty PTUser.
    ''' </summary>
    Private objUser As PTUser

    Public Sub New(Optional ByVal _userid As String = "")

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        If _userid <> "" Then
            userid = _userid
            ' This runs before Load, so the fields are already filled when Load makes the code box
            ' read-only.
            LoadUser(userid)
            openuser = True
        Else
            openuser = False
        End If
    End Sub

    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        ' Simulates an Enter key so the button and pressing Enter in the code box take the same
        ' lookup path.
        txtUserCode_KeyDown(sender, New System.Windows.Forms.KeyEventArgs(Keys.Enter))
    End Sub

    Private Sub LoadUser(ByVal uid As String)
        objUser = New PTUser(uid)
        'Assign values to controls
        txtUserCode.Text = objUser.Barcode
        ' With English culture a space follows the prefix; other cultures join the prefix straight
        ' to the first name.
        If (BelsaVik.LocalSettings.Default.SysCulture.ToString() = "en") Then
            txtUser.Text = getPrefix(objUser.PrefixID.ToString()) + " " + objUser.FnameEng + " " + objUser.LnameEng
        Else
            txtUser.Text = getPrefix(objUser.PrefixID.ToString()) + objUser.FnameThai + " " + objUser.LnameThai
        End If
        txtuserType.Text = GetPatronTypeName(objUser.PTTypeID.ToString())
        ' Only Locked values 1 and 0 update the checkboxes and reason; any other value leaves the
        ' previous state on screen.
        If objUser.Locked = 1 Then
            chkLock.Checked = True
            chkNotLock.Checked = False
            WMTReason.Enabled = True
            WMTReason.Text = objUser.Lockcause
        ElseIf objUser.Locked = 0 Then
            chkLock.Checked = False
            chkNotLock.Checked = True
            WMTReason.Enabled = False
            WMTReason.Text = ""
        End If
    End Sub

    Private Sub chkNotLock_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkNotLock.CheckedChanged
        If chkNotLock.Checked Then
            ' Checking one box unchecks the other, so the pair acts like a choice between locked
            ' and unlocked.
            chkLock.Checked = False
            WMTReason.Enabled = False
            ' The reason is emptied here, so switching back to locked starts with a blank reason.
            WMTReason.Text = ""
        End If
    End Sub

    Private Sub chkLock_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkLock.CheckedChanged
        If chkLock.Checked Then
            chkNotLock.Checked = False
            ' Switching to locked enables the reason box but keeps any text already in it.
            WMTReason.Enabled = True
        End If
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' The checks stop at the first failure, and a reason is required only when locking.
        If txtUserCode.Text = "" Then
            MessageBox.Show(getMessage("โปรดระบุรหัสสมาชิก"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txtUserCode.Select()
        ElseIf txtUser.Text = "" Then
            MessageBox.Show(getMessage("โปรดระบุข้อมูลสมาชิก"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        ElseIf chkLock.Checked = True And WMTReason.Text = "" Then
            MessageBox.Show(getMessage("โปรดระบุสาเหตุการล็อก"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            WMTReason.Select()
        Else
            ChecklockUnlock()
        End If
    End Sub

    Private Sub ChecklockUnlock()
        ' The stored state is compared with the chosen one: stored locked with unlock chosen calls
        ' SaveUnLock; stored locked with a changed reason calls UpdateLockcause; stored unlocked
        ' with lock chosen calls SaveLock. Any other combination shows no message and saves
        ' nothing.
        If (objUser.Locked = 1) Then

            If (chkNotLock.Checked = True) Then
                If MessageBox.Show(getMessage("คุณต้องการปลดล็อกหรือไม่?"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    If objUser.SaveUnLock Then
                        MessageBox.Show("บันทึกข้อมูลสำเร็จ", "", MessageBoxButtons.OK, MessageBoxIcon.Information)

                        Clear()
                        ' On a form shown modally, setting DialogResult to OK closes it and
                        ' reports the change to the caller.
                        Me.DialogResult = Windows.Forms.DialogResult.OK
                    End If
                End If
            ElseIf objUser.Lockcause <> cleanStr(WMTReason.Text) Then
                If MessageBox.Show(getMessage("คุณต้องการแก้ไขสาเหตุการล็อกหรือไม่?"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    If objUser.UpdateLockcause(cleanStr(WMTReason.Text)) Then
                        MessageBox.Show("บันทึกข้อมูลสำเร็จ", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Clear()
                        Me.DialogResult = Windows.Forms.DialogResult.OK
                    End If
                End If
            End If
        ElseIf (objUser.Locked = 0) Then
            If (chkLock.Checked = True) Then
                If MessageBox.Show(getMessage("คุณต้องการล็อกหรือไม่?"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    If objUser.SaveLock(cleanStr(WMTReason.Text)) Then
                        MessageBox.Show("บันทึกข้อมูลสำเร็จ", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Clear()
                        Me.DialogResult = Windows.Forms.DialogResult.OK
                    End If

                End If
            End If
        End If

    End Sub

    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click
        ' When opened for one patron, the clear button acts as Cancel instead of resetting.
        If openuser = False Then
            Clear()
        Else
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
        End If
    End Sub

    Private Sub Clear()
        txtUserCode.Text = ""
        txtUser.Text = ""
        txtuserType.Text = ""
        WMTReason.Text = ""
        chkLock.Checked = False
        chkNotLock.Checked = True
        ' Uses a fresh empty PTUser so that later saves cannot act on the previous patron.
        objUser = New PTUser()
        userid = ""
    End Sub

    Private Sub txtUserCode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtUserCode.KeyDown
        Dim strid As String = ""
        ' An empty code box, or any key other than Enter, is ignored.
        If Not txtUserCode.Text = "" Then
            If e.KeyCode = Keys.Enter Then
                ' If no member matches, the member loaded earlier is cleared from the form.
                strid = PTUser.getUserid(cleanStr(txtUserCode.Text))
                If Not strid = "" Then
                    LoadUser(strid)
                Else
                    ' This resets less than Clear does: the typed code and both checkboxes keep
                    ' their values.
                    objUser = New PTUser()
                    userid = ""
                    txtUser.Text = ""
                    txtuserType.Text = ""
                    WMTReason.Text = ""
                End If
            End If
        End If
    End Sub

    Private Sub lnkSearchPatron_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkSearchPatron.LinkClicked
        Dim frmPTSearch As New FrmPTSearch
        ' Retry shows a message that includes the code label's text; other results do nothing, and
        ' the dialog is disposed in every case.
        Select Case frmPTSearch.ShowDialog()
            Case Windows.Forms.DialogResult.OK
                userid = frmPTSearch.sUserID
                ' An OK result with an empty id keeps the patron already shown.
                If userid <> "" Then
                    LoadUser(userid)
                End If
            Case Windows.Forms.DialogResult.Retry
                MessageBox.Show(getMessage("ลองใหม่อีกครั้ง") & lblUsercode.Text, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Select
        frmPTSearch.Dispose()
    End Sub

    Private Sub FrmPTLock_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' This runs after the constructor, so openuser is already set.
        If openuser Then

            lnkSearchPatron.Visible = False
            btnSearch.Visible = False
            txtUserCode.ReadOnly = True
        Else

            lnkSearchPatron.Visible = True
            btnSearch.Visible = True
            txtUserCode.ReadOnly = False
        End If
    End Sub

End Class
