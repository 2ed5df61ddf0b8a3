' This partial class drives an authority-heading picker form. The user searches, picks a row, and
' on OK the chosen record's data is handed back through the Return_* properties. ShowLCSH gathers
' a heading and its related headings from LIB_AUTHMAIN, VIEWSEE and LIB_AUTHSEEALSO into one flat
' table. The reference panel is filled through Bind_LCSH, and dt_traverse keeps a back/forward
' history for it, with the REMARK "1" flag and current_traverse marking the current entry. Every
' query goes through the shared Conn, Cmd and Da fields, so each method opens and closes the
' connection itself. Check_Auth_Status then decides whether the dialog may close.
Imports Oracle.ManagedDataAccess.Client
Imports BelsaVik
Imports BelsaVik.Member
Partial Public NotInheritable Class AuthFrmUCLink
    Inherits BelsaVik._inheritForm
    Implements BelsaVik.ItfLinkAuth


    ''' <summary>
    ''' Returns one table of rows for the reference view, with the columns authid, refsymbol,
    ''' authviewopac, authviewcatalog and seeid. The first row is always the heading itself. Next
    ''' come USE or UF rows, chosen by seestatus, and then see-also rows when seealsostatus is "1".
    ''' Example: with seestatus "1" and seeid "X", the rows are (auth_id, "", texts, "X") and then
    ''' ("X", "USE", X's texts, ""). If the connection cannot be opened, the table comes back with
    ''' columns but no rows.
    ''' </summary>
    Friend Function ShowLCSH(ByVal auth_id As String) As DataTable
        Dim db_dt_head As New DataTable("AuthHeading")
        db_dt_head.Columns.Add("authid")
        db_dt_head.Columns.Add("authviewopac")
        db_dt_head.Columns.Add("authviewcatalog")
        db_dt_head.Columns.Add("seestatus")
        db_dt_head.Columns.Add("seealsostatus")
        db_dt_head.Columns.Add("seeid")

        ' Da.Fill puts VIEWSEE rows into these columns by name, and the UF loop below reads them
        ' back by the same names.
        Dim dt_see As New DataTable("AuthSee")
        dt_see.Columns.Add("authid")
        dt_see.Columns.Add("notuseid")
        dt_see.Columns.Add("authviewopac")
        dt_see.Columns.Add("authviewcatalog")
        Dim dt_refseealso As New DataTable("AuthSeeAlso")
        dt_refseealso.Columns.Add("refid")
        dt_refseealso.Columns.Add("refsymbol")
        dt_refseealso.Columns.Add("authviewopac")
        dt_refseealso.Columns.Add("authviewcatalog")

        Dim dt_concat As New DataTable("AuthReturn")
        dt_concat.Columns.Add("authid")
        dt_concat.Columns.Add("refsymbol")
        dt_concat.Columns.Add("authviewopac")
        dt_concat.Columns.Add("authviewcatalog")
        dt_concat.Columns.Add("seeid")

        ' These stay empty when no LIB_AUTHMAIN row matches auth_id, so that case falls into the
        ' empty-seestatus branch and yields one row with blank view text.
        Dim str_use_viewcatalog As String = ""
        Dim str_use_viewopac As String = ""
        Dim str_seestatus As String = ""
        Dim str_status_seealso As String = ""
        Dim str_seeid As String = ""
        Dim db As New Database.DbExecute
        ' OpenConn works on the shared Conn field, and the matching CloseConn sits at the end of
        ' this block.
        If db.OpenConn(Conn) Then
            Dim sql As String = ""
            Dim Cmd_term As Oracle.ManagedDataAccess.Client.OracleCommand = Conn.CreateCommand
            Dim Oda As OracleDataReader
            Try
                sql = "select authid, authviewopac, authviewcatalog, seestatus, seealsostatus, seeid "
                sql &= " from LIB_AUTHMAIN"
                sql &= " where authid = :AuthID "
                ' Cmd is a class-level field, so each query here replaces the command the previous
                ' query used.
                Cmd = New OracleCommand(sql, Conn)
                Cmd.CommandType = CommandType.Text
                Cmd.Parameters.Clear()
                ' auth_id is bound as a parameter value and not spliced into the SQL text.
                Cmd.Parameters.Add(":AuthID", OracleDbType.Varchar2).Value = auth_id
                Oda = Cmd.ExecuteReader
                If Oda.HasRows Then
                    Oda.Read()
                    str_use_viewopac = Oda.Item("authviewopac").ToString
                    str_use_viewcatalog = Oda.Item("authviewcatalog").ToString
                    str_seestatus = Oda.Item("seestatus").ToString
                    str_status_seealso = Oda.Item("seealsostatus").ToString
                    str_seeid = Oda.Item("seeid").ToString
                    Oda.Close()
                End If
            Catch ex As Exception
                ' After the error is shown, the method carries on with the empty defaults above,
                ' so the caller still receives the single heading row.
                MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try

            ' Status "0" or empty means the heading has no see reference, so only the heading row
            ' is returned and its seeid is blank.
            If str_seestatus = "0" OrElse str_seestatus = "" Then
                dt_concat.Rows.Add(auth_id, "", str_use_viewopac, str_use_viewcatalog, "")

            ElseIf str_seestatus = "1" Then
                ' Status "1" means this heading points to another record. The first row carries
                ' that seeid, and a second row for the target is marked USE.
                Dim str_use_seeid_catalog = ""
                Dim str_use_seeid_opac = ""
                dt_concat.Rows.Add(auth_id, "", str_use_viewopac, str_use_viewcatalog, str_seeid)
                Try
                    sql = "select authid, authviewopac, authviewcatalog "
                    sql &= " from LIB_AUTHMAIN"
                    sql &= " where authid = :SeeID "
                    Cmd = New OracleCommand(sql, Conn)
                    Cmd.CommandType = CommandType.Text
                    Cmd.Parameters.Clear()
                    Cmd.Parameters.Add(":SeeID", OracleDbType.Varchar2).Value = str_seeid
                    Oda = Cmd.ExecuteReader
                    If Oda.HasRows Then
                        Oda.Read()
                        str_use_seeid_opac = Oda.Item("authviewopac").ToString
                        str_use_seeid_catalog = Oda.Item("authviewcatalog").ToString
                        Oda.Close()
                    End If
                    ' The USE row is added even when the target id has no LIB_AUTHMAIN row, in
                    ' which case its view text is empty. If the query throws, the catch skips this
                    ' line and the USE row is left out.
                    dt_concat.Rows.Add(str_seeid, "USE", str_use_seeid_opac, str_use_seeid_catalog, "")
                Catch ex As Exception

                End Try

            ElseIf str_seestatus = "2" Then
                ' Status "2" means other records point to this heading. Each one from VIEWSEE
                ' becomes a UF row whose seeid column holds auth_id, so the row shows which
                ' heading it refers to.
                dt_concat.Rows.Add(auth_id, "", str_use_viewopac, str_use_viewcatalog, "")
                'UF
                Try
                    sql = "select authid, notuseid, authviewcatalog, authviewopac "
                    sql &= " from VIEWSEE"
                    sql &= " where authid = :AuthID "
                    sql &= " order by authviewopac asc"
                    Cmd = New OracleCommand(sql, Conn)
                    Cmd.CommandType = CommandType.Text
                    Cmd.Parameters.Clear()
                    Cmd.Parameters.Add(":AuthID", OracleDbType.Varchar2).Value = auth_id
                    Da = New OracleDataAdapter(Cmd)
                    Da.Fill(dt_see)

                Catch ex As Exception

                End Try
                ' When the Fill above failed or found nothing, dt_see has no rows and no UF rows
                ' are added.
                For Each row As DataRow In dt_see.Rows
                    dt_concat.Rows.Add(row.Item("notuseid").ToString, "UF", row.Item("authviewopac").ToString, row.Item("authviewcatalog").ToString, auth_id)
                Next

            End If


            ' See-also rows are checked separately from seestatus, so a heading can have both
            ' UF/USE rows and see-also rows. The inner join keeps only references whose refid
            ' exists in LIB_AUTHMAIN. Sorting by refsymbol and then by OPAC text keeps rows with
            ' the same symbol together.
            If str_status_seealso = "1" Then
                Try
                    sql = "select a.refid, a.refsymbol, b.authviewopac, b.authviewcatalog "
                    sql &= " from LIB_AUTHSEEALSO a, LIB_AUTHMAIN b"
                    sql &= " where  a.authid = :AuthID and a.refid = b.authid "
                    sql &= " order by a.refsymbol, b.authviewopac  asc"
                    Cmd = New OracleCommand(sql, Conn)
                    Cmd.CommandType = CommandType.Text
                    Cmd.Parameters.Clear()
                    Cmd.Parameters.Add(":AuthID", OracleDbType.Varchar2).Value = auth_id
                    Da = New OracleDataAdapter(Cmd)
                    Da.Fill(dt_refseealso)
                Catch ex As Exception

                End Try
                For Each row As DataRow In dt_refseealso.Rows
                    dt_concat.Rows.Add(row.Item("refid").ToString, row.Item("refsymbol").ToString, row.Item("authviewopac").ToString _
                                       , row.Item("authviewcatalog").ToString, "")
                Next
            End If
            ' The connection is closed only on the path where OpenConn succeeded.
            db.CloseConn(Conn)
        End If

        Return dt_concat


    End Function

    '###Function for find merge primary record. ###

    Friend Function GetMainMergeRec(ByVal merge_id As String) As String
        ' Looks up the record that merge_id was merged into and returns the authid of the first
        ' row read. It returns an empty string when there is no history row, the connection fails
        ' or the query throws.
        Dim db As New Database.DbExecute
        Dim str_main_merge_id = ""
        If db.OpenConn(Conn) Then
            Dim sql As String = ""
            Dim Cmd_term As Oracle.ManagedDataAccess.Client.OracleCommand = Conn.CreateCommand
            Try
                sql = "select authid"
                sql &= " from LIB_AUTHMERGEHISTORY"
                sql &= " where mergeid = :MergeID "
                Cmd = New OracleCommand(sql, Conn)
                Cmd.CommandType = CommandType.Text
                Cmd.Parameters.Clear()
                Cmd.Parameters.Add(":MergeID", OracleDbType.Varchar2).Value = merge_id
                Dim Oda As OracleDataReader = Cmd.ExecuteReader
                If Oda.HasRows Then
                    Oda.Read()
                    str_main_merge_id = Oda.Item("authid").ToString
                End If
                ' The reader is closed whether or not a row was found.
                Oda.Close()

            Catch ex As Exception
                MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
            db.CloseConn(Conn)
        End If

        Return str_main_merge_id
    End Function
    '## End find primary ID.##

    Private Sub Check_Auth_Status()
        ' Runs from btnOK and decides whether the modal dialog closes. Setting DialogResult closes
        ' it, while returning without setting it keeps the form open. A deleted record is refused
        ' with a warning. Any status other than deleted or merged closes the dialog with OK.
        Select Case Me.AuthStatus
            Case "deleted"
                MessageBox.Show("ไม่สามารถเลือกระเบียนที่ถูกลบให้เป็นรายการในระเบียนบรรณานุกรมได้", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return
            Case "merged"
                ' A merged record with no see id asks the user whether to jump to the main record.
                ' With a see id set, the selection is accepted as it is.
                If Me.Return_SeeID = "" Then
                    Select Case MessageBox.Show("ระเบียนที่เลือกเป็นระเบียนที่ถูกผนวกแล้ว คุณต้องการไปยังระเบียนหลักหรือไม่", "", MessageBoxButtons.OKCancel, MessageBoxIcon.Question)

                        Case Windows.Forms.DialogResult.OK
                            ' On OK the grid is rebound to the primary record found through the
                            ' merge history, and the dialog stays open so the user can select
                            ' again. Cancel leaves everything unchanged.
                            Dim primary_id As String = GetMainMergeRec(Me.ReturnAuthID)
                            Dim dt = Me.SearchAuthByID(primary_id)
                            Me.Bind_Result(dt)
                        Case Windows.Forms.DialogResult.Cancel

                    End Select
                Else
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                End If


            Case Else
                Me.DialogResult = Windows.Forms.DialogResult.OK

        End Select


    End Sub


    Private Sub AuthFrmUCLink_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

        ' "NONMARC" forms disable the MARC checkbox and default the subject type to Topical Term.
        ' "MARC" keeps the designer defaults.
        Select Case Me.FormType
            Case "MARC"

            Case "NONMARC"
                cbMARC.Enabled = False
                Application.DoEvents()
                Me.GroupBox1.Text = "Subject heading"
                Me.tspSubjectType.SelectedItem = "Topical Term"

        End Select
        ' Other methods read these icons by row position: index 2 and 3 are the see-also and plain
        ' relation icons, and index 4 is the highlight for a selected row with see-also. Every row
        ' has authid "1", so only the order of these Rows.Add calls tells them apart.
        dt_pic_heading.Columns.Add("authid", GetType(System.String))
        dt_pic_heading.Columns.Add("authsymbol", GetType(System.Drawing.Bitmap))

        dt_pic_heading.Rows.Add("1", My.Resources.MainHeading1)
        dt_pic_heading.Rows.Add("1", My.Resources.UndefineHeading)
        dt_pic_heading.Rows.Add("1", My.Resources.Reference)
        dt_pic_heading.Rows.Add("1", My.Resources.ReferenceNo)
        dt_pic_heading.Rows.Add("1", My.Resources.RelationWhite24)

        ' Maps status ids "0" to "3" onto the delete, incomplete, complete and merged icons.
        dt_pic_st.Columns.Add("StID", GetType(System.String))
        dt_pic_st.Columns.Add("StSymbol", GetType(System.Drawing.Bitmap))
        dt_pic_st.Rows.Add("0", My.Resources.auth_delete16x16)
        dt_pic_st.Rows.Add("1", My.Resources.auth_incomplete16x16)
        dt_pic_st.Rows.Add("2", My.Resources.auth_complete16x16)
        dt_pic_st.Rows.Add("3", My.Resources.auth_merged216x16)

        ' Each of these single-row tables holds one icon. The row is added with authid only, and
        ' the bitmap is then set in the loop.
        dt_pic_complete.Columns.Add("authid", GetType(System.String))
        dt_pic_complete.Columns.Add("authsymbol", GetType(System.Drawing.Bitmap))
        dt_pic_complete.Rows.Add("1")
        For Each row As DataRow In dt_pic_complete.Rows
            row.Item("authsymbol") = My.Resources.auth_complete16x16
        Next

        dt_pic_incomplete.Columns.Add("authid", GetType(System.String))
        dt_pic_incomplete.Columns.Add("authsymbol", GetType(System.Drawing.Bitmap))
        dt_pic_incomplete.Rows.Add("1")
        For Each row As DataRow In dt_pic_incomplete.Rows
            row.Item("authsymbol") = My.Resources.auth_incomplete16x16
        Next

        dt_pic_merge.Columns.Add("authid", GetType(System.String))
        dt_pic_merge.Columns.Add("authsymbol", GetType(System.Drawing.Bitmap))
        dt_pic_merge.Rows.Add("1")
        For Each row As DataRow In dt_pic_merge.Rows
            row.Item("authsymbol") = My.Resources.auth_merged216x16
        Next

        dt_pic_delete.Columns.Add("authid", GetType(System.String))
        dt_pic_delete.Columns.Add("authsymbol", GetType(System.Drawing.Bitmap))
        dt_pic_delete.Rows.Add("1")
        For Each row As DataRow In dt_pic_delete.Rows
            row.Item("authsymbol") = My.Resources.auth_delete16x16
        Next

        ' This is the reference-view history: AUTHID is a visited heading, and REMARK "1" marks
        ' the one now shown.
        dt_traverse = New DataTable("dt_traverse")
        dt_traverse.Columns.Add("AUTHID", GetType(System.String))
        dt_traverse.Columns.Add("REMARK", GetType(System.String))


        ' Only the search list shows at start, and the reference panel opens later from a cell
        ' click.
        SplitContainer2.Panel2Collapsed = True
        ' Checking these runs their CheckedChanged handlers if the value changes, which makes the
        ' display and MARC text columns visible.
        Me.cbLCSH.Checked = True
        Me.cbMARC.Checked = True
        ' These permission flags decide below whether the add button and the edit column are
        ' shown.
        GenAuthRole = UserPrivilege.Permission("AUTHAUTOGENREC")
        AuthAdmin = UserPrivilege.Permission("AUTHADMINFLAG")
        ' With a preset AuthID, the form searches for it and preloads the first result's MARC text
        ' and id as the current selection.
        If AuthID <> "" Then
            Me.SearchByID(AuthID)
            If dgvSearchAuth.RowCount > 0 Then
                Me.txtMarcHeading.Text = dgvSearchAuth.Rows(0).Cells("ColRealContent").Value.ToString
                ' The search box first gets the old Return_Auth_Data, and the next line replaces
                ' that with the heading text. The check after this block then writes the heading
                ' text into the search box.
                Me.txtSearchAuth.Text = Me.Return_Auth_Data
                Me.Return_Auth_Data = txtMarcHeading.Text
                Me.Return_Auth_ID = dgvSearchAuth.Rows(0).Cells("ColAuthID").Value.ToString
                Application.DoEvents()
            End If

        End If
        If Return_Auth_Data <> "" Then
            txtSearchAuth.Text = Return_Auth_Data
        End If
        Me.ToolStripSource.SelectedItem = "Local library"
        SourceFlag = "local"

        ' The form is shown and messages are pumped before Focus, because focus can only go to a
        ' visible control.
        Me.Show()
        Application.DoEvents()
        txtSearchAuth.Focus()
        lblCountResult.Visible = False
        If GenAuthRole = False Then
            tsbAddAuth1.Visible = False
            Application.DoEvents()
        End If
        If AuthAdmin = False Then
            dgvSearchAuth.Columns("colEditAuth").Visible = False
        Else
            dgvSearchAuth.Columns("colEditAuth").Visible = True
        End If

    End Sub
    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Rows are cleared before Bind_Result so the new results do not pile up on the old ones.
        Dim dt As DataTable = auth.SearchAuth(txtSearchAuth.Text, AuthTag, AuthType, SearchFlag, SubfieldCode)
        Me.dgvSearchAuth.Rows.Clear()
        Me.Bind_Result(dt)

    End Sub

    ''' <summary>
    ''' Resets the relation icon on every row: index 2 where see-also status is "1", otherwise index
    ''' 3. The clicked row can then be the only one with the index-4 highlight.
    ''' </summary>
    Private Sub ClearDisplaySeeAlsoSym()

        For Each row As DataGridViewRow In dgvSearchAuth.Rows
            If row.Cells("ColSeeAlsoStatus").Value.ToString = "1" Then
                row.Cells("ColAuthRelation").Value = dt_pic_heading.Rows(2).Item("authsymbol")
            Else
                row.Cells("ColAuthRelation").Value = dt_pic_heading.Rows(3).Item("authsymbol")
            End If

        Next
        Me.dgvSearchAuth.RefreshEdit()
    End Sub


    Private Sub dgvSearchAuth_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvSearchAuth.CellClick
        ' Header clicks give RowIndex -1 and are ignored.
        If dgvSearchAuth.CurrentRow Is Nothing OrElse e.RowIndex < 0 Then Return
        ' Copies the clicked row into the Return_* properties that the caller reads once the
        ' dialog closes.
        txtMarcHeading.Text = dgvSearchAuth.CurrentRow.Cells("ColRealCat").Value.ToString
        Me.Return_Auth_Data = txtMarcHeading.Text
        Me.Return_Auth_ID = dgvSearchAuth.CurrentRow.Cells("ColRealAuthID").Value.ToString
        Me.Return_Auth_Heading = dgvSearchAuth.CurrentRow.Cells("ColAuthDisplay").Value.ToString
        Me.Return_Auth_Tag = dgvSearchAuth.CurrentRow.Cells("ColAuthTag").Value.ToString
        Me.Return_Indc1 = dgvSearchAuth.CurrentRow.Cells("ColAuthIndc1").Value.ToString
        Me.Return_SeeID = dgvSearchAuth.CurrentRow.Cells("ColSeeID").Value.ToString
        ' For tags 148, 150, 151 and 155, the second indicator is forced to "4" when Word_Lang is
        ' "tha" and is otherwise taken from the grid. For other tags, Return_Indc2 keeps its
        ' previous value.
        Select Case Me.ReturnAuthTag
            Case "148", "150", "151", "155"
                Select Case Me.Word_Lang
                    Case "tha"
                        Return_Indc2 = "4"
                    Case Else
                        Me.Return_Indc2 = dgvSearchAuth.CurrentRow.Cells("ColAuthIndc2").Value.ToString
                End Select
            Case Else
        End Select
        Me.ClearDisplaySeeAlsoSym()
        Application.DoEvents()
        ' Check_Auth_Status and the merge lookup later read AuthStatus and AuthID.
        AuthStatus = dgvSearchAuth.CurrentRow.Cells("ColAuthStatus").Value.ToString
        AuthID = dgvSearchAuth.CurrentRow.Cells("ColAuthID").Value.ToString

        ' For NONMARC the text box shows the display heading, but Return_Auth_Data keeps the
        ' catalog text it was set to above.
        If Me.FormType = "NONMARC" Then
            txtMarcHeading.Text = dgvSearchAuth.CurrentRow.Cells("ColAuthDisplay").Value.ToString
        End If
        If dgvSearchAuth.CurrentRow.Cells("ColSeeAlsoStatus").Value.ToString = "1" Then
            dgvSearchAuth.CurrentRow.Cells("ColAuthRelation").Value = dt_pic_heading.Rows(4).Item("authsymbol")
        Else
        End If

        ' The action depends on the clicked column's index, so reordering the grid's columns
        ' changes which branch runs.
        Select Case Me.dgvSearchAuth.CurrentCell.ColumnIndex
            Case 8
                ' When the heading has see or see-also references, the grid is swapped for the
                ' reference panel and a new history starts with this id as the only, current
                ' entry. Back and Forward are therefore disabled.
                If dgvSearchAuth.CurrentRow.Cells("ColSeeAlsoStatus").Value.ToString = "1" _
                    Or dgvSearchAuth.CurrentRow.Cells("ColSeeStatus").Value.ToString = "1" Then
                    SplitContainer2.Panel2Collapsed = False
                    Me.SplitContainer2.Panel1Collapsed = True
                    Dim str_auth_id As String = dgvSearchAuth.CurrentRow.Cells("ColAuthID").Value.ToString
                    Bind_LCSH(str_auth_id)
                    dt_traverse.Rows.Clear()
                    dt_traverse.Rows.Add(str_auth_id, "1")
                    tsbBack.Enabled = False
                    tsbForward.Enabled = False

                End If
            Case 19
                'edit AP
                Dim id_in_row As String = dgvSearchAuth.CurrentRow.Cells("ColRealAuthID").Value.ToString
                ' Opens the control-record form for the row's id. Its dialog result does not
                ' change anything here.
                Dim form_control As New FrmShowControlRec("auth", id_in_row, id_in_row)
                If form_control.ShowDialog = DialogResult.OK Then

                End If

            Case 20

                Dim Auth_ID_Edit As String
                Auth_ID_Edit = dgvSearchAuth.CurrentRow.Cells("ColRealAuthID").Value.ToString
                ' Opens the worksheet in edit mode. On OK, the edited indicators, texts and
                ' see-also status are written into the row and the Return_* properties, so no new
                ' search is needed. On cancel, the search is run again.
                Dim form_auth_heading As New FrmWorksheet("edit", Auth_ID_Edit, True)
                If form_auth_heading.ShowDialog = DialogResult.OK Then
                    dgvSearchAuth.CurrentRow.Cells("ColAuthIndc1").Value = form_auth_heading.ReturnINDC1
                    dgvSearchAuth.CurrentRow.Cells("ColAuthIndc2").Value = form_auth_heading.ReturnINDC2
                    dgvSearchAuth.CurrentRow.Cells("ColRealCat").Value = form_auth_heading.ReturnViewCatalog
                    dgvSearchAuth.CurrentRow.Cells("ColRealOPAC").Value = form_auth_heading.ReturnViewHeading
                    dgvSearchAuth.CurrentRow.Cells("ColAuthDisplay").Value = form_auth_heading.ReturnViewHeading
                    Dim str_seealso_status As String = form_auth_heading.ReturnSeeAlsoStatus
                    dgvSearchAuth.CurrentRow.Cells("ColSeeAlsoStatus").Value = str_seealso_status

                    If str_seealso_status = "1" Then
                        ' The edited row gets the highlight icon if it now has see-also
                        ' references, and the plain icon otherwise.
                        dgvSearchAuth.CurrentRow.Cells("ColAuthRelation").Value = dt_pic_heading.Rows(4).Item("authsymbol")
                    Else
                        dgvSearchAuth.CurrentRow.Cells("ColAuthRelation").Value = dt_pic_heading.Rows(3).Item("authsymbol")
                    End If

                    dgvSearchAuth.CurrentRow.Selected = True

                    'ดึงค่าที่แก้ไขออกมาส่งไปยังผลการ search
                    txtMarcHeading.Text = dgvSearchAuth.CurrentRow.Cells("ColRealCat").Value.ToString
                    Me.Return_Auth_Data = txtMarcHeading.Text
                    Me.Return_Auth_ID = dgvSearchAuth.CurrentRow.Cells("ColRealAuthID").Value.ToString
                    Me.Return_Auth_Heading = dgvSearchAuth.CurrentRow.Cells("ColAuthDisplay").Value.ToString
                    Me.Return_Auth_Tag = dgvSearchAuth.CurrentRow.Cells("ColAuthTag").Value.ToString
                    Me.Return_Indc1 = dgvSearchAuth.CurrentRow.Cells("ColAuthIndc1").Value.ToString
                    Me.Return_Indc2 = dgvSearchAuth.CurrentRow.Cells("ColAuthIndc2").Value.ToString
                    Application.DoEvents()
                Else
                    FilterSearchAuth()
                End If


        End Select


    End Sub
    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' Switches back from the reference panel to the search list.
        SplitContainer2.Panel2Collapsed = True
        Me.SplitContainer2.Panel1Collapsed = False

    End Sub

    Private Sub ToolStripButton3_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbSearchList.Click
        ' Same switch as above, run from the tsbSearchList toolbar button.
        SplitContainer2.Panel2Collapsed = True
        Me.SplitContainer2.Panel1Collapsed = False

    End Sub

    Private Sub dgvHeadingView_CellClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgvHeadingView.CellClick
        ' Picking a reference row sets only the return text and id. Tag and indicators keep the
        ' values from the last search-grid click.
        txtMarcHeading.Text = dgvHeadingView.CurrentRow.Cells("Ref_catalog").Value.ToString
        Me.Return_Auth_Data = txtMarcHeading.Text
        Me.Return_Auth_ID = dgvHeadingView.CurrentRow.Cells("Ref_authid").Value.ToString
        Application.DoEvents()

    End Sub

    Private Sub dgvHeadingView_CellDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgvHeadingView.CellDoubleClick
        ' Navigating from the reference view drops every history entry after the current one,
        ' clears all marks, and appends the new id as current. Example: history A, B (current), C,
        ' and double-clicking D gives A, B, D with D current and current_traverse 2.
        Dim str_auth_id As String = dgvHeadingView.CurrentRow.Cells("Ref_authid").Value.ToString

        ' Scans from the end and stops at the row marked "1", so only entries after the current
        ' one are removed.
        For i = (dt_traverse.Rows.Count - 1) To 0 Step -1
            If dt_traverse.Rows(i).Item("REMARK").ToString <> "1" Then
                dt_traverse.Rows.RemoveAt(i)
            Else
                Exit For
            End If
        Next
        Bind_LCSH(str_auth_id)
        tsbBack.Enabled = True
        tsbForward.Enabled = False
        For Each row_trav As DataRow In dt_traverse.Rows
            row_trav.Item("REMARK") = ""
        Next
        dt_traverse.Rows.Add(str_auth_id, "1")
        current_traverse = dt_traverse.Rows.Count - 1

    End Sub

    Private Sub ToolStripButton9_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbBack.Click
        ' Finds the current entry's position, moves the mark one row back, and shows that id.
        ' Example: A, B, C with C current moves the mark to B and sets current_traverse to 1.
        Dim i_row As Integer = 0
        For Each row As DataRow In dt_traverse.Rows

            If row.Item("REMARK").ToString = "1" Then
                dt_traverse.Rows(i_row).Item("REMARK") = ""
                dt_traverse.Rows(i_row - 1).Item("REMARK") = "1"
                Bind_LCSH(dt_traverse.Rows(i_row - 1).Item("AUTHID").ToString)
                current_traverse = i_row - 1
                Exit For
            End If
            i_row += 1
        Next
        ' Back is disabled once the first entry is current. Forward is enabled whenever there is
        ' more than one entry.
        If dt_traverse.Rows.Count > 0 Then
            If dt_traverse.Rows(0).Item("REMARK").ToString = "1" Then tsbBack.Enabled = False
            If dt_traverse.Rows.Count > 1 Then tsbForward.Enabled = True
        End If

    End Sub

    Private Sub ToolStripButton10_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbForward.Click
        ' Unlike Back, this step uses current_traverse and does not scan for the mark. It shows
        ' the next id and moves the mark forward one row.
        Dim last_row As Integer = dt_traverse.Rows.Count - 1
        If current_traverse < last_row Then
            Bind_LCSH(dt_traverse.Rows(current_traverse + 1).Item("AUTHID").ToString)
            dt_traverse.Rows(current_traverse).Item("REMARK") = ""
            dt_traverse.Rows(current_traverse + 1).Item("REMARK") = "1"
            current_traverse += 1
        End If
        tsbBack.Enabled = True
        ' Forward is disabled once the last entry is current.
        If dt_traverse.Rows.Count > 1 And dt_traverse.Rows(dt_traverse.Rows.Count - 1).Item("REMARK").ToString = "1" Then tsbForward.Enabled = False

    End Sub

    Private Sub ToolStripButton12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        GenNewAuth()

    End Sub
    Private Sub txtSearchAuth_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        ' Pressing Enter in the search box runs the filtered search.
        If e.KeyCode = Windows.Forms.Keys.Enter Then
            FilterSearchAuth()
        End If

    End Sub
    Private Sub cbLCSH_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cbLCSH.CheckedChanged
        ' Shows or hides the display-heading column to match the checkbox.
        If cbLCSH.Checked = True Then
            dgvSearchAuth.Columns("ColAuthDisplay").Visible = True
        Else
            dgvSearchAuth.Columns("ColAuthDisplay").Visible = False
        End If

    End Sub

    Private Sub cbMARC_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cbMARC.CheckedChanged
        ' Shows or hides the MARC content column to match the checkbox.
        If cbMARC.Checked = True Then
            dgvSearchAuth.Columns("ColRealContent").Visible = True
        Else
            dgvSearchAuth.Columns("ColRealContent").Visible = False
        End If

    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOK.Click
        ' The OK button does not set DialogResult itself; only Check_Auth_Status can close the
        ' form.
        Me.Check_Auth_Status()


    End Sub

    Private Sub dgvHeadingMain_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvHeadingMain.CellContentClick

    End Sub

    Private Sub ToolStripButton1_Click_1(ByVal sender As Object, ByVal e As EventArgs)
        FilterSearchAuth()

    End Sub

End Class
