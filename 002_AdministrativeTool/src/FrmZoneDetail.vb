' A dialog for adding or editing one zone row in lib_vtczone under a location. The constructor
' stores the ids, fills the location combo and preselects a location. Refresh picks add or edit
' mode and, in edit mode, loads the zone's fields. The OK button validates the name, then saveZone
' runs a duplicate-name check followed by a single MERGE that either updates or inserts. The
' dialog closes with OK only when the save succeeds.
Imports BelsaVik
Imports BelsaVik.Database
Public NotInheritable Class FrmZoneDetail
    Inherits _inheritForm

    Private Const formID As Integer = 11
    Private _locationid As String
    ''' <summary>
    ''' An empty zone id means add mode; both Refresh and saveZone branch on it.
    ''' </summary>
    Private _zoneid As String
    Public Sub New(ByVal locationid As String, ByVal zoneid As String)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        _zoneid = zoneid
        ' A location id of "0" means no location is preselected, and it is stored as an empty
        ' string.
        If locationid = "0" Then
            _locationid = ""
        Else
            _locationid = locationid
        End If
        ' The combo must be bound before SelectedValue is set, or no item can be matched.
        loadLocation()
        If locationid <> "0" Then
            ' SelectedValue is matched against the bound locationid values by type as well as
            ' value, so the string id is converted to Decimal first.
            cmbLocation.SelectedValue = CDec(locationid)
        End If
    End Sub

    Public Overrides Sub Refresh()
        If _zoneid = "" Then
            Me.Text = If(LocalSettings.Default.SysCulture.ToString = "th-TH", "เพิ่มพื้นที่ให้บริการ", "Add zone")
        Else
            Me.Text = If(LocalSettings.Default.SysCulture.ToString = "th-TH", "แก้ไขพื้นที่ให้บริการ", "Edit zone")
            ' The location combo is disabled in edit mode, which matches the MERGE update setting
            ' only the name and description.
            getZoneInfo(_zoneid)
            cmbLocation.Enabled = False
        End If
    End Sub

    Private Sub loadLocation()
        ' Lists active locations labelled as "initial - Thai name", sorted case-insensitively by
        ' initial.
        Dim sql As String = "select locationid, locationinitial||' - '||locationnamethai locationname "
        sql &= "from lib_location where locationstatus=1 order by lower(locationinitial) "
        Dim db As New DbExecute
        Dim dt As DataTable = db.GetRows(sql)
        cmbLocation.DisplayMember = "locationname"
        cmbLocation.ValueMember = "locationid"
        cmbLocation.DataSource = dt
    End Sub

    Private Sub getZoneInfo(ByVal zoneid As String)
        Dim sql As String = "select vtczonename, vtczonedescription, locationid from lib_vtczone where vtczoneid=:vtczoneid "
        Dim db As New DbExecute
        Dim dt As DataTable = db.GetRows(sql, New SQLParam(":vtczoneid", zoneid, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100))
        ' If no zone is found, the fields keep whatever values they already had.
        If dt Is Nothing OrElse dt.Rows.Count = 0 Then
            Exit Sub
        End If
        cmbLocation.SelectedValue = dt(0)("locationid")
        txtName.Text = dt(0)("vtczonename").ToString
        txtDesc.Text = dt(0)("vtczonedescription").ToString
    End Sub

    ''' <summary>
    ''' Returns True only when the duplicate check passes and the MERGE reports no error. Any
    ''' failure is shown to the user in a message box.
    ''' </summary>
    Private Function saveZone(ByVal locationid As String, ByVal name As String, ByVal desc As String) As Boolean
        Dim result As Boolean = False
        Dim param As New List(Of SQLParam) From {
            New SQLParam(":vtczonename", name, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100),
            New SQLParam(":locationid", locationid, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100)
        }
        '***Check duplicate name.
        Dim sql As String = "select count(vtczoneid) from lib_vtczone "
        ' Names are compared case-insensitively among active zones of the same location, so "Zone
        ' A" blocks "zone a".
        sql &= "where lower(vtczonename)=lower(:vtczonename) and locationid=:locationid and vtczonestatus=1 "
        If _zoneid <> "" Then
            ' When editing, the zone's own row is excluded, so saving an unchanged name is not
            ' flagged as a duplicate.
            sql &= "and vtczoneid<>:vtczoneid "
            param.Add(New SQLParam(":vtczoneid", _zoneid, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100))
        End If
        Dim db As New DbExecute
        Dim count As Integer = db.ExecuteScalar(sql, param.ToArray)
        If count > 0 Then
            MessageBox.Show("ชื่อโซนนี้มีอยู่แล้ว", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return result
        End If

        ' In add mode the empty id binds as NULL in Oracle, so the ON clause never matches and a
        ' new row is inserted with id max+1 and status 1.
        sql = "merge into lib_vtczone using dual on (vtczoneid=:m_vtczoneid) "
        sql &= "when matched then update set vtczonename=:u_zonename, vtczonedescription=:u_zonedesc "
        sql &= "when not matched then insert(vtczoneid, vtczonename, vtczonedescription, vtccheckdel, locationid, vtczonestatus) "
        sql &= "values((select max(vtczoneid)+1 from lib_vtczone), :i_zonename, :i_zonedesc, 1, :i_locationid, 1)"
        db.Execute(sql, New SQLParam(":m_vtczoneid", _zoneid, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100),
              New SQLParam(":u_zonename", name, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100),
              New SQLParam(":u_zonedesc", desc, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100),
              New SQLParam(":i_zonename", name, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100),
              New SQLParam(":i_zonedesc", desc, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100),
              New SQLParam(":i_locationid", locationid, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100))
        ' Success is judged by GetError being empty after Execute.
        Dim err As String = db.GetError
        If err = "" Then
            result = True
        Else
            MessageBox.Show(err, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
        Return result
    End Function


    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub btnSuccess_Click(sender As Object, e As EventArgs) Handles btnSuccess.Click
        If txtName.Text = "" Then
            MessageBox.Show("โปรดระบุชื่อโซน", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        ' If the save fails, the dialog stays open so the user can correct the input.
        If Not saveZone(cmbLocation.SelectedValue.ToString, txtName.Text, txtDesc.Text) Then Exit Sub
        DialogResult = Windows.Forms.DialogResult.OK
    End Sub
End Class
