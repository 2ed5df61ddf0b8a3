Imports System.Globalization
Imports Oracle.ManagedDataAccess.Client
Imports BelsaVik.Database
Imports BelsaVik.Dates
Imports BelsaVik.Member

Public Class DlgRegister
#Region "Constructor"
    ''' <summary>
    ''' Chooses the captions, the validation messages, and which save routine btnSave calls.
    ''' </summary>
    Enum Type
        register
        extend
    End Enum
    Dim formId As Integer = Global.Acquisition.GlobalVar._DlgRegister
    Dim strSQL As String = ""
    Dim objResource As New Resource
    Dim objPolicy As New Policy
    Dim objVendor As New Vendor
    Dim objClass As New AcqClass
    Dim objAcqSrl As New AcqSerialClass
    Private _RegID As String = ""
    Private _AcqBibid As String = ""
    Private _Mode As Type
    Private _locationid As String = ""
    Public Sub New(ByVal mode As Type, ByVal regid As String, ByVal acqbibid As String, title As String, issn As String, locationid As String)

        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        _Mode = mode
        _RegID = regid
        _AcqBibid = acqbibid
        txtTitle.Text = title
        txtIssn.Text = issn
        _locationid = locationid
        ' The lists must be bound before LoadRegDetail runs, because it selects items by value.
        Load_location()
        Load_PayType()
        Load_Vendor()
        LoadAcqType()
        ' Focus starts on the start issue field.
        txtStartIssue.Select()
        If mode = Type.register Then
            Me.Text = getMessage("บันทึกข้อมูลการสมัครสมาชิก")
            GroupBox1.Text = getMessage("ข้อมูลการสมัครสมาชิก")
            lblStartyear.Text = getMessage("ปีที่สมัครสมาชิก")
            lblNumyear.Text = getMessage("จำนวนปีที่สมัครสมาชิก")
        End If
        If mode = Type.extend Then
            Me.Text = getMessage("บันทึกข้อมูลการต่ออายุ")
            GroupBox1.Text = getMessage("ข้อมูลการต่ออายุ")
            lblStartyear.Text = getMessage("ปีที่ต่ออายุ")
            lblNumyear.Text = getMessage("จำนวนปีที่ต่ออายุ")
            Call LoadRegDetail()
        End If
    End Sub
#End Region
#Region "LoadData"
    ''' <summary>
    ''' Extend mode only. It overwrites the defaults the loaders chose with values from the existing
    ''' registration row. It must run after the list loaders, otherwise SelectedValue has no bound
    ''' items to match.
    ''' </summary>
    Private Sub LoadRegDetail()
        Try
            Dim dbExec As New DbExecute
            Dim dt As New DataTable
            strSQL = "select * from lib_acqsrlregister where regid=:p_regid"
            If Not dbExec.OpenConn(Nothing) Then
                Exit Sub
            End If
            Try
                Using cmd As OracleCommand = dbExec.Conn.CreateCommand
                    cmd.BindByName = True
                    cmd.CommandText = strSQL
                    cmd.Parameters.Add("p_regid", _RegID)
                    Using da As New OracleDataAdapter(cmd)
                        da.Fill(dt)
                    End Using
                End Using
            Finally
                dbExec.CloseConn(Nothing)
            End Try
            ' If the regid has no row, the defaults from the loaders stay in place.
            If dt Is Nothing OrElse dt.Rows.Count = 0 Then
                Exit Sub
            End If
            For Each dr As DataRow In dt.Rows
                ' The stored location replaces the location passed to the constructor.
                SelectValue(cmbLocation, dr("locationid").ToString)
                SelectValue(cmbVendor, dr("vdid").ToString)
                txtPayDetail.Text = dr("paydetail").ToString
                If IsDBNull(dr("paytypeid").ToString) Or dr("paytypeid").ToString = "" Then
                    ' An empty stored value falls back to the first list item. For acquisition
                    ' method that differs from the "p" default set in LoadAcqType.
                    cmbPayType.SelectedIndex = 0
                Else
                    SelectValue(cmbPayType, dr("paytypeid").ToString)
                End If
                If IsDBNull(dr("ACQMETHOD").ToString) Or dr("ACQMETHOD").ToString = "" Then
                    cmbAcqType.SelectedIndex = 0
                Else
                    SelectValue(cmbAcqType, dr("ACQMETHOD").ToString)
                End If
            Next
        Catch ex As Exception
            ' Error captions follow "06.formId.section.1". Each method uses its own section
            ' number, here 1, so a reported code identifies the failing step.
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}",
                 "06", formId, 1, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
    Private Sub Load_location()
        Try
            Dim dt As New DataTable
            strSQL = objPolicy.Location

            Dim drNew As DataRow
            Dim dbExe As New DbExecute
            dt = dbExe.GetRows(strSQL)
            If dt Is Nothing OrElse dt.Rows.Count = 0 Then
                Exit Sub
            End If
            drNew = dt.NewRow()
            ' The extra "9999" entry is appended after the query rows and is added only when the
            ' query returned rows. If the query returns none, the combo stays unbound.
            drNew("LOCATIONID") = "9999"
            drNew("LOCATIONNAME") = getMessage("[ทั้งหมด]")
            dt.Rows.Add(drNew)
            cmbLocation.DataSource = dt
            cmbLocation.DisplayMember = dt.Columns("LOCATIONNAME").ToString
            cmbLocation.ValueMember = dt.Columns("LOCATIONID").ToString
            ' Preselects the location passed by the caller. In extend mode LoadRegDetail replaces
            ' this selection.
            SelectValue(cmbLocation, _locationid)
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}",
                 "06", formId, 2, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
    Private Sub Load_PayType()
        Try
            Dim dt As New DataTable
            dt = objAcqSrl.QueryPayType
            If dt Is Nothing OrElse dt.Rows.Count = 0 Then
                Exit Sub
            End If
            cmbPayType.DataSource = dt
            cmbPayType.DisplayMember = dt.Columns("paytypename").ToString
            cmbPayType.ValueMember = dt.Columns("paytypeid").ToString
            ' The default pay type is the item whose paytypeid is "0".
            SelectValue(cmbPayType, "0")

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}",
                    "06", formId, 3, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
    ''' <summary>
    ''' This also runs again after a vendor is added. Rebinding resets the selection to the first
    ''' vendor, not the one just added.
    ''' </summary>
    Private Sub Load_Vendor()
        Try
            Dim dt As New DataTable
            strSQL = objVendor.QueryVendor("", "", "", "")
            Dim dbExe As New DbExecute
            dt = dbExe.GetRows(strSQL)

            If dt Is Nothing OrElse dt.Rows.Count = 0 Then
                Exit Sub
            End If
            cmbVendor.DataSource = dt
            cmbVendor.DisplayMember = dt.Columns("VDNAME").ToString
            cmbVendor.ValueMember = dt.Columns("VDID").ToString
            cmbVendor.SelectedIndex = 0
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}",
                    "06", formId, 4, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
