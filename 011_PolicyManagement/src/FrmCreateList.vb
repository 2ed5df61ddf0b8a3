' Lists the fields set up for a chosen list type and lets the user filter them by status and open
' one field's settings dialog. The constructor fills the type combo, getCrlField loads one type's
' fields into the grid, and the status handler hides or shows rows. Both queries reuse the shared
' strSQL field. When a query returns no table, a warning shows a coded message built from formID
' plus db.GetError.
Imports BelsaVik
Imports BelsaVik.Database
Imports Oracle.ManagedDataAccess.Client

Public Class FrmCreateList
    Private Const formID As Integer = 105

#Region "Create list"

    ''' <summary>
    ''' Shared SQL text, overwritten by each query method before it runs.
    ''' </summary>
    Dim strSQL As String = ""

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        tscStatus.SelectedIndex = 0
        getCrlType()

    End Sub

    Private Sub getCrlType()
        strSQL = "select typeid, typename from lib_crltype" _
        & " where typestatus=:TypeStatus "
        Dim db As New DbExecute

        Dim dt As DataTable = db.GetRows(strSQL _
            , New SQLParam(":TypeStatus", "1", OracleDbType.Varchar2, 100))

        If dt Is Nothing Then
            Dim msg As String = db.GetError
            If msg <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 2, "1") & vbNewLine & msg, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        Else

            'Show
            tscType.ComboBox.DisplayMember = "typename"
            ' The member names are set before DataSource so the binding uses typename for display
            ' and typeid for the value.
            tscType.ComboBox.ValueMember = "typeid"
            tscType.ComboBox.DataSource = dt

        End If
    End Sub

    Private Sub getCrlField(ByVal typeid As String)
        strSQL = "select listfieldname, fielddesc, fieldstatus, b.fieldid, " _
        & " LISTAGG(condtsymbol, ',') WITHIN GROUP(order by d.CONDTID) condtsymbol "
        ' Inner joins drop any field with no linked condition, and grouping by field gives one row
        ' per field with its condition symbols joined by commas in CONDTID order.
        strSQL &= "from lib_crllinktable a, lib_crlfield b, lib_crlcondition c, lib_crllinkcond d "
        strSQL &= "where a.tableid=b.tableid and b.fieldid=d.fieldid and c.condtid=d.condtid" _
            & " and a.typeid=:TypeID "
        strSQL &= "group by listfieldname, fielddesc, fieldstatus, b.fieldid"

        Dim db As New DbExecute
        Dim dt As DataTable = db.GetRows(strSQL _
            , New SQLParam(":TypeID", typeid, OracleDbType.Varchar2, 100))

        If dt Is Nothing Then
            Dim msg As String = db.GetError
            If msg <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 3, "1") & vbNewLine & msg, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        Else

            dgvCreateList.Rows.Clear()
            For Each dr As DataRow In dt.Rows
                dgvCreateList.Rows.Add(1)
                With dgvCreateList.Rows(dgvCreateList.Rows.Count - 1)
                    .Cells("ColDisp").Value = dr("listfieldname").ToString
                    .Cells("ColDesc").Value = dr("fielddesc").ToString
                    .Cells("ColOperator").Value = dr("condtsymbol").ToString
                    ' Status "0" maps to the first label and any other value to the second; these
                    ' labels must match tscStatus item text exactly, or the filter hides the rows.
                    .Cells("ColStatus").Value = If(dr("fieldstatus").ToString = "0",
                                             "ไม่ใช้งาน", "ใช้งาน")
                    .Cells("ColFieldID").Value = dr("fieldid").ToString
                End With

            Next
        End If
    End Sub

#Region "ToolStrip Event"
    Private Sub tscStatus_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles tscStatus.SelectedIndexChanged
        For Each row As DataGridViewRow In dgvCreateList.Rows
            ' Index 0 shows every row; any other choice shows only rows whose status text equals
            ' the selected text.
            If tscStatus.SelectedIndex = 0 OrElse CStr(row.Cells("ColStatus").Value) = tscStatus.Text Then
                row.Visible = True
            Else
                row.Visible = False
            End If
        Next
    End Sub

    Private Sub tscType_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles tscType.SelectedIndexChanged
        getCrlField(tscType.ComboBox.SelectedValue.ToString)
        ' Reloading recreates every row as visible, so the current status filter is applied again.
        tscStatus_SelectedIndexChanged(Nothing, EventArgs.Empty)
    End Sub
#End Region

#Region "DatagridView Event"
    Private Sub dgvCreateList_CellClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvCreateList.CellClick
        ' A click in the edit column behaves like a double-click on that row.
        If e.ColumnIndex = ColEdit.Index Then
            dgvCreateList_CellDoubleClick(Nothing, e)
        End If
    End Sub

    Private Sub dgvCreateList_CellDoubleClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvCreateList.CellDoubleClick
        ' Header clicks give row index -1 and are ignored.
        If e.RowIndex < 0 Then Exit Sub
        Dim frm As New FrmCrlConfig(CStr(dgvCreateList.Rows(e.RowIndex).Cells("ColFieldID").Value))
        If frm.ShowDialog = DialogResult.OK Then
            ' After an OK close, the current type is reloaded and filtered again so the grid shows
            ' the saved changes.
            tscType_SelectedIndexChanged(Nothing, EventArgs.Empty)
        End If
    End Sub
#End Region

#End Region

End Class
