' Lets the user review and send an e-mail tied to a patron or item. A caller sets the properties
' and then calls Refresh to copy them into the text boxes; the attachment row is shown only when
' an attachment path was set. Send checks the edited fields, builds a SendMail from the text boxes
' plus the stored item and patron IDs, and sets DialogResult to OK on success, which closes a
' modally shown form. Cancel just closes the form.
Imports System.Text.RegularExpressions
Imports BelsaVik

Public Class FrmCirSendmail
    Inherits _inheritForm

    Private Const Formid As Integer = 8

    ''' <summary>
    ''' A new SendMail is created on each Send click, so nothing carries over between attempts.
    ''' </summary>
    Private m As SendMail
    Private regEmail As Regex = New Regex("^([a-zA-Z0-9_\-\.]+)@((\[[0-9]{1,3}\.[0-9]{1,3}\.[0-9]{1,3}\.)|(([a-zA-Z0-9\-]+\.)+))([a-zA-Z]{2,4}|[0-9]{1,3})(\]?)$")

    ''' <summary>
    ''' The properties only store into these fields; nothing reaches the text boxes until Refresh
    ''' runs.
    ''' </summary>
    Private mailto_ As String
    Private subject_ As String
    Private Body_ As String
    Private mailbody_ As String
    Private sender_ As String
    ''' <summary>
    ''' itemid_ and patronid_ have no text box and go straight from the properties into SendMail.
    ''' </summary>
    Private itemid_ As String
    Private patronid_ As String
    Private mailtype_ As String
    Private attachment_ As String

    Public Property mailto() As String
        Get
            Return mailto_
        End Get
        Set(ByVal value As String)
            mailto_ = value
        End Set
    End Property

    Public Property subject() As String
        Get
            Return subject_
        End Get
        Set(ByVal value As String)
            subject_ = value
        End Set
    End Property

    Public Property Body() As String
        Get
            Return Body_
        End Get
        Set(ByVal value As String)
            Body_ = value
        End Set
    End Property

    Public Property mailbody() As String
        Get
            Return mailbody_
        End Get
        Set(ByVal value As String)
            mailbody_ = value
        End Set
    End Property

    Public Property sender() As String
        Get
            Return sender_
        End Get
        Set(ByVal value As String)
            sender_ = value
        End Set
    End Property

    Public Property itemid() As String
        Get
            Return itemid_
        End Get
        Set(ByVal value As String)
            itemid_ = value
        End Set
    End Property

    Public Property patronid() As String
        Get
            Return patronid_
        End Get
        Set(ByVal value As String)
            patronid_ = value
        End Set
    End Property

    Public Property mailtype() As String
        Get
            Return mailtype_
        End Get
        Set(ByVal value As String)
            mailtype_ = value
        End Set
    End Property

    Public Property attachment() As String
        Get
            Return attachment_
        End Get
        Set(ByVal value As String)
            attachment_ = value
        End Set
    End Property

    ''' <summary>
    ''' This must be called after the properties are set; it pushes the stored values into the
    ''' controls.
    ''' </summary>
    Public Overrides Sub Refresh()

        txtmailto.Text = mailto_
        txtsubject.Text = subject_
        txtbody.Text = Body_
        txtsender.Text = sender_
        txtmailtype.Text = mailtype_
        ' In VB a Nothing string compares equal to "", so an attachment that was never set also
        ' hides the box and its label.
        If attachment_ <> "" Then
            txtattachment.Text = attachment_
            txtattachment.Visible = True
            lbattach.Visible = True
        Else
            txtattachment.Visible = False
            lbattach.Visible = False
        End If

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub btnSend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSend.Click
        ' Exit Sub inside the Try still runs Finally, so every early validation exit restores the
        ' default cursor.
        Me.Cursor = Cursors.WaitCursor
        Dim result As Boolean = False

        Try
            'validate
            If txtmailto.Text = "" Then
                MessageBox.Show(getMessage("โปรดระบุอีเมล"))
                txtmailto.Select()
                Exit Sub
            ElseIf Not regEmail.IsMatch(Trim(txtmailto.Text)) Then
                MessageBox.Show(getMessage("โปรดระบุอีเมลให้ถูกต้อง"))
                txtmailto.Select()
                Exit Sub
            End If

            ' An empty subject is allowed only after the user answers Yes; No returns focus to the
            ' subject box.
            If txtsubject.Text = "" Then
                If MessageBox.Show(getMessage("ต้องการส่งอีเมลโดยไม่ระบุหัวเรื่องใช่หรือไม่"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                    txtsubject.Select()
                    Exit Sub
                End If
            ElseIf txtsubject.Text = "" Then
                If MessageBox.Show(getMessage("ต้องการส่งอีเมลโดยไม่ระบุหัวเรื่องใช่หรือไม่"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                    txtsubject.Select()
                    Exit Sub
                End If
            End If
            ' Body and sender are required, but the sender text is not checked against the regex.
            If txtbody.Text = "" Then
                MessageBox.Show(getMessage("โปรดระบุเนื้อหา"))
                txtbody.Select()
                Exit Sub
            ElseIf txtsender.Text = "" Then
                MessageBox.Show(getMessage("โปรดระบุอีเมลผู้ส่ง"))
                txtsender.Select()
                Exit Sub
            End If

            m = New SendMail
            m.mailto = txtmailto.Text    'email
            m.mailsubject = txtsubject.Text
            m.mailbody = txtbody.Text
            m.mailfrom = txtsender.Text
            m.itemid = itemid_
            m.userid = patronid_
            m.moduleid = "03"
            ' Attachments are set only when the box holds non-blank text.
            If txtattachment.Text.Trim <> "" Then
                m.attachments = txtattachment.Text.Trim
            End If
            ' On failure the form stays open with SendMail's errormsg shown, so the user can edit
            ' and retry.
            If m.Send(False) Then
                ' Setting DialogResult on a modally shown form closes it and returns OK to the
                ' caller.
                Me.DialogResult = Windows.Forms.DialogResult.OK
            Else
                MessageBox.Show("ส่งอีเมลไม่สำเร็จ " & m.errormsg)
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

End Class
