' Shows a main heading and a grid of cross-reference rows, bolding the heading unless see status
' is "1" and bolding each row's third cell by its code.
Imports BelsaVik

Public Class AuthFrmLCSH
    Sub New(ByVal main_heading As String, ByVal see_status As String, ByVal cross_ref As DataTable)
        InitializeComponent()
        Me.Text = "แสดงรายการโยงในรูปแบบ LCSH"

        lblHeading.Text = main_heading
        If see_status <> "1" Then lblHeading.Font = New Font("Tahoma", 9.75, FontStyle.Bold, GraphicsUnit.Point)
        Dim isbold As Boolean = True
        For Each row As DataRow In cross_ref.Rows
            dgvHeadingView.Rows.Add(row("Col1").ToString, row("Col2").ToString, row("Col3").ToString, row("Col4").ToString)
            ' Other codes leave isbold unchanged, so such a row repeats the previous row's
            ' bolding, which starts True.
            Select Case row("Col2").ToString
                Case "UF" : isbold = False
                Case "BT", "NT", "RT"
                    isbold = True
                Case Else

            End Select

            If isbold Then
                dgvHeadingView.Rows(dgvHeadingView.Rows.Count - 1).Cells(2).Style.Font = New Font("Tahoma", 9.75, FontStyle.Bold)
            End If
        Next
    End Sub

End Class
