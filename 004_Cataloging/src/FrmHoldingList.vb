' Shows the holding records of one bibliographic id in a grid and reports the user's choice
' through the dialog result. The constructor fills the grid through loadHolding. Choosing a row
' with the OK button or a double-click stores its holding id and closes with OK. The New button
' closes with OK and an empty id, and the id is then read through getHoldingID.
Imports BelsaVik
Public NotInheritable Class FrmHoldingList
    Private Const formID As Integer = 24
    Dim _bibid, _holdingid As String
    Public Sub New(ByVal bibid As String)
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        _bibid = bibid
        loadHolding(bibid)

        ' When SerialControl.exe is missing from the application folder, the grid and
        ' TableLayoutPanel1 are disabled.
        If System.IO.File.Exists(My.Application.Info.DirectoryPath & "\SerialControl\SerialControl.exe") = False Then
            Me.TableLayoutPanel1.Enabled = False
            Me.dgvHolding.Enabled = False
        End If

    End Sub
    ReadOnly Property getHoldingID As String
        Get
            Return _holdingid
        End Get
    End Property
    Private Sub loadHolding(ByVal bibid As String)
        Dim sql As String = ""
        Dim db As New BelsaVik.Database.DbExecute
        sql = "select a.holdingid, b.locationinitial||' - '||b.locationnamethai locationname, c.freqdesc, a.leader "
        sql &= "from lib_srlmarcholding a, lib_location b, lib_srlfreq c "
        sql &= "where a.locationid=b.locationid and a.freqid=c.freqid and a.bibid=:BibID "
        sql &= "order by a.holdingid "
        Dim tb As DataTable = db.GetRows(sql, _
                                  New Database.SQLParam(":BibID", bibid, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100))
        Dim errmsg As String = db.GetError
        If errmsg <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "02", formID, 1, "1") & vbCrLf & errmsg, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
        End If
        If tb.Rows.Count > 0 Then
            For Each dr As DataRow In tb.Rows
                ' Zero-based index 5 of the leader holds the MARC record status; "d" gets the
                ' first status text, and any other value gets the second.
                If dr("leader").ToString.Substring(5, 1) = "d" Then
                    dgvHolding.Rows.Add(dr("holdingid").ToString, dr("locationname").ToString, dr("freqdesc").ToString, "ลบ")
                Else
                    dgvHolding.Rows.Add(dr("holdingid").ToString, dr("locationname").ToString, dr("freqdesc").ToString, "ปกติ")
                End If
            Next
            ' Rows(0) is sure to exist because the count check passed, so the first holding starts
            ' out current.
            dgvHolding.CurrentCell = dgvHolding.Rows(0).Cells(0)
        End If

    End Sub

    Private Sub btnSuccess_Click(sender As Object, e As EventArgs) Handles btnSuccess.Click
        If dgvHolding.SelectedRows.Count = 0 Then
            MessageBox.Show(getMessage("โปรดเลือกรายการระเบียนสิ่งพิมพ์ต่อเนื่อง"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Else
            _holdingid = dgvHolding.SelectedRows(0).Cells(ColHoldID.Name).Value.ToString
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub btnNew_Click(sender As Object, e As EventArgs) Handles btnNew.Click
        _holdingid = ""
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub dgvHolding_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvHolding.CellDoubleClick
        ' A header double-click gives RowIndex -1, so it is ignored.
        If e.RowIndex < 0 OrElse dgvHolding.CurrentRow Is Nothing Then Return
        _holdingid = dgvHolding.CurrentRow.Cells(ColHoldID.Name).Value.ToString
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub
End Class
