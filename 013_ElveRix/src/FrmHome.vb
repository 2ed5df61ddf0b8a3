Imports BelsaVik

''' <summary>
''' The home window that the main window opens maximized when it starts and again from the
''' "Home" entry of the module bar. On the left, one dashboard task per installed module whose
''' FrmDash implements ItfDash; in the tabs, the notes board, the news page and the helpdesk page.
''' </summary>
Public NotInheritable Class FrmHome

    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
    End Sub

    Private Sub FrmHome_Load(sender As Object, e As EventArgs) Handles Me.Load
        uscNote.loadNotes()
        loadDashboard()
    End Sub

    Private Sub loadDashboard()
        ' Each task sits in its own panel, because a task item lays its detail rows out below
        ' itself inside its parent panel.
        For Each ctrl In pnlTask.Controls.OfType(Of Panel).ToArray
            pnlTask.Controls.Remove(ctrl)
        Next
        If PublicVar.InstalledModule Is Nothing Then Return

        For Each mdl In PublicVar.InstalledModule.Where(Function(m) m.ExecutePath <> "")
            ' A module that is not installed, or has no dashboard, shows no task.
            Dim path As String = My.Application.Info.DirectoryPath & mdl.ExecutePath
            If Not IO.File.Exists(path) Then Continue For

            Dim asm = Reflection.Assembly.LoadFrom(path)
            Dim dashType = asm.GetType(asm.GetName().Name & ".FrmDash")
            If Not GetType(ItfDash).IsAssignableFrom(dashType) Then Continue For

            Dim dash = DirectCast(Activator.CreateInstance(dashType), ItfDash)
            dash.loadTask()

            Dim pnl As New Panel With {.Dock = DockStyle.Top, .AutoSize = True, .AutoSizeMode = AutoSizeMode.GrowAndShrink}
            Dim task As New UscTaskItem With {.TaskName = mdl.ModuleName, .Size = New Size(pnlTask.ClientSize.Width - 28, 60)}
            pnl.Controls.Add(task)
            task.TaskInterface = dash
            pnlTask.Controls.Add(pnl)
            ' Docked panels added later would stack above the earlier ones; sending each to the
            ' back keeps the modules in menu order under the heading.
            pnl.BringToFront()
        Next
    End Sub
End Class
