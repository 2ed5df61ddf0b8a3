Imports BelsaVik.Database
Imports Microsoft.Reporting.WinForms

''' <summary>
''' Shows one administration report in the typed tables of DSPOAdm: the branches, holidays or
''' opening hours a FrmPOLocation list holds (LOCATION, HOLIDAY, OPENHOUR, from the caller's
''' table), the officers (11) or the officer groups with the privileges each holds (12), read here.
''' Each report is PolicyManagement\adminreport\rpt*.rdlc, its data source named after its table.
''' </summary>
Public Class FrmPOAdmDoc
    Inherits BelsaVik._inheritForm

    Private Const FormID As Integer = 16
    Private ReadOnly ReportViewer1 As New ReportViewer With {.Dock = DockStyle.Fill, .Name = "ReportViewer1"}
    Private ReadOnly ds As New DSPOAdm
    Private reportname As String = ""
    Private printdate As String

    Private Sub New(ByVal title As String)
        reportname = title
        Text = title
        Size = New Size(900, 650)
        pnlBackground.Controls.Add(ReportViewer1)
        printdate = CDate(BelsaVik.Dates.DateTime.to_ShortDate(BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd", True))).ToString("D")
    End Sub

    ''' <summary>A list of the branch screen: LOCATION, HOLIDAY or OPENHOUR, from the caller's rows.</summary>
    Public Sub New(ByVal type As String, ByVal docDT As DataTable)
        Me.New("")
        Select Case UCase(type)
            Case "LOCATION"
                reportname = getMessage("รายงานสาขา")
                For Each r As DataRow In docDT.Rows
                    ds.dtLocation.Rows.Add(ds.dtLocation.Rows.Count + 1, reportname, printdate, r("locationinitial").ToString, r("locationname").ToString)
                Next
                Bind("rptLocation.rdlc", ds.dtLocation)
            Case "HOLIDAY"
                reportname = getMessage("รายงานวันหยุด")
                For Each r As DataRowView In docDT.DefaultView
                    Dim row = ds.dtHoliday.NewRow
                    row("no") = ds.dtHoliday.Rows.Count + 1
                    row("reportheader") = reportname
                    row("printdate") = printdate
                    row("hdate") = r("hdate").ToString
                    row("holdesc") = r("holdesc").ToString
                    row("locationname") = r("locationname").ToString
                    row("holdatereplacey") = r("holdatereplacey").ToString
                    ds.dtHoliday.Rows.Add(row)
                Next
                Bind("rptHoliday.rdlc", ds.dtHoliday)
            Case "OPENHOUR"
                reportname = getMessage("รายงานเวลาเปิดบริการ")
                For Each r As DataRow In docDT.Rows
                    Dim row = ds.dtOpenhour.NewRow
                    row("no") = ds.dtOpenhour.Rows.Count + 1
                    row("reportheader") = reportname
                    row("printdate") = printdate
                    For Each c In {"locationname", "day", "dayofweek", "weekend", "openclose", "reservecheckout", "reservecheckin", "justreturnclose", "justreturnedhour"}
                        If docDT.Columns.Contains(c) Then row(c) = r(c).ToString
                    Next
                    ds.dtOpenhour.Rows.Add(row)
                Next
                Bind("rptOpenhour.rdlc", ds.dtOpenhour)
        End Select
        Text = reportname
    End Sub

    ''' <summary>11: the officers and their groups; 12: the officer groups and their privileges.</summary>
    Public Sub New(ByVal reportNo As Integer)
        Me.New("")
        Dim db As New DbExecute
        Select Case reportNo
            Case 11
                reportname = getMessage("รายงานผู้ใช้งานระบบ")
                Dim dt = Officer.OfficerInGroup()
                If dt IsNot Nothing Then
                    For Each r As DataRow In dt.Rows
                        Dim row = ds.dtOfficer.NewRow
                        row("no") = ds.dtOfficer.Rows.Count + 1
                        row("reportheader") = reportname
                        row("printdate") = printdate
                        row("offgrpid") = r("offgrpid").ToString
                        row("offgrpname") = r("offgrpname").ToString
                        row("offgrpdescript") = r("offgrpdescript").ToString
                        row("username") = r("username").ToString
                        row("lockstatus") = If(r("lockflag").ToString = "1", getMessage("ล็อค"), getMessage("ปกติ"))
                        row("name") = If(dt.Columns.Contains("name"), r("name").ToString, "")
                        ds.dtOfficer.Rows.Add(row)
                    Next
                End If
                Bind("rptOfficer.rdlc", ds.dtOfficer)
            Case 12
                reportname = getMessage("รายงานสิทธิ์กลุ่มผู้ใช้")
                FillGroupPrivilege(db)
                Bind("rptGrpOfficer.rdlc", ds.dtGrpOfficer)
        End Select
        Text = reportname
    End Sub

    ''' <summary>
    ''' One row per active group and role: the module, the role's chain from its top role down
    ''' (root, level 1, level 2) and whether the group holds it.
    ''' </summary>
    Private Sub FillGroupPrivilege(ByVal db As DbExecute)
        Dim groups = db.GetRows("select offgrpid, offgrpname, offgrpdescript from lib_ptofficergroup where offgrpstatus = '1' order by offgrpname")
        Dim roles = db.GetRows("select r.roleid, r.rolename, r.parentid, r.priority, r.sysid, s.systemname from lib_ptofficerrole r left join lib_systemcontrol s on r.sysid = s.sysid order by r.sysid, r.priority, r.roleid")
        Dim access = db.GetRows("select offgrpid, roleid from lib_ptofficeraccess")
        If groups Is Nothing OrElse roles Is Nothing OrElse access Is Nothing Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 1, "1") & vbCrLf & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If
        Dim byId = roles.Rows.Cast(Of DataRow).ToDictionary(Function(r) r("roleid").ToString)
        For Each g As DataRow In groups.Rows
            For Each role As DataRow In roles.Rows
                Dim chain As New List(Of DataRow) From {role}
                While chain(0)("parentid").ToString <> "" AndAlso chain(0)("parentid").ToString <> "0" AndAlso byId.ContainsKey(chain(0)("parentid").ToString) AndAlso chain.Count < 3
                    chain.Insert(0, byId(chain(0)("parentid").ToString))
                End While
                Dim row = ds.dtGrpOfficer.NewRow
                row("no") = ds.dtGrpOfficer.Rows.Count + 1
                row("reportheader") = reportname
                row("printdate") = printdate
                row("offgrpid") = g("offgrpid").ToString
                row("OFFGRPNAME") = g("offgrpname").ToString
                row("OFFGRPDESCRIPT") = g("offgrpdescript").ToString
                row("moduleid") = role("sysid").ToString
                row("modulename") = role("systemname").ToString
                Dim prefixes = {"root", "l1", "l2"}
                For i As Integer = 0 To chain.Count - 1
                    row(prefixes(i) & "roleid") = chain(i)("roleid").ToString
                    row(prefixes(i) & "name") = chain(i)("rolename").ToString
                    row(prefixes(i) & "priority") = chain(i)("priority").ToString
                    If i > 0 Then row(prefixes(i) & "parentid") = chain(i)("parentid").ToString
                Next
                Dim held = access.Select("offgrpid = " & CLng(Val(g("offgrpid").ToString)) & " and roleid = " & CLng(Val(role("roleid").ToString))).Length > 0
                row("roleaccess") = If(held, "✓", "")
                ds.dtGrpOfficer.Rows.Add(row)
            Next
        Next
    End Sub

    Private Sub Bind(ByVal rdlc As String, ByVal table As DataTable)
        ReportViewer1.LocalReport.ReportPath = System.IO.Path.GetFullPath(My.Application.Info.DirectoryPath & "\PolicyManagement\adminreport\" & rdlc)
        ReportViewer1.LocalReport.DataSources.Clear()
        ReportViewer1.LocalReport.DataSources.Add(New ReportDataSource(table.TableName, table))
        ReportViewer1.SetDisplayMode(DisplayMode.PrintLayout)
    End Sub

    Protected Overrides Sub OnLoad(e As EventArgs)
        MyBase.OnLoad(e)
        ReportViewer1.RefreshReport()
    End Sub
End Class
