' Dialog that records a note against bindings. It takes a comma-separated list of check-in IDs and
' loads the matching lib_srlcheckin rows into the shared DataSet. On Save, it writes the entered
' note to each linked lib_srlbinding row and blanks that row's copy, bindery and expected dates.
' addNote calls loaddata first because it reads the CkBind table that loaddata fills.
Imports Oracle.ManagedDataAccess.Client
Imports BelsaVik.Database
Public Class FrmAddNote
    Inherits BelsaVik._inheritForm
    Const formID As Int32 = 73
    Dim strSQL As String
    Dim Comm As OracleCommand
    Dim DR, DR1, DR2, DR3 As OracleDataReader
    Dim da As OracleDataAdapter
    Dim ds As New DataSet
    Dim CID As String 'Name of Check
    Dim insBid As String
    Sub New(ByVal Chk As String)
        MyBase.New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        CID = Chk
    End Sub
    Private Sub loaddata()
        ' Example: "'5', 7" gives the placeholders ":cid0,:cid1" and the values "5" and "7", since
        ' spaces and single quotes are trimmed from each ID.
        Dim ids As String() = CID.Split(New Char() {","c}, StringSplitOptions.RemoveEmptyEntries)
        Dim names(ids.Length - 1) As String
        For i As Integer = 0 To ids.Length - 1
            names(i) = ":cid" & i.ToString()
        Next
        strSQL = "select * from lib_srlcheckin "
        strSQL &= "where checkinid in (" & String.Join(",", names) & ") order by checkinid"
        Dim ObjDB As New DbExecute
        ObjDB.OpenConn()
        Try
        Dim cmdCheckin As New OracleCommand(strSQL, ObjDB.Conn)
        For i As Integer = 0 To ids.Length - 1
            cmdCheckin.Parameters.Add(New OracleParameter("cid" & i.ToString(), ids(i).Trim().Trim("'"c)))
        Next
        da = New OracleDataAdapter(cmdCheckin)
        ' Fill adds rows to CkBind rather than replacing them, so the table must be emptied after
        ' each save.
        da.Fill(ds, "CkBind")
        Finally
        ObjDB.CloseConn()
        End Try
    End Sub
    Private Sub addNote()
        loaddata()
        ' Each check-in row runs its own update on its own connection, matched on both bindid and
        ' holdingid.
        For Each R_CKB As DataRow In ds.Tables("CkBind").Rows
            strSQL = "update  lib_srlbinding  set copytobind='',binderydate='',note=:note, "
            strSQL &= "expectdate=''"
            strSQL &= "where bindid=:bindid and holdingid=:holdingid"
            Dim ObjDB1 As New DbExecute
            ObjDB1.OpenConn()
            Try
            Comm = New OracleCommand(strSQL, ObjDB1.Conn)
            Comm.Parameters.Add(New OracleParameter("note", TxtNote.Text))
            Comm.Parameters.Add(New OracleParameter("bindid", R_CKB("bindid").ToString))
            Comm.Parameters.Add(New OracleParameter("holdingid", R_CKB("holdingid").ToString))
            Comm.ExecuteNonQuery()
            Finally
            ObjDB1.CloseConn()
            End Try
        Next
        MessageBox.Show(getMessage("บันทึกข้อมูลเรียบร้อยแล้ว", "", MessageBoxButtons.OK, MessageBoxIcon.Information))
        Me.DialogResult = 1
        ' Clearing the rows keeps a repeated Save from updating the same rows again.
        ds.Tables("CkBind").Rows.Clear()
    End Sub
    Private Sub BntSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BntSave.Click
        addNote()
    End Sub
    Private Sub BntCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BntCancel.Click
        Me.Close()
    End Sub
End Class
