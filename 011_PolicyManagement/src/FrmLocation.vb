' A Windows Forms dialog that adds, edits, shows or deletes one row of lib_location, with the
' action picked by the mode passed to the constructor. Refresh builds the lookup tables, binds the
' status combo and then, by mode, enables or locks the fields, loads the stored row or deletes at
' once. The save handler branches on the same mode. In View mode it first looks for a row with the
' same Thai name or initial and offers to reuse it by switching to Edit; otherwise it inserts
' under a generated id and adds a default zone row. Errors appear in message boxes whose code
' joins "01", FormID, a per-method number and a step number.
Imports BelsaVik.Database
Imports Oracle.ManagedDataAccess.Client

Public Class FrmLocation
    ''' <summary>
    ''' Every query method overwrites this shared text before running it; genLocationID passes its
    ''' query as a literal, so InsertNew can call it after building strSQL without losing the insert
    ''' text.
    ''' </summary>
    Dim strSQL As String
    Const FormID As Integer = 15
    Dim DbExecute As BelsaVik.Database.DbExecute
    Dim delResponse As Integer

    ''' <summary>
    ''' Key used to load, update and delete; the save handler may replace it with the id of an
    ''' existing row the user chose to restore.
    ''' </summary>
    Dim Locationid As String
    ''' <summary>
    ''' A FormMode value read by Refresh and the save handler; the save handler can switch it from
    ''' View to Edit, which changes what the next click does.
    ''' </summary>
    Dim mode As Integer

    Dim showpic As SByte = 0
    Dim rtype As SByte = 0

    Dim dt_printReciept As DataTable
    ''' <summary>
    ''' Data source of the status combo, holding the string ids "1" and "0".
    ''' </summary>
    Dim dt_locStatus As DataTable

    ''' <summary>
    ''' Only stores the id and mode; nothing is loaded or bound until Refresh runs.
    ''' </summary>
    Public Sub New(ByVal _id As String, ByVal _mode As Integer)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Locationid = _id
        mode = _mode
    End Sub

    ''' <summary>
    ''' The lookup tables are rebuilt on every call. View mode enables the fields but loads no row,
    ''' so it serves for entering a new location; Show and Edit load the row after the combo is
    ''' bound, so the loaded status is not lost to the binding.
    ''' </summary>
    Public Overrides Sub Refresh()
        Load_PrintRecieptType()
        Load_LocationStatus()

        Select Case mode
            Case FormMode.View
                txtLocationName.Enabled = True
                txtLocationNameEng.Enabled = True
                txtLocationInitial.Enabled = True
                cboLocationStatus.Enabled = True
                txtLocationAddress.Enabled = True
                txtLocationPhone.Enabled = True
                txtLocationFax.Enabled = True
            Case FormMode.Show
                ' In Show mode the save button only closes the form, so it gets a confirming
                ' caption and Cancel is hidden.
                btnSaveLocation.Text = getMessage("ตกลง")
                btnCancel.Visible = False
                txtLocationName.Enabled = False
                txtLocationNameEng.Enabled = False
                txtLocationInitial.Enabled = False
                cboLocationStatus.Enabled = False
                txtLocationAddress.Enabled = False
                txtLocationPhone.Enabled = False
                txtLocationFax.Enabled = False
                CurrentLocation(Locationid)
            Case FormMode.Edit
                txtLocationName.Enabled = True
                txtLocationNameEng.Enabled = True
                txtLocationInitial.Enabled = True
                cboLocationStatus.Enabled = True
                txtLocationAddress.Enabled = True
                txtLocationPhone.Enabled = True
                txtLocationFax.Enabled = True
                CurrentLocation(Locationid)
            Case FormMode.Delete
                ' The delete runs as soon as Refresh is called in this mode, with no prompt inside
                ' this form.
                DeleteLocation()
        End Select

    End Sub

    ''' <summary>
    ''' Builds three options keyed "0", "1" and "2", each with a localized Thai label and an English
    ''' label; ID is the primary key, so adding a repeated ID throws.
    ''' </summary>
    Public Sub Load_PrintRecieptType()

        dt_printReciept = New DataTable

        dt_printReciept.Columns.Add("ID")
        dt_printReciept.Columns("ID").Unique = True
        dt_printReciept.PrimaryKey = New DataColumn() {dt_printReciept.Columns("ID")}
        dt_printReciept.Columns.Add("THAI")
        dt_printReciept.Columns.Add("ENG")

        dt_printReciept.Rows.Add("0", getMessage("ไม่พิมพ์"), "Not Print")
        dt_printReciept.Rows.Add("1", getMessage("พิมพ์แบบเต็ม"), "A4")
        dt_printReciept.Rows.Add("2", getMessage("พิมพ์สลิปต์"), "Slip")

    End Sub

    ''' <summary>
    ''' Builds the two status options and binds them to the combo. ValueMember is ID, so
    ''' SelectedValue yields the strings "1" or "0" that the save code compares and stores.
    ''' </summary>
    Public Sub Load_LocationStatus()

        dt_locStatus = New DataTable

        dt_locStatus.Columns.Add("ID")
        dt_locStatus.Columns("ID").Unique = True
        dt_locStatus.PrimaryKey = New DataColumn() {dt_locStatus.Columns("ID")}
        dt_locStatus.Columns.Add("THAI")
        dt_locStatus.Columns.Add("ENG")
        dt_locStatus.Rows.Add("1", getMessage("ใช้งาน"), "Open")
        dt_locStatus.Rows.Add("0", getMessage("ไม่ใช้งาน"), "Close")

        cboLocationStatus.DataSource = dt_locStatus
        cboLocationStatus.ValueMember = "ID"

        ' Only the culture "en" shows the English column; any other culture falls back to the Thai
        ' one.
        Select Case BelsaVik.LocalSettings.Default.SysCulture.ToString
            Case "en"
                cboLocationStatus.DisplayMember = "ENG"
            Case Else
                cboLocationStatus.DisplayMember = "THAI"
        End Select
    End Sub

    ''' <summary>
    ''' The parameter shadows the field of the same name. Fills the fields from the first row
    ''' returned; if no row matches, the fields keep whatever they held.
    ''' </summary>
    Private Sub CurrentLocation(ByVal Locationid As String)
        Try
            strSQL = "select * from lib_location"
            strSQL += " where locationid = :locationid order by locationid"

            Dim dbcurrentloc As New DbExecute
            Dim dt As DataTable

            dt = dbcurrentloc.GetRows(strSQL, New SQLParam() {New SQLParam(":locationid", Locationid, OracleDbType.Varchar2, 100)})

            If dt Is Nothing Then
                If dbcurrentloc.GetError <> "" Then
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 1, "1") & dbcurrentloc.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Me.DialogResult = Windows.Forms.DialogResult.Retry
                End If
            Else
                If dt.Rows.Count > 0 Then
                    With dt.Rows(0)
                        txtLocationInitial.Text = .Item("locationinitial").ToString
                        txtLocationName.Text = .Item("locationnamethai").ToString
                        txtLocationNameEng.Text = .Item("locationnameeng").ToString
                        txtLocationAddress.Text = .Item("address").ToString
                        txtLocationFax.Text = .Item("locationfax").ToString
                        txtLocationPhone.Text = .Item("locationtel").ToString
                        ' A null status makes CInt throw, and the catch below reports it as
                        ' 01.15.1.2.
                        cboLocationStatus.SelectedValue = CInt(.Item("locationstatus"))
                    End With
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 1, "2") & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.DialogResult = Windows.Forms.DialogResult.Retry
        End Try
    End Sub

    ''' <summary>
    ''' Rejects only an empty Thai name; a name of spaces passes. Returns True only when the
    ''' location insert reports a nonzero result; the zone insert that follows decides nothing.
    ''' </summary>
    Private Function InsertNew() As Boolean
        If txtLocationName.Text = "" Then
            MessageBox.Show(getMessage("กรุณาระบุสาขา"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If

        Try
            strSQL = " insert into lib_location( locationid, locationinitial, "
            strSQL += " locationnamethai, locationnameeng, "
            strSQL += " locationstatus, address,"
            strSQL += " locationfax, locationtel)"
            strSQL += " values( :locationid, :locationinitial, "
            strSQL += " :locationnamethai, :locationnameeng,"
            strSQL += " :locationstatus, :address,"
            strSQL += " :locationfax, :locationtel)"

            ' If the highest id other than '99' is "12", genLocationID returns 13 and the new row
            ' gets id "13".
            Dim strlocid As Integer = genLocationID()
            Dim id As String = strlocid.ToString

            Dim param() As SQLParam = {New SQLParam(":locationid", id, OracleDbType.Varchar2, 100), _
                                       New SQLParam(":locationinitial", POMod.cleanstr(txtLocationInitial.Text), OracleDbType.Varchar2, 100), _
                                       New SQLParam(":locationnamethai", POMod.cleanstr(txtLocationName.Text), OracleDbType.Varchar2, 100), _
                                       New SQLParam(":locationnameeng", POMod.cleanstr(txtLocationNameEng.Text), OracleDbType.Varchar2, 100), _
                                       New SQLParam(":locationstatus", cboLocationStatus.SelectedValue.ToString, OracleDbType.Varchar2, 100), _
                                       New SQLParam(":address", POMod.cleanstr(txtLocationAddress.Text), OracleDbType.Varchar2, 100), _
                                       New SQLParam(":locationfax", POMod.cleanstr(txtLocationFax.Text), OracleDbType.Varchar2, 100), _
                                       New SQLParam(":locationtel", POMod.cleanstr(txtLocationPhone.Text), OracleDbType.Varchar2, 100)}

            Dim DbExec As New DbExecute
            Dim Res As Integer
            Res = DbExec.Execute(strSQL, param)

            ' A zero result from Execute counts as failure and shows the stored database error.
            If Res = 0 Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3} ", "01", FormID, 2, "1") & DbExec.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            Else
                ' Each new location gets a 'default zone' row. Its id is computed inside the
                ' statement as the current maximum plus one, or 1 when lib_vtczone is empty
                ' because of nvl.
                strSQL = "insert into lib_vtczone (vtczoneid,vtczonename,vtccheckdel,locationid,vtczonedescription,vtczonestatus) "
                strSQL += " values ((select nvl(max(VTCZONEID),0) + 1 from lib_vtczone),'default zone','0',:locationid,'default zone',1) "

                ' A new executor is used for the second statement. Its outcome is not inspected,
                ' and True is returned once the location row exists.
                DbExec = New DbExecute
                DbExec.Execute(strSQL, New SQLParam() {New SQLParam(":locationid", id, OracleDbType.Varchar2, 100)})

                Return True
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 2, "2") & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        ' Reached only after an exception, which has already been shown.
        Return False
    End Function

    ''' <summary>
    ''' Writes every editable column back to the row keyed by Locationid. Success is judged by an
    ''' empty error text, not by rows affected, so an id that matches no row still returns True.
    ''' </summary>
    Private Function UpdateID() As Boolean
        If txtLocationName.Text = "" Then
            MessageBox.Show(getMessage("กรุณาระบุชื่อสาขา"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If

        Try
            strSQL = " update  lib_location set "
            strSQL += " locationinitial = :locationinitial"
            strSQL += " ,locationnamethai = :locationnamethai"
            strSQL += " ,locationnameeng = :locationnameeng"
            strSQL += " ,locationstatus = :locationstatus"
            strSQL += " ,address = :address"
            strSQL += " ,locationfax = :locationfax"
            strSQL += " ,locationtel = :locationtel"
            strSQL += " where locationid = :locationid"

            Dim param() As SQLParam = {New SQLParam(":locationinitial", POMod.cleanstr(txtLocationInitial.Text), OracleDbType.Varchar2, 100), _
                                       New SQLParam(":locationnamethai", POMod.cleanstr(txtLocationName.Text), OracleDbType.Varchar2, 100), _
                                       New SQLParam(":locationnameeng", POMod.cleanstr(txtLocationNameEng.Text), OracleDbType.Varchar2, 100), _
                                       New SQLParam(":locationstatus", cboLocationStatus.SelectedValue.ToString, OracleDbType.Varchar2, 100), _
                                       New SQLParam(":address", POMod.cleanstr(txtLocationAddress.Text), OracleDbType.Varchar2, 100), _
                                       New SQLParam(":locationfax", POMod.cleanstr(txtLocationFax.Text), OracleDbType.Varchar2, 100), _
                                       New SQLParam(":locationtel", POMod.cleanstr(txtLocationPhone.Text), OracleDbType.Varchar2, 100), _
                                       New SQLParam(":locationid", Locationid, OracleDbType.Varchar2, 100)}

            Dim DbExec As New DbExecute
            DbExec.Execute(strSQL, param)
            If DbExec.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3} ", "01", FormID, 3, "1") & DbExec.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            Else
                Return True
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 3, "2") & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return False
    End Function

    ''' <summary>
    ''' On success sets OK and closes the form. On a database error sets Retry before showing the
    ''' message. On an exception only the message is shown and DialogResult is left as it was.
    ''' </summary>
    Private Sub DeleteLocation()
        delResponse = 0

        Try
            strSQL = "delete from lib_location"
            strSQL += " where locationid = :locationid"

            Dim DbExec As New DbExecute
            DbExec.Execute(strSQL, New SQLParam() {New SQLParam(":locationid", Locationid, OracleDbType.Varchar2, 100)})
            If DbExec.GetError <> "" Then
                Me.DialogResult = Windows.Forms.DialogResult.Retry
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3} ", "01", FormID, 4, "1") & DbExec.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                Me.DialogResult = Windows.Forms.DialogResult.OK
                Me.Close()
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 4, "2") & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub


    ''' <summary>
    ''' Takes the largest id other than '99' and adds one. A database error sets result to "-1", so
    ''' the function returns 0. If GetResult itself throws, result keeps "0" and 1 is returned. CInt
    ''' sits outside the Try, so a non-numeric result throws to the caller.
    ''' </summary>
    Private Function genLocationID() As Integer
        Dim result As String = "0"
        Try
            Dim DbExec As New DbExecute
            result = DbExec.GetResult("select max(locationid) from lib_location where locationid <> '99'")
            If DbExec.GetError <> "" Then
                result = "-1"
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 5, "1") & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return CInt(result) + 1
    End Function

    ''' <summary>
    ''' LIKE is given the text unchanged with no wildcards added, so it matches exactly unless the
    ''' user typed % or _. A database error forces "" so the caller treats it as no match.
    ''' </summary>
    Private Function getLocationIDOfName(ByVal locationname As String) As String
        Dim result As String = ""
        Try
            Dim DbExec As New DbExecute
            result = DbExec.GetResult("select locationid from lib_location where locationnamethai like :locationname", New SQLParam() {New SQLParam(":locationname", locationname, OracleDbType.Varchar2, 100)})
            If DbExec.GetError <> "" Then
                result = ""
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 6, "2") & DbExec.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 6, "1") & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return result
    End Function

    ''' <summary>
    ''' Same lookup as getLocationIDOfName, but against locationinitial, with its own error numbers
    ''' 7.x.
    ''' </summary>
    Private Function getLocationIDOfInitial(ByVal locationinitial As String) As String
        Dim result As String = ""
        Try
            Dim DbExec As New DbExecute
            result = DbExec.GetResult("select locationid from lib_location where locationinitial like :locationinitial", New SQLParam() {New SQLParam(":locationinitial", locationinitial, OracleDbType.Varchar2, 100)})
            If DbExec.GetError <> "" Then
                result = ""
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 7, "2") & DbExec.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 7, "1") & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return result
    End Function

    ''' <summary>
    ''' What a click does depends on mode: View creates or restores, Edit updates, Show only closes.
    ''' </summary>
    Private Sub btnSaveLocation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveLocation.Click
        Dim res As Boolean = True
        Dim locationid_ofname As String = ""
        Dim locationid_ofinit As String = ""
        Select Case mode
            Case FormMode.View
                locationid_ofname = getLocationIDOfName(txtLocationName.Text.Trim)
                locationid_ofinit = getLocationIDOfInitial(txtLocationInitial.Text.Trim)
                ' A new location must be saved with status "1". The two lookups above already ran,
                ' so their error messages can appear before this check.
                If cboLocationStatus.SelectedValue.ToString = "0" Then
                    MessageBox.Show("โปรดตั้งค่าสาขาเป็น ใช้งาน", "")
                    cboLocationStatus.[Select]()
                    Return
                End If
                ' A name match takes precedence; the initial is only checked when no row has this
                ' Thai name.
                If locationid_ofname <> "" Then
                    If MessageBox.Show("มีข้อมูลสาขานี้อยู่แล้วต้องการกู้คืนข้อมูลเดิมหรือไม่", "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                        ' CurrentLocation overwrites the fields with the stored row before
                        ' UpdateID, so the update writes back the stored values rather than what
                        ' was typed. The form stays open in Edit mode, and the next click goes
                        ' through the Edit branch.
                        mode = FormMode.Edit
                        Locationid = locationid_ofname
                        CurrentLocation(Locationid)
                        UpdateID()
                    Else
                        ' Declining the restore still inserts a new row under a fresh id beside
                        ' the existing one.
                        If InsertNew() Then
                            Me.DialogResult = Windows.Forms.DialogResult.OK
                            Me.Close()
                        End If
                    End If
                Else
                    ' Same restore-or-insert choice as above, but driven by a match on the
                    ' initial.
                    If locationid_ofinit <> "" Then
                        If MessageBox.Show("มีข้อมูลสาขานี้อยู่แล้วต้องการกู้คืนข้อมูลเดิมหรือไม่", "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                            Locationid = locationid_ofinit
                            mode = FormMode.Edit
                            CurrentLocation(Locationid)
                            UpdateID()
                        Else
                            If InsertNew() Then
                                Me.DialogResult = Windows.Forms.DialogResult.OK
                                Me.Close()
                            End If
                        End If
                    Else
                        If InsertNew() Then
                            Me.DialogResult = Windows.Forms.DialogResult.OK
                            Me.Close()
                        End If
                    End If
                End If

            Case FormMode.Edit
                ' The form closes only when the update succeeds; after a failure it stays open so
                ' the user can correct the fields and retry.
                If UpdateID() Then
                    Me.DialogResult = DialogResult.OK
                    Me.Close()
                End If

            Case FormMode.Show
                Me.DialogResult = DialogResult.OK
                Me.Close()

        End Select
    End Sub

    ''' <summary>
    ''' Fields holding Thai text switch to "T" on focus; txtLocationInitial has no focus handler, so
    ''' the layout stays as it was.
    ''' </summary>
    Private Sub textboxthai_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLocationAddress.GotFocus, txtLocationName.GotFocus
        POMod.ChangeKeyBoard("T")
    End Sub

    ''' <summary>
    ''' The English name, phone and fax fields switch to "E" on focus.
    ''' </summary>
    Private Sub textboxEng_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLocationNameEng.GotFocus, txtLocationPhone.GotFocus, txtLocationFax.GotFocus
        POMod.ChangeKeyBoard("E")
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Setting Cancel closes a form shown with ShowDialog, and the caller sees Cancel.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub
End Class
