''' <summary>
''' Fills the history grid with one numbered row per history record and shows the given name in the
''' label.
''' </summary>
Public Class DlgHistoryRecord
    Dim objClass As New AcqClass
    Public Sub LoadToDgvHistory(Name As String, dtHistory As DataTable)
        Label1.Text = Name

        ' The sequence numbers in the first column start at 1.
        Dim n As Integer = 1
        Dim DateMod As String = ""
        For Each row As DataRow In dtHistory.Rows
            ' Reads edittime as HHMM, so "0930" becomes "09.30" after the converted edit date.
            DateMod = String.Format("{0} {1}.{2} น.", objClass.ConvertLongDate(row("editdate").ToString), Mid(row("edittime").ToString, 1, 2), Mid(row("edittime").ToString, 3, 2))
            DgvHistory.Rows.Add({n, DateMod, row("editformat").ToString, row("editformatname").ToString, row("officerid").ToString, row("name").ToString})
            n += 1
        Next
    End Sub
End Class
