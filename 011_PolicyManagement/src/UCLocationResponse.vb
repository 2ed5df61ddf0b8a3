Imports BelsaVik
Imports BelsaVik.Database

<System.ComponentModel.ToolboxItem(False)> _
Public Class UCLocationResponse

    ''' <summary>
    ''' Second part of every error code this control shows.
    ''' </summary>
    Private Const FormID As Integer = 158
    Private objPolicy As New AcqPolicy
    Private strSQL As String = ""
    Private _officerid As String = ""
    ''' <summary>
    ''' Set only when the location selection changes, then read by Load_LocResp and by the add
    ''' button; empty until then.
    ''' </summary>
    Private _locationid As String = ""

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Load_Location()

    End Sub


    ''' <summary>
    ''' Lists only rows with LOCATIONSTATUS=1, sorted by the Thai name even when English names are
    ''' shown. Each grid row gets a blank first cell, which RowPrePaint numbers, and ends with
    ''' locationid, which the selection handler reads back through the Collocationid column.
    ''' </summary>
    Private Sub Load_Location()
        Try
            Dim DB As New DbExecute
            strSQL = "select * from lib_location where LOCATIONSTATUS=1 order by LOCATIONNAMETHAI"
            Dim ds As New DataTable
            ds = DB.GetRows(strSQL)
            dgvLocation.Rows.Clear()
            For Each dr As DataRow In ds.Rows
                ' The "en" culture shows the English location name; any other culture shows the
                ' Thai name.
                If LocalSettings.Default.SysCulture.ToString() = "en" Then
                    dgvLocation.Rows.Add(New Object() {"", dr("LOCATIONINITIAL").ToString, dr("LOCATIONNAMEENG").ToString, dr("locationid").ToString})
                Else
                    dgvLocation.Rows.Add(New Object() {"", dr("LOCATIONINITIAL").ToString, dr("LOCATIONNAMETHAI").ToString, dr("locationid").ToString})
                End If
            Next

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 1, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' If Patron.exe is missing, only a message is shown. The form type is the assembly name plus
    ''' ".FrmPTSearch" and is used only if it implements ItfPatronSearch; otherwise the click does
    ''' nothing. sSearchType is set before the dialog opens.
    ''' </summary>
    Private Sub tsbAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbAdd.Click
        If IO.File.Exists(My.Application.Info.DirectoryPath & "\Patron\Patron.exe") Then
            Dim asm As System.Reflection.Assembly = Reflection.Assembly.LoadFrom(My.Application.Info.DirectoryPath & "\Patron\Patron.exe")
            Dim ty As Type = asm.GetType(asm.GetName.Name & ".FrmPTSearch")
            If GetType(ItfPatronSearch).IsAssignableFrom(ty) Then
                Dim PTSearch As ItfPatronSearch = Activator.CreateInstance(ty)
                Dim objForm As Form = PTSearch.getForm
                PTSearch.sSearchType = 1
                If objForm.ShowDialog = DialogResult.OK Then
                    _officerid = PTSearch.sOfficerID
                    ' Both outcomes reload the grid, so it shows the table's contents whether the
                    ' insert worked or was refused.
                    If InsertLocationResponse(_locationid, _officerid) Then
                        Load_LocResp()
                    Else
                        Load_LocResp()
                    End If
                End If
            End If
        Else
            MessageBox.Show(MessageLanguage.getMessage(Me.GetType(), "ไม่พบ Project Patron"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

    End Sub

    Private Sub Load_LocResp()
        Try
            'DbExecute ต้อง add imports BelsaVik.Database
            Dim DB As New DbExecute
            strSQL = "select * from lib_acqlocationresp where locationid=" & _locationid & ""
            Dim ds As New DataTable
            ds = DB.GetRows(strSQL)
            ' A null or empty result leaves the grid cleared. Each officer's display name comes
            ' from a separate objPolicy lookup for each row.
            If ds Is Nothing OrElse ds.Rows.Count = 0 Then
                dgvResponse.Rows.Clear()
            Else
                dgvResponse.Rows.Clear()
                For Each dr As DataRow In ds.Rows
                    dgvResponse.Rows.Add(New Object() {"", objPolicy.GetUserNameByOfficerid(dr("officerid").ToString), dr("officerid").ToString, dr("locationid").ToString})
                Next
            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 2, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' The duplicate check filters on officerid alone, so an officer already linked to any location
    ''' is refused and each officer ends up with at most one location. The function returns True
    ''' only when GetError is empty after the insert. After an exception it shows code 3 and falls
    ''' through to the default False.
    ''' </summary>
    Private Function InsertLocationResponse(ByVal locationid As String, ByVal officerid As String) As Boolean
        Dim DB As New DbExecute
        Try
            strSQL = "select * from lib_acqlocationresp"
            strSQL &= " where officerid=" & officerid
            Dim ds As New DataTable
            ds = DB.GetRows(strSQL)
            If ds Is Nothing OrElse ds.Rows.Count = 0 Then
                strSQL = "insert into lib_acqlocationresp(officerid,locationid)"
                strSQL &= " values("
                strSQL &= officerid & ""
                strSQL &= "," & locationid
                strSQL &= ")"
                DB.Execute(strSQL)
                If DB.GetError <> "" Then
                    Return False
                Else
                    Return True
                End If
            Else
                MessageBox.Show("ผู้มีสิทธิ์ทำรายการจัดซื้อจัดหาในแต่ละสาขาไม่สามารถซ้ำได้ และแต่ละคนไม่สามารถอยู่ได้มากกว่า 1 สาขา", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 3, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Function

    Private Sub dgvResponse_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles dgvResponse.RowPrePaint
        ' Writes the 1-based row number into the first cell, so row index 2 shows 3. It writes
        ' only when the text differs, so the value is not reset on every repaint.
        If CStr(dgvResponse.Rows(e.RowIndex).Cells(0).Value) <> CStr(e.RowIndex + 1) Then dgvResponse.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
    End Sub

    Private Sub dgvLocation_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvLocation.SelectionChanged
        ' Mono raises SelectionChanged while it rebinds the grid, before there is a current row,
        ' and while it disposes the screen, whose grids have lost their columns.
        If dgvLocation.CurrentRow Is Nothing OrElse Disposing Then Exit Sub
        ' The Collocname cell becomes the caption above the response grid.
        lblLocation.Text = dgvLocation.CurrentRow.Cells("Collocname").Value.ToString
        _locationid = dgvLocation.CurrentRow.Cells("Collocationid").Value.ToString
        Load_LocResp()
    End Sub

    Private Sub dgvLocation_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles dgvLocation.RowPrePaint
        If CStr(dgvLocation.Rows(e.RowIndex).Cells(0).Value) <> CStr(e.RowIndex + 1) Then dgvLocation.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
    End Sub


    Private Sub dgvResponse_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvResponse.CellContentClick
        ' Column index 4 comes after the four values each row is given, so it is a column defined
        ' on the grid itself. The officer and location ids come from CurrentRow, not from
        ' e.RowIndex, and the delete matches both ids. The grid is reloaded without checking
        ' GetError.
        If e.ColumnIndex = 4 Then
            If MessageBox.Show("ยืนยันการลบผู้มีสิทธิ์ทำรายการจัดซื้อจัดหาหรือไม่", "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                Try
                    Dim DB As New DbExecute
                    strSQL = "delete from lib_acqlocationresp where officerid=" & dgvResponse.CurrentRow.Cells("Colofficerid").Value.ToString & ""
                    strSQL &= " and locationid=" & dgvResponse.CurrentRow.Cells("Colloc").Value.ToString
                    DB.Execute(strSQL)
                    Load_LocResp()
                Catch ex As Exception
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 4, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End Try
            End If
        End If
    End Sub

End Class
