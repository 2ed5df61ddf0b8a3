' A Windows Forms dialog that adds or edits one database connection entry kept in an XML file,
' which is read into a DataSet. Both constructors load the file, and the edit constructor also
' fills the fields from the row whose ID matches. On confirm, the click handler passes the trimmed
' name, the radio choice and the host or IP text to saveConn. saveConn validates them, rejects
' duplicates, writes the DataSet back to the same file, and only then lets the dialog return OK,
' after which getDB and getConn expose the entered values.
Imports System.Text.RegularExpressions
''' <summary>
''' Dialog สำหรับบันทัึกฐานข้อมูลการเชื่อมต่อ
''' </summary>
Public NotInheritable Class FrmAddConn

    Dim iprex As String = "\b(25[0-5]|2[0-4][0-9]|[01]?[0-9][0-9]?)\.(25[0-5]|2[0-4][0-9]|[01]?[0-9][0-9]?)\.(25[0-5]|2[0-4][0-9]|[01]?[0-9][0-9]?)\.(25[0-5]|2[0-4][0-9]|[01]?[0-9][0-9]?)\b"
    ''' <summary>
    ''' True only when the add constructor ran; saveConn uses it to choose between inserting a new
    ''' row and updating the edited one.
    ''' </summary>
    Dim isNew As Boolean = False
    Dim Ds As DataSet
    Dim connFile As String
    ''' <summary>
    ''' Stays Nothing in add mode.
    ''' </summary>
    Dim editid As String
    ''' <summary>
    ''' Constructor สำหรับสร้าง connector ใหม่
    ''' </summary>
    ''' <param name="connFile">ไฟล์เก็บข้อมูลการเชื่อมต่อ</param>
    Sub New(ByVal connFile As String)
        MyBase.New()

        Me.InitializeComponent()
        isNew = True
        Me.connFile = connFile
        Ds = New DataSet
        Ds.ReadXml(connFile)
        ' A file whose last connection was deleted holds no table.
        If Ds.Tables.Count = 0 Then Ds.Tables.Add(FrmConnection.NewConnectionTable())
    End Sub
    ''' <summary>
    ''' Constructor สำหรับแก้ไข connector ที่ใช้งานอยู่
    ''' </summary>
    ''' <param name="connFile">ไฟล์เก็บข้อมูลการเชื่อมต่อ</param>
    ''' <param name="editid">ID ของ connector ที่ต้องการแก้ไข</param>
    Sub New(ByVal connFile As String, ByVal editid As String)
        MyBase.New()

        Me.InitializeComponent()
        Me.connFile = connFile
        Me.editid = editid
        Ds = New DataSet
        Ds.ReadXml(connFile)
        ' Ds must be loaded first, and editid must exist in the first table, because loadConn
        ' reads fields from the matched row without a check.
        loadConn(editid)
    End Sub

    ''' <summary>
    ''' ชื่อฐานข้อมูล
    ''' </summary>
    Public ReadOnly Property getDB() As String
        Get
            Return txtDB.Text.Trim
        End Get
    End Property
    ''' <summary>
    ''' ข้อความเชื่อมต่อฐานข้อมูล
    ''' </summary>
    Public ReadOnly Property getConn() As String
        Get
            ' Returns the text box that belongs to the checked radio button, matching what
            ' saveConn stored.
            Select Case rdbIP.Checked
                Case True : Return txtIP.Text.Trim
                Case Else : Return txtHost.Text.Trim
            End Select
        End Get
    End Property

    ' Load การเชื่อมต่อที่ได้บันทึกไว้
    Private Sub loadConn(ByVal editid As String)
        ' เงื่อนไข
        Dim dr As DataRow = (From r As DataRow In Ds.Tables(0).Rows Where r.Field(Of String)("ID") = editid).FirstOrDefault
        ' Load ข้อมูล
        txtDB.Text = dr("Name").ToString
        ' A saved host that fits the IP pattern reopens with the IP option checked, otherwise with
        ' the host name option.
        If Regex.IsMatch(dr("Host").ToString, iprex) Then
            rdbIP.Checked = True : txtIP.Text = dr("Host").ToString
        Else
            rdbHost.Checked = True : txtHost.Text = dr("Host").ToString
        End If
    End Sub


    Private Function saveConn(ByVal db As String, ByVal isIP As Boolean, ByVal ip As String) As Boolean
        ' ตรวจสอบการกรอกข้อมูล
        ' ต้องกรอกชื่อฐานข้อมูล
        If db = "" Then
            MessageBox.Show(Me.getMessage("กรุณากำหนดชื่อฐานข้อมูล"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End If
        ' ต้องไม่มี , |
        If db.Contains("|") OrElse db.Contains(",") Then
            MessageBox.Show(Me.getMessage("ชื่อฐานข้อมูล รูปแบบไม่ถูกต้อง"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End If
        ' ต้องไม่เว้นว่าง
        If ip.Replace(".", "") = "" Then
            MessageBox.Show(Me.getMessage("กรุณากำหนดชื่อ Host หรือ IP Address"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End If
        ' IP ต้องถูกต้อง
        If isIP = True AndAlso Not Regex.IsMatch(ip, iprex) Then
            MessageBox.Show(Me.getMessage("IP Address รูปแบบไม่ถูกต้อง"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End If
        ' ห้ามซ้ำ
        Dim duplicate As Boolean = False
        ' Name and Host must both equal exactly, case-sensitively, to count as a duplicate.
        Select Case isNew
            Case True : duplicate = Ds.Tables(0).AsEnumerable.Any(Function(r) r.Field(Of String)("Name") = db AndAlso r.Field(Of String)("Host") = ip)
            ' The edited row is excluded, so saving it with unchanged values is not reported as
            ' its own duplicate.
            Case Else : duplicate = Ds.Tables(0).AsEnumerable.Any(Function(r) r.Field(Of String)("Name") = db AndAlso r.Field(Of String)("Host") = ip AndAlso r.Field(Of String)("ID") <> editid)
        End Select
        If duplicate Then
            MessageBox.Show(Me.getMessage("ชื่อฐานข้อมูลและชื่อ Host หรือ IP Address ซ้ำ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End If
        ' บันทัีกลงไฟล์
        Select Case isNew
            Case True
                ' IDs are stored as strings and the new ID is the highest plus one, e.g. "1" and
                ' "3" give 4. An empty table gives 1, and CInt fails on a non-numeric ID.
                Dim num As Integer = Ds.Tables(0).AsEnumerable.Select(Function(r) CInt(r.Field(Of String)("ID"))).DefaultIfEmpty(0).Max()
                ' Values go in column order: ID, name, host, then "0" for the fourth column.
                Ds.Tables(0).Rows.Add(num + 1, db, ip, "0")
                Ds.WriteXml(connFile)
            Case Else
                ' An edit changes only Name and Host and keeps the row's ID and fourth column.
                Dim dr As DataRow = Ds.Tables(0).AsEnumerable.Where(Function(r) r.Field(Of String)("ID") = editid).First
                dr("Name") = db : dr("Host") = ip
                Ds.WriteXml(connFile)
        End Select
        Return True
    End Function

    Private Sub rdbIP_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbIP.CheckedChanged
        txtIP.Enabled = rdbIP.Checked
    End Sub

    Private Sub rdbHost_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbHost.CheckedChanged
        txtHost.Enabled = rdbHost.Checked
    End Sub
    Private Sub btnSuccess_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSuccess.Click
        ' IIf returns Object and evaluates both texts, so ToString gives the chosen string.
        If saveConn(txtDB.Text.Trim, rdbIP.Checked, IIf(rdbIP.Checked, txtIP.Text.Trim, txtHost.Text.Trim).ToString) Then
            ' Setting DialogResult closes the modal dialog, so a failed save leaves it open for
            ' correction.
            DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub
End Class
