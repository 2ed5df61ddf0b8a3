' Lets a user build, preview and apply a bulk change to a list of library records: items,
' bibliographic, authority, journal index or patron, as the setGbType value selects. A command
' control placed in Panel5 raises a click handler. The handler runs one of the Cmd* builders
' through Loading.Show. The builder reads each record's current value, works out the new value and
' returns a DataTable with one row per change: display text, old and new value, the SQL to run and
' its parameters. The builder also prepares GbComm, the log header insert. btnUpdate_Click then
' passes the checked grid rows to GlobalUpdate, which runs the header insert once and each row's
' SQL plus a log row in its own transaction. The results fill the success and failure lists that
' ResultClick hands to the listener.
Imports System.Text.RegularExpressions
Imports System.Runtime.InteropServices
Imports BelsaVik
Imports BelsaVik.Member
Imports BelsaVik.Library
Imports BelsaVik.Config
Imports BelsaVik.Database
Imports BelsaVik.Material
Imports BelsaVik.Object
Imports BelsaVik.Utils
Imports Oracle.ManagedDataAccess.Client

Public NotInheritable Class FrmGbCommand
    Inherits _inheritForm
    ''' <summary>
    ''' Second part of every "11.14.x.y" error code shown in this form's message boxes.
    ''' </summary>
    Private Const formID As Integer = 14
    ''' <summary>
    ''' Raised from btnResult_Click with the IDs that updated and with "id!message" strings for
    ''' those that failed.
    ''' </summary>
    Public Event ResultClick(ByVal success As List(Of String), ByVal failure As List(Of String))
    ''' <summary>
    ''' Shared scratch SQL text that every method overwrites before use, so no SQL survives from one
    ''' call to the next.
    ''' </summary>
    Private strSQL As String = ""
    ''' <summary>
    ''' Filled by btnUpdate_Click after each update run and passed out through ResultClick; stays
    ''' Nothing until the first update run.
    ''' </summary>
    Private success As List(Of String)
    Private failure As List(Of String)
    ''' <summary>
    ''' Header insert for lib_gb, built by whichever Cmd* builder ran last and executed by
    ''' GlobalUpdate. A preview must run before an update so that it holds the parameters that match
    ''' the grid rows.
    ''' </summary>
    Private GbComm As OracleCommand
    ''' <summary>
    ''' Selects which tables the builders read and write and which command controls appear; it is
    ''' Item until setGbType is assigned.
    ''' </summary>
    Private _gbType As GlobalUpdateType = GlobalUpdateType.Item
    ''' <summary>
    ''' Bibliographic, Authority and Journal_Index show the scope combo and reset it to its first
    ''' entry; other types hide it. The label text is looked up from lib_crltype by the type's
    ''' integer value.
    ''' </summary>
    Public WriteOnly Property setGbType() As GlobalUpdateType
        Set(ByVal value As GlobalUpdateType)
            _gbType = value
            If _gbType = GlobalUpdateType.Bibliographic Then
                Label3.Visible = True
                cmbScope.Visible = True
                cmbScope.SelectedIndex = 0
            ElseIf _gbType = GlobalUpdateType.Authority Then
                Label3.Visible = True
                cmbScope.Visible = True
                cmbScope.SelectedIndex = 0
            ElseIf _gbType = GlobalUpdateType.Journal_Index Then
                Label3.Visible = True
                cmbScope.Visible = True
                cmbScope.SelectedIndex = 0
            Else
                Label3.Visible = False
                cmbScope.Visible = False
            End If

            ' The panel is cleared after the scope reset, so a control that
            ' cmbScope_SelectedIndexChanged may have added during the reset is dropped and only
            ' the control added below remains.
            Panel5.Controls.Clear()
            lblRecType.Text = getGlobalUpdateType(_gbType) 'Get GB Type name

            Dim cmdGeneral As New ucCommandGeneral(_gbType)
            AddHandler cmdGeneral.CommandClick, AddressOf Me.cmdGeneral_Click
            ' Authority and Journal_Index get no general command, so their panel stays empty until
            ' the user picks scope 2 or 3.
            If _gbType = GlobalUpdateType.Authority Or _gbType = GlobalUpdateType.Journal_Index Then
                Panel5.Controls.Clear()
            Else
                Panel5.Controls.Add(cmdGeneral)
            End If


        End Set
    End Property
    ''' <summary>
    ''' Record IDs the commands apply to, without duplicates. Each builder and click handler needs
    ''' it set first; the click handlers return without doing anything when it is Nothing or empty.
    ''' </summary>
    Private _recList As List(Of String)
    Public WriteOnly Property setRecordIDList() As List(Of String)
        Set(ByVal value As List(Of String))
            ' Removing duplicates keeps the builders' dictionary keys unique, because
            ' Dictionary.Add would throw on an ID seen twice.
            _recList = (From i As String In value Distinct).ToList
        End Set
    End Property
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        ColChk.HeaderCell = New DatagridViewCheckBoxHeader
    End Sub
    Private Function getGlobalUpdateType(ByVal typeid As Integer) As String
        getGlobalUpdateType = ""
        strSQL = "select typename from lib_crltype where typeid=:TypeID"
        Dim DB As New DbExecute
        getGlobalUpdateType = DB.GetResult(strSQL, New SQLParam(":TypeID", typeid, OracleDbType.Varchar2, 100))
        If getGlobalUpdateType Is Nothing Then
            Dim err As String = DB.GetError
            If err <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "11", 0, 1, "1") + vbCrLf + err, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                getGlobalUpdateType = ""
            End If
        End If
    End Function

#Region "Command Processing"
    ''' <summary>
    ''' Builds the preview for a single mapped column of lib_item, lib_bibinfo or lib_ptuser.
    ''' Commands: 1 sets the value, 2 prepends it, 3 appends it and 4 does a case-insensitive regex
    ''' replace. Each record ID becomes one grid row whose SQL updates that column by the table's
    ''' key.
    ''' </summary>
    Private Sub CmdGeneral(ByVal sender As Object, ByVal e As LoadingEventArgs)
        e.Window.ProgressStyle = ProgressBarStyle.Marquee

        ' Loading.Show delivers its argument as the first element of e.Arguments, so this is the
        ' event args the general command control raised.
        Dim commArgs As ucCommandGeneral.CmdGenEventArgs = CType(e.Arguments, List(Of Object))(0)
        Dim dt As New DataTable
        dt.Columns.Add("Chk")
        dt.Columns.Add("ID")
        dt.Columns.Add("Data")
        dt.Columns.Add("Old")
        dt.Columns.Add("New")
        dt.Columns.Add("SQL")
        dt.Columns.Add("Param")
        ' Assigning the empty table first means every early Return still hands the caller a
        ' bindable table with the expected columns.
        e.Result = dt

        'Get table name and field name by field id
        strSQL = "select b.tablename||'!'||a.tablefieldname||'!'||a.fieldsql from lib_crlfield a, lib_crltable b where a.tableid=b.tableid and a.fieldid=:FieldID"
        Dim DbExec As New DbExecute
        ' The lookup returns table name, column name and an optional lookup query joined by "!" in
        ' that order; the split below depends on that order.
        Dim res As String = DbExec.GetResult(strSQL, New SQLParam(":FieldID", commArgs.FieldID, OracleDbType.Varchar2, 100))
        Dim err = DbExec.GetError
        If err <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "11", formID, 2, "1") + vbCrLf + err, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If
        ' For example "lib_item!status!<query>" gives tableName "lib_item", fieldName "status" and
        ' fieldSql "<query>". An empty third part means the field has no lookup list.
        Dim arr As String() = res.Split("!")
        Dim tableName As String = arr(0)
        Dim fieldName As String = arr(1)
        Dim fieldSql As String = arr(2)
        Dim selRec As IEnumerable(Of DataRow)
        ' When a lookup query exists, its rows are used later to show column 0 as the label for a
        ' value that matches column 1; without one, selRec stays unassigned and the raw values are
        ' shown.
        If fieldSql <> "" Then
            selRec = DbExec.GetRows(fieldSql).AsEnumerable
        End If
        Dim newList As New Dictionary(Of String, List(Of String))
        ' Sorting makes the preview rows come out in record ID order.
        For Each r As String In _recList.OrderBy(Function(i) i)
            ' The column name from lib_crlfield is placed into the SQL text while the record ID
            ' goes in as a bound parameter; each table has its own key column.
            Select Case tableName.ToLower
                Case "lib_item"
                    strSQL = "select " & fieldName & " from lib_item where itemid=:ID"
                Case "lib_bibinfo"
                    strSQL = "select " & fieldName & " from lib_bibinfo where bibid=:ID"
                Case "lib_ptuser"
                    strSQL = "select " & fieldName & " from lib_ptuser where memberid=:ID"
            End Select
            ' GetResult gives the single value of the column for this record, which is the
            ' "before" value.
            res = DbExec.GetResult(strSQL, New SQLParam(":ID", r, OracleDbType.Varchar2, 100))
            err = DbExec.GetError
            If err <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "11", formID, 2, "3") + vbCrLf + r + vbCrLf + err, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return
            End If

            ' Each dictionary entry holds [before, after]: index 0 is the current value and index
            ' 1 is added by the command below.
            newList.Add(r, New List(Of String) From {res}) 'Before update
            Select Case commArgs.CommandID
                Case "1"
                    newList(r).Add(commArgs.Value)
                Case "2"
                    newList(r).Add(commArgs.Value & res)
                Case "3"
                    newList(r).Add(res & commArgs.Value)
                Case "4"
                    ' The value is used as a regex pattern, so its special characters act as regex
                    ' syntax. For example, before "Main Library", value "main" and value2
                    ' "Central" give "Central Library".
                    newList(r).Add(Regex.Replace(res, "(" & commArgs.Value & ")", commArgs.Value2, RegexOptions.IgnoreCase))
            End Select
        Next

        strSQL = "insert into lib_gb(gbfield, gbaction, gbmark, gbsql, officerid, typeid) "
        strSQL &= "values(:Field, :Action, :GBMark, :GBSQL, :OfficerID, :Typeid) returning gbid into :GBID"

        ' Only the header insert is prepared here; GlobalUpdate runs it once per update and reads
        ' the returned gbid from :GBID.
        GbComm = New OracleCommand(strSQL)
        GbComm.Parameters.Clear()
        GbComm.Parameters.Add(":Field", commArgs.FieldID)
        GbComm.Parameters.Add(":Action", commArgs.CommandID)
        ' gbmark is "1" only for table names starting with "v_bib00"; none of the three tables
        ' handled above match, so this builder normally sends "0".
        GbComm.Parameters.Add(":GBMark", If(tableName.ToLower.StartsWith("v_bib00"), "1", "0"))
        GbComm.Parameters.Add(":GBSQL", fieldSql)
        GbComm.Parameters.Add(":OfficerID", Users.UserID)
        GbComm.Parameters.Add(":Typeid", CInt(_gbType).ToString)
        ' ReturnValue direction lets the "returning gbid into :GBID" clause deliver the new key,
        ' which GlobalUpdate reads after ExecuteNonQuery.
        GbComm.Parameters.Add(":GBID", OracleDbType.Int32, ParameterDirection.ReturnValue)

        For Each p In newList
            Dim row As DataRow = dt.NewRow
            ' The string "True" fills the check column; dgvPreview_DataBindingComplete also ticks
            ' every row after binding.
            row("Chk") = "True"
            row("ID") = p.Key
            Dim data As String
            If fieldSql = "" Then
                row("Data") = "Before Update" & vbTab & p.Value(0) & vbCrLf & "After Update" & vbTab & p.Value(1)
            Else
                data = ""
                ' Finds the lookup row whose column 1 equals the old value and shows its column 0;
                ' FirstOrDefault gives Nothing when no row matches, which leaves only the caption.
                data &= "Before Update" & vbTab & (From o In selRec Where o.Field(Of String)(1) = p.Value(0)).Select(Function(o) o.Field(Of String)(0)).FirstOrDefault
                data &= vbCrLf
                data &= "After Update" & vbTab & (From o In selRec Where o.Field(Of String)(1) = p.Value(1)).Select(Function(o) o.Field(Of String)(0)).FirstOrDefault
                row("Data") = data
            End If
            row("Old") = p.Value(0)
            row("New") = p.Value(1)
            Select Case tableName.ToLower
                Case "lib_item"
                    row("SQL") = "update lib_item set " + fieldName + "=:Value where itemid=:ID"
                Case "lib_bibinfo"
                    row("SQL") = "update lib_bibinfo set " + fieldName + "=:Value where bibid=:ID"
                Case "lib_ptuser"
                    row("SQL") = "update lib_ptuser set " + fieldName + "=:Value where memberid=:ID"
            End Select
            ' Parameters are stored as "name=value" pairs joined by character 18; GlobalUpdate
            ' splits them on that character and cuts each pair at its first "=", so values may
            ' contain "=".
            row("Param") = String.Join(Char.ConvertFromUtf32(18), {":Value=" & p.Value(1), ":ID=" & p.Key})
            dt.Rows.Add(row)
        Next

        e.Result = dt
    End Sub
    ''' <summary>
    ''' Builds the preview for a fixed-position change inside the leader or inside the 007 or 008
    ''' data of bibliographic records. The position range comes from the trailing digits of the
    ''' mapped column name, and each record's string gets the user's value written over that range.
    ''' </summary>
    Private Sub CmdCtrlField(ByVal sender As Object, ByVal e As LoadingEventArgs)
        e.Window.ProgressStyle = ProgressBarStyle.Marquee
        Dim commArgs As ucCommandControlfield.CmdCtfEventArgs = CType(e.Arguments, List(Of Object))(0)
        Dim dt As New DataTable
        dt.Columns.Add("Chk")
        dt.Columns.Add("ID")
        dt.Columns.Add("Data")
        dt.Columns.Add("Old")
        dt.Columns.Add("New")
        dt.Columns.Add("SQL")
        dt.Columns.Add("Param")
        e.Result = dt

        'Get table name and field name by field id
        strSQL = "select b.tablename||'!'||a.tablefieldname from lib_crlfield a, lib_crltable b where a.tableid=b.tableid and a.fieldid=:FieldID"
        Dim DbExec As New DbExecute
        Dim res As String = DbExec.GetResult(strSQL, New SQLParam(":FieldID", commArgs.FieldID, OracleDbType.Varchar2, 100))
        Dim err = DbExec.GetError
        If err <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "11", formID, 3, "1") + vbCrLf + err, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If
        Dim arr As String() = res.Split("!")
        Dim tableName As String = arr(0)
        ' Only the column name part of the lookup result is kept; it carries the position range in
        ' its last digits.
        res = res.Split("!")(1)
        ' The match takes the leftmost run that ends the string, trying four digits before two;
        ' "pos0614" gives "0614" and "abc123" gives "23". With no trailing digits, res is "" and
        ' both positions below stay 0.
        res = Regex.Match(res, "([0-9]{4}|[0-9]{2})$").ToString
        Dim strStart As Integer
        Dim strLength As Integer
        ' Four digits are start and end positions: "0614" gives start 6 and length 14 - 6 + 1 = 9.
        ' Two digits name one position: "17" gives start 17 and length 1. The start is used below
        ' as a zero-based string index.
        If res.Length = 4 Then
            strStart = res.Substring(0, 2)
            strLength = CInt(res.Substring(2, 2)) - CInt(res.Substring(0, 2)) + 1
        ElseIf res.Length = 2 Then
            strStart = res
            strLength = 1
        End If
        Dim newList As New Dictionary(Of String, List(Of String))
        For Each r As String In _recList.OrderBy(Function(i) i)
            ' The leader comes from lib_bibleader; 007 and 008 data come from the tag row in
            ' lib_bibdirdf, joined to the view so that only bibids present in that view return a
            ' value.
            If tableName.ToLower = "v_bibleader" Then
                strSQL = "select leader from lib_bibleader where bibid=:ID"
                res = DbExec.GetResult(strSQL, New SQLParam(":ID", r, OracleDbType.Varchar2, 100))
            ElseIf tableName.ToLower.StartsWith("v_bib007") Then
                strSQL = "select a.subfield from lib_bibdirdf a, " & tableName & " b where a.bibid=b.bibid and a.bibid=:ID and a.tagid=:TagID"
                res = DbExec.GetResult(strSQL, New SQLParam(":ID", r, OracleDbType.Varchar2, 100), New SQLParam(":TagID", "007", OracleDbType.Varchar2, 100))
            ElseIf tableName.ToLower.StartsWith("v_bib008") Then
                strSQL = "select a.subfield from lib_bibdirdf a, " & tableName & " b where a.bibid=b.bibid and a.bibid=:ID and a.tagid=:TagID"
                res = DbExec.GetResult(strSQL, New SQLParam(":ID", r, OracleDbType.Varchar2, 100), New SQLParam(":TagID", "008", OracleDbType.Varchar2, 100))
            End If
            err = DbExec.GetError
            If err <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "11", formID, 3, "3") + vbCrLf + r + vbCrLf + err, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return
            End If
            ' Records whose string is missing or too short to hold the whole range are left out of
            ' the preview; with start 6 and length 9 a string needs at least 15 characters.
            If res Is Nothing OrElse res.Length < (strStart + strLength) Then
                Continue For
            End If
            newList.Add(r, New List(Of String) From {res}) 'Before update
            ' Removes the range and inserts the value at the same start, so "abcdefghij" with
            ' start 2, length 3 and value "XYZ" gives "abXYZfghij". The value is not padded or
            ' trimmed to the range length.
            newList(r).Add(res.Remove(strStart, strLength).Insert(strStart, commArgs.Value))
        Next

        strSQL = "insert into lib_gb(gbfield, gbaction, gbmark, gbsql, officerid, typeid) "
        strSQL &= "values(:Field, :Action, :GBMark, :GBSQL, :OfficerID, :Typeid) returning gbid into :GBID"

        GbComm = New OracleCommand(strSQL)
        GbComm.Parameters.Clear()
        GbComm.Parameters.Add(":Field", commArgs.FieldID)
        GbComm.Parameters.Add(":Action", commArgs.CommandID)
        GbComm.Parameters.Add(":GBMark", If(tableName.ToLower.StartsWith("v_bib00"), "1", "0"))
        ' This builder sends an empty gbsql.
        GbComm.Parameters.Add(":GBSQL", "")
        GbComm.Parameters.Add(":OfficerID", Users.UserID)
        GbComm.Parameters.Add(":Typeid", CInt(_gbType).ToString)
        GbComm.Parameters.Add(":GBID", OracleDbType.Int32, ParameterDirection.ReturnValue)

        For Each p In newList
            Dim row As DataRow = dt.NewRow
            row("Chk") = "True"
            row("ID") = p.Key
            row("Data") = "Before Update" & vbTab & p.Value(0) & vbCrLf & "After Update" & vbTab & p.Value(1)
            row("Old") = p.Value(0)
            row("New") = p.Value(1)
            If tableName.ToLower = "v_bibleader" Then
                ' Each update rewrites the whole leader or tag string with the new value computed
                ' above.
                row("SQL") = "update lib_bibleader set leader=:Value where bibid=:ID "
            ElseIf tableName.ToLower.StartsWith("v_bib007") Then
                row("SQL") = "update lib_bibdirdf set subfield=:Value where bibid=:ID and tagid='007' "
            ElseIf tableName.ToLower.StartsWith("v_bib008") Then
                row("SQL") = "update lib_bibdirdf set subfield=:Value where bibid=:ID and tagid='008' "
            End If
            row("Param") = String.Join(Char.ConvertFromUtf32(18), {":Value=" & p.Value(1), ":ID=" & p.Key})
            dt.Rows.Add(row)
        Next

        e.Result = dt
    End Sub
    ''' <summary>
    ''' Builds the preview for whole-field commands on bibliographic, authority or journal index
    ''' records: 6 adds a field, and 7 to 11 delete a field, set indicator 1 or 2, retag it, or
    ''' replace its subfield data. Command 6 yields one row per record; the others yield one row per
    ''' matching field line.
    ''' </summary>
    Private Sub CmdTagField(ByVal sender As Object, ByVal e As LoadingEventArgs)
        e.Window.ProgressStyle = ProgressBarStyle.Marquee
        Dim commArgs As ucCommandTag.CmdTagEventArgs = CType(e.Arguments, List(Of Object))(0)
        Dim dt As New DataTable
        dt.Columns.Add("Chk")
        dt.Columns.Add("ID")
        dt.Columns.Add("Data")
        dt.Columns.Add("Old")
        dt.Columns.Add("New")
        dt.Columns.Add("SQL")
        dt.Columns.Add("Param")
        e.Result = dt

        Dim err As String, res As String

        Dim newList As New Dictionary(Of String, List(Of String))
        Dim dbExec As New DbExecute
        Dim selData As DataTable
        ' Authority rows are read with aliases so that all three types give the same column names
        ' to the code below.
        For Each r As String In _recList.OrderBy(Function(i) i)
            If Me._gbType = GlobalUpdateType.Bibliographic Then
                strSQL = "select tagid, indicator1, indicator2, subfield, linenumber from lib_bibdirdf where bibid=:ID and tagid=:TagID"
            ElseIf Me._gbType = GlobalUpdateType.Authority Then
                strSQL = "select ACCTAG as tagid, ACCINDC1 as indicator1, ACCINDC2 as indicator2, ACCCONTENT as subfield, ACCLINENUM as linenumber from lib_authaccessory where authid=:ID and ACCTAG=:TagID"
            ElseIf Me._gbType = GlobalUpdateType.Journal_Index Then
                strSQL = "select tagid, indicator1, indicator2, subfield, linenumber from lib_srljtaglist where jmarcid=:ID and tagid=:TagID"
            End If
            selData = dbExec.GetRows(strSQL, New SQLParam(":ID", r, OracleDbType.Varchar2, 100), New SQLParam(":TagID", commArgs.TagID1, OracleDbType.Varchar2, 100))
            err = dbExec.GetError
            If err <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "11", formID, 4, "3") + vbCrLf + r + vbCrLf + err, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return
            End If

            ' A record with no field for TagID1 still gets an add row when the command is 6, with
            ' "" as its before value; every other command skips that record.
            If selData Is Nothing OrElse selData.Rows.Count = 0 Then
                If commArgs.CommandID = "6" Then
                    newList.Add(r, New List(Of String) From {""}) 'Before update
                    ' A field is shown as tag, indicator 1, indicator 2 and subfield data joined
                    ' by character 18, with the data converted by Disp2Marc and ended with
                    ' character 30.
                    newList(r).Add(String.Join(Char.ConvertFromUtf32(18), {commArgs.TagID1, commArgs.Indicator1, commArgs.Indicator2, Disp2Marc(commArgs.Data) & Char.ConvertFromUtf32(30)})) 'After update
                Else 'Delete, Indicator1, Indicator2, Replace tag, Subfield
                    Continue For
                End If
            Else
                Select Case commArgs.CommandID
                    Case "6" 'Add new field
                        ' The before value lists every existing field with this tag, one per line;
                        ' the after value is the same list with the new field added as the last
                        ' line.
                        res = String.Join(vbCrLf, (From dr As DataRow In selData.Rows Select String.Join(Char.ConvertFromUtf32(18), {dr("tagid").ToString, dr("indicator1").ToString, dr("indicator2").ToString, dr("subfield").ToString})))
                        newList.Add(r, New List(Of String) From {res}) 'Before update
                        If res <> "" Then res &= vbCrLf
                        res &= String.Join(Char.ConvertFromUtf32(18), {commArgs.TagID1, commArgs.Indicator1, commArgs.Indicator2, Disp2Marc(commArgs.Data) & Char.ConvertFromUtf32(30)})
                        newList(r).Add(res) 'After update
                    Case Else '7=Delete, 8=Indicator1, 9=Indicator2, 10=Replace tag, 11=Subfield
                        For Each row As DataRow In selData.Rows
                            ' Keys are "recordID_linenumber" so that each field line gets its own
                            ' row; the line number later locates the row to change, and the "_"
                            ' split in the loop below relies on this format.
                            newList.Add(r & "_" & row("linenumber").ToString, New List(Of String) From {row("tagid").ToString & Char.ConvertFromUtf32(18) & row("indicator1").ToString & Char.ConvertFromUtf32(18) & row("indicator2").ToString & Char.ConvertFromUtf32(18) & row("subfield").ToString})
                            Select Case commArgs.CommandID
                                Case "7"
                                    ' A delete has an empty after value.
                                    newList(r & "_" & row("linenumber").ToString).Add("")
                                Case "8"
                                    res = String.Join(Char.ConvertFromUtf32(18), {row("tagid").ToString, commArgs.Indicator1, row("indicator2").ToString, row("subfield").ToString})
                                    newList(r & "_" & row("linenumber").ToString).Add(res)
                                Case "9"
                                    res = String.Join(Char.ConvertFromUtf32(18), {row("tagid").ToString, row("indicator1").ToString, commArgs.Indicator2, row("subfield").ToString})
                                    newList(r & "_" & row("linenumber").ToString).Add(res)
                                Case "10"
                                    res = String.Join(Char.ConvertFromUtf32(18), {commArgs.TagID2, row("indicator1").ToString, row("indicator2").ToString, row("subfield").ToString})
                                    newList(r & "_" & row("linenumber").ToString).Add(res)
                                Case "11"
                                    res = String.Join(Char.ConvertFromUtf32(18), {row("tagid").ToString, row("indicator1").ToString, row("indicator2").ToString, Disp2Marc(commArgs.Data) & Char.ConvertFromUtf32(30)})
                                    newList(r & "_" & row("linenumber").ToString).Add(res)
                            End Select
                        Next
                End Select
            End If

        Next

        strSQL = "insert into lib_gb(gbfield, gbaction, gbmark, gbsql, officerid, typeid) "
        strSQL &= "values(:Field, :Action, :GBMark, :GBSQL, :OfficerID, :Typeid) returning gbid into :GBID"

        GbComm = New OracleCommand(strSQL)
        GbComm.Parameters.Clear()
        GbComm.Parameters.Add(":Field", commArgs.FieldID)
        GbComm.Parameters.Add(":Action", commArgs.CommandID)
        ' The tag and subfield builders always set gbmark to "1".
        GbComm.Parameters.Add(":GBMark", "1")
        GbComm.Parameters.Add(":GBSQL", "")
        GbComm.Parameters.Add(":OfficerID", Users.UserID)
        GbComm.Parameters.Add(":Typeid", CInt(_gbType).ToString)
        GbComm.Parameters.Add(":GBID", OracleDbType.Int32, ParameterDirection.ReturnValue)

        Dim tmpVal As String
        For Each p In newList
            ' arr(0) is the record ID; arr(1) is the line number, present for every command except
            ' 6, whose keys are the bare ID.
            Dim arr As String() = p.Key.Split("_")
            Dim row As DataRow = dt.NewRow
            row("Chk") = "True"
            row("ID") = arr(0)
            ' For display, character 31 becomes the configured subfield code, character 18 becomes
            ' a space, and continuation lines are indented two tabs to sit under the first value.
            tmpVal = "Before Update" & vbTab & p.Value(0).Replace(Char.ConvertFromUtf32(31), LibConfig.SubfieldCode).Replace(Char.ConvertFromUtf32(18), " ").Replace(vbCrLf, vbCrLf + vbTab + vbTab)
            tmpVal &= vbCrLf
            tmpVal &= "After Update" & vbTab & p.Value(1).Replace(Char.ConvertFromUtf32(31), LibConfig.SubfieldCode).Replace(Char.ConvertFromUtf32(18), " ").Replace(vbCrLf, vbCrLf + vbTab + vbTab)
            row("Data") = tmpVal
            If commArgs.CommandID = "6" Then 'Add new field
                row("Old") = ""
                ' For an add, the logged new value is only the last line of the after text, which
                ' is the field being added.
                row("New") = p.Value(1).Replace(vbCrLf, Char.ConvertFromUtf32(10)).Split(Char.ConvertFromUtf32(10)).Last
            Else
                ' The line number is appended to the old value with character 18, so the logged
                ' pre-data also records which line was changed.
                row("Old") = p.Value(0) & If(arr.Length = 2, Char.ConvertFromUtf32(18) & arr(1), "")
                row("New") = p.Value(1)
            End If

            If _gbType = GlobalUpdateType.Bibliographic Then
                Select Case commArgs.CommandID
                    Case "6" 'Add new field
                        row("SQL") = "insert into lib_bibdirdf(bibid, tagid, indicator1, indicator2, subfield, linenumber) select :BibID, :TagID, :Ind1, :Ind2, :Subfield, nvl(max(linenumber),0)+1 from lib_bibdirdf where bibid=:ID"
                        row("Param") = String.Join(Char.ConvertFromUtf32(18), {":BibID=" & arr(0), ":TagID=" & commArgs.TagID1, ":Ind1=" & commArgs.Indicator1, ":Ind2=" & commArgs.Indicator2, ":Subfield=" & Disp2Marc(commArgs.Data) & Char.ConvertFromUtf32(30), ":ID=" & arr(0)})
                    Case "7" 'Delete field
                        ' Line numbers come from the rows read above, so each command touches only
                        ' the lines that had the chosen tag when the preview was built.
                        row("SQL") = "delete lib_bibdirdf where bibid=:ID and linenumber=:Line"
                        row("Param") = String.Join(Char.ConvertFromUtf32(18), {":ID=" & arr(0), ":Line=" & arr(1)})
                    Case "8" 'Indicator1
                        row("SQL") = "update lib_bibdirdf set indicator1=:Value where bibid=:ID and linenumber=:Line"
                        row("Param") = String.Join(Char.ConvertFromUtf32(18), {":Value=" & commArgs.Indicator1, ":ID=" & arr(0), ":Line=" & arr(1)})
                    Case "9" 'Indicator2
                        row("SQL") = "update lib_bibdirdf set indicator2=:Value where bibid=:ID and linenumber=:Line"
                        row("Param") = String.Join(Char.ConvertFromUtf32(18), {":Value=" & commArgs.Indicator2, ":ID=" & arr(0), ":Line=" & arr(1)})
                    Case "10" 'Replace tag
                        row("SQL") = "update lib_bibdirdf set tagid=:Value where bibid=:ID and linenumber=:Line"
                        row("Param") = String.Join(Char.ConvertFromUtf32(18), {":Value=" & commArgs.TagID2, ":ID=" & arr(0), ":Line=" & arr(1)})
                    Case "11" 'Subfield
                        row("SQL") = "update lib_bibdirdf set subfield=:Value where bibid=:ID and linenumber=:Line"
                        row("Param") = String.Join(Char.ConvertFromUtf32(18), {":Value=" & Disp2Marc(commArgs.Data) & Char.ConvertFromUtf32(30), ":ID=" & arr(0), ":Line=" & arr(1)})
                End Select
            ElseIf _gbType = GlobalUpdateType.Authority Then
                Select Case commArgs.CommandID
                    Case "6" 'Add new field
                        ' Same add pattern as the bibliographic case, using the authority table's
                        ' own column names.
                        row("SQL") = "insert into lib_authaccessory(AUTHID, ACCTAG, ACCINDC1, ACCINDC2, ACCCONTENT, ACCLINENUM) select :BibID, :TagID, :Ind1, :Ind2, :Subfield, nvl(max(ACCLINENUM),0)+1 from LIB_AUTHACCESSORY where AUTHID=:ID"
                        row("Param") = String.Join(Char.ConvertFromUtf32(18), {":BibID=" & arr(0), ":TagID=" & commArgs.TagID1, ":Ind1=" & commArgs.Indicator1, ":Ind2=" & commArgs.Indicator2, ":Subfield=" & Disp2Marc(commArgs.Data) & Char.ConvertFromUtf32(30), ":ID=" & arr(0)})
                    Case "7" 'Delete field
                        row("SQL") = "delete lib_authaccessory where AUTHID=:ID and ACCLINENUM=:Line"
                        row("Param") = String.Join(Char.ConvertFromUtf32(18), {":ID=" & arr(0), ":Line=" & arr(1)})
                    Case "8" 'Indicator1
                        row("SQL") = "update lib_authaccessory set ACCINDC1=:Value where AUTHID=:ID and ACCLINENUM=:Line"
                        row("Param") = String.Join(Char.ConvertFromUtf32(18), {":Value=" & commArgs.Indicator1, ":ID=" & arr(0), ":Line=" & arr(1)})
                    Case "9" 'Indicator2
                        row("SQL") = "update lib_authaccessory set ACCINDC2=:Value where AUTHID=:ID and ACCLINENUM=:Line"
                        row("Param") = String.Join(Char.ConvertFromUtf32(18), {":Value=" & commArgs.Indicator2, ":ID=" & arr(0), ":Line=" & arr(1)})
                    Case "10" 'Replace tag
                        row("SQL") = "update lib_authaccessory set ACCTAG=:Value where AUTHID=:ID and ACCLINENUM=:Line"
                        row("Param") = String.Join(Char.ConvertFromUtf32(18), {":Value=" & commArgs.TagID2, ":ID=" & arr(0), ":Line=" & arr(1)})
                    Case "11" 'Subfield
                        row("SQL") = "update lib_authaccessory set ACCCONTENT=:Value where AUTHID=:ID and ACCLINENUM=:Line"
                        row("Param") = String.Join(Char.ConvertFromUtf32(18), {":Value=" & Disp2Marc(commArgs.Data) & Char.ConvertFromUtf32(30), ":ID=" & arr(0), ":Line=" & arr(1)})
                End Select
            ElseIf _gbType = GlobalUpdateType.Journal_Index Then
                Select Case commArgs.CommandID
                    Case "6" 'Add new field
                        ' Same add pattern for journal index fields, keyed by jmarcid.
                        row("SQL") = "insert into lib_srljtaglist(jmarcid, tagid, indicator1, indicator2, subfield, linenumber) select :BibID, :TagID, :Ind1, :Ind2, :Subfield, nvl(max(linenumber),0)+1 from lib_srljtaglist where jmarcid=:ID"
                        row("Param") = String.Join(Char.ConvertFromUtf32(18), {":BibID=" & arr(0), ":TagID=" & commArgs.TagID1, ":Ind1=" & commArgs.Indicator1, ":Ind2=" & commArgs.Indicator2, ":Subfield=" & Disp2Marc(commArgs.Data) & Char.ConvertFromUtf32(30), ":ID=" & arr(0)})
                    Case "7" 'Delete field
                        row("SQL") = "delete lib_srljtaglist where jmarcid=:ID and linenumber=:Line"
                        row("Param") = String.Join(Char.ConvertFromUtf32(18), {":ID=" & arr(0), ":Line=" & arr(1)})
                    Case "8" 'Indicator1
                        row("SQL") = "update lib_srljtaglist set indicator1=:Value where jmarcid=:ID and linenumber=:Line"
                        row("Param") = String.Join(Char.ConvertFromUtf32(18), {":Value=" & commArgs.Indicator1, ":ID=" & arr(0), ":Line=" & arr(1)})
                    Case "9" 'Indicator2
                        row("SQL") = "update lib_srljtaglist set indicator2=:Value where jmarcid=:ID and linenumber=:Line"
                        row("Param") = String.Join(Char.ConvertFromUtf32(18), {":Value=" & commArgs.Indicator2, ":ID=" & arr(0), ":Line=" & arr(1)})
                    Case "10" 'Replace tag
                        row("SQL") = "update lib_srljtaglist set tagid=:Value where jmarcid=:ID and linenumber=:Line"
                        row("Param") = String.Join(Char.ConvertFromUtf32(18), {":Value=" & commArgs.TagID2, ":ID=" & arr(0), ":Line=" & arr(1)})
                    Case "11" 'Subfield
                        row("SQL") = "update lib_srljtaglist set subfield=:Value where jmarcid=:ID and linenumber=:Line"
                        row("Param") = String.Join(Char.ConvertFromUtf32(18), {":Value=" & Disp2Marc(commArgs.Data) & Char.ConvertFromUtf32(30), ":ID=" & arr(0), ":Line=" & arr(1)})
                End Select
            End If
            dt.Rows.Add(row)
        Next

        e.Result = dt
    End Sub
    ''' <summary>
    ''' Builds the preview for subfield-level commands inside each field with the chosen tag: 12
    ''' adds a subfield, 13 deletes it, 14 and 15 add text before or after its value, 16 changes its
    ''' code and 17 does a regex replace in its value. Each field line becomes one row whose SQL
    ''' rewrites that line's whole subfield data.
    ''' </summary>
    Private Sub CmdSubField(ByVal sender As Object, ByVal e As LoadingEventArgs)
        e.Window.ProgressStyle = ProgressBarStyle.Marquee
        Dim commArgs As ucCommandSubfield.CmdSubEventArgs = CType(e.Arguments, List(Of Object))(0)
        Dim dt As New DataTable
        dt.Columns.Add("Chk")
        dt.Columns.Add("ID")
        dt.Columns.Add("Data")
        dt.Columns.Add("Old")
        dt.Columns.Add("New")
        dt.Columns.Add("SQL")
        dt.Columns.Add("Param")
        e.Result = dt

        'Get table name and field name by field id
        strSQL = "select tablefieldname from lib_crlfield where fieldid=:FieldID"
        Dim DbExec As New DbExecute
        Dim res As String = DbExec.GetResult(strSQL, New SQLParam(":FieldID", commArgs.FieldID, OracleDbType.Varchar2, 100))
        Dim err = DbExec.GetError
        If err <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "11", formID, 5, "1") + vbCrLf + err, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If

        ' The subfield code is the last character of the mapped column name, lower-cased; a name
        ' ending in "A" gives "a".
        Dim subfield As String = res.Last.ToString.ToLower

        Dim selData As DataTable
        Dim newList As New Dictionary(Of String, List(Of String))
        For Each r As String In _recList.OrderBy(Function(i) i)
            If Me._gbType = GlobalUpdateType.Bibliographic Then
                strSQL = "select tagid, indicator1, indicator2, subfield, linenumber from lib_bibdirdf where bibid=:ID and tagid=:TagID"
            ElseIf Me._gbType = GlobalUpdateType.Authority Then
                strSQL = "select ACCTAG as tagid, ACCINDC1 as indicator1, ACCINDC2 as indicator2, ACCCONTENT as subfield, ACCLINENUM as linenumber from lib_authaccessory where authid=:ID and ACCTAG=:TagID"
            ElseIf Me._gbType = GlobalUpdateType.Journal_Index Then
                strSQL = "select tagid, indicator1, indicator2, subfield, linenumber from lib_srljtaglist where jmarcid=:ID and tagid=:TagID"
            End If
            selData = DbExec.GetRows(strSQL, New SQLParam(":ID", r, OracleDbType.Varchar2, 100), New SQLParam(":TagID", commArgs.TagID, OracleDbType.Varchar2, 100))
            err = DbExec.GetError
            If err <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "11", formID, 5, "3") + vbCrLf + r + vbCrLf + err, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return
            End If

            ' Records without a field for the tag give no rows.
            If selData Is Nothing OrElse selData.Rows.Count = 0 Then
                Continue For
            End If

            For Each row As DataRow In selData.Rows
                ' The before value is tag, both indicators and subfield data joined by character
                ' 18, matching the format the tag builder uses.
                res = String.Join(Char.ConvertFromUtf32(18), {row("tagid").ToString, row("indicator1").ToString, row("indicator2").ToString, row("subfield").ToString})
                newList.Add(r & "_" & row("linenumber").ToString, New List(Of String) From {res}) 'Before update
                Select Case commArgs.CommandID
                    Case "12" 'Add new
                        Dim subValue As String = row("subfield").ToString
                        ' Any character 30 at either end is trimmed, then a space, character 31,
                        ' the code, Data1 and a closing character 30 are appended, so the new
                        ' subfield always comes last.
                        subValue = subValue.Trim(Char.ConvertFromUtf32(30)) & " " & Char.ConvertFromUtf32(31) & subfield & commArgs.Data1 & Char.ConvertFromUtf32(30)
                        ' Runs of two or more whitespace characters are collapsed to one space;
                        ' every command does this, so spacing elsewhere in the data may also
                        ' change.
                        subValue = Regex.Replace(subValue, "\s{2,}", " ")
                        subValue = String.Join(Char.ConvertFromUtf32(18), {row("tagid").ToString, row("indicator1").ToString, row("indicator2").ToString, subValue})
                        newList(r & "_" & row("linenumber").ToString).Add(subValue)
                    Case "13" 'Delete
                        Dim subValue As String = row("subfield").ToString
                        ' A match is character 31, the code and every following non-control
                        ' character, so it stops at the next character 31 or 30; every occurrence
                        ' of the subfield is removed.
                        For Each t As Match In Regex.Matches(subValue, "\x1F" & subfield & "[^\p{C}]+", RegexOptions.IgnoreCase)
                            subValue = subValue.Replace(t.ToString, "")
                        Next
                        subValue = Regex.Replace(subValue, "\s{2,}", " ")
                        subValue = String.Join(Char.ConvertFromUtf32(18), {row("tagid").ToString, row("indicator1").ToString, row("indicator2").ToString, subValue})
                        newList(r & "_" & row("linenumber").ToString).Add(subValue)
                    Case "14" 'Add before
                        Dim subValue As String = row("subfield").ToString
                        For Each t As Match In Regex.Matches(subValue, "\x1F" & subfield & "[^\p{C}]+", RegexOptions.IgnoreCase)
                            ' Index 2 falls just after character 31 and the code, so Data1 goes in
                            ' front of the subfield's existing value.
                            subValue = subValue.Replace(t.ToString, t.ToString.Insert(2, commArgs.Data1))
                        Next
                        subValue = Regex.Replace(subValue, "\s{2,}", " ")
                        subValue = String.Join(Char.ConvertFromUtf32(18), {row("tagid").ToString, row("indicator1").ToString, row("indicator2").ToString, subValue})
                        newList(r & "_" & row("linenumber").ToString).Add(subValue)
                    Case "15" 'Add after
                        Dim subValue As String = row("subfield").ToString
                        For Each t As Match In Regex.Matches(res, "\x1F" & subfield & "[^\p{C}]+", RegexOptions.IgnoreCase)
                            subValue = subValue.Replace(t.ToString, t.ToString & commArgs.Data1)
                        Next
                        subValue = Regex.Replace(subValue, "\s{2,}", " ")
                        subValue = String.Join(Char.ConvertFromUtf32(18), {row("tagid").ToString, row("indicator1").ToString, row("indicator2").ToString, subValue})
                        newList(r & "_" & row("linenumber").ToString).Add(subValue)
                    Case "16" 'Replace
                        Dim subValue As String = row("subfield").ToString
                        ' Plain replacement of character 31 plus the old code with character 31
                        ' plus the new code; unlike the regex cases it matches the lower-cased
                        ' code only.
                        subValue = subValue.Replace(Char.ConvertFromUtf32(31) & subfield, Char.ConvertFromUtf32(31) & commArgs.Subfield)
                        subValue = Regex.Replace(subValue, "\s{2,}", " ")
                        subValue = String.Join(Char.ConvertFromUtf32(18), {row("tagid").ToString, row("indicator1").ToString, row("indicator2").ToString, subValue})
                        newList(r & "_" & row("linenumber").ToString).Add(subValue)
                    Case "17" 'Update
                        Dim subValue As String = row("subfield").ToString
                        Dim v As String
                        For Each t As Match In Regex.Matches(subValue, "\x1F" & subfield & "[^\p{C}]+", RegexOptions.IgnoreCase)
                            ' Substring(2) is the subfield value without character 31 and the
                            ' code; Data1 is used as a regex pattern with Data2 as its
                            ' replacement, case-insensitive, and the code is then put back in
                            ' front.
                            v = Char.ConvertFromUtf32(31) & subfield & Regex.Replace(t.ToString.Substring(2), "(" & commArgs.Data1 & ")", commArgs.Data2, RegexOptions.IgnoreCase)
                            subValue = subValue.Replace(t.ToString, v)
                        Next
                        subValue = Regex.Replace(subValue, "\s{2,}", " ")
                        subValue = String.Join(Char.ConvertFromUtf32(18), {row("tagid").ToString, row("indicator1").ToString, row("indicator2").ToString, subValue})
                        newList(r & "_" & row("linenumber").ToString).Add(subValue)
                End Select
            Next
        Next

        strSQL = "insert into lib_gb(gbfield, gbaction, gbmark, gbsql, officerid, typeid) "
        strSQL &= "values(:Field, :Action, :GBMark, :GBSQL, :OfficerID, :Typeid) returning gbid into :GBID"

        GbComm = New OracleCommand(strSQL)
        GbComm.Parameters.Clear()
        GbComm.Parameters.Add(":Field", commArgs.FieldID)
        GbComm.Parameters.Add(":Action", commArgs.CommandID)
        GbComm.Parameters.Add(":GBMark", "1")
        GbComm.Parameters.Add(":GBSQL", "")
        GbComm.Parameters.Add(":OfficerID", Users.UserID)
        GbComm.Parameters.Add(":Typeid", CInt(_gbType).ToString)
        GbComm.Parameters.Add(":GBID", OracleDbType.Int32, ParameterDirection.ReturnValue)

        Dim tmpVal As String
        For Each p In newList
            Dim arr As String() = p.Key.Split("_")
            Dim row As DataRow = dt.NewRow
            row("Chk") = "True"
            row("ID") = arr(0)
            tmpVal = "Before Update" & vbTab & p.Value(0).Replace(Char.ConvertFromUtf32(31), LibConfig.SubfieldCode).Replace(Char.ConvertFromUtf32(18), " ")
            tmpVal &= vbCrLf
            tmpVal &= "After Update" & vbTab & p.Value(1).Replace(Char.ConvertFromUtf32(31), LibConfig.SubfieldCode).Replace(Char.ConvertFromUtf32(18), " ")
            row("Data") = tmpVal
            row("Old") = p.Value(0)
            row("New") = p.Value(1)
            If Me._gbType = GlobalUpdateType.Bibliographic Then
                row("SQL") = "update lib_bibdirdf set subfield=:Value where bibid=:ID and linenumber=:Line"
                ' Element 3 of the after value is the new subfield data; only that part is written
                ' back, because tag and indicators are unchanged by these commands.
                row("Param") = String.Join(Char.ConvertFromUtf32(18), {":Value=" & p.Value(1).Split(Char.ConvertFromUtf32(18))(3), ":ID=" & arr(0), ":Line=" & arr(1)})
                dt.Rows.Add(row)
            ElseIf Me._gbType = GlobalUpdateType.Authority Then
                row("SQL") = "update lib_authaccessory set ACCCONTENT=:Value where AUTHID=:ID and ACCLINENUM=:Line"
                row("Param") = String.Join(Char.ConvertFromUtf32(18), {":Value=" & p.Value(1).Split(Char.ConvertFromUtf32(18))(3), ":ID=" & arr(0), ":Line=" & arr(1)})
                dt.Rows.Add(row)
            ElseIf Me._gbType = GlobalUpdateType.Journal_Index Then
                row("SQL") = "update lib_srljtaglist set subfield=:Value where jmarcid=:ID and linenumber=:Line"
                row("Param") = String.Join(Char.ConvertFromUtf32(18), {":Value=" & p.Value(1).Split(Char.ConvertFromUtf32(18))(3), ":ID=" & arr(0), ":Line=" & arr(1)})
                dt.Rows.Add(row)
            End If
        Next

        e.Result = dt
    End Sub

    ''' <summary>
    ''' Applies the checked preview rows. It inserts the lib_gb header once to get gbid. Then for
    ''' each row it runs the stored SQL with its parsed parameters and adds a lib_gbdata row of old
    ''' and new values linked to gbid. Each row then reindexes the affected records. The result
    ''' array holds "" for a row that committed and the error message for one that rolled back.
    ''' </summary>
    Private Sub GlobalUpdate(ByVal sender As Object, ByVal e As LoadingEventArgs)
        e.Window.ProgressStyle = ProgressBarStyle.Marquee
        Dim gbID As String = ""
        Dim rows As IEnumerable(Of DataGridViewRow) = CType(e.Arguments, List(Of Object))(0)
        ' Sized by the highest grid index, so result(i) lines up with grid row i; unchecked rows
        ' stay Nothing, which btnUpdate_Click skips.
        Dim result(rows.Max(Function(r) r.Index)) As String

        Dim bibList As New List(Of String)
        Dim jmarcList As New List(Of String)
        Dim authList As New List(Of String)

        Dim comm As OracleCommand
        Dim tran As OracleTransaction

        Dim dbExec As New DbExecute
        ' If the connection does not open, nothing runs and every entry stays Nothing.
        If dbExec.OpenConn Then
            Try
            GbComm.Connection = dbExec.Conn
            ' The header insert runs outside the per-row transactions, so it stays even if every
            ' row later fails.
            GbComm.ExecuteNonQuery()
            gbID = GbComm.Parameters(":GBID").Value.ToString
            For Each row As DataGridViewRow In rows
                comm = dbExec.Conn.CreateCommand
                ' Each row gets its own transaction, so a failure rolls back only that row's
                ' change and its log entry and the loop goes on.
                tran = dbExec.Conn.BeginTransaction()
                comm.Transaction = tran

                Try
                    comm.CommandText = CStr(row.Cells(ColSQL.Name).Value)
                    comm.Parameters.Clear()
                    Select Case _gbType
                        Case GlobalUpdateType.Patron
                            Dim p As String() = CStr(row.Cells(ColParam.Name).Value).Split(Char.ConvertFromUtf32(18))
                            For Each v As String In p
                                ' Each pair is cut at its first "=", giving the name and the rest
                                ' as the value; this rebuilds the parameters the builders packed
                                ' with character 18.
                                comm.Parameters.Add(v.Substring(0, v.IndexOf("=")), v.Substring(v.IndexOf("=") + 1))
                            Next
                        Case GlobalUpdateType.Item
                            Dim p As String() = CStr(row.Cells(ColParam.Name).Value).Split(Char.ConvertFromUtf32(18))
                            For Each v As String In p
                                comm.Parameters.Add(v.Substring(0, v.IndexOf("=")), v.Substring(v.IndexOf("=") + 1))
                                ' IDs of rows whose SQL is keyed by bibid are collected for
                                ' reindexing after the loop.
                                If CStr(row.Cells(ColSQL.Name).Value).Contains("bibid=:ID") AndAlso v.Substring(0, v.IndexOf("=")) = ":ID" Then
                                    bibList.Add(v.Substring(v.IndexOf("=") + 1))
                                End If
                            Next
                        Case GlobalUpdateType.Bibliographic
                            Dim p As String() = CStr(row.Cells(ColParam.Name).Value).Split(Char.ConvertFromUtf32(18))
                            For Each v As String In p
                                comm.Parameters.Add(v.Substring(0, v.IndexOf("=")), v.Substring(v.IndexOf("=") + 1))
                                If CStr(row.Cells(ColSQL.Name).Value).Contains("bibid=:ID") AndAlso v.Substring(0, v.IndexOf("=")) = ":ID" Then
                                    bibList.Add(v.Substring(v.IndexOf("=") + 1))
                                End If
                            Next
                        Case GlobalUpdateType.Authority
                            Dim p As String() = CStr(row.Cells(ColParam.Name).Value).Split(Char.ConvertFromUtf32(18))
                            For Each v As String In p
                                comm.Parameters.Add(v.Substring(0, v.IndexOf("=")), v.Substring(v.IndexOf("=") + 1))
                                If CStr(row.Cells(ColSQL.Name).Value).Contains("bibid=:ID") AndAlso v.Substring(0, v.IndexOf("=")) = ":ID" Then
                                    authList.Add(v.Substring(v.IndexOf("=") + 1))
                                End If
                            Next
                        Case GlobalUpdateType.Journal_Index
                            Dim p As String() = CStr(row.Cells(ColParam.Name).Value).Split(Char.ConvertFromUtf32(18))
                            For Each v As String In p
                                comm.Parameters.Add(v.Substring(0, v.IndexOf("=")), v.Substring(v.IndexOf("=") + 1))
                                If CStr(row.Cells(ColSQL.Name).Value).Contains("jmarcid=:ID") AndAlso v.Substring(0, v.IndexOf("=")) = ":ID" Then
                                    jmarcList.Add(v.Substring(v.IndexOf("=") + 1))
                                End If
                            Next
                    End Select
                    ' The change and its log row below share the transaction, so they commit or
                    ' roll back together.
                    comm.ExecuteNonQuery()

                    strSQL = "insert into lib_gbdata(gbpredata, gbpostdata, gbid, linkid) values(:PreData, :PostData, :GbID, :LinkID)"
                    comm.CommandText = strSQL
                    comm.Parameters.Clear()
                    comm.Parameters.Add(":PreData", CStr(row.Cells(ColOld.Name).Value))
                    comm.Parameters.Add(":PostData", CStr(row.Cells(ColNew.Name).Value))
                    comm.Parameters.Add(":GbID", gbID)
                    ' LinkID is the record ID from the grid's ID column.
                    comm.Parameters.Add(":LinkID", CStr(row.Cells(ColID.Name).Value))
                    comm.ExecuteNonQuery()

                    ' An empty string marks success; btnUpdate_Click tells success from failure by
                    ' this value.
                    result(row.Index) = ""
                    tran.Commit()
                Catch ex As Exception
                    result(row.Index) = ex.Message
                    tran.Rollback()
                End Try
            Next
            Finally
                dbExec.CloseConn()
            End Try
        End If
        ' bibList is checked first, so when both lists have IDs only the bibliographic IDs are
        ' reindexed.
        If bibList.Count > 0 Then
            Dim solr As New SolrIndex
            For Each b As String In bibList
                ' The second argument is True only for IDs starting with "j".
                solr.UpdateIndex(b, b.StartsWith("j"))
            Next
        ElseIf jmarcList.Count > 0 Then
            Dim solr As New SolrIndex
            For Each b As String In jmarcList
                solr.UpdateIndex(b, b.StartsWith("j"))
            Next
        End If

        ' Loading.Show hands this array back to btnUpdate_Click as its result.
        e.Result = result
    End Sub

