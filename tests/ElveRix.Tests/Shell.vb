Imports System.Reflection
Imports BelsaVik
Imports BelsaVik.Database

''' <summary>
''' The shell's test database: the database stand-in's start script loads db/ afresh under a name of
''' its own, and connection.xml beside the shell points the login at it, as a user's would.
''' </summary>
Public Class ShellDatabase
    Public Const Service As String = "wulibph4_shell"

    Public Sub New()
        Dim repo As New IO.DirectoryInfo(AppDir)
        Do Until IO.File.Exists(IO.Path.Combine(repo.FullName, "ElveRix.slnx"))
            repo = repo.Parent
        Loop
        Dim psi As New ProcessStartInfo("bash", """" & repo.FullName & "/stubs/mariadb/start.sh""") With {.UseShellExecute = False}
        psi.EnvironmentVariables("ELVERIX_DB") = Service
        psi.EnvironmentVariables("ELVERIX_DB_RELOAD") = "1"
        Using p = Process.Start(psi)
            p.WaitForExit()
        End Using
        IO.File.WriteAllText(ConnectionFile, "<NewDataSet><Connection><ID>0</ID><Name>" & Service &
                             "</Name><Host>localhost</Host><Default>1</Default></Connection></NewDataSet>")
        LocalSettings.Default.SysCulture = "th-TH"
        ' The first login fills DbConfig, which the tests' own statements use too.
        Assert.True(Logon(New FrmLogin, Officer, Password))
    End Sub
End Class

<CollectionDefinition("shell", DisableParallelization:=True)>
Public Class ShellCollection
    Implements ICollectionFixture(Of ShellDatabase)
End Class

''' <summary>Drives the shell's forms as a user does: clicks, typed text and answered dialogs.</summary>
Public Module Shell
    ''' <summary>The officer the seed holds (README, Start).</summary>
    Public Const Officer As String = "admin"
    Public Const Password As String = "elverix"

    Public ReadOnly Property AppDir As String
        Get
            Return IO.Path.GetDirectoryName(GetType(FrmLogin).Assembly.Location)
        End Get
    End Property

    Public ReadOnly Property ConnectionFile As String
        Get
            Return AppDir & "/connection.xml"
        End Get
    End Property

    Public Function Invoke(target As Object, name As String, ParamArray args() As Object) As Object
        Return target.GetType.GetMethod(name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).Invoke(target, args)
    End Function

    Public Function Find(Of T As Control)(parent As Control, name As String) As T
        Return DirectCast(parent.Controls.Find(name, True).First, T)
    End Function

    Public Sub Click(parent As Control, name As String)
        Dim c As Control = Find(Of Control)(parent, name)
        GetType(Control).GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(c, {EventArgs.Empty})
    End Sub

    ''' <summary>
    ''' Runs action while each modal window it opens is answered: a message box with reply (its text
    ''' is kept and returned), any other window by handler, or closed.
    ''' </summary>
    Public Function Answer(action As Action, Optional reply As DialogResult = DialogResult.OK, Optional handler As Action(Of Form) = Nothing) As List(Of String)
        Dim shown As New List(Of String)
        Dim handled As New Dictionary(Of Form, Date)
        Using t As New Timer With {.Interval = 50}
            AddHandler t.Tick, Sub()
                                   For Each f In Application.OpenForms.Cast(Of Form).Where(Function(o) o.Modal).ToList
                                       If handled.ContainsKey(f) Then
                                           ' A window its handler left open fails the test rather than hanging it.
                                           If Now > handled(f).AddSeconds(20) Then f.Close()
                                           Continue For
                                       End If
                                       handled(f) = Now
                                       If f.GetType.Name = "MessageBoxForm" Then
                                           shown.Add(CStr(f.GetType.GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(f)))
                                           f.DialogResult = reply
                                       ElseIf handler IsNot Nothing Then
                                           handler(f)
                                       Else
                                           f.Close()
                                       End If
                                   Next
                               End Sub
            t.Start()
            action()
        End Using
        Return shown
    End Function

    Public Function Logon(login As FrmLogin, user As String, pwd As String, Optional shown As List(Of String) = Nothing) As Boolean
        Dim ok As Boolean
        Dim msgs = Answer(Sub() ok = CBool(Invoke(login, "userLogon", user, pwd)))
        If shown IsNot Nothing Then shown.AddRange(msgs)
        Return ok
    End Function

    ''' <summary>Logs the officer in on this PC, registered to the seed's first location and zone.</summary>
    Public Function LoginOnline() As FrmLogin
        Dim login As New FrmLogin
        Assert.True(Logon(login, Officer, Password))
        Dim online As Boolean
        Answer(Sub() online = login.SetUserOnline(), handler:=AddressOf Register)
        Assert.True(online)
        Assert.True(Member.UserPrivilege.LoadPrivilege(Member.Users.OfficerGroup))
        Return login
    End Function

    ''' <summary>Fills the registration window: a name, the first location with a zone, save.</summary>
    Public Sub Register(dlg As Form)
        Find(Of TextBox)(dlg, "txtName").Text = "Counter " & Now.Ticks
        Dim location = Find(Of ComboBox)(dlg, "cboLocation")
        Dim zone = Find(Of ComboBox)(dlg, "cboZone")
        For i = 0 To location.Items.Count - 1
            location.SelectedIndex = i
            If zone.Items.Count > 0 Then Exit For
        Next
        Answer(Sub() Click(dlg, "btnSave"))
    End Sub

    Public Function Scalar(sql As String, ParamArray values() As String) As String
        Return New DbExecute().GetResult(sql, values.Select(Function(v, i) New SQLParam(":p" & i, v)).ToArray)
    End Function

    Public Sub Execute(sql As String, ParamArray values() As String)
        Dim db As New DbExecute
        db.Execute(sql, values.Select(Function(v, i) New SQLParam(":p" & i, v)).ToArray)
        Assert.Equal("", db.GetError)
    End Sub

    ''' <summary>Pumps the window messages until done, or ten seconds.</summary>
    Public Sub WaitFor(done As Func(Of Boolean))
        Dim until As Date = Now.AddSeconds(10)
        Do Until done() OrElse Now > until
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
    End Sub
End Module
