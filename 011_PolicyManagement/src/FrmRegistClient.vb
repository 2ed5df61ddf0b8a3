''' <summary>
''' Registers this machine as a row in lib_client, keyed by its MAC address and tied to a library
''' location chosen in a combo. The constructors fill the IP and MAC fields and load the location
''' combo, then call existCurrentMac, which can switch the form to edit mode and take over an
''' existing client id when a row with this MAC and status '0' exists. The edit constructor first
''' reads the row through getClientdata, which sets statusid and mcAddr. btnSave then inserts or
''' updates according to openmode, using _clientid, statusid and the combo value, and reports the
''' outcome through DialogResult.
''' </summary>
Public Class FrmRegistClient
   Private Const formID As Integer = 48
   Dim DbExecute As BelsaVik.Database.DbExecute
   Dim strSQL As String = ""
   Dim mcAddr As String = "" 'MacAddress
   Dim currentIp As String = "" 'current IP
   Dim _clientid As String = ""
   Dim locationid As String = ""

   ''' <summary>
   ''' Decides insert versus update in btnSave; set by the constructors and possibly overridden by
   ''' existCurrentMac.
   ''' </summary>
   Dim openmode As mode
   ''' <summary>
   ''' Holds "1" or "0" as text; written by getClientdata and the radio handler and sent as :status
   ''' on update.
   ''' </summary>
   Dim statusid As String


   Public Property ClientId() As String
      Set(value As String)
         _clientid = value
      End Set
      Get
         Return _clientid
      End Get
   End Property

   Public Sub New()

      ' This call is required by the Windows Form Designer.
      InitializeComponent()

      openmode = mode.mode_new

      ' In new mode the IP and MAC come from the local machine, so this mcAddr is the value
      ' inserted on save.
      currentIp = BelsaVik.Client.IP()
      mcAddr = BelsaVik.Client.MacAddress()
      Me.txtip.Text = currentIp
      Me.txtmacAddress.Text = mcAddr
      Load_comboLocation()
      ' Runs after the combo is bound so that its SelectedValue assignment can select a loaded
      ' row.
      existCurrentMac()

   End Sub

   Public Sub New(Ip As String, clientid As String, locationid As String)

      ' This call is required by the Windows Form Designer.
      InitializeComponent()

      _clientid = clientid
      ' Must run first because it fills mcAddr and statusid used below; when no row is found the
      ' form falls back to new mode without loading the combo or reading the local MAC.
      If getClientdata() Then
         openmode = mode.mode_edit

         currentIp = Ip
         Me.txtip.Text = Ip
         Me.txtip.ReadOnly = True
         Me.txtmacAddress.Text = mcAddr
         Load_comboLocation()

         ' Uses the constructor argument, which shadows the field, so the locationid field stays
         ' empty here.
         Me.cboLocation.SelectedValue = locationid
         ' Unchecking rbtuse fires its handler, which sets statusid to "0" and checks rbtnotuse.
         If statusid = "0" Then 'not use ever
            Me.rbtuse.Checked = False
         End If
      Else
         openmode = mode.mode_new
      End If

      existCurrentMac()

   End Sub

   ''' <summary>
   ''' Mirrors the rbtuse state into statusid and keeps rbtnotuse opposite to it.
   ''' </summary>
   Private Sub rbtuse_CheckedChanged(sender As Object, e As EventArgs) Handles rbtuse.CheckedChanged
      If rbtuse.Checked Then
         statusid = "1"
         Me.rbtnotuse.Checked = False
      Else
         statusid = "0"
         Me.rbtnotuse.Checked = True
      End If
   End Sub

   Function getClientdata() As Boolean
      ' Returns False only when the query finds no row; a database error or exception still
      ' returns True.
      getClientdata = True
      Try
         strSQL = "select * from lib_client where clientid = :clientid"
         Dim db As New BelsaVik.Database.DbExecute
         Dim dt As DataTable = db.GetRows(strSQL, New BelsaVik.Database.SQLParam(":clientid", _clientid, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100))

         If db.GetError <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 1, "1") & vbCrLf & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)

         ElseIf dt.Rows.Count > 0 Then
            ' Only the first matching row is read.
            statusid = dt.Rows(0).Item("status").ToString
            mcAddr = dt.Rows(0).Item("McAddress").ToString

         ElseIf dt.Rows.Count = 0 Then
            MessageBox.Show("ไม่พบ client ที่ระบุ")
            getClientdata = False
         End If

      Catch ex As Exception
         MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 1, "2") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
      End Try
   End Function

   Private Sub existCurrentMac()
      'เช็คว่า mac ที่เป็นเครื่องนี้ มีในฐานข้อมูลหรือยัง ถ้ามี ให้ใช้ clientid นั้น แต่ถ้าไม่มี ให้เพิ่มข้อมูลเครื่องนี้ใน table client
      Try
         ' Only rows with status '0' match, so an active row for this MAC is not found here.
         strSQL = " select * from lib_client where mcaddress = :mcaddress and status = '0'"
         Dim db As New BelsaVik.Database.DbExecute
         Dim dt As DataTable = db.GetRows(strSQL, New BelsaVik.Database.SQLParam(":mcaddress", mcAddr, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100))

         If db.GetError <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 2, "1") & vbCrLf & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            _clientid = ""
         Else
            If dt.Rows.Count = 0 Then 'ยังไม่มี Mac นี้ในฐานข้อมูล
               ' In edit mode with no match, the client id passed to the constructor is kept.
               If openmode = mode.mode_new Then _clientid = "" 'new
            ElseIf dt.Rows.Count > 0 Then 'มี Mac นี้ในฐานข้อมูลแล้ว
               ' A match switches to edit mode even for a form opened as new, so saving updates
               ' that row instead of inserting a second one.
               openmode = mode.mode_edit
               _clientid = dt.Rows(0).Item("ClientID").ToString
               locationid = dt.Rows(0).Item("Locationid").ToString
               Me.cboLocation.SelectedValue = locationid
               Me.rbtnotuse.Checked = True
            End If
         End If

      Catch ex As Exception
         MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 2, "2") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
      End Try
   End Sub

   Private Sub Load_comboLocation()
      Try
         strSQL = "select locationid , locationinitial,"
         ' Culture "en" selects English location names; any other culture selects Thai names.
         If BelsaVik.LocalSettings.Default.SysCulture.ToString = "en" Then
            strSQL &= " locationnameeng as locationname,"
            strSQL &= " locationinitial || ': ' || locationnameeng as displaylocation"
         Else
            strSQL &= " locationnamethai as locationname,"
            strSQL &= " locationinitial || ': ' || locationnamethai as displaylocation"
         End If
         strSQL &= " from lib_location"
         strSQL &= " where locationstatus = '1'"

         Dim db = New BelsaVik.Database.DbExecute
         Dim dt As DataTable = db.GetRows(strSQL)
         'Add none in table too
         dt.Rows.Add("0", "None", getMessage("ไม่ระบุ"), getMessage("ไม่ระบุ"))

         If db.GetError <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 3, "1") & vbCrLf & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
         Else
            If Not IsNothing(dt) Then
               Me.cboLocation.DataSource = dt
               Me.cboLocation.ValueMember = "LOCATIONID"
               Me.cboLocation.DisplayMember = "displaylocation"
               ' The placeholder is preselected, and btnSave refuses to save while it stays
               ' selected.
               Me.cboLocation.SelectedValue = "0"
            End If
         End If

      Catch ex As Exception
         MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 3, "2") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
      End Try

   End Sub

   ''' <summary>
   ''' Checks the limit and the location, builds an insert or update with bound parameters, runs it,
   ''' and sets DialogResult to OK on success or Retry on failure.
   ''' </summary>
   Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
      Dim strSQL As String = ""
      Try
         'ถ้าเท่ากัน exceed ไม่ให้บันทึก
         If IsExceedLimit() Then
            MessageBox.Show(getMessage("ครบจำนวน client สูงสุดแล้ว ไม่สามารถเพิ่มได้"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Me.DialogResult = DialogResult.Cancel
         End If

         ' Example: the user leaves the placeholder selected, the value is "0", a warning appears
         ' and the sub exits with DialogResult unchanged, so the form stays open.
         If Me.cboLocation.SelectedValue.ToString = "0" Then
            MessageBox.Show(getMessage("กรุณาระบุสาขาห้องสมุด"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
         End If

         Dim sqlParam() As BelsaVik.Database.SQLParam = Nothing
         If openmode = mode.mode_new Then
            strSQL = " insert into lib_client (clientid, mcaddress, status, locationid)"
            ' The client id comes from the sequence, and a new row always starts with status '1'.
            strSQL &= " values ( lib_client_seq.nextval, :mcaddress, '1' , :locationid)"

            sqlParam = New BelsaVik.Database.SQLParam() {New BelsaVik.Database.SQLParam(":mcaddress", mcAddr, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100),
                  New BelsaVik.Database.SQLParam(":locationid", Me.cboLocation.SelectedValue.ToString, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100)}

         ElseIf openmode = mode.mode_edit Then
            ' Without a client id the update has no target row, so the save is refused and Retry
            ' is returned.
            If _clientid = "" Then 'clientid ไม่ได้ส่งมา เลย error
               MessageBox.Show(getMessage("บันทึกข้อมูลไม่สำเร็จ"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
               DialogResult = System.Windows.Forms.DialogResult.Retry
               Exit Sub
            End If

            strSQL = " update  lib_client set "
            strSQL &= " mcaddress = :mcaddress,"
            strSQL &= " status = :status,"
            strSQL &= " locationid = :locationid"
            strSQL &= " where clientid = :clientid"

            sqlParam = New BelsaVik.Database.SQLParam() {New BelsaVik.Database.SQLParam(":mcaddress", mcAddr, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100),
                  New BelsaVik.Database.SQLParam(":status", statusid, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100),
                  New BelsaVik.Database.SQLParam(":locationid", Me.cboLocation.SelectedValue.ToString, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100),
                  New BelsaVik.Database.SQLParam(":clientid", _clientid, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100)}

         End If

         Try
            Dim db = New BelsaVik.Database.DbExecute

            ' sqlParam stays Nothing only if openmode matches neither branch, which the two-value
            ' enum does not allow.
            db.Execute(strSQL, sqlParam)

            'ตรวจสอบความผิดพลาดจาก BelsaVik เช่น ต่อ CON ไม่ได้
            If db.GetError <> "" Then
               MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 4, "1") & vbCrLf & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
               DialogResult = System.Windows.Forms.DialogResult.Retry
               Exit Sub
            End If

            ' Setting DialogResult on a modally shown form closes it and returns OK to the caller.
            DialogResult = System.Windows.Forms.DialogResult.OK
         Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 4, "2") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            DialogResult = System.Windows.Forms.DialogResult.Retry
            'เกิด error บันทึกไม่ได้ = retry
         End Try

      Catch ex As Exception
         ' Failures reaching this outer handler leave DialogResult unchanged.
         MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 4, "3") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
      End Try
   End Sub

   Public Function IsExceedLimit() As Boolean
      IsExceedLimit = False
      ' Maxcomp is fixed to "UNLIMIT", so the function returns False at the next check before any
      ' query runs.
      Dim Maxcomp As String = "UNLIMIT"

      If UCase(Maxcomp) = "UNLIMIT" Then
         Return False
      End If

      Dim _db As New BelsaVik.Database.DbExecute
      ' Counts the active clients, those with status 1.
      Dim nClient As String = _db.GetResult("select count(clientid) from lib_client where status = 1", New BelsaVik.Database.SQLParam() {})

      If CInt(nClient) > CInt(nClient) Then
         IsExceedLimit = True
      End If

   End Function

   ''' <summary>
   ''' Two states only: mode_new leads to an insert, mode_edit to an update by clientid.
   ''' </summary>
   Private Enum mode
      mode_new
      mode_edit
   End Enum

End Class
