' A Windows Forms dialog that adds or edits one binding vendor row in the Oracle table
' lib_srlbindingvendor. The constructor fills the province combo box and stores the vendor id. On
' Load, a non-empty id makes loaddata fill the boxes from the database. The save button checks the
' required fields and turns the chosen province name into its provid. For a new vendor it then
' rejects a duplicate, takes the next id and inserts; otherwise it updates the row by id. Every
' method reuses the shared strSQL, Comm and DR fields, so each call overwrites what the last one
' left there.
Imports BelsaVik

Public Class FrmAddbindVendor : Inherits _inheritForm

    Private Const formID As Integer = 46
    Dim strSQL As String
    Dim Comm As Oracle.ManagedDataAccess.Client.OracleCommand
    Dim DR As Oracle.ManagedDataAccess.Client.OracleDataReader
    Dim FC As New SRLFunction()
    Dim DA As Oracle.ManagedDataAccess.Client.OracleDataAdapter
    Dim DS As New DataSet
    Dim drow As DataRow
    Dim Pname As String
    ''' <summary>
    ''' Id of the vendor being edited. An empty string means the form adds a new vendor. It is set
    ''' after LOAD_PROV has already run in the constructor.
    ''' </summary>
    Private _VdB As String

    Public Sub New(ByVal VdBid As String)
        InitializeComponent()
        LOAD_PROV()
        _VdB = VdBid
    End Sub

    ''' <summary>
    ''' Returns the highest bvdid plus one. to_number compares the ids as numbers, so "10" ranks
    ''' above "9". On an empty table the max is null and reads as "", which gives "1"; a max of 41
    ''' gives "42". It uses its own connection.
    ''' </summary>
    Private Function genVdBid() As String
        Dim DbExecute As Database.DbExecute
        strSQL = "select max(to_number(bvdid)) as Vmax "
        strSQL &= "from lib_srlbindingvendor"
        DbExecute = New Database.DbExecute
        DbExecute.OpenConn()
        Comm = New Oracle.ManagedDataAccess.Client.OracleCommand(strSQL, DbExecute.Conn)
        DR = Comm.ExecuteReader
        DR.Read()
        If DR.Item("Vmax").ToString = "" Then
            genVdBid = "1"
        Else
            genVdBid = CStr(CInt(DR.Item("Vmax")) + 1)
        End If
        DbExecute.CloseConn()
    End Function

    ''' <summary>
    ''' Clears the list and puts the placeholder at index 0, then adds province names sorted by Thai
    ''' name, leaving out provid '00'. The save button relies on the placeholder being index 0 when
    ''' it treats SelectedIndex &lt;= 0 as no province chosen. The local DS hides the DataSet field
    ''' of the same name.
    ''' </summary>
    Sub LOAD_PROV()
        CBAdd3.Items.Clear()
        Dim PostName As String = getMessage("----------กรุณาเลือก----------")
        CBAdd3.Items.Insert(0, PostName)
        CBAdd3.SelectedItem = PostName
        strSQL = "select  provid,provthname from lib_province "
        strSQL &= "where  provid <> '00' "
        strSQL &= "order by provthname"
        Dim DS As Database.DbExecute
        DS = New Database.DbExecute
        DS.OpenConn()
        Comm = New Oracle.ManagedDataAccess.Client.OracleCommand(strSQL, DS.Conn)
        DR = Comm.ExecuteReader
        While DR.Read
            CBAdd3.Items.Add(DR.Item("provthname").ToString)
        End While
        DS.CloseConn()
    End Sub

    ''' <summary>
    ''' Rebuilds the province list so the placeholder comes back, then reads the vendor row by
    ''' bvdid. Postcode, fax and email show "-" when empty, and that dash stays in the box if the
    ''' user saves without editing. The stored province id is mapped back to its Thai name, and the
    ''' combo is selected by setting Text. If no province matches, Pin stays "" and the combo shows
    ''' that.
    ''' </summary>
    Private Sub loaddata()
        LOAD_PROV()
        Dim Pi As String = ""
        Dim Pin As String = ""
        Dim AS1 As String = "-"

        strSQL = "select * "
        strSQL &= "from lib_srlbindingvendor "
        strSQL &= "where bvdid = :bvdid"
        Dim DbExecute As Database.DbExecute
        DbExecute = New Database.DbExecute
        DbExecute.OpenConn()
        Comm = New Oracle.ManagedDataAccess.Client.OracleCommand(strSQL, DbExecute.Conn)
        Comm.Parameters.Add("bvdid", _VdB)
        DR = Comm.ExecuteReader
        While DR.Read
            Me.TxtVdName.Text = DR.Item("bvdname").ToString
            Me.TxtAdd1.Text = DR.Item("bvdaddr").ToString  'ที่อยู่
            If DR.Item("bvdpostcode").ToString <> "" Then
                Me.TxtCode.Text = DR.Item("bvdpostcode").ToString 'รหัสไปสณีย์
            Else
                Me.TxtCode.Text = AS1
            End If
            Me.TxtVdTel.Text = DR.Item("bvdtel").ToString  'เบอร์โทร
            If DR.Item("bvdfax").ToString <> "" Then
                Me.TxtVdFax.Text = DR.Item("bvdfax").ToString  ' fax
            Else
                Me.TxtVdFax.Text = AS1
            End If
            Me.TxtCon.Text = DR.Item("bvdcontactname").ToString  'ผู้ติตต่อ
            If DR.Item("bvdemail").ToString <> "" Then
                Me.TxtVdmail.Text = DR.Item("bvdemail").ToString  ' mail
            Else
                Me.TxtVdmail.Text = AS1
            End If
            Pi = DR.Item("bvdprovid").ToString
            strSQL = "select provthname from lib_province where PROVID = :provid"
            DbExecute.OpenConn()
            Comm = New Oracle.ManagedDataAccess.Client.OracleCommand(strSQL, DbExecute.Conn)
            Comm.Parameters.Add("provid", Pi)
            DR = Comm.ExecuteReader

            While DR.Read
                Pin = DR.Item(0).ToString
            End While
            Me.CBAdd3.Text = Pin
        End While
        DbExecute.CloseConn()

    End Sub

    ''' <summary>
    ''' With no vendor id the form stays blank for a new entry.
    ''' </summary>
    Private Sub SrlFrmBVData_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If _VdB = "" Then
        Else
            loaddata()
        End If
    End Sub

    ''' <summary>
    ''' An empty postcode is accepted. Otherwise it must be numeric, at least five characters and
    ''' not "00000": "1234" warns, "10200" passes. This only shows a message; focus is not kept and
    ''' the save does not check again.
    ''' </summary>
    Private Sub TxtCode_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtCode.LostFocus

        If TxtCode.Text <> "" Then
            If IsNumeric(TxtCode.Text) = False Or TxtCode.TextLength < 5 Or TxtCode.Text = "00000" Then
                MessageBox.Show(getMessage("ค่าของรหัสไปรษณีย์จะต้องเป็นตัวเลข 5 หลักเท่านั้น"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Else
            End If
        Else

        End If
    End Sub

    Private Sub TxtVdmail_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtVdmail.LostFocus
        Dim input As String
        input = Me.TxtVdmail.Text()
        ' The local part allows letters, digits, _, - and dot. The domain is either a bracketed
        ' first three numeric groups or dotted labels, and it ends in 2 to 4 letters or 1 to 3
        ' digits, with an optional closing bracket.
        Dim Pattern As New System.Text.RegularExpressions.Regex _
            ("^([a-zA-Z0-9_\-\.]+)@((\[[0-9]{1,3}" _
            & "\.[0-9]{1,3}\.[0-9]{1,3}\.)|(([a-zA-Z0-9\-]+\" _
            & ".)+))([a-zA-Z]{2,4}|[0-9]{1,3})(\]?)$")
        ' An empty email is allowed; a mismatch only warns.
        If input = "" Then
        ElseIf Not Pattern.IsMatch(input) Then
            MessageBox.Show(getMessage("รูปแบบของ Email ไม่ถูกต้อง"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Else
        End If
    End Sub

    Private Sub btnSuccess_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSuccess.Click
        Dim intprov As String = ""
        Dim vdId As String = ""
        Dim DBE As Database.DbExecute = New Database.DbExecute


        ' Name, address, phone, contact and a real province (index above the placeholder) are
        ' required; fax, postcode and email are not.
        If Me.TxtVdName.Text = "" Or Me.TxtAdd1.Text = "" Or Me.TxtVdTel.Text = "" Or _
            Me.TxtCon.Text = "" Or Me.CBAdd3.SelectedIndex <= 0 Then

            MessageBox.Show(getMessage("กรุณากรอกข้อมูลในช่องที่มีเครื่องหมาย * ให้ครบ"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        If _VdB = "" Then
            'STEP 1
            If CBAdd3.SelectedItem.ToString <> "" Then
                Pname = CBAdd3.SelectedItem.ToString
                strSQL = "select provid  from lib_province where provthname = :provthname"
                DBE.OpenConn()
                Comm = New Oracle.ManagedDataAccess.Client.OracleCommand(strSQL, DBE.Conn)
                Comm.Parameters.Add("provthname", Pname)
                DR = Comm.ExecuteReader
                While DR.Read
                    intprov = DR.Item(0).ToString
                End While
                DBE.CloseConn()
            End If
            'STEP 2
            strSQL = "select bvdid from lib_srlbindingvendor "
            strSQL &= "where bvdname=:bvdname and bvdtel=:bvdtel and bvdprovid =:bvdprovid"

            DBE.OpenConn()
            Comm = New Oracle.ManagedDataAccess.Client.OracleCommand(strSQL, DBE.Conn)
            Comm.Parameters.Add("bvdname", Me.TxtVdName.Text.ToString)
            Comm.Parameters.Add("bvdtel", Me.TxtVdTel.Text.ToString)
            Comm.Parameters.Add("bvdprovid", intprov)
            DR = Comm.ExecuteReader
            If DR.Read = True Then
                MessageBox.Show(getMessage("ไม่สามารถบันทึกข้อมูลได้ เนื่องจากตัวแทนชื่อนี้มีอยู่แล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                DBE.CloseConn()
                Exit Sub
            End If
            'STEP  4
            vdId = genVdBid()
            strSQL = "insert into lib_srlbindingvendor(bvdid, bvdname, bvdaddr,bvdprovid, bvdpostcode, bvdtel,bvdfax, bvdcontactname, bvdemail) "
            strSQL &= "values(:bvdid,:bvdname,:bvdaddr,:bvdprovid,:bvdpostcode,:bvdtel,:bvdfax,:bvdcontactname,:bvdemail) "
            DBE.CloseConn()

        Else
            ' Edit mode resolves the province the same way but skips the duplicate check; the
            ' update is keyed on the existing id.
            If CBAdd3.SelectedItem.ToString <> "" Then
                Pname = CBAdd3.SelectedItem.ToString
                strSQL = "select provid  from lib_province where provthname = :provthname"
                DBE.OpenConn()
                Comm = New Oracle.ManagedDataAccess.Client.OracleCommand(strSQL, DBE.Conn)
                Comm.Parameters.Add("provthname", Pname)
                DR = Comm.ExecuteReader
                While DR.Read
                    intprov = DR.Item(0).ToString
                End While
                DBE.CloseConn()
            End If
            vdId = _VdB
            strSQL = "update lib_srlbindingvendor "
            strSQL &= "set bvdname=:bvdname,bvdaddr=:bvdaddr,bvdprovid=:bvdprovid,bvdpostcode=:bvdpostcode,bvdtel=:bvdtel,bvdfax=:bvdfax,bvdcontactname=:bvdcontactname,bvdemail=:bvdemail "
            strSQL &= "where bvdid=:bvdid"

        End If
        ' Both paths share this parameter block. BindByName makes Oracle match parameters by name
        ' instead of position, so one Add order serves the insert and the update, whose
        ' placeholders appear in different orders.
        DBE.OpenConn()
        Comm = New Oracle.ManagedDataAccess.Client.OracleCommand(strSQL, DBE.Conn)
        Comm.BindByName = True
        Comm.Parameters.Add("bvdid", vdId)
        Comm.Parameters.Add("bvdname", Me.TxtVdName.Text)
        Comm.Parameters.Add("bvdaddr", Me.TxtAdd1.Text)
        Comm.Parameters.Add("bvdprovid", intprov)
        Comm.Parameters.Add("bvdpostcode", Me.TxtCode.Text)
        Comm.Parameters.Add("bvdtel", Me.TxtVdTel.Text)
        Comm.Parameters.Add("bvdfax", Me.TxtVdFax.Text)
        Comm.Parameters.Add("bvdcontactname", Me.TxtCon.Text)
        Comm.Parameters.Add("bvdemail", Me.TxtVdmail.Text)
        Comm.ExecuteNonQuery()
        DBE.CloseConn()

        MessageBox.Show(getMessage("บันทึกข้อมูลเรียบร้อยแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
        ' Setting DialogResult closes the dialog when it was shown modally, and tells the caller a
        ' save happened.
        Me.DialogResult = Windows.Forms.DialogResult.OK

    End Sub

    Private Sub btnCancle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancle.Click
        ' Closes without saving and tells the caller nothing changed.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub
End Class
