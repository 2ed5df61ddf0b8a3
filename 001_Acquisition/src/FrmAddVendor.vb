' Runs a WinForms dialog that enters a new vendor-type record (vendor, publisher, bookshop, donor
' or electronic-database supplier) into LIB_ACQVENDOR. The constructor stores the caller's type
' flags and prepares the province list and layout, and Refresh later turns those flags into ticked
' checkboxes and a window title. btnSave_Click gathers the controls into an
' AcqResourceType.Vendor, runs a fixed chain of checks (some repeating the Leave handlers'
' database lookups), asks for confirmation and passes the object to InsertVendor. InsertVendor
' writes the vendor row and a history row in one locked transaction. The dialog closes with OK
' after a successful save and with Retry on cancel.
Imports Acquisition.AcqResourceType
Imports BelsaVik
Imports BelsaVik.Database
Imports Acquisition.Vendor
Imports Acquisition.AcqClass
Imports ExcelDataReader
Public Class FrmAddVendor
    Inherits _inheritForm

    ''' <summary>
    ''' Forms the second part of every error code this form shows, e.g. "06.&lt;formID&gt;.2.1" for
    ''' a failed insert.
    ''' </summary>
    Private formID As Integer = GlobalVar._FrmAddVendor
    Dim strSQL As String = ""
    Dim _MODE As String = ""
    Dim _VDID As String = ""
    Dim Vendor As Boolean = False
    Dim Publisher As Boolean = False
    Dim BookShop As Boolean = False
    Dim Doner As Boolean = False
    Dim EDB As Boolean = False
    ''' <summary>
    ''' Holds the code from GenVendorCode while ckbAutoVC is ticked; btnSave_Click saves this value
    ''' instead of the textbox text in that case.
    ''' </summary>
    Dim VDCODE As String = ""
    ''' <summary>
    ''' When True, the contact-person name becomes optional: its warning label is hidden and
    ''' btnSave_Click skips its empty check.
    ''' </summary>
    Dim _cash As Boolean
    Dim objSQL As New Vendor
    Dim objClass As New AcqClass
    Dim regEmail As New System.Text.RegularExpressions.Regex("^([a-zA-Z0-9_\-\.]+)@((\[[0-9]{1,3}" & _
         "\.[0-9]{1,3}\.[0-9]{1,3}\.)|(([a-zA-Z0-9\-]+\.)+))([a-zA-Z]{2,4}|[0-9]{1,3})(\]?)$")
    ''' <summary>
    ''' Each flag chooses a preset contact type; several may be True at once. The flags are only
    ''' stored here and shown later by Refresh.
    ''' </summary>
    Sub New(ByVal _vendor As Boolean, ByVal _publisher As Boolean, _
            ByVal _bookshop As Boolean, ByVal _doner As Boolean, _
            ByVal cash As Boolean, ByVal _edb As Boolean)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        _cash = cash
        EDB = _edb
        Vendor = _vendor
        Publisher = _publisher
        BookShop = _bookshop
        Doner = _doner


        ' Binds the province list and reshapes the form before the first address field is given
        ' focus.
        Load_Province()
        If _cash Then
            lblWarnContact.Visible = False
        End If
        txtNameThai.Select()
        ' The currency combo starts on THB, so SelectedItem is set when btnSave_Click reads it,
        ' unless the user clears it.
        cmbCurrency.SelectedItem = "THB"
    End Sub
    ''' <summary>
    ''' Applies the constructor flags. The checks run in a fixed order, so when several flags are
    ''' True every matching box is ticked but the title set last wins: EDB over donor over bookshop
    ''' over publisher over vendor.
    ''' </summary>
    Public Overrides Sub Refresh()
        If Vendor Then
            ckbVendor.Checked = True
            Me.Text = getMessage("เพิ่มข้อมูลตัวแทนจำหน่าย")
        End If

        If Publisher Then
            ckbPublisher.Checked = True
            Me.Text = getMessage("เพิ่มข้อมูลสำนักพิมพ์")
        End If

        If BookShop Then
            ckbBookShop.Checked = True
            Me.Text = getMessage("เพิ่มข้อมูลร้านหนังสือ")
        End If

        If Doner Then
            ckbDoner.Checked = True
            Me.Text = getMessage("เพิ่มข้อมูลแหล่งอภินันทนาการ")
        End If

        If EDB Then
            ckbEDB.Checked = True
            Me.Text = getMessage("เพิ่มข้อมูลตัวแทนจำหน่ายฐานข้อมูลอิเล็กทรอนิกส์")
        End If
    End Sub
    ''' <summary>
    ''' An empty or missing province result leaves the combo unbound, but the layout steps below
    ''' still run.
    ''' </summary>
    Private Sub Load_Province()
        Try
            Dim _pv As New DataTable
            Dim db As New DbExecute
            _pv = db.GetRows(objSQL.QueryProvince)
            If _pv Is Nothing OrElse _pv.Rows.Count = 0 Then
            Else
                cmbProvince.DataSource = _pv
                cmbProvince.DisplayMember = _pv.Columns("PROVNAME").ToString
                cmbProvince.ValueMember = _pv.Columns("PROVID").ToString
                ' Preselects the province whose PROVID is "10", so a value exists even when the
                ' user never touches the combo.
                SelectValue(cmbProvince, "10")
            End If
            ' Collapses four layout rows to zero height. The 150-pixel shrink that follows makes
            ' up for the space they took.
            TableLayoutPanel3.RowStyles(1).Height = 0
            TableLayoutPanel4.RowStyles(4).Height = 0
            TableLayoutPanel4.RowStyles(7).Height = 0
            TableLayoutPanel5.RowStyles(2).Height = 0

            Me.Size = New Size(Me.Size.Width, Me.Size.Height - 150)

            ' Re-centres the smaller form on the screen that holds its current top-left corner.
            ' With integer division, a 1920-wide working area at Left 0 and an 800-wide form give
            ' newX = (1920 - 800) \ 2 = 560.
            Dim workArea = Screen.FromPoint(Me.Location).WorkingArea
            Dim newX = workArea.Left + (workArea.Width - Me.Width) \ 2
            Dim newY = workArea.Top + (workArea.Height - Me.Height) \ 2
            Me.Location = New Point(newX, newY)

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 1, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

    End Sub
    ''' <summary>
    ''' Returns True only after both inserts commit. Any exception rolls both back, shows error
    ''' "06.&lt;formID&gt;.2.1" and returns False. When OpenConn fails nothing runs and the function
    ''' ends with Visual Basic's default result, False.
    ''' </summary>
    Private Function InsertVendor(ByVal _vendor As AcqResourceType.Vendor) As Boolean
        ' Server time is read before the transaction opens and goes into the history row as
        ' CREATETIME.
        Dim DateNow = objClass.GetServerTime
        Dim db As New BelsaVik.Database.DbExecute()
        Dim tempID As String
        If db.OpenConn() Then
            With db.Conn
                Dim cmd As Oracle.ManagedDataAccess.Client.OracleCommand = .CreateCommand
                Dim oTran As Oracle.ManagedDataAccess.Client.OracleTransaction
                ' The vendor row and its history row share this transaction, so a failure in
                ' either leaves neither in the table.
                oTran = db.Conn.BeginTransaction
                cmd.Transaction = oTran
                Try
                    ' The table stays locked until commit or rollback, so saves made at the same
                    ' time run one after another and each computes its own VDID.
                    cmd.CommandText = "LOCK TABLE LIB_ACQVENDOR IN EXCLUSIVE MODE"
                    cmd.ExecuteNonQuery()
                    strSQL = "INSERT INTO LIB_ACQVENDOR(VDID,VDNAMETH, VDNAMEENG, VDADDRTH"
                    strSQL += " ,VDADDRENG, VDPROVINCE, VDCOUNTRY, VDPOSTCODE, VDTEL, VDFAX"
                    strSQL += " , VDUSERNAME, VDPASSWORD, VDLICENSE, VDMAIL, VDREGDATE, VDWEBSITE"
                    strSQL += " , VDCONTACTLANG, VENDORFLAG, PUBLISHERFLAG, DONERFLAG, BOOKSHOPFLAG, VDCODE, VDCONTECTPERSON,VDBLACKLISTFLAG,VDCURRENCY,EDBFLAG)"
                    strSQL += " values("
                    ' The new VDID is the largest existing VDID plus one. nvl turns the MAX of an
                    ' empty table into 0, so the first vendor gets 1. The exclusive lock above
                    ' keeps two sessions from reading the same maximum.
                    strSQL += " (select nvl(max(vdid),0)+1 from lib_acqvendor)"
                    strSQL += ",:vdnameth"
                    strSQL += ",:vdnameeng"
                    strSQL += ",:vdaddrth"
                    strSQL += ",:vdaddreng"
                    strSQL += ",:vdprovince"
                    strSQL += ",:vdcountry"
                    strSQL += ",:vdpostcode"
                    strSQL += ",:vdtel"
                    strSQL += ",:vdfax"
                    strSQL += ",:vdusername"
                    strSQL += ",:vdpassword"
                    strSQL += ",:vdlicense"
                    strSQL += ",:vdmail"
                    strSQL += ",:vdregdate"
                    strSQL += ",:vdwebsite"
                    strSQL += ",:vdcontactlang"
                    strSQL += ",:vendorflag"
                    strSQL += ",:publisherflag"
                    strSQL += ",:donerflag"
                    strSQL += ",:bookshopflag"
                    strSQL += ",:vdcode"
                    ' VDBLACKLISTFLAG is written as the literal 0, so every new vendor starts off
                    ' the blacklist.
                    strSQL += ",:vdcontectperson,0"
                    strSQL += ",:vdcurrency"
                    strSQL += ",:edbflag"
                    ' Oracle's RETURNING clause sends back the VDID it just computed. The history
                    ' row needs that value because nothing in this code knows it in advance.
                    strSQL += ") returning vdid into :tempid"
                    tempID = ""
                    With cmd
                        ' Parameters are added in the order their placeholders appear in strSQL,
                        ' which keeps positional binding correct as well.
                        .Parameters.Clear()
                        AddInParam(cmd, ":vdnameth", _vendor.VDNAMETH)
                        AddInParam(cmd, ":vdnameeng", _vendor.VDNAMEENG)
                        AddInParam(cmd, ":vdaddrth", _vendor.VDADDRTH)
                        AddInParam(cmd, ":vdaddreng", _vendor.VDADDRENG)
                        AddInParam(cmd, ":vdprovince", _vendor.VDPROVINCE)
                        AddInParam(cmd, ":vdcountry", _vendor.VDCOUNTRY)
                        AddInParam(cmd, ":vdpostcode", _vendor.VDPOSTCODE)
                        AddInParam(cmd, ":vdtel", _vendor.VDTEL)
                        AddInParam(cmd, ":vdfax", _vendor.VDFAX)
                        AddInParam(cmd, ":vdusername", _vendor.VDUSERNAME)
                        AddInParam(cmd, ":vdpassword", _vendor.VDPASSWORD)
                        AddInParam(cmd, ":vdlicense", _vendor.VDLICENSE)
                        AddInParam(cmd, ":vdmail", _vendor.VDMAIL)
                        AddInParam(cmd, ":vdregdate", _vendor.VDREGDATE)
                        AddInParam(cmd, ":vdwebsite", _vendor.VDWEBSITE)
                        AddInParam(cmd, ":vdcontactlang", _vendor.VDCONTACTLANG)
                        AddInParam(cmd, ":vendorflag", _vendor.VENDORFLAG)
                        AddInParam(cmd, ":publisherflag", _vendor.PUBLISHERFLAG)
                        AddInParam(cmd, ":donerflag", _vendor.DONERFLAG)
                        AddInParam(cmd, ":bookshopflag", _vendor.BOOKSHOPFLAG)
                        AddInParam(cmd, ":vdcode", _vendor.VDCODE)
                        AddInParam(cmd, ":vdcontectperson", _vendor.VDCONTECTPERSON)
                        AddInParam(cmd, ":vdcurrency", _vendor.VDCURRENCY)
                        AddInParam(cmd, ":edbflag", _vendor.EDBFLAG)
                        ' The output parameter is added last, matching :tempid's place at the end
                        ' of the statement.
                        .Parameters.Add(":tempid", Oracle.ManagedDataAccess.Client.OracleDbType.Int32).Direction = ParameterDirection.ReturnValue
                        .CommandText = strSQL
                        .ExecuteNonQuery()
                        ' ToString turns the returned number into the text that is spliced into
                        ' the history INSERT below.
                        tempID = .Parameters(":tempid").Value.ToString
                    End With
                    'LOGการทำงาน
                    strSQL = "INSERT INTO LIB_ACQVENDORHISTORY(VDID,OFFICERID,CRTYPEID,CREATEDATE,CREATETIME)"
                    ' CRTYPEID 1 marks this history row as a creation. The date comes from the
                    ' vendor's registration date (yyyyMMdd) and the time from the server reading
                    ' taken at the start.
                    strSQL += " VALUES(" & tempID & "" & "," & BelsaVik.Member.Users.UserID & ",1,'" & _vendor.VDREGDATE & "','" & DateNow & "')"
                    cmd.Parameters.Clear()
                    cmd.CommandText = strSQL
                    cmd.ExecuteNonQuery()
                    oTran.Commit()
                    db.CloseConn()
                    Return True
                Catch ex As Exception
                    oTran.Rollback()
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 2, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Return False

                Finally
                    db.CloseConn()
                End Try
            End With
        End If
    End Function
    ''' <summary>
    ''' A Nothing value is sent as DBNull.Value, so fields left unset in the Vendor object are
    ''' stored as NULL rather than causing a binding error.
    ''' </summary>
    Private Shared Sub AddInParam(ByVal cmd As Oracle.ManagedDataAccess.Client.OracleCommand, ByVal name As String, ByVal value As Object)
        cmd.Parameters.Add(name, If(value, DBNull.Value))
    End Sub
    ''' <summary>
    ''' The Vendor object is filled before any check runs, but it reaches the database only when
    ''' every check below passes and the user confirms.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Dim vd As New AcqResourceType.Vendor

        If ckbVendor.Checked Then
            vd.VENDORFLAG = 1
        Else
            vd.VENDORFLAG = 0
        End If
        If ckbPublisher.Checked Then
            vd.PUBLISHERFLAG = 1
        Else
            vd.PUBLISHERFLAG = 0
        End If
        If ckbDoner.Checked Then
            vd.DONERFLAG = 1
        Else
            vd.DONERFLAG = 0
        End If
        If ckbBookShop.Checked Then
            vd.BOOKSHOPFLAG = 1
        Else
            vd.BOOKSHOPFLAG = 0
        End If
        If ckbEDB.Checked Then
            vd.EDBFLAG = 1
        Else
            vd.EDBFLAG = 0
        End If
        vd.VDNAMETH = txtNameThai.Text
        vd.VDNAMEENG = txtNameEng.Text
        vd.VDADDRENG = txtAddExt.Text
        vd.VDADDRTH = txtAddrTH.Text
        ' While auto-code is on, the textbox only shows the "VD******" mask, so the generated code
        ' saved in the VDCODE field is used instead.
        If ckbAutoVC.Checked Then
            vd.VDCODE = VDCODE
        Else
            vd.VDCODE = txtVdcode.Text
        End If
        ' If neither language button is checked, VDCONTACTLANG keeps whatever default the Vendor
        ' type gives it.
        If rdbTH.Checked = True Then
            vd.VDCONTACTLANG = "tha"
        End If
        If rdbEN.Checked = True Then
            vd.VDCONTACTLANG = "eng"
        End If
        vd.VDCONTECTPERSON = txtContectName.Text

        ' An empty contact name is replaced with a fixed Thai placeholder before saving. The
        ' required-name check below looks at the textbox, not at this value.
        If vd.VDCONTECTPERSON = "" Then
            vd.VDCONTECTPERSON = "คุณ"
        End If
        ' Country is always stored empty, even when the foreign-address option is chosen.
        vd.VDCOUNTRY = ""
        vd.VDFAX = txtFax.Text
        vd.VDLICENSE = txtLicense.Text
        vd.VDMAIL = txtEmail.Text
        vd.VDTEL = txtTel.Text
        vd.VDPOSTCODE = txtPostCode.Text
        vd.VDPROVINCE = cmbProvince.SelectedValue.ToString
        ' The registration date is taken from the server as yyyyMMdd text and later reused as
        ' CREATEDATE in the history row.
        vd.VDREGDATE = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd", True)
        vd.VDWEBSITE = txtWebsite.Text
        vd.VDCURRENCY = cmbCurrency.SelectedItem.ToString

        ' The checks run in a fixed order: at least one contact type, a Thai name that is present
        ' and unique, a unique English name, email format, a contact name unless _cash, a unique
        ' and non-empty vendor code, a five-digit postcode if one is given, then confirmation. The
        ' first failure shows a message, moves focus and stops.
        If ckbVendor.Checked = False And ckbPublisher.Checked = False _
            And ckbDoner.Checked = False And ckbBookShop.Checked = False And ckbEDB.Checked = False Then

            MessageBox.Show(getMessage("เลือกประเภทการติดต่ออย่างน้อย 1 ประเภท"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ckbVendor.Focus()

        Else
            If txtNameThai.TextLength = 0 Then
                MessageBox.Show(getMessage("โปรดระบุชื่อ (ภาษาไทย)"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                txtNameThai.Select()
            Else
                ' Both duplicate lookups run again here even though the Leave handlers already ran
                ' them, because the user can click Save without leaving the field.
                If objSQL.Check_VendorRepeat("vdnameth", objClass.ReTextToInsert(txtNameThai.Text)) Then
                    MessageBox.Show(getMessage("ชื่อ(ภาษาไทย) ซ้ำ"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    txtNameThai.Focus()
                    Exit Sub
                Else
                    If objSQL.Check_VendorRepeat("vdnameeng", objClass.ReTextToInsert(txtNameEng.Text)) Then
                        MessageBox.Show(getMessage("ชื่อ(ภาษาอังกฤษ) ซ้ำ"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        txtNameEng.Focus()
                        Exit Sub
                    Else
                        If vd.VDMAIL <> "" Then
                            If regEmail.IsMatch(vd.VDMAIL) = False Then
                                MessageBox.Show(getMessage("รูปแบบ {0} ไม่ถูกต้อง", vd.VDMAIL))
                                txtEmail.Select()
                                Exit Sub
                            End If
                        End If
                        If _cash Then
                        Else
                            If txtContectName.TextLength = 0 Then
                                MessageBox.Show(getMessage("โปรดระบุชื่อผู้ติดต่อ"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                txtContectName.Select()
                                Exit Sub
                            End If
                        End If

                        ' The duplicate lookup uses the textbox text. When auto-code is on, that
                        ' text is the "VD******" mask, not the generated code.
                        If objSQL.Check_VendorRepeat("vdcode", objClass.ReTextToInsert(txtVdcode.Text)) Then
                            MessageBox.Show(getMessage("Vendor Code ซ้ำ"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            txtVdcode.Focus()
                            Exit Sub
                        Else
                            ' When auto-code is on, the mask text has length 8, so this check
                            ' always passes in that mode.
                            If txtVdcode.TextLength = 0 Then
                                MessageBox.Show(getMessage("โปรดระบุ Vendor Code"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                txtVdcode.Select()
                            Else
                                If txtPostCode.TextLength > 0 Then
                                    If txtPostCode.TextLength <> 5 Then
                                        MessageBox.Show(getMessage("โปรดกรอกรหัสไปรษณีย์ให้ถูกต้อง"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                        txtPostCode.Select()
                                        Exit Sub
                                    End If
                                End If

                                If MessageBox.Show(getMessage("ยืนยันการบันทึกข้อมูลหรือไม่"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                                    ' The cursor is reset after the insert whether it succeeds or
                                    ' fails. On success the form is already closing.
                                    Me.Cursor = Cursors.WaitCursor
                                    If InsertVendor(vd) Then
                                        MessageBox.Show(getMessage("บันทึกข้อมูลเรียบร้อยแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                        Me.DialogResult = Windows.Forms.DialogResult.OK
                                        Me.Close()
                                    End If
                                    Me.Cursor = Cursors.Default
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' A code is generated each time the box is ticked, not at save time, and is kept in VDCODE.
    ''' Unticking clears both the textbox and VDCODE, so the user must type a code.
    ''' </summary>
    Private Sub ckbAutoVC_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckbAutoVC.CheckedChanged
        ' ตรวจสอบ checkbox ว่าติ๊กถูกหรือไม่
        If ckbAutoVC.Checked = True Then
            VDCODE = objSQL.GenVendorCode()

            txtVdcode.Enabled = False
            txtVdcode.ReadOnly = True
            txtVdcode.Text = "VD******"
            txtVdcode.BackColor = SystemColors.Control
        Else
            txtVdcode.Text = ""
            VDCODE = txtVdcode.Text

            txtVdcode.Enabled = True
            txtVdcode.ReadOnly = False
            txtVdcode.BackColor = SystemColors.Window
        End If

    End Sub

    ''' <summary>
    ''' Thai-address mode: the Thai address, province and postcode fields are enabled and the
    ''' foreign-address box is disabled. Disabled fields keep their text and are still saved.
    ''' </summary>
    Private Sub rdbInAddr_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbInAddr.CheckedChanged
        txtAddrTH.Enabled = True
        cmbProvince.Enabled = True
        txtPostCode.Enabled = True
        txtAddExt.Enabled = False

        txtAddrTH.BackColor = SystemColors.Window
        txtPostCode.BackColor = SystemColors.Window
        txtAddExt.BackColor = SystemColors.Control
    End Sub

    ''' <summary>
    ''' The reverse of the Thai-address mode. The province combo is disabled but btnSave_Click still
    ''' reads its selected value.
    ''' </summary>
    Private Sub rdbExAddr_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbExAddr.CheckedChanged
        txtAddrTH.Enabled = False
        cmbProvince.Enabled = False
        txtPostCode.Enabled = False
        txtAddExt.Enabled = True

        txtAddrTH.BackColor = SystemColors.Control
        txtPostCode.BackColor = SystemColors.Control
        txtAddExt.BackColor = SystemColors.Window
    End Sub

    ''' <summary>
    ''' The lookup runs only for a non-blank name. Focus is restored through BeginInvoke so that
    ''' Select runs after the current focus change ends, instead of being undone by it.
    ''' </summary>
    Private Sub txtNameThai_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNameThai.Leave
        If txtNameThai.Text.Trim <> ("") And objSQL.Check_VendorRepeat("vdnameth", objClass.ReTextToInsert(txtNameThai.Text)) Then
            MessageBox.Show(getMessage("ชื่อ(ภาษาไทย) ซ้ำ"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            BeginInvoke(New MethodInvoker(AddressOf txtNameThai.Select))
        Else
        End If
    End Sub

    ''' <summary>
    ''' Same pattern as the Thai-name check: skip blank input, and queue the reselect until after
    ''' the focus change.
    ''' </summary>
    Private Sub txtNameEng_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNameEng.Leave
        If txtNameEng.Text.Trim <> "" And objSQL.Check_VendorRepeat("vdnameeng", objClass.ReTextToInsert(txtNameEng.Text)) Then
            MessageBox.Show(getMessage("ชื่อ(ภาษาอังกฤษ) ซ้ำ"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            BeginInvoke(New MethodInvoker(AddressOf txtNameEng.Select))
        Else

        End If
    End Sub

    ''' <summary>
    ''' Unlike the name handlers, this lookup also runs for a blank or masked code; the result
    ''' depends on what Check_VendorRepeat returns for that text.
    ''' </summary>
    Private Sub txtVdcode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtVdcode.Leave
        If objSQL.Check_VendorRepeat("vdcode", objClass.ReTextToInsert(txtVdcode.Text)) Then
            MessageBox.Show(getMessage("Vendor Code ซ้ำ"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            BeginInvoke(New MethodInvoker(AddressOf txtVdcode.Select))
        Else

        End If
    End Sub

    ''' <summary>
    ''' Opens the clicked link with the shell's default handler for that link.
    ''' </summary>
    Private Sub txtWebsite_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkClickedEventArgs) Handles txtWebsite.LinkClicked
        System.Diagnostics.Process.Start(e.LinkText)
    End Sub

    ''' <summary>
    ''' Retry, not Cancel, lets the caller tell an aborted dialog from the OK set after a successful
    ''' save.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Retry
        Me.Close()
    End Sub


    ''' <summary>
    ''' Allows only digits in the postcode field. Codes 0–31 (such as Backspace, 8) and 127 pass
    ''' through so that editing keys still work. Pasted text bypasses this filter, and the length
    ''' checks catch only the count of characters.
    ''' </summary>
    Private Sub txtPostCode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPostCode.KeyPress
        Select Case Asc(e.KeyChar)
            Case 0 To 31
            Case 48 To 57
            Case 127
            Case Else
                ' Disable any other key.
                e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' Checks on leaving the field with objClass.Check_EmailFormat. btnSave_Click checks again with
    ''' regEmail, so an address must satisfy both to be saved without a warning.
    ''' </summary>
    Private Sub txtEmail_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEmail.Leave
        If txtEmail.TextLength > 0 Then
            If Not objClass.Check_EmailFormat(txtEmail.Text) Then
                MessageBox.Show(getMessage("โปรดกรอกอีเมลให้ถูกต้อง"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                BeginInvoke(New MethodInvoker(AddressOf txtEmail.Select))
            Else

            End If
        End If
    End Sub

    ''' <summary>
    ''' Any non-empty postcode must be exactly five characters. An empty postcode is allowed, and
    ''' btnSave_Click applies the same rule.
    ''' </summary>
    Private Sub txtPostCode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPostCode.Leave
        If txtPostCode.TextLength > 0 Then
            If txtPostCode.TextLength <> 5 Then
                MessageBox.Show(getMessage("โปรดกรอกรหัสไปรษณีย์ให้ถูกต้อง"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                BeginInvoke(New MethodInvoker(AddressOf txtPostCode.Select))
            Else

            End If
        End If
    End Sub
End Class
