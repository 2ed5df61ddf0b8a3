''' <summary>
''' Picker for 007/06-08 of an electronic resource (image bit depth): unknown, no attempt,
''' multiple, not applicable, or a depth of 1 to 999.
''' </summary>
Public Class Usc007CBitDepth

    Public Event Success(ByVal value As String)

    Public Sub New(ByVal data As String)
        InitializeComponent()

        Select Case data
            Case "---"
                rdb1.Checked = True
            Case "|||"
                rdb2.Checked = True
            Case "mmm"
                rdb3.Checked = True
            Case "nnn"
                rdb4.Checked = True
            Case Else
                rdb5.Checked = True
                nud06_08c.Value = If(IsNumeric(data) AndAlso CInt(data) >= 1 AndAlso CInt(data) <= 999, CInt(data), 1)
        End Select
        nud06_08c.Enabled = rdb5.Checked
    End Sub

    Private Sub rdb5_CheckedChanged(sender As Object, e As EventArgs) Handles rdb5.CheckedChanged
        nud06_08c.Enabled = rdb5.Checked
    End Sub

    Private Sub btnSuccess_Click(sender As Object, e As EventArgs) Handles btnSuccess.Click
        Select Case True
            Case rdb1.Checked
                RaiseEvent Success(rdb1.Text)
            Case rdb2.Checked
                RaiseEvent Success(rdb2.Text)
            Case rdb3.Checked
                RaiseEvent Success(rdb3.Text)
            Case rdb4.Checked
                RaiseEvent Success(rdb4.Text)
            Case rdb5.Checked
                RaiseEvent Success(nud06_08c.Value.ToString("000"))
        End Select
        Dispose()
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Dispose()
    End Sub
End Class