#End Region
#Region "Save"
    ''' <summary>
    ''' Extend-mode save. It differs from Insert_Register in three ways: it also sets isfirstregis
    ''' to 2, it writes processid 904 instead of 900, and it reports errors with section 5.
    ''' </summary>
    Private Function Insert_Extend() As Boolean
        Dim serverTime As String = DateTime.GetServerDateTime("yyyyMMdd", True)
        Dim dbExec As New DbExecute
        With dbExec
            ' If the connection cannot be opened, nothing is written, no message is shown, and the
            ' function returns its default of False.
            If .OpenConn(Nothing) Then
                Dim cmd As OracleCommand = dbExec.Conn.CreateCommand
                'Start a local transaction
                Dim objTrans As OracleTransaction = dbExec.Conn.BeginTransaction()
                'Assign transaction object for a pending local transaction
                cmd.Transaction = objTrans

                Try
                    cmd.BindByName = True
                    strSQL = "update lib_acqsrlregister set "
                    strSQL &= " startyear=:p_startyear"
                    strSQL &= ",numyear=:p_numyear"
                    strSQL &= ",startissue=:p_startissue"
                    strSQL &= ",fee=:p_fee"
                    strSQL &= ",officerid=:p_officerid"
                    strSQL &= ",lastupdate=:p_lastupdate"
                    strSQL &= ",paytypeid=:p_paytypeid"
                    strSQL &= ",paydetail=:p_paydetail"
                    strSQL &= ",payamount=:p_payamount"
                    strSQL &= ",payfee=:p_payfee"
                    strSQL &= ",paydate=:p_paydate"
                    strSQL &= ",vdid=:p_vdid"
                    strSQL &= ",note=:p_note"
                    strSQL &= ",acqmethod=:p_acqmethod"
                    strSQL &= ",isfirstregis=2"
                    strSQL &= " where regid=:p_regid and acqbibid=:p_acqbibid"
                    cmd.CommandText = strSQL
                    cmd.Parameters.Add("p_startyear", txtYear.Text)
                    ' CDec throws on an empty or non-numeric value. The Catch then rolls back and
                    ' shows the message, so nothing is written.
                    cmd.Parameters.Add("p_numyear", CDec(txtNoYear.Text))
                    cmd.Parameters.Add("p_startissue", txtStartIssue.Text)
                    ' The Leave handlers format amounts with thousands separators, so commas must
                    ' be stripped before conversion. For example, "1,234.50" becomes "1234.50",
                    ' which converts to 1234.5.
                    cmd.Parameters.Add("p_fee", CDec(Replace(txtFee.Text, ",", "")))
                    cmd.Parameters.Add("p_officerid", Users.UserID)
                    ' lastupdate comes from the server clock, but paydate comes from the local
                    ' picker. Both are stored as yyyyMMdd strings.
                    cmd.Parameters.Add("p_lastupdate", serverTime)
                    cmd.Parameters.Add("p_paytypeid", cmbPayType.SelectedValue.ToString)
                    cmd.Parameters.Add("p_paydetail", txtPayDetail.Text)
                    cmd.Parameters.Add("p_payamount", CDec(Replace(txtPayAmount.Text, ",", "")))
                    cmd.Parameters.Add("p_payfee", CDec(Replace(txtPayFee.Text, ",", "")))
                    cmd.Parameters.Add("p_paydate", dtpPayDate.Value.ToString("yyyyMMdd"))
                    cmd.Parameters.Add("p_vdid", cmbVendor.SelectedValue.ToString)
                    cmd.Parameters.Add("p_note", txtNote.Text)
                    cmd.Parameters.Add("p_acqmethod", cmbAcqType.SelectedValue.ToString)
                    cmd.Parameters.Add("p_regid", _RegID)
                    cmd.Parameters.Add("p_acqbibid", _AcqBibid)
                    cmd.ExecuteNonQuery()

                    cmd.Parameters.Clear()
                    strSQL = "update lib_acqitem set"
                    strSQL &= " vdid=:p_vdid"
                    strSQL &= " ,processid=904"
                    strSQL &= " ,srlstatus=1"
                    ' This touches every lib_acqitem row with this acqbibid, not just one item.
                    strSQL &= " where acqbibid=:p_acqbibid"
                    cmd.CommandText = strSQL
                    cmd.Parameters.Add("p_vdid", cmbVendor.SelectedValue.ToString)
                    cmd.Parameters.Add("p_acqbibid", _AcqBibid)
                    cmd.ExecuteNonQuery()

                    'Commit the transaction
                    objTrans.Commit()
                    .CloseConn(Nothing)
                    Return True
                Catch ex As Exception
                    objTrans.Rollback()
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}",
                      "06", formId, 5, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Return False
                Finally
                    dbExec.CloseConn(Nothing)
                End Try
            End If
        End With
    End Function
    ''' <summary>
    ''' Register-mode save. It uses the same two-step transaction as Insert_Extend, writes processid
    ''' 900, and reports errors with section 6.
    ''' </summary>
    Private Function Insert_Register() As Boolean
        Dim serverTime As String = DateTime.GetServerDateTime("yyyyMMdd", True)
        Dim dbExec As New DbExecute
        With dbExec
            If .OpenConn(Nothing) Then
                Dim cmd As OracleCommand = dbExec.Conn.CreateCommand
                'Start a local transaction
                Dim objTrans As OracleTransaction = dbExec.Conn.BeginTransaction()
                'Assign transaction object for a pending local transaction
                cmd.Transaction = objTrans
                Try
                    cmd.BindByName = True
                    strSQL = "update lib_acqsrlregister set "
                    strSQL &= " startyear=:p_startyear"
                    strSQL &= ",numyear=:p_numyear"
                    strSQL &= ",startissue=:p_startissue"
                    strSQL &= ",fee=:p_fee"
                    strSQL &= ",officerid=:p_officerid"
                    strSQL &= ",lastupdate=:p_lastupdate"
                    strSQL &= ",paytypeid=:p_paytypeid"
                    strSQL &= ",paydetail=:p_paydetail"
                    strSQL &= ",payamount=:p_payamount"
                    strSQL &= ",payfee=:p_payfee"
                    strSQL &= ",paydate=:p_paydate"
                    strSQL &= ",vdid=:p_vdid"
                    strSQL &= ",note=:p_note"
                    strSQL &= ",acqmethod=:p_acqmethod"
                    strSQL &= " where regid=:p_regid and acqbibid=:p_acqbibid"
                    cmd.CommandText = strSQL
                    cmd.Parameters.Add("p_startyear", txtYear.Text)
                    cmd.Parameters.Add("p_numyear", CDec(txtNoYear.Text))
                    cmd.Parameters.Add("p_startissue", txtStartIssue.Text)
                    cmd.Parameters.Add("p_fee", CDec(Replace(txtFee.Text, ",", "")))
                    cmd.Parameters.Add("p_officerid", Users.UserID)
                    cmd.Parameters.Add("p_lastupdate", serverTime)
                    cmd.Parameters.Add("p_paytypeid", cmbPayType.SelectedValue.ToString)
                    cmd.Parameters.Add("p_paydetail", txtPayDetail.Text)
                    cmd.Parameters.Add("p_payamount", CDec(Replace(txtPayAmount.Text, ",", "")))
                    cmd.Parameters.Add("p_payfee", CDec(Replace(txtPayFee.Text, ",", "")))
                    cmd.Parameters.Add("p_paydate", dtpPayDate.Value.ToString("yyyyMMdd"))
                    cmd.Parameters.Add("p_vdid", cmbVendor.SelectedValue.ToString)
                    cmd.Parameters.Add("p_note", txtNote.Text)
                    cmd.Parameters.Add("p_acqmethod", cmbAcqType.SelectedValue.ToString)
                    cmd.Parameters.Add("p_regid", _RegID)
                    cmd.Parameters.Add("p_acqbibid", _AcqBibid)
                    cmd.ExecuteNonQuery()

                    cmd.Parameters.Clear()
                    strSQL = "update lib_acqitem set"
                    strSQL &= " vdid=:p_vdid"
                    strSQL &= " ,processid=900"
                    strSQL &= " ,SRLSTATUS=1"
                    strSQL &= " where acqbibid=:p_acqbibid"
                    cmd.CommandText = strSQL
                    cmd.Parameters.Add("p_vdid", cmbVendor.SelectedValue.ToString)
                    cmd.Parameters.Add("p_acqbibid", _AcqBibid)
                    cmd.ExecuteNonQuery()

                    'Commit the transaction
                    objTrans.Commit()
                    .CloseConn(Nothing)
                    Return True
                Catch ex As Exception
                    objTrans.Rollback()
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}",
                    "06", formId, 6, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Return False
                Finally
                    dbExec.CloseConn(Nothing)
                End Try
            End If
        End With
    End Function

