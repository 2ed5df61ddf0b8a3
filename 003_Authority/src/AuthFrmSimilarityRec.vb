' Shows authority records that the database reports as similar to a given record, and, in
' selection mode, lets the user tick rows to hand back to the caller. The constructor saves its
' arguments, fills the grid through LoadSimilarity, and then shapes the controls through
' ManageForm according to the flag. Pressing OK copies the ticked rows into ReturnRecord and
' closes the dialog, and the caller then reads that table through ReturnListRec.
Imports System.Data
Imports BelsaVik
Imports BelsaVik.Database
Imports BelsaVik.DataSearch
Imports BelsaVik.FMS_WebService
Imports System.ServiceModel
Imports System.Data.OleDb

Public Class AuthFrmSimilarityRec
    Inherits BelsaVik._inheritForm
    Private AuthorityID As String
    Private AuthorityTypeID As String
    Private AuthorityTag As String
    Private AuthHeading As String
    Private strSQL As String
    Private FCGSQL As New FcGenerateSQL
    Private formID As String = "Not applicable"
    Private ViewFlag As String = "view"
    Private ReturnRecord As DataTable
    Public Sub New(ByVal auth_id As String, ByVal auth_type As String, ByVal auth_tag As String, ByVal auth_opac As String, ByVal flag As String)
        InitializeComponent()

        AuthorityID = auth_id
        AuthorityTypeID = auth_type
        AuthorityTag = auth_tag
        AuthHeading = auth_opac
        ViewFlag = flag

        LoadSimilarity(AuthorityID, AuthHeading, AuthorityTag, AuthorityTypeID)
        ManageForm()
    End Sub

    Public Overrides Sub Refresh()
        lblTitle.Text = getMessage("ระเบียนคล้าย")
    End Sub

    Private Sub cbCheckAll_CheckedChanged(sender As Object, e As EventArgs) Handles cbCheckAll.CheckedChanged
        If cbCheckAll.Checked = True Then
            For Each dgvr As DataGridViewRow In dgvListSubject.Rows
                dgvr.Cells(0).Value = True
            Next
        Else
            For Each dgvr As DataGridViewRow In dgvListSubject.Rows
                dgvr.Cells(0).Value = False
            Next
        End If
    End Sub
    Private Sub btnCancle_Click(sender As Object, e As EventArgs) Handles btnCancle.Click
        Me.Close()
    End Sub
    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        ' The table is rebuilt on every OK click, so selections from an earlier click do not pile
        ' up.
        ReturnRecord = New DataTable("ReturnRecord")
        ReturnRecord.Columns.Add("AuthID", GetType(String))
        ReturnRecord.Columns.Add("TagID", GetType(String))
        ReturnRecord.Columns.Add("ViewCatalog", GetType(String))
        ReturnRecord.Columns.Add("ViewOpac", GetType(String))
        ReturnRecord.Columns.Add("HDSt", GetType(String))
        For Each dgvr As DataGridViewRow In dgvListSubject.Rows
            ' The first cell holds the tick box, and it starts as False for every loaded row.
            If CBool(dgvr.Cells(0).Value) Then
                ReturnRecord.Rows.Add(dgvr.Cells("subject_id").Value.ToString, dgvr.Cells("subject_Tag").Value.ToString, dgvr.Cells("subject_MARC").Value.ToString, dgvr.Cells("subject_LCSH").Value.ToString, dgvr.Cells("SubjectHDSt").Value.ToString)
            End If
        Next
        ' Setting DialogResult on a modal form closes it, so no explicit Close call is needed
        ' here.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub
    Public Sub LoadSimilarity(ByVal auth_id As String, ByVal opac_view As String, ByVal auth_tag As String, ByVal auth_type As String)
        Dim ERROR_NO As Integer = 1
        strSQL = FCGSQL.SQLGetSimilarityRecInType(auth_id, auth_type, opac_view)
        Dim dt As DataTable
        Dim dbUtil As New DbExecute
        dt = dbUtil.GetRows(strSQL)
        Dim strError As String = dbUtil.GetError
        ' A non-empty error text means the query failed. The user then sees a code such as "07.Not
        ' applicable.1.1" with the error below it, and the grid stays empty.
        If strError <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "07", formID, ERROR_NO, "1") + vbCrLf + strError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Else
            For Each dataRow As DataRow In dt.Rows
                dgvListSubject.Rows.Add(False, dataRow.Item("AUTHTAG").ToString, dataRow.Item("AUTHID").ToString, dataRow.Item("AUTHVIEWOPAC").ToString, dataRow.Item("AUTHVIEWCATALOG").ToString, dataRow.Item("HEADINGSTATUS").ToString)
            Next
        End If
    End Sub
    Public Sub ManageForm()
        ' Only the exact value "load" turns on selection. Any other flag, including the default
        ' "view", hides the tick column, check-all and OK.
        If ViewFlag = "load" Then
            Panel2.Visible = True
        Else
            cbCheckAll.Visible = False
            dgvListSubject.Columns(0).Visible = False
            btnOK.Visible = False
            btnCancle.Text = getMessage("ปิด")
        End If

    End Sub
    ''' <summary>
    ''' This is Nothing until OK has been clicked at least once.
    ''' </summary>
    Public ReadOnly Property ReturnListRec() As DataTable
        Get
            Return (ReturnRecord)
        End Get
    End Property
End Class
