Imports System.Globalization
Imports System.Threading.Tasks
Imports Oracle.ManagedDataAccess.Client

''' <summary>
''' The program's Oracle SQL through its own DbExecute, against MariaDB in Oracle mode with the
''' schema and seed of db/ (stubs/mariadb, loaded afresh by test.sh): the forms the ODP.NET
''' stand-in has to translate.
''' </summary>
Public Class DatabaseTests

    Public Sub New()
        Database.DbConfig.Server = "127.0.0.1"
        Database.DbConfig.Service = If(Environment.GetEnvironmentVariable("ELVERIX_DB"), "wulibph4")
        Database.DbConfig.DbUser = "dbalib"
        Database.DbConfig.DBPwd = "<DB_PASSWORD>"
    End Sub

    ''' <summary>Runs code that shows a message box on failure, so a failure ends instead of hanging.</summary>
    Private Shared Function Within(Of T)(ByVal work As Func(Of T)) As T
        Dim task As Task(Of T) = Task.Run(work)
        Assert.True(task.Wait(30000), "no answer (a message box is open)")
        Return task.Result
    End Function

    <Fact>
    Public Sub ServerDatesCountTheBuddhistEra()
        Dim thai As New CultureInfo("th-TH")
        Dim stamp As String = Dates.DateTime.GetServerDateTime("yyyyMMdd hh24miss", True)
        Assert.Matches("^\d{8} \d{6}$", stamp)
        Assert.Equal(Now.ToString("yyyyMMdd", thai), stamp.Substring(0, 8))
        Assert.Matches("^\d{14}\.\d$", Dates.DateTime.GetServerDateTime("yyyyMMddhhmmss.ff1", False))
        ' A claim date: a Buddhist-era string read as a date, days added, written back.
        Dim db As New Database.DbExecute
        Assert.Equal("25670301", db.GetResult("select to_char(to_date(:d, 'yyyymmdd', 'nls_calendar=''thai buddha''')+2, 'yyyymmdd', 'nls_calendar=''thai buddha''') from dual",
                                              New Database.SQLParam(":d", "25670228")))
    End Sub

    <Fact>
    Public Sub InstalledModulesComeAsDecimalWithTheirPaths()
        ' FrmMain.getInstalledModule reads sysid with Field(Of Decimal).
        Dim dt As DataTable = New Database.DbExecute().GetRows("select sysid, systemname, executepath from lib_systemcontrol where useflag=1 and menuorder>0 order by menuorder")
        Assert.Equal(1D, Assert.IsType(Of Decimal)(dt.Rows(0)("sysid")))
        Assert.Equal("/Circulation/Circulation.exe", dt.Rows(0)("executepath"))
        Assert.Contains(26D, dt.Rows.Cast(Of DataRow).Select(Function(r) CDec(r("sysid"))))
    End Sub

    <Fact>
    Public Sub ShortcutOrderComesBackThroughReturningInto()
        ShortcutForm.userPinMenu.Clear()
        Assert.True(Within(Function() ShortcutForm.AddShortcut(3, "901", "first")))
        Assert.True(Within(Function() ShortcutForm.AddShortcut(4, "901", "second")))
        Assert.Equal({1, 2}, ShortcutForm.userPinMenu.Select(Function(p) p.PinOrder))
    End Sub

    <Fact>
    Public Sub MergeInsertsThenUpdates()
        ' GlobalFunction's index request: one row per record, the later mode wins.
        Dim sql As String = "merge into lib_bibindex using dual on (bibid=:bibid) when matched then update set indexsolr=0, skipsolr=0, indexmode=:updmode when not matched then insert(bibid, indexmode) values(:insbib, :insmode)"
        Dim db As New Database.DbExecute
        For Each mode As String In {"1", "3"}
            db.Execute(sql, New Database.SQLParam(":bibid", "b90000001"), New Database.SQLParam(":updmode", mode), New Database.SQLParam(":insbib", "b90000001"), New Database.SQLParam(":insmode", mode))
            Assert.Equal("", db.GetError)
        Next
        Assert.Equal("1", db.GetResult("select count(*) from lib_bibindex where bibid=:b", New Database.SQLParam(":b", "b90000001")))
        Assert.Equal("3", db.GetResult("select indexmode from lib_bibindex where bibid=:b", New Database.SQLParam(":b", "b90000001")))
    End Sub

    <Fact>
    Public Sub ProceduresRunWithInAndOutParameters()
        Dim db As New Database.DbExecute
        db.Execute("insert into lib_bibleader(bibid, leader) values(:b, :l)", New Database.SQLParam(":b", "b90000002"), New Database.SQLParam(":l", "00000nam"))
        Assert.True(db.executeProcedure("del_bib", New Database.SQLParam(":BibID", "b90000002")))
        Assert.Equal("0", db.GetResult("select count(*) from lib_bibleader where bibid=:b", New Database.SQLParam(":b", "b90000002")))
        ' CirPTFinInvoice.GetINVCode: the code comes back in the out-parameter.
        Assert.True(db.OpenConn)
        Dim cmd As New OracleCommand("GETFININVOICECODE", db.Conn) With {.CommandType = CommandType.StoredProcedure}
        cmd.Parameters.Add("invoicecode", OracleDbType.Varchar2, 20, "", ParameterDirection.Output)
        cmd.ExecuteScalar()
        db.CloseConn()
        Dim yy As String = Now.ToString("yy", New CultureInfo("th-TH"))
        Assert.Equal(yy & "000001", cmd.Parameters("invoicecode").Value.ToString)
    End Sub
End Class