#End Region
#Region "VendorCtrl"
    ''' <summary>
    ''' The codes are fixed here, and only the code, not the description, is saved in acqmethod.
    ''' </summary>
    Private Sub LoadAcqType()
        Try
            Dim dt As New DataTable
            dt.Columns.Add("acqid", GetType(String))
            dt.Columns.Add("acqmethod", GetType(String))
            dt.Rows.Add("c", "c -Cooperative Or consortial purchase")
            dt.Rows.Add("d", "d -Deposit")
            dt.Rows.Add("e", "e -Exchange")
            dt.Rows.Add("f", "f -Free")
            dt.Rows.Add("g", "g -Gift")
            dt.Rows.Add("l", "l -Legal deposit")
            dt.Rows.Add("m", "m -Membership")
            dt.Rows.Add("n", "n -Non - Library purchase")
            dt.Rows.Add("p", "p -Purchase")
            dt.Rows.Add("q", "q -Lease")
            dt.Rows.Add("u", "u -Unknown")
            dt.Rows.Add("z", "z-Other method of acquisition")

            cmbAcqType.DataSource = dt
            cmbAcqType.DisplayMember = dt.Columns("acqmethod").ToString
            cmbAcqType.ValueMember = dt.Columns("acqid").ToString
            ' New registrations default to "p".
            SelectValue(cmbAcqType, "p")
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}",
                "06", formId, 7, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Sub btnAddVendor_Click(sender As Object, e As EventArgs) Handles btnAddVendor.Click
        ' The vendor list is reloaded only when the add dialog returns OK.
        Dim dlgVendor As New FrmAddVendor(True, False, False, False, False, False)
        If dlgVendor.ShowDialog = DialogResult.OK Then
            Call Load_Vendor()
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Only the start year and the number of years are checked for being empty. The other numeric
    ''' fields rely on the Leave handlers, and any remaining conversion failure is caught inside the
    ''' save routine.
    ''' </summary>
    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        If _Mode = Type.register Then
            If txtYear.Text.Trim = "" Then
                MessageBox.Show(getMessage("โปรดระบุปีที่สมัครสมาชิก"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
            If txtNoYear.Text.Trim = "" Then
                MessageBox.Show(getMessage("โปรดระบุจำนวนปีที่สมัครสมาชิก"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
            If MessageBox.Show(getMessage("ยืนยันการบันทึกข้อมูลการสมัครสมาชิกวารสารหรือไม่"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                If Insert_Register() Then
                    MessageBox.Show(getMessage("บันทึกข้อมูลเรียบร้อยแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    ' The dialog closes with OK only after a successful commit. On failure it
                    ' stays open so the entries can be corrected.
                    Me.DialogResult = DialogResult.OK
                    Me.Close()
                End If
            End If
        End If
        If _Mode = Type.extend Then
            If txtYear.Text.Trim = "" Then
                MessageBox.Show(getMessage("โปรดระบุปีที่ต่ออายุ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
            If txtNoYear.Text.Trim = "" Then
                MessageBox.Show(getMessage("โปรดระบุจำนวนปีที่ต่ออายุ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
            If MessageBox.Show(getMessage("ยืนยันการบันทึกข้อมูลการต่ออายุวารสารหรือไม่"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                If Insert_Extend() Then
                    MessageBox.Show(getMessage("บันทึกข้อมูลเรียบร้อยแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Me.DialogResult = DialogResult.OK
                    Me.Close()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' When focus leaves the field, a blank entry becomes "0.00" and a numeric entry is
    ''' reformatted. For example, "1234.5" becomes "1,234.50". A non-numeric entry is cleared and
    ''' left empty.
    ''' </summary>
    Private Sub txtPayAmount_Leave(sender As Object, e As EventArgs) Handles txtPayAmount.Leave
        If Replace(txtPayAmount.Text, ",", "") = "" Then
            txtPayAmount.Text = "0.00"
        Else
            If IsNumeric(txtPayAmount.Text) Then
                txtPayAmount.Text = CDbl(txtPayAmount.Text).ToString("#,##0.00")
            Else
                MessageBox.Show(getMessage("ระบุจำนวนเงินเป็นตัวเลข"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                txtPayAmount.Clear()
            End If
        End If
    End Sub
    Private Sub txtFee_Leave(sender As Object, e As EventArgs) Handles txtFee.Leave
        If Replace(txtFee.Text, ",", "") = "" Then
            txtFee.Text = "0.00"
        Else
            If IsNumeric(txtFee.Text) Then
                txtFee.Text = CDbl(txtFee.Text).ToString("#,##0.00")
            Else
                MessageBox.Show(getMessage("ระบุจำนวนเงินเป็นตัวเลข"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                txtFee.Clear()
            End If
        End If
    End Sub
    Private Sub txtPayFee_Leave(sender As Object, e As EventArgs) Handles txtPayFee.Leave
        If Replace(txtPayFee.Text, ",", "") = "" Then
            txtPayFee.Text = "0.00"
        Else
            If IsNumeric(txtPayFee.Text) Then
                txtPayFee.Text = CDbl(txtPayFee.Text).ToString("#,##0.00")
            Else
                MessageBox.Show(getMessage("ระบุจำนวนเงินเป็นตัวเลข"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                txtPayFee.Clear()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Allows control characters (0-31, which include backspace), comma (44), period (46), digits
    ''' (48-57) and delete (127). Every other key is swallowed. Pasted text is not filtered.
    ''' </summary>
    Private Sub txtFee_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtFee.KeyPress
        Dim key As Integer = Asc(e.KeyChar)
        If key >= 0 AndAlso key <= 31 Then Exit Sub
        If key = 44 Then Exit Sub
        If key = 46 Then Exit Sub
        If key >= 48 AndAlso key <= 57 Then Exit Sub
        If key = 127 Then Exit Sub
        e.Handled = True
    End Sub
    Private Sub txtPayAmount_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtPayAmount.KeyPress
        Dim key As Integer = Asc(e.KeyChar)
        If key >= 0 AndAlso key <= 31 Then Exit Sub
        If key = 44 Then Exit Sub
        If key = 46 Then Exit Sub
        If key >= 48 AndAlso key <= 57 Then Exit Sub
        If key = 127 Then Exit Sub
        e.Handled = True
    End Sub

    Private Sub txtPayFee_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtPayFee.KeyPress
        Dim key As Integer = Asc(e.KeyChar)
        If key >= 0 AndAlso key <= 31 Then Exit Sub
        If key = 44 Then Exit Sub
        If key = 46 Then Exit Sub
        If key >= 48 AndAlso key <= 57 Then Exit Sub
        If key = 127 Then Exit Sub
        e.Handled = True
    End Sub
    ''' <summary>
    ''' Same filter as the amount fields, but without comma and period, so only whole numbers can be
    ''' typed.
    ''' </summary>
    Private Sub txtYear_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtYear.KeyPress
        Dim key As Integer = Asc(e.KeyChar)
        If key >= 0 AndAlso key <= 31 Then Exit Sub
        If key >= 48 AndAlso key <= 57 Then Exit Sub
        If key = 127 Then Exit Sub
        e.Handled = True
    End Sub

    Private Sub txtNoYear_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtNoYear.KeyPress
        Dim key As Integer = Asc(e.KeyChar)
        If key >= 0 AndAlso key <= 31 Then Exit Sub
        If key >= 48 AndAlso key <= 57 Then Exit Sub
        If key = 127 Then Exit Sub
        e.Handled = True
    End Sub
    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        ' Cancel returns Retry, not Cancel. Callers checking for OK treat it as not saved.
        Me.DialogResult = DialogResult.Retry
        Me.Close()
    End Sub

    Private Sub btnRate_Click(sender As Object, e As EventArgs) Handles btnRate.Click
        Dim frm As New DlgCurrency()
        If frm.ShowDialog = DialogResult.OK Then
            ' A zero rate result leaves the current fee unchanged.
            If frm._Currency = 0.0 Then

            Else
                ' The converted amount is formatted the same way as the Leave handlers format it,
                ' so the comma stripping on save applies to it as well.
                txtFee.Text = CStr(CDbl(frm._Currency).ToString("#,##0.00"))
            End If
        End If
    End Sub

    Private Sub btnRate_MouseHover(sender As Object, e As EventArgs) Handles btnRate.MouseHover
        ToolTip1.Show("Exchange Rate", btnRate)
    End Sub
End Class
