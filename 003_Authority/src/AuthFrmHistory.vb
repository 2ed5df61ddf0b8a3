' Shows the action history of one authority record in a grid and lets the user open a row's note
' in a dialog. The constructor builds the form and then calls LoadHistory, which joins the
' history, action, officer and member tables and fills dgvBibHistory. Each row carries a flag in
' column 4 and the note text in column 6, which the cell-click handler reads to decide whether to
' open the note.
Imports BelsaVik.Database
Imports BelsaVik.Dates

Public Class AuthFrmHistory
    Private strSQL As String
    Private dt As DataTable
    Sub New(ByVal auth_id As String)
        InitializeComponent()
        LoadHistory(auth_id)
    End Sub

    Sub LoadHistory(ByVal auth_id As String)
        Dim sql As String = ""

        Dim _DbExecute As New BelsaVik.Database.DbExecute

        sql = "Select a.HISDATE as dateact, a.HISNOTE, a.HISTIME as timeact, b.authactdetail, nvl2(c.memberid, c.fnamethai||' '||c.lnamethai, a.officerid) username "
        ' Outer joins keep history rows whose officer has no member record; they show the officer id.
        sql &= "from LIB_AUTHACTION b join LIB_AUTHHISTORY a on a.authactid=b.authactid left join lib_ptofficer d on a.officerid = d.officerid left join lib_ptmember c on d.memberid = c.memberid  "
        ' Single quotes in the id are doubled so the value stays inside the SQL string literal.
        sql &= "where a.authid= '" & Replace(auth_id, "'", "''") & "'  "


        dt = _DbExecute.GetRows(sql)
        If dt Is Nothing Then
            Dim ErrStr As String = _DbExecute.GetError
            If ErrStr <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "07", 1, 1, "1") & vbCrLf & ErrStr, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return
            End If
        End If
        Dim sdate, stime As String
        Dim i As Integer
        dgvBibHistory.Rows.Clear()
        For i = 0 To dt.Rows.Count - 1
            sdate = BelsaVik.Dates.DateTime.to_ShortDate(dt.Rows(i)("dateact").ToString())
            stime = BelsaVik.Dates.DateTime.to_LongTime(dt.Rows(i)("timeact").ToString())
            If dt.Rows(i)("hisnote").ToString() <> "" Then
                ' Rows with a note get flag "1" and the info icon. The row number is i + 1, so the
                ' first history row shows 1.
                dgvBibHistory.Rows.Add(i + 1, dt.Rows(i)("authactdetail").ToString(), dt.Rows(i)("username").ToString(), sdate & " " & stime, "1", My.Resources.GridInfo16, dt.Rows(i)("hisnote").ToString())
            Else
                ' Rows without a note get flag "0", a blank icon and an empty note.
                dgvBibHistory.Rows.Add(i + 1, dt.Rows(i)("authactdetail").ToString(), dt.Rows(i)("username").ToString(), sdate & " " & stime, "0", My.Resources.GridNothing16, "")
            End If
        Next
    End Sub

    Private Sub dgvBibHistory_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvBibHistory.CellClick
        Dim tmp As String
        Dim col_index As Integer = e.ColumnIndex
        ' Only clicks on the icon column (index 5) of a data row pass; header clicks have RowIndex
        ' -1.
        If col_index <> 5 OrElse e.RowIndex < 0 Then : Return : End If
        ' Only rows flagged "1" by LoadHistory hold a note, so other rows do nothing.
        If dgvBibHistory.Rows(e.RowIndex).Cells(4).Value.ToString() = "1" Then
            tmp = dgvBibHistory.Rows(e.RowIndex).Cells(6).Value.ToString()

            Using ff As DiglogHistoryDesc = New DiglogHistoryDesc(tmp)

                If ff.ShowDialog() = DialogResult.OK Then

                End If
            End Using
        End If
    End Sub

End Class
