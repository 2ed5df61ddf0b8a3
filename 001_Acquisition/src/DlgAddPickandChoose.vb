''' <summary>
''' Collects a pick-and-choose request (title, author, ISBN, price and approver) for the EDB record
''' passed to the constructor, then checks it for duplicates and saves it. The approver box starts
''' with the logged-in officer's name. btnSelectUser can replace it with a member picked from the
''' Patron module, which also sets USERID. btnOK validates the input, runs PCCheckRepeat, shows
''' DlgMsgDuplicate and only then calls InsertPickandChoose. The insert reads the _isRepeat flag
''' that the check left on objEDb. The dialog closes with OK only after a successful save; cancel
''' and a failed insert both close it with Retry.
''' </summary>
Public Class DlgAddPickandChoose
    Dim formId As Integer = GlobalVar._DlgAddPickandChoose
    Private objEDb As New EDB
    Private objClass As New AcqClass
    ''' <summary>
    ''' Empty until the user picks a member or btnOK resolves it, so an empty value means no
    ''' approver has been chosen yet.
    ''' </summary>
    Private _EDBID As String = ""
    Private USERID As String = ""
    Public Sub New(ByVal edbid As String)
        InitializeComponent()
        _EDBID = edbid
        txtApprover.Text = objClass.GetUserNameByOfficerid(BelsaVik.Member.Users.UserID)
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        If txtTitle.Text = "" Then
            MessageBox.Show("โปรดระบุชื่อเรื่อง", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        ElseIf txtAuthor.Text = "" Then
            MessageBox.Show("โปรดระบุชื่อผู้แต่ง", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Else
            Dim duplicate As String = ""
            ' Button2 (No) is the default, so pressing Enter does nothing and the form stays open.
            If MessageBox.Show(getMessage("ต้องการตรวจสอบซ้ำและบันทึกหรือไม่"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then

                '--ที่ซ้ำ--
                duplicate = objEDb.PCCheckRepeat(_EDBID, objClass.ReTextToInsert(txtTitle.Text), objClass.ReTextToInsert(txtAuthor.Text), objClass.ReTextToInsert(txtISBN.Text), "")

                '--ตรวจสอบไม่ให้ซ้ำ--
                Dim dup As New DlgMsgDuplicate(duplicate, objEDb._isRepeat, objClass.ReTextToInsert(txtTitle.Text), True)
                Dim dupResult As Windows.Forms.DialogResult = dup.ShowDialog
                dup.Dispose()
                ' Any result other than OK from the duplicate dialog leaves this form open with
                ' nothing saved.
                If dupResult = Windows.Forms.DialogResult.OK Then
                    Dim flag_repeat As String = ""
                    ' The insert relies on _isRepeat still holding the value PCCheckRepeat set
                    ' just above.
                    If (objEDb._isRepeat = True) Then
                        flag_repeat = "1"
                    Else
                        flag_repeat = "0"
                    End If

                    ' Falls back to the current officer's member id when no approver was picked.
                    If USERID = "" Then
                        USERID = objClass.GetMemberidByOfficerid(BelsaVik.Member.Users.UserID)
                    End If
                    ' Thousands separators are stripped from the price, so "1,250.00" is sent as
                    ' "1250.00".
                    If objEDb.InsertPickandChoose(_EDBID, objClass.ReTextToInsert(txtTitle.Text), objClass.ReTextToInsert(txtAuthor.Text), objClass.ReTextToInsert(txtISBN.Text), USERID, flag_repeat, Replace(txtPrice.Text, ",", "")) Then
                        MessageBox.Show("บันทึกข้อมูลเรียบร้อยแล้ว", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Me.DialogResult = Windows.Forms.DialogResult.OK
                        Me.Close()
                    Else
                        Me.DialogResult = Windows.Forms.DialogResult.Retry
                        Me.Close()
                    End If
                End If


            End If
        End If
    End Sub

    Private Sub btnSelectUser_Click(sender As Object, e As EventArgs) Handles btnSelectUser.Click
        ' Patron.exe is loaded by reflection from the Patron subfolder, so this dialog does not
        ' reference that module at compile time.
        If IO.File.Exists(My.Application.Info.DirectoryPath & "\Patron\Patron.exe") Then
            Dim _assembly As System.Reflection.Assembly
            _assembly = Reflection.Assembly.LoadFrom(My.Application.Info.DirectoryPath & "\Patron\Patron.exe")
            Dim type As Type = _assembly.GetType(_assembly.GetName().Name & ".FrmPTSearch")
            ' If the type is missing or does not implement ItfPatronSearch, the click silently
            ' does nothing.
            If GetType(BelsaVik.ItfPatronSearch).IsAssignableFrom(type) = True Then
                'พบ Class ที่ ใช้ interface 
                Dim instance As BelsaVik.ItfPatronSearch = Activator.CreateInstance(type)
                Dim frm As Form = instance.getForm
                instance.sSearchType = 2
                If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                    USERID = instance.sMemberID
                    txtApprover.Text = objClass.GetUserNameByMemberid(USERID)
                End If
            End If
        Else
            MessageBox.Show("The system does not support the Patron module.", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        ' Returns Retry, the same result as a failed insert, so callers treat only OK as saved.
        Me.DialogResult = Windows.Forms.DialogResult.Retry
        Me.Close()
    End Sub
End Class
