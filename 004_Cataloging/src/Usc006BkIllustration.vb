' A user control that edits a four-character code from a checklist of options loaded from the
' database. The constructor loads the options, then pre-selects a radio button and ticks items
' from the incoming string. The checklist is limited to four ticked items. On confirm, the control
' raises Success with the chosen code and then disposes itself.
Imports Oracle.ManagedDataAccess.Client

Public NotInheritable Class Usc006BkIllustration
    Public Event Success(ByVal value As String)
    Sub New(ByVal data As String)
        InitializeComponent()
        ' The list must be filled before the Case Else branch below, because FindString searches
        ' the loaded items.
        loadCode()
        Select Case data
            Case "####"
                rdb1.Checked = True
            Case "||||"
                rdb2.Checked = True
            Case Else
                ' Any other input, including an empty string, selects rdb3; each character ticks
                ' the first item whose text starts with it.
                rdb3.Checked = True
                For Each c As Char In data
                    If chk01_04bk.FindString(c) > -1 Then chk01_04bk.SetItemChecked(chk01_04bk.FindString(c), True)
                Next
        End Select
    End Sub

    Private Sub loadCode()
        Dim db As New BelsaVik.Database.DbExecute
        Dim sql, errmsg As String
        Dim dt As DataTable

        sql = "select b.code, b.description from lib_bibctrlpos a, lib_bibctrlcode b "
        sql += "where a.posid=b.posid and a.tagid=:TagID and a.position=:Position and a.material=:Material "
        sql += "order by b.code "
        dt = db.GetRows(sql, New BelsaVik.Database.SQLParam(":TagID", "006", OracleDbType.Varchar2, 100),
                        New BelsaVik.Database.SQLParam(":Position", "01-04", OracleDbType.Varchar2, 100),
                        New BelsaVik.Database.SQLParam(":Material", "BK", OracleDbType.Varchar2, 100))
        ' On a failed query, any error is shown and the checklist stays empty.
        If dt Is Nothing Then
            errmsg = db.GetError
            If errmsg <> "" Then
                MessageBox.Show(errmsg, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
            Return
        End If
        For Each dr As DataRow In dt.Rows
            ' These two codes are skipped because rdb1 and rdb2 stand for them.
            If dr("code").ToString <> "####" AndAlso dr("code").ToString <> "||||" Then
                chk01_04bk.Items.Add(dr("code").ToString & " - " & dr("description").ToString)
            End If

        Next
        dt.Dispose()
    End Sub


    Private Sub rdb3_CheckedChanged(sender As Object, e As EventArgs) Handles rdb3.CheckedChanged
        chk01_04bk.Enabled = rdb3.Checked
    End Sub

    Private Sub chk01_04bk_MouseUp(sender As Object, e As MouseEventArgs) Handles chk01_04bk.MouseUp
        ' The handler runs after the tick is applied, so a fifth tick gives a count of 5 and the
        ' item at SelectedIndex is unticked again.
        If chk01_04bk.CheckedItems.Count > 4 Then
            MessageBox.Show(BelsaVik.MessageLanguage.getMessage(Me.GetType, "สามารถเลือกได้สูงสุด 4 รายการเท่านั้น"),
                            "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            chk01_04bk.SetItemChecked(chk01_04bk.SelectedIndex, False)
        End If
    End Sub

    Private Sub chk01_04bk_KeyUp(sender As Object, e As KeyEventArgs) Handles chk01_04bk.KeyUp
        If e.KeyCode = Keys.Space Then
            ' Nothing is passed because the mouse handler never reads e.
            chk01_04bk_MouseUp(sender, Nothing)
        End If
    End Sub

    Private Sub btnSuccess_Click(sender As Object, e As EventArgs) Handles btnSuccess.Click
        Select Case True
            Case rdb1.Checked
                RaiseEvent Success(rdb1.Text)
            Case rdb2.Checked
                RaiseEvent Success(rdb2.Text)
            Case rdb3.Checked
                Dim S As String = ""
                For Each C As Object In chk01_04bk.CheckedItems
                    ' Only the first character of each item, its code, is kept.
                    S += Mid$(C.ToString, 1, 1)
                Next
                ' The string is padded and cut to four characters, so "a" and "c" give "ac##".
                S = Mid$(S & "####", 1, 4)
                RaiseEvent Success(S)
        End Select
        ' Disposal happens after RaiseEvent, so the event handlers run while the control still
        ' exists.
        Dispose()
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Dispose()
    End Sub


End Class
