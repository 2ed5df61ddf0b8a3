' Lets the user pick active library locations that have no acquisition document templates yet, and
' copies a full set of templates to each picked location. The constructor fills the grid through
' LoadLocation. btnOK_Click takes the templates of the lowest location ID that already has any and
' inserts one copy per checked grid row, all in one transaction. The select-all checkbox and the
' grid click handler only change the check cells that btnOK_Click reads.
Imports System.Data
Imports Oracle.ManagedDataAccess.Client
Imports BelsaVik.Database

Public Class DlgAddDocLocation
    Private formID As Integer = 176
    Private strSQL As String = ""
    Private objClass As New AcqClass

    Public Sub New()
        InitializeComponent()

        LoadLocation()
    End Sub
    ''' <summary>
    ''' Shows locations with locationstatus 1 and no rows in LIB_ACQDOCUMENTTEMPLATE, so a location
    ''' that already has templates is never offered again.
    ''' </summary>
    Private Sub LoadLocation()
        Dim dbConn As New BelsaVik.Database.DbExecute
        Dim dTable As DataTable
        Try
            dTable = New DataTable

            ' With culture "en" the English name is shown and the Thai name is the fallback when
            ' it is null; any other culture reverses the order. Both queries sort on the chosen
            ' name.
            If BelsaVik.LocalSettings.Default.SysCulture.ToString = "en" Then
                strSQL = "select l.locationid,nvl(l.locationnameeng,l.locationnamethai) as locationname"
                strSQL &= " From lib_location l"
                strSQL &= " where l.locationstatus=1"
                strSQL &= " And l.locationid Not In (Select d.locationid from LIB_ACQDOCUMENTTEMPLATE d where d.locationid=l.locationid)"
                strSQL &= " order by locationname"
            Else
                strSQL = "select l.locationid,nvl(l.locationnamethai,l.locationnameeng) as locationname"
                strSQL &= " From lib_location l"
                strSQL &= " where l.locationstatus=1"
                strSQL &= " And l.locationid Not In (Select d.locationid from LIB_ACQDOCUMENTTEMPLATE d where d.locationid=l.locationid)"
                strSQL &= " order by locationname"
            End If
            dTable = dbConn.GetRows(strSQL)
            If dTable Is Nothing OrElse dTable.Rows.Count = 0 Then
                dgvLocation.Rows.Clear()
            Else
                dgvLocation.Rows.Clear()
                For i As Integer = 0 To dTable.Rows.Count - 1
                    ' The grid cells are, in order, the check value (the string "False", so each
                    ' row starts unchecked), the display name and the location ID that btnOK_Click
                    ' reads from "collocationid".
                    dgvLocation.Rows.Add(New Object() {CStr(False), dTable.Rows(i).Item("LOCATIONNAME").ToString, dTable.Rows(i).Item("LOCATIONID").ToString})
                Next
            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 1, 1) + vbCrLf + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        ' Cancel closes the dialog with Retry, not Cancel, as its result.
        Me.DialogResult = Windows.Forms.DialogResult.Retry
        Me.Close()
    End Sub

    ''' <summary>
    ''' Asks for confirmation, then clones templates inside one transaction; any insert failure
    ''' rolls back every row already inserted.
    ''' </summary>
    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        Dim dbConn As New BelsaVik.Database.DbExecute
        Dim msg As String
        Dim strDocid As String
        Dim dTable As DataTable
        Dim dr As DataRow
        Dim cmd As OracleCommand
        Dim trans As OracleTransaction
        Dim dataReader As OracleDataReader
        Try
            msg = ""
            If MessageBox.Show(Me.getMessage("ยืนยันการเพิ่มรูปแบบเอกสารสำหรับสาขาห้องสมุดที่เลือกหรือไม่"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                strDocid = ""
                ' The source set is the lowest location ID in the template table. For example,
                ' with templates under locations 3 and 7, location 3's rows are copied.
                strSQL = "select min(locationid) as locationid from lib_acqdocumenttemplate"
                strDocid = dbConn.GetResult(strSQL)

                dTable = New DataTable
                ' The rows are read before the connection and transaction open, so the source set
                ' stays the same for every target location.
                strSQL = "select * from lib_acqdocumenttemplate where locationid=" & strDocid & " order by docid"
                dTable = dbConn.GetRows(strSQL)

                If dbConn.OpenConn Then
                    cmd = dbConn.Conn.CreateCommand
                    trans = dbConn.Conn.BeginTransaction
                    cmd.Transaction = trans

                    Try
                    ' Each checked row gets one insert per source row. With 4 source templates and
                    ' locations 12 and 15 checked, 8 rows are inserted. If nothing is checked, the
                    ' empty transaction still commits and the success message still shows.
                    For Each dgvr As DataGridViewRow In dgvLocation.Rows
                        If CBool(dgvr.Cells(0).Value) Then
                            strDocid = dgvr.Cells("collocationid").Value.ToString
                            For Each dr In dTable.Rows
                                strSQL = "insert into lib_acqdocumenttemplate(docid,locationid,doctype,docname"
                                strSQL &= " ,subject,body,footer,patron,position,tel,fax,language,docabb,description)"
                                strSQL &= " values("
                                ' docid and doctype are kept from the source row, so each new
                                ' location's templates share the source's document IDs and differ
                                ' only in locationid.
                                strSQL &= "" & dr("docid").ToString & ""
                                strSQL &= "," & strDocid & ""
                                strSQL &= "," & dr("doctype").ToString & ""
                                strSQL &= ",:p_docname" 'docname
                                strSQL &= ",:p_subject" 'subject
                                strSQL &= ",:p_body" 'body
                                strSQL &= ",:p_footer" 'footer
                                strSQL &= ",:p_patron" 'patron
                                strSQL &= ",:p_position" 'position
                                strSQL &= ",:p_tel" 'tel
                                strSQL &= ",:p_fax" 'fax
                                strSQL &= ",:p_language" 'language
                                strSQL &= ",:p_docabb" 'docabb
                                strSQL &= ",:p_description" 'description
                                strSQL &= ")"

                                ' The same command object is reused for every insert, so the
                                ' previous row's parameters must be cleared before the new ones
                                ' are bound.
                                cmd.Parameters.Clear()
                                cmd.Parameters.Add(New OracleParameter("p_docname", dr("docname").ToString))
                                cmd.Parameters.Add(New OracleParameter("p_subject", dr("subject").ToString))
                                cmd.Parameters.Add(New OracleParameter("p_body", dr("body").ToString))
                                cmd.Parameters.Add(New OracleParameter("p_footer", dr("footer").ToString))
                                cmd.Parameters.Add(New OracleParameter("p_patron", dr("patron").ToString))
                                cmd.Parameters.Add(New OracleParameter("p_position", dr("position").ToString))
                                cmd.Parameters.Add(New OracleParameter("p_tel", dr("tel").ToString))
                                cmd.Parameters.Add(New OracleParameter("p_fax", dr("fax").ToString))
                                cmd.Parameters.Add(New OracleParameter("p_language", dr("language").ToString))
                                cmd.Parameters.Add(New OracleParameter("p_docabb", dr("docabb").ToString))
                                cmd.Parameters.Add(New OracleParameter("p_description", dr("description").ToString))

                                cmd.CommandText = strSQL
                                cmd.ExecuteNonQuery()
                            Next
                        End If
                    Next
                    trans.Commit()
                    Catch
                        trans.Rollback()
                        dbConn.CloseConn()
                        Throw
                    End Try

                    dbConn.CloseConn()

                    MessageBox.Show(Me.getMessage("บันทึกข้อมูลเรียบร้อยแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)

                    ' OK is set only after a successful commit, so the caller can tell a real save
                    ' from Cancel's Retry.
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                    Me.Close()
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 2, 1) + vbCrLf + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    ''' <summary>
    ''' Sets every row's first cell to match ckbAll.Checked. DoEvents after each row lets the form
    ''' repaint while a long list is updated.
    ''' </summary>
    Private Sub ckbAll_MouseCaptureChanged(sender As Object, e As EventArgs) Handles ckbAll.MouseCaptureChanged
        If dgvLocation.RowCount > 0 Then
            Try
                Me.Cursor = Cursors.WaitCursor
                If ckbAll.Checked Then
                    For i As Integer = 0 To dgvLocation.RowCount - 1
                        dgvLocation.Rows(i).Cells(0).Value = True
                        System.Windows.Forms.Application.DoEvents()
                    Next
                Else
                    For i As Integer = 0 To dgvLocation.RowCount - 1
                        dgvLocation.Rows(i).Cells(0).Value = False
                        System.Windows.Forms.Application.DoEvents()
                    Next
                End If
                Me.Cursor = Cursors.Default
            Catch ex As Exception
                MessageBox.Show("Error while checking all items", "", MessageBoxButtons.OK)
                ' The cursor is reset here as well, so a failure part way through does not leave
                ' the wait cursor showing.
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    ''' <summary>
    ''' A click anywhere on the grid flips the "ColCheck" cell of the current row, not only a click
    ''' on the checkbox itself.
    ''' </summary>
    Private Sub dgvLocation_Click(sender As Object, e As EventArgs) Handles dgvLocation.Click
        If dgvLocation.RowCount > 0 Then
            If CBool(dgvLocation.CurrentRow.Cells("ColCheck").Value) Then
                dgvLocation.CurrentRow.Cells("ColCheck").Value = False
            Else
                dgvLocation.CurrentRow.Cells("ColCheck").Value = True
            End If
        End If
    End Sub
End Class
