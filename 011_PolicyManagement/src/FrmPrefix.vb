' Manages one name prefix record (a Thai and English name and abbreviation) in a dialog that adds,
' views or edits it. The constructor only stores the key and a mode (1 add, 2 view, 3 edit).
' Refresh then sets the caption, locks or unlocks the text boxes and, for view and edit, loads the
' record by key into the shared PF field. Saving checks the Thai fields, then either builds a new
' Prefix or writes the boxes back into the PF loaded earlier.
Imports BelsaVik

Public Class FrmPrefix

    Private Const Formid As Integer = 85  'เป็นเลขเฉพาะ หาได้จาก core.form_fom
    ''' <summary>
    ''' Shared between CurrentPrefix and SavePrefix; edit mode saves through this same object, so
    ''' Refresh must have loaded it first.
    ''' </summary>
    Dim PF As Prefix
    Dim mode As Integer
    Dim KeyID As String

    Public Sub New(ByVal _KeyID As String, ByVal _mode As Integer)
        InitializeComponent()
        mode = _mode
        KeyID = _KeyID
    End Sub

    Public Overrides Sub Refresh()
        MyBase.Refresh()

        ' Any mode other than 1, 2 or 3 leaves the caption and boxes as designed.
        Select Case mode
            Case 1 ' is add   

                Me.Text = getMessage("เพิ่มคำนำหน้าชื่อ")
                txtPrefixTH.ReadOnly = False
                txtPrefixEng.ReadOnly = False
                txtAbbTH.ReadOnly = False
                txtAbbEng.ReadOnly = False

            Case 2 'is view    
                Me.Text = getMessage("คำนำหน้าชื่อ")
                ' View mode hides the save button, so SavePrefix cannot be reached.
                btnPrefixSave.Visible = False
                txtPrefixTH.ReadOnly = True
                txtPrefixEng.ReadOnly = True
                txtAbbTH.ReadOnly = True
                txtAbbEng.ReadOnly = True
                CurrentPrefix(KeyID)

            Case 3 'is edit
                Me.Text = getMessage("แก้ไขคำนำหน้าชื่อ")
                txtPrefixTH.ReadOnly = False
                txtPrefixEng.ReadOnly = False
                txtAbbTH.ReadOnly = False
                txtAbbEng.ReadOnly = False
                CurrentPrefix(KeyID)

        End Select

    End Sub

    Private Sub CurrentPrefix(ByVal keyid As String)
        Try
            PF = New Prefix(keyid)
            txtPrefixTH.Text = PF.NameTH
            txtPrefixEng.Text = PF.NameEN
            txtAbbTH.Text = PF.ABBNAMETH
            txtAbbEng.Text = PF.ABBNAMEEN
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", New Object() {"01", Formid, 1, "0"}) + vbCrLf + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub SavePrefix()
        Try
            ' Only the Thai name and Thai abbreviation are required, and the English boxes may
            ' stay empty. The first empty required box gets focus.
            If txtPrefixTH.Text = "" Then
                MessageBox.Show(getMessage("กรุุณาระบุคำนำหน้าชื่อ (ไทย)"))
                txtPrefixTH.Select()
                Exit Sub
            ElseIf txtAbbTH.Text = "" Then
                MessageBox.Show(getMessage("กรุุณาระบุคำย่อ (ไทย)"))
                txtAbbTH.Select()
                Exit Sub
            End If

            If mode = 1 Then
                PF = New Prefix
                PF.NameTH = txtPrefixTH.Text
                PF.NameEN = txtPrefixEng.Text
                PF.ABBNAMETH = txtAbbTH.Text
                PF.ABBNAMEEN = txtAbbEng.Text
                ' DialogResult becomes OK only when the store call returns True, which closes the
                ' form when it is shown modally. On False the form stays open with no message.
                If PF.SetPrefix() Then
                    DialogResult = System.Windows.Forms.DialogResult.OK
                End If
            ElseIf mode = 3 Then
                PF.NameTH = txtPrefixTH.Text
                PF.NameEN = txtPrefixEng.Text
                PF.ABBNAMETH = txtAbbTH.Text
                PF.ABBNAMEEN = txtAbbEng.Text
                If PF.UpdatePrefix() Then
                    DialogResult = System.Windows.Forms.DialogResult.OK
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", New Object() {"01", Formid, 2, "0"}) + vbCrLf + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrefixSave.Click
        SavePrefix()
    End Sub


    Private Sub btnPrefixClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrefixClose.Click
        Me.Close()
    End Sub
End Class
