''' <summary>
''' Shows the note kept with an authority history row (LIB_AUTHHISTORY.HISNOTE), opened from the
''' note icon of AuthFrmHistory.
''' </summary>
Public Class DiglogHistoryDesc
    Sub New(ByVal note As String)
        InitializeComponent()
        txtNote.Text = note
    End Sub
End Class
