Imports BelsaVik
Imports WuControl
Imports System.Windows.Forms

Public NotInheritable Class FrmConnection
    Inherits _inheritForm

    Dim dtCon As DataTable
    Dim connFile As String = My.Application.Info.DirectoryPath + "/connection.xml"

    Sub New()
        InitializeComponent()
        If Not IO.File.Exists(connFile) Then
            dtCon = NewConnectionTable()
            dtCon.Rows.Add("0", "wulibph4", "localhost", "1")
            Try
                Dim dsCon As New DataSet
                dsCon.Tables.Add(dtCon.Copy)
                dsCon.WriteXml(connFile)
            Catch ex As Exception
                MessageBox.Show(getMessage("สิทธิการใช้งานไม่เพียงพอ กรุณาเข้าใช้งานเป็น Administrator"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                ' The whole process ends when the seed file cannot be written.
                Environment.Exit(0)
            End Try
        End If

        dgvConnection.AutoGenerateColumns = False
        ColDB.DataPropertyName = "Name" : ColHost.DataPropertyName = "Host" : ColID.DataPropertyName = "ID" : ColUsed.DataPropertyName = "Default"
        ' Mono sized the filling database-name column while ColID and ColUsed were still visible
        ' and left it at its minimum when they were hidden; a layout sizes it again.
        dgvConnection.PerformLayout()

        loadConnection()
    End Sub

    Dim _serverName As String
    Public ReadOnly Property getServerName As String
        Get
            ' Cached after the first read, so a row picked with the connect button wins over the
            ' stored default.
            If _serverName = "" Then
                Dim dr = defaultConnection()
                If dr IsNot Nothing Then _serverName = dr("host").ToString
            End If
            Return _serverName
        End Get
    End Property

    Dim _serviceName As String
    Public ReadOnly Property getServiceName As String
        Get
            If _serviceName = "" Then
                Dim dr = defaultConnection()
                If dr IsNot Nothing Then _serviceName = dr("name").ToString
            End If
            Return _serviceName
        End Get
    End Property

    ''' <summary>
    ''' The row marked default or, with no default row, the first row in the loaded order;
    ''' Nothing when the table is empty.
    ''' </summary>
    Private Function defaultConnection() As DataRow
        Return If(dtCon.AsEnumerable.FirstOrDefault(Function(r) r("default").ToString = "1"), dtCon.AsEnumerable.FirstOrDefault())
    End Function

    ''' <summary>
    ''' An empty table with the columns of connection.xml: ID, Name, Host and Default.
    ''' </summary>
    Friend Shared Function NewConnectionTable() As DataTable
        Dim dt As New DataTable("Connection")
        dt.Columns.Add("ID") : dt.Columns.Add("Name") : dt.Columns.Add("Host") : dt.Columns.Add("Default")
        Return dt
    End Function

    Private Sub loadConnection()
        Dim ds As New DataSet
        ds.ReadXml(connFile)
        ' Sorts the default row first, since a space sorts before "0", and the rest by name, e.g.
        ' " - b" before "0 - a". CopyToDataTable throws if the file holds no rows.
        If ds.Tables.Count = 0 OrElse ds.Tables(0).Rows.Count = 0 Then
            dtCon = NewConnectionTable()
        Else
            dtCon = (From r In ds.Tables(0) Order By If(r("default").ToString = "1", " ", "0") & " - " & r.Item("name").ToString).CopyToDataTable
        End If
        dgvConnection.DataSource = dtCon
    End Sub

    Private Sub tsbAdd_Click(sender As Object, e As EventArgs) Handles tsbAdd.Click
        Dim f As New FrmAddConn(connFile)
        If f.ShowDialog = Windows.Forms.DialogResult.OK Then
            loadConnection()
        End If
    End Sub

    Private Sub dgvConnection_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvConnection.CellClick
        If e.RowIndex = -1 OrElse e.ColumnIndex = -1 Then Exit Sub
        Select Case (dgvConnection.Columns(e.ColumnIndex).Name)
            Case ColEdit.Name
                Dim f As New FrmAddConn(connFile, CStr(dgvConnection.Rows(e.RowIndex).Cells(ColID.Name).Value))
                If f.ShowDialog = Windows.Forms.DialogResult.OK Then
                    loadConnection()
                End If
            Case ColDel.Name
                Dim msg = getMessage("ท่านต้องการลบการเชื่อมต่อ ""{0}"" ใช่หรือไม่", dgvConnection.CurrentRow.Cells(ColDB.Name).Value.ToString)
                If MessageBox.Show(msg, "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    ' Looks the row up by ID.
                    dtCon.Rows.Remove(dtCon.AsEnumerable.FirstOrDefault(Function(r) r("id").ToString = CStr(dgvConnection.Rows(e.RowIndex).Cells(ColID.Name).Value)))
                    Dim ds As New DataSet
                    ' A DataTable can belong to only one DataSet, so a copy is written and dtCon
                    ' stays free of any set.
                    ds.Tables.Add(dtCon.Copy)
                    ds.WriteXml(connFile)
                End If
            Case ColDefault.Name
                Dim _id As String = dgvConnection.Rows(e.RowIndex).Cells(ColID.Name).Value
                For Each r As DataRow In dtCon.Rows
                    ' Leaves exactly one row marked "1", the one that was clicked.
                    r("default") = If(r("id").ToString = _id, "1", "0")
                Next
                dgvConnection.Refresh()

                Dim ds As New DataSet
                ds.Tables.Add(dtCon.Copy)
                ds.WriteXml(connFile)

            Case ColConn.Name
                _serverName = dgvConnection.Rows(e.RowIndex).Cells(ColHost.Name).Value
                _serviceName = dgvConnection.Rows(e.RowIndex).Cells(ColDB.Name).Value
                ' After closing, both properties return the chosen row.
                Me.Close()
        End Select
    End Sub

    Private Sub dgvConnection_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvConnection.CellDoubleClick
        ' A double-click on any column opens the edit dialog for that row.
        dgvConnection_CellClick(Nothing, New DataGridViewCellEventArgs(ColEdit.Index, e.RowIndex))
    End Sub

    Private Sub dgvConnection_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles dgvConnection.CellFormatting
        ' Mono draws its missing-image cross in an image cell that has no value, where .NET shows
        ' the column's image: the edit, delete and connect buttons all looked alike.
        Dim column = TryCast(dgvConnection.Columns(e.ColumnIndex), DataGridViewImageColumn)
        If column IsNot Nothing AndAlso e.Value Is Nothing Then e.Value = column.Image
    End Sub

    Private Sub dgvConnection_RowPostPaint(sender As Object, e As DataGridViewRowPostPaintEventArgs) Handles dgvConnection.RowPostPaint
        With (dgvConnection.Rows(e.RowIndex))
            ' ColDefault has no data property, so its tick is rebuilt from the hidden ColUsed
            ' value on paint. Only a changed tick is set: under Mono setting a cell repaints the
            ' row, which painted the grid again without end and left the dialogs it opens undrawn.
            Dim used As Boolean = (CStr(.Cells(ColUsed.Name).Value) = "1")
            If used.Equals(.Cells(ColDefault.Name).Value) Then Return
            .Cells(ColDefault.Name).Value = used
            ' Mono's RefreshEdit throws when the current cell (a check box) has no editing control.
            If dgvConnection.EditingControl IsNot Nothing Then dgvConnection.RefreshEdit()
        End With
    End Sub

End Class
