' Lets the user save the given tag's data as a named pattern template in the lib_srltemplate
' table. On load it takes the next numeric template id and proposes a default name built from it.
' On OK it rejects an empty or already-used name; otherwise it inserts one row with that id, the
' name, the converted tag data, the tag id and both indicator values. Validation messages appear
' in Label3, which is hidden again as soon as the name is edited.
Imports BelsaVik.Database
Imports Oracle.ManagedDataAccess.Client

Public Class DlgSavePattern
    Inherits BelsaVik._inheritForm

    Private Const formID As Integer = 17
    ''' <summary>
    ''' These constructor arguments are held until OK is pressed, then written to the tmptagid,
    ''' tmpdata (after conversion), indicator1 and indicator2 columns.
    ''' </summary>
    Private _tagid As String
    Private _tagdata As String
    Private _i1 As String
    Private _i2 As String
    Private strSQL As String
    Private Dr As OracleDataReader
    ''' <summary>
    ''' Set once in the Load handler and reused by OK, so the id shown in the default name is the id
    ''' that gets inserted.
    ''' </summary>
    Private tmpid As Integer
    Private tmpname As String
    Private Fc As SRLFunction = New SRLFunction

    Sub New(ByVal tagid As String, ByVal tag As String, ByVal i1 As String, ByVal i2 As String)
        MyBase.New()
        InitializeComponent()
        _tagid = tagid
        _tagdata = tag
        _i1 = i1
        _i2 = i2
    End Sub

    Private Function genPatternID() As Integer
        Dim db As New BelsaVik.Database.DbExecute
        Dim objcmd As OracleCommand = db.Conn.CreateCommand
        genPatternID = 1
        db.OpenConn()
        ' nvl gives 0 on an empty table, so the first id is 1; if the highest tmpid is 41, the
        ' result is 42.
        strSQL = "select nvl(max(to_number(tmpid)),0) as max "
        strSQL += "from lib_srltemplate"
        objcmd = New OracleCommand(strSQL, db.Conn)
        genPatternID = CInt(objcmd.ExecuteScalar()) + 1
        db.CloseConn()
    End Function

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Dim num As Integer
        If Me.txtName.Text <> "" Then
            Dim db As New DbExecute
            Dim objcmd As OracleCommand
            db.OpenConn()
            Try
            strSQL = "select count(tmpid) "
            strSQL += "from lib_srltemplate "
            strSQL += "where tmpname=:tmpname"
            objcmd = New OracleCommand(strSQL, db.Conn)
            objcmd.Parameters.Add(New OracleParameter("tmpname", Me.txtName.Text))
            num = CInt(objcmd.ExecuteScalar())
            ' A count of zero means the name is unused; any other count blocks the insert.
            If num = 0 Then
                tmpname = Me.txtName.Text
                strSQL = "insert into lib_srltemplate(tmpid, tmpname, tmpdata, tmptagid, indicator1, indicator2) "
                strSQL += "values(:tmpid, :tmpname, :tmpdata, :tmptagid, :indicator1, :indicator2)"
                objcmd = db.Conn.CreateCommand
                objcmd = New OracleCommand(strSQL, db.Conn)
                objcmd.Parameters.Add(New OracleParameter("tmpid", CStr(tmpid)))
                objcmd.Parameters.Add(New OracleParameter("tmpname", tmpname))
                objcmd.Parameters.Add(New OracleParameter("tmpdata", Fc.Disp2Marc(_tagid, _tagdata)))
                objcmd.Parameters.Add(New OracleParameter("tmptagid", _tagid))
                objcmd.Parameters.Add(New OracleParameter("indicator1", _i1))
                objcmd.Parameters.Add(New OracleParameter("indicator2", _i2))
                objcmd.ExecuteNonQuery()
            Else
                Me.Label3.Visible = True
                Me.Label3.Text = getMessage("ชื่อนี้มีอยู่แล้ว ไม่สามารถบันทึกได้")
                ' Leaving here still runs the Finally block, and DialogResult stays unset, so the
                ' dialog remains open for another name.
                Exit Sub
            End If
            Finally
                db.CloseConn()
            End Try
        Else
            Me.Label3.Visible = True
            Me.Label3.Text = getMessage("กรุณาใส่ชื่อ pattern template ที่ต้องการบันทึก")
            Exit Sub
        End If

        ' Reached only after a successful insert; setting DialogResult closes the modal dialog.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub SrlDlgSaveTmp_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        tmpid = genPatternID()
        Me.txtName.Text = "NewTmp" & CStr(tmpid)
        Me.Label1.Text = getMessage("ท่านต้องการบันทึกรูปแบบเขตข้อมูล ") + _tagid + getMessage(" ไว้ใช้งานหรือไม่")
    End Sub

    Private Sub txtName_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtName.TextChanged
        If Me.Label3.Visible = True Then Me.Label3.Visible = False
    End Sub
End Class
