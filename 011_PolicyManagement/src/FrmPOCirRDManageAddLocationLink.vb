''' <summary>
''' Shows point rows from a DataTable in a grid, filters them by name as the user types, and links
''' the chosen point to a location. The search handler swaps Dt for a filtered copy of DtORG, or
''' back to DtORG, and then reruns the Load handler to rebuild the grid. On OK, a point of type "1"
''' is linked at once. Any other type opens a time dialog and sets OK only if that dialog returns
''' OK. A point already in gPoint sets PointID and returns Abort.
''' </summary>
Public Class FrmPOCirRDManageAddLocationLink
    Private Property Dt As New DataTable
    Private Property DtORG As New DataTable
    Private Property locationid As String
    Private Property locationNAME As String
    Private Property gPoint As ArrayList
    Public Property PointID As String
    Public Sub New(Dt As DataTable, locationid As String, gPoint As ArrayList, locationNAME As String)
        InitializeComponent()
        _Dt = Dt
        ' Both fields start as the same table; DtORG keeps the unfiltered rows, so each search
        ' filters the full set rather than the last result.
        _DtORG = Dt
        _locationid = locationid
        _locationNAME = locationNAME
        _gPoint = gPoint
    End Sub

    Private Sub FrmPOCirRDManageAddLocationLink_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Clearing is needed because the search handler calls this method again after each
        ' keystroke.
        DgvLocationPoint.Rows.Clear()

        For Each row As DataRow In Dt.Rows
            Dim PLID As String = row.Item("POINTID").ToString
            Dim PLName As String = row.Item("POINTNAME").ToString
            Dim PLTypeID As String = row.Item("pointtype").ToString
            Dim PLTypeName As String = row.Item("typename").ToString

            DgvLocationPoint.Rows.Add({PLID, PLName, PLTypeID, PLTypeName})
        Next

    End Sub


    Private Sub btOk_Click(sender As Object, e As EventArgs) Handles btOk.Click
        Try
            Dim intRow As Integer = DgvLocationPoint.CurrentCell.RowIndex
            ' The link id is requested before the duplicate and type checks.
            Dim NDDPOINTLINKID As String = cirfunc.InsertNDDPOINTLINKID()
            With DgvLocationPoint.Rows(intRow)

                ' gPoint holds the ids of points already linked to this location.
                If Not gPoint.Contains(.Cells(ColPLocationID.Name).Value.ToString) Then
                    If .Cells(ColPLTypeID.Name).Value.ToString = "1" Then
                        ' point
                        cirfunc.InsertNDDPOINTLINK(NDDPOINTLINKID, .Cells(ColPLocationID.Name).Value.ToString, locationid, "", "")
                        DialogResult = Windows.Forms.DialogResult.OK

                    Else
                        'time
                        PointID = .Cells(ColPLocationID.Name).Value.ToString
                        Using FrmPointTime As New FrmPOCirRDManagePoineLinkTime(1, locationid, PointID, .Cells(ColPLTypeName.Name).Value.ToString, .Cells(ColPLocationName.Name).Value.ToString)
                        Me.Hide()
                        If FrmPointTime.ShowDialog() = Windows.Forms.DialogResult.OK Then

                            DialogResult = Windows.Forms.DialogResult.OK

                        End If
                        End Using

                    End If
                Else

                    _PointID = .Cells(ColPLocationID.Name).Value.ToString
                    ' Abort tells the caller the point is already linked, and PointID names it.
                    DialogResult = Windows.Forms.DialogResult.Abort


                End If
            End With


        Catch ex As Exception

        End Try


    End Sub

    Private Sub btCancel_Click(sender As Object, e As EventArgs) Handles btCancel.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub tbxPLSearch_KeyUp(sender As Object, e As KeyEventArgs) Handles tbxPLSearch.KeyUp

        Try
            If tbxPLSearch.TextLength <> 0 Then
                Dim searchText As String = escapeLike(tbxPLSearch.Text)
                ' Typing "ab" gives POINTNAME LIKE '%ab%', which matches any name containing ab.
                Dim rowfilter As String = String.Format("POINTNAME LIKE '%{0}%'", searchText)
                Dim sorted As String = "POINTNAME ASC"
                Dim findRows As New DataView(DtORG, rowfilter, sorted, DataViewRowState.CurrentRows)
                Dt = Nothing
                Dt = findRows.ToTable()
            Else
                Dt = Nothing
                Dt = DtORG
            End If
            ' The Load handler rebuilds the grid from the new Dt.
            FrmPOCirRDManageAddLocationLink_Load(sender, e)
        Catch ex As Exception

        End Try


    End Sub
End Class
