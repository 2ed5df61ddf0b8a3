' Lets a user browse and edit the colours stored for a three-level call-number hierarchy: classes,
' then divisions, then sections, under a chosen call-number type. It also previews the bar colours
' for a call number. Picking a type loads the class grid, and the selected class loads the
' division grid, which in turn loads the section grid. Each level has handlers that write a
' colour, edit, insert, delete or recolour all rows, and the grid is updated only after the
' database write succeeds. Database errors are shown with a dotted code built from "01", formID, a
' per-method number and "1".
Imports BelsaVik
Imports BelsaVik.Database
Imports Oracle.ManagedDataAccess.Client
Imports Oracle.ManagedDataAccess.Types


''' <summary>
''' Each grid holds the database id in a cell, and every update, delete and child load reads the id
''' back from there.
''' </summary>
Public NotInheritable Class FrmColor
    Inherits BelsaVik._inheritForm

    Private Const formID As Integer = 89

    ''' <summary>
    ''' Loading the type list binds the combo box, and the classes for the first type load through
    ''' its selection handler.
    ''' </summary>
    Public Sub New()
        InitializeComponent()

        getCallnoType()

        ' The shared call number is copied in with every caret turned into a space, ready for the
        ' preview button.
        txtCallno.Text = BelsaVik.SampleTest.callno.Replace("^", " ")

    End Sub

