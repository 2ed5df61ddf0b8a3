' Lets the user pick a two-character coded value and reports it through the Success event. The
' constructor loads the code list from the database, then checks a radio button or list items that
' match the incoming string. The user chooses the first radio's text, the second radio's text, or
' up to two list codes. On confirm, the control raises Success with the result and disposes
' itself.
Imports BelsaVik.Database
Imports Oracle.ManagedDataAccess.Client

Public NotInheritable Class Usc006MuLiterary

    Sub New(ByVal data As String)

        ' This call is required by the designer.
        InitializeComponent()
        ' The list must be filled before the Select below, because FindString searches existing
        ' items.
        loadCode()

        ' Add any initialization after the InitializeComponent() call.
        Select Case data
            Case "##"
                rdb1.Checked = True
            Case "||"
                rdb2.Checked = True
            Case Else
                rdb3.Checked = True
                ' Each character is matched by prefix with FindString, so "ab" checks the first
                ' items starting with "a" and "b"; unmatched characters are ignored.
                For Each c In data
                    If chk13_14mu.FindString(c) > -1 Then
                        chk13_14mu.SetItemChecked(chk13_14mu.FindString(c), True)
                    End If
                Next
        End Select
    End Sub

    Private Sub loadCode()
        Dim db As New DbExecute
        Dim sql As String
        sql = "select b.code, b.description from lib_bibctrlpos a, lib_bibctrlcode b "
        sql &= "where a.posid=b.posid and a.tagid=:TagID and a.position=:Position and a.material=:Material "
        sql &= "order by b.code "

        Dim dt As DataTable = db.GetRows(sql, New SQLParam(":TagID", "006", OracleDbType.Varchar2, 100), _
                                         New SQLParam(":Position", "13-14", OracleDbType.Varchar2, 100), _
                                        New SQLParam(":Material", "MU", OracleDbType.Varchar2, 100))

        ' On a failed query, any error is shown and the list stays empty.
        If dt Is Nothing Then
            Dim err As String = db.GetError
            If err <> "" Then
                MessageBox.Show(err, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
            Exit Sub
        End If
        For Each nr As DataRow In dt.Rows
            ' The "##" and "||" rows are skipped, since the first two radio buttons can stand for
            ' those values.
            If nr("code").ToString <> "##" AndAlso nr("code").ToString <> "||" Then
                chk13_14mu.Items.Add(nr("code").ToString & " - " & nr("description").ToString)
            End If
        Next
        dt.Dispose()

    End Sub

    Public Event Success(ByVal value As String)

    Private Sub rdb3_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rdb3.CheckedChanged
        chk13_14mu.Enabled = rdb3.Checked
    End Sub

    Private Sub chk13_14mu_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles chk13_14mu.MouseUp
        ' A third check is undone on the selected item, which keeps the selection at two; the key
        ' handler calls this with Nothing because e is unused.
        If chk13_14mu.CheckedItems.Count > 2 Then
            MessageBox.Show(BelsaVik.MessageLanguage.getMessage(Me.GetType(), "สามารถเลือกได้สูงสุด 2 รายการเท่านั้น"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            chk13_14mu.SetItemChecked(chk13_14mu.SelectedIndex, False)
        End If
    End Sub

    Private Sub chk13_14mu_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles chk13_14mu.KeyUp
        If e.KeyCode = System.Windows.Forms.Keys.Space Then
            chk13_14mu_MouseUp(sender, Nothing)
        End If
    End Sub

    Private Sub btnSuccess_Click(sender As System.Object, e As System.EventArgs) Handles btnSuccess.Click
        Select Case True
            Case rdb1.Checked
                RaiseEvent Success(rdb1.Text)
            Case rdb2.Checked
                RaiseEvent Success(rdb2.Text)
            Case rdb3.Checked
                Dim l As String = ""
                For Each c In chk13_14mu.CheckedItems
                    ' The first character of "code - description" is the single-character code.
                    l &= Mid(c.ToString, 1, 1)
                Next
                ' Pads and truncates to exactly two characters, e.g. "a" becomes "a#" and no
                ' checks give "##".
                l = Mid(l & "##", 1, 2)
                RaiseEvent Success(l)
        End Select
        Me.Dispose()
    End Sub

    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click
        Me.Dispose()
    End Sub

End Class
