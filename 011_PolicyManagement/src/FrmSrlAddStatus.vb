' Dialog for adding a serial status row to LIB_SRLSTATUS or editing one: a zero id from the
' constructor means add, any other id means edit. Clicking the confirm button requires both text
' boxes to be filled, then checks the name with ChkName. In add mode it inserts a row with an id
' from genStsID; in edit mode it updates the row by id. Each database step opens its own DbExecute
' connection and closes it, and shares the strSQL and Comm fields. DialogResult is set to OK only
' after a successful write.
Imports BelsaVik.Database
Imports Oracle.ManagedDataAccess.Client
Public Class FrmSrlAddStatus
    Inherits BelsaVik._inheritForm
    Const formID As Integer = 62
    Dim strSQL As String = ""
    Dim DR As OracleDataReader
    Dim Comm As OracleCommand
    Private _stname, _stdesc As String
    ''' <summary>
    ''' Zero marks a new status; any other value is the id of the row to update and is also excluded
    ''' from the name check.
    ''' </summary>
    Private _stid As Integer

    ''' <summary>
    ''' Keeps the caller's values and fills the text boxes, so in edit mode the user starts from the
    ''' current name and description.
    ''' </summary>
    Sub New(ByVal stname As String, ByVal stdesc As String, ByVal stid As Integer)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        _stname = stname
        _stdesc = stdesc
        _stid = stid

        txtStname.Text = _stname
        txtStdescrip.Text = _stdesc

    End Sub
    ''' <summary>
    ''' Returns the highest numeric id plus one; nvl turns the empty table's null into 0, so the
    ''' first id is 1, and ids 1, 2, 5 give 6.
    ''' </summary>
    Private Function genStsID() As Integer
        Dim r As Integer = 1
        strSQL = "select nvl(max(to_number(SRLSTSID)),0) as max "
        strSQL &= "from LIB_SRLSTATUS"
        With New DbExecute
            .OpenConn()
            Comm = New OracleCommand(strSQL, .Conn)
            r = CInt(Comm.ExecuteScalar) + 1
            .CloseConn()
        End With
        Return r
    End Function

    ''' <summary>
    ''' Returns True when no other row has the typed name. In edit mode the row's own id is
    ''' excluded, so saving id 3 with its unchanged name counts 0 and passes.
    ''' </summary>
    Private Function ChkName() As Boolean
        strSQL = "select count(SRLSTSID) "
        strSQL &= "from LIB_SRLSTATUS "
        strSQL &= "where SRLSTSNAME=:stname"
        If _stid <> 0 Then
            strSQL &= " and SRLSTSID <> :stid"
        End If
        With New DbExecute
            .OpenConn()
            Comm = New OracleCommand(strSQL, .Conn)
            Comm.Parameters.Add(New OracleParameter("stname", txtStname.Text))
            ' Uses the same test as the clause above, so parameters are added only when the query
            ' has the matching placeholder.
            If _stid <> 0 Then
                Comm.Parameters.Add(New OracleParameter("stid", _stid.ToString()))
            End If
            ' The count is compared as text, so any value other than "0" counts as a duplicate.
            If Comm.ExecuteScalar.ToString = "0" Then
                .CloseConn()
                Return True
            Else
                .CloseConn()
                Return False
            End If
        End With

    End Function

    Private Sub btnSuccess_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSuccess.Click
        ' Both fields must be filled before any database work starts.
        If txtStname.Text = "" Then
            MessageBox.Show(getMessage("กรุณากรอกชื่อสถานะภาษาอังกฤษ"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If txtStdescrip.Text = "" Then
            MessageBox.Show(getMessage("กรุณากรอกคำอธิบายสถานะ"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        Select Case _stid
            Case 0
                'เพิ่มสถานะหนังสือ
                If ChkName() = True Then
                    _stname = txtStname.Text
                Else
                    MessageBox.Show(getMessage("ชื่อสถานะนี้อยู่มีอยู่แล้วในระบบ กรุณาระบุชื่อใหม่"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If
                ' The id is computed only after the name check passes, just before the insert.
                Dim iid As Integer = genStsID()
                strSQL = "insert into LIB_SRLSTATUS(SRLSTSID,SRLSTSNAME,SRLSTSDESC,SRLSTSTBNAME,SRLSTSCOLNAME) "
                ' Every new status gets the same fixed table and column name values.
                strSQL &= "values(:id,:stname,:stdesc,'LIB_SRLCHECKIN', 'CheckStatus')"
                With New DbExecute
                    .OpenConn()
                    Comm = New OracleCommand(strSQL, .Conn)
                    Try
                        Comm.Parameters.Add(New OracleParameter("id", iid.ToString()))
                        Comm.Parameters.Add(New OracleParameter("stname", txtStname.Text))
                        Comm.Parameters.Add(New OracleParameter("stdesc", txtStdescrip.Text))
                        Comm.ExecuteNonQuery()
                    Catch ex As Exception
                        MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        ' Leaving from the Catch block still runs Finally, so the connection is
                        ' closed, DialogResult stays unset and the dialog stays open.
                        Exit Sub
                    Finally
                        Comm.Dispose()
                        .CloseConn()
                    End Try
                End With
            Case Else
                'แก้ไขสถานะหนังสือ
                If ChkName() = True Then
                    _stname = txtStname.Text
                Else
                    MessageBox.Show(getMessage("ชื่อสถานะนี้อยู่มีอยู่แล้วในระบบ กรุณาระบุชื่อใหม่"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If
                strSQL = "update LIB_SRLSTATUS set SRLSTSNAME =:stname, SRLSTSDESC = :stdesc "
                strSQL &= "where SRLSTSID =:stid"
                With New DbExecute
                    .OpenConn()
                    Comm = New OracleCommand(strSQL, .Conn)
                    Try
                        Comm.Parameters.Add(New OracleParameter("stname", txtStname.Text))
                        Comm.Parameters.Add(New OracleParameter("stdesc", txtStdescrip.Text))
                        Comm.Parameters.Add(New OracleParameter("stid", _stid.ToString()))
                        Comm.ExecuteNonQuery()
                    Catch ex As Exception
                        MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    Finally
                        Comm.Dispose()
                        .CloseConn()
                    End Try
                End With
        End Select
        ' Only reached when the insert or update did not throw; setting OK closes the modal dialog
        ' and tells the caller to reload.
        DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCancel.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' Gives early feedback when focus leaves the name box. It only warns, and the confirm handler
    ''' repeats both checks.
    ''' </summary>
    Private Sub txtStname_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles txtStname.LostFocus
        If txtStname.Text = "" Then
            MessageBox.Show(getMessage("กรุณากรอกชื่อถานะ"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        Else
            If ChkName() = True Then
                _stname = txtStname.Text
            Else
                MessageBox.Show(getMessage("ชื่อสถานะนี้อยู่มีอยู่แล้วในระบบ กรุณาระบุชื่อใหม่"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        End If
    End Sub

End Class
