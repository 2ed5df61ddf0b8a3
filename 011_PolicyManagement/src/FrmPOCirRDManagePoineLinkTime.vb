' Lets the user edit the list of day-of-week and time entries for one point at one location. On
' load it fills the day combo with seven entries valued 0 to 6, and in Mode 2 it also loads the
' existing rows through cirfunc.GetNDDPOINTLINKTime. Rows are added with btAdd, which skips exact
' duplicates, and removed by clicking the delete column. OK is enabled only while the grid holds
' rows. Pressing it calls cirfunc.DelNDDPOINTLINK for the point and location, then inserts one
' record per grid row, each with a newly fetched id.
Imports BelsaVik
Imports BelsaVik.Dates
Imports BelsaVik.StringFormat

Public Class FrmPOCirRDManagePoineLinkTime
    ''' <summary>
    ''' Only 2 makes Load fetch existing rows; any other value starts with an empty grid and OK
    ''' disabled.
    ''' </summary>
    Private Property Mode As Integer '1=add 2=Edit
    Private Property TypeNAME As String
    Private Property locationid As String
    Public Property PointID As String
    Public Property PointNAME As String
    Private Property dtday As New DataTable
    Dim imgDel As Bitmap = My.Resources.GridDelete16
    ''' <summary>
    ''' The array index becomes the Dayofweek value, so SUN is 0 and SAT is 6.
    ''' </summary>
    Dim listday As String() = {"SUN", "MON", "TUE", "WED", "THUR", "FRI", "SAT"}

    Public Sub New(Mode As Integer, locationid As String, PointID As String, Optional TypeNAME As String = "", Optional PointNAME As String = "")

        ' This call is required by the designer.
        InitializeComponent()
        _Mode = Mode
        _locationid = locationid
        _PointID = PointID
        _TypeNAME = TypeNAME
        _PointNAME = PointNAME
        ' The text boxes change only when non-empty arguments are passed.
        If PointNAME <> "" Then tbxName.Text = PointNAME
        If TypeNAME <> "" Then tbxType.Text = TypeNAME
        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub btAdd_Click(sender As Object, e As EventArgs) Handles btAdd.Click
        Try
            Dim day As String = cbbDay.Text
            Dim dayofweek As String = cbbDay.SelectedValue.ToString
            Dim Timestr As String = DTP.Value.ToString("HH:mm")
            ' If a row already has the same day value and HH:mm time, for example "1" and "08:30",
            ' that row is selected instead of adding a second one.
            For Each dgvrow As DataGridViewRow In DgvPLTime.Rows
                If dgvrow.Cells(ColDayofweek.Name).Value.Equals(dayofweek) And dgvrow.Cells(ColTime.Name).Value.Equals(Timestr) Then
                    Dim index As Integer = dgvrow.Index
                    DgvPLTime.CurrentCell = DgvPLTime.Rows(index).Cells(ColDay.Name)
                    DgvPLTime.Rows(index).Cells(ColDay.Name).Selected = True
                    Exit Sub
                End If
            Next

            DgvPLTime.Rows.Add(dayofweek, day, Timestr, imgDel)
            ' Resets the picker to a fixed value built from BelsaVik date and time helpers, so
            ' each new entry starts from the same time.
            DTP.Value = Date.Parse(String.Format("{0} {1}", BelsaVik.Dates.DateTime.to_ShortDate("25630101"), BelsaVik.Dates.DateTime.to_LongTime("000000")))
            If DgvPLTime.Rows.Count <> 0 Then
                btOk.Enabled = True
            End If
        Catch ex As Exception
        End Try
    End Sub


    Private Sub FrmPOCirRDManagePoineLinkTime_Load(sender As Object, e As EventArgs) Handles Me.Load

        GetDay()
        If Mode = 2 Then
            GetPointlink()
        Else
            btOk.Enabled = False
        End If

    End Sub

    Private Function GetDay() As Boolean
        Try
            dtday.Clear()
            ' These names must match the DisplayMember and ValueMember set below.
            dtday.Columns.Add("Dayofweek", GetType(String))
            dtday.Columns.Add("Day", GetType(String))
            Dim i As Integer = 0
            For Each str As String In listday
                dtday.Rows.Add(i, str)
                i += 1
            Next
            cbbDay.DisplayMember = "Day"
            cbbDay.ValueMember = "Dayofweek"
            cbbDay.DataSource = dtday
        Catch ex As Exception
        End Try
    End Function

    Private Function GetPointlink() As Boolean
        Try
            Dim dtPLTime As New DataTable
            dtPLTime = cirfunc.GetNDDPOINTLINKTime(PointID, locationid)
            For Each dr As DataRow In dtPLTime.Rows
                ' Rows with an empty TIME are skipped, so a result holding only empty times leaves
                ' OK disabled.
                If dr("TIME").ToString <> "" Then
                    DgvPLTime.Rows.Add(dr("dayofweek").ToString, dr("Day").ToString, dr("TIME").ToString, imgDel)
                End If
            Next
            If DgvPLTime.Rows.Count <> 0 Then
                btOk.Enabled = True
            Else
                btOk.Enabled = False
            End If
        Catch ex As Exception
            ' After a load failure, both buttons are disabled and the dialog can only be
            ' cancelled.
            btAdd.Enabled = False
            btOk.Enabled = False
            MessageBox.Show(ex.Message)
        End Try

    End Function

    Private Sub DgvPLTime_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DgvPLTime.CellClick
        ' A header click reports RowIndex -1 and has no row to act on.
        If e.RowIndex = -1 Then
            Exit Sub
        End If
        Dim dgvr As DataGridViewRow = DgvPLTime.Rows(e.RowIndex)
        ' Only clicks in the delete column remove a row; other cells do nothing.
        If e.ColumnIndex = ColDel.Index Then
            DgvPLTime.Rows.RemoveAt(e.RowIndex)
            If DgvPLTime.Rows.Count = 0 Then
                btOk.Enabled = False
                Exit Sub
            End If
        End If
        dgvr = Nothing

    End Sub

    Private Sub btCancel_Click(sender As Object, e As EventArgs) Handles btCancel.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub btOk_Click(sender As Object, e As EventArgs) Handles btOk.Click
        Try
            ' Removing first makes the grid the complete new set rather than an addition to the
            ' old one.
            cirfunc.DelNDDPOINTLINK(PointID, locationid) 'ลบ ของเกาออกก่อน


            For Each dgvr As DataGridViewRow In DgvPLTime.Rows
                Dim LinkID As String = cirfunc.InsertNDDPOINTLINKID()
                ' The colon is stripped before storing, so "08:30" is saved as "0830".
                cirfunc.InsertNDDPOINTLINK(LinkID, PointID, locationid, dgvr.Cells(ColDayofweek.Name).Value.ToString, dgvr.Cells(ColTime.Name).Value.ToString.Replace(":", ""))
            Next
            ' Reached only when every call succeeds; if one throws, DialogResult stays unset and
            ' the dialog remains open.
            DialogResult = Windows.Forms.DialogResult.OK
        Catch ex As Exception
        End Try
    End Sub
End Class
