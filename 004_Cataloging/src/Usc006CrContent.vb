' Edits a three-character value for positions 08-10 of tag 006 for material CR, offered as two
' whole-value radio choices or a third choice with up to three codes ticked in a list. The
' constructor fills the list from the database, then sets the controls from the incoming string.
' Confirming builds the value, raises Success and disposes the control. Cancelling disposes it
' without raising the event.
Imports Oracle.ManagedDataAccess.Client

Public NotInheritable Class Usc006CrContent
    Public Sub New(ByVal data As String)

        ' This call is required by the designer.
        InitializeComponent()
        'Add any initialization after the InitializeComponent() call.
        loadCode()
        ' The list must be filled before this point so that FindString can match against it.
        Select Case data
            Case "###"
                Me.rdb1.Checked = True
            Case "|||"
                Me.rdb2.Checked = True
            Case Else
                Me.rdb3.Checked = True
                ' FindString matches items by prefix, and each item starts with its code, so each
                ' character selects the item for that code. Characters with no matching item are
                ' skipped.
                For Each c As Char In data
                    If Me.chk08_10cr.FindString(c) > -1 Then
                        Me.chk08_10cr.SetItemChecked(Me.chk08_10cr.FindString(c), True)
                    End If
                Next
        End Select
    End Sub

    Private Sub loadCode()
        Dim db As New BelsaVik.Database.DbExecute
        Dim sql As String
        Dim dt As DataTable
        Dim errInfo As String

        sql = "select b.code, b.description from lib_bibctrlpos a, lib_bibctrlcode b "
        sql &= "where a.posid=b.posid and a.tagid=:TagID and a.position=:Position and a.material=:Material "
        sql &= "order by b.code "
        dt = db.GetRows(sql, _
                         New BelsaVik.Database.SQLParam() { _
                            New BelsaVik.Database.SQLParam(":TagID", "006", OracleDbType.Varchar2, 100), _
                            New BelsaVik.Database.SQLParam(":Position", "08-10", OracleDbType.Varchar2, 100), _
                            New BelsaVik.Database.SQLParam(":Material", "CR", OracleDbType.Varchar2, 100) _
                         })
        If dt Is Nothing Then
            errInfo = db.GetError
            If errInfo <> "" Then
                MessageBox.Show(errInfo, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
            Return
        End If

        For Each dr As DataRow In dt.Rows
            ' These two codes are left out of the list because rdb1 and rdb2 stand for them.
            If dr("code").ToString <> "###" AndAlso dr("code").ToString <> "|||" Then
                chk08_10cr.Items.Add(dr("code").ToString & " - " & dr("description").ToString)
            End If
        Next

        dt.Dispose()
    End Sub

    Private Sub rdb3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdb3.CheckedChanged
        Me.chk08_10cr.Enabled = Me.rdb3.Checked
    End Sub

    Private Sub chk08_10cr_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles chk08_10cr.MouseUp
        ' The result holds only three characters, so a fourth tick is undone by unchecking the
        ' selected item.
        If Me.chk08_10cr.CheckedItems.Count > 3 Then
            MessageBox.Show(BelsaVik.MessageLanguage.getMessage(Me.GetType, "สามารถเลือกได้สูงสุด 3 รายการเท่านั้น"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Me.chk08_10cr.SetItemChecked(Me.chk08_10cr.SelectedIndex, False)
        End If
    End Sub

    Private Sub chk08_10cr_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles chk08_10cr.KeyUp
        If e.KeyCode = System.Windows.Forms.Keys.Space Then
            ' Nothing is passed for the event arguments because the mouse handler never reads
            ' them.
            chk08_10cr_MouseUp(sender, Nothing)
        End If
    End Sub

    Public Event Success(ByVal value As String)

    Private Sub btnSuccess_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSuccess.Click
        Select Case True
            Case True = Me.rdb1.Checked
                RaiseEvent Success(Me.rdb1.Text)
            Case True = Me.rdb2.Checked
                RaiseEvent Success(Me.rdb2.Text)
            Case True = Me.rdb3.Checked
                Dim data As String = ""
                For Each v As Object In Me.chk08_10cr.CheckedItems
                    ' The first character of the "code - description" text is the code.
                    data &= Mid(v.ToString, 1, 1)
                Next
                ' Pads with "#" and cuts to three characters, so ticked "a" and "c" give "ac#",
                ' and nothing ticked gives "###".
                data = Mid(data & "###", 1, 3)

                RaiseEvent Success(data)
        End Select
        ' Success handlers run before the control disposes itself.
        MyBase.Dispose()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        MyBase.Dispose()
    End Sub
End Class
