' Authenticates a staff officer against the Oracle database, or offline against a local XML copy
' of the officer table, and then prepares the session before opening FrmMain. An online login runs
' on the button click itself. On success a BackgroundWorker checks for a newer release, records
' the session and client machine, loads privileges, refreshes the offline XML files and caches
' library settings, reporting each step to a label and progress bar. userLogon fills the shared
' Database.DbConfig and Member.Users that the worker's steps then read. The wrong-password counter
' lives only as long as this form.
Imports Oracle.ManagedDataAccess.Client
Imports BelsaVik

''' <summary>
''' Stays alive but hidden while the main window runs, and closes when that window's FormClosed
''' fires.
''' </summary>
Public NotInheritable Class FrmLogin

    ''' <summary>
    ''' Keyed by lowercased username, valued by wrong-password attempts in this form's lifetime;
    ''' reaching 3 triggers LockOfficer.
    ''' </summary>
    Private loginFail As New Dictionary(Of String, Integer)

    Public Sub New()

        InitializeComponent()

        ' The exit label's text is drawn with the Marlett symbol font, so its characters render as
        ' glyphs rather than letters.
        Dim font1 As New Font("Marlett", 16)
        lblExit.Font = font1
        ' Hover and leave only recolour the label; SetExitLabelColors decides whether that
        ' happens.
        AddHandler lblExit.MouseEnter, Sub(s As Object, e As EventArgs)
                                           SetExitLabelColors(CType(s, Control), MouseState.Hover)
                                       End Sub
        AddHandler lblExit.MouseLeave, Sub(s As Object, e As EventArgs)
                                           SetExitLabelColors(CType(s, Control), MouseState.Normal)
                                       End Sub
        ' Only a left-button press closes the form; other buttons are ignored.
        AddHandler lblExit.MouseDown, Sub(s As Object, e As MouseEventArgs)
                                          If e.Button = MouseButtons.Left Then
                                              Me.Close()
                                          End If
                                      End Sub

        'ดึงค่า Username ที่ Login ครั้งสุดท้าย
        txtUsername.Text = LocalSettings.Default.Username

        'set language control
        MessageLanguage.setLanguageDict()

        'ดึงค่าการเชื่อมต่อ
        Dim f As New FrmConnection
        ' The label is the single holder of the connection: Text keeps the service and Tag the
        ' server, and userLogon reads both back from it.
        lblConnect.Text = f.getServiceName
        lblConnect.Tag = f.getServerName

        'set language choice
        If LocalSettings.Default.SysCulture = "en" Then lblLang.Text = "TH" Else lblLang.Text = "EN"
        ' lblLang, set just above, names the language a click switches to, so a saved "en" shows
        ' "TH"; the thread's UI culture follows the saved setting.
        Threading.Thread.CurrentThread.CurrentUICulture = New Globalization.CultureInfo(LocalSettings.Default.SysCulture)

        ' Traces a 420 by 350 outline with 45-pixel arcs at each corner, so the window is clipped
        ' to a rounded rectangle.
        Dim path As New System.Drawing.Drawing2D.GraphicsPath
        path.AddLine(25, 0, 395, 0)
        path.AddArc(375, 0, 45, 45, 270, 90)
        path.AddLine(420, 25, 420, 325)
        path.AddArc(375, 305, 45, 45, 0, 90)
        path.AddLine(395, 350, 25, 350)
        path.AddArc(2, 305, 45, 45, 90, 90)
        path.AddLine(2, 325, 2, 25)
        path.AddArc(2, 0, 45, 45, 180, 90)
        ' Parts of the form outside the path are neither drawn nor clickable.
        Me.Region = New Region(path)

    End Sub

    ''' <summary>
    ''' Colours change only while this window holds focus, so hovering over an inactive login window
    ''' leaves the label as it is.
    ''' </summary>
    Protected Sub SetExitLabelColors(ByVal control As Control, ByVal state As MouseState)
        If Not ContainsFocus Then Return
        control.ForeColor = If(state = MouseState.Hover, Color.OrangeRed, Color.White)
    End Sub

    ''' <summary>
    ''' Checks the connection, then the inputs, then looks up the officer and returns True only when
    ''' every check passes and Member.Users has been filled.
    ''' </summary>
    Private Function userLogon(ByVal username As String, ByVal password As String) As Boolean
        Dim server As String = lblConnect.Tag
        Dim service As String = lblConnect.Text

        ' An unset Tag (Nothing) also compares equal to "" in VB, so a connection that was never
        ' configured stops here.
        If server = "" Then
            MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "กรุณาตั้งค่าการเชื่อมต่อ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End If

        ' The connection is stored in the shared Database.DbConfig before any query runs; the
        ' worker later saves Server and Service from here.
        Database.DbConfig.Server = server
        Database.DbConfig.Service = service
        Database.DbConfig.DbUser = "dbalib"
        ' The database password is chosen by the service name, compared case-insensitively through
        ' ToUpper.
        Database.DbConfig.DBPwd = If(Database.DbConfig.Service.ToUpper = "PRIVALOR", "<DB_PASSWORD_ALT>", "<DB_PASSWORD>")

        ' The caller passes trimmed text, so input made only of spaces also counts as empty.
        If username = "" OrElse password = "" Then
            MessageBox.Show("กรุณากรอกชื่อผุ้ใช้และรหัสผ่าน", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        Else
            Dim sqlDB As New Database.DbExecute

            'Run Query
            Dim SQL As String = "select a.officerid, a.username, a.password, a.lockflag, a.offgrpid, a.officerstatus "
            SQL &= ", b.idenid, b.prefixid, b.fnamethai, b.lnamethai "
            SQL &= ", b.fnameeng, b.lnameeng, b.gender, b.birthdate, b.email, b.mobile, b.teloffice, b.telhome, b.address, b.picpath "
            SQL &= " from lib_ptofficer a, lib_ptmember b "
            ' Both sides are lowercased, so "Admin" and "admin" match the same row; only
            ' officerstatus '1' rows are returned, so an inactive officer looks like an unknown
            ' username.
            SQL &= " where a.memberid=b.memberid and lower(a.username)=:username "
            SQL &= " and a.officerstatus = '1' "

            Dim dt As DataTable = sqlDB.GetRows(SQL, {New Database.SQLParam(":username", username.ToLower, OracleDbType.Varchar2, 100)})

            'Check ผลลัพธ์
            If dt Is Nothing Then
                Dim ErrMsg As String = sqlDB.GetError
                If ErrMsg <> "" Then
                    MessageBox.Show(ErrMsg, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Return False
                End If
            ElseIf dt.Rows.Count = 0 Then
                MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "ชื่อผู้ใช้ไม่ถูกต้อง"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            ElseIf dt.Rows(0)("password").ToString <> MD5.GetHast(password) Then
                ' A missing key starts from 0, so the first failure stores 1 and the third stores
                ' 3, which meets the lock threshold below.
                loginFail(username.ToLower) = If(loginFail.ContainsKey(username.ToLower), loginFail(username.ToLower), 0) + 1
                MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "รหัสผ่านไม่ถูกต้อง"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)

                If loginFail(username.ToLower) >= 3 Then
                    ' The officer id feeds the history row; the lock itself matches by username.
                    LockOfficer(username, dt.Rows(0)("officerid").ToString)
                End If

                Return False
            ElseIf dt.Rows(0)("lockflag").ToString = "1" Then
                MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "ชื่อผู้ใช้ถูกล็อก กรุณาติดต่อผู้ดูแลระบบ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            End If

            ' Only the first returned row is used.
            With dt.Rows(0)
                Member.Users.UserID = .Item("officerid").ToString
                Member.Users.OfficerGroup = .Item("offgrpid").ToString
                Member.Users.UserName = .Item("username").ToString
                Member.Users.IdenID = .Item("idenid").ToString
                Member.Users.Prefix = .Item("prefixid").ToString
                Member.Users.FnameTh = .Item("fnamethai").ToString
                Member.Users.LnameTh = .Item("lnamethai").ToString
                Member.Users.FnameEn = .Item("fnameeng").ToString
                Member.Users.LnameEn = .Item("lnameeng").ToString
                Member.Users.Gender = .Item("gender").ToString
                Member.Users.BirthDate = .Item("birthdate").ToString
                Member.Users.Email = .Item("email").ToString
                Member.Users.Mobile = .Item("mobile").ToString
                Member.Users.TelOfficer = .Item("teloffice").ToString
                Member.Users.TelHome = .Item("telhome").ToString
                Member.Users.Address = .Item("address").ToString
                Member.Users.PicPath = .Item("picpath").ToString

                'Keep Username ที่ Login เพื่อนำไป Default ในการ Login ครั้งต่อ
                LocalSettings.Default.Username = .Item("username").ToString
                ' Saved so the constructor can prefill this username next time.
                LocalSettings.Default.Save()
            End With

            Return True
        End If
    End Function

    ''' <summary>
    ''' Offline path: no failure counting, no lock check, and only the id, group and username are
    ''' filled.
    ''' </summary>
    Private Function userLogonOffline(ByVal username As String, ByVal password As String) As Boolean

        If username = "" OrElse password = "" Then
            Return False
        ElseIf Not IO.File.Exists(My.Application.Info.DirectoryPath + "/DbOffline/Officer.xml") Then
            MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "ไม่สามารถเชื่อมต่อฐานข้อมูล Offline ได้"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        Else
            Dim OfficerOfflineDB As DataSet = New DataSet()
            OfficerOfflineDB.ReadXml(My.Application.Info.DirectoryPath + "/DbOffline/Officer.xml")

            If OfficerOfflineDB Is Nothing OrElse OfficerOfflineDB.Tables.Count = 0 Then
                MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "ไม่สามารถเชื่อมต่อฐานข้อมูล Offline ได้"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            Else
                ' Username matching is case-insensitive, and the first match wins.
                Dim dr As DataRow = OfficerOfflineDB.Tables(0).AsEnumerable.FirstOrDefault(Function(r) r.Field(Of String)("username").ToLower = username.ToLower)

                If dr Is Nothing Then
                    MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "ชื่อผู้ใช้ไม่ถูกต้อง"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Return False
                ElseIf dr("password").ToString <> MD5.GetHast(password) Then
                    MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "รหัสผ่านไม่ถูกต้อง"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Return False
                Else
                    With dr
                        Member.Users.UserID = .Item("officerid").ToString
                        Member.Users.OfficerGroup = .Item("offgrpid").ToString
                        Member.Users.UserName = .Item("username").ToString
                    End With

                    Return True
                End If
            End If
        End If
    End Function

    ''' <summary>
    ''' Sets the lock flag and writes a history row in one transaction, returning True only when
    ''' both commit.
    ''' </summary>
    Private Function LockOfficer(ByVal UserName As String, ByVal OfficerID As String) As Boolean
        Dim SQL As String = String.Empty
        Dim result As Boolean = False
        Dim sqlDB As New Database.DbExecute

        If sqlDB.OpenConn Then
            Dim cmd As OracleCommand = sqlDB.Conn.CreateCommand
            ' The update and the history insert commit or roll back together.
            Dim Trans As OracleTransaction = sqlDB.Conn.BeginTransaction()
            cmd.Transaction = Trans

            Try

                SQL = "update LIB_PTOFFICER set LOCKFLAG = 1 "
                SQL &= " where (upper(USERNAME) = upper(:username))"
                cmd.CommandText = SQL
                cmd.Parameters.Add("username", OracleDbType.Varchar2).Value = UserName
                cmd.ExecuteNonQuery()
                ' The same command is reused, so the :username binding must be removed before the
                ' next statement's bindings are added.
                cmd.Parameters.Clear()

                'INSERT LIB_PTOFFICERHISTORY
                SQL = "INSERT INTO LIB_PTOFFICERHISTORY ( EDITEDOFFICERID, OFFICERID, ACTIONID) "
                SQL &= " values ( :editedofficerid"
                SQL &= ", :officerid"
                ' The action id is concatenated into the SQL text as a quoted literal, not bound.
                SQL &= ", '" & ActionControl.Update & "')"
                cmd.CommandText = SQL
                cmd.Parameters.Add("editedofficerid", OracleDbType.Varchar2).Value = OfficerID
                cmd.Parameters.Add("officerid", OracleDbType.Varchar2).Value = OfficerID
                cmd.ExecuteNonQuery()

                'คำสั่ง commit สำหรับนำข้อมูลเข้าlib_ptofficer
                Trans.Commit()

                sqlDB.CloseConn()

                ' A successful lock resets the counter, so any later attempts count again from
                ' zero.
                loginFail.Remove(UserName.ToLower)
                result = True
            Catch ex As Exception
                ' A failure undoes the lock too, keeps the counter, and lets the next wrong
                ' password retry the lock.
                Trans.Rollback()
                MessageBox.Show(ex.Message)
                result = False
            Finally
                sqlDB.CloseConn()
            End Try
        End If
        Return result
    End Function

    ''' <summary>
    ''' Runs from bgwLoading_DoWork on the worker thread, after userLogon has set
    ''' Member.Users.UserID.
    ''' </summary>
    Public Function SetUserOnline() As Boolean

        Dim sqlDB As New Database.DbExecute
        Dim sql As String = String.Empty
        Dim result As Boolean = False

        '*** SET User Online ***
        'ใช้แกะรหัส VitualID จากเลขที่เครื่อง Computer โดยอาจจะใช้ได้ทั้ง Notebook และ Client
        Dim tmp As KeyValuePair(Of String, String) = getVirtualID()

        PublicVar.VirtualID = tmp.Key
        PublicVar.ClientID = tmp.Value

        ' A default pair from getVirtualID has a Nothing key, which also equals "" here, so a
        ' refused or cancelled registration ends the login.
        If PublicVar.VirtualID = "" Then Return False

        If sqlDB.OpenConn Then
            Dim cmd As OracleCommand = sqlDB.Conn.CreateCommand
            Dim Trans As OracleTransaction = sqlDB.Conn.BeginTransaction()
            cmd.Transaction = Trans

            Try
                'End User Online ให้เรียบร้อยก่อน
                sql = "update lib_useronline set note='ไม่ได้ออกจากระบบ' "
                sql &= "where officerid=:officerid and clientid=:clientid and logoffdate is null "
                cmd.CommandText = sql
                cmd.Parameters.Add("officerid", OracleDbType.Varchar2).Value = Member.Users.UserID
                cmd.Parameters.Add("clientid", OracleDbType.Varchar2).Value = PublicVar.ClientID
                cmd.ExecuteNonQuery()
                cmd.Parameters.Clear()

                'data value insert to table lib_useronline
                sql = "insert into LIB_USERONLINE(USERONLINEID, OFFICERID, CLIENTID, IPADDRESS, version) " &
                      "values((select nvl(max(USERONLINEID),0) + 1 from LIB_USERONLINE), :officerid, :clientid, :ipaddress, :appversion)"
                ' The new id is computed inside the insert as max + 1, giving 1 on an empty table
                ' because nvl turns a null max into 0.
                cmd.CommandText = sql
                cmd.Parameters.Add("officerid", OracleDbType.Varchar2).Value = Member.Users.UserID
                cmd.Parameters.Add("clientid", OracleDbType.Varchar2).Value = PublicVar.ClientID
                cmd.Parameters.Add("ipaddress", OracleDbType.Varchar2).Value = Client.IP
                ' Records the version of the assembly holding this form.
                cmd.Parameters.Add("appversion", OracleDbType.Varchar2).Value = Me.GetType.Assembly.GetName.Version.ToString
                cmd.ExecuteNonQuery()

                Trans.Commit()

                sqlDB.CloseConn()

                ' Clears every user's counter, not just this user's.
                loginFail.Clear()
                result = True
            Catch ex As Exception
                Trans.Rollback()
                MessageBox.Show(ex.Message)
                result = False
            Finally
                sqlDB.CloseConn()
            End Try
        End If
        Return result
    End Function

    ''' <summary>
    ''' Returns the virtual client id as Key and the client id as Value for this machine's MAC
    ''' address.
    ''' </summary>
    Private Function getVirtualID() As KeyValuePair(Of String, String)
        ' The login's worker asks; the windows below open on the login's own thread.
        If InvokeRequired Then Return CType(Invoke(New Func(Of KeyValuePair(Of String, String))(AddressOf getVirtualID)), KeyValuePair(Of String, String))
        'หา Notebook ก่อน
        Dim strSql As String = "select count(clientid) from lib_client where mcaddress=:mcaddress and status=0 "
        Dim sqlDB As New Database.DbExecute
        ' Counts this MAC address's client rows with status 0.
        Dim CleintCount As Integer = sqlDB.ExecuteScalar(strSql, {New Database.SQLParam(":mcaddress", Client.MacAddress, OracleDbType.Varchar2, 100)})

        ' With AndAlso, the limit query runs only when that count is 0.
        If CleintCount = 0 AndAlso IsExceedLimit() = True Then
            MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "จำนวนเครื่องที่ลงทะเบียนใช้งาน ครบจำนวนสูงสุดแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ' Nothing gives a default pair, which SetUserOnline treats as failure.
            Return Nothing
        Else
            strSql = "select vtcid, a.clientid, c.locationid from lib_client a, lib_virtualclient b, lib_vtczone c, lib_location d "
            strSql &= "where a.clientid=b.clientid and b.vtczoneid=c.vtczoneid and c.locationid=d.locationid "
            ' The client, virtual client, zone and location must all be active for a row to come
            ' back.
            strSql &= "and mcaddress=:mcaddress and status=1 and vtcstatus=1 and vtczonestatus=1 and locationstatus=1 "
            Dim dt As DataTable = sqlDB.GetRows(strSql, {New Database.SQLParam(":mcaddress", Client.MacAddress, OracleDbType.Varchar2, 100)})
            Dim Virtual As New KeyValuePair(Of String, String)

            If dt Is Nothing OrElse dt.Rows.Count = 0 Then
                'หาเครื่องคอมพิวเตอร์ ก่อนลงทะเบียน
                Dim fReg As New ElveRix.FrmRegistClient

                ' Cancelling the registration dialog leaves the default pair, which fails the
                ' login.
                If fReg.ShowDialog = Windows.Forms.DialogResult.OK Then
                    Virtual = New KeyValuePair(Of String, String)(fReg.VirtualID, fReg.ClientId)
                End If
            Else
                Virtual = New KeyValuePair(Of String, String)(dt.Rows(0)("vtcid").ToString, dt.Rows(0)("clientid").ToString)
                ' LocationID is set only when an existing registration is found; the registration
                ' path leaves it unchanged.
                Library.LibConfig.LocationID = dt.Rows(0)("locationid").ToString
            End If

            ' Assigning to the function name sets the value returned at End Function.
            getVirtualID = Virtual
        End If

    End Function

    ''' <summary>
    ''' Compares the count of status-1 clients with the maxclient parameter; for example, a limit of
    ''' 10 with 10 clients gives False and with 11 gives True.
    ''' </summary>
    Public Function IsExceedLimit() As Boolean
        IsExceedLimit = False
        Dim MaxLimit As String = Parameters.getParam("maxclient")

        ' UCase makes "unlimit" in any letter case disable the limit.
        If UCase(MaxLimit) = "UNLIMIT" Then Return False

        Dim sqlDB As New Database.DbExecute
        Dim Usage As String = sqlDB.GetResult("select count(clientid) from lib_client where status = 1")

        If CInt(Usage) > CInt(MaxLimit) Then IsExceedLimit = True

    End Function

    ''' <summary>
    ''' Rewrites Officer.xml on every call, then regenerates each reference-table file only when
    ''' TableVersion reports a change.
    ''' </summary>
    Private Function SetOfflineDatabase() As Boolean

        Dim SQLCmd As String = ""
        Dim sqlDB As New Database.DbExecute
        Dim ErrMsg As String = ""

        '*** Check & Create Directory ***
        If Not System.IO.Directory.Exists(My.Application.Info.DirectoryPath + "/DbOffline") Then System.IO.Directory.CreateDirectory(My.Application.Info.DirectoryPath + "/DbOffline")

        '*** Create Officer.xml file ***
        SQLCmd = "select officerid, username, password, offgrpid from lib_ptofficer where officerstatus = '1' and (lockflag is null or lockflag <> '1')"
        ' A null lockflag counts as unlocked.
        Dim dt As DataTable = sqlDB.GetRows(SQLCmd)
        If dt Is Nothing Then
            ErrMsg = sqlDB.GetError
            If ErrMsg <> "" Then
                MessageBox.Show(MessageLanguage.getMessage(Me.GetType, ErrMsg), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            End If
        End If

        ' The table name becomes the XML element name, and userLogonOffline reads the first table
        ' back from this file.
        dt.TableName = "Officer"
        'ลบไฟล์ XML เดิมออกให้หมด
        If System.IO.File.Exists(My.Application.Info.DirectoryPath + "/DbOffline/Officer.xml") Then System.IO.File.Delete(My.Application.Info.DirectoryPath + "/DbOffline/Officer.xml")
        ' The old file is deleted first, so the new one holds only this query's rows.
        dt.WriteXml(My.Application.Info.DirectoryPath + "/DbOffline/Officer.xml")

        '*** Create File ***
        Dim ff As New ManageFile
        '*** check update lib_parameter ***
        If TableVersion.diffVersion("lib_parameter") Then
            '*** Write Table lib_parameter ***
            ff.WriteParameter()
            ' The version is recorded only after the write returns; if the write throws, the step
            ' is retried at the next login and the error reaches RunWorkerCompleted.
            TableVersion.updVersion("lib_parameter")
        End If

        '*** check update lib_bibtag ***
        If TableVersion.diffVersion("lib_bibtag") Then
            '*** Write Table lib_bibtag ***
            ff.WriteBibTag()
            TableVersion.updVersion("lib_bibtag")
        End If

        '*** check update lib_bibsubfield ***
        If TableVersion.diffVersion("lib_bibsubfield") Then
            '*** Write Table lib_bibsubfield ***
            ff.WriteSubfield()
            TableVersion.updVersion("lib_bibsubfield")
        End If

        '*** check update lib_bibindicator ***
        If TableVersion.diffVersion("lib_bibindicator") Then
            '*** Write Table lib_bibindicator ***
            ff.WriteIndicator()
            TableVersion.updVersion("lib_bibindicator")
        End If

        '*** check update lib_language ***
        If TableVersion.diffVersion("lib_language") Then
            '*** Write Table lib_language ***
            ff.WriteLanguage()
            TableVersion.updVersion("lib_language")
        End If

        '*** check update lib_country ***
        If TableVersion.diffVersion("lib_country") Then
            '*** Write Table lib_country ***
            ff.WriteCountry()
            TableVersion.updVersion("lib_country")
        End If

        '*** check update lib_initemplate ***
        If TableVersion.diffVersion("lib_initemplate") Then
            '*** Write Table lib_initemplate ***
            ff.WriteTemplate()
            TableVersion.updVersion("lib_initemplate")
        End If

        '*** check update lib_bibctrlpos และ lib_bibctrlcode ***
        If TableVersion.diffVersion("lib_bibctrlpos") Or TableVersion.diffVersion("lib_bibctrlcode") Then
            '*** Write Tables lib_bibctrlpos and lib_bibctrlcode
            ff.WriteCodePosition()
            ' With Or, both checks always run; one write covers both tables, so both versions are
            ' recorded together.
            TableVersion.updVersion("lib_bibctrlpos")
            TableVersion.updVersion("lib_bibctrlcode")
        End If

        ' Reaching here always returns True, whether or not any file was rewritten.
        Return True
    End Function

    ''' <summary>
    ''' Returns True when the newest active release is above the version in LocalSettings, and
    ''' stores the result in the registry through SaveSetting.
    ''' </summary>
    Private Function HasNewVersion() As Boolean

        Dim SQL As String
        Dim dt As DataTable
        Dim currentVersion As String = LocalSettings.Default.Version
        Dim ver As Version

        'Format ver. number
        ver = Version.Parse(currentVersion)
        ' Each part is zero-padded to four digits, so "1.2.3" becomes "0001.0002.0003" and string
        ' order follows numeric order.
        currentVersion = ver.Major.ToString("0000") & "." & ver.Minor.ToString("0000") & "." & ver.Build.ToString("0000")
        ver = Nothing

        'Run SQL Querry
        SQL = "select versionid, versionname, builddate, times from upd_version where activeflag=1 order by versionid desc"
        ' Rows are sorted by versionid descending, so row 0 is the newest active release.
        dt = New Database.DbExecute().GetRows(SQL)

        If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then

            Dim newVersion As String = dt.Rows(0)("versionname").ToString

            'Format ver. number
            ver = Version.Parse(newVersion)
            newVersion = ver.Major.ToString("0000") & "." & ver.Minor.ToString("0000") & "." & ver.Build.ToString("0000")
            ver = Nothing

            ' Compared as padded strings, "0001.0010.0000" is above "0001.0009.0005", as 10 is
            ' above 9.
            If newVersion > currentVersion Then
                ' Marks the install as out of date and stores the target version for the updater
                ' to find.
                SaveSetting(My.Application.Info.ProductName, "Version", "uptodate", "0")
                SaveSetting(My.Application.Info.ProductName, "Version", "version", dt.Rows(0)("versionname").ToString)

                ' The builddate column is read as yyyyMMdd under the "en" culture and rewritten as
                ' yyyy.MM.dd.
                Dim dat As Date = Date.ParseExact(dt.Rows(0)("builddate").ToString, "yyyyMMdd", New Globalization.CultureInfo("en"))
                Dim builddate As String = dat.ToString("yyyy.MM.dd", New Globalization.CultureInfo("en"))
                ' Times is compared as a string, so a value of "2" appends ".2" to the build date
                ' and a value of "1" adds nothing.
                If dt.Rows(0)("times").ToString > "1" Then builddate &= "." & dt.Rows(0)("times").ToString
                SaveSetting(My.Application.Info.ProductName, "Version", "builddate", builddate)

                Return True
            End If
        End If

        ' Reached when no active release exists or the installed one is not older.
        SaveSetting(My.Application.Info.ProductName, "Version", "uptodate", "1")

        Return False

    End Function

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        txtUsername.Text = ""
        txtPassword.Text = ""
    End Sub

    ''' <summary>
    ''' The online login runs on the UI thread; only the follow-up loading goes to the worker.
    ''' </summary>
    Private Sub btnLogin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLogin.Click
        ' Disabling the buttons blocks a second click while the synchronous logon is running.
        btnLogin.Enabled = False
        btnCancel.Enabled = False

        If chkOffline.Checked = False Then
            If userLogon(txtUsername.Text.Trim, txtPassword.Text.Trim) Then
                lblLoading.Visible = True
                ProgressBar1.Visible = True

                ' The buttons are enabled again at the end of this handler while the worker may
                ' still run, so IsBusy prevents a second start.
                If Not bgwLoading.IsBusy Then bgwLoading.RunWorkerAsync()
            Else
                txtPassword.Text = ""
                txtPassword.Select(0, 0)
            End If
        Else
            If userLogonOffline(txtUsername.Text.Trim, txtPassword.Text.Trim) Then
                Me.Visible = False
                PublicVar.OfflineMode = True
                ' The offline path opens the main window at once, skipping the worker's update,
                ' session, privilege and file steps.
                PublicVar.MainForm = New FrmMain
                ' Closing the main window closes this hidden form.
                AddHandler PublicVar.MainForm.FormClosed, AddressOf Close
                PublicVar.MainForm.Show()
            Else
                txtPassword.Text = ""
                txtPassword.Select(0, 0)
            End If
        End If

        ' Reached on every path, including failure.
        btnLogin.Enabled = True
        btnCancel.Enabled = True
    End Sub

    Private Sub txtLogin_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtUsername.KeyUp, txtPassword.KeyUp
        ' Enter in either text box acts like clicking the login button.
        If e.KeyCode = Keys.Enter Then
            btnLogin_Click(btnLogin, New EventArgs())
        End If
    End Sub

    Private Sub FrmLogin_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Shown
        ' Focus goes to the password box when the username was prefilled from settings.
        If txtUsername.Text = "" Then
            txtUsername.Focus()
        Else
            txtPassword.Focus()
        End If
    End Sub

    Private Sub FrmLogin_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Mono's Application.Exit closes and disposes the windows one by one, this hidden login
        ' first, and stops at the main window's log-out question when it is answered No: the
        ' disposed login, the application's main form, then broke every drop-down menu (Mono
        ' gives it as their owner). The main window is asked first, as .NET asks every window
        ' before it closes any.
        If e.CloseReason = CloseReason.ApplicationExitCall AndAlso TypeOf PublicVar.MainForm Is FrmMain AndAlso Not PublicVar.MainForm.IsDisposed Then
            ' AskExit returns True to let the exit go ahead; other close reasons, or a missing or
            ' disposed main window, close without asking.
            e.Cancel = Not DirectCast(PublicVar.MainForm, FrmMain).AskExit()
        End If
    End Sub

    Private Sub ptbConnect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ptbConnect.Click
        Dim f As New FrmConnection
        f.ShowDialog()

        ' The label is refreshed from the dialog, so the next userLogon uses the new connection.
        If lblConnect.Text <> f.getServiceName OrElse CStr(lblConnect.Tag) <> f.getServerName Then
            Me.lblConnect.Text = f.getServiceName
            Me.lblConnect.Tag = f.getServerName
        End If
    End Sub

    Private Sub ptbProxy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ptbProxy.Click
        Dim f As New FrmProxy
        f.ShowDialog()
    End Sub

    ''' <summary>
    ''' Toggles between Thai and English, saves the choice, and re-applies this form's localized
    ''' resources.
    ''' </summary>
    Private Sub lblLang_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblLang.Click
        If lblLang.Text = "TH" Then
            lblLang.Text = "EN"
            LocalSettings.Default.SysCulture = "th-TH"
        Else
            lblLang.Text = "TH"
            LocalSettings.Default.SysCulture = "en"
        End If
        LocalSettings.Default.Save()

        Threading.Thread.CurrentThread.CurrentUICulture = New Globalization.CultureInfo(LocalSettings.Default.SysCulture)
        ' Only this form is relocalized; the thread culture set above affects forms created later.
        FormLanguageSwitchSingleton.Instance.ChangeLanguage(Me, Threading.Thread.CurrentThread.CurrentUICulture)
    End Sub

    ''' <summary>
    ''' Runs on a worker thread; any step that returns False ends the work with Result False, and
    ''' RunWorkerCompleted then closes the login.
    ''' </summary>
    Private Sub bgwLoading_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgwLoading.DoWork
        e.Result = False
        Try
            'เก็บค่า Server และ Service
            SaveSetting(My.Application.Info.ProductName, "Connection", "server", Database.DbConfig.Server)
            SaveSetting(My.Application.Info.ProductName, "Connection", "service", Database.DbConfig.Service)

            'ตรวจ Auto Update
            bgwLoading.ReportProgress(0, "Check update version")
            If HasNewVersion() Then
                ' The updater in the application folder receives the current version, and the
                ' login stops so that update can run.
                Process.Start(My.Application.Info.DirectoryPath & "\NORVILOR Update.exe", LocalSettings.Default.Version)
                e.Result = False
                Exit Sub
            Else
                ' Progress values are cumulative bar positions: 10, 20, 30, then 100.
                bgwLoading.ReportProgress(10)
            End If

            'บันทึกการ Login
            bgwLoading.ReportProgress(0, "Set user online")
            If Not SetUserOnline() Then
                e.Result = False
                Exit Sub
            Else
                bgwLoading.ReportProgress(20)
            End If

            'Load Privilages
            bgwLoading.ReportProgress(0, "Get user privilage")
            ' Privileges are loaded for the officer group that userLogon read.
            If Not Member.UserPrivilege.LoadPrivilege(Member.Users.OfficerGroup) Then
                e.Result = False
                Exit Sub
            Else
                bgwLoading.ReportProgress(30)
            End If

            'set offline database
            bgwLoading.ReportProgress(0, "Set offline database")
            If Not SetOfflineDatabase() Then
                e.Result = False
                Exit Sub
            End If

            'เรียก Config ของ Library ที่จะเรียกใช้ใน Program ทั้งจำ เพื่อไม่ให้ต้อง Run ใหม่
            Library.LibConfig.SubfieldCode = Parameters.getParam("subfieldcode")
            Library.LibConfig.DBTimeout = My.Settings.DbTimeout
            bgwLoading.ReportProgress(100)

        Catch ex As Threading.ThreadAbortException
            MessageBox.Show(ex.ToString, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            e.Result = False
        End Try

        e.Result = True
    End Sub

    ''' <summary>
    ''' Percentage 0 carries status text in UserState; any other value moves the bar, which is why
    ''' text updates always report 0.
    ''' </summary>
    Private Sub bgwLoading_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles bgwLoading.ProgressChanged
        Select Case e.ProgressPercentage
            Case 0
                lblLoading.Text = e.UserState
            Case Else
                ProgressBar1.Value = e.ProgressPercentage
        End Select
    End Sub

    ''' <summary>
    ''' Hides the progress display, then opens the main window in online mode or closes the login.
    ''' </summary>
    Private Sub bgwLoading_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgwLoading.RunWorkerCompleted
        lblLoading.Visible = False
        ProgressBar1.Visible = False
        If e.Error IsNot Nothing Then MessageBox.Show(e.Error.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        ' An exception thrown in DoWork arrives as e.Error and forces the result to False after it
        ' is shown.
        Dim result As Object = If(e.Error Is Nothing, e.Result, False)

        If result Then
            Me.Visible = False
            PublicVar.OfflineMode = False
            PublicVar.MainForm = New FrmMain
            AddHandler PublicVar.MainForm.FormClosed, AddressOf Close
            PublicVar.MainForm.Show()
        Else
            ' A failed or refused load closes the login instead of returning to it.
            Me.Close()
        End If
    End Sub
End Class
