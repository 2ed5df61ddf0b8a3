' Shows a version window with the build date from local settings, the description and link for the
' current version read from the upd_version table, and one row for each installed module with that
' module's assembly version. The database lookup runs synchronously in the constructor. Module
' versions are read on a BackgroundWorker, which sends each result through ReportProgress. The
' progress value it sends is the module's index plus one, which lets the UI-thread handler find
' the module and add a pair of labels to the table.
Imports Oracle.ManagedDataAccess.Client
Imports BelsaVik
Imports BelsaVik.Database
Public NotInheritable Class FrmVersion
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        lblBuild.Text = LocalSettings.Default.BuildDate
        getVersionInfo()
        bgwVersion.RunWorkerAsync()

    End Sub

    Private Sub getVersionInfo()
        Dim strSql As String = "select description, link from upd_version where versionname=:versionname"
        Dim db As New DbExecute
        ' The version name is bound as a Varchar2 of size 100, taken from the version in local
        ' settings.
        Dim dt As DataTable = db.GetRows(strSql, New SQLParam() {New SQLParam(":versionname", LocalSettings.Default.Version, OracleDbType.Varchar2, 100)})
        ' When no row matches, the description stays empty and the link label stays in the state
        ' the designer gave it.
        If dt.Rows.Count = 0 Then Exit Sub

        With dt.Rows(0)
            txtDesc.Text = .Item("description").ToString()

            ' This text is the target that is later passed to Process.Start when the link is
            ' clicked.
            lnkFull.Text = .Item("link").ToString

        End With
        lnkFull.Visible = True
    End Sub
#Region "GET VERSION"
    Private Sub bgwVersion_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles bgwVersion.DoWork
        With bgwVersion
            ' In online mode module index 0 is skipped, and in offline mode it is included. For
            ' example, with three modules online, progress values 2 and 3 are reported for indices
            ' 1 and 2.
            Dim mStart As Integer = 1
            If PublicVar.OfflineMode Then
                mStart = 0
            End If

            For i As Integer = mStart To PublicVar.InstalledModule.Count - 1
                ' Adding 1 keeps index 0 apart from a progress value of 0, which the handler
                ' ignores.
                .ReportProgress(i + 1, getVersion(My.Application.Info.DirectoryPath & PublicVar.InstalledModule(i).ExecutePath))
            Next

        End With
    End Sub

    Private Sub bgwVersion_ProgressChanged(sender As Object, e As System.ComponentModel.ProgressChangedEventArgs) Handles bgwVersion.ProgressChanged
        ' The handler runs on the UI thread and may still be called after the form has been closed
        ' while the worker is running.
        If Me.IsDisposed Then
            Exit Sub
        End If
        If e.ProgressPercentage = 0 Then
            Exit Sub
        End If

        ' Subtracting 1 undoes the offset added in DoWork, so the value maps back to the module's
        ' index.
        Dim modInfo As ModuleInfo = PublicVar.InstalledModule(e.ProgressPercentage - 1)

        Dim lblModule As New Label With {.AutoSize = True, .Dock = DockStyle.Top, .Padding = New Padding(0, 2, 0, 2), .TextAlign = ContentAlignment.MiddleRight, .Text = modInfo.ModuleName}
        Dim lblVersion As New Label With {.AutoSize = True, .Dock = DockStyle.Top, .Padding = New Padding(0, 2, 0, 2), .Text = e.UserState}

        With Me.TableLayoutPanel1
            .SuspendLayout()
            ' Each report adds one auto-sized row, so every module gets its own row.
            .RowCount += 1
            .RowStyles.Add(New RowStyle(SizeType.AutoSize))
            .Controls.Add(lblModule, 0, .RowCount - 1)
            .Controls.Add(lblVersion, 1, .RowCount - 1)
            ' Layout is suspended until both labels are added and is then performed once.
            .ResumeLayout(False)
            .PerformLayout()
        End With
    End Sub

    Private Sub bgwVersion_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgwVersion.RunWorkerCompleted
        bgwVersion.Dispose()
    End Sub

    Private Function getVersion(path As String) As String
        Try
            Dim v As Version
            If path = "" Then
                v = My.Application.Info.Version
            Else
                Dim Ass As System.Reflection.Assembly = System.Reflection.Assembly.LoadFrom(path)
                v = Ass.GetName.Version
            End If
            If v.Revision > 0 Then
                Return String.Format("{0}.{1}.{2}.{3}", v.Major, v.Minor, v.Build, v.Revision)
            Else
                Return String.Format("{0}.{1}.{2}", v.Major, v.Minor, v.Build)
            End If

        Catch ex As Exception
            ' Any failure, such as a missing file or a file that is not an assembly, is shown as
            ' "N/A" instead of stopping the worker.
            Return "N/A"
        End Try
    End Function
#End Region

    Private Sub lnkFull_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkFull.LinkClicked
        ' The link text is opened with the shell's default handler for it.
        Process.Start(lnkFull.Text)
    End Sub
End Class
