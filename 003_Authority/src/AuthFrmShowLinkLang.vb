''' <summary>
''' Shows a subject heading and its linked items in two grids, which the constructor fills once.
''' </summary>
Public Class AuthFrmShowLinkLang
    Public Sub New(ByVal subject_heading As String, ByVal dt_link_lang As DataTable)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Call LoadLinkLang(subject_heading, dt_link_lang)
    End Sub
    Public Sub LoadLinkLang(ByVal subject_heading As String, ByVal dt_link_lang As DataTable)
        dgvHeading.Rows.Add(subject_heading)
        For Each r As DataRow In dt_link_lang.Rows
            ' Each data row becomes three grid rows: the first column indented three spaces, the
            ' second column indented eight, then a blank spacer row.
            dgvLinkLang.Rows.Add("   " & r.Item(0).ToString)
            dgvLinkLang.Rows.Add("        " & r.Item(1).ToString)
            dgvLinkLang.Rows.Add(" ")
        Next
    End Sub

    ''' <summary>
    ''' Closing the form is all this button does.
    ''' </summary>
    Private Sub btnCancle_Click(sender As System.Object, e As System.EventArgs) Handles btnCancle.Click
        Me.Close()
    End Sub
End Class
