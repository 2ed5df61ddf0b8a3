' Dialog for creating or editing a payment type row in lib_cirpaymenttype. When it is built with a
' cpid, it fills the name and description fields from that row. The OK button requires a name, and
' savePayment then rejects a name already used by another active row and writes through a single
' MERGE. Only a successful save sets DialogResult to OK, so the dialog closes only then.
Imports BelsaVik.Database
Imports Oracle.ManagedDataAccess.Client

Public Class FrmPaymentDetail
    Inherits BelsaVik._inheritForm
    Private Const formID As Integer = 179
    ''' <summary>
    ''' An empty value means a new record. It decides both whether the duplicate check excludes the
    ''' record's own row and which MERGE branch runs.
    ''' </summary>
    Private _cpid As String = ""
    Public Sub New(Optional ByVal cpid As String = "")
        InitializeComponent()
        _cpid = cpid
        If cpid <> "" Then
            getPaymentInfo(cpid)
        End If
    End Sub
    Private Sub getPaymentInfo(ByVal cpid As String)
        Dim tmpDB As New DbExecute
        Dim dt As DataTable

        Dim sql As String
        sql = "select cpname, cpdesc from lib_cirpaymenttype where cpid=:cpid "
        dt = tmpDB.GetRows(sql, New BelsaVik.Database.SQLParam(":cpid", cpid, OracleDbType.Varchar2, 100))
        If Not dt Is Nothing AndAlso dt.Rows.Count > 0 Then
            txtName.Text = dt(0).Item("cpname").ToString
            txtDesc.Text = dt(0).Item("cpdesc").ToString
        Else
            ' When no row matches, the text boxes keep their current contents, so the form opens
            ' blank.
            Return
        End If
    End Sub
    Private Function savePayment(ByVal name As String, ByVal desc As String) As Boolean
        Dim result As Boolean = False

        Dim params As New List(Of BelsaVik.Database.SQLParam)
        ' The name is lowered here and compared with lower(cpname), so "Cash" and "cash" count as
        ' duplicates.
        params.Add(New BelsaVik.Database.SQLParam(":cpname", name.ToLower, OracleDbType.Varchar2, 100))

        Dim sql As String = "select count(cpid) from lib_cirpaymenttype "
        sql &= "where lower(cpname)=:cpname and cpstatus=1 "
        ' When editing, the record's own row is excluded, so saving it with its name unchanged is
        ' not reported as a duplicate.
        If _cpid <> "" Then
            sql &= "and cpid<>:cpid "
            params.Add(New BelsaVik.Database.SQLParam(":cpid", _cpid, OracleDbType.Varchar2, 100))
        End If

        Dim tmpDB As New BelsaVik.Database.DbExecute
        Dim count As Integer = 0
        count = tmpDB.ExecuteScalar(sql, params.ToArray)
        If count > 0 Then
            MessageBox.Show("รูปแบบนี้มีอยู่แล้ว", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return result
        End If

        ' In Oracle an empty _cpid binds as NULL, which matches no row. A new record therefore
        ' goes to the insert branch and gets the current highest cpid plus one.
        sql = "merge into lib_cirpaymenttype using dual on (cpid=:m_cpid) "
        sql &= "when matched then update set cpname=:u_cpname, cpdesc=:u_cpdesc "
        sql &= "when not matched then insert(cpid, cpname, cpdesc, cpdelflag, cpstatus) "
        sql &= "values((select max(cpid)+1 from lib_cirpaymenttype), :i_cpname, :i_cpdesc, 1, 1)"

        tmpDB.Execute(sql, _
                      New BelsaVik.Database.SQLParam(":m_cpid", _cpid, OracleDbType.Varchar2, 100), _
                      New BelsaVik.Database.SQLParam(":u_cpname", name, OracleDbType.Varchar2, 100), _
                      New BelsaVik.Database.SQLParam(":u_cpdesc", desc, OracleDbType.Varchar2, 100), _
                      New BelsaVik.Database.SQLParam(":i_cpname", name, OracleDbType.Varchar2, 100), _
                      New BelsaVik.Database.SQLParam(":i_cpdesc", desc, OracleDbType.Varchar2, 100))

        ' On failure result stays False, so the caller leaves the dialog open.
        Dim errMessage As String = tmpDB.GetError
        If errMessage = "" Then
            result = True
        Else
            MessageBox.Show(errMessage, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
        Return result
    End Function
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub

    Private Sub btnSuccess_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSuccess.Click
        If txtName.Text = "" Then
            MessageBox.Show("โปรดระบุรูปแบบการจ่ายค่าปรับ", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If
        If savePayment(txtName.Text, txtDesc.Text) Then
            Me.DialogResult = DialogResult.OK
        End If
    End Sub
End Class
