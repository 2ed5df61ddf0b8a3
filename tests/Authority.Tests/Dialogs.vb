''' <summary>Runs an action that shows a dialog of the part, hands the dialog to inspect once it is up, then closes it.</summary>
Public Module Dialogs
    Public Sub WithDialog(Of T As Form)(ByVal action As Action, ByVal inspect As Action(Of T))
        Dim timer As New Timer With {.Interval = 200}
        AddHandler timer.Tick, Sub()
                                   Dim dlg = Application.OpenForms.OfType(Of T).FirstOrDefault(Function(f) f.Visible)
                                   If dlg Is Nothing Then Return
                                   timer.Stop()
                                   Try
                                       inspect(dlg)
                                   Finally
                                       If dlg.Visible Then dlg.Close()
                                   End Try
                               End Sub
        timer.Start()
        Try
            action()
        Finally
            timer.Stop()
        End Try
    End Sub
End Module
