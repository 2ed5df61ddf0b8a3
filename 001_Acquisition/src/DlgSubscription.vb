' Shows a dialog that records a journal subscription for a bibliographic record handed in by the
' caller, writing acquisition rows to an Oracle database. The caller passes the record's details
' to getForm. getForm stores them in the private fields, fills the location and vendor combos and
' the title and ISSN boxes, and returns the form to be shown. On save, the inputs are checked and
' SaveMember runs one transaction. If no lib_acqbib row exists yet for the bib id, SaveMember
' first calls Insert_AcqItem, which commits its own rows on a separate connection. The stored
' fields are the only state carried from getForm to the save path, so getForm must run before the
' form is used.
Imports BelsaVik.Database
Imports Oracle.ManagedDataAccess.Client

Public Class DlgSubscription
    Implements BelsaVik.ItfSrlSubscription

#Region "Global Variable"
    ''' <summary>
    ''' Screen number used as the second part of every error code this form shows, so SaveMember,
    ''' for example, reports 06.&lt;formId&gt;.2.1.
    ''' </summary>
    Private formId As Integer = GlobalVar._DlgSubscription
    ''' <summary>
    ''' Shared scratch buffer for SQL text. Each method overwrites it before use, so its value
    ''' between calls carries no meaning.
    ''' </summary>
    Private strSQL As String = ""

    ''' <summary>
    ''' Helper objects that supply SQL or lookups: objPolicy gives the location query, objVendor the
    ''' vendor query, objresource the resource-history insert, and objClass the officer-to-member
    ''' lookup.
    ''' </summary>
    Private objClass As New AcqClass
    Private objPolicy As New Policy
    Private objVendor As New Vendor
    Private objresource As New Resource
    Private objItem As New AcqMgnItem

    ''' <summary>
    ''' Values handed in by getForm. _bibid keys every lib_acqbib lookup, and _title, _issn, _lang
    ''' and _freq are written by Insert_AcqItem. _locationid picks the starting location and the
    ''' location of a newly created item.
    ''' </summary>
    Private _bibid As String = ""
    Private _holdingid As String = ""
    Private _locationid As Integer = 0
    Private _title As String = ""
    Private _issn As String = ""
    Private _lang As String = ""
    Private _freq As String = ""
#End Region

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' Must be called before the form is shown. It copies the arguments into the fields, loads
    ''' locations, then vendors, then details, and returns this same instance.
    ''' </summary>
    Public Function getForm(ByVal bibID As String, ByVal holdingID As String, ByVal locationid As Integer, ByVal title As String, ByVal issn As String, ByVal lang As String, ByVal freq As String) As System.Windows.Forms.Form Implements BelsaVik.ItfSrlSubscription.getForm
        _bibid = bibID : _locationid = locationid : _holdingid = holdingID
        _title = title : _issn = issn : _lang = lang : _freq = freq

        Load_location()
        Load_Vendor()
        Load_Detail()

        Return Me
    End Function

#Region "Load Data"
#Region "Load_location"
    ''' <summary>
    ''' Fills cmbMLocation from the location query, showing LOCATIONNAME and storing LOCATIONID as
    ''' the value, then passes _locationid to SelectValue for the initial choice.
    ''' </summary>
    Private Sub Load_location()
        Try
            Dim db As New BelsaVik.Database.DbExecute
            Dim dt As New DataTable
            strSQL = objPolicy.Location()

            dt = db.GetRows(strSQL)
            ' A missing or empty result leaves the combo unbound instead of raising an error.
            If dt Is Nothing OrElse dt.Rows.Count = 0 Then
                Exit Sub
            End If

            With cmbMLocation
                .DataSource = dt
                .DisplayMember = dt.Columns("LOCATIONNAME").ToString
                .ValueMember = dt.Columns("LOCATIONID").ToString
                SelectValue(cmbMLocation, _locationid)
            End With
        Catch ex As Exception
            ' Errors show a code built as 06.<formId>.<method number>.1 above the message; this
            ' method is number 1.
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 1, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub
#End Region

