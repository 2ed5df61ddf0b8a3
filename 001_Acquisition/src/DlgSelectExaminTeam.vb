''' <summary>
''' Shows the active examination teams from lib_acqexaminteam and lets the user pick exactly one of
''' them. Selecting a team row stores its id in eTeam, which _ExTeam exposes, and lists that team's
''' members from objPolicy.GetExamineTeam. Clicking the grid leaves only the current row checked. OK
''' closes the dialog only when a row is checked, and Cancel closes it with Retry.
''' </summary>
Public Class DlgSelectExaminTeam
    Dim formId As Integer = GlobalVar._DlgSelectExaminTeam
    Dim strSQL As String = ""
    Dim objPolicy As New Policy
    Dim eTeam As String = ""
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        QueryTeamName()
    End Sub
    ''' <summary>
    ''' Returns the id of the row selected most recently, or an empty string if the selection has
    ''' never changed.
    ''' </summary>
    Public Property _ExTeam() As String
        Get
            Return eTeam
        End Get
        Set(ByVal value As String)

        End Set
    End Property
    Private Sub QueryTeamName()
        Try
            Dim tmpDt As New DataTable
            Dim _dbExecute As New BelsaVik.Database.DbExecute
            strSQL = "select * from lib_acqexaminteam where useflag=1"
            tmpDt = _dbExecute.GetRows(strSQL)

            ' A null or empty result leaves the grid's existing rows in place.
            If tmpDt Is Nothing OrElse tmpDt.Rows.Count = 0 Then
            Else
                DgvExaminTeam.Rows.Clear()
                For i As Integer = 0 To tmpDt.Rows.Count - 1
                    ' Each row gets an unchecked box, a 1-based number (the third record gets
                    ' "3"), the description and the id.
                    DgvExaminTeam.Rows.Add(False, (i + 1).ToString, tmpDt.Rows(i)("EXCTEAMDESC").ToString, tmpDt.Rows(i)("EXCTEAMID").ToString)
                Next
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 1, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try

    End Sub
    Private Sub Load_Detail(ByVal teamid As Integer)
        Dim dtDetail As New DataTable
        Try
            dtDetail = objPolicy.GetExamineTeam(teamid)
            ' The grid is cleared only when members are found, so a team with no members leaves
            ' the previous team's members on screen.
            If dtDetail.Rows.Count > 0 Then
                dgvTeamDetail.Rows.Clear()
                Dim CC As New DataGridViewComboBoxCell
                For index As Integer = 0 To dtDetail.Rows.Count - 1
                    dgvTeamDetail.Rows.Add(False, (index + 1).ToString, dtDetail.Rows(index)("fnamethai").ToString, dtDetail.Rows(index)("positionnamethai").ToString)
                Next
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 2, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
    Private Sub DgvExaminTeam_SelectionChanged(sender As System.Object, e As System.EventArgs) Handles DgvExaminTeam.SelectionChanged
        Try
            ' This also fires while rows are added in the constructor; any failure, such as a
            ' missing current row, is silently ignored.
            eTeam = DgvExaminTeam.CurrentRow.Cells("ColEXCTEAMID").Value.ToString
            Load_Detail(CInt(DgvExaminTeam.CurrentRow.Cells("ColEXCTEAMID").Value.ToString))
        Catch ex As Exception
        End Try
    End Sub

    Private Sub btnOK_Click(sender As System.Object, e As System.EventArgs) Handles btnOK.Click
        Dim DTteam As New ArrayList
        For Each row As DataGridViewRow In DgvExaminTeam.Rows
            ' Column 0 is the check box, and an unset cell converts to False.
            If CBool(row.Cells(0).Value) Then
                DTteam.Add(row.Cells("ColEXCTEAMID").Value.ToString)
            End If
        Next
        If DTteam.Count = 0 Then
            MessageBox.Show(getMessage("โปรดเลือกทีมตรวจรับทรัพยากรที่ต้องการ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Else
            ' Setting DialogResult closes the modal dialog; with nothing checked, it stays open.
            DialogResult = Windows.Forms.DialogResult.OK
        End If

    End Sub

    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click
        ' Callers must test for Retry, not Cancel.
        DialogResult = Windows.Forms.DialogResult.Retry
    End Sub

    Private Sub DgvExaminTeam_Click(sender As System.Object, e As System.EventArgs) Handles DgvExaminTeam.Click
        If DgvExaminTeam.RowCount > 0 Then
            For i As Integer = 0 To DgvExaminTeam.RowCount - 1
                DgvExaminTeam.Rows(i).Cells("Colcheck1").Value = False
            Next

            ' The loop has just cleared this cell, so the Else branch always runs, which leaves a
            ' single checked row.
            If CBool(DgvExaminTeam.CurrentRow.Cells("Colcheck1").Value) Then
                DgvExaminTeam.CurrentRow.Cells("Colcheck1").Value = False
            Else
                DgvExaminTeam.CurrentRow.Cells("Colcheck1").Value = True
            End If
        End If

    End Sub
End Class
