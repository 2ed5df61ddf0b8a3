' Shows one zone: the constructor keeps the zone id, fills the location, name and description
' boxes from a zone–location join, then lists the zone's clients. Both queries bind the id as a
' parameter and leave the controls empty when no row comes back.
Imports BelsaVik
Imports BelsaVik.Database
Imports BelsaVik.Log
Imports Oracle.ManagedDataAccess.Client
Public NotInheritable Class FrmZoneClient
    Inherits _inheritForm

    Const formID As Integer = 12
    Private _zoneid As String = ""
    Public Sub New(zoneid As String)

        ' This call is required by the designer.
        InitializeComponent()
        _zoneid = zoneid
        ' These calls come after InitializeComponent because they write into controls it creates.
        getZoneInfo(zoneid)
        getClients(zoneid)
        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub getZoneInfo(zoneid As String)
        Dim strSql As String = "select vtczonename, vtczonedescription, locationnamethai "
        strSql &= "from lib_vtczone a, lib_location b where a.locationid=b.locationid and vtczoneid=:vtczoneid "
        Dim db As New DbExecute
        Dim dt As DataTable = db.GetRows(strSql, New SQLParam() {New SQLParam(":vtczoneid", zoneid, OracleDbType.Varchar2, 100)})
        If dt Is Nothing OrElse dt.Rows.Count = 0 Then
            Exit Sub
        End If
        txtLocation.Text = dt(0)("locationnamethai").ToString
        txtName.Text = dt(0)("vtczonename").ToString
        txtDesc.Text = dt(0)("vtczonedescription").ToString
    End Sub

    Private Sub getClients(zoneid As String)
        Dim strSql As String = "select b.computername, b.mcaddress, ipaddress "
        strSql &= "from lib_virtualclient a join lib_client b on a.clientid=b.clientid left join "
        ' For each client, the inner query takes the highest useronlineid among rows with no
        ' logoff date, so ipaddress comes from that open session. The left join keeps clients with
        ' no open session, giving them a null ipaddress.
        strSql &= "(select ipaddress, clientid from lib_useronline a, "
        strSql &= "(select max(useronlineid) useronlineid from lib_useronline "
        strSql &= "where logoffdate Is null group by clientid) b where a.useronlineid=b.useronlineid) c "
        strSql &= "on a.clientid=c.clientid "
        strSql &= "where vtcstatus=1 and vtczoneid=:vtczoneid	"
        strSql &= "order by lower(computername) "
        Dim db As New DbExecute
        Dim dt As DataTable = db.GetRows(strSql, New SQLParam() {New SQLParam(":vtczoneid", zoneid, OracleDbType.Varchar2, 100)})
        If dt Is Nothing OrElse dt.Rows.Count = 0 Then
            Exit Sub
        End If
        Dim li As ListViewItem = Nothing
        For Each row As DataRow In dt.Rows
            li = lsvClient.Items.Add(row("computername").ToString, 1)
            li.SubItems.Add(row("mcaddress").ToString)
            li.SubItems.Add(row("ipaddress").ToString)
            ' A null ipaddress reads as "" through ToString, so such clients keep image 1, the
            ' index Add already set; clients with an IP get image 0.
            li.ImageIndex = If(row("ipaddress").ToString <> "", 0, 1)
        Next

    End Sub
End Class
