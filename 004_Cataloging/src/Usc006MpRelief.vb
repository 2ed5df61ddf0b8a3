''' <summary>
''' Lets the user pick a four-character code, either one of two fixed choices or up to four codes
''' from a checked list loaded from the lookup tables. The constructor must run loadCode before
''' applying the incoming string, because the preselection matches characters against the loaded
''' item text. Confirming raises Success with the result and then disposes the control, while
''' cancelling disposes it without raising anything.
''' </summary>
Public NotInheritable Class Usc006MpRelief
    Public Event Success(ByVal value As String)

    Public Sub New(ByVal data As String)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        loadCode()
        ' The two fixed codes select the first two radio buttons. Any other string enables the
        ' list and checks, for each character, the first item whose text starts with it.
        ' Characters that match no item are skipped.
        Select Case data
            Case "####"
                rdb1.Checked = True
            Case "||||"
                rdb2.Checked = True
            Case Else
                rdb3.Checked = True
                For Each s As Char In data
                    If (chk01_04mp.FindString(s) > -1) Then chk01_04mp.SetItemChecked(chk01_04mp.FindString(s), True)
                Next
        End Select
    End Sub

    Private Sub loadCode()
        Dim db As New BelsaVik.Database.DbExecute
        Dim strSql As String
        Dim dtb As DataTable
        Dim errMsg As String
        strSql = "select b.code, b.description from lib_bibctrlpos a, lib_bibctrlcode b "
        strSql &= "where a.posid=b.posid and a.tagid=:TagID and a.position=:Position and a.material=:Material "
        strSql &= "order by b.code "
        dtb = db.GetRows(strSql, _
                         New BelsaVik.Database.SQLParam(":TagID", "006", Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100), _
                         New BelsaVik.Database.SQLParam(":Position", "01-04", Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100), _
                         New BelsaVik.Database.SQLParam(":Material", "MP", Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100))
        ' A missing table means the query failed. The error is shown only if one was recorded, and
        ' the list stays empty.
        If IsNothing(dtb) Then
            errMsg = db.GetError
            If errMsg <> "" Then
                MessageBox.Show(errMsg, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
            Exit Sub
        End If
        For Each dr As DataRow In dtb.Rows
            ' These two codes are left out of the list because the first two radio buttons stand
            ' for them.
            If Not (dr.Item("code").ToString = "####" Or dr.Item("code").ToString = "||||") Then
                chk01_04mp.Items.Add(dr.Item("code").ToString & " - " & dr.Item("description").ToString)
            End If
        Next
        dtb.Dispose()
    End Sub

    Private Sub rdb3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdb3.CheckedChanged
        chk01_04mp.Enabled = rdb3.Checked
    End Sub

    Private Sub chk01_04mp_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles chk01_04mp.MouseUp
        ' The new check is already counted when this runs, so a fifth check is undone on the
        ' selected item, bringing the count back to four.
        If (chk01_04mp.CheckedItems.Count > 4) Then
            MessageBox.Show(BelsaVik.MessageLanguage.getMessage(Me.GetType, "สามารถเลือกได้สูงสุด 4 รายการเท่านั้น"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            chk01_04mp.SetItemChecked(chk01_04mp.SelectedIndex, False)
        End If
    End Sub

    Private Sub chk01_04mp_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles chk01_04mp.KeyUp
        If e.KeyCode = System.Windows.Forms.Keys.Space Then
            ' Passes no event args, which is fine because the MouseUp handler never reads them.
            chk01_04mp_MouseUp(sender, Nothing)
        End If
    End Sub

    Private Sub btnSuccess_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSuccess.Click
        Select Case True
            Case rdb1.Checked
                RaiseEvent Success(rdb1.Text)
            Case rdb2.Checked
                RaiseEvent Success(rdb2.Text)
            Case rdb3.Checked
                Dim txt As String = ""
                For Each s In chk01_04mp.CheckedItems
                    txt &= Mid(s.ToString, 1, 1)
                Next
                ' Pads with '#' and cuts to four characters. For example, checked items starting
                ' with "a" and "c" give "ac######", then "ac##".
                txt = Mid(txt & "######", 1, 4)
                RaiseEvent Success(txt)
        End Select
        ' Disposes only after the event, so Success handlers run while the control is still alive.
        MyBase.Dispose()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        MyBase.Dispose()
    End Sub
End Class
