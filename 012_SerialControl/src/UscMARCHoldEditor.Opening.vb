' Holds the opening side of a MARC holdings editor control: three read-only properties expose the
' dialog result, the save flag and the MARC text, and getForm prepares the control for a new or an
' existing holding. The private loaders query the database by the shared _holdingID and _bibID
' fields, building each statement in the shared strSQL. They fill the leader, location, frequency
' and vendor controls, and on a query error show a "05.formID.n.m" coded warning. setWorksheet
' enables controls by _mode, and checkPermission can only narrow what was already enabled, so it
' must run after the mode-based setup.
Imports BelsaVik.Library
Imports BelsaVik.Database
Imports BelsaVik.Member
Imports BelsaVik.MARC4VB
Imports Oracle.ManagedDataAccess.Client

Imports System.Security.Cryptography
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports BelsaVik


Partial Public Class UscMARCHoldEditor
    Inherits System.Windows.Forms.UserControl
    Implements BelsaVik.itfMarcHoldEditor

    ''' <summary>
    ''' Lets the caller read the editor's dialog outcome, held in HoldResult, once the form is done.
    ''' </summary>
    Public ReadOnly Property HoldDialogResult As System.Windows.Forms.DialogResult Implements itfMarcHoldEditor.HoldDialogResult
        Get
            Return HoldResult
        End Get
    End Property
    ''' <summary>
    ''' Reports the isSave flag, so the caller can tell whether the record was saved.
    ''' </summary>
    Public ReadOnly Property GetSave As Boolean Implements itfMarcHoldEditor.GetSave
        Get
            Return isSave
        End Get
    End Property
    ''' <summary>
    ''' Returns the MARC record text held in _marc.
    ''' </summary>
    Public ReadOnly Property getMarc As String Implements itfMarcHoldEditor.getMarc
        Get
            Return _marc
        End Get
    End Property

    ''' <summary>
    ''' Stores both ids before the templates load, then sets up for the mode. Only Add and Edit are
    ''' handled; any other mode gets just the shared setup.
    ''' </summary>
    Public Function getForm(bibID As String, holdingID As String, m As BelsaVik.SerialMode) As System.Windows.Forms.Form Implements itfMarcHoldEditor.getForm
        _verify = New VerifyHTag
        initialMARCLoad.loadMarcHold()
        _bibID = bibID
        _holdingID = holdingID
        getAllTemplate()
        loadDefaultTemplate(defaultTemplate)
        Select Case m
            Case BelsaVik.SerialMode.Add

                Me.Text = "New MARC Holdings"
                initLoad(BelsaVik.SerialMode.Add)
                checkPermission()
                ' A new holding gets this marker id. loadFreq checks for the same string to skip
                ' the frequency lookup for a record not yet stored.
                _holdingID = "h########"
                txtHoldingid.Text = _holdingID
                _bibStatus = BibStatus.Available
            Case BelsaVik.SerialMode.Edit
                initLoad(BelsaVik.SerialMode.Edit)
                getBibStatus(_holdingID)
                Fc.checkBibHandle(_holdingID)

        End Select

    End Function
    Public Function getForm(marc() As Byte, m As BelsaVik.SerialMode) As System.Windows.Forms.Form Implements itfMarcHoldEditor.getForm

    End Function

    Public Function getForm(holdingID As String, m As BelsaVik.SerialMode) As System.Windows.Forms.Form Implements itfMarcHoldEditor.getForm

    End Function
    Public Function getForm(record As BelsaVik.MARC4VB.MARC.Record, m As BelsaVik.SerialMode) As System.Windows.Forms.Form Implements itfMarcHoldEditor.getForm

    End Function

    Private Sub loadleader()
        Dim rs As String
        Dim strErr As String = ""
        '---- Start Version 1.7 แก้ERROR SERIALCONTROLไม่ขึ้น เพราะหา FREQ ไม่เจอมันจะพึ่งคำสั่ง=เท่ากัน เลยกลายเป็น1ไปใส่ล่างสุดของSTR SQL
        strSQL = "select leader from lib_srlmarcholding "
        ' Single quotes in the id are doubled before being put in the literal. For example, h1'2
        ' becomes 'h1''2', so the quote can't end the string early.
        strSQL &= "where holdingid='" & Replace(_holdingID, "'", "''") & "' order by holdingid"
        '----End Version 1.7 แก้ERROR SERIALCONTROLไม่ขึ้น 
        Dim db As New DbExecute()
        rs = db.GetResult(strSQL)
        strErr = db.GetError
        If strErr <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "05", formID, 1, "1") & vbNewLine & strErr, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Else
            ' Only reached with no error, so the leader box is left unchanged when the query
            ' fails.
            txtLeader.Text = rs
        End If
    End Sub
    Private Sub loadLocation()
        Dim strErr As String = ""
        ' Location 99 is left out of the list, and entries sort case-insensitively on the initial
        ' plus Thai name.
        strSQL = "select locationid, locationinitial||' - '||locationnamethai locationname from lib_location where locationid <> '99'"
        strSQL &= "order by lower(locationinitial||' - '||locationnamethai)"
        Dim db As New DbExecute
        Dim dt As DataTable = db.GetRows(strSQL)

        ' A null table with an empty error text does not exit. The combo is then bound to Nothing
        ' and shows no entries.
        If dt Is Nothing Then
            strErr = db.GetError
            If strErr <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "05", formID, 2, "1") & vbNewLine & strErr, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        End If
        Me.cmbLocation.DisplayMember = "locationname"
        Me.cmbLocation.ValueMember = "locationid"
        Me.cmbLocation.DataSource = dt
        ' In Add mode the configured location is preselected. CDec turns the setting into a
        ' Decimal before matching the locationid values, and a non-numeric setting makes CDec
        ' throw.
        If _mode = SerialMode.Add Then cmbLocation.SelectedValue = CDec(LibConfig.LocationID)
    End Sub

    Private Sub loadFreq()
        Dim strErr As String = ""
        Dim rs As String
        ' The Add-mode marker id has no stored data, so there is nothing to look up.
        If _holdingID = "h########" Then Exit Sub
        Dim _rs() As String = Fc.CurrentPt(_holdingID)
        If _rs(0) = "" Then Exit Sub
        Dim _holdid As String = CInt(_rs(0))

        ' Each SubfieldCode is swapped for Chr(31), the MARC subfield delimiter, so the search
        ' below can find subfield w as Chr(31) & "w".
        Dim tmp As String = _rs(1).Replace(SubfieldCode, Chr(31))
        If tmp.IndexOf(Chr(31) & "w") <> -1 Then
            ' A numeric w value is shown directly, so 12 gives "12 Time(s) a year". Any other
            ' value is treated as a freqid and replaced by its freqnamestatus from lib_srlfreq.
            If Not (IsNumeric(Fc.SplitSubF(tmp, "w", 2))) Then
                strSQL = "select freqnamestatus from  lib_srlfreq where freqid='" & Replace(Fc.SplitSubF(tmp, "w", 2), "'", "''") & "'"
                Dim db As New DbExecute
                rs = db.GetResult(strSQL)
                strErr = db.GetError
                If strErr <> "" Then
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "05", formID, 3, "1") & vbNewLine & strErr, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If
                ' If no frequency row matches and there is no error, the box gets whatever
                ' GetResult returned for an empty result.
                txtFreq.Text = rs
            Else
                txtFreq.Text = Fc.SplitSubF(tmp, "w", 2) & " Time(s) a year"
            End If
        End If
    End Sub

    Private Sub loadVendor()
        Dim strErr As String = ""

        Dim db As New DbExecute
        Dim checkBibid As Integer = 0

        If db.OpenConn() Then
            Dim cmdCount As OracleCommand = db.Conn.CreateCommand()
            strSQL = "select count(bibid) from lib_acqbib where bibid ='" & Replace(_bibID, "'", "''") & "'"

            checkBibid = db.ExecuteScalar(strSQL)

            ' A bib found in lib_acqbib is treated as acquisition-linked. Viewing is allowed,
            ' adding a subscription is blocked, and the vendor comes from the acquisition records.
            If checkBibid <> 0 And _holdingID <> " " Then
                bntView.Enabled = True
                BntaddAcqsub.Enabled = False
                'Sql ใหม่ IF ELSE  แต่ก่อนไม่ต้องมีจึงดึง มาแบบ ที่เป็น L เลยแก้ใหม่ๆ
                strSQL = "select b.regid,a.vdid,b.memberno,c.bibid, c.acqbibid,d.startyear, nvl(vdnameth, vdnameeng) as vdname "
                strSQL &= "from lib_acqvendor a, lib_acqsrlsubscription b, "
                strSQL &= "lib_acqbib c, lib_acqsrlregister d, lib_acqitem e "
                strSQL &= "where a.vdid = b.vdid "
                strSQL &= "and b.regid = d.regid and c.acqbibid = d.acqbibid and e.acqbibid = d.acqbibid "
                ' Only type-5 acquisitions and the subscription marked as the first registration
                ' are joined, so the vendor shown is the one from that first registration.
                strSQL &= "and acqtypeid = '5' and b.isfirstregis = '1' "
                strSQL &= "and c.bibid = '" & Replace(_bibID, "'", "''") & "'"

                Dim dt As DataTable = db.GetRows(strSQL)
                If dt Is Nothing Then
                    strErr = db.GetError
                    If strErr <> "" Then
                        MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "05", formID, 4, "1") & vbNewLine & strErr, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        db.CloseConn()
                        Exit Sub
                    End If
                End If

                ' The vendor is fixed by the acquisition data, so the combo is locked.
                cmbVendor.Enabled = False
                cmbVendor.DisplayMember = "vdname"
                cmbVendor.ValueMember = "vdid"
                cmbVendor.DataSource = dt
                ' When several rows match, the first row's vendor is the one selected.
                If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                    With dt.Rows(0)
                        cmbVendor.SelectedValue = .Item("vdid").ToString
                    End With
                End If
            Else
                ' Without an acquisition link, every vendor is listed for free choice, sorted by
                ' display name.
                strSQL = "select vdid, nvl(vdnameth, vdnameeng) as vdname from lib_acqvendor order by vdname"
                Dim dt As DataTable = db.GetRows(strSQL)
                If dt Is Nothing Then
                    strErr = db.GetError
                    If strErr <> "" Then
                        MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "05", formID, 4, "2") & vbNewLine & strErr, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        db.CloseConn()
                        Exit Sub
                    End If
                End If

                cmbVendor.DisplayMember = "vdname"
                cmbVendor.ValueMember = "vdid"
                cmbVendor.DataSource = dt
            End If
        End If
        ' Runs on every path that doesn't exit early; the error branches close the connection
        ' themselves before Exit Sub.
        db.CloseConn()
    End Sub
    Private Sub setWorksheet()
        ' Every editing control shares one flag that is false only in ViewDetail. Delete holding
        ' is further limited to Edit mode.
        Dim b As Boolean = _mode <> SerialMode.ViewDetail
        tbBtSave.Enabled = b
        tbBtExp.Enabled = b
        tbBtNew.Enabled = b
        tbBtDelHold.Enabled = _mode = SerialMode.Edit
        btnTemplate.Enabled = b
        btnAddTag.Enabled = b
        btnRemTag.Enabled = b
        btnRepTag.Enabled = b
        mnuAddTag.Enabled = b
        mnuRemTag.Enabled = b
        mnuRepTag.Enabled = b
        mnSave.Enabled = b
        mnpaste.Enabled = b

        Select Case _mode
            Case BelsaVik.SerialMode.Add
                Me.Text = getMessage("สร้างระเบียนใหม่")
                lblMode.Text = getMessage("โหมด: สร้างระเบียนใหม่")
            Case BelsaVik.SerialMode.Edit
                Me.Text = getMessage("แก้ไขระเบียน")
                lblMode.Text = getMessage("โหมด: แก้ไขระเบียน")
                getBibStatus(_holdingID)
                BntaddAcqsub.Enabled = True
            Case BelsaVik.SerialMode.ViewDetail
                Me.Text = getMessage("เปิดดูระเบียน")
                lblMode.Text = getMessage("โหมด: เปิดดูระเบียน")
                ' View mode also locks the location combo and the tag and indicator grid columns,
                ' so the record can't be changed there.
                getBibStatus(_holdingID)
                cmbLocation.Enabled = False
                dgvHoldsWorkSheet.Columns("tagid").ReadOnly = True
                dgvHoldsWorkSheet.Columns("I1").ReadOnly = True
                dgvHoldsWorkSheet.Columns("I2").ReadOnly = True

        End Select

    End Sub
    Private Sub checkPermission()
        ' Holders of srlprivflag keep every control as the mode set it. Other users have each
        ' control ANDed with a permission, which can disable but never enable.
        If Not Permission("srlprivflag") Then
            ' New stays available if the user has either the all-holdings or the delete
            ' permission.
            tbBtNew.Enabled = (tbBtNew.Enabled And (Permission("srlallmarcholdflag") Or Permission("srldelmarchflag")))
            tbBtDelHold.Enabled = (tbBtDelHold.Enabled And Permission("srldelmarchflag"))
            btnAddTag.Enabled = (btnAddTag.Enabled And Permission("srlallmarcholdflag"))
            btnRemTag.Enabled = (btnRemTag.Enabled And Permission("srlallmarcholdflag"))
            btnRepTag.Enabled = (btnRepTag.Enabled And Permission("srlallmarcholdflag"))
            cmbVendor.Enabled = (cmbVendor.Enabled And Permission("srlallmarcholdflag"))
            cmbLocation.Enabled = (cmbLocation.Enabled And Permission("srlallmarcholdflag"))
            mnuAddTag.Enabled = (mnuAddTag.Enabled And Permission("srlallmarcholdflag"))
            mnuRemTag.Enabled = (mnuRemTag.Enabled And Permission("srlallmarcholdflag"))
            mnuRepTag.Enabled = (mnuRepTag.Enabled And Permission("srlallmarcholdflag"))
        End If

    End Sub

    ''' <summary>
    ''' The parameter is not used; the count is taken by the _bibID field.
    ''' </summary>
    Private Sub setMenu(_holdingID As String)
        Dim db As New DbExecute()
        Dim checkBibID As Integer = 0

        If db.OpenConn() Then
            Dim cmdCount As OracleCommand = db.Conn.CreateCommand()
            strSQL = "select count(holdingid) from lib_srlmarcholding where bibid ='" & Replace(_bibID, "'", "''") & "'"
            checkBibID = db.ExecuteScalar(strSQL)
            ' Linking is offered only when the bib has more than one holding. The button is only
            ' ever turned on here, never off.
            If checkBibID > 1 Then
                btnLinkHolds.Enabled = True

            End If
        End If
        db.CloseConn()
    End Sub

    Private Sub setHoldID()
        Dim db As New DbExecute()


        If db.OpenConn() Then
            ' Receiving the table data from processing
            Dim cmdCount As OracleCommand = db.Conn.CreateCommand()
            Dim dr As OracleDataReader
            Dim m_strError As String = ""
            Try


                strSQL = "select holdingid, leader, Bibid from lib_srlmarcholding "
                strSQL &= "where holdingid='" & Replace(_holdingID, "'", "''") & "' order by holdingid"
                cmdCount.CommandText = strSQL

                ' Read's result is not checked, so an id with no row makes the leader lookup
                ' throw. That is caught and shown with code 05.formID.9.1.
                dr = cmdCount.ExecuteReader
                dr.Read()
                ' Fills the same leader box as loadleader, here through an open Oracle reader.
                txtLeader.Text = dr("leader").ToString()

                dr.Close()

            Catch ex As Exception
                m_strError = ex.Message
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "05", formID, 9, "1") & vbNewLine & m_strError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                db.CloseConn()
            End Try
        End If
        db.CloseConn()


    End Sub

End Class
