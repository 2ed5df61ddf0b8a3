''' <summary>
''' Shows a dialog that saves new text for one SIP2 message column in one language. The caller sets
''' Language, MessageID and SIP2Message before showing it. On OK, the new text is written through an
''' updatable join of lib_sip2msg and lib_sip2lang, and the dialog returns OK only when the update
''' reports no error.
''' </summary>
Public Class FrmEditSIP2Msg
    Dim strSQL As String = ""
    Dim _lang, _msgid As String

    Public Property Language() As String
        Get
            Return _lang
        End Get
        Set(ByVal value As String)
            _lang = value
        End Set
    End Property
    Public Property MessageID() As String
        Get
            Return _msgid
        End Get
        Set(ByVal value As String)
            _msgid = value
        End Set
    End Property

    Public WriteOnly Property SIP2Message() As String
        Set(ByVal value As String)
            tbxOldMsg.Text = value
        End Set
    End Property

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' Trimmed text shorter than three characters is refused: focus goes back to the box and
        ' nothing is written.
        If tbxNewMsg.Text.Trim = "" Or tbxNewMsg.Text.Trim.Length < 3 Then
            tbxNewMsg.Select()
        Else
            Try
                ' MessageID is inserted as a column name without quotes, so it must name a column
                ' of lib_sip2msg.
                strSQL = "UPDATE (SELECT msg.langcode, l.code, msg." & MessageID
                strSQL += " FROM lib_sip2msg msg JOIN lib_sip2lang l"
                strSQL += " ON msg.langcode = l.code"
                ' The match uses LIKE, so every language row matching the pattern gets the new
                ' text; single quotes are doubled.
                strSQL += " WHERE(l.language LIKE '" & Replace(Language, "'", "''") & "')"
                strSQL += ") v"
                strSQL += " SET v." & MessageID & " = '" & tbxNewMsg.Text.Trim.Replace("'", "''") & "'"

                Dim dbExecute As New BelsaVik.Database.DbExecute
                dbExecute.Execute(strSQL)
                ' Execute reports a failure through GetError and throws nothing.
                If dbExecute.GetError <> "" Then
                    MessageBox.Show(dbExecute.GetError)
                    Exit Sub
                End If
                ' On a modal form, setting DialogResult also closes it.
                Me.DialogResult = DialogResult.OK
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try
        End If
    End Sub
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub
End Class
