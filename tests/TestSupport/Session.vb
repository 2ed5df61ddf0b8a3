Imports BelsaVik

''' <summary>
''' What the tests of every part share: the session as the shell's login leaves it (the database of
''' stubs/mariadb, the signed-in officer and his rights, the workstation's location), the shell's MDI
''' window the module menus open their screens in, and answers to the message boxes a screen asks.
''' </summary>
Public Module Session
    Public ReadOnly DatabaseName As String = If(Environment.GetEnvironmentVariable("ELVERIX_DB"), "wulibph4")

    ''' <summary>
    ''' Errors a screen raised inside a WinForms event (Load, a timer...): Mono hands them to
    ''' Application.ThreadException, or ends the application when nobody handles it.
    ''' </summary>
    Public ReadOnly Errors As New List(Of Exception)
    Private listening As Boolean

    ''' <summary>Signs the officer in as FrmLogin does once the password is accepted.</summary>
    Public Sub SignIn(Optional ByVal username As String = "admin")
        Database.DbConfig.Server = "127.0.0.1"
        Database.DbConfig.Service = DatabaseName
        Database.DbConfig.DbUser = "dbalib"
        Database.DbConfig.DBPwd = "<DB_PASSWORD>"
        Dim db As New Database.DbExecute
        Dim dt As DataTable = db.GetRows("select officerid, username, offgrpid from lib_ptofficer where lower(username)=:username", New Database.SQLParam(":username", username.ToLower))
        If dt Is Nothing OrElse dt.Rows.Count = 0 Then Throw New InvalidOperationException("no officer " & username & ": " & db.GetError)
        Member.Users.UserID = dt.Rows(0)("officerid").ToString
        Member.Users.UserName = dt.Rows(0)("username").ToString
        Member.Users.OfficerGroup = dt.Rows(0)("offgrpid").ToString
        If Not Member.UserPrivilege.LoadPrivilege(Member.Users.OfficerGroup) Then Throw New InvalidOperationException("no rights for " & username)
        Library.LibConfig.LocationID = db.GetResult("select min(locationid) from lib_location where locationstatus='1'")
        Library.LibConfig.SubfieldCode = Parameters.getParam("subfieldcode")
        If Not listening Then
            AddHandler Application.ThreadException, Sub(sender, e) Errors.Add(e.Exception)
            listening = True
        End If
        If PublicVar.MainForm Is Nothing OrElse PublicVar.MainForm.IsDisposed Then
            PublicVar.MainForm = New Form With {.IsMdiContainer = True, .WindowState = FormWindowState.Maximized}
            PublicVar.MainForm.Show()
        End If
    End Sub

    ''' <summary>Clicks the node of a module menu as the shell's drop-down does; returns the screen it opened.</summary>
    Public Function OpenFromMenu(ByVal menu As ItfMenu, ByVal nodeName As String) As Form
        Dim node As TreeNode = menu.getTreeMenu.Nodes.Find(nodeName, True).First
        Errors.Clear()
        menu.MenuClick(node)
        Application.DoEvents()
        If Errors.Count > 0 Then Throw New InvalidOperationException("the screen failed: " & Errors(0).ToString, Errors(0))
        Return PublicVar.MainForm.ActiveMdiChild
    End Function

    ''' <summary>
    ''' Runs action, answering each message box it shows with the button of that text ("Yes", "OK",
    ''' ...) and each file dialog with fileName; returns the messages shown.
    ''' </summary>
    Public Function Answering(ByVal answer As String, ByVal action As Action, Optional ByVal fileName As String = Nothing) As List(Of String)
        Dim seen As New List(Of String)
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms.Cast(Of Form).ToList
                                   Dim buttons = f.Controls.OfType(Of Button).ToList
                                   Dim b As Button
                                   If f.GetType.FullName.Contains("MessageBox") Then
                                       b = If(buttons.FirstOrDefault(Function(x) x.Text.Replace("&", "") = answer), buttons.FirstOrDefault())
                                       Dim text = f.GetType.GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                                       seen.Add(If(text Is Nothing, f.Text, CStr(text.GetValue(f))))
                                   ElseIf f.GetType.FullName.Contains("CommonDialog") AndAlso fileName IsNot Nothing Then
                                       f.Controls.OfType(Of ComboBox).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = fileName
                                       b = buttons.First(Function(x) {"Save", "Open"}.Contains(x.Text.Replace("&", "")))
                                   Else
                                       Continue For
                                   End If
                                   If b IsNot Nothing Then b.PerformClick() Else f.Close()
                               Next
                           End Sub
        t.Start()
        Try
            action()
        Finally
            t.Stop()
            t.Dispose()
        End Try
        Return seen
    End Function

    ''' <summary>Lets the screen's background work and timers run until condition holds.</summary>
    Public Sub WaitFor(ByVal condition As Func(Of Boolean), Optional ByVal seconds As Integer = 30)
        Dim until As Date = Date.Now.AddSeconds(seconds)
        Do Until condition()
            If Date.Now > until Then Throw New TimeoutException("condition not met in " & seconds & " s")
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
    End Sub

    ''' <summary>The control of that name on the screen (its designer declares it Friend).</summary>
    Public Function Find(Of T As Control)(ByVal form As Control, ByVal name As String) As T
        Return CType(form.Controls.Find(name, True).Single, T)
    End Function

    ''' <summary>Runs the screen's own handler of that name, as the event it handles would.</summary>
    Public Sub Raise(ByVal form As Object, ByVal handler As String, ByVal sender As Object, ByVal e As EventArgs)
        Dim t = form.GetType
        Dim m = t.GetMethod(handler, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public)
        ' A private handler of the class the screen derives from is found on that class.
        Do While m Is Nothing AndAlso t.BaseType IsNot Nothing
            t = t.BaseType
            m = t.GetMethod(handler, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public)
        Loop
        Try
            m.Invoke(form, New Object() {sender, e})
        Catch ex As Reflection.TargetInvocationException
            ' Rethrown with the handler's own stack, so a failure shows where it happened.
            Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(ex.InnerException).Throw()
        End Try
    End Sub
End Module