#Region "SaveMember"
    ''' <summary>
    ''' Returns True only after its transaction commits. The steps are: ensure a lib_acqbib row
    ''' exists for _bibid, read the register id, insert the subscription row, then update status
    ''' columns on the acquisition's items. If the connection can't be opened, the function ends
    ''' with no message and returns the Boolean default, False.
    ''' </summary>
    Private Function SaveMember() As Boolean
        ' Both dates are eight-digit yyyyMMdd strings. today comes from the server clock and
        ' enddate from the picker on this form.
        Dim today As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd", True)
        Dim enddate As String = dtpEnddate.Value.ToString("yyyyMMdd")


        Dim db As New BelsaVik.Database.DbExecute
        Dim dt As New DataTable
        Dim regid As String = ""
        If (db.OpenConn()) Then
            Dim cmd As OracleCommand = db.Conn.CreateCommand
            Dim tran As OracleTransaction = db.Conn.BeginTransaction
            cmd.Transaction = tran
            Try
                Dim dtacq As New DataTable
                strSQL = "select * from lib_acqbib where bibid=:bibid"
                Dim adp2 As New OracleDataAdapter(strSQL, db.Conn)
                adp2.SelectCommand.Parameters.Add(":bibid", OracleDbType.Varchar2).Value = _bibid
                adp2.Fill(dtacq)
                ' Insert_AcqItem commits on its own connection before returning, so the lib_acqbib
                ' and lib_acqsrlregister rows it writes are visible to the queries below.
                If dtacq Is Nothing OrElse dtacq.Rows.Count = 0 Then
                    If Not Insert_AcqItem() Then
                        ' This rollback only affects this connection's transaction, which has made
                        ' no writes yet at this point.
                        tran.Rollback()
                        Return False
                    End If
                End If
                ' ExecuteScalar returns the first column of the first row, so if the bib has
                ' several acquisition records or register rows, only the first regid returned is
                ' used.
                strSQL = "select regid from lib_acqsrlregister where acqbibid in (select acqbibid from lib_acqbib where bibid=:bibid)"
                cmd.CommandText = strSQL
                cmd.Parameters.Clear()
                cmd.Parameters.Add(":bibid", OracleDbType.Varchar2).Value = _bibid
                regid = CStr(cmd.ExecuteScalar)

                ' Columns and values line up by position: regid, the two bound text fields, today,
                ' the logged-in user id, memberflag 1, the chosen vendor id, enddate, the chosen
                ' location id and ISFIRSTREGIS 1. regid, the user id, the vendor id and the
                ' location id go in as unquoted numbers.
                strSQL = "insert into lib_acqsrlsubscription(regid,memberno,invoiceno,dateentered,officerid,memberflag,vdid,enddate,locationid,ISFIRSTREGIS)"
                strSQL &= " values(" & regid & ""
                strSQL &= ",:memberno"
                strSQL &= ",:invoiceno"
                strSQL &= ",'" & today & "'"
                strSQL &= "," & BelsaVik.Member.Users.UserID
                strSQL &= ",1"
                strSQL &= "," & cmbVendor.SelectedValue.ToString
                strSQL &= ",'" & enddate & "'"
                strSQL &= "," & cmbMLocation.SelectedValue.ToString
                strSQL &= ",1"
                strSQL &= ")"
                cmd.CommandText = strSQL
                cmd.Parameters.Clear()
                ' Member and invoice numbers go in as bind parameters and are stored exactly as
                ' typed. btnSave only checks their trimmed length, so they are stored untrimmed.
                cmd.Parameters.Add(":memberno", OracleDbType.Varchar2).Value = txtMemberNo.Text
                cmd.Parameters.Add(":invoiceno", OracleDbType.Varchar2).Value = txtInvoiceNo.Text
                cmd.ExecuteNonQuery()

                Dim acqBibid As String = ""
                ' The acquisition id is read here because the register query above only yields
                ' regid; this id selects the items to update below.
                strSQL = "select acqbibid from lib_acqbib where bibid=:bibid"
                cmd.CommandText = strSQL
                cmd.Parameters.Clear()
                cmd.Parameters.Add(":bibid", OracleDbType.Varchar2).Value = _bibid
                acqBibid = CStr(cmd.ExecuteScalar)

                ' Sets processid 902, itemstatus 15 and SRLSTATUS 2 on every item of the
                ' acquisition record. A freshly created item starts at processid 901 in
                ' Insert_AcqItem, so after a save it reads 902.
                strSQL = "update lib_acqitem set"
                strSQL &= " processid=902"
                strSQL &= " ,itemstatus=15"
                strSQL &= " ,SRLSTATUS=2" 'ใบเสร็จ
                strSQL &= " where acqbibid='" & acqBibid & "'"
                cmd.CommandText = strSQL
                cmd.Parameters.Clear()
                cmd.ExecuteNonQuery()

                tran.Commit()
                db.CloseConn()
                Return True
            Catch ex As Exception
                ' Any failure in the steps above rolls back this connection's work and shows error
                ' 06.<formId>.2.1.
                tran.Rollback()
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 2, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            Finally
                db.CloseConn()
            End Try
        End If
    End Function
