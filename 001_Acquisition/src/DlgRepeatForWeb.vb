' Lets the user mark one lib_acqsuggestion row, chosen by the sgid passed in, as a repeat or not,
' with a note. The constructor presets the radio buttons and sets the comment box's enabled state
' and colour the same way the radio handlers do. The update button writes SGREPEATFLAG and
' SGREPEATNOTE, then closes with OK or sets Retry.
Imports Acquisition.AcqClass
Public Class DlgRepeatForWeb
    Private formId As Integer = GlobalVar._DlgRepeatForWeb
    Private strSQL As String = ""

    ''' <summary>
    ''' Set to "0" or "1" only by the radio handlers, and read when building the UPDATE.
    ''' </summary>
    Private REPEATFLAG As String = ""
    Private SGID As String = ""
    Private objClass As New AcqClass
    Public Sub New(ByVal _repeatFlag As Integer, ByVal _repcomment As String, ByVal _sgid As String)

        InitializeComponent()

        SGID = _sgid
        ' Zero means not-repeat with an empty, greyed comment. Any other flag means repeat with
        ' the existing note editable. Changing Checked raises the handlers that store REPEATFLAG.
        If _repeatFlag = 0 Then
            Me.rbtNotRepeat.Checked = True
            Me.rbtRepeat.Checked = False
            Me.txtComment.Enabled = False
            Me.txtComment.BackColor = SystemColors.Control
            Me.txtComment.Text = ""
        Else
            Me.rbtRepeat.Checked = True
            Me.rbtNotRepeat.Checked = False
            Me.txtComment.Enabled = True
            Me.txtComment.BackColor = SystemColors.Window
            Me.txtComment.Text = _repcomment
        End If
    End Sub
    Private Function UpdateRepeat() As Boolean

        Dim db As New BelsaVik.Database.DbExecute


        Try
            ' The flag goes in as a bare number. The note is quoted text: fixed for "0", or the
            ' cleaned comment for "1".
            strSQL = "update lib_acqsuggestion set SGREPEATFLAG=" & REPEATFLAG & ""
            If REPEATFLAG = "0" Then
                strSQL &= " ,SGREPEATNOTE='ไม่ซ้ำ'"
            Else
                strSQL &= " ,SGREPEATNOTE='" & objClass.ReTextToInsert(Me.txtComment.Text) & "'"
            End If
            strSQL &= " where sgid=" & SGID
            db.Execute(strSQL)

            ' An empty GetError string is the only success signal. A non-empty one returns False
            ' without a message.
            If db.GetError = "" Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            ' The code here is always 06.formId.1.1, with the exception text on the next line.
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 1, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End Try
    End Function

    Private Sub btnUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdate.Click
        If UpdateRepeat() Then
            MessageBox.Show(getMessage("บันทึกข้อมูลเรียบร้อยแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()
            Exit Sub
        Else
            ' Retry tells the caller nothing was saved. If the form is modal, this also closes it.
            Me.DialogResult = System.Windows.Forms.DialogResult.Retry
        End If
    End Sub

    Private Sub rbtRepeat_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtRepeat.CheckedChanged
        REPEATFLAG = "1"
        Me.txtComment.Enabled = True
        Me.txtComment.BackColor = SystemColors.Window
    End Sub

    Private Sub rbtNotRepeat_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtNotRepeat.CheckedChanged
        REPEATFLAG = "0"
        Me.txtComment.Enabled = False
        Me.txtComment.BackColor = SystemColors.Control
    End Sub


End Class
