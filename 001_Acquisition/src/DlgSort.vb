' A modal dialog that presets a radio button from the current acqSort, stores the checked choice
' in Order and returns OK when OK is pressed, and returns Retry from Close without touching Order.
Imports Acquisition.Acquisition3
Public Class DlgSort
    Inherits BelsaVik._inheritForm
    Private _order As acqSort

    ''' <summary>
    ''' Only the radio button is preset from cur; _order is not assigned here.
    ''' </summary>
    Public Sub New(ByVal cur As acqSort)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Select Case cur
            Case acqSort.Defaultvalue
                rdbDefault.Checked = True
            Case acqSort.titleauthor
                rdbTitle.Checked = True
            Case acqSort.actdate
                rdbDate.Checked = True
            Case acqSort.publisher
                rdbPublisher.Checked = True
        End Select
    End Sub

    Public Property Order() As acqSort
        Get
            Return _order
        End Get
        Set(ByVal value As acqSort)
            _order = value
        End Set
    End Property

    Private Sub btnOK_Click(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles btnOK.Click

        ' If no button is checked, _order keeps its previous value.
        If rdbDefault.Checked Then
            _order = acqSort.Defaultvalue
        ElseIf rdbTitle.Checked Then
            _order = acqSort.titleauthor
        ElseIf rdbDate.Checked Then
            _order = acqSort.actdate
        ElseIf rdbPublisher.Checked Then
            _order = acqSort.publisher
        End If

        ' Assigning DialogResult closes the modal form and returns OK to ShowDialog.
        DialogResult = DialogResult.OK
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles btnClose.Click
        ' Close reports Retry, not Cancel, to the caller.
        DialogResult = DialogResult.Retry
    End Sub

End Class
