Public Class UscViewPatron

    Public Enum DoEvent
        None = 0
        EditMember
        Close
    End Enum

    Public Event EventClicked(ByVal oper As DoEvent)

    Sub New(Optional ByVal _patronid As String = "")
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
    End Sub

    Private Sub btnOpenPTMember_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpenPTMember.Click
         ' This control opens nothing itself; the hosting screen must handle EventClicked to edit
         ' the membership.
         RaiseEvent EventClicked(DoEvent.EditMember)
    End Sub
End Class
