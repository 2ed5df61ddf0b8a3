' Lets the user choose a create-list type, browse the saved lists of that type, run one list to
' see its records, and pass those records on through SendDataClick. The constructor loads the
' field and condition metadata once and hands both to CrlFunction. It then fills the type combo,
' and picking a type fills dgvCrl through getCreateList. Viewing a list runs the LoadingEventArgs
' overload of getCreateListRecords behind a loading window, which builds the query with
' crlFunc.genQuery. Every query method reuses the shared strSQL, so each one assigns it fresh
' before running.
Imports System.ComponentModel
Imports Oracle.ManagedDataAccess.Client

Public NotInheritable Class FrmGBSearchCrl
    Inherits BelsaVik._inheritForm

    ''' <summary>
    ''' Second part of the prefix shown in every error message here, followed by a number that
    ''' differs for each query step.
    ''' </summary>
    Private Const formID As Integer = 18
    ''' <summary>
    ''' Carries the selected type id cast to GlobalUpdateType and the values from column 1 of
    ''' dgvCrlRecords.
    ''' </summary>
    Public Event SendDataClick(ByVal type As GlobalUpdateType, ByVal selectedList As List(Of String))

    Private strSQL As String = ""

    'Define create list class
    Private crlFunc As CrlFunction

    'Define all field
    Private dtAllField As List(Of Field)

    'Define all cond
    Private dtAllCond As List(Of Cond)

    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        dtAllField = getAllField()
        ' Fields and conditions must both be loaded before CrlFunction is built, because it
        ' receives these two lists.
        dtAllCond = getAllCond()

        ' The type combo is filled last, so any selection-driven loading of lists happens once the
        ' metadata is in place.
        crlFunc = New CrlFunction(dtAllField, dtAllCond)

        getCrlType()
    End Sub

    Private Function getAllField() As List(Of Field)
        ' Joins each field to its table and link table, so each Field carries its table name and
        ' type id; the list is ordered by display name regardless of case.
        strSQL = "select tablefieldname, listfieldname, tablename, fieldid, fieldsql, fieldtype, typeid "
        strSQL &= "from lib_crlfield a, lib_crltable b, lib_crllinktable c "
        strSQL &= "where a.tableid=b.tableid and b.tableid=c.tableid "
        strSQL &= "order by lower(listfieldname)"

        Dim db As New BelsaVik.Database.DbExecute
        Dim dt As DataTable = db.GetRows(strSQL)
        ' On a failed query with error text, the user sees a warning and dtAllField becomes
        ' Nothing.
        If dt Is Nothing Then
            Dim msg As String = db.GetError
            If msg <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "11", formID, 1, "1") & vbNewLine & msg, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return Nothing
            End If
        End If
        ' Numeric columns come back as Decimal or Int16 and are turned into strings, so later
        ' lookups compare strings, e.g. a fieldid of 12 becomes "12".
        Return (From row As DataRow In dt
                Select New Field With {.tableFieldName = row.Field(Of String)("tablefieldname"),
                       .listFieldName = row.Field(Of String)("listfieldname"),
                       .tableName = row.Field(Of String)("tablename"),
                       .fieldID = CStr(row.Field(Of Decimal)("fieldid")),
                       .fieldSQL = row.Field(Of String)("fieldsql"),
                       .fieldType = CStr(row.Field(Of Decimal)("fieldtype")),
                       .typeID = CStr(row.Field(Of Int16)("typeid"))}).ToList
    End Function

    Private Function getAllCond() As List(Of Cond)
        ' The link table pairs each condition with a field, so one condition appears once for
        ' every field it applies to.
        strSQL = "select a.condtid, condtsymbol, a.condtvalue2, fieldid from lib_crlcondition a, lib_crllinkcond b where a.condtid=b.condtid"

        Dim db As New BelsaVik.Database.DbExecute
        Dim dt As DataTable = db.GetRows(strSQL)
        If dt Is Nothing Then
            Dim msg As String = db.GetError
            If msg <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "11", formID, 2, "1") & vbNewLine & msg, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return Nothing
            End If
        End If
        Return (From row As DataRow In dt
                Select New Cond With {.condID = CStr(row.Field(Of Int16)("condtid")),
                       .condSymbol = row.Field(Of String)("condtsymbol"),
                       .condValue2 = CStr(row.Field(Of Int16)("condtvalue2")),
                       .fieldID = CStr(row.Field(Of Decimal)("fieldid"))}).ToList
    End Function

    Private Sub getCrlType()
        ' Only types with gbflag=1 and the status bound as "1" are offered.
        strSQL = "select typeid, typename from lib_crltype where gbflag=1 and typestatus=:TypeStatus order by lower(typename)"

        Dim db As New BelsaVik.Database.DbExecute
        Dim param() As BelsaVik.Database.SQLParam = {New BelsaVik.Database.SQLParam(":TypeStatus", "1", OracleDbType.Varchar2, 100)}
        Dim dt As DataTable = db.GetRows(strSQL, param)
        If dt Is Nothing Then
            Dim msg As String = db.GetError
            If msg <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "11", formID, 3, "1") & vbNewLine & msg, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        Else
            ' The combo shows typename, but SelectedValue is typeid, which later filters lists and
            ' is cast to CreateListType and GlobalUpdateType.
            tscCrlType.ComboBox.DisplayMember = "typename"
            tscCrlType.ComboBox.ValueMember = "typeid"
            tscCrlType.ComboBox.DataSource = dt
        End If
    End Sub

    Private Sub getCreateList(typeid As String)
        dgvCrl.Rows.Clear()

        ' The nvl makes lists without matching review files show 0, the officer column joins first
        ' and last name, and the date comes from the history row with action 1.
        strSQL = " select a.CRLID,  CRLNAME,a.CRLDESCRIPTION,  fm.fnamethai || ' ' || fm.LNAMETHAI officer, nvl( b.total,0) total , h.CRLHISDATE from LIB_CRL a"
        strSQL &= " left join (select CRLID, COUNT(RVFID) total from LIB_CRLREVIEWFILE "
        strSQL &= " where RVFSTATUS =:RvfStatus or RVFSTATUS  is null group by CRLID) b on a.CRLID     =B.CRLID"
        strSQL &= " left join LIB_PTOFFICER f on a.OFFICERID = f.OFFICERID"
        strSQL &= " left join LIB_PTMEMBER fm on f.memberid = fm.memberid"
        strSQL &= " left join LIB_CRLHISTORY h on a.CRLID=h.CRLID and h.CRLACTIONID=1"

        strSQL &= " where a.CRLSTATUS=:CrlStatus "

        ' A list shows when its privacy equals the bound "1" or when it belongs to the current
        ' user.
        strSQL &= " and (a.CRLPRIVACY=:Privacy or a.OFFICERID =:OfficerID)"
        strSQL &= " and a.TYPEID     =:TypeID"
        strSQL &= " ORDER BY lower(crlname)"

        Dim cmd() As BelsaVik.Database.SQLParam = {New BelsaVik.Database.SQLParam(":RvfStatus", "1", OracleDbType.Varchar2, 100) _
                                                , New BelsaVik.Database.SQLParam(":CrlStatus", "1", OracleDbType.Varchar2, 100) _
                                                , New BelsaVik.Database.SQLParam(":Privacy", "1", OracleDbType.Varchar2, 100) _
                                                , New BelsaVik.Database.SQLParam(":OfficerID)", BelsaVik.Member.Users.UserID, OracleDbType.Varchar2, 100) _
                                                , New BelsaVik.Database.SQLParam(":TypeID", typeid, OracleDbType.Varchar2, 100)}
        Dim db As New BelsaVik.Database.DbExecute
        Dim dt As DataTable = db.GetRows(strSQL, cmd)
        If dt Is Nothing Then
            Dim msg As String = db.GetError
            If msg <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "11", formID, 4, "1") & vbNewLine & msg, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        End If
        ' Rows.Add(1) appends one blank row, which is then filled as the last row of the grid.
        For Each row As DataRow In dt.Rows
            dgvCrl.Rows.Add(1)

            With dgvCrl.Rows(dgvCrl.Rows.Count - 1)
                .Cells("ColCrlName").Value = row("crlname").ToString
                .Cells("ColCrlDesc").Value = row("CRLDESCRIPTION").ToString
                .Cells("ColCrlOfficer").Value = row("officer").ToString
                .Cells("ColCrlTotal").Value = row("total").ToString
                ' The date cell is left empty when the list has no history date.
                If row("CRLHISDATE").ToString.Trim <> "" Then
                    .Cells("ColCrlDate").Value = CDate(BelsaVik.Dates.DateTime.to_ShortDate(row("CRLHISDATE").ToString)).ToString("dd MMM yyyy")
                End If
                ' The id cell is what tsbViewCrl_Click reads to know which list to run.
                .Cells("ColCrlID").Value = row("crlid").ToString

            End With
        Next
    End Sub

    Private Sub getCreateListRecords(crlid As String)
        ' Loading.Show calls the overload below with the list id and the selected type id, and
        ' returns its e.Result.
        Dim dt As Object = BelsaVik.Loading.Show(AddressOf getCreateListRecords, "Load a create list ...", New Object() {crlid, tscCrlType.ComboBox.SelectedValue.ToString})
        Dim table As DataTable = CType(dt, DataTable)
        If table IsNot Nothing Then
            ' For example, 1234 rows gives "Total 1,234 record(s)".
            lblCrlTotal.Text = "Total " & table.Rows.Count.ToString("#,##0") & " record(s)"
        Else
            lblCrlTotal.Text = "Total 0 record"
        End If

        dgvCrlRecords.DataSource = table

        ' Column 1 is sorted ascending and hidden; btnSend_Click later sends its values.
        If dgvCrlRecords.Columns.Count > 1 Then
            'If CrlFieldName has more than 1 field, the table should be sorted
            dgvCrlRecords.Sort(dgvCrlRecords.Columns(1), ListSortDirection.Ascending)
            dgvCrlRecords.Columns(1).Visible = False
        End If
    End Sub

    Private Sub getCreateListRecords(sender As Object, e As BelsaVik.LoadingEventArgs)
        ' The result is cleared first, so every early exit below hands back Nothing and the grid
        ' shows "Total 0 record".
        e.Result = Nothing
        e.Window.ProgressStyle = ProgressBarStyle.Marquee

        ' Argument 0 is the list id and argument 1 is the type id, converted to CreateListType.
        Dim strCrlID As String = CStr(CType(e.Arguments, List(Of Object))(0))
        Dim typeID As CreateListType = CType(CType(e.Arguments, List(Of Object))(1), CreateListType)

        strSQL = "select crllistfield from lib_crl where crlid=:CrlID"
        Dim db As New BelsaVik.Database.DbExecute
        ' crllistfield holds the list's field ids as one string; failure is detected through
        ' GetError text rather than the returned value.
        Dim param As String = db.GetResult(strSQL, New BelsaVik.Database.SQLParam() {New BelsaVik.Database.SQLParam(":CrlID", strCrlID, OracleDbType.Varchar2, 100)})
        Dim msg As String = db.GetError
        If msg <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "11", formID, 5, "1") & vbNewLine & msg, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        Dim strHeader As New List(Of String)
        Dim strField As New List(Of String)
        ' Ids not found in dtAllField are skipped. This keeps strField and strHeader the same
        ' length and order, so "3" ChrW(18) "7" gives two entries only if both ids are known.
        Dim arrCrlField() As String = param.Split(ChrW(18))
        For i As Integer = 0 To arrCrlField.Length - 1
            Dim strFieldID As String = arrCrlField(i)
            Dim crlField As Field = (From f As Field In dtAllField Where f.fieldID = strFieldID).Select(Function(f) f).FirstOrDefault
            If crlField Is Nothing Then Continue For
            strField.Add(crlField.tableName & "." & crlField.tableFieldName)
            strHeader.Add(crlField.listFieldName)
            crlField = Nothing
        Next

        'Get all statement of create list
        strSQL = "select linkstatement, fieldid, condtid, value1, value2, statementgrp "
        ' Statements are read in statementid order, so genQuery receives the conditions in their
        ' saved order; a list with no statements yields no records.
        strSQL &= "from lib_crlstatement where crlid=:CrlID order by statementid"
        Dim dtAllStatement As DataTable = db.GetRows(strSQL, New BelsaVik.Database.SQLParam() {New BelsaVik.Database.SQLParam(":CrlID", strCrlID, OracleDbType.Varchar2, 100)})
        If dtAllStatement Is Nothing Then
            msg = db.GetError
            If msg <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "11", formID, 5, "1") & vbNewLine & msg, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        ElseIf dtAllStatement.Rows.Count = 0 Then
            Exit Sub
        End If

        Dim crlStmt As New List(Of CrlFunction.Statement)
        For Each dr As DataRow In dtAllStatement.Rows
            ' TypeID comes from the matching field's typeID and is Nothing when the field id is
            ' not in dtAllField.
            crlStmt.Add(New CrlFunction.Statement With {.AndOr = dr("linkstatement").ToString,
                        .TypeID = (From f As Field In dtAllField Where f.fieldID = dr("fieldid").ToString Select listTypeID = f.typeID).FirstOrDefault,
                        .FieldID = dr("fieldid").ToString, .CondID = dr("condtid").ToString _
                        , .Value1 = dr("value1").ToString, .Value2 = dr("value2").ToString, .Group = dr("statementgrp").ToString})
        Next

        Dim dt As New DataTable
        ' An empty query from genQuery is treated like a failed load.
        Dim strCrlSQL As String = crlFunc.genQuery(typeID, strField, crlStmt)
        If strCrlSQL.Trim = "" Then
            dt = Nothing
        Else
            dt = GlobalFunction.getDataFromSQL(strCrlSQL)
        End If
        If dt Is Nothing Then Exit Sub
        ' Column 0 keeps its queried name, and columns from 1 on take headers in order; with
        ' headers A and B, columns 1 and 2 become A and B.
        For i As Integer = 1 To dt.Columns.Count - 1
            dt.Columns(i).ColumnName = strHeader.Item(i - 1)
        Next

        e.Result = dt
    End Sub

    Private Sub dgvCrlRecords_RowPrePaint(sender As Object, e As DataGridViewRowPrePaintEventArgs) Handles dgvCrlRecords.RowPrePaint,
        dgvCrl.RowPrePaint
        ' Shared by both grids; each painted row gets its 1-based number in the first cell.
        Dim dgv As DataGridView = CType(sender, DataGridView)
        ' The value is written only when it differs, so repainting does not keep resetting the
        ' cell.
        If Not Equals(dgv.Rows(e.RowIndex).Cells(0).Value, e.RowIndex + 1) Then dgv.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
    End Sub

    Private Sub tscCrlType_SelectedIndexChanged(sender As Object, e As EventArgs) Handles tscCrlType.SelectedIndexChanged
        ' SelectedValue can be Nothing while the combo has no selection, and nothing is loaded
        ' then.
        If tscCrlType.ComboBox.SelectedValue Is Nothing = True Then Exit Sub

        dgvCrl.Rows.Clear()
        getCreateList(tscCrlType.ComboBox.SelectedValue.ToString)
    End Sub

    Private Sub tsbCrlSearch_Click(sender As Object, e As EventArgs) Handles tsbCrlSearch.Click
        ' An empty search shows every row again.
        If tstCrlSearch.Text.Trim = "" Then
            For Each r As DataGridViewRow In dgvCrl.Rows
                r.Visible = True
            Next
            Exit Sub
        End If

        For Each r As DataGridViewRow In dgvCrl.Rows
            Dim strName As String = CType(r.Cells(ColCrlName.Name).Value, String)
            ' The whole name must match, ignoring case, so searching "Book" hides a list named
            ' "Books"; only the search text is trimmed.
            If strName.ToLower = tstCrlSearch.Text.Trim.ToLower Then
                r.Visible = True
            Else
                r.Visible = False
            End If
        Next
    End Sub

    Private Sub tsbViewCrl_Click(sender As Object, e As EventArgs) Handles tsbViewCrl.Click
        ' Nothing happens when no list row is current.
        If dgvCrl.CurrentRow Is Nothing = True Then Exit Sub

        Dim strCrlID As String = CType(dgvCrl.CurrentRow.Cells(ColCrlID.Name).Value, String)
        getCreateListRecords(strCrlID)
    End Sub

    Private Sub btnSend_Click(sender As Object, e As EventArgs) Handles btnSend.Click
        ' ToList never returns Nothing here, so the check below really catches an empty record
        ' grid.
        Dim list As List(Of String) = (From r As DataGridViewRow In dgvCrlRecords.Rows
                                       Select CType(r.Cells(1).Value, String)).ToList

        If list Is Nothing OrElse list.Count = 0 Then
            ' Warns the user and stops when there are no records to send.
            MessageBox.Show("ไม่พบระเบียนที่ต้องการแก้ไข", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' The raw typeid from the combo becomes the GlobalUpdateType the event carries.
        RaiseEvent SendDataClick(CType(tscCrlType.ComboBox.SelectedValue, GlobalUpdateType), list)
    End Sub

End Class
