' Edits the external person type lookup table in a grid form. The constructor loads every row of
' lib_ptextpersontype, sorted by Thai name, into the grid. Double-clicking a row copies it into
' eType and the text boxes. Save then updates that row, or inserts a new one when eType holds no
' id. Delete removes the selected row. After each successful change the grid reloads, and failures
' show a dotted code built from "08", FormID, a level and a step.
Imports BelsaVik.Database
Imports Oracle.ManagedDataAccess.Client
Imports BelsaVik
Public Class FrmExtType
    Private Const FormID As Integer = 6
    Private strSQL As String = ""
    Private ExtTypeID As String = ""
    ''' <summary>
    ''' Holds the row picked in the grid. An empty or Nothing ExtTypeID switches SaveType to insert
    ''' and makes delete do nothing.
    ''' </summary>
    Private eType As sExpType
    Structure sExpType
        Public ExtTypeID As String
        Public Nameth As String
        Public NameEng As String
    End Structure
    Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.cCheck.HeaderCell = New DatagridViewCheckBoxHeader
        ' Runs after InitializeComponent so the grid and its columns exist before rows are added.
        Call Load_extType()

    End Sub
    Private Sub btnClear_Click(sender As Object, e As EventArgs) Handles btnClear.Click
        Call Clear()
    End Sub
    Private Sub Clear()
        txtExtTypeTh.Text = ""
        txtExtTypeEng.Text = ""
        ExtTypeID = ""
        ' Resets all fields of the structure, which returns SaveType to insert mode.
        eType = Nothing
    End Sub
    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        If txtExtTypeTh.Text = "" Then
            ' A Thai name is required, but the English name may be left empty.
            MessageBox.Show(getMessage("โปรดระบุ") & lblExtTypeTh.Text, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        Call SaveType()
    End Sub
    Private Sub dgvExtType_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvExtType.CellDoubleClick
        ' A double-click on the header row gives a RowIndex of -1 and is ignored.
        If e.RowIndex < 0 Then Exit Sub
        eType = Nothing
        ' Cells 2 to 4 hold the id, Thai name and English name in the order Load_extType adds
        ' them. Cell 0 is the checkbox and cell 1 is the row number.
        eType.ExtTypeID = dgvExtType.Rows(e.RowIndex).Cells(2).Value.ToString
        eType.Nameth = dgvExtType.Rows(e.RowIndex).Cells(3).Value.ToString
        eType.NameEng = dgvExtType.Rows(e.RowIndex).Cells(4).Value.ToString

        Me.txtExtTypeTh.Text = eType.Nameth
        Me.txtExtTypeEng.Text = eType.NameEng
    End Sub
    Private Sub datagridview_RowPrePaint(sender As Object, e As DataGridViewRowPrePaintEventArgs) Handles dgvExtType.RowPrePaint
        Dim DgvType As DataGridView = DirectCast(sender, DataGridView)
        ' Rewrites the running number on each repaint, so it follows the current row order, for
        ' example the third row shows 3.
        DgvType.Rows(e.RowIndex).Cells(1).Value = e.RowIndex + 1
    End Sub
    Private Sub Load_extType()
        strSQL = "select * from lib_ptextpersontype"
        strSQL &= " order by extpersonnamethai"
        Dim Db As New DbExecute
        Dim dt As DataTable = Db.GetRows(strSQL)
        If Db.GetError <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", FormID, 1, 0) & vbCrLf & Db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        Else
            If dt.Rows.Count = 0 Then
                ' Clearing before filling keeps a reload from appending duplicates, and an empty
                ' result leaves an empty grid.
                dgvExtType.Rows.Clear()
                Exit Sub

            ElseIf dt.Rows.Count > 0 Then
                dgvExtType.Rows.Clear()
                For Each dr As DataRow In dt.Rows
                    dgvExtType.Rows.Add(False, "", dr("extpersontypeid"), dr("extpersonnamethai"), dr("extpersonnameeng"))
                Next dr
            End If

        End If
    End Sub
    Private Sub btndelete_Click(sender As Object, e As EventArgs) Handles btndelete.Click
        Dim level As Integer = 2
        Try
            ' Comparing a String with Nothing treats an empty string as equal, so a cleared
            ' selection exits without touching the database.
            If eType.ExtTypeID <> Nothing Then
                strSQL = "delete from lib_ptextpersontype where extpersontypeid = :extpersontypeid"
            Else
                Exit Sub
            End If
            Dim Db As New DbExecute
            Db.Execute(strSQL, New SQLParam(":extpersontypeid", eType.ExtTypeID, OracleDbType.Varchar2, 100))
            If Db.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", FormID, level, "1") & vbCrLf & Db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Me.DialogResult = Windows.Forms.DialogResult.Retry
                Exit Sub
            Else
                ' Clearing before the reload drops the deleted row's id, so a later save inserts
                ' instead of updating a missing row.
                Call Clear()
                Call Load_extType()
            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", FormID, level, "2") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub SaveType()
        Dim level As Integer = 3
        Dim spr As New List(Of SQLParam)
        Try
            If eType.ExtTypeID = Nothing Then
                ' The insert names only the two name columns and supplies no value for
                ' extpersontypeid.
                strSQL = "insert into lib_ptextpersontype(extpersonnamethai,extpersonnameeng)"
                strSQL &= " values( :extpersonnamethai, :extpersonnameeng)"

                spr.Add(New SQLParam(":extpersonnamethai", cleanStr(txtExtTypeTh.Text), OracleDbType.Varchar2, 100))
                spr.Add(New SQLParam(":extpersonnameeng", cleanStr(txtExtTypeEng.Text), OracleDbType.Varchar2, 100))
            Else
                strSQL = " update lib_ptextpersontype set"
                strSQL &= " extpersonnamethai = :extpersonnamethai,"
                strSQL &= " extpersonnameeng = :extpersonnameeng"
                strSQL &= " where extpersontypeid = :extpersontypeid"

                spr.Add(New SQLParam(":extpersonnamethai", cleanStr(txtExtTypeTh.Text), OracleDbType.Varchar2, 100))
                spr.Add(New SQLParam(":extpersonnameeng", cleanStr(txtExtTypeEng.Text), OracleDbType.Varchar2, 100))
                spr.Add(New SQLParam(":extpersontypeid", eType.ExtTypeID, OracleDbType.Varchar2, 100))
            End If
            Dim Db As New DbExecute
            ' The same statement text and parameter list serve both branches, with an extra id
            ' parameter only for the update.
            Db.Execute(strSQL, spr.ToArray)

            If Db.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", FormID, level, "1") & vbCrLf & Db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Me.DialogResult = Windows.Forms.DialogResult.Retry

            Else
                ' eType is not cleared here, so after an update the text boxes stay bound to the
                ' same id.
                Call Load_extType()
                Me.DialogResult = Windows.Forms.DialogResult.OK

            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", FormID, level, "2") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
End Class
