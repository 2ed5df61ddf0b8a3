' Builds one SQL SELECT string for a list request. The caller passes the record type to list, the
' "table.column" names to display, and the criteria rows. genQuery checks which record types the
' rows touch and chooses a single-type or cross-type build. genQueryType then writes an outer
' select over the display type's base table and display tables. It adds one "select distinct key"
' subquery per criteria group, chains the subqueries with intersect or union, and joins them back
' as sub1. The joinTable helpers share the growing FROM and WHERE lists and add each table once
' with its join condition. The field and condition catalogs given to the constructor turn criteria
' IDs into table, column and operator text.
Imports NORVILOR.MARC
Imports NORVILOR.Connect
Imports CreateList.CreateListForm
Imports CreateList.Type

''' <summary>
''' Holds the field and condition catalogs for the life of the instance. Queries read them, and
''' nothing here writes them after construction.
''' </summary>
Public Class CrlFunction
    ''' <summary>
    ''' Field catalog. Statement.FieldID and the first part of a hidden field are looked up here by
    ''' fieldID to get tableName and tableFieldName. The lookups take element (0) of the match, so
    ''' every ID a statement uses must be present.
    ''' </summary>
    Dim dtAllField As List(Of Field)
    ''' <summary>
    ''' Condition catalog. condID is looked up to get condSymbol, the operator text placed before a
    ''' quoted value for condition IDs 1 to 6 and for hidden-field conditions.
    ''' </summary>
    Dim dtAllCond As List(Of Cond)
    ''' <summary>
    ''' Stores the caller's list references rather than copies, so entries the caller adds later are
    ''' seen by later queries.
    ''' </summary>
    Sub New(ByVal dtField As List(Of [Field]), ByVal dtCond As List(Of Cond))
        dtAllField = dtField
        dtAllCond = dtCond
    End Sub


    ''' <summary>
    ''' One criteria row from the list form. Rows that share a Group value become one subquery, and
    ''' rows keep their order inside that subquery.
    ''' </summary>
    Class Statement
        ''' <summary>
        ''' For a row after the first in its group, this text is inserted as is between the
        ''' bracketed conditions. For the first row of a group after the first, "and" (any case)
        ''' chains the group with intersect and anything else with union.
        ''' </summary>
        Public AndOr As String
        ''' <summary>
        ''' Must hold an integer string, because genQuery converts it with CInt into a
        ''' CreateListType.
        ''' </summary>
        Public TypeID As String
        Public FieldID As String
        Public CondID As String
        Public Value1 As String
        Public Value2 As String
        ''' <summary>
        ''' Grouping key. Groups are taken in the order their first row appears in the statement
        ''' list.
        ''' </summary>
        Public Group As String
        ''' <summary>
        ''' Either Nothing or three parts separated by ChrW(18): a fieldID, a condID and a value. It
        ''' adds an extra condition to the row, or, for subfield rows, it filters the derived
        ''' subfield table.
        ''' </summary>
        Public HiddenField As String
    End Class

    ''' <summary>
    ''' Doubles every single quote so the value fits inside the single-quoted literals built below,
    ''' e.g. O'Neil becomes O''Neil. Nothing is returned unchanged, and concatenating it with &amp;
    ''' yields an empty literal.
    ''' </summary>
    Private Function EscapeSql(ByVal value As String) As String
        If value Is Nothing Then Return value
        Return value.Replace("'", "''")
    End Function

    ''' <summary>
    ''' Entry point. Collects the distinct record types named by the rows plus the display type. It
    ''' refuses one combination and otherwise builds a cross-type query only when more than one type
    ''' is involved.
    ''' </summary>
    Function genQuery(ByVal DispType As CreateListType, ByVal DispList As List(Of String), ByVal StateList As List(Of Statement)) As String
        Dim query As String = ""

        '--------10/12/2557--------
        Dim typeList As List(Of CreateListType) = (From state In StateList Select CType(CInt(state.TypeID), CreateListType)).Distinct.ToList
        ' Adding the display type means a list of one type filtered only by rows of another type
        ' still counts as two types. For example, DispType Item with all rows of type
        ' Bibliographic gives a count of 2 and a cross build.
        If Not typeList.Contains(DispType) Then typeList.Add(DispType)
        If typeList.Count > 1 Then
            ' The only refused mix is Patron without Circulation. For example, rows of type Patron
            ' listed as Bibliographic give {Patron, Bibliographic}, so a warning box is shown and
            ' an empty string is returned. Patron plus Circulation passes, because patron tables
            ' are reached from items through lib_circulation.
            If typeList.Contains(CreateListType.Patron) AndAlso Not typeList.Contains(CreateListType.Circulation) Then
                MessageBox.Show("ไม่สามารถทำการสืบค้นได้", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return ""
            End If

            ' With several types, every table is joined through lib_item by joinTableCross, and
            ' the subqueries return item IDs.
            query = genQueryType(DispType, DispList, StateList, True)
        Else
            ' With one type, the join helper for that type links tables to its own base table.
            query = genQueryType(DispType, DispList, StateList, False)
        End If
        Return query
    End Function

    ''' <summary>
    ''' Assembles "select distinct ... from ..., (subqueries) sub1 where ...". The outer part lists
    ''' the base key, the display columns and their joins. Each statement group becomes a subquery
    ''' returning keys, and the outer where clause matches the base key, or lib_item.itemid in a
    ''' cross build, against sub1.
    ''' </summary>
    Private Function genQueryType(ByVal DispType As CreateListType, ByVal DispList As List(Of String), ByVal StateList As List(Of Statement), ByVal isCross As Boolean) As String
        Dim query As String

        Dim selList As New List(Of String)
        Dim fromList As New List(Of String)
        Dim whereList As New List(Of String)

        ' Base table and key column for the display type. The key is always selected first and is
        ' the column each subquery returns when it is not a cross build.
        Dim tableDef As String = ""
        Dim fieldDef As String = ""
        Select Case DispType
            Case CreateListType.Bibliographic
                tableDef = "lib_bibinfo"
                fieldDef = "bibid"
            Case CreateListType.Item
                tableDef = "lib_item"
                fieldDef = "itemid"
            Case CreateListType.Order
                tableDef = "v_newacq"
                fieldDef = "acqtransacid"
            Case CreateListType.Patron
                tableDef = "lib_ptuser"
                fieldDef = "memberid"
            Case CreateListType.Circulation
                tableDef = "lib_circulation"
                fieldDef = "cirid"
            Case CreateListType.Journal_Index
                tableDef = "lib_srljfilter"
                fieldDef = "jmarcid"
            Case CreateListType.Authority
                tableDef = "lib_authmain"
                fieldDef = "authid"
        End Select

        ' The key goes first in the select list and the base table first in FROM. The join helpers
        ' check FROM by name, so the base table is never added twice.
        selList.Add(tableDef & "." & fieldDef)
        fromList.Add(tableDef)

        Dim alis() As String

        '--------กรณีสืบค้นข้าม file----------
        If isCross Then
            ' In a cross build the outer query needs lib_item as the hub that every other table
            ' joins to. For Item it is already the base table, so nothing is added. The itemid
            ' column added to the select list here is stripped out again near the end.
            If DispType <> CreateListType.Item Then
                selList.Add("lib_item.itemid")
                fromList.Add("lib_item")
                Select Case DispType
                    Case CreateListType.Bibliographic
                        whereList.Add("lib_bibinfo.bibid=lib_item.bibid")
                    Case CreateListType.Patron
                        fromList.Add("lib_circulation")
                        ' Patron reaches items only through loans, so lib_circulation is added
                        ' alongside lib_item.
                        whereList.Add("lib_ptuser.userid=lib_circulation.userid and lib_circulation.itemid=lib_item.itemid")
                    Case CreateListType.Circulation
                        whereList.Add("lib_circulation.itemid=lib_item.itemid")
                End Select
            End If

        End If

        ' Display names arrive as "table.column" in any case. They are lowercased so they match
        ' the lowercase table names the join helpers compare against. Only the table part,
        ' alis(0), picks the join.
        For Each tbl In DispList
            tbl = tbl.ToLower
            alis = tbl.Split("."c)
            selList.Add(tbl)

            If isCross Then
                ' The outer join gets the whole statement list. If a subfield column is displayed,
                ' derived tables are therefore built for the subfield rows of every group, not of
                ' one group only.
                joinTableCross(fromList, whereList, alis(0), StateList)
            Else
                Select Case DispType
                    Case CreateListType.Bibliographic
                        joinTableBib(fromList, whereList, alis(0), StateList)
                    Case CreateListType.Item
                        joinTableItem(fromList, whereList, alis(0))
                    Case CreateListType.Patron
                        joinTablePatron(fromList, whereList, alis(0))
                    Case CreateListType.Circulation
                    Case CreateListType.Journal_Index
                        joinTableJmarc(fromList, whereList, alis(0), StateList)
                    Case CreateListType.Authority
                        joinTableAuth(fromList, whereList, alis(0), StateList)
                End Select
            End If

        Next
        ' The helpers put the bare name v_bibsubfield into FROM as a marker that its derived sf_
        ' tables were added. It is removed here so only those derived tables remain.
        fromList.Remove("v_bibsubfield")

        ' Duplicates are removed because the joins can give one base row several matching rows.
        Dim selQuery As String = "select distinct " & String.Join(", ", selList.ToArray)
        Dim fromQuery As String = "from " & String.Join(", ", fromList.ToArray)
        ' When no join was added this stays "where ", with no dot. Later steps test for a dot to
        ' decide whether " and " is needed.
        Dim whereQuery As String = "where " & String.Join(" and ", whereList.ToArray)

        Dim subqueryList As List(Of String) = New List(Of String)
        Dim subquery As String = ""
        Dim tbllist As String = ""
        Dim stateTable As String = ""

        '-------------------------------
        Dim groupList = From state In StateList Group state By key = state.Group Into Group Select Group
        ' Each group becomes its own subquery, with a fresh FROM list seeded with the hub table
        ' and a fresh WHERE list.
        For grp As Integer = 0 To groupList.Count - 1

            '---------------------------
            If isCross Then
                ' Cross subqueries start from lib_item, because they return item IDs that the
                ' outer query matches through lib_item.
                fromList = New List(Of String)(New String() {"lib_item"})
            Else
                fromList = New List(Of String)(New String() {tableDef})
            End If
            whereList = New List(Of String)
            tbllist = "from "
            subquery = "where "
            ' Only this group's rows are passed to the join helpers. The sf_ derived tables are
            ' then numbered within the group, which is what the sf_0 references below rely on.
            Dim grpStates As List(Of Statement) = groupList(grp).ToList

            For Each state In groupList(grp)
                ' Each row's table is added with its join condition. Adding is idempotent, so
                ' several rows on one table produce one FROM entry.
                stateTable = dtAllField.Where(Function([field]) [field].fieldID = state.FieldID).Select(Function([field]) [field].tableName)(0)

                If isCross Then
                    joinTableCross(fromList, whereList, stateTable, grpStates)
                Else
                    Select Case DispType
                        Case CreateListType.Bibliographic
                            joinTableBib(fromList, whereList, stateTable, grpStates)
                        Case CreateListType.Item
                            joinTableItem(fromList, whereList, stateTable)
                        Case CreateListType.Patron
                            joinTablePatron(fromList, whereList, stateTable)
                        Case CreateListType.Circulation
                        Case CreateListType.Authority
                            joinTableAuth(fromList, whereList, stateTable, grpStates)
                        Case CreateListType.Journal_Index
                            joinTableJmarc(fromList, whereList, stateTable, grpStates)
                    End Select
                End If

            Next
            ' Drops the v_bibsubfield marker from the subquery's FROM list, as in the outer query.
            fromList.Remove("v_bibsubfield")

            tbllist &= String.Join(", ", fromList.ToArray)

            ' Join conditions are bracketed so they stay separate from the row conditions appended
            ' below.
            If whereList.Count > 0 Then subquery &= "(" & String.Join(" and ", whereList.ToArray) & ")"

            ' The list is reused to hold one bracketed fragment per row, each already starting
            ' with its connector.
            whereList = New List(Of String)
            Dim subsubquery As String = ""
            Dim subAndOr As String = ""
            For idx As Integer = 0 To groupList(grp).Count - 1
                subsubquery = ""
                If idx = 0 Then
                    ' Only the first row of a group sets how the group joins the earlier ones. For
                    ' the first group subAndOr stays empty, so its subquery has no set operator in
                    ' front.
                    If grp > 0 Then subAndOr = If(groupList(grp)(idx).AndOr.ToLower = "and", "intersect", "union")
                    subsubquery &= " ("
                Else
                    ' Later rows use their AndOr text directly as the SQL connector, e.g. " or (".
                    subsubquery &= " " & groupList(grp)(idx).AndOr & " ("
                End If
                ' Finds the catalog entry for the row's field to get the column reference.
                Dim sufield = dtAllField.Where(Function([field]) [field].fieldID = groupList(grp)(idx).FieldID)(0)
                If sufield.tableName.ToLower = "v_bibsubfield" Then
                    ' Subfield values come from the derived tables, not from v_bibsubfield itself.
                    ' The alias is sf_0 plus the number of subfield rows before this one in the
                    ' group. For example, in rows [title subfield, item status, author subfield],
                    ' the third row counts 1 earlier subfield row and uses sf_01.
                    subsubquery &= "sf_0" & grpStates.Take(idx).Count(Function(st) dtAllField.Any(Function(f) f.fieldID = st.FieldID AndAlso f.tableName.ToLower = "v_bibsubfield")) & "." & sufield.tableFieldName
                Else
                    subsubquery &= sufield.tableName & "." & sufield.tableFieldName
                End If
                sufield = Nothing

                ' Condition IDs pick the comparison form. 1 to 6 take the catalog symbol, 7 and 8
                ' use a range with Value2, and 9 to 12 build LIKE patterns around Value1.
                Select Case groupList(grp)(idx).CondID
                    Case "1", "2", "3", "4", "5", "6"
                        ' For example, a Value1 of O'Neil is written as the catalog symbol
                        ' followed by 'O''Neil'.
                        subsubquery &= " " & dtAllCond.Where(Function([cond]) [cond].condID = groupList(grp)(idx).CondID).Select(Function([cond]) [cond].condSymbol)(0) & " '" & EscapeSql(groupList(grp)(idx).Value1) & "' "
                    Case "7"
                        ' Both bounds are quoted literals, so the comparison follows the column's
                        ' type or its string ordering in the database.
                        subsubquery &= " between '" & EscapeSql(groupList(grp)(idx).Value1) & "' and '" & EscapeSql(groupList(grp)(idx).Value2) & "' "
                    Case "8"
                        subsubquery &= " not between '" & EscapeSql(groupList(grp)(idx).Value1) & "' and '" & EscapeSql(groupList(grp)(idx).Value2) & "' "
                    Case "9"
                        ' Starts-with match: Value1 "Thai" gives like 'Thai%'. ID 10 puts the % in
                        ' front for ends-with, ID 11 on both sides for contains, and ID 12 negates
                        ' contains.
                        subsubquery &= " like '" & EscapeSql(groupList(grp)(idx).Value1) & "%' "
                    Case "10"
                        subsubquery &= " like '%" & EscapeSql(groupList(grp)(idx).Value1) & "' "
                    Case "11"
                        subsubquery &= " like '%" & EscapeSql(groupList(grp)(idx).Value1) & "%' "
                    Case "12"
                        subsubquery &= " not like '%" & EscapeSql(groupList(grp)(idx).Value1) & "%' "
                End Select

                '--------10/12/2557----------
                If groupList(grp)(idx).HiddenField IsNot Nothing Then
                    ' Subfield rows skip this step, because their hidden condition is already the
                    ' WHERE clause of their derived sf_ table.
                    If dtAllField.Where(Function([field]) [field].fieldID = groupList(grp)(idx).FieldID).Select(Function([field]) [field].tableName.ToLower)(0) <> "v_bibsubfield" Then
                        ' Parts are fieldID, condID and value, in that order. All three must be
                        ' present for the indexes below.
                        Dim _hiddenFieldArr = groupList(grp)(idx).HiddenField.Split(ChrW(18))

                        ' The extra condition is put inside the row's brackets, so it is ANDed
                        ' only with that row's own comparison.
                        subsubquery &= "and " & dtAllField.Where(Function([field]) [field].fieldID = _hiddenFieldArr(0)).Select(Function([field]) [field].tableName & "." & [field].tableFieldName)(0)
                        subsubquery &= dtAllCond.Where(Function([cond]) [cond].condID = _hiddenFieldArr(1)).Select(Function([cond]) [cond].condSymbol)(0) & "'" & EscapeSql(_hiddenFieldArr(2)) & "' "

                    End If
                End If

                subsubquery &= ")"
                ' Each fragment is closed here. The fragments are later joined with no separator,
                ' since each one already carries its leading connector.
                whereList.Add(subsubquery)
            Next
            ' If join conditions were written, the subquery already contains a dot and the row
            ' block is joined with " and ". Otherwise it follows "where " directly. Example:
            ' "where (lib_location.locationid=lib_item.locationid) and ( (…) or (…))".
            subquery &= If(subquery.Contains("."), " and ", " ") & "(" & String.Join("", whereList.ToArray) & ")"
            ' Cross subqueries return item IDs. Otherwise each subquery returns the display type's
            ' key, so every subquery yields the same single column for intersect and union.
            If isCross AndAlso DispType <> CreateListType.Item Then
                subqueryList.Add(" " & subAndOr & " (select distinct lib_item.itemid " & tbllist & " " & subquery & ")")
            Else
                ' Example for Item: " (select distinct lib_item.itemid from lib_item, lib_location
                ' where …)". A later group might follow as " union (select …)".
                subqueryList.Add(" " & subAndOr & " (select distinct " & tableDef & "." & fieldDef & " " & tbllist & " " & subquery & ")")
            End If
        Next
        '-------------------------------
        fromQuery &= ", (" & String.Join("", subqueryList.ToArray) & ") sub1"

        '-----กรณีสืบค้นข้ามไฟล์------
        If isCross AndAlso DispType <> CreateListType.Item Then
            ' Removes the lib_item.itemid column that was added only to force the hub join. The
            ' result then lists the base key and the display columns, e.g. "select distinct
            ' lib_bibinfo.bibid, lib_bibinfo.title".
            selQuery = selQuery.Replace("lib_item.itemid, ", "")
            ' Matches the outer rows to the combined subquery result through lib_item.
            whereQuery &= If(whereQuery.Contains("."), " and ", "") & "lib_item.itemid=sub1.itemid"
        Else
            ' sub1's column keeps the key's bare name, so for Item this gives
            ' lib_item.itemid=sub1.itemid.
            whereQuery &= If(whereQuery.Contains("."), " and ", "") & tableDef & "." & fieldDef & "=sub1." & fieldDef
        End If

        '-------------------------------
        query = selQuery & " " & fromQuery & " " & whereQuery

        ' Assigning to the function name sets the return value.
        genQueryType = query
    End Function


    ''' <summary>
    ''' Join rules for acquisition order tables, all linked to lib_acqorder. Like the other helpers,
    ''' it adds a table only if its name is not already in FROM.
    ''' </summary>
    Private Sub joinTableOrder(ByRef fromList As List(Of String), ByRef whereList As List(Of String), ByVal tablename As String)
        If Not fromList.Contains(tablename.ToLower) Then
            fromList.Add(tablename.ToLower)
            Select Case tablename.ToLower
                Case "v_orderitem"
                    whereList.Add("v_orderitem.orderid=lib_acqorder.orderid")
                Case "v_vendor"
                    whereList.Add("lib_acqorder.vdid=v_vendor.vdid")
                Case "v_publisher"
                    ' A publisher is reached through the order's items, so v_orderitem is added
                    ' first when it is missing.
                    If Not fromList.Contains("v_orderitem") Then fromList.Add("v_orderitem")
                    whereList.Add("lib_acqorder.orderid=v_orderitem.orderid and v_orderitem.publisherid=v_publisher.vdid")
                Case "v_officer"
                    whereList.Add("v_officer.offid=lib_acqorder.officerid")
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Single-type patron joins. Each table links to lib_ptuser directly or through the member,
    ''' student, employee or external-person table, which is added when missing.
    ''' </summary>
    Private Sub joinTablePatron(ByRef fromList As List(Of String), ByRef whereList As List(Of String), ByVal tablename As String)
        If Not fromList.Contains(tablename.ToLower) Then
            fromList.Add(tablename.ToLower)
            Select Case tablename.ToLower
                Case "lib_ptmember"
                    whereList.Add("lib_ptmember.memberid=lib_ptuser.memberid")
                Case "lib_prefix"
                    ' Joining lib_prefix needs lib_ptmember, so both the intermediate table and
                    ' its link to lib_ptuser are written along with the prefix link.
                    If Not fromList.Contains("lib_ptmember") Then fromList.Add("lib_ptmember")
                    whereList.Add("lib_ptmember.memberid=lib_ptuser.memberid and lib_prefix.prefixid=lib_ptmember.prefixid")
                Case "lib_pttype"
                    whereList.Add("lib_pttype.pttypeid=lib_ptuser.pttypeid")
                Case "lib_location"
                    whereList.Add("lib_location.locationid=lib_ptuser.locationid")
                Case "lib_ptstudent"
                    whereList.Add("lib_ptstudent.userid=lib_ptuser.userid")
                Case "v_programfaculty"
                    If Not fromList.Contains("lib_ptstudent") Then fromList.Add("lib_ptstudent")
                    whereList.Add("lib_ptstudent.userid=lib_ptuser.userid and v_programfaculty.programid=lib_ptstudent.programid")
                Case "lib_ptemployee"
                    whereList.Add("lib_ptemployee.userid=lib_ptuser.userid")
                Case "lib_ptagencies"
                    If Not fromList.Contains("lib_ptemployee") Then fromList.Add("lib_ptemployee")
                    whereList.Add("lib_ptemployee.userid=lib_ptuser.userid and lib_ptagencies.agenciesid=lib_ptemployee.agenciesid")
                Case "lib_ptextperson"
                    whereList.Add("lib_ptextperson.userid=lib_ptuser.userid")
                Case "lib_ptextpersontype"
                    If Not fromList.Contains("lib_ptextperson") Then fromList.Add("lib_ptextperson")
                    whereList.Add("lib_ptextperson.userid=lib_ptuser.userid and lib_ptextpersontype.extpersontypeid=lib_ptextperson.extpersontypeid")
                Case "lib_edulevel"
                    If Not fromList.Contains("lib_ptstudent") Then fromList.Add("lib_ptstudent")
                    whereList.Add("lib_ptstudent.userid=lib_ptuser.userid and lib_edulevel.levelid=lib_ptstudent.stulevel")
                Case "lib_province"
                    If Not fromList.Contains("lib_ptmember") Then fromList.Add("lib_ptmember")
                    whereList.Add("lib_ptmember.memberid=lib_ptuser.memberid and lib_province.provid=lib_ptmember.provid")
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Cross-type joins with lib_item as the hub. Bibliographic tables link through lib_bibinfo or
    ''' bibid. Patron tables link through lib_ptuser and lib_circulation on itemid, with each
    ''' missing intermediate table added first.
    ''' </summary>
    Private Sub joinTableCross(ByRef fromList As List(Of String), ByRef whereList As List(Of String), ByVal tablename As String, ByVal StateList As List(Of Statement))
        ' Only the first request for a table writes its join. A table first added as an
        ' intermediate, such as lib_bibinfo, is therefore not joined again when asked for later.
        If Not fromList.Contains(tablename.ToLower) Then
            fromList.Add(tablename.ToLower)
            Select Case tablename.ToLower
                Case "lib_bibinfo"
                    whereList.Add("lib_bibinfo.bibid=lib_item.bibid")
                Case "lib_materialtype"
                    If Not fromList.Contains("lib_bibinfo") Then fromList.Add("lib_bibinfo")
                    whereList.Add("lib_materialtype.mattypeid=lib_bibinfo.mattypeid and lib_bibinfo.bibid=lib_item.bibid")
                Case "lib_bibstatus"
                    If Not fromList.Contains("lib_bibinfo") Then fromList.Add("lib_bibinfo")
                    whereList.Add("lib_bibstatus.bibstatusid=lib_bibinfo.bibstatusid and lib_bibinfo.bibid=lib_item.bibid")

                Case "lib_isubject"
                    If Not fromList.Contains("lib_psubject") Then fromList.Add("lib_psubject")
                    ' Subject rows link through lib_psubject to the item's bibid, so several
                    ' subject entries for one item can produce several rows before the distinct
                    ' step.
                    whereList.Add("lib_isubject.indexid=lib_psubject.indexid and lib_psubject.bibid=lib_item.bibid")

                ' Leader, 007, 008 and directory views all carry bibid, so one condition joins any
                ' of them straight to the item.
                Case "lib_bibleader", "v_bibdirdf", "v_bibleader", "v_bib008all", "v_bib008bk", "v_bib008cf", "v_bib008mp", "v_bib008mu", "v_bib008cr", "v_bib008mx", "v_bib008vm", "v_bib007a", "v_bib007c", "v_bib007d", "v_bib007f", "v_bib007g", "v_bib007h", "v_bib007k", "v_bib007m", "v_bib007o", "v_bib007q", "v_bib007r", "v_bib007s", "v_bib007t", "v_bib007v", "v_bib007z"
                    whereList.Add(tablename.ToLower & ".bibid=lib_item.bibid")

                Case "v_bibsubfield"
                    Dim currentSubfield As String() = {}

                    ' Builds one derived table for every subfield statement in the StateList
                    ' passed in, which for a group subquery holds only that group. The subfield
                    ' code is the last character of the field's tableFieldName.
                    Dim sfDtlList = From state In StateList
                                    Join field In dtAllField On state.FieldID Equals field.fieldID
                                    Where field.tableName.ToLower = "v_bibsubfield"
                                    Select New With {
                                        .Subfield = Right(field.tableFieldName, 1),
                                        .TagState = state.HiddenField,
                                        .Group = state.Group
                                    }
                    ' Subfield rows are grouped again by Group. The first index of the alias is
                    ' the group's position within StateList and the second is the row's position
                    ' inside that group.
                    Dim sfGroupList = From state In sfDtlList Group state By key = state.Group Into Group Select Group

                    Dim subtmp As String = ""
                    ' Every subfield row gets its own derived table, even when two rows name the
                    ' same subfield code.
                    For cnt As Integer = 0 To sfGroupList.Count - 1
                        '-----loop หาแต่ละ group-----
                        For cnt2 As Integer = 0 To sfGroupList(cnt).Count - 1
                            ' Subfield rows are expected to carry a three-part HiddenField. Its
                            ' field, condition and value filter the rows of the derived table.
                            currentSubfield = sfGroupList(cnt)(cnt2).TagState.Split(ChrW(18))
                            ' REGEXP_SUBSTR finds the Chr(31) subfield delimiter followed by the
                            ' code and printable characters. substr(…,3) drops the delimiter and
                            ' code, and REGEXP_REPLACE trims trailing slashes, semicolons, colons,
                            ' periods and spaces. Code "a" gives column Subfield_A.
                            subtmp = "(select bibid, REGEXP_REPLACE(substr(REGEXP_SUBSTR(subfield, Chr(31)||'" & sfGroupList(cnt)(cnt2).Subfield.ToLower & "[[:print:]]+'),3),'(\/|\;|\:|\.|\s)+$','') Subfield_" & sfGroupList(cnt)(cnt2).Subfield.ToUpper & " "
                            ' The derived table reads v_bibdirdf and is keyed by bibid.
                            subtmp &= "from v_bibdirdf where "
                            subtmp &= dtAllField.Where(Function([field]) [field].fieldID = currentSubfield(0)).Select(Function([field]) [field].tableName & "." & [field].tableFieldName)(0)
                            subtmp &= dtAllCond.Where(Function([cond]) [cond].condID = currentSubfield(1)).Select(Function([cond]) [cond].condSymbol)(0) & "'" & EscapeSql(currentSubfield(2)) & "') sf_" & cnt & cnt2
                            ' The alias is "sf_" followed by the group and row numbers, so group 0
                            ' row 1 gives sf_01. genQueryType passes one group at a time and refers
                            ' to the alias as sf_0 plus the row's place among the subfield rows.
                            If Not fromList.Contains(subtmp) Then fromList.Add(subtmp)
                            ' Ties each derived table to the hub through bibid.
                            whereList.Add("sf_" & cnt & cnt2 & ".bibid=lib_item.bibid ")
                        Next
                        '----------------------------
                    Next
                Case "lib_language"
                    If Not fromList.Contains("lib_bibinfo") Then fromList.Add("lib_bibinfo")
                    whereList.Add("lib_language.langcode=lib_bibinfo.lang and lib_bibinfo.bibid=lib_item.bibid")
                Case "lib_itemclass"
                    whereList.Add("lib_itemclass.itemclassid=lib_item.itemclassid")
                Case "lib_collection"
                    whereList.Add("lib_collection.collectionid=lib_item.collectionid")
                Case "lib_location"
                    whereList.Add("lib_location.locationid=lib_item.locationid")
                Case "lib_itemsource"
                    whereList.Add("lib_itemsource.itemsourceid=lib_item.itemsourceid")
                Case "lib_itemstatus"
                    whereList.Add("lib_itemstatus.itemstatusid=lib_item.itemstatusid")

                ' A patron is tied to items only through loan records.
                Case "lib_ptuser"
                    If Not fromList.Contains("lib_circulation") Then fromList.Add("lib_circulation")
                    whereList.Add("lib_circulation.userid=lib_ptuser.userid and lib_circulation.itemid=lib_item.itemid")
                Case "lib_ptmember"
                    If Not fromList.Contains("lib_ptuser") Then fromList.Add("lib_ptuser")
                    If Not fromList.Contains("lib_circulation") Then fromList.Add("lib_circulation")
                    whereList.Add("lib_ptmember.memberid=lib_ptuser.memberid and lib_circulation.userid=lib_ptuser.userid and lib_circulation.itemid=lib_item.itemid")
                Case "lib_prefix"
                    If Not fromList.Contains("lib_ptmember") Then fromList.Add("lib_ptmember")
                    If Not fromList.Contains("lib_ptuser") Then fromList.Add("lib_ptuser")
                    If Not fromList.Contains("lib_circulation") Then fromList.Add("lib_circulation")
                    whereList.Add("lib_ptmember.memberid=lib_ptuser.memberid and lib_prefix.prefixid=lib_ptmember.prefixid and lib_circulation.userid=lib_ptuser.userid and lib_circulation.itemid=lib_item.itemid")
                Case "lib_pttype"
                    If Not fromList.Contains("lib_ptuser") Then fromList.Add("lib_ptuser")
                    If Not fromList.Contains("lib_circulation") Then fromList.Add("lib_circulation")
                    whereList.Add("lib_pttype.pttypeid=lib_ptuser.pttypeid and lib_circulation.userid=lib_ptuser.userid and lib_circulation.itemid=lib_item.itemid")
                Case "lib_ptstudent"
                    If Not fromList.Contains("lib_ptuser") Then fromList.Add("lib_ptuser")
                    If Not fromList.Contains("lib_circulation") Then fromList.Add("lib_circulation")
                    whereList.Add("lib_ptstudent.userid=lib_ptuser.userid and lib_circulation.userid=lib_ptuser.userid and lib_circulation.itemid=lib_item.itemid")
                Case "v_programfaculty"
                    If Not fromList.Contains("lib_ptstudent") Then fromList.Add("lib_ptstudent")
                    If Not fromList.Contains("lib_ptuser") Then fromList.Add("lib_ptuser")
                    If Not fromList.Contains("lib_circulation") Then fromList.Add("lib_circulation")
                    whereList.Add("lib_ptstudent.userid=lib_ptuser.userid and v_programfaculty.programid=lib_ptstudent.programid and lib_circulation.userid=lib_ptuser.userid and lib_circulation.itemid=lib_item.itemid")

                Case "lib_ptemployee"
                    If Not fromList.Contains("lib_ptuser") Then fromList.Add("lib_ptuser")
                    If Not fromList.Contains("lib_circulation") Then fromList.Add("lib_circulation")
                    whereList.Add("lib_ptemployee.userid=lib_ptuser.userid and lib_circulation.userid=lib_ptuser.userid and lib_circulation.itemid=lib_item.itemid")
                Case "lib_ptagencies"
                    If Not fromList.Contains("lib_ptemployee") Then fromList.Add("lib_ptemployee")
                    If Not fromList.Contains("lib_ptuser") Then fromList.Add("lib_ptuser")
                    If Not fromList.Contains("lib_circulation") Then fromList.Add("lib_circulation")
                    whereList.Add("lib_ptemployee.userid=lib_ptuser.userid and lib_ptagencies.agenciesid=lib_ptemployee.agenciesid and lib_circulation.userid=lib_ptuser.userid and lib_circulation.itemid=lib_item.itemid")
                Case "lib_ptextperson"
                    If Not fromList.Contains("lib_ptuser") Then fromList.Add("lib_ptuser")
                    If Not fromList.Contains("lib_circulation") Then fromList.Add("lib_circulation")
                    whereList.Add("lib_ptextperson.userid=lib_ptuser.userid and lib_circulation.userid=lib_ptuser.userid and lib_circulation.itemid=lib_item.itemid")
                Case "lib_ptextpersontype"
                    If Not fromList.Contains("lib_ptextperson") Then fromList.Add("lib_ptextperson")
                    If Not fromList.Contains("lib_ptuser") Then fromList.Add("lib_ptuser")
                    If Not fromList.Contains("lib_circulation") Then fromList.Add("lib_circulation")
                    whereList.Add("lib_ptextperson.userid=lib_ptuser.userid and lib_ptextpersontype.extpersontypeid=lib_ptextperson.extpersontypeid and lib_circulation.userid=lib_ptuser.userid and lib_circulation.itemid=lib_item.itemid")
                Case "lib_edulevel"
                    If Not fromList.Contains("lib_ptstudent") Then fromList.Add("lib_ptstudent")
                    If Not fromList.Contains("lib_ptuser") Then fromList.Add("lib_ptuser")
                    If Not fromList.Contains("lib_circulation") Then fromList.Add("lib_circulation")
                    whereList.Add("lib_ptstudent.userid=lib_ptuser.userid and lib_edulevel.levelid=lib_ptstudent.stulevel and lib_circulation.userid=lib_ptuser.userid and lib_circulation.itemid=lib_item.itemid")
                Case "lib_province"
                    If Not fromList.Contains("lib_ptmember") Then fromList.Add("lib_ptmember")
                    If Not fromList.Contains("lib_ptuser") Then fromList.Add("lib_ptuser")
                    If Not fromList.Contains("lib_circulation") Then fromList.Add("lib_circulation")
                    whereList.Add("lib_ptmember.memberid=lib_ptuser.memberid and lib_province.provid=lib_ptmember.provid and lib_circulation.userid=lib_ptuser.userid and lib_circulation.itemid=lib_item.itemid")

                ' Loan records join straight to the item.
                Case "lib_circulation"
                    whereList.Add("lib_circulation.itemid=lib_item.itemid")
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Single-type authority joins. Control-field views and v_authacc join on authid to
    ''' lib_authmain, and subfield rows read v_authacc.
    ''' </summary>
    Private Sub joinTableAuth(ByRef fromList As List(Of String), ByRef whereList As List(Of String), ByVal tablename As String, ByVal StateList As List(Of Statement))
        If Not fromList.Contains(tablename.ToLower) Then
            fromList.Add(tablename.ToLower)
            Select Case tablename.ToLower
                Case "lib_materialtype"
                    whereList.Add("lib_materialtype.mattypeid=lib_bibinfo.mattypeid")
                Case "lib_bibstatus"
                    whereList.Add("lib_bibstatus.bibstatusid=lib_bibinfo.bibstatusid")
                Case "lib_isubject"
                    If Not fromList.Contains("lib_psubject") Then fromList.Add("lib_psubject")
                    whereList.Add("lib_isubject.indexid=lib_psubject.indexid and lib_psubject.bibid=lib_bibinfo.bibid")

                Case "lib_bibleader", "v_authacc", "v_bibleader", "v_bib008all", "v_bib008bk", "v_bib008cf", "v_bib008mp", "v_bib008mu", "v_bib008cr", "v_bib008mx", "v_bib008vm", "v_bib007a", "v_bib007c", "v_bib007d", "v_bib007f", "v_bib007g", "v_bib007h", "v_bib007k", "v_bib007m", "v_bib007o", "v_bib007q", "v_bib007r", "v_bib007s", "v_bib007t", "v_bib007v", "v_bib007z"
                    ' Every table named in this case is matched on authid to lib_authmain.
                    whereList.Add(tablename.ToLower & ".authid=lib_authmain.authid")

                Case "lib_authtype"
                    whereList.Add("lib_authtype.typeid=lib_authmain.typeid")
                ' Same derived-table scheme as the cross build, but it selects authid from
                ' v_authacc.
                Case "v_bibsubfield"
                    Dim currentSubfield As String() = {}

                    Dim sfDtlList = From state In StateList
                                    Join field In dtAllField On state.FieldID Equals field.fieldID
                                    Where field.tableName.ToLower = "v_bibsubfield"
                                    Select New With {
                                        .Subfield = Right(field.tableFieldName, 1),
                                        .TagState = state.HiddenField,
                                        .Group = state.Group
                                    }
                    Dim sfGroupList = From state In sfDtlList Group state By key = state.Group Into Group Select Group

                    Dim subtmp As String = ""
                    For cnt As Integer = 0 To sfGroupList.Count - 1
                        '-----loop หาแต่ละ group-----
                        For cnt2 As Integer = 0 To sfGroupList(cnt).Count - 1
                            currentSubfield = sfGroupList(cnt)(cnt2).TagState.Split(ChrW(18))
                            ' Yields authid and the trimmed subfield value, named Subfield_ plus
                            ' the uppercase code.
                            subtmp = "(select authid, REGEXP_REPLACE(substr(REGEXP_SUBSTR(subfield, Chr(31)||'" & sfGroupList(cnt)(cnt2).Subfield.ToLower & "[[:print:]]+'),3),'(\/|\;|\:|\.|\s)+$','') Subfield_" & sfGroupList(cnt)(cnt2).Subfield.ToUpper & " "
                            subtmp &= "from v_authacc where "
                            subtmp &= dtAllField.Where(Function([field]) [field].fieldID = currentSubfield(0)).Select(Function([field]) [field].tableName & "." & [field].tableFieldName)(0)
                            subtmp &= dtAllCond.Where(Function([cond]) [cond].condID = currentSubfield(1)).Select(Function([cond]) [cond].condSymbol)(0) & "'" & EscapeSql(currentSubfield(2)) & "') sf_" & cnt & cnt2
                            If Not fromList.Contains(subtmp) Then fromList.Add(subtmp)
                            ' Links each derived table to the authority base table.
                            whereList.Add("sf_" & cnt & cnt2 & ".authid=lib_authmain.authid ")
                        Next
                        '----------------------------
                    Next
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Single-type bibliographic joins. Each table links to lib_bibinfo, and subfield rows become
    ''' derived tables over v_bibdirdf keyed by bibid.
    ''' </summary>
    Private Sub joinTableBib(ByRef fromList As List(Of String), ByRef whereList As List(Of String), ByVal tablename As String, ByVal StateList As List(Of Statement))
        If Not fromList.Contains(tablename.ToLower) Then
            fromList.Add(tablename.ToLower)
            Select Case tablename.ToLower
                Case "lib_materialtype"
                    whereList.Add("lib_materialtype.mattypeid=lib_bibinfo.mattypeid")
                Case "lib_bibstatus"
                    whereList.Add("lib_bibstatus.bibstatusid=lib_bibinfo.bibstatusid")
                Case "lib_isubject"
                    If Not fromList.Contains("lib_psubject") Then fromList.Add("lib_psubject")
                    whereList.Add("lib_isubject.indexid=lib_psubject.indexid and lib_psubject.bibid=lib_bibinfo.bibid")
                ' Every table named here carries bibid and joins directly to the base record.
                Case "lib_bibleader", "v_bibdirdf", "v_bibleader", "v_bib008all", "v_bib008bk", "v_bib008cf", "v_bib008mp", "v_bib008mu", "v_bib008cr", "v_bib008mx", "v_bib008vm", "v_bib007a", "v_bib007c", "v_bib007d", "v_bib007f", "v_bib007g", "v_bib007h", "v_bib007k", "v_bib007m", "v_bib007o", "v_bib007q", "v_bib007r", "v_bib007s", "v_bib007t", "v_bib007v", "v_bib007z"
                    whereList.Add(tablename.ToLower & ".bibid=lib_bibinfo.bibid")

                Case "v_bibsubfield"
                    Dim currentSubfield As String() = {}

                    Dim sfDtlList = From state In StateList
                                    Join field In dtAllField On state.FieldID Equals field.fieldID
                                    Where field.tableName.ToLower = "v_bibsubfield"
                                    Select New With {
                                        .Subfield = Right(field.tableFieldName, 1),
                                        .TagState = state.HiddenField,
                                        .Group = state.Group
                                    }
                    Dim sfGroupList = From state In sfDtlList Group state By key = state.Group Into Group Select Group

                    Dim subtmp As String = ""
                    For cnt As Integer = 0 To sfGroupList.Count - 1
                        '-----loop หาแต่ละ group-----
                        For cnt2 As Integer = 0 To sfGroupList(cnt).Count - 1
                            currentSubfield = sfGroupList(cnt)(cnt2).TagState.Split(ChrW(18))
                            ' Same extraction as the cross build. Only the join target,
                            ' lib_bibinfo, differs.
                            subtmp = "(select bibid, REGEXP_REPLACE(substr(REGEXP_SUBSTR(subfield, Chr(31)||'" & sfGroupList(cnt)(cnt2).Subfield.ToLower & "[[:print:]]+'),3),'(\/|\;|\:|\.|\s)+$','') Subfield_" & sfGroupList(cnt)(cnt2).Subfield.ToUpper & " "
                            subtmp &= "from v_bibdirdf where "
                            subtmp &= dtAllField.Where(Function([field]) [field].fieldID = currentSubfield(0)).Select(Function([field]) [field].tableName & "." & [field].tableFieldName)(0)
                            subtmp &= dtAllCond.Where(Function([cond]) [cond].condID = currentSubfield(1)).Select(Function([cond]) [cond].condSymbol)(0) & "'" & EscapeSql(currentSubfield(2)) & "') sf_" & cnt & cnt2
                            If Not fromList.Contains(subtmp) Then fromList.Add(subtmp)
                            ' Each derived table is joined on bibid, so only base records that
                            ' have a matching filtered subfield row remain.
                            whereList.Add("sf_" & cnt & cnt2 & ".bibid=lib_bibinfo.bibid ")
                        Next
                        '----------------------------
                    Next
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Single-type journal index joins against lib_srljfilter through jmarcid. Subfield rows read
    ''' v_srljtaglist.
    ''' </summary>
    Private Sub joinTableJmarc(ByRef fromList As List(Of String), ByRef whereList As List(Of String), ByVal tablename As String, ByVal StateList As List(Of Statement))
        If Not fromList.Contains(tablename.ToLower) Then
            fromList.Add(tablename.ToLower)
            Select Case tablename.ToLower
                Case "lib_isubject"
                    If Not fromList.Contains("lib_psubject") Then fromList.Add("lib_psubject")
                    whereList.Add("lib_isubject.indexid=lib_psubject.indexid and lib_psubject.bibid=lib_bibinfo.bibid")

                Case "v_srljtaglist"
                    ' The tag list view is matched on jmarcid to the base table.
                    whereList.Add(tablename.ToLower & ".jmarcid=lib_srljfilter.jmarcid")

                Case "v_bibsubfield"
                    Dim currentSubfield As String() = {}
                    Dim sfDtlList = From state In StateList
                                    Join field In dtAllField On state.FieldID Equals field.fieldID
                                    Where field.tableName.ToLower = "v_bibsubfield"
                                    Select New With {
                                        .Subfield = Right(field.tableFieldName, 1),
                                        .TagState = state.HiddenField,
                                        .Group = state.Group
                                    }
                    Dim sfGroupList = From state In sfDtlList Group state By key = state.Group Into Group Select Group

                    Dim subtmp As String = ""
                    For cnt As Integer = 0 To sfGroupList.Count - 1
                        '-----loop หาแต่ละ group-----
                        For cnt2 As Integer = 0 To sfGroupList(cnt).Count - 1
                            currentSubfield = sfGroupList(cnt)(cnt2).TagState.Split(ChrW(18))
                            ' Derived table keyed by jmarcid, with the same subfield extraction
                            ' pattern as the bibliographic case.
                            subtmp = "(select jmarcid, REGEXP_REPLACE(substr(REGEXP_SUBSTR(subfield, Chr(31)||'" & sfGroupList(cnt)(cnt2).Subfield.ToLower & "[[:print:]]+'),3),'(\/|\;|\:|\.|\s)+$','') Subfield_" & sfGroupList(cnt)(cnt2).Subfield.ToUpper & " "
                            subtmp &= "from v_srljtaglist where "
                            subtmp &= dtAllField.Where(Function([field]) [field].fieldID = currentSubfield(0)).Select(Function([field]) [field].tableName & "." & [field].tableFieldName)(0)
                            subtmp &= dtAllCond.Where(Function([cond]) [cond].condID = currentSubfield(1)).Select(Function([cond]) [cond].condSymbol)(0) & "'" & EscapeSql(currentSubfield(2)) & "') sf_" & cnt & cnt2
                            If Not fromList.Contains(subtmp) Then fromList.Add(subtmp)
                            ' Each derived table is joined to lib_srljfilter by jmarcid.
                            whereList.Add("sf_" & cnt & cnt2 & ".jmarcid=lib_srljfilter.jmarcid ")
                        Next
                        '----------------------------
                    Next

            End Select
        End If
    End Sub
    ''' <summary>
    ''' Single-type item joins. Item attribute tables link on their IDs, while language and material
    ''' type need lib_bibinfo as an intermediate.
    ''' </summary>
    Private Sub joinTableItem(ByRef fromList As List(Of String), ByRef whereList As List(Of String), ByVal tablename As String)
        If Not fromList.Contains(tablename.ToLower) Then
            fromList.Add(tablename.ToLower)
            Select Case tablename.ToLower
                Case "lib_bibinfo"
                    whereList.Add("lib_bibinfo.bibid=lib_item.bibid")
                Case "lib_language"
                    ' Language is stored on the bibliographic record, so lib_bibinfo is added and
                    ' linked to the item before the language join is written.
                    If Not fromList.Contains("lib_bibinfo") Then fromList.Add("lib_bibinfo")
                    whereList.Add("lib_language.langcode=lib_bibinfo.lang and lib_bibinfo.bibid=lib_item.bibid")
                Case "lib_materialtype"
                    If Not fromList.Contains("lib_bibinfo") Then fromList.Add("lib_bibinfo")
                    whereList.Add("lib_materialtype.mattypeid=lib_bibinfo.mattypeid and lib_bibinfo.bibid=lib_item.bibid")
                Case "lib_itemclass"
                    whereList.Add("lib_itemclass.itemclassid=lib_item.itemclassid")
                Case "lib_collection"
                    whereList.Add("lib_collection.collectionid=lib_item.collectionid")
                Case "lib_location"
                    whereList.Add("lib_location.locationid=lib_item.locationid")
                Case "lib_itemsource"
                    whereList.Add("lib_itemsource.itemsourceid=lib_item.itemsourceid")
                Case "lib_itemstatus"
                    whereList.Add("lib_itemstatus.itemstatusid=lib_item.itemstatusid")
            End Select
        End If
    End Sub
End Class
