''' <summary>
''' Lets the user set a four-character value either to one of two fixed radio choices or to up to
''' four codes ticked in a checklist loaded from the database. The constructor fills the list, then
''' checks a radio button from the given value, ticking listed codes whose first letters appear in
''' it. OK builds the result, raises Success and disposes the control; Cancel only disposes.
''' </summary>
Public NotInheritable Class Usc006BkContent
    Public Event Success(value As String)
    Public Sub New(data As String)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        loadCode()

        Select Case data
            Case "####"
                rdb1.Checked = True
            Case "||||"
                rdb2.Checked = True
            Case Else
                rdb3.Checked = True

                ' Each character is matched against item text prefixes; padding '#' characters
                ' match nothing because loadCode leaves "####" out of the list.
                For Each c In data
                    If chk07_10bk.FindString(c) > -1 Then
                        chk07_10bk.SetItemChecked(chk07_10bk.FindString(c), True)
                    End If
                Next
        End Select

    End Sub

    Private Sub loadCode()
        Dim db As New BelsaVik.Database.DbExecute
        Dim SQL As String

        SQL = "select b.code, b.description from lib_bibctrlpos a, lib_bibctrlcode b "
        SQL &= "where a.posid=b.posid and a.tagid=:TagID and a.position=:Position and a.material=:Material "
        SQL &= "order by b.code "

        ' Codes come from the control-position tables for tag 006, positions 07-10, material BK,
        ' ordered by code.
        Dim Dt As DataTable = db.GetRows(SQL, {New BelsaVik.Database.SQLParam(":TagID", "006", Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100), New BelsaVik.Database.SQLParam(":Position", "07-10", Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100), New BelsaVik.Database.SQLParam(":Material", "BK", Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100)})
        ' On a failed query the list stays empty; a message shows only when the database reports
        ' error text.
        If Dt Is Nothing Then
            Dim strError As String = db.GetError
            If Not strError = "" Then
                MessageBox.Show(strError, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
            Return
        End If

        For Each row As DataRow In Dt.Rows
            ' These two codes are offered by rdb1 and rdb2, so they stay out of the checklist.
            If Not row("code").ToString = "####" AndAlso Not row("code").ToString = "||||" Then
                Me.chk07_10bk.Items.Add(row("code").ToString & " - " & row("description").ToString)
            End If
        Next
        Dt.Dispose()
    End Sub

    Private Sub rdb3_CheckedChanged(sender As Object, e As EventArgs) Handles rdb3.CheckedChanged
        chk07_10bk.Enabled = rdb3.Checked
    End Sub

    Private Sub chk07_10bk_MouseUp(sender As Object, e As MouseEventArgs) Handles chk07_10bk.MouseUp
        ' Runs after the click has toggled the item, so a fifth tick is undone.
        If chk07_10bk.CheckedItems.Count > 4 Then
            MessageBox.Show(BelsaVik.MessageLanguage.getMessage(Me.GetType(), "สามารถเลือกได้สูงสุด 4 รายการเท่านั้น"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            chk07_10bk.SetItemChecked(chk07_10bk.SelectedIndex, False)
        End If
    End Sub

    Private Sub chk07_10bk_KeyUp(sender As Object, e As KeyEventArgs) Handles chk07_10bk.KeyUp
        If e.KeyCode = Keys.Space Then
            ' Space also toggles items, so it needs the same four-item check.
            chk07_10bk_MouseUp(sender, Nothing)
        End If
    End Sub

    Private Sub btnSuccess_Click(sender As Object, e As EventArgs) Handles btnSuccess.Click
        Select Case True
            Case rdb1.Checked
                RaiseEvent Success(rdb1.Text)

            Case rdb2.Checked
                RaiseEvent Success(rdb2.Text)

            Case rdb3.Checked
                Dim str As String = ""
                For Each o As Object In chk07_10bk.CheckedItems
                    str &= Mid(o.ToString, 1, 1)
                Next
                ' Pads with '#' and cuts at four: ticking "a - ..." and "c - ..." gives "ac", then
                ' "ac##".
                str = Mid(str & "####", 1, 4)
                RaiseEvent Success(str)

        End Select
        Dispose()
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Dispose()
    End Sub
End Class