#End Region

#Region "Load_Vendor"
    ''' <summary>
    ''' Fills cmbVendor with every vendor, since the query builder receives four empty filters. It
    ''' shows VDNAME, stores VDID and selects the first row. It is called again after a vendor is
    ''' added, which resets the selection to that first row.
    ''' </summary>
    Private Sub Load_Vendor()
        Try
            Dim db As New BelsaVik.Database.DbExecute
            Dim dt As New DataTable
            strSQL = objVendor.QueryVendor("", "", "", "")

            dt = db.GetRows(strSQL)
            If dt Is Nothing OrElse dt.Rows.Count = 0 Then
                Exit Sub
            End If

            With cmbVendor
                .DataSource = dt
                .DisplayMember = dt.Columns("VDNAME").ToString
                .ValueMember = dt.Columns("VDID").ToString
                .SelectedIndex = 0
            End With
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 3, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub
#End Region

#Region "Load_Detail"
    ''' <summary>
    ''' Only title and ISSN are displayed; language and frequency stay in the fields for
    ''' Insert_AcqItem. btnSave checks txtJTitle, while Insert_AcqItem writes the _title field.
    ''' </summary>
    Private Sub Load_Detail()
        Try
            txtJTitle.Text = _title
            txtJIssn.Text = _issn
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 4, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub
#End Region

#Region "Insert_AcqItem"
    ''' <summary>
    ''' Creates, in one transaction on its own connection cnoci, a lib_acqbib row, one lib_acqitem
    ''' row pointing at it, a resource-history row and a lib_acqsrlregister row tying item, vendor,
    ''' location and frequency together. It returns True after commit. On error it rolls back, shows
    ''' 06.&lt;formId&gt;.5.1 and returns False. If the connection doesn't open, it returns False
    ''' silently.
    ''' </summary>
    Private Function Insert_AcqItem() As Boolean
        Dim acqbibid As String = "" 'ถ้าเป็นการสั่งซื้อใหม่จะเป็นค่าว่าง, ถ้าเป็นการสั่งซื้อเพิ่ม จะเป็น acqbibid จากหน้าฟอร์ม
        Dim upid As String = ""
        Dim processid = 901 'ทุกชิ้นรอจัดการ
        Dim acqitemId As String = ""
        ' The member id looked up for the logged-in officer fills patronid in both the lib_acqbib
        ' and lib_acqitem rows.
        Dim officerid As String = objClass.GetMemberidByOfficerid(BelsaVik.Member.Users.UserID)
        Dim acqType As String = "CR"
        Dim price As Integer = 0
        Dim netprice As Integer = 0
        Dim totalbudget As Integer = 0
        Dim discount As Integer = 0
        Dim patronid As String = BelsaVik.Member.Users.UserID
        Dim resourceType As Integer = 2 'นำเข้าทรัพยากร
        Dim today As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd", True)
        Dim now As String = objClass.GetServerTime()
        Dim forBindingOnly As Integer = 0
        Dim bibid As String = ""
        forBindingOnly = 1 'เล่มนี้(กำลัง)ส่งเข้าเล่ม
        Dim newBibFlag As Boolean = False 'ยังไม่มีใน lib_acqbib ท้าต้อง insert เพิ่ม
        Dim TransID As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMddhh24miss.ff1", False)
        Dim acqItemDate As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyMMdd", False)
        Dim userNow As String() = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd hh24miss", True).Split(" "c)
        Dim db As New BelsaVik.Database.DbExecute
        Dim cnoci As New OracleConnection
        If (db.OpenConn(cnoci)) Then
            Dim cmd As OracleCommand = cnoci.CreateCommand
            Dim tran As OracleTransaction = cnoci.BeginTransaction
            cmd.Transaction = tran
            Dim rdr As OracleDataReader
            Try
                '*** Insert lib_acqbib ***
                If acqbibid = "" Then
                    ' The new key comes from lib_acqbib_seq and is handed back through the
                    ' RETURNING clause into :tempid. It is kept in the local bibid, which
                    ' therefore holds an acquisition id, not the catalogue bib id. The ISSN is
                    ' stored in the isbn column.
                    strSQL = "insert into lib_acqbib(acqbibid,title,isbn,mattypeid,publisherid,bibid"
                    strSQL += ",newbibflag,langcode,prioid,patronid"
                    strSQL += ",repeatflag,repeatnote) "

                    strSQL += " values("
                    strSQL += "lib_acqbib_seq.nextval"
                    strSQL += ",:title"
                    strSQL += ",:issn"
                    strSQL += ",2" 'สิ่งพิมพ์ต่อเนื่อง
                    strSQL += ",0" 'ยังไม่ระบุสำนัก
                    strSQL += ",:bibid"
                    ' newbibflag is 1 when the caller supplied a bib id and 0 when it was empty.
                    If _bibid <> "" Then 'มี bibid
                        strSQL += ",1" '1=bib ใน worldcat
                    Else
                        strSQL += ",0" '0=bib ใน iBase
                    End If
                    strSQL += ",:lang"
                    strSQL += ",1" 'ปกติ
                    strSQL += "," & officerid
                    strSQL += ",1"
                    strSQL += ",'ซ้ำ (วารสาร)'"
                    strSQL += ") returning acqbibid into :tempid"
                    cmd.Parameters.Clear()
                    cmd.Parameters.Add(":title", OracleDbType.Varchar2).Value = _title
                    cmd.Parameters.Add(":issn", OracleDbType.Varchar2).Value = _issn
                    cmd.Parameters.Add(":bibid", OracleDbType.Varchar2).Value = _bibid
                    cmd.Parameters.Add(":lang", OracleDbType.Varchar2).Value = _lang
                    ' Declared as an output so the driver fills it from RETURNING; its value is
                    ' read right after ExecuteNonQuery.
                    cmd.Parameters.Add(":tempid", OracleDbType.Int32).Direction = ParameterDirection.ReturnValue
                    cmd.CommandText = strSQL
                    cmd.ExecuteNonQuery()
                    bibid = cmd.Parameters(":tempid").Value.ToString()
                Else
                    bibid = acqbibid
                End If

                'Insert ข้อมูลลงตาราง acqitem
                strSQL = "insert into lib_acqitem(acqitemid,acqbibid,price,netprice,discount,locationid,processid,acqtypeid,patronid"
                strSQL += ",origin"
                If upid <> "" Then
                    strSQL += ",upid"
                End If
                strSQL += ")"
                strSQL += " values("
                strSQL += "lib_acqitem_seq.nextval"
                ' Values match the column list by position: 0 for price, netprice and discount,
                ' then _locationid, processid 901, acqtypeid 5, officerid into patronid and 'CR'
                ' into origin.
                strSQL += "," & bibid & "" 'acqbibid
                strSQL += ",0" 'price = 0
                strSQL += ",0" 'netprice = 0
                strSQL += ",0" 'discount
                strSQL += "," & _locationid 'สำนัก
                strSQL += "," & processid & ",5" '901=รอดำเนิน;5=สั่งเล่มใหม่
                strSQL += "," & officerid 'ผู้บันทึก
                strSQL += ",'" & acqType & "'" 'ประเภทของเล่ม
                If upid <> "" Then
                    strSQL += "," & upid
                End If
                strSQL += ") returning acqitemid into :tempid2"
                cmd.Parameters.Clear()
                cmd.Parameters.Add(":tempid2", OracleDbType.Int32).Direction = ParameterDirection.ReturnValue
                cmd.CommandText = strSQL
                cmd.ExecuteNonQuery()
                acqitemId = cmd.Parameters(":tempid2").Value.ToString()

                'ทำ resource history
                strSQL = objresource.Insert_ResourceHistory(acqitemId, resourceType, "")
                cmd.Parameters.Clear()
                cmd.CommandText = strSQL
                cmd.ExecuteNonQuery()

                Dim bibnumber As String = ""
                Dim notes As String = ""
                'เพิ่มข้อมูลลง acqsrlregister
                strSQL = "insert into lib_acqsrlregister(acqbibid,officerid,lastupdate,locationid,FREQID,vdid,acqitemid)"
                strSQL += " values("
                strSQL += bibid & "" 'acqbibid
                strSQL += "," & BelsaVik.Member.Users.UserID
                strSQL += ",'" & today & "'" 'lastupdate
                strSQL += "," & _locationid
                strSQL += ",:freq" 'FREQID
                strSQL += "," & cmbVendor.SelectedValue.ToString 'vdid
                strSQL += "," & acqitemId 'acqitemid
                strSQL += ")"
                cmd.Parameters.Clear()
                cmd.Parameters.Add(":freq", OracleDbType.Varchar2).Value = _freq
                cmd.CommandText = strSQL
                cmd.ExecuteNonQuery()


                tran.Commit()
                db.CloseConn(cnoci)
                Return True
            Catch ex As Exception
                tran.Rollback()
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 5, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            Finally
                db.CloseConn(cnoci)
            End Try
        End If
    End Function
