''' <summary>
''' The main form of Cataloging.exe when it is started on its own (My.MyApplication). The program
''' starts the module from the shell instead, through FrmMenu; this window only says so.
''' </summary>
Public Class Form1
    Inherits Form

    Public Sub New()
        Text = "Cataloging"
        ClientSize = New Size(360, 80)
        StartPosition = FormStartPosition.CenterScreen
        Controls.Add(New Label With {.Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleCenter,
                                     .Text = "Cataloging runs inside ElveRix: log in and choose it from the menu bar."})
    End Sub
End Class