#Region "LOAD DATA"

    ''' <summary>
    ''' Fills the type combo from lib_callnotype, showing code and name joined as "code - name"
    ''' while the value is the type id.
    ''' </summary>
    Private Sub getCallnoType()
        Dim strSql As String
        strSql = "select callnotypeid, callnocode||' - '||callnotypename callnotypename from lib_callnotype"

        Dim db As New DbExecute
        Dim dt As DataTable
        dt = db.GetRows(strSql)
        If dt Is Nothing Then
            Dim errMsg As String = db.GetError
            If errMsg <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 1, "1") + vbCrLf + errMsg, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        End If


        ' DisplayMember and ValueMember are set before DataSource, so that when binding raises
        ' SelectedIndexChanged, SelectedValue is already the id column that the handler converts
        ' with CInt.
        cmbCNType.DisplayMember = "callnotypename"
        cmbCNType.ValueMember = "callnotypeid"
        cmbCNType.DataSource = dt
    End Sub

    ''' <summary>
    ''' Loads the classes of one call-number type into dgvClasses, ordered by code, with each row's
    ''' stored colour painted into its colour cell.
    ''' </summary>
    Private Sub getClasses(ByVal typeid As String)
        Dim strSql As String
        strSql = "select cnfirstid, cnfirstcode, cnfirstnameen, cnfirstcolor from lib_callnofirst where callnotypeid=:TypeID order by cnfirstcode"

        Dim db As New DbExecute
        Dim dt As DataTable
        Dim param(0) As SQLParam
        ' Ids are bound as Varchar2 of size 100 because callers pass them as text taken from grid
        ' cells or the combo value.
        param(0) = New SQLParam(":TypeID", typeid, OracleDbType.Varchar2, 100)
        dt = db.GetRows(strSql, param)
        If dt Is Nothing Then
            Dim errMsg As String = db.GetError
            If errMsg <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 2, "1") + vbCrLf + errMsg, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        End If

        ' The grid is rebuilt from scratch, so rows added locally are replaced by what the
        ' database holds.
        dgvClasses.Rows.Clear()
        For Each r As DataRow In dt.Rows
            ' Rows.Add(1) appends one empty row, and the With block then fills the last row, which
            ' is the one just added.
            dgvClasses.Rows.Add(1)
            With dgvClasses.Rows(dgvClasses.RowCount - 1)
                .Cells(ColCCode.Name).Value = r("cnfirstcode").ToString()
                .Cells(ColCName.Name).Value = r("cnfirstnameen").ToString()
                .Cells(ColCID.Name).Value = r("cnfirstid").ToString()
                ' Colours are stored as HTML colour strings, the form ColorTranslator.ToHtml
                ' writes when a colour is saved, so FromHtml reads them back.
                .Cells(ColCColor.Name).Style.BackColor = ColorTranslator.FromHtml(r("cnfirstcolor").ToString())
                ' Making the selection colour match the back colour keeps the swatch visible when
                ' its row is selected.
                .Cells(ColCColor.Name).Style.SelectionBackColor = .Cells(ColCColor.Name).Style.BackColor
            End With
        Next
        ' Called directly so the division grid follows the current class after every reload,
        ' rather than relying on whether the grid raised the event.
        dgvClasses_SelectionChanged(Nothing, System.EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' Loads the divisions of one class into dgvDivision, ordered by code, then cascades to the
    ''' section grid for the current division.
    ''' </summary>
    Private Sub getDivision(ByVal classesid As String)
        Dim strSql As String
        strSql = "select cnsecid, cnseccode, cnsecnameen, cnseccolor from lib_callnosecond where cnfirstid=:CID order by cnseccode"

        Dim db As New DbExecute
        Dim dt As DataTable
        Dim param(0) As SQLParam
        param(0) = New SQLParam(":CID", classesid, OracleDbType.Varchar2, 100)
        dt = db.GetRows(strSql, param)
        If dt Is Nothing Then
            Dim errMsg As String = db.GetError
            If errMsg <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 3, "1") + vbCrLf + errMsg, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        End If

        dgvDivision.Rows.Clear()
        For Each r As DataRow In dt.Rows
            dgvDivision.Rows.Add(1)
            With dgvDivision.Rows(dgvDivision.RowCount - 1)
                .Cells(ColDCode.Name).Value = r("cnseccode").ToString()
                .Cells(ColDName.Name).Value = r("cnsecnameen").ToString()
                .Cells(ColDID.Name).Value = r("cnsecid").ToString()
                .Cells(ColDColor.Name).Style.BackColor = ColorTranslator.FromHtml(r("cnseccolor").ToString())
                .Cells(ColDColor.Name).Style.SelectionBackColor = .Cells(ColDColor.Name).Style.BackColor
            End With
        Next
        ' Same cascade step as in getClasses, one level lower, so the section grid matches the
        ' current division.
        dgvDivision_SelectionChanged(Nothing, System.EventArgs.Empty)
    End Sub


    ''' <summary>
    ''' Loads the sections of one division into dgvSection. This is the last level, so nothing
    ''' cascades from here.
    ''' </summary>
    Private Sub getSection(ByVal divisionid As String)
        Dim strSql As String
        strSql = "select cnthirdid, cnthirdcode, cnthirdnameen, cnthirdcolor "
        strSql += "from lib_callnothird where cnsecid=:DID "
        ' Sorts first by the number before the first hyphen, then by the full code. For example,
        ' "9-2" gets key 9 and "10-1" gets key 10, so "9-2" comes first even though it sorts after
        ' "10-1" as text. A code with no hyphen gives a null key, which Oracle puts last in
        ' ascending order.
        strSql += "order by to_number(substr(cnthirdcode,1,instr(cnthirdcode,'-')-1)), cnthirdcode"

        Dim db As New DbExecute
        Dim dt As DataTable
        Dim param(0) As SQLParam
        param(0) = New SQLParam(":DID", divisionid, OracleDbType.Varchar2, 100)
        dt = db.GetRows(strSql, param)
        If dt Is Nothing Then
            Dim errMsg As String = db.GetError
            If errMsg <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 4, "1") + vbCrLf + errMsg, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        End If

        dgvSection.Rows.Clear()
        For Each r As DataRow In dt.Rows
            dgvSection.Rows.Add(1)
            With dgvSection.Rows(dgvSection.RowCount - 1)
                .Cells(ColSCode.Name).Value = r("cnthirdcode").ToString()
                .Cells(ColSName.Name).Value = r("cnthirdnameen").ToString()
                .Cells(ColSID.Name).Value = r("cnthirdid").ToString()
                .Cells(ColSColor.Name).Style.BackColor = ColorTranslator.FromHtml(r("cnthirdcolor").ToString())
                .Cells(ColSColor.Name).Style.SelectionBackColor = .Cells(ColSColor.Name).Style.BackColor
            End With
        Next
    End Sub


    ''' <summary>
    ''' Saves one class colour and returns True only when the database reports no error, after
    ''' showing code 5 on failure. The click handler repaints the cell only on True, while the bulk
    ''' handler ignores the result and reloads.
    ''' </summary>
    Private Function setClassesColor(ByVal classesid As String, ByVal colorcode As String) As Boolean
        Dim strSql As String
        strSql = "update lib_callnofirst set cnfirstcolor=:Color where cnfirstid=:CID"

        Dim db As New DbExecute
        Dim param(1) As SQLParam
        param(0) = New SQLParam(":Color", colorcode, OracleDbType.Varchar2, 100)
        param(1) = New SQLParam(":CID", classesid, OracleDbType.Varchar2, 100)

        db.Execute(strSql, param)
        Dim errMsg As String = db.GetError
        If errMsg <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 5, "1") + vbCrLf + errMsg, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End If

        Return True
    End Function


    ''' <summary>
    ''' Division counterpart of setClassesColor, with error code 6.
    ''' </summary>
    Private Function setDivisionColor(ByVal divisionid As String, ByVal colorcode As String) As Boolean
        Dim strSql As String
        strSql = "update lib_callnosecond set cnseccolor=:Color where cnsecid=:DID"

        Dim db As New DbExecute
        Dim param(1) As SQLParam
        param(0) = New SQLParam(":Color", colorcode, OracleDbType.Varchar2, 100)
        param(1) = New SQLParam(":DID", divisionid, OracleDbType.Varchar2, 100)

        db.Execute(strSql, param)
        Dim errMsg As String = db.GetError
        If errMsg <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 6, "1") + vbCrLf + errMsg, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' Section counterpart of setClassesColor, with error code 7.
    ''' </summary>
    Private Function setSectionColor(ByVal sectionid As String, ByVal colorcode As String) As Boolean
        Dim strSql As String
        strSql = "update lib_callnothird set cnthirdcolor=:Color where cnthirdid=:SID"

        Dim db As New DbExecute
        Dim param(1) As SQLParam
        param(0) = New SQLParam(":Color", colorcode, OracleDbType.Varchar2, 100)
        param(1) = New SQLParam(":SID", sectionid, OracleDbType.Varchar2, 100)

        db.Execute(strSql, param)
        Dim errMsg As String = db.GetError
        If errMsg <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 7, "1") + vbCrLf + errMsg, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Deletes a class and everything under it inside one transaction on one connection. The order
    ''' is sections of each of its divisions, then the divisions, then the class, so no child row is
    ''' left pointing at a removed parent.
    ''' </summary>
    Private Function delClasses(ByVal classesid As String) As Boolean
        Dim ret As Boolean = False


        Dim strSql As String
        Dim db As New DbExecute
        Dim mConn As OracleConnection = Nothing
        If db.OpenConn(mConn) Then
            Dim dt As New DataTable
            ' One command object is reused for every statement. It is bound to the transaction so
            ' that each statement joins it.
            Dim dbcommand As OracleCommand = db.Conn.CreateCommand()
            Dim txn As OracleTransaction = db.Conn.BeginTransaction()
            dbcommand.Transaction = txn

            Try

                ' Collects the class's division ids inside the transaction, before anything is
                ' deleted, so the section deletes below can be keyed by division.
                strSql = "select cnsecid from lib_callnosecond where cnfirstid=:cnfirstid"
                dbcommand.CommandText = strSql
                ' Parameters are cleared before each statement because the command is reused.
                ' Otherwise an earlier binding would stay attached to the next SQL text.
                dbcommand.Parameters.Clear()
                dbcommand.Parameters.Add(":cnfirstid", classesid)
                Dim da As New OracleDataAdapter(dbcommand)
                da.Fill(dt)

                For Each dr As DataRow In dt.Rows
                    strSql = "delete lib_callnothird where cnsecid=:cnsecid"
                    dbcommand.CommandText = strSql
                    dbcommand.Parameters.Clear()
                    dbcommand.Parameters.Add(":cnsecid", dr.Item("cnsecid").ToString())
                    dbcommand.ExecuteNonQuery()

                Next

                strSql = "delete lib_callnosecond where cnfirstid=:cnfirstid"
                dbcommand.CommandText = strSql
                dbcommand.Parameters.Clear()
                dbcommand.Parameters.Add(":cnfirstid", classesid)
                dbcommand.ExecuteNonQuery()

                strSql = "delete lib_callnofirst where cnfirstid=:cnfirstid"
                dbcommand.CommandText = strSql
                dbcommand.Parameters.Clear()
                dbcommand.Parameters.Add(":cnfirstid", classesid)
                dbcommand.ExecuteNonQuery()

                ' Commit happens only after all three delete steps have run, so partial cascades
                ' are never kept.
                txn.Commit()

                ret = True
            Catch ex As Exception
                ' Any failure in the cascade undoes all of it. The method then shows the error and
                ' returns False, so the grid row stays.
                txn.Rollback()
                MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                ret = False
            End Try

            ' The connection is closed whether the transaction committed or rolled back.
            db.CloseConn(Nothing)
        Else
            ' Opening the connection failed, so nothing was attempted; shows code 8 with the
            ' database error.
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 8, "1") + vbCrLf + db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End If

        Return ret
    End Function
    ''' <summary>
    ''' Deletes one division and its sections in a single transaction, children first, and returns
    ''' True only after commit. Failures roll back and show the exception message; a connection
    ''' failure shows code 9.
    ''' </summary>
    Private Function delDivision(ByVal divisionid As String) As Boolean
        Dim ret As Boolean = False


        Dim strSql As String
        Dim db As New DbExecute
        Dim mConn As OracleConnection = Nothing
        If db.OpenConn(mConn) Then
            Dim dt As New DataTable
            Dim dbcommand As OracleCommand = db.Conn.CreateCommand()
            Dim txn As OracleTransaction = db.Conn.BeginTransaction()
            dbcommand.Transaction = txn

            Try
                strSql = "delete lib_callnothird where cnsecid=:cnsecid"
                dbcommand.CommandText = strSql
                dbcommand.Parameters.Clear()
                dbcommand.Parameters.Add(":cnsecid", divisionid)
                dbcommand.ExecuteNonQuery()

                strSql = "delete lib_callnosecond where cnsecid=:cnsecid"
                dbcommand.CommandText = strSql
                dbcommand.Parameters.Clear()
                dbcommand.Parameters.Add(":cnsecid", divisionid)
                dbcommand.ExecuteNonQuery()

                txn.Commit()

                ret = True
            Catch ex As Exception
                txn.Rollback()
                MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                ret = False
            End Try

            db.CloseConn(Nothing)
        Else
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 9, "1") + vbCrLf + db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End If

        Return ret
    End Function

    ''' <summary>
    ''' Deletes a single section row with one statement, so no transaction is opened. It returns
    ''' False and shows code 10 when the database reports an error.
    ''' </summary>
    Private Function delSection(ByVal sectionid As String) As Boolean
        Dim strSql As String
        strSql = "delete lib_callnothird where cnthirdid=:cnthirdid"

        Dim db As New DbExecute
        Dim param(0) As SQLParam
        param(0) = New SQLParam(":cnthirdid", sectionid, OracleDbType.Varchar2, 100)

        db.Execute(strSql, param)
        Dim errMsg As String = db.GetError
        If errMsg <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 10, "1") + vbCrLf + errMsg, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End If

        Return True
    End Function

#End Region

#Region "CALLNO COLOR"
    ''' <summary>
    ''' Changing the type empties all three grids before the classes of the new type are loaded.
    ''' </summary>
    Private Sub cmbCNType_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbCNType.SelectedIndexChanged
        dgvClasses.Rows.Clear()
        dgvDivision.Rows.Clear()
        dgvSection.Rows.Clear()

        ' Type id 1 gets a narrow section-code column of 40 pixels, and every other type gets 80.
        If CInt(cmbCNType.SelectedValue) = 1 Then
            ColSCode.Width = 40
        Else
            ColSCode.Width = 80
        End If
        getClasses(cmbCNType.SelectedValue.ToString())
    End Sub

    ''' <summary>
    ''' Builds a preview of the call number's format and up to three bar colours from txtCallno. It
    ''' does nothing when the text is blank.
    ''' </summary>
    Private Sub btnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreview.Click
        If txtCallno.Text.Trim() = "" Then Exit Sub

        lblColor1.Visible = False
        lblColor2.Visible = False
        lblColor3.Visible = False
        ' The radio buttons choose how many colour bars to show: rdbTab1 gives 1, rdbTab2 gives 2,
        ' and anything else gives 3.
        Dim tabid As Integer = If(rdbTab1.Checked, 1, If(rdbTab2.Checked, 2, 3))

        ' Labels are shown cumulatively. For example, tabid 2 makes lblColor1 and lblColor2
        ' visible and leaves lblColor3 hidden.
        If tabid >= 1 Then lblColor1.Visible = True
        If tabid >= 2 Then lblColor2.Visible = True
        If tabid >= 3 Then lblColor3.Visible = True

        Dim t As New SpineLabel
        ' SpineLabel.getBarColor2 turns the call number, the shared volume and copy values and the
        ' bar count into a CallNoFormat. Its formatted text and three colours fill the preview.
        Dim cf As CallNoFormat = t.getBarColor2(txtCallno.Text.Trim(), SampleTest.volume, SampleTest.copy, tabid)
        txtCnFormat.Text = cf.cnFormat
        lblColor1.BackColor = cf.cnColor1
        lblColor2.BackColor = cf.cnColor2
        lblColor3.BackColor = cf.cnColor3
    End Sub


    'หมวดใหญ่
    Private Sub dgvClasses_CellClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgvClasses.CellClick
        ' Clicks on the header row give RowIndex -1 and are ignored. Otherwise the clicked column
        ' decides the action: colour, edit or delete.
        If e.RowIndex < 0 Then Exit Sub
        Dim ci As Integer = e.ColumnIndex
        If ci = dgvClasses.Columns(ColCColor.Name).Index Then
            ' The dialog opens at the cell's current colour, so cancelling or choosing the same
            ' colour changes nothing visible.
            dlgColor.Color = dgvClasses.Rows(e.RowIndex).Cells(e.ColumnIndex).Style.BackColor

            If dlgColor.ShowDialog() = DialogResult.OK Then
                ' The database is written first, and the cell is repainted only when that
                ' succeeds, so the grid never shows an unsaved colour.
                If setClassesColor(dgvClasses.Rows(e.RowIndex).Cells(ColCID.Name).Value.ToString(), ColorTranslator.ToHtml(dlgColor.Color)) Then
                    dgvClasses.Rows(e.RowIndex).Cells(e.ColumnIndex).Style.BackColor = dlgColor.Color
                    dgvClasses.Rows(e.RowIndex).Cells(e.ColumnIndex).Style.SelectionBackColor = dlgColor.Color
                    ' Refreshes the header labels that show the class colour and reloads the
                    ' divisions under it.
                    dgvClasses_SelectionChanged(Nothing, System.EventArgs.Empty)
                End If
            End If

        ElseIf ci = dgvClasses.Columns(ColCEdit.Name).Index Then
            Dim cid As String = dgvClasses.Rows(e.RowIndex).Cells(ColCID.Name).Value.ToString()

            ' Passing False with an existing class id opens the editor for that row. On OK, the
            ' row takes the code, name and colour the editor returns.
            Dim fe As New FrmEditColor(cmbCNType.SelectedValue, CallNoPart.Classes, cid, False)

            If fe.ShowDialog() = DialogResult.OK Then
                With dgvClasses.Rows(e.RowIndex)
                    .Cells(ColCCode.Name).Value = fe.getCode()
                    .Cells(ColCName.Name).Value = fe.getName()
                    .Cells(ColCColor.Name).Style.BackColor = ColorTranslator.FromHtml(fe.getColor())
                    .Cells(ColCColor.Name).Style.SelectionBackColor = .Cells(ColCColor.Name).Style.BackColor
                End With
                dgvClasses_SelectionChanged(Nothing, System.EventArgs.Empty)
            End If
        ElseIf ci = dgvClasses.Columns(ColCDel.Name).Index Then
            ' Asks for confirmation with the class code in the message. The row is removed only if
            ' the user answers Yes and the cascade delete returns True.
            If MessageBox.Show("ท่านต้องการลบเลขหมวดใหญ่ """ & dgvClasses.Rows(e.RowIndex).Cells(ColCCode.Name).Value.ToString() & """ ใช่หรือไม่", "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                If delClasses(dgvClasses.Rows(e.RowIndex).Cells(ColCID.Name).Value.ToString()) Then
                    dgvClasses.Rows.RemoveAt(e.RowIndex)
                    ' When the last class is removed there is no current row, and SelectionChanged
                    ' would exit at its guard, so the child grids are cleared here.
                    If dgvClasses.CurrentRow Is Nothing Then
                        dgvDivision.Rows.Clear()
                        dgvSection.Rows.Clear()
                    End If
                End If
            End If

        End If

    End Sub

    ''' <summary>
    ''' Runs both on grid events and on direct calls with Nothing. It copies the current class's
    ''' colour and code into the division and section panel headers, then reloads the divisions.
    ''' </summary>
    Private Sub dgvClasses_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvClasses.SelectionChanged
        If dgvClasses.CurrentRow Is Nothing Then Exit Sub
        ' Skips a row whose id cell is still empty, such as one added by Rows.Add(1) before its
        ' cells are filled.
        If dgvClasses.CurrentRow.Cells(ColCID.Name).Value Is Nothing Then Exit Sub

        lblDColor.BackColor = dgvClasses.CurrentRow.Cells(ColCColor.Name).Style.BackColor
        lblDGroup.Text = "หมวดใหญ่ " & dgvClasses.CurrentRow.Cells(ColCCode.Name).Value.ToString()

        lblSColor1.BackColor = dgvClasses.CurrentRow.Cells(ColCColor.Name).Style.BackColor
        lblSGroup1.Text = "หมวดใหญ่ " & dgvClasses.CurrentRow.Cells(ColCCode.Name).Value.ToString()

        dgvDivision.Rows.Clear()
        dgvSection.Rows.Clear()

        getDivision(dgvClasses.CurrentRow.Cells(ColCID.Name).Value.ToString())
    End Sub

    ''' <summary>
    ''' For a new class the editor gets the selected type id as the parent reference and True. The
    ''' new row then takes its id from getID.
    ''' </summary>
    Private Sub tsbCIns_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbCIns.Click
        Dim fe As New FrmEditColor(CInt(cmbCNType.SelectedValue), CallNoPart.Classes, CInt(cmbCNType.SelectedValue).ToString(), True)
        If fe.ShowDialog() = DialogResult.OK Then
            dgvClasses.Rows.Add(1)
            With dgvClasses.Rows(dgvClasses.RowCount - 1)
                .Cells(ColCCode.Name).Value = fe.getCode()
                .Cells(ColCName.Name).Value = fe.getName()
                .Cells(ColCID.Name).Value = fe.getID()
                .Cells(ColCColor.Name).Style.BackColor = ColorTranslator.FromHtml(fe.getColor())
                .Cells(ColCColor.Name).Style.SelectionBackColor = .Cells(ColCColor.Name).Style.BackColor
            End With
            ' Sorting by the code column moves the appended row to its place among the existing
            ' codes before the selection refresh.
            dgvClasses.Sort(ColCCode, System.ComponentModel.ListSortDirection.Ascending)

            dgvClasses_SelectionChanged(Nothing, System.EventArgs.Empty)
        End If
    End Sub

    ''' <summary>
    ''' After confirmation, one chosen colour is written to every class row currently in the grid.
    ''' Each failed write shows its own error and the loop continues. The grid is then reloaded, so
    ''' it shows what the database actually holds.
    ''' </summary>
    Private Sub tsbCColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbCColor.Click
        Dim res As DialogResult = MessageBox.Show("ท่านต้องการใช้เดียวกันทั้งหมวดใหญ่ใช่หรือไม่", "", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If res = DialogResult.No Then Exit Sub

        If dlgColor.ShowDialog() = DialogResult.OK Then
            For Each dr As DataGridViewRow In dgvClasses.Rows
                setClassesColor(dr.Cells(ColCID.Name).Value.ToString(), ColorTranslator.ToHtml(dlgColor.Color))
            Next
            getClasses(cmbCNType.SelectedValue.ToString())
        End If
    End Sub
#End Region

#Region "SUB-CALLNO COLOR"
    'หมวดย่อย
    Private Sub dgvDivision_CellClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgvDivision.CellClick
        ' Division counterpart of the class cell handler: colour, edit or delete, decided by the
        ' clicked column.
        If e.RowIndex < 0 Then Exit Sub
        Dim ci As Integer = e.ColumnIndex
        If ci = dgvDivision.Columns(ColDColor.Name).Index Then
            dlgColor.Color = dgvDivision.Rows(e.RowIndex).Cells(e.ColumnIndex).Style.BackColor

            If dlgColor.ShowDialog() = DialogResult.OK Then
                ' As for classes, the cell is repainted only after setDivisionColor succeeds.
                If setDivisionColor(dgvDivision.Rows(e.RowIndex).Cells(ColDID.Name).Value.ToString(), ColorTranslator.ToHtml(dlgColor.Color)) Then
                    dgvDivision.Rows(e.RowIndex).Cells(e.ColumnIndex).Style.BackColor = dlgColor.Color
                    dgvDivision.Rows(e.RowIndex).Cells(e.ColumnIndex).Style.SelectionBackColor = dlgColor.Color

                    ' Refreshes the section panel header with the new division colour and reloads
                    ' that division's sections.
                    dgvDivision_SelectionChanged(Nothing, System.EventArgs.Empty)
                End If

            End If
        ElseIf ci = dgvDivision.Columns(ColDEdit.Name).Index Then
            Dim did As String = dgvDivision.Rows(e.RowIndex).Cells(ColDID.Name).Value.ToString()
            ' Opens the editor for an existing division. Unlike the class edit, no selection
            ' refresh follows, so the section header keeps its old colour until the selection
            ' changes.
            Dim fe As New FrmEditColor(cmbCNType.SelectedValue, CallNoPart.Division, did, False)

            If fe.ShowDialog() = DialogResult.OK Then
                With dgvDivision.Rows(e.RowIndex)
                    .Cells(ColDCode.Name).Value = fe.getCode()
                    .Cells(ColDName.Name).Value = fe.getName()
                    .Cells(ColDColor.Name).Style.BackColor = ColorTranslator.FromHtml(fe.getColor())
                    .Cells(ColDColor.Name).Style.SelectionBackColor = .Cells(ColDColor.Name).Style.BackColor
                End With
            End If
        ElseIf ci = dgvDivision.Columns(ColDDel.Name).Index Then
            If MessageBox.Show("ท่านต้องการลบเลขหมวดย่อย """ & dgvDivision.Rows(e.RowIndex).Cells(ColDCode.Name).Value.ToString() & """ ใช่หรือไม่", "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                ' delDivision removes the division's sections in the same transaction, so only the
                ' grid row needs removing here.
                If delDivision(dgvDivision.Rows(e.RowIndex).Cells(ColDID.Name).Value.ToString()) Then
                    dgvDivision.Rows.RemoveAt(e.RowIndex)
                    ' The selection handler exits early when no division is current, so the
                    ' section grid is cleared here in that case.
                    If dgvDivision.CurrentRow Is Nothing Then dgvSection.Rows.Clear()
                End If
            End If

        End If

    End Sub

    ''' <summary>
    ''' Copies the current division's colour and code into the second section-panel header and loads
    ''' its sections.
    ''' </summary>
    Private Sub dgvDivision_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvDivision.SelectionChanged
        If dgvDivision.CurrentRow Is Nothing Then Exit Sub
        If dgvDivision.CurrentRow.Cells(ColDID.Name).Value Is Nothing Then Exit Sub

        lblSColor2.BackColor = dgvDivision.CurrentRow.Cells(ColDColor.Name).Style.BackColor
        lblSGroup2.Text = "หมวดย่อย " & dgvDivision.CurrentRow.Cells(ColDCode.Name).Value.ToString()
        getSection(dgvDivision.CurrentRow.Cells(ColDID.Name).Value.ToString())
    End Sub

    ''' <summary>
    ''' A new division needs a parent, so the button does nothing until a class is current. The
    ''' current class id is passed as the parent reference.
    ''' </summary>
    Private Sub tsbDIns_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbDIns.Click
        If dgvClasses.CurrentRow Is Nothing Then Exit Sub

        Dim fe As New FrmEditColor(CInt(cmbCNType.SelectedValue), CallNoPart.Division, dgvClasses.CurrentRow.Cells(ColCID.Name).Value.ToString(), True)
        If fe.ShowDialog() = DialogResult.OK Then
            dgvDivision.Rows.Add(1)
            With dgvDivision.Rows(dgvDivision.RowCount - 1)
                .Cells(ColDCode.Name).Value = fe.getCode()
                .Cells(ColDName.Name).Value = fe.getName()
                .Cells(ColDID.Name).Value = fe.getID()
                .Cells(ColDColor.Name).Style.BackColor = ColorTranslator.FromHtml(fe.getColor())
                .Cells(ColDColor.Name).Style.SelectionBackColor = .Cells(ColDColor.Name).Style.BackColor
            End With
            ' Keeps the division grid in code order after the append, then refreshes the section
            ' panel for the current division.
            dgvDivision.Sort(ColDCode, System.ComponentModel.ListSortDirection.Ascending)

            dgvDivision_SelectionChanged(Nothing, System.EventArgs.Empty)
        End If
    End Sub

    ''' <summary>
    ''' Bulk recolour for all divisions shown. It writes each row and then reloads the divisions of
    ''' the current class, when there is one.
    ''' </summary>
    Private Sub tsbDColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbDColor.Click
        Dim res As DialogResult = MessageBox.Show("ท่านต้องการใช้เดียวกันทั้งหมวดย่อยใช่หรือไม่", "", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If res = DialogResult.No Then Exit Sub

        If dlgColor.ShowDialog() = DialogResult.OK Then
            For Each dr As DataGridViewRow In dgvDivision.Rows
                setDivisionColor(dr.Cells(ColDID.Name).Value.ToString(), ColorTranslator.ToHtml(dlgColor.Color))
            Next
            If dgvClasses.CurrentRow IsNot Nothing Then
                getDivision(dgvClasses.CurrentRow.Cells(ColCID.Name).Value.ToString())
            End If
        End If
    End Sub
#End Region

#Region "SECTION"
    'หมู่ย่อย
    Private Sub dgvSection_CellClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgvSection.CellClick
        ' Section counterpart of the other cell handlers. Sections have no children, so there is
        ' no cascade step after a change.
        If e.RowIndex < 0 Then Exit Sub
        Dim ci As Integer = e.ColumnIndex
        If ci = dgvSection.Columns(ColSColor.Name).Index Then
            dlgColor.Color = dgvSection.Rows(e.RowIndex).Cells(e.ColumnIndex).Style.BackColor

            If dlgColor.ShowDialog() = DialogResult.OK Then
                If setSectionColor(dgvSection.Rows(e.RowIndex).Cells(ColSID.Name).Value.ToString(), ColorTranslator.ToHtml(dlgColor.Color)) Then
                    dgvSection.Rows(e.RowIndex).Cells(e.ColumnIndex).Style.BackColor = dlgColor.Color
                    dgvSection.Rows(e.RowIndex).Cells(e.ColumnIndex).Style.SelectionBackColor = dlgColor.Color
                End If

            End If
        ElseIf ci = dgvSection.Columns(ColSEdit.Name).Index Then
            Dim sid As String = dgvSection.Rows(e.RowIndex).Cells(ColSID.Name).Value.ToString()
            ' Edits an existing section. On OK, the row takes the code, name and colour the editor
            ' returns.
            Dim fe As New FrmEditColor(cmbCNType.SelectedValue, CallNoPart.Section, sid, False)

            If fe.ShowDialog() = DialogResult.OK Then
                With dgvSection.Rows(e.RowIndex)
                    .Cells(ColSCode.Name).Value = fe.getCode()
                    .Cells(ColSName.Name).Value = fe.getName()
                    .Cells(ColSColor.Name).Style.BackColor = ColorTranslator.FromHtml(fe.getColor())
                    .Cells(ColSColor.Name).Style.SelectionBackColor = .Cells(ColSColor.Name).Style.BackColor
                End With
            End If
        ElseIf ci = dgvSection.Columns(ColSDel.Name).Index Then
            If MessageBox.Show("ท่านต้องการลบเลขหมู่ย่อย """ & dgvSection.Rows(e.RowIndex).Cells(ColSCode.Name).Value.ToString() & """ ใช่หรือไม่", "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                ' Only the single section row is deleted, since nothing lies below it.
                If delSection(dgvSection.Rows(e.RowIndex).Cells(ColSID.Name).Value.ToString()) Then
                    dgvSection.Rows.RemoveAt(e.RowIndex)
                End If
            End If

        End If
    End Sub

    ''' <summary>
    ''' A new section needs a current division as its parent. That division's id is passed to the
    ''' editor, along with True.
    ''' </summary>
    Private Sub tsbSIns_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSIns.Click
        If dgvDivision.CurrentRow Is Nothing Then Exit Sub
        Dim fe As New FrmEditColor(cmbCNType.SelectedValue, CallNoPart.Section, dgvDivision.CurrentRow.Cells(ColDID.Name).Value.ToString(), True)
        If fe.ShowDialog() = DialogResult.OK Then
            dgvSection.Rows.Add(1)
            With dgvSection.Rows(dgvSection.RowCount - 1)
                .Cells(ColSCode.Name).Value = fe.getCode()
                .Cells(ColSName.Name).Value = fe.getName()
                .Cells(ColSID.Name).Value = fe.getID()
                .Cells(ColSColor.Name).Style.BackColor = ColorTranslator.FromHtml(fe.getColor())
            End With
            ' Reloading puts the new row where the load query's numeric order places it.
            getSection(dgvDivision.CurrentRow.Cells(ColDID.Name).Value.ToString())
        End If
    End Sub

    ''' <summary>
    ''' Bulk recolour for all sections shown. It writes each row, then reloads the sections of the
    ''' current division, when there is one, to show the stored result.
    ''' </summary>
    Private Sub tsbSColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSColor.Click
        Dim res As DialogResult = MessageBox.Show("ท่านต้องการใช้เดียวกันทั้งหมู่ย่อยใช่หรือไม่", "", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If res = DialogResult.No Then Exit Sub

        If dlgColor.ShowDialog() = DialogResult.OK Then
            For Each dr As DataGridViewRow In dgvSection.Rows
                setSectionColor(dr.Cells(ColSID.Name).Value.ToString(), ColorTranslator.ToHtml(dlgColor.Color))
            Next
            If dgvDivision.CurrentRow IsNot Nothing Then
                getSection(dgvDivision.CurrentRow.Cells(ColDID.Name).Value.ToString())
            End If

        End If
    End Sub
#End Region


End Class