#End Region

#End Region

    ''' <summary>
    ''' After a vendor is created in the add-vendor dialog, the list is reloaded so the new vendor
    ''' can be chosen.
    ''' </summary>
    Private Sub btnAddVenndor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddVenndor.Click
        Dim f As New FrmAddVendor(True, False, False, False, False, False)
        If f.ShowDialog() = DialogResult.OK Then
            Load_Vendor()
        End If
    End Sub

#Region "Bottom button"
    ''' <summary>
    ''' Setting DialogResult closes a modal form. Retry lets the caller tell a cancel apart from a
    ''' completed save, which sets OK.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = DialogResult.Retry
    End Sub

    ''' <summary>
    ''' Checks title, vendor, member number and invoice number in that order, stopping at the first
    ''' missing one; a vendor value of "0" counts as none. SaveMember runs only after the user
    ''' confirms. The form closes with OK only when SaveMember returns True, so a failed save leaves
    ''' the dialog open.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        If txtJTitle.Text = "" Then
            MessageBox.Show(getMessage("โปรดระบุชื่อวารสาร"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        If cmbVendor.SelectedValue Is Nothing OrElse cmbVendor.SelectedValue.ToString = "0" Then
            MessageBox.Show(getMessage("โปรดระบุตัวแทนจำหน่าย"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        If txtMemberNo.Text.Trim = "" Then
            MessageBox.Show(getMessage("โปรดระบุรหัสสมาชิก"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        If txtInvoiceNo.Text.Trim = "" Then
            MessageBox.Show(getMessage("โปรดระบุเลขที่ใบเสร็จรับเงิน"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        If MessageBox.Show(getMessage("ยืนยันการบันทึกข้อมูลการเป็นสมาชิกวารสารหรือไม่"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            If SaveMember() Then
                MessageBox.Show(getMessage("บันทึกข้อมูลเรียบร้อยแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                Me.DialogResult = DialogResult.OK
            End If
        End If
    End Sub
#End Region


End Class