#End Region
#Region "Functions"
    ''' <summary>
    ''' Converts display text to stored form: each occurrence of the configured subfield code
    ''' followed by a digit or lower-case letter and at least one more non-code character has the
    ''' code replaced by character 31, and the rest of the text is kept.
    ''' </summary>
    Public Function Disp2Marc(ByVal input As String) As String
        Dim subFieldCode As String = LibConfig.SubfieldCode
        ' The code is put into the pattern after a backslash, so it is treated as a single literal
        ' character; the match is case-sensitive, so an upper-case letter after the code is left
        ' unconverted.
        Dim pattern As String = "(\" & subFieldCode & ")([0-9a-z][^\" & subFieldCode & "]+)"
        Dim replacement As String = Char.ConvertFromUtf32(31) & "$2"
        Dim rgx As New Regex(pattern)
        Disp2Marc = rgx.Replace(input, replacement)
    End Function
#End Region
#Region "Events"
    ''' <summary>
    ''' Swaps the command control in Panel5 for the chosen scope: 0 general, 1 control field, 2 tag
    ''' and 3 subfield. Bibliographic offers all four; Authority and Journal_Index only tags and
    ''' subfields, so scopes 0 and 1 leave their panel empty.
    ''' </summary>
    Private Sub cmbScope_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbScope.SelectedIndexChanged
        If _gbType = GlobalUpdateType.Bibliographic Then
            Panel5.Controls.Clear()
            Select Case cmbScope.SelectedIndex
                Case 0
                    Dim cmdGeneral As New ucCommandGeneral(_gbType)
                    AddHandler cmdGeneral.CommandClick, AddressOf Me.cmdGeneral_Click
                    Panel5.Controls.Add(cmdGeneral)
                Case 1
                    Dim cmdCtrlField As New ucCommandControlfield
                    AddHandler cmdCtrlField.CommandClick, AddressOf Me.cmdCtrlField_Click
                    Panel5.Controls.Add(cmdCtrlField)
                Case 2
                    Dim cmdTagField As New ucCommandTag(_gbType)
                    AddHandler cmdTagField.CommandClick, AddressOf Me.cmdTagField_Click
                    Panel5.Controls.Add(cmdTagField)
                Case 3
                    Dim cmdSubField As New ucCommandSubfield(_gbType)
                    AddHandler cmdSubField.CommandClick, AddressOf Me.cmdSubField_Click
                    Panel5.Controls.Add(cmdSubField)
            End Select
        ElseIf _gbType = GlobalUpdateType.Authority Then
            Panel5.Controls.Clear()
            Select Case cmbScope.SelectedIndex
                Case 2
                    Dim cmdTagField As New ucCommandTag(_gbType)
                    AddHandler cmdTagField.CommandClick, AddressOf Me.cmdTagField_Click
                    Panel5.Controls.Add(cmdTagField)
                Case 3
                    Dim cmdSubField As New ucCommandSubfield(_gbType)
                    AddHandler cmdSubField.CommandClick, AddressOf Me.cmdSubField_Click
                    Panel5.Controls.Add(cmdSubField)
            End Select
        ElseIf _gbType = GlobalUpdateType.Journal_Index Then
            Panel5.Controls.Clear()
            Select Case cmbScope.SelectedIndex
                Case 2
                    Dim cmdTagField As New ucCommandTag(_gbType)
                    AddHandler cmdTagField.CommandClick, AddressOf Me.cmdTagField_Click
                    Panel5.Controls.Add(cmdTagField)
                Case 3
                    Dim cmdSubField As New ucCommandSubfield(_gbType)
                    AddHandler cmdSubField.CommandClick, AddressOf Me.cmdSubField_Click
                    Panel5.Controls.Add(cmdSubField)
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Hides the previous run's result labels and button, runs CmdGeneral behind the loading window
    ''' and binds the returned table to the preview grid.
    ''' </summary>
    Private Sub cmdGeneral_Click(e As ucCommandGeneral.CmdGenEventArgs)
        If _recList Is Nothing OrElse _recList.Count = 0 Then
            Return
        End If

        Me.lblTotal.Visible = False
        Me.lblSuccess.Visible = False
        Me.lblFailure.Visible = False
        btnResult.Visible = False

        dgvPreview.AutoGenerateColumns = False
        ' Loading.Show returns the builder's e.Result, which is always a DataTable because each
        ' builder sets one before any early return.
        Dim dt As Object = Loading.Show(AddressOf CmdGeneral, "Please wait ...", e)

        ' The grid uses its designer columns bound by name instead of generated ones, so the
        ' hidden SQL and Param columns keep the values GlobalUpdate reads.
        ColID.DataPropertyName = "ID"
        ColData.DataPropertyName = "Data"
        ColOld.DataPropertyName = "Old"
        ColNew.DataPropertyName = "New"
        ColSQL.DataPropertyName = "SQL"
        ColParam.DataPropertyName = "Param"
        dgvPreview.DataSource = CType(dt, DataTable)
    End Sub
    ''' <summary>
    ''' Same flow as cmdGeneral_Click, using the control field builder.
    ''' </summary>
    Private Sub cmdCtrlField_Click(e As ucCommandControlfield.CmdCtfEventArgs)
        If _recList Is Nothing OrElse _recList.Count = 0 Then
            Return
        End If

        Me.lblTotal.Visible = False
        Me.lblSuccess.Visible = False
        Me.lblFailure.Visible = False
        btnResult.Visible = False

        dgvPreview.AutoGenerateColumns = False
        Dim dt As Object = Loading.Show(AddressOf CmdCtrlField, "Please wait ...", e)

        ColID.DataPropertyName = "ID"
        ColData.DataPropertyName = "Data"
        ColOld.DataPropertyName = "Old"
        ColNew.DataPropertyName = "New"
        ColSQL.DataPropertyName = "SQL"
        ColParam.DataPropertyName = "Param"
        dgvPreview.DataSource = CType(dt, DataTable)
    End Sub
    ''' <summary>
    ''' Same flow as cmdGeneral_Click, using the tag builder.
    ''' </summary>
    Private Sub cmdTagField_Click(e As ucCommandTag.CmdTagEventArgs)
        If _recList Is Nothing OrElse _recList.Count = 0 Then
            Return
        End If

        Me.lblTotal.Visible = False
        Me.lblSuccess.Visible = False
        Me.lblFailure.Visible = False
        btnResult.Visible = False

        dgvPreview.AutoGenerateColumns = False
        Dim dt As Object = Loading.Show(AddressOf CmdTagField, "Please wait ...", e)

        ColID.DataPropertyName = "ID"
        ColData.DataPropertyName = "Data"
        ColOld.DataPropertyName = "Old"
        ColNew.DataPropertyName = "New"
        ColSQL.DataPropertyName = "SQL"
        ColParam.DataPropertyName = "Param"
        dgvPreview.DataSource = CType(dt, DataTable)
    End Sub
    ''' <summary>
    ''' Same flow as cmdGeneral_Click, using the subfield builder.
    ''' </summary>
    Private Sub cmdSubField_Click(e As ucCommandSubfield.CmdSubEventArgs)
        If _recList Is Nothing OrElse _recList.Count = 0 Then
            Return
        End If

        Me.lblTotal.Visible = False
        Me.lblSuccess.Visible = False
        Me.lblFailure.Visible = False
        btnResult.Visible = False

        dgvPreview.AutoGenerateColumns = False
        Dim dt As Object = Loading.Show(AddressOf CmdSubField, "Please wait ...", e)

        ColID.DataPropertyName = "ID"
        ColData.DataPropertyName = "Data"
        ColOld.DataPropertyName = "Old"
        ColNew.DataPropertyName = "New"
        ColSQL.DataPropertyName = "SQL"
        ColParam.DataPropertyName = "Param"
        dgvPreview.DataSource = CType(dt, DataTable)
    End Sub
    ''' <summary>
    ''' Paints the Data column cells itself so the multi-line Before/After text is drawn within the
    ''' cell bounds; header cells and other columns keep default painting.
    ''' </summary>
    Private Sub dgvPreview_CellPainting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles dgvPreview.CellPainting
        If e.RowIndex = -1 OrElse e.ColumnIndex = -1 Then
            Return
        End If
        If e.ColumnIndex = dgvPreview.Columns(ColData.Name).Index Then
            ' The background is painted before the text is drawn, and Handled is set so the grid
            ' does not paint the cell again over it.
            e.PaintBackground(e.ClipBounds, True)
            e.Graphics.TextRenderingHint = System.Drawing.Text.TextRenderingHint.ClearTypeGridFit
            Using textBrush As New SolidBrush(e.CellStyle.ForeColor)
                e.Graphics.DrawString(e.FormattedValue.ToString(), _
                    e.CellStyle.Font, textBrush, _
                    e.CellBounds)
            End Using
            e.Handled = True
        End If
    End Sub
    Private Sub dgvPreview_RowPrePaint(ByVal sender As Object, ByVal e As DataGridViewRowPrePaintEventArgs) Handles dgvPreview.RowPrePaint
        ' Writes the 1-based row number with thousand separators, for example "1,024", into the
        ' number column; the comparison means the cell is written only when the value differs.
        If Not Equals(dgvPreview.Rows(e.RowIndex).Cells(ColNo.Name).Value, (e.RowIndex + 1).ToString("#,##0")) Then dgvPreview.Rows(e.RowIndex).Cells(ColNo.Name).Value = (e.RowIndex + 1).ToString("#,##0")
    End Sub
    ''' <summary>
    ''' Requires the CRLGLOBALUPDATEPRIV privilege, runs GlobalUpdate on the checked rows, then
    ''' splits the outcome into success and failure lists, writes each message into the error column
    ''' and shows the counts.
    ''' </summary>
    Private Sub btnUpdate_Click(sender As Object, e As EventArgs) Handles btnUpdate.Click
        If Not UserPrivilege.Permission("CRLGLOBALUPDATEPRIV") Then
            MessageBox.Show(getMessage("คุณไม่มีสิทธิทำการ Global Update"), "USER PRIVILEGE", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If
        ' Only rows whose check cell is True are sent, so unchecked rows are neither run nor
        ' logged.
        Dim rows As IEnumerable(Of DataGridViewRow) = dgvPreview.Rows.Cast(Of DataGridViewRow).Where(Function(r) CBool(r.Cells(ColChk.Name).Value))
        If rows.Count = 0 Then Return
        Dim res As Object = Loading.Show(AddressOf GlobalUpdate, "Updatting records ...", rows)

        Dim gbResult As String() = CType(res, String())
        ' Nothing means the update returned no array, in which case the lists and labels from an
        ' earlier run stay as they were.
        If gbResult Is Nothing Then Return
        success = New List(Of String)
        failure = New List(Of String)
        ' Index i in the result is grid row i; Nothing entries are rows that were not sent, so
        ' they count as neither success nor failure.
        For i As Integer = 0 To gbResult.Length - 1
            If Not gbResult(i) Is Nothing Then
                If gbResult(i) = "" Then
                    success.Add(CStr(dgvPreview.Rows(i).Cells(ColID.Name).Value))
                Else
                    failure.Add(CStr(dgvPreview.Rows(i).Cells(ColID.Name).Value) & "!" & gbResult(i))
                End If
                dgvPreview.Rows(i).Cells(ColError.Name).Value = gbResult(i)
            End If
        Next

        ' The total is success plus failure, so it counts only the rows sent to the update.
        lblTotal.Text = String.Format("Total {0} records", (success.Count + failure.Count).ToString("#,##0"))
        lblSuccess.Text = String.Format("Success {0} records", success.Count.ToString("#,##0"))
        lblFailure.Text = String.Format("Failure {0} records", failure.Count.ToString("#,##0"))

        MessageBox.Show("ปรับปรุงข้อมูลเสร็จสิ้น", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
        lblFailure.Visible = True
        lblSuccess.Visible = True
        lblTotal.Visible = True
        btnResult.Visible = True
    End Sub
    ''' <summary>
    ''' Passes the lists from the latest update run; the button is shown only after a run has filled
    ''' them.
    ''' </summary>
    Private Sub btnResult_Click(sender As Object, e As EventArgs) Handles btnResult.Click
        RaiseEvent ResultClick(success, failure)
    End Sub

#End Region

    ''' <summary>
    ''' Every row is ticked after each binding, so a new preview starts with all changes selected.
    ''' </summary>
    Private Sub dgvPreview_DataBindingComplete(sender As Object, e As DataGridViewBindingCompleteEventArgs) Handles dgvPreview.DataBindingComplete
        For Each row As DataGridViewRow In dgvPreview.Rows
            row.Cells(ColChk.Name).Value = True
        Next
    End Sub
End Class
