' Lets the user fill a six-character coded field in one of two ways: pick one of two whole-field
' codes, or check up to six individual codes. The result is reported through the Success event.
' The constructor fills the checklist from the database through loadCode before reading the
' incoming value, so existing codes can be matched to list items. The checklist can be used only
' while rdb3 is selected. The mouse and key handlers cap the checked count at six, and
' btnSuccess_Click packs the choice back into six characters before disposing the control.
Imports BelsaVik

Public NotInheritable Class Usc006MuAccompany
    'Public delegate for Event
    Public Delegate Sub SuccessEventHandler(ByVal value As String)
    Public Event Success As SuccessEventHandler

    Public Sub New(ByVal data As String)
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        loadCode()
        ' The two whole-field strings select their radio buttons. Any other value is read one
        ' character at a time, and each character checks the first item whose text starts with it,
        ' so characters that match no item are ignored.
        Select Case data
            Case "######"
                rdb1.Checked = True
            Case "||||||"
                rdb2.Checked = True
            Case Else
                rdb3.Checked = True
                For Each value As Char In data
                    If chk07_12mu.FindString(value) > -1 Then
                        chk07_12mu.SetItemChecked(chk07_12mu.FindString(value), True)
                    End If
                Next
        End Select
    End Sub

    Private Sub loadCode()
        Dim dt As DataTable
        Dim db As New Database.DbExecute
        Dim qry As String
        Dim datarow As DataRow
        Dim msg As String

        qry = "select b.code, b.description from lib_bibctrlpos a, lib_bibctrlcode b "
        qry &= "where a.posid=b.posid and a.tagid=:TagID and a.position=:Position and a.material=:Material "
        qry &= "order by b.code "
        ' Fetches the codes for tag 006, positions 07-12, material MU, ordered by code, with the
        ' values passed as bound parameters.
        dt = db.GetRows(qry, New Database.SQLParam(":TagID", "006", Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100), New Database.SQLParam(":Position", "07-12", Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100), New Database.SQLParam(":Material", "MU", Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100))
        ' On failure the list stays empty, and a message appears only when the error text is
        ' non-empty.
        If dt Is Nothing Then
            msg = db.GetError
            If msg <> "" Then
                MessageBox.Show(msg, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
            Return
        End If

        For Each datarow In dt.Rows
            ' The whole-field codes are left out because rdb1 and rdb2 already stand for them.
            If datarow("code").ToString <> "######" AndAlso datarow("code").ToString <> "||||||" Then
                ' Items read "code - description". The constructor's prefix search and the
                ' first-character extraction in btnSuccess_Click both depend on this shape.
                chk07_12mu.Items.Add(datarow("code").ToString & " - " & datarow("description").ToString)
            End If
        Next
        dt.Dispose()
    End Sub

    Private Sub rdb3_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdb3.CheckedChanged
        ' Keeps the checklist enabled only while individual codes are being chosen.
        chk07_12mu.Enabled = rdb3.Checked
    End Sub

    Private Sub chk07_12mu_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles chk07_12mu.MouseUp
        If chk07_12mu.CheckedItems.Count > 6 Then
            MessageBox.Show(BelsaVik.MessageLanguage.getMessage(Me.GetType(), "สามารถเลือกได้สูงสุด 6 รายการเท่านั้น"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ' Unchecks the selected item, the one just toggled, which brings the count back to
            ' six.
            chk07_12mu.SetItemChecked(chk07_12mu.SelectedIndex, False)
        End If
    End Sub

    Private Sub chk07_12mu_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles chk07_12mu.KeyUp
        If e.KeyCode = System.Windows.Forms.Keys.Space Then
            ' Lets a Space toggle from the keyboard go through the same limit check; the handler
            ' never reads its event argument, so passing Nothing works.
            chk07_12mu_MouseUp(sender, Nothing)
        End If
    End Sub

    Private Sub btnSuccess_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSuccess.Click
        Dim value As String
        Dim item As Object

        Select Case True
            Case rdb1.Checked
                RaiseEvent Success(rdb1.Text)
            Case rdb2.Checked
                RaiseEvent Success(rdb2.Text)
            Case rdb3.Checked
                value = ""
                For Each item In chk07_12mu.CheckedItems
                    ' The first character of each checked item is its code.
                    value &= Mid(item.ToString, 1, 1)
                Next
                ' Pads with # and cuts to six characters, so checked codes "a" and "d" give
                ' "ad####".
                value = Mid(value & "######", 1, 6)
                RaiseEvent Success(value)
        End Select

        ' Disposed only after raising Success, so the listener receives the value first.
        MyBase.Dispose()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        MyBase.Dispose()
    End Sub
End Class
