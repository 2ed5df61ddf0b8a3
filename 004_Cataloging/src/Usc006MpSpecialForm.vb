' A picker for the two-character code in positions 16-17 of the 006 field for MP material. The
' constructor loads the list items from the database before setting the choice from the value
' passed in. The OK button raises Success with the text of the first or second radio button, or
' with up to two characters built from the checked items. Both buttons then dispose the control.
Partial Public NotInheritable Class Usc006MpSpecialForm

    Public Event Success(ByVal value As String)

    '##,|| ,ไม่มีค่าใดๆ
    Public Sub New(ByVal data As String)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        loadCode()

        ' loadCode must run first, because matching the incoming characters needs the list items.
        Select Case data
            Case "##"
                rdb1.Checked = True
            Case "||"
                rdb2.Checked = True
            Case Else
                rdb3.Checked = True
                ' Each character checks the first item that FindString matches by prefix, so "ab"
                ' checks the items beginning with "a" and "b".
                For Each a In data
                    If chk16_17mp.FindString(a) > -1 Then
                        chk16_17mp.SetItemChecked(chk16_17mp.FindString(a), True)
                    End If
                Next
        End Select

    End Sub

    Private Sub loadCode()
        Dim oExecSql As New BelsaVik.Database.DbExecute
        Dim sSql, sErr As String
        Dim oDt As DataTable

        sSql = "select b.code, b.description from lib_bibctrlpos a, lib_bibctrlcode b "
        sSql &= "where a.posid=b.posid and a.tagid=:TagID and a.position=:Position and a.material=:Material "
        sSql &= "order by b.code "
        ' Named parameters bind tag 006, position 16-17 and material MP.
        oDt = oExecSql.GetRows(sSql, {New BelsaVik.Database.SQLParam(":TagID", "006", Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100), _
                                      New BelsaVik.Database.SQLParam(":Position", "16-17", Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100), _
                                      New BelsaVik.Database.SQLParam(":Material", "MP", Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100)})

        ' Nothing means the query failed, so the list stays empty.
        If oDt Is Nothing Then
            sErr = oExecSql.GetError
            If sErr <> "" Then
                MessageBox.Show(sErr, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
            Exit Sub
        End If

        For Each row As DataRow In oDt.Rows
            ' These two codes are skipped because the first two radio buttons already offer them.
            If row.Item("code").ToString <> "##" And row.Item("code").ToString <> "||" Then
                chk16_17mp.Items.Add(row.Item("code").ToString & " - " & row.Item("description").ToString)
            End If
        Next

        oDt.Dispose()
    End Sub

    Private Sub rdb3_CheckedChanged(sender As Object, e As EventArgs) Handles rdb3.CheckedChanged
        ' The list can only be used while the third option is chosen.
        chk16_17mp.Enabled = rdb3.Checked
    End Sub

    Private Sub chk16_17mp_MouseUp(sender As Object, e As MouseEventArgs) Handles chk16_17mp.MouseUp
        ' At most two items may be checked. The item at SelectedIndex, normally the one just
        ' clicked, is unchecked again.
        If chk16_17mp.CheckedItems.Count > 2 Then
            MessageBox.Show(BelsaVik.MessageLanguage.getMessage(Me.GetType, "สามารถเลือกได้สูงสุด 2 รายการเท่านั้น"), _
                            "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            chk16_17mp.SetItemChecked(chk16_17mp.SelectedIndex, False)
        End If
    End Sub

    Private Sub chk16_17mp_KeyUp(sender As Object, e As KeyEventArgs) Handles chk16_17mp.KeyUp
        If e.KeyCode = Keys.Space Then
            ' Passing Nothing is harmless because the mouse handler never reads its event
            ' argument.
            chk16_17mp_MouseUp(sender, Nothing)
        End If
    End Sub

    Private Sub btnSuccess_Click(sender As Object, e As EventArgs) Handles btnSuccess.Click
        Select Case True
            Case rdb1.Checked
                RaiseEvent Success(rdb1.Text)
            Case rdb2.Checked
                RaiseEvent Success(rdb2.Text)
            Case rdb3.Checked
                Dim sData = ""
                For Each item In chk16_17mp.CheckedItems
                    ' Takes the first character of each item, the code before " - ".
                    sData = sData & Mid(item.ToString, 1, 1)
                Next
                ' Pads with "#" and cuts to two characters: "a" gives "a#" and no items gives
                ' "##".
                sData = Mid(sData & "######", 1, 2)
                RaiseEvent Success(sData)
        End Select
        ' RaiseEvent runs the handlers before this line, so listeners get the value before
        ' disposal.
        Me.Dispose()
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.Dispose()
    End Sub

End Class
