' Registers the current workstation, identified by its MAC address, as a client bound to a
' location and a zone, or marks it as not in use. The constructor loads the active locations, then
' looks up any active registration for this MAC and fills the form with it. It also keeps that
' registration as a snapshot in the last* fields. On save, btnSave_Click compares the form against
' that snapshot and either renames the client or rewrites the client and virtual-client rows in
' one transaction. The ClientId and VirtualID properties expose the ids that result.
Imports BelsaVik
Imports BelsaVik.Database
Imports BelsaVik.Library
Imports Oracle.ManagedDataAccess.Client

Public Class FrmRegistClient
    ''' <summary>
    ''' Holds the lib_client id found in existCurrentMac or set by registClient; an empty string
    ''' means no id is known, and it is cleared again after a save that marks the client as not in
    ''' use.
    ''' </summary>
    Private _clientid As String = ""
    Private _virtualid As String = ""

    ''' <summary>
    ''' lastLoc, lastZone, lastStatus and lastName keep the values stored at load time; they stay
    ''' empty for an unregistered MAC, so any selection counts as a change for that machine.
    ''' </summary>
    Private lastLoc As String = ""

    Private lastZone As String = ""
    Private lastStatus As String = ""
    Private lastName As String = ""

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        txtIP.Text = Client.IP
        txtmacAddress.Text = Client.MacAddress
        ' The locations must be bound before existCurrentMac runs, because that method selects the
        ' stored location in cboLocation.
        loadLocation()
        existCurrentMac()
    End Sub

    Public ReadOnly Property ClientId() As String
        Get
            Return _clientid
        End Get
    End Property

    Public ReadOnly Property VirtualID() As String
        Get
            Return _virtualid
        End Get
    End Property

    Public ReadOnly Property LocationId() As String
        Get
            Return TryCast(cboLocation.SelectedValue, String)
        End Get
    End Property

    Private Sub existCurrentMac()
        ' Only rows whose virtual client has vtcstatus=1 count, and only the first row is read, so
        ' the form shows one active registration at most.
        Dim _db As New DbExecute
        Dim sql As String = "select a.clientid, vtcid, b.vtczoneid, c.locationid, status, registname from lib_client a, lib_virtualclient b, lib_vtczone c "
        sql &= "where a.clientid=b.clientid and b.vtczoneid=c.vtczoneid and mcaddress=:mcaddress and vtcstatus=1"
        Dim dt As DataTable = _db.GetRows(sql,
                                            New SQLParam(":mcaddress", txtmacAddress.Text, OracleDbType.Varchar2, 100)
                                            )

        If Not dt Is Nothing AndAlso dt.Rows.Count > 0 Then
            _clientid = dt.Rows(0).Item("clientid").ToString
            _virtualid = dt.Rows(0).Item("vtcid").ToString
            lastLoc = dt.Rows(0).Item("locationid").ToString
            lastZone = dt.Rows(0).Item("vtczoneid").ToString
            lastStatus = dt.Rows(0).Item("status").ToString
            lastName = dt.Rows(0).Item("registname").ToString
            txtName.Text = dt.Rows(0).Item("registname").ToString
            ' Status "0" maps to the not-use radio button; any other stored status leaves it
            ' unchecked.
            rbtnotuse.Checked = (dt.Rows(0).Item("status").ToString = "0")
            ' Mono's ComboBox compares SelectedValue with the NUMBER column's Decimal unconverted.
            cboLocation.SelectedValue = CDec(lastLoc)
            ' Calling the handler directly rebuilds the zone list for the stored location and
            ' selects lastZone, which is set by now.
            cboLocation_SelectedValueChanged(Nothing, EventArgs.Empty)
        End If

    End Sub


    Private Sub loadLocation()

        Dim sql As String = "SELECT locationid , locationinitial, "

        ' The culture picks the Thai or the English name column, and both branches build
        ' displaylocation as the initial, a dash and that name.
        If LocalSettings.Default.SysCulture.ToString = "th-TH" Then

            sql &= " locationnamethai as locationname, "
            sql &= " locationinitial||' - '||locationnamethai as displaylocation "
        Else
            sql &= " LOCATIONNAMEENG as locationname, "
            sql &= " locationinitial||' - '||LOCATIONNAMEENG as displaylocation "
        End If
        sql &= " FROM lib_location "
        ' In both branches the rows are ordered by the initial joined with the Thai name,
        ' whichever name is displayed.
        sql &= " where locationstatus = '1' order by lower(locationinitial||' - '||locationnamethai) "

        Dim db As New DbExecute
        Dim dt As DataTable = db.GetRows(sql)
        ' When GetError is set, the message is shown and the combo stays unbound, so no location
        ' and no zones are offered.
        If db.GetError <> "" Then
            MessageBox.Show(db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            If Not IsNothing(dt) Then
                cboLocation.ValueMember = "LOCATIONID"
                cboLocation.DisplayMember = "displaylocation"
                ' Binding the DataSource selects the first row and raises SelectedValueChanged,
                ' which fills cboZone while lastZone is still empty.
                cboLocation.DataSource = dt
            End If
        End If

    End Sub

    ''' <summary>
    ''' Returns True only after a commit; if OpenConn fails it returns False without showing a
    ''' message.
    ''' </summary>
    Private Function registClient() As Boolean

        Dim result As Boolean = False
        Dim sql As String = ""
        Dim db As New DbExecute
        With db
            If .OpenConn Then
                Dim cmd As OracleCommand = db.Conn.CreateCommand
                Dim trans As OracleTransaction = db.Conn.BeginTransaction
                cmd.Transaction = trans
                Dim rd As OracleDataReader
                Try
                    ' The not-use branch keys its updates on PublicVar.ClientID rather than
                    ' _clientid, and it creates no virtual client.
                    If rbtnotuse.Checked Then
                        '---------กรณี ไม่แสดงรายการจอง เช่นติดตั้ง ไม่ใช้
                        '---------ให้ยกเลิก vtc ทั้งหมด ที่ clientid นี้
                        sql = "update lib_virtualclient set vtcstatus=0 where clientid=:clientid "
                        cmd.CommandText = sql
                        cmd.Parameters.Clear()
                        cmd.Parameters.Add(":clientid", BelsaVik.PublicVar.ClientID)
                        cmd.ExecuteNonQuery()

                        sql = "update lib_client set status=0, registname=:registname where clientid=:clientid "
                        cmd.CommandText = sql
                        cmd.Parameters.Clear()
                        cmd.Parameters.Add(":registname", txtName.Text)
                        cmd.Parameters.Add(":clientid", BelsaVik.PublicVar.ClientID)
                        cmd.ExecuteNonQuery()
                    Else
                        '---------กรณี แสดงรายการจอง
                        '---------ไม่ง้น insert client ใหม่
                        sql = "select clientid from lib_client where mcaddress=:mcaddress"
                        cmd.CommandText = sql
                        cmd.Parameters.Clear()
                        cmd.Parameters.Add(":mcaddress", Client.MacAddress)
                        rd = cmd.ExecuteReader
                        ' When no row matches, _clientid keeps any value it already had, such as
                        ' the one set by existCurrentMac.
                        If rd.HasRows Then
                            rd.Read()
                            _clientid = rd.Item("clientid").ToString
                            rd.Close()
                        End If
                        If _clientid = "" Then
                            sql = "insert into lib_client(clientid, mcaddress, status, locationid, computername, registname) "
                            ' The new id is computed as max+1 inside the statement: if the largest
                            ' clientid is 17 the row gets 18, and an empty table gives 0+1 = 1.
                            ' The RETURNING clause hands the id back through the :clientid output
                            ' parameter.
                            sql &= "values((select nvl(max(clientid), 0)+1  from lib_client), :mcaddress, :status, :locationid, :computername, :registname) "
                            sql &= "returning clientid into :clientid"
                            cmd.CommandText = sql
                            cmd.Parameters.Clear()
                            cmd.Parameters.Add(":mcaddress", Client.MacAddress)
                            ' This branch runs only when the not-use button is unchecked, so the
                            ' status written here is "1".
                            cmd.Parameters.Add(":status", If(rbtnotuse.Checked, "0", "1"))
                            cmd.Parameters.Add(":locationid", cboLocation.SelectedValue.ToString)
                            cmd.Parameters.Add(":computername", Client.HOSTNAME)
                            cmd.Parameters.Add(":registname", txtName.Text)
                            cmd.Parameters.Add(":clientid", OracleDbType.Decimal).Direction = ParameterDirection.ReturnValue
                            cmd.ExecuteNonQuery()
                            _clientid = cmd.Parameters.Item(":clientid").Value.ToString
                        Else
                            sql = "update lib_client set status=1, registname=:registname, locationid=:locationid where clientid=:clientid "
                            cmd.CommandText = sql
                            cmd.Parameters.Clear()
                            cmd.Parameters.Add(":registname", txtName.Text)
                            cmd.Parameters.Add(":locationid", cboLocation.SelectedValue.ToString)
                            cmd.Parameters.Add(":clientid", _clientid)
                            cmd.ExecuteNonQuery()
                        End If

                        ' Every existing virtual client of this client is deactivated before one
                        ' new active row is inserted, so after a commit exactly one active virtual
                        ' client exists for it.
                        sql = "update lib_virtualclient set vtcstatus=0 where clientid=:clientid "
                        cmd.CommandText = sql
                        cmd.Parameters.Clear()
                        cmd.Parameters.Add(":clientid", _clientid)
                        cmd.ExecuteNonQuery()

                        sql = "insert into lib_virtualclient(vtcid, vtctypeid, clientid, vtczoneid, createofficer, vtcstatus) "
                        ' vtcid is taken the same way as clientid, as max+1, and the new row
                        ' always gets vtctypeid 1 and vtcstatus 1.
                        sql &= "values((select nvl(max(vtcid),0)+1 from lib_virtualclient), 1, :clientid, :vtczoneid, :createofficer, 1) "
                        sql &= "returning vtcid into :vtcid"
                        cmd.CommandText = sql
                        cmd.Parameters.Clear()
                        cmd.Parameters.Add(":clientid", _clientid)
                        cmd.Parameters.Add(":vtczoneid", cboZone.SelectedValue.ToString)
                        cmd.Parameters.Add(":createofficer", Member.Users.UserID)
                        cmd.Parameters.Add(":vtcid", OracleDbType.Decimal).Direction = ParameterDirection.ReturnValue
                        cmd.ExecuteNonQuery()
                        _virtualid = cmd.Parameters.Item(":vtcid").Value.ToString
                    End If

                    trans.Commit()
                    result = True
                    ' After a committed not-use save both ids are cleared, so ClientId and
                    ' VirtualID read as empty strings.
                    If rbtnotuse.Checked Then
                        _virtualid = ""
                        _clientid = ""
                    End If
                Catch ex As Exception
                    ' Any failure in the steps above undoes all of them together, and the Finally
                    ' block closes the connection on both paths.
                    trans.Rollback()
                    result = False
                    MessageBox.Show(ex.Message)
                Finally
                    db.CloseConn()
                End Try
            End If
        End With
        Return result
    End Function

    ''' <summary>
    ''' Updates only the name of the row for _clientid. A True result means Execute set no GetError,
    ''' not that a row was matched.
    ''' </summary>
    Private Function updateRegistName() As Boolean
        Dim result As Boolean = False
        Try
            Dim _db As New DbExecute
            Dim sql As String = "update lib_client set registname=:registname where clientid=:clientid "
            _db.Execute(sql,
                                New SQLParam(":registname", txtName.Text, OracleDbType.Varchar2, 100),
                                New SQLParam(":clientid", _clientid, OracleDbType.Varchar2, 100)
                                )
            ' Execute keeps a failure in GetError rather than throwing it.
            If _db.GetError <> "" Then Throw New Exception(_db.GetError)
            result = True
        Catch ex As Exception
            result = False
            MessageBox.Show(ex.Message)
        End Try
        Return result
    End Function

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        ' A name made only of spaces is rejected. The duplicate check below compares the trimmed,
        ' lower-cased name, but the save methods store txtName.Text untrimmed.
        If txtName.Text.Trim = "" Then
            MessageBox.Show("โปรดระบุ Regist. name", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        Dim lsPara As New List(Of SQLParam) From {
            New SQLParam(":registname", txtName.Text.Trim.ToLower, OracleDbType.Varchar2, 100),
            New SQLParam(":locationid", cboLocation.SelectedValue.ToString, OracleDbType.Varchar2, 100)
            }
        ' A name counts as taken only among active clients in the same location, whatever the
        ' case: "Desk1" clashes with a stored "desk1". When this machine already has an id, its
        ' own row is left out.
        Dim sql As String = "select count(clientid) from lib_client where lower(registname)=:registname and status=1 and locationid=:locationid "
        If _clientid <> "" Then
            sql &= "and clientid<>:clientid "
            lsPara.Add(New SQLParam(":clientid", _clientid, OracleDbType.Varchar2, 100))
        End If

        Dim db As New DbExecute
        If db.ExecuteScalar(sql, lsPara.ToArray) > 0 Then
            MessageBox.Show("Regist. name มีอยู่แล้ว", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If


        ' Only location, zone and status are compared with the snapshot; a change of name alone
        ' leads to updateRegistName.
        Dim nodatachange As Boolean = True
        nodatachange = nodatachange AndAlso (lastLoc = cboLocation.SelectedValue.ToString)
        nodatachange = nodatachange AndAlso (lastZone = cboZone.SelectedValue.ToString)
        nodatachange = nodatachange AndAlso (lastStatus = If(rbtnotuse.Checked, "0", "1"))

        If nodatachange Then
            If updateRegistName() Then
                DialogResult = DialogResult.OK
            Else
                DialogResult = DialogResult.Cancel
            End If
        Else
            'insert regist client or update status
            LibConfig.LocationID = cboLocation.SelectedValue.ToString

            ' An empty PublicVar.VirtualID means the running session has no virtual client yet, so
            ' it can register without a restart.
            If PublicVar.VirtualID = "" Then
                '---------- invalid first change > regist
                If registClient() Then
                    DialogResult = DialogResult.OK
                Else
                    DialogResult = DialogResult.Cancel
                End If
            Else
                '-------- after regist > ask for restart
                If MessageBox.Show("เพื่อให้การแก้ไขเสร็จสมบูรณ์ จำเป็นเริ่มต้นระบบใหม่ " & vbNewLine &
                                                       "คุณต้องการดำเนินการต่อหรือไม่", "",
                                                    MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                    ' On success the note of this officer's open session rows is cleared and the
                    ' application restarts; this path sets no DialogResult, and a failure of that
                    ' update is not checked.
                    If registClient() Then
                        Dim sql2 As String = "update lib_useronline set note='' "
                        sql2 &= "where officerid=:officerid and clientid=:clientid and logoffdate is null "

                        Dim db2 As New DbExecute
                        db2.Execute(sql2,
                            New SQLParam(":officerid", Member.Users.UserID, OracleDbType.Varchar2, 100),
                            New SQLParam(":clientid", PublicVar.ClientID, OracleDbType.Varchar2, 100)
                            )

                        Application.Restart()
                    Else
                        DialogResult = DialogResult.Cancel
                    End If
                Else
                    DialogResult = DialogResult.Cancel
                End If
            End If
        End If

    End Sub


    Private Sub cboLocation_SelectedValueChanged(sender As Object, e As EventArgs) Handles cboLocation.SelectedValueChanged
        ' Returns early while no location is selected, for example while cboLocation is still
        ' being bound.
        If cboLocation.SelectedValue Is Nothing Then Exit Sub

        Dim sql As String = "select vtczoneid, vtczonename from lib_vtczone "
        ' Zones are ordered by vtccheckdel first, then by name ignoring case.
        sql &= "where vtczonestatus=1 and locationid=:locationid order by vtccheckdel, lower(vtczonename) "

        Dim _db As New DbExecute
        Dim dt As DataTable = _db.GetRows(sql,
                                            New SQLParam(":locationid", cboLocation.SelectedValue.ToString, OracleDbType.Varchar2, 100)
                                            )
        cboZone.DisplayMember = "vtczonename"
        cboZone.ValueMember = "vtczoneid"
        cboZone.DataSource = dt
        If lastZone <> "" Then
            cboZone.SelectedValue = CDec(lastZone)
        End If
        ' When lastZone is empty or not among this location's zones, SelectedValue stays Nothing
        ' and the first zone is chosen; a location without zones leaves cboZone empty.
        If cboZone.SelectedValue Is Nothing AndAlso cboZone.Items.Count > 0 Then
            cboZone.SelectedIndex = 0
        End If
    End Sub

End Class
