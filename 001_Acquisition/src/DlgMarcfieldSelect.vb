' Lets the user pick a MARC tag and one of its subfields, then hands the choice back to the caller
' through the TagID, Subfield and MergeFlag properties. Typing a three-digit numeric tag loads
' that tag's subfields from lib_bibsubfield into the grid. It also sets the merge checkbox from
' whether the tag is repeatable. A mouse handler manages the check marks, and OK returns the first
' checked subfield. Cancel closes the dialog without touching the properties.
Imports BelsaVik
Imports BelsaVik.Database
Imports Oracle.ManagedDataAccess.Client

Public Class DlgMarcfieldSelect

    ''' <summary>
    ''' Used only to ask whether a tag is repeatable.
    ''' </summary>
    Dim acqRecord As New ACQ_RECORD

    ''' <summary>
    ''' Holds the text "True" or "False" rather than a Boolean, and is set only by a successful OK.
    ''' </summary>
    Public Property MergeFlag As String

    Public Property TagID As String

    Public Property Subfield As String


    Private Sub getSubfield(ByVal tagid As String)
        Dim sqlQuery As String = ""

        dgvSubfield.Rows.Clear()
        ' The display column joins code and description as "code - description", while the second
        ' column keeps the bare code that OK returns.
        sqlQuery = "select subfield||' - '||description data, subfield from lib_bibsubfield where tagid=:TagID order by subfield"
        Dim db As New DbExecute
        Dim dt As DataTable = db.GetRows(sqlQuery, New SQLParam() {
                                         New SQLParam(":TagID", tagid, OracleDbType.Varchar2, 100)})

        ' When the query fails and reports an error, the user is warned and the grid stays empty.
        If IsNothing(dt) Then
            Dim err As String = db.GetError
            If err <> "" Then
                MessageBox.Show($"{String.Format("{0}.{1}.{2}.{3}", 6, 1, 3, "1")}" & vbNewLine & err,
                        "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
        End If

        For Each dr As DataRow In dt.Rows
            ' Each row starts unchecked as the text "False", which CBool later reads in both OK
            ' and the mouse handler.
            dgvSubfield.Rows.Add({"False", dr("data").ToString, dr("subfield").ToString})
        Next
        ' A repeatable tag forces merge on and locks the checkbox; any other tag defaults to off
        ' but leaves the choice to the user.
        Dim rptFlag As Boolean = acqRecord.GetRePeatTag(tagid)
        If rptFlag Then
            chkMerge.Checked = True
            chkMerge.Enabled = False
        Else
            chkMerge.Checked = False
            chkMerge.Enabled = True
        End If
    End Sub

    Private Sub txtTagID_TextChanged(sender As Object, e As EventArgs) Handles txtTagID.TextChanged
        ' Any other input clears the grid, so subfields from an earlier tag cannot be chosen.
        If txtTagID.Text.Trim.Length = 3 AndAlso IsNumeric(txtTagID.Text) Then
            getSubfield(txtTagID.Text.Trim)
        Else
            dgvSubfield.Rows.Clear()
        End If

    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        'Select subfield/position หลายอัน จะเลือกอันแรกเสมอ
        If txtTagID.Text.Trim.Length = 3 Then
            _TagID = txtTagID.Text.Trim
            Dim subfs As New List(Of String)
            For Each r As DataGridViewRow In dgvSubfield.Rows
                If CBool(r.Cells(ColChk.Name).Value) Then
                    subfs.Add(CStr(r.Cells(ColValue.Name).Value))
                End If
            Next
            If subfs.Count = 0 Then
                MessageBox.Show("กรุณาเลือก Subfield / Position",
                "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            Else
                ' Rows follow the query's "order by subfield", so the first checked row holds the
                ' lowest checked code.
                _Subfield = subfs(0)
            End If

            If chkMerge.Checked Then
                MergeFlag = "True"
            Else
                MergeFlag = "False"
            End If
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub

    Private Sub dgvSubfield_CellMouseUp(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgvSubfield.CellMouseUp
        If e.Button = Windows.Forms.MouseButtons.Left Then

            ' pos counts the rows before the first checked one, so it becomes that row's index; if
            ' no row is checked, it ends at the row count.
            Dim pos As Integer = 0
            Dim subfs As New List(Of String)
            For Each r As DataGridViewRow In dgvSubfield.Rows
                If CBool(r.Cells(ColChk.Name).Value) Then
                    subfs.Add(CStr(r.Cells(ColValue.Name).Value))
                    Exit For
                Else
                    pos += 1
                End If
            Next

            If subfs.Count = 0 Then
                ' With nothing checked, the clicked row becomes checked; header clicks (RowIndex
                ' -1) are skipped.
                If dgvSubfield.Rows.Count <> 0 AndAlso e.RowIndex >= 0 Then dgvSubfield.Rows(e.RowIndex).Cells(ColChk.Name).Value = True
            Else
                'เลือกอันที่ ต่างจากรายการที่เลือกไว้แรกสุด จะไม่ให้ uncheck
                If e.RowIndex = pos Then
                    dgvSubfield.Rows(e.RowIndex).Cells(ColChk.Name).Value = False
                End If
            End If

        End If
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        ' Setting DialogResult closes the modal dialog.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub
End Class
