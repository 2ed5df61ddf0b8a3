' Edits one row of lib_crlfield, chosen by the field id given to the constructor. Construction
' loads that row's list name, description and status into the form, then lists the operators
' linked to the field. Saving checks the trimmed list name and refuses it if another field of the
' same type already uses it, then updates the row. Every database error is shown under a code made
' from "01", formID, a step number and a sub-number.
Imports BelsaVik
Imports BelsaVik.Common
Imports BelsaVik.Message
Imports BelsaVik.Database
Imports Oracle.ManagedDataAccess.Client

Public Class FrmCrlConfig
    Const formID As Integer = 106
    ''' <summary>
    ''' Shared SQL buffer: each method overwrites it before use, so no text carries over from one
    ''' call to the next.
    ''' </summary>
    Dim strSQL As String = ""
    Dim fieldid As String = ""

    Public Sub New(ByVal fieldid As String)
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        Me.fieldid = fieldid

        ' Index 0 is the default (status 1); getFieldInfo replaces it only when the row is found.
        Me.cmbStatus.SelectedIndex = 0

        getFieldInfo(fieldid)
        getOperator(fieldid)
    End Sub

    Private Sub getFieldInfo(ByVal fieldid As String)
        strSQL = "select listfieldname, fielddesc, fieldstatus " & _
                 "from lib_crlfield where fieldid=:FieldID "
        Dim db As New DbExecute
        Dim dt As DataTable = db.GetRows(strSQL, New SQLParam() {New SQLParam(":FieldID", fieldid, OracleDbType.NVarchar2, 100)})
        ' An empty result with no error text is silent, so the boxes stay blank and the status
        ' stays at index 0.
        If dt Is Nothing OrElse dt.Rows.Count = 0 Then
            Dim sErr As String = db.GetError
            If sErr <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 2, "1") & vbNewLine & sErr, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        Else
            With dt.Rows(0)
                Me.txtListName.Text = .Item("listfieldname").ToString
                Me.txtDescript.Text = .Item("fielddesc").ToString
                ' Stored 1 maps to index 0 and any other number to index 1, so fieldstatus 0 gives
                ' index 1.
                Me.cmbStatus.SelectedIndex = If(CInt(.Item("fieldstatus")) = 1, 0, 1)
            End With
        End If
    End Sub

    Private Sub getOperator(ByVal fieldid As String)
        strSQL = "select condtname, condtsymbol, condtdesc " & _
                 "from lib_crlcondition a, lib_crllinkcond b "
        strSQL &= "where a.condtid=b.condtid and b.fieldid=:FieldID "
        Dim db As New DbExecute
        Dim dt As DataTable = db.GetRows(strSQL, New SQLParam() {New SQLParam(":FieldID", fieldid, OracleDbType.NVarchar2, 100)})
        ' Unlike getFieldInfo, an empty table is not an error here; it just adds no lines.
        If dt Is Nothing Then
            Dim sErr As String = db.GetError
            If sErr <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 3, "1") & vbNewLine & sErr, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        Else
            For Each dr As DataRow In dt.Rows
                ' Text is appended, one line per linked condition, e.g. symbol "=", name "EQ",
                ' desc "equal" gives "= (EQ) : equal".
                Me.txtOperator.Text &= String.Format("{0} ({1}) : {2}", dr.Item("condtsymbol").ToString, dr.Item("condtname").ToString, dr.Item("condtdesc").ToString) & vbNewLine
            Next
        End If
    End Sub

    Private Function saveConfig() As Boolean
        ' The trimmed name is both checked and saved, so a name of only spaces is rejected.
        If Me.txtListName.Text.Trim = "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", Me.formID, 4, "1") & vbNewLine & "กรุณาระบุชื่อคอลัมม์", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If

        strSQL = "select count(fieldid) from lib_crlfield a, lib_crllinktable b "
        ' The duplicate check covers only fields whose table links to the same typeid as this
        ' field's table. FieldID2 excludes the row being edited, so re-saving an unchanged name
        ' passes.
        strSQL &= "where a.tableid=b.tableid and typeid=(select typeid from lib_crllinktable a, lib_crlfield b where a.tableid=b.tableid and fieldid=:FieldID1) "
        strSQL &= "and listfieldname=:ListName and fieldid<>:FieldID2"
        Dim param() As SQLParam = _
                                  New SQLParam() { _
                                  New SQLParam(":FieldID1", Me.fieldid, OracleDbType.NVarchar2, 100), _
                                  New SQLParam(":ListName", Me.txtListName.Text.Trim, OracleDbType.NVarchar2, 100), _
                                  New SQLParam(":FieldID2", Me.fieldid, OracleDbType.NVarchar2, 100) _
                                  }
        Dim db As New DbExecute
        Dim cnt As Integer = db.ExecuteScalar(strSQL, param)
        ' The error text is read before cnt is trusted, so a failed query stops the save instead
        ' of passing as zero duplicates.
        Dim sErr As String = db.GetError
        If sErr <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", Me.formID, 4, "1") & vbNewLine & sErr, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If

        If cnt > 0 Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", Me.formID, 4, "2") & vbNewLine & "ชื่อคอลัมม์ไม่สามารซ้ำได้", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If

        strSQL = "update lib_crlfield set listfieldname=:ListName, " & _
                 "fielddesc=:FieldDesc, fieldstatus=:FieldStatus where fieldid=:FieldID "
        ' The description is saved as typed; only the list name is trimmed.
        param = New SQLParam() { _
                                New SQLParam(":ListName", Me.txtListName.Text.Trim, OracleDbType.NVarchar2, 100), _
                                New SQLParam(":FieldDesc", Me.txtDescript.Text, OracleDbType.NVarchar2, 100), _
                                New SQLParam(":FieldStatus", CInt(If(Me.cmbStatus.SelectedIndex = 0, 1, 0)).ToString, OracleDbType.NVarchar2, 100), _
                                New SQLParam(":FieldID", Me.fieldid, OracleDbType.NVarchar2, 100) _
                                }
        db.Execute(strSQL, param)
        sErr = db.GetError
        If sErr <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", Me.formID, 4, "3") & vbNewLine & sErr, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If

        Return True
    End Function

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub btnSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' A failed save leaves the dialog open. Cancel closes it without setting DialogResult OK.
        If saveConfig() Then Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub
End Class
