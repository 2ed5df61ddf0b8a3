''' <summary>
''' Embeds five child forms in the tabs of tbGB and relays data between them. The three search forms
''' raise SendDataClick with an update type and record IDs, which go to the command form before its
''' tab is shown. The command form's ResultClick sends success and failure lists to the result form
''' and switches to the statistics tab.
''' </summary>
Public NotInheritable Class FrmGlobalUpdate

    Dim frmSearch As New FrmGbSearch
    Dim frmSearchCrl As New FrmGBSearchCrl
    Dim frmSearchRvf As New FrmGBSearchRvf
    Dim frmCommand As New FrmGbCommand
    Dim frmResult As New FrmGbResult

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        frmSearch.TopLevel = False
        frmSearch.ShowTitlebar = False
        frmSearch.Dock = DockStyle.Fill
        AddHandler frmSearch.SendDataClick, AddressOf SendData_Click
        tbSearch.Controls.Add(frmSearch)
        frmSearch.Show()

        ' Each child needs TopLevel False before it is added to a tab's Controls, because WinForms
        ' rejects a top-level form as a child control.
        frmSearchCrl.TopLevel = False
        frmSearchCrl.ShowTitlebar = False
        frmSearchCrl.Dock = DockStyle.Fill
        AddHandler frmSearchCrl.SendDataClick, AddressOf SendData_Click
        tbCreateList.Controls.Add(frmSearchCrl)
        frmSearchCrl.Show()

        frmSearchRvf.TopLevel = False
        frmSearchRvf.ShowTitlebar = False
        frmSearchRvf.Dock = DockStyle.Fill
        AddHandler frmSearchRvf.SendDataClick, AddressOf SendData_Click
        tbReviewFile.Controls.Add(frmSearchRvf)
        frmSearchRvf.Show()

        frmCommand.TopLevel = False
        frmCommand.ShowTitlebar = False
        frmCommand.Dock = DockStyle.Fill
        AddHandler frmCommand.ResultClick, AddressOf Command_ResultClick
        tbCommand.Controls.Add(frmCommand)
        frmCommand.Show()

        frmResult.TopLevel = False
        frmResult.ShowTitlebar = False
        frmResult.Dock = DockStyle.Fill
        ' The result form raises no handled event; it only receives lists.
        tbStatistics.Controls.Add(frmResult)
        frmResult.Show()

    End Sub
    Private Sub SendData_Click(ByVal type As GlobalUpdateType, ByVal selectedList As List(Of String))
        frmCommand.setGbType = type
        frmCommand.setRecordIDList = selectedList
        ' The tab switches only after both values are assigned.
        tbGB.SelectedTab = tbCommand
    End Sub
    Private Sub Command_ResultClick(ByVal success As List(Of String), ByVal failure As List(Of String))
        frmResult.setResultSuccess = success
        frmResult.setResultFailure = failure
        tbGB.SelectedTab = tbStatistics
    End Sub

End Class
