' Runs a dialog that adds a new Z39.50 server record to the Oracle table lib_zserver, or edits an
' existing one, along with its attribute rows in lib_zattribute. The parameterless constructor
' prepares a blank record. The string constructor loads one server into the controls, and its
' attributes into both the grid and the existAttr dictionary. The add, edit and delete handlers
' keep the grid and existAttr in step, keyed by attribute type. On save, btnSuccess_Click gathers
' the controls and grid rows, and saveZServer validates them, checks the name is unique, then
' writes the server and its attributes in one transaction; isNew decides between insert and
' update.
Imports BelsaVik.Database

Public Class FrmZ39Server
    Inherits BelsaVik._inheritForm

    Const formID As Integer = 32

    ''' <summary>
    ''' Shared scratch buffer; each method overwrites it before running its own query.
    ''' </summary>
    Dim strSQL As String = ""
    ''' <summary>
    ''' Stays empty for a new record; in edit mode it holds the key used by the exclusion in the
    ''' name check, the attribute delete and the update.
    ''' </summary>
    Private serverid As String = ""
    ''' <summary>
    ''' Mirrors the grid as attribute type to value; Dictionary.Add throws ArgumentException if a
    ''' type is added twice.
    ''' </summary>
    Dim existAttr As Dictionary(Of String, String) = New Dictionary(Of String, String)

    ''' <summary>
    ''' Set True only by the parameterless constructor, so loading a server by id always takes the
    ''' update path in saveZServer.
    ''' </summary>
    Dim isNew As Boolean = False
    ''' <summary>
    ''' Custom header cell for the checkbox column; the delete handlers reset its state after
    ''' removing rows.
    ''' </summary>
    Dim cbHeader As BelsaVik.DatagridViewCheckBoxHeader

    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        isNew = True

        '--- CheckBox Column ---
        cbHeader = New BelsaVik.DatagridViewCheckBoxHeader
        ' Puts the header checkbox on the ColChk column whose per-row values tsbDel_Click reads.
        ColChk.HeaderCell = cbHeader

        '--- Set Default ComboBox ---
        Me.cboView.SelectedIndex = 0
        Me.cboQuery.SelectedIndex = 0
        Me.cboDisplay.SelectedIndex = 0
        Me.cboScheme.SelectedIndex = 0
    End Sub

    Public Sub New(ByVal serverid As String)
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.serverid = serverid
        '--- CheckBox Column ---
        cbHeader = New BelsaVik.DatagridViewCheckBoxHeader
        ColChk.HeaderCell = cbHeader

        ' The server row is loaded before its attributes; each load opens its own DbExecute and
        ' can show its own error independently.
        Call loadZServer(serverid)
        Call loadZAttribute(serverid)
    End Sub
    ' load data จากตาราง lib_zserver
    Private Sub loadZServer(ByVal serverid As String)
        strSQL = "select serverid, servername, ipaddress, port, dbname, opacflag, elementset "
        strSQL &= ", querycharset, displaycharset, userid, pwd, timeout, characterscheme "
        ' Doubling single quotes keeps the id a single SQL string literal, so an id like O'B
        ' becomes 'O''B'.
        strSQL &= "from lib_zserver where serverid='" & serverid.Replace("'", "''") & "'"

        Dim db As New DbExecute
        Dim dt As DataTable = db.GetRows(strSQL)
        If dt Is Nothing Then
            Dim strError As String = db.GetError
            If strError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, "1", "1") & vbNewLine & strError, "", _
                                MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        Else
            ' An existing but empty result means the id matched no server, reported as 01.32.1.2.
            If dt.Rows.Count = 0 Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, "1", "2") & vbNewLine & _
                                getMessage("ไม่พบข้อมูล Z39.50 เซิฟเวอร์"), "", _
                                MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
        End If

        With dt.Rows(0)
            ' FindString returns the first item that starts with the stored text, or -1, which
            ' clears the selection. Save keeps only the text before the first space, so an item "X
            ' description" saves as "X" and reloads by that prefix.
            Me.cboView.SelectedIndex = Me.cboView.FindString(.Item("elementset").ToString)
            Me.cboQuery.SelectedIndex = Me.cboQuery.FindString(.Item("querycharset").ToString)
            Me.cboDisplay.SelectedIndex = Me.cboDisplay.FindString(.Item("displaycharset").ToString)
            Me.cboScheme.SelectedIndex = Me.cboScheme.FindString(.Item("characterscheme").ToString)

            txtServer.Text = .Item("servername").ToString
            txtIPAddr.Text = .Item("ipaddress").ToString
            txtDBName.Text = .Item("dbname").ToString
            txtPort.Text = .Item("port").ToString
            txtUser.Text = .Item("userid").ToString
            txtPass.Text = .Item("pwd").ToString
            nudTimeOut.Value = CDec(.Item("timeout"))
            ' The flag is stored as text; only "1" ticks the box, and any other value, null
            ' included, leaves it unticked.
            chkOPAC.Checked = (.Item("opacflag").ToString = "1")
        End With
    End Sub
    ' function สำหรับบันทึกข้อมูลจาก form
    Private Function saveZServer(ByVal servername As String, _
                                ByVal ipaddress As String, _
                                    ByVal port As String, _
                                ByVal dbname As String, _
                                    ByVal opacflag As String, _
                                ByVal elementset As String, _
                                    ByVal querycharset As String, _
                                 ByVal displaycharset As String, _
                                    ByVal characterscheme As String, _
                                    ByVal userid As String, _
                                 ByVal pwd As String, _
                                    ByVal timeout As String, _
                                 ByVal attribute As Dictionary(Of String, String)) As Boolean
        ' Stays True throughout; every failure leaves through an earlier Return False.
        Dim r As Boolean = True
        Dim strError As String = ""

        ' Dots are stripped before the empty test, so an address typed as "..." counts as blank
        ' and is rejected like a missing required field.
        If servername = "" OrElse ipaddress.Replace(".", "") = "" OrElse port = "" OrElse dbname = "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, "2", "1") & vbNewLine & _
                            getMessage("กรุณากรอกข้อมูลทุกช่องที่มีเครื่องหมาย *"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End If

        ' Only digits are allowed; "8080" passes, while "80a" or "-1" fail. An empty port never
        ' reaches this test because the check above already returned.
        If Not System.Text.RegularExpressions.Regex.IsMatch(port, "^[0-9]+$") Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, "2", "2") & vbNewLine & _
                            getMessage("พอร์ตรูปแบบไม่ถูกต้อง"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End If

        ' Counts other servers with the same name; in edit mode the record's own id is excluded so
        ' saving it unchanged is not flagged as a duplicate.
        strSQL = "select count(serverid) from lib_zserver where servername='" & servername.Replace("'", "''") & "' "
        If Not isNew Then
            strSQL &= "and serverid<>'" & serverid.Replace("'", "''") & "'"
        End If

        Dim db As New DbExecute
        Dim strResult As String = db.GetResult(strSQL)
        If strResult = "" Then
            strError = db.GetError
            If strError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, "2", "3") & vbNewLine & strError, "", _
                                MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            End If
        End If
        ' The count is compared as text: "0" passes, while "1" or "2" sort above "0" and block the
        ' save as a duplicate name.
        If strResult > "0" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, "2", "4") & vbNewLine & _
                            getMessage("ชื่อเซิฟเวอร์ ไม่สามารถซ้ำได้"), "", _
                            MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End If

        If db.OpenConn Then
            Dim rd As Oracle.ManagedDataAccess.Client.OracleDataReader = Nothing
            Dim cmd As Oracle.ManagedDataAccess.Client.OracleCommand = db.Conn.CreateCommand
            ' Makes Oracle match parameters by their :p_ names rather than by position, so the
            ' order of the Add calls need not follow the order in the SQL.
            cmd.BindByName = True
            ' Every write below shares this transaction, so either the server row and all its
            ' attributes are stored or, on any exception, none are.
            Dim Tnx As Oracle.ManagedDataAccess.Client.OracleTransaction = db.Conn.BeginTransaction
            cmd.Transaction = Tnx
            Try
                If isNew Then
                    '--- Generate ข้อมูล serverid ---
                    strSQL = "select nvl(max(serverid), 0)+1 serverid from lib_zserver"
                    cmd.CommandText = strSQL
                    rd = cmd.ExecuteReader
                    rd.Read()
                    Dim serverid As String = rd.Item("serverid").ToString
                    rd.Close()

                    '--- insert ข้อมูลลงตาราง lib_zserver ---
                    strSQL = "insert into lib_zserver(serverid, servername, ipaddress, port, dbname, opacflag "
                    strSQL &= ", elementset, recordsyntax, querycharset, displaycharset, userid, pwd "
                    strSQL &= ", timeout, characterscheme)"
                    strSQL &= "values(:p_serverid, :p_servername, :p_ipaddress, :p_port, :p_dbname, :p_opacflag "
                    strSQL &= ", :p_elementset, :p_recordsyntax, :p_querycharset, :p_displaycharset, :p_userid, :p_pwd "
                    strSQL &= ", :p_timeout, :p_characterscheme)"
                    cmd.CommandText = strSQL
                    cmd.Parameters.Clear()
                    cmd.Parameters.Add("p_serverid", serverid)
                    cmd.Parameters.Add("p_servername", servername)
                    cmd.Parameters.Add("p_ipaddress", ipaddress)
                    cmd.Parameters.Add("p_port", port)
                    cmd.Parameters.Add("p_dbname", dbname)
                    cmd.Parameters.Add("p_opacflag", opacflag)
                    cmd.Parameters.Add("p_elementset", elementset)
                    ' The record syntax is fixed at insert; the update statement never changes it.
                    cmd.Parameters.Add("p_recordsyntax", "MARC21")
                    cmd.Parameters.Add("p_querycharset", querycharset)
                    cmd.Parameters.Add("p_displaycharset", displaycharset)
                    cmd.Parameters.Add("p_userid", userid)
                    cmd.Parameters.Add("p_pwd", pwd)
                    cmd.Parameters.Add("p_timeout", timeout)
                    cmd.Parameters.Add("p_characterscheme", characterscheme)
                    cmd.ExecuteNonQuery()

                    '--- Insert ข้อมูลลงตาราง lib_zattribute ---
                    For Each attr As KeyValuePair(Of String, String) In attribute
                        ' Each attrid is computed inside its own insert, and later inserts in the
                        ' same transaction see earlier ones. With a current maximum of 7 and three
                        ' attributes, the new ids are 8, 9 and 10.
                        strSQL = "insert into lib_zattribute(attrid, serverid, field, use) "
                        strSQL &= "select nvl(max(attrid), 0)+1, :p_serverid, :p_field, :p_use from lib_zattribute"
                        cmd.CommandText = strSQL
                        cmd.Parameters.Clear()
                        cmd.Parameters.Add("p_serverid", serverid)
                        cmd.Parameters.Add("p_field", attr.Key)
                        cmd.Parameters.Add("p_use", attr.Value)
                        cmd.ExecuteNonQuery()
                    Next
                Else
                    '--- Delete ข้อมูลตาราง lib_zattribute ---
                    strSQL = "delete from lib_zattribute where serverid=:p_serverid"
                    cmd.CommandText = strSQL
                    cmd.Parameters.Clear()
                    cmd.Parameters.Add("p_serverid", Me.serverid)
                    cmd.ExecuteNonQuery()

                    '--- Update ข้อมูลตาราง lib_zserver ---
                    strSQL = "update lib_zserver set servername=:p_servername, ipaddress=:p_ipaddress, port=:p_port, dbname=:p_dbname "
                    strSQL &= ", opacflag=:p_opacflag, elementset=:p_elementset, querycharset=:p_querycharset, displaycharset=:p_displaycharset "
                    strSQL &= ", userid=:p_userid, pwd=:p_pwd, timeout=:p_timeout, characterscheme=:p_characterscheme "
                    strSQL &= "where serverid=:p_serverid"
                    cmd.CommandText = strSQL
                    cmd.Parameters.Clear()
                    cmd.Parameters.Add("p_servername", servername)
                    cmd.Parameters.Add("p_ipaddress", ipaddress)
                    cmd.Parameters.Add("p_port", port)
                    cmd.Parameters.Add("p_dbname", dbname)
                    cmd.Parameters.Add("p_opacflag", opacflag)
                    cmd.Parameters.Add("p_elementset", elementset)
                    cmd.Parameters.Add("p_querycharset", querycharset)
                    cmd.Parameters.Add("p_displaycharset", displaycharset)
                    cmd.Parameters.Add("p_userid", userid)
                    cmd.Parameters.Add("p_pwd", pwd)
                    cmd.Parameters.Add("p_timeout", timeout)
                    cmd.Parameters.Add("p_characterscheme", characterscheme)
                    cmd.Parameters.Add("p_serverid", Me.serverid)
                    cmd.ExecuteNonQuery()

                    '--- insert ข้อมูลกลับเข้าตาราง lib_zattribute ---
                    For Each attr As KeyValuePair(Of String, String) In attribute
                        strSQL = "insert into lib_zattribute(attrid, serverid, field, use) "
                        strSQL &= "select nvl(max(attrid), 0)+1, :p_serverid, :p_field, :p_use from lib_zattribute"
                        cmd.CommandText = strSQL
                        cmd.Parameters.Clear()
                        cmd.Parameters.Add("p_serverid", Me.serverid)
                        cmd.Parameters.Add("p_field", attr.Key)
                        cmd.Parameters.Add("p_use", attr.Value)
                        cmd.ExecuteNonQuery()
                    Next
                End If
                ' Nothing becomes visible to other sessions until this commit; an exception
                ' anywhere above skips it.
                Tnx.Commit()
            Catch ex As Exception
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 2, "5") & vbNewLine & ex.Message, "", _
                    MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Tnx.Rollback()
                db.CloseConn()
                Return False
            Finally
                db.CloseConn()
            End Try
        Else
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 2, "6") & vbNewLine & db.GetError, "", _
                    MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End If

        Return r
    End Function
    ' load data จากตาราง lib_zattribute
    Private Sub loadZAttribute(ByVal serverid As String)
        ' Rows arrive ordered by their value column, not by type; the add handler later re-sorts
        ' the grid by type.
        strSQL = "select attrid, field, use from lib_zattribute where serverid='" & serverid.Replace("'", "''") & "' order by use"
        Dim db As New DbExecute
        Dim dt As DataTable = db.GetRows(strSQL)
        If dt Is Nothing Then
            Dim strError As String = db.GetError
            If strError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, "3", "1") & vbNewLine & strError, "", _
                                MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        End If

        ' Clears the grid before filling it. existAttr is only added to here, and this method runs
        ' once, from the edit constructor.
        dgvAttribute.Rows.Clear()
        For Each dr As DataRow In dt.Rows
            ' Adds one empty row, then fills it through the last index, which is that new row.
            dgvAttribute.Rows.Add(1)
            With dgvAttribute.Rows(dgvAttribute.Rows.Count - 1)
                .Cells("ColType").Value = dr("field").ToString
                .Cells("ColValue").Value = dr("use").ToString
                ' The database id is kept only for display; saving rebuilds attributes from type
                ' and value alone.
                .Cells("ColID").Value = dr("attrid").ToString
            End With

            ' Keys must be unique, so two stored rows with the same field for one server would
            ' throw here.
            existAttr.Add(dr("field").ToString, dr("use").ToString)
        Next

        ' Delete starts enabled only when the server already has attribute rows.
        tsbDel.Enabled = (dgvAttribute.Rows.Count > 0)
    End Sub

    Private Sub dgvAttribute_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvAttribute.CellClick
        ' Header clicks report index -1, so they are ignored here rather than treated as row
        ' actions.
        If e.RowIndex = -1 OrElse e.ColumnIndex = -1 Then Exit Sub

        Dim strFieldname As String = dgvAttribute.Columns(e.ColumnIndex).Name
        If strFieldname = dgvAttribute.Columns("ColEdit").Name Then
            ' The dialog receives the whole dictionary plus the current row's type; on OK the row
            ' and dictionary take whatever type and value it returns.
            Dim fz As New FrmZ39Attribute(existAttr, CStr(dgvAttribute.Rows(e.RowIndex).Cells("ColType").Value))
            If fz.ShowDialog = Windows.Forms.DialogResult.OK Then
                With dgvAttribute.Rows(e.RowIndex)
                    .Cells("ColType").Value = fz.getAttrType
                    .Cells("ColValue").Value = fz.getAttrValue
                End With
                ' The indexer overwrites the value if the type key exists and adds it otherwise,
                ' unlike Add, which would throw.
                existAttr(fz.getAttrType) = fz.getAttrValue
            End If
        ElseIf strFieldname = dgvAttribute.Columns("ColDel").Name Then
            Dim strMsg As String = getMessage("ท่านต้องการลบการตั้งค่า ""{0}"" ใช่หรือไม่", _
                                  dgvAttribute.CurrentRow.Cells("ColType").Value.ToString)
            If MessageBox.Show(strMsg, "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                ' The entry is removed from the dictionary before the grid row goes, so the type
                ' can be added again later.
                existAttr.Remove(dgvAttribute.CurrentRow.Cells("ColType").Value.ToString)
                dgvAttribute.Rows.RemoveAt(e.RowIndex)
                ' Unticks the header checkbox, so a select-all state does not outlive the rows it
                ' covered.
                cbHeader.CheckState = False
            End If
        End If
    End Sub

    Private Sub tsbAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbAdd.Click
        ' Only the dictionary is passed, so the dialog opens for a new type rather than an
        ' existing one.
        Dim fz As New FrmZ39Attribute(existAttr)
        If fz.ShowDialog = Windows.Forms.DialogResult.OK Then
            dgvAttribute.Rows.Add(1)
            With dgvAttribute.Rows(dgvAttribute.Rows.Count - 1)
                .Cells("ColType").Value = fz.getAttrType
                .Cells("ColValue").Value = fz.getAttrValue
            End With
            ' Sorting keeps rows ordered by type after each addition.
            dgvAttribute.Sort(dgvAttribute.Columns("ColType"), System.ComponentModel.ListSortDirection.Ascending)

            ' Add throws if the returned type is already a key in the dictionary.
            existAttr.Add(fz.getAttrType, fz.getAttrValue)
            ' The grid now has at least one row, so bulk delete becomes usable.
            tsbDel.Enabled = True
        End If
    End Sub

    Private Sub tsbDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbDel.Click
        Dim list As New List(Of Integer)
        ' Commits a pending checkbox edit so the cell value read below reflects the latest click.
        dgvAttribute.EndEdit()
        For row As Integer = 0 To dgvAttribute.Rows.Count - 1
            If CBool(dgvAttribute.Rows(row).Cells("ColChk").Value) Then
                list.Add(row)
            End If
        Next
        If list.Count = 0 Then
            MessageBox.Show(getMessage("กรุณาเลือกรายการที่ต้องการลบ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Else
            Dim strMsg As String = getMessage("ท่านต้องการลบการตั้งค่าจำนวน {0} รายการ ใช่หรือไม่", list.Count)
            If MessageBox.Show(strMsg, "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                ' Rows are removed from the highest index down, so earlier indices stay valid.
                ' With rows 1 and 3 ticked, row 3 goes first; going upward instead would shift the
                ' old row 3 to index 2.
                For row As Integer = list.Count - 1 To 0 Step -1
                    existAttr.Remove(dgvAttribute.Rows(list(row)).Cells("ColType").Value.ToString)
                    dgvAttribute.Rows.RemoveAt(list(row))
                Next
                ' Resets the header checkbox once the ticked rows are gone.
                cbHeader.CheckState = False
            End If
        End If
    End Sub

    Private Sub dgvAttribute_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvAttribute.CellDoubleClick
        If e.RowIndex = -1 OrElse e.ColumnIndex = -1 Then Exit Sub

        ' Double-clicking any cell opens the same edit dialog as the edit column, with the same
        ' update to grid and dictionary on OK.
        Dim fz As New FrmZ39Attribute(existAttr, CStr(dgvAttribute.Rows(e.RowIndex).Cells("ColType").Value))
        If fz.ShowDialog = Windows.Forms.DialogResult.OK Then
            With dgvAttribute.Rows(e.RowIndex)
                .Cells("ColType").Value = fz.getAttrType
                .Cells("ColValue").Value = fz.getAttrValue
            End With
            existAttr(fz.getAttrType) = fz.getAttrValue
        End If
    End Sub

    Private Sub btnSuccess_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSuccess.Click
        ' A fresh dictionary built from the grid rows, not existAttr, is what gets saved; a type
        ' appearing in two rows would make Add throw.
        Dim attribute As New Dictionary(Of String, String)
        Dim strServer As String = txtServer.Text.Trim
        Dim strIPAddr As String = txtIPAddr.Text.Trim
        Dim strPort As String = txtPort.Text.Trim
        Dim strDBname As String = txtDBName.Text.Trim
        Dim strOpacFlag As String = IIf(chkOPAC.Checked, "1", "0").ToString
        ' Only the text before the first space is stored as the element set, matching the prefix
        ' lookup used when loading.
        Dim strEleset As String = cboView.Text.Split(" "c)(0).Trim
        Dim strQuery As String = cboQuery.Text.Trim
        Dim strDisp As String = cboDisplay.Text.Trim
        Dim strScheme As String = cboScheme.Text.Trim
        Dim strUserid As String = txtUser.Text.Trim
        Dim strPass As String = txtPass.Text.Trim
        ' The up-down control's decimal value is passed to the database as text.
        Dim strTimeout As String = nudTimeOut.Value.ToString

        For Each row As DataGridViewRow In dgvAttribute.Rows
            attribute.Add(row.Cells("ColType").Value.ToString, row.Cells("ColValue").Value.ToString)
        Next

        If saveZServer(strServer, strIPAddr, strPort, strDBname, strOpacFlag, strEleset, _
                       strQuery, strDisp, strScheme, strUserid, strPass, strTimeout, attribute) Then
            ' Setting DialogResult closes a modal dialog, so the form stays open for correction
            ' whenever saveZServer returns False.
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Closes the dialog with Cancel without writing anything.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub
End Class
