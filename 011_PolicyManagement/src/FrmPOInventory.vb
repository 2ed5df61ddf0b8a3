' Maintains a library's inventory hierarchy of locations, floors, bookcases and shelves in an
' Oracle database, and queues shelf contents for search indexing. On the floor tab a location
' combo loads the floor grid directly; the case and shelf tabs chain location, floor and case
' combos, each level reloading the next and binding a typed DataTable into a grid. Deleting any
' level sets its status, and that of its active children, to 0 inside one transaction per selected
' id, and writes history rows for shelves and cases. Indexing runs on a BackgroundWorker that
' merges bib ids into lib_bibindex and then calls a web service. It then starts a reload worker
' whose completion schedules a timer, while the index grid is paged thirty rows at a time.
Imports BelsaVik
Imports BelsaVik.Database
Imports Oracle.ManagedDataAccess.Client

Public Class FrmPOInventory
    Inherits _inheritForm

    Private Const formID As Integer = 1
    ''' <summary>
    ''' Custom checkbox header cells for the select columns of the floor, case and shelf grids; each
    ''' reload resets its header's check state so it matches the freshly unchecked rows.
    ''' </summary>
    Private fHeader As New DatagridViewCheckBoxHeader
    Private cHeader As New DatagridViewCheckBoxHeader
    Private sHeader As New DatagridViewCheckBoxHeader
    ''' <summary>
    ''' Typed tables that back the grids; each load handler replaces them with a new instance rather
    ''' than clearing them, so rows from a previous selection never linger.
    ''' </summary>
    Private dtFloor As New DsInv.InvFloorDataTable
    Private dtCase As New DsInv.InvCaseDataTable
    Private dtShelf As New DsInv.InvShelfDataTable
    ''' <summary>
    ''' Shared by loadNoIndex, the indexing worker, the progress handler and NavigatePage; it is the
    ''' source for both the pending-shelf list and the paging counts.
    ''' </summary>
    Private dtIndex As New DsInv.InvIndexDataTable

    '+++++++++++++++++++++++++
    'Setting Navigate Page
    '-------------------------
    Private perPage As Integer = 30
    ''' <summary>
    ''' Current 1-based page of the index grid; NavigatePage clamps it to pageMax and
    ''' tstPageNo_KeyUp keeps it at 1 or more.
    ''' </summary>
    Private pageNo As Integer = 1
    ''' <summary>
    ''' Number of index pages, Ceiling(totalRec / perPage), recomputed whenever the index data is
    ''' refreshed.
    ''' </summary>
    Private pageMax As Integer = 1
    ''' <summary>
    ''' Row count of dtIndex at the last refresh, used only to derive pageMax.
    ''' </summary>
    Private totalRec As Integer = 0
    '+++++++++ End Navigate +++++++++

    '+++++++++++++++++++++++++++++++
    '++++ Private Sub|Function +++++
    '++ Begin Private Function +++++
    '+++++++++++++++++++++++++++++++
    Private Sub dgv_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles dgvCase.EditingControlShowing, dgvFloor.EditingControlShowing, dgvIndex.EditingControlShowing, dgvShelf.EditingControlShowing
        ' Every text cell in the four grids is made read-only at edit time, so users cannot type
        ' into bound columns while the checkbox select columns still toggle normally.
        If TypeOf e.Control Is DataGridViewTextBoxEditingControl Then
            CType(e.Control, DataGridViewTextBoxEditingControl).ReadOnly = True
        End If
    End Sub
    '+++++++++++++++++++++++++++++++
    '++++ Private Sub|Function +++++
    '+++ End Private Function ++++++
    '+++++++++++++++++++++++++++++++

    Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        ColFChk.HeaderCell = fHeader
        ' Replacing the header cells of the select columns lets the custom header drive all row
        ' checkboxes of that grid.
        ColCChk.HeaderCell = cHeader
        ColSChk.HeaderCell = sHeader

        ' The designer columns are tied to typed-table fields by name; with AutoGenerateColumns
        ' off, only these mapped columns appear, and a renamed field would leave its column blank.
        ColFName.DataPropertyName = "FloorName"
        ColFDesc.DataPropertyName = "Description"
        ' Without this, binding a DataTable would append one extra column for every field in the
        ' table.
        dgvFloor.AutoGenerateColumns = False


        ColCName.DataPropertyName = "InvbcName"
        ColCHor.DataPropertyName = "CaseCol"
        ColCVer.DataPropertyName = "CaseRow"
        dgvCase.AutoGenerateColumns = False

        ColSName.DataPropertyName = "ShelfName"
        ColSCnStart.DataPropertyName = "CallNoStart"
        ColSCnEnd.DataPropertyName = "CallNoEnd"
        dgvShelf.AutoGenerateColumns = False

        ColShelfName.DataPropertyName = "ShelfName"
        ColCnStart.DataPropertyName = "CallNoStart"
        ColCnEnd.DataPropertyName = "CallNoEnd"
        ColStatus.DataPropertyName = "StatusName"
        ColCollection.DataPropertyName = "Collection"
        ColItemClass.DataPropertyName = "ItemClass"
        ColProgress.DataPropertyName = "Progress"
        dgvIndex.AutoGenerateColumns = False

        ' Locations are loaded once at construction; a failed query returns Nothing and leaves all
        ' three location combos unbound.
        Dim dtLocation As DataTable = loadLocationList()
        If Not dtLocation Is Nothing Then
            tscFLocation.ComboBox.DisplayMember = "locationname"
            tscFLocation.ComboBox.ValueMember = "locationid"
            ' Each combo gets its own copy, because combos bound to one shared table in the same
            ' BindingContext share a currency position and would all change together.
            tscFLocation.ComboBox.DataSource = dtLocation.Copy

            tscCLocation.ComboBox.DisplayMember = "locationname"
            tscCLocation.ComboBox.ValueMember = "locationid"
            tscCLocation.ComboBox.DataSource = dtLocation.Copy

            tscSLocation.ComboBox.DisplayMember = "locationname"
            tscSLocation.ComboBox.ValueMember = "locationid"
            tscSLocation.ComboBox.DataSource = dtLocation.Copy

            ' With at least one location, the first one is selected by binding, and the handlers
            ' are called by hand to fill each tab for it.
            If dtLocation.Rows.Count > 0 Then
                ' Passing Nothing as sender is fine because none of these handlers reads its
                ' arguments.
                tscFLocation_SelectionChangeCommitted(Nothing, EventArgs.Empty)
                tscCLocation_SelectionChangeCommitted(Nothing, EventArgs.Empty)
                tscSLocation_SelectionChangeCommitted(Nothing, EventArgs.Empty)
            End If
        End If
        ' Handlers are attached only after the initial fill, and SelectionChangeCommitted fires
        ' only on user choice; code that sets SelectedValue must therefore call the matching
        ' handler itself, as the Next buttons do.
        AddHandler tscFLocation.ComboBox.SelectionChangeCommitted, AddressOf tscFLocation_SelectionChangeCommitted
        AddHandler tscCLocation.ComboBox.SelectionChangeCommitted, AddressOf tscCLocation_SelectionChangeCommitted
        AddHandler tscSLocation.ComboBox.SelectionChangeCommitted, AddressOf tscSLocation_SelectionChangeCommitted

        AddHandler tscCFloor.ComboBox.SelectionChangeCommitted, AddressOf tscCFloor_SelectionChangeCommitted
        AddHandler tscSFloor.ComboBox.SelectionChangeCommitted, AddressOf tscSFloor_SelectionChangeCommitted
        AddHandler tscSCase.ComboBox.SelectionChangeCommitted, AddressOf tscSCase_SelectionChangeCommitted


        ' TabPage4 is taken out of the tab control, so the SelectedIndex += 1 steps in the Next
        ' handlers count only the pages that remain.
        Me.TabControl1.TabPages.Remove(Me.TabPage4)
    End Sub

    '+++++++++++++++++++++++++++++++
    '++++ Data Function ++++++++++++
    '+++++++++++++++++++++++++++++++
    '-----Load Data-----
    Private Function loadLocationList() As DataTable
        ' Returns the location list as locationid plus a display label, or Nothing when the query
        ' fails; callers test for Nothing before binding.
        Dim sql, errMsg As String
        Dim SqlStr As String
        ' The label joins the location initial and the Thai name, falling back to the English name
        ' through nvl when the Thai one is null; rows sort by the case-insensitive initial.
        sql = "select locationid, locationinitial||' - '||nvl(locationnamethai, locationnameeng) locationname "
        sql &= "from lib_location order by lower(locationinitial)"
        sqlstr = sql

        Dim dbExec As New DbExecute
        Dim dt As DataTable = dbExec.GetRows(sqlstr)
        If dt Is Nothing Then
            errMsg = dbExec.GetError
            If errMsg <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", 1, 1, "1") + vbCrLf + errMsg, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return Nothing
            End If
        End If
        Return dt
    End Function

    ''' <summary>
    ''' Returns active floors (floorstatus=1) of one location with the same Nothing-on-error
    ''' contract as loadLocationList.
    ''' </summary>
    Private Function loadFloor(ByVal locationid As String) As DataTable
        Dim sql, errMsg As String
        Dim SqlStr As String
        sql = "select floorid, floorname, locationid, description, zone, buildingname, picturepath "
        sql &= "from lib_invfloor where locationid=:locationid and floorstatus=1 "
        ' Natural ordering: when the name starts with a non-digit, the key is the lowercased
        ' letters followed by the digits padded with '00000'; otherwise the digits come first.
        ' "A2" keys as a + 00002 and "A10" as a + 00010, so A2 sorts before A10.
        sql &= "order by decode(regexp_instr(floorname, '\D'), 1 "
        sql &= ", lower(regexp_substr(floorname, '(\D+)'))||to_char(regexp_substr(floorname, '(\d+)'),'00000') "
        sql &= ", to_char(regexp_substr(floorname, '(\d+)'),'00000')||lower(regexp_substr(floorname, '(\D+)')))"
        sqlstr = sql

        Dim dbExec As New DbExecute
        ' The id is always bound as a Varchar2 parameter of size 100, whatever type the combo's
        ' SelectedValue holds.
        Dim dt As DataTable = dbExec.GetRows(sqlstr, New SQLParam(":locationid", locationid, OracleDbType.Varchar2, 100))
        If dt Is Nothing Then
            errMsg = dbExec.GetError
            If errMsg <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", 1, 2, "1") + vbCrLf + errMsg, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return Nothing
            End If
        End If
        Return dt
    End Function

    ''' <summary>
    ''' Returns active bookcases (invbcstatus=1) of one floor, ordered by the same name-based
    ''' natural sort as floors; error tag third part is 3.
    ''' </summary>
    Private Function loadCase(ByVal floorid As String) As DataTable
        Dim sql, errMsg As String
        Dim SqlStr As String
        sql = "select invbcid, floorid, invbcname, mappath, itemclassid, collectionid, caserow, casecol "
        sql &= "from lib_invbookcase where invbcstatus=1 and floorid=:floorid "
        sql &= "order by decode(regexp_instr(invbcname, '\D'), 1 "
        sql &= ", lower(regexp_substr(invbcname, '(\D+)'))||to_char(regexp_substr(invbcname, '(\d+)'),'00000') "
        sql &= ", to_char(regexp_substr(invbcname, '(\d+)'),'00000')||lower(regexp_substr(invbcname, '(\D+)')))"
        sqlstr = sql

        Dim dbExec As New DbExecute
        Dim dt As DataTable = dbExec.GetRows(sqlstr, New SQLParam(":floorid", floorid, OracleDbType.Varchar2, 100))
        If dt Is Nothing Then
            errMsg = dbExec.GetError
            If errMsg <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", 1, 3, "1") + vbCrLf + errMsg, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return Nothing
            End If
        End If
        Return dt
    End Function

    ''' <summary>
    ''' Returns active shelves of one bookcase, including the raw call-number range and its
    ''' unit/copy parts that the shelf tab later joins for display.
    ''' </summary>
    Private Function loadShelf(ByVal caseid As String) As DataTable
        Dim sql, errMsg As String
        Dim SqlStr As String
        sql = "select shelfid, shelfname, invbcid, shelfrow, shelfcol, indexstatus "
        sql &= ", callnostart, initunit, initcopy, callnoend, endunit, endcopy "
        sql &= "from lib_invbookshelf where shelfstatus=1 and invbcid=:invbcid "
        sql &= "order by decode(regexp_instr(shelfname, '\D'), 1 "
        sql &= ", lower(regexp_substr(shelfname, '(\D+)'))||to_char(regexp_substr(shelfname, '(\d+)'),'00000') "
        sql &= ", to_char(regexp_substr(shelfname, '(\d+)'),'00000')||lower(regexp_substr(shelfname, '(\D+)')))"
        sqlstr = sql

        Dim dbExec As New DbExecute
        Dim dt As DataTable = dbExec.GetRows(sqlstr, New SQLParam(":invbcid", caseid, OracleDbType.Varchar2, 100))
        If dt Is Nothing Then
            errMsg = dbExec.GetError
            If errMsg <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", 1, 4, "1") + vbCrLf + errMsg, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return Nothing
            End If
        End If
        Return dt
    End Function
    ''' <summary>
    ''' Soft-deletes whole floors: each active case and each of its active shelves gets status 0 and
    ''' a history row, and then the floor itself gets floorstatus 0; no floor history row is
    ''' written.
    ''' </summary>
    Private Sub deleteFloor(ByVal arFloor As String())
        Dim sql As String
        Dim dbExec As New DbExecute

        ' Each floor gets its own connection and transaction, so a failure rolls back only that
        ' floor, while floors already committed stay deleted.
        For Each floorid As String In arFloor
            Dim lstCase As New List(Of String)
            ' If a connection cannot be opened, a message is shown and the loop stops, leaving the
            ' remaining floors untouched.
            If dbExec.OpenConn = True Then
                Dim dbCmd As OracleCommand = dbExec.Conn.CreateCommand
                Dim dbTran As OracleTransaction = dbExec.Conn.BeginTransaction
                dbCmd.Transaction = dbTran

                Try
                    sql = "select invbcid from lib_invbookcase where floorid=:FloorID and invbcstatus=1 "
                    dbCmd.CommandText = sql
                    dbCmd.Parameters.Clear()
                    dbCmd.Parameters.Add(":FloorID", floorid)
                    ' Ids are gathered into a list and the reader is closed before the same
                    ' command object is reused for the updates below.
                    Dim dbReader As OracleDataReader = dbCmd.ExecuteReader
                    While dbReader.Read
                        lstCase.Add(dbReader("invbcid").ToString)
                    End While
                    dbReader.Close()

                    ' Only cases that are still active are visited, so cases deleted earlier keep
                    ' their original history.
                    For Each caseid As String In lstCase
                        Dim lstShelf As New List(Of String)
                        sql = "select shelfid from lib_invbookshelf where invbcid=:CaseID and shelfstatus=1 "
                        dbCmd.CommandText = sql
                        dbCmd.Parameters.Clear()
                        dbCmd.Parameters.Add(":CaseID", caseid)
                        Dim dbReader2 As OracleDataReader = dbCmd.ExecuteReader
                        While dbReader2.Read
                            lstShelf.Add(dbReader2("shelfid").ToString)
                        End While
                        dbReader2.Close()

                        For Each shelfid As String In lstShelf
                            ' indexstatus is reset to 0 along with shelfstatus; the merge in
                            ' addBibIndex treats shelfstatus "0" as its own index mode.
                            sql = "update lib_invbookshelf set shelfstatus=0, indexstatus=0 where shelfid=:ShelfID "
                            dbCmd.CommandText = sql
                            dbCmd.Parameters.Clear()
                            dbCmd.Parameters.Add(":ShelfID", shelfid)
                            dbCmd.ExecuteNonQuery()

                            'record history
                            sql = "insert into lib_invbshistory(shelfid, actid, officerid) "
                            sql &= "values(:ShelfID, :ActID, :OfficerID)"
                            dbCmd.CommandText = sql
                            dbCmd.Parameters.Clear()
                            dbCmd.Parameters.Add(":ShelfID", shelfid)
                            ' Shelf history always records act id "6" for a removal, the same
                            ' value used in deleteCase and deleteShelf.
                            dbCmd.Parameters.Add(":ActID", "6")
                            dbCmd.Parameters.Add(":OfficerID", Member.Users.UserID)
                            dbCmd.ExecuteNonQuery()
                        Next

                        'update case
                        sql = "update lib_invbookcase set invbcstatus=0 where invbcid=:CaseID "
                        dbCmd.CommandText = sql
                        dbCmd.Parameters.Clear()
                        dbCmd.Parameters.Add(":CaseID", caseid)
                        dbCmd.ExecuteNonQuery()

                        'record history
                        sql = "insert into lib_invbchistory(invbcid, actid, officerid) "
                        sql &= "values(:CaseID, :ActID, :OfficerID)"
                        dbCmd.CommandText = sql
                        dbCmd.Parameters.Clear()
                        dbCmd.Parameters.Add(":CaseID", caseid)
                        ' Case history records act id "3" for a removal, matching deleteCase.
                        dbCmd.Parameters.Add(":ActID", "3")
                        dbCmd.Parameters.Add(":OfficerID", Member.Users.UserID)
                        dbCmd.ExecuteNonQuery()
                    Next

                    'delete floor
                    sql = "update lib_invfloor set floorstatus=0 where floorid=:FloorID "
                    ' The floor row is updated last, after all of its children, but all of these
                    ' changes become visible only together at the commit.
                    dbCmd.CommandText = sql
                    dbCmd.Parameters.Clear()
                    dbCmd.Parameters.Add(":FloorID", floorid)
                    dbCmd.ExecuteNonQuery()

                    ' Commit happens once per floor, after every shelf, case and floor statement
                    ' for it has run.
                    dbTran.Commit()
                Catch ex As Exception
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", 1, 5, "1") + vbCrLf + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    dbTran.Rollback()
                Finally
                    ' The connection is closed after every floor, whether it committed or rolled
                    ' back, and OpenConn reopens it on the next pass.
                    dbExec.CloseConn()
                End Try
            Else
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", 1, 5, "2") + vbCrLf + dbExec.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit For
            End If
        Next


    End Sub
    ''' <summary>
    ''' Soft-deletes bookcases: each active shelf of the case gets status 0 and a history row, then
    ''' the case gets invbcstatus 0 and its own history row, one transaction per case.
    ''' </summary>
    Private Sub deleteCase(ByVal arCase As String())
        Dim sql As String
        Dim dbExec As New DbExecute

        For Each caseid As String In arCase
            Dim lstShelf As New List(Of String)

            If dbExec.OpenConn = True Then
                Dim dbCmd As OracleCommand = dbExec.Conn.CreateCommand
                Dim dbTran As OracleTransaction = dbExec.Conn.BeginTransaction
                dbCmd.Transaction = dbTran

                Try
                    ' The shelves are read first and the reader is closed, because the same
                    ' command is reused for the per-shelf updates.
                    sql = "select shelfid from lib_invbookshelf where invbcid=:CaseID and shelfstatus=1 "
                    dbCmd.CommandText = sql
                    dbCmd.Parameters.Clear()
                    dbCmd.Parameters.Add(":CaseID", caseid)
                    Dim dbReader2 As OracleDataReader = dbCmd.ExecuteReader
                    While dbReader2.Read
                        lstShelf.Add(dbReader2("shelfid").ToString)
                    End While
                    dbReader2.Close()

                    For Each shelfid As String In lstShelf
                        sql = "update lib_invbookshelf set shelfstatus=0, indexstatus=0 where shelfid=:ShelfID "
                        dbCmd.CommandText = sql
                        dbCmd.Parameters.Clear()
                        dbCmd.Parameters.Add(":ShelfID", shelfid)
                        dbCmd.ExecuteNonQuery()

                        'record history
                        sql = "insert into lib_invbshistory(shelfid, actid, officerid) "
                        sql &= "values(:ShelfID, :ActID, :OfficerID)"
                        dbCmd.CommandText = sql
                        dbCmd.Parameters.Clear()
                        dbCmd.Parameters.Add(":ShelfID", shelfid)
                        dbCmd.Parameters.Add(":ActID", "6")
                        dbCmd.Parameters.Add(":OfficerID", Member.Users.UserID)
                        dbCmd.ExecuteNonQuery()
                    Next

                    'update case
                    sql = "update lib_invbookcase set invbcstatus=0 where invbcid=:CaseID "
                    dbCmd.CommandText = sql
                    dbCmd.Parameters.Clear()
                    dbCmd.Parameters.Add(":CaseID", caseid)
                    dbCmd.ExecuteNonQuery()

                    'record history
                    sql = "insert into lib_invbchistory(invbcid, actid, officerid) "
                    sql &= "values(:CaseID, :ActID, :OfficerID)"
                    dbCmd.CommandText = sql
                    dbCmd.Parameters.Clear()
                    dbCmd.Parameters.Add(":CaseID", caseid)
                    dbCmd.Parameters.Add(":ActID", "3")
                    dbCmd.Parameters.Add(":OfficerID", Member.Users.UserID)
                    dbCmd.ExecuteNonQuery()

                    ' A single commit covers the case and all of its shelves, so a failure
                    ' part-way leaves that case and its shelves unchanged.
                    dbTran.Commit()
                Catch ex As Exception
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", 1, 6, "1") + vbCrLf + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    dbTran.Rollback()
                Finally
                    dbExec.CloseConn()
                End Try
            Else
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", 1, 6, "2") + vbCrLf + dbExec.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                ' A connection failure stops the loop; ids after this one are not processed.
                Exit For
            End If
        Next
    End Sub
    ''' <summary>
    ''' Soft-deletes individual shelves: status and index status go to 0 and a history row with act
    ''' id "6" is written, one transaction per shelf.
    ''' </summary>
    Private Sub deleteShelf(ByVal arShelf As String())
        Dim sql As String
        Dim dbExec As New DbExecute

        For Each shelfid As String In arShelf

            If dbExec.OpenConn = True Then
                Dim dbCmd As OracleCommand = dbExec.Conn.CreateCommand
                Dim dbTran As OracleTransaction = dbExec.Conn.BeginTransaction
                dbCmd.Transaction = dbTran

                Try
                    ' Unlike the cascade methods, the shelf is updated without checking that it is
                    ' still active.
                    sql = "update lib_invbookshelf set shelfstatus=0, indexstatus=0 where shelfid=:ShelfID "
                    dbCmd.CommandText = sql
                    dbCmd.Parameters.Clear()
                    dbCmd.Parameters.Add(":ShelfID", shelfid)
                    dbCmd.ExecuteNonQuery()

                    'record history
                    sql = "insert into lib_invbshistory(shelfid, actid, officerid) "
                    sql &= "values(:ShelfID, :ActID, :OfficerID)"
                    dbCmd.CommandText = sql
                    dbCmd.Parameters.Clear()
                    dbCmd.Parameters.Add(":ShelfID", shelfid)
                    dbCmd.Parameters.Add(":ActID", "6")
                    dbCmd.Parameters.Add(":OfficerID", Member.Users.UserID)
                    dbCmd.ExecuteNonQuery()
                    dbTran.Commit()
                Catch ex As Exception
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", 1, 7, "1") + vbCrLf + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    dbTran.Rollback()
                Finally
                    dbExec.CloseConn()
                End Try
            Else
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", 1, 7, "2") + vbCrLf + dbExec.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                ' Stops at the first connection failure; shelves committed before it stay deleted.
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' Fills dtIndex with every active shelf whose indexstatus is 0 or 1 and whose bookcase is
    ''' active, along with the case's collection and item-class names, and binds it to dgvIndex.
    ''' </summary>
    Private Sub loadNoIndex()
        Dim sql, errMsg As String
        Dim SqlStr As String
        sql = "select shelfid, shelfname, indexstatus, ukey, statusname, collection, itemclass "
        sql &= ", callnostart, initunit, initcopy, callnoend, endunit, endcopy from "
        ' The status label comes from decode: indexstatus 0 gets the first literal and every other
        ' value in the result (here only 1) gets the second.
        sql &= "(select invbcid, shelfid, shelfname, indexstatus, ukey, decode(indexstatus, 0, 'รอดำเนินการ', 'กำลังดำเนินการ') statusname "
        sql &= ", callnostart, initunit, initcopy, callnoend, endunit, endcopy "
        sql &= "from lib_invbookshelf where (indexstatus=0 or indexstatus=1) and shelfstatus=1) a, "
        sql &= "(select invbcid, collectionname collection, itemclassname itemclass "
        sql &= "from lib_invbookcase a left join lib_collection b on a.collectionid=b.collectionid "
        ' Left joins keep cases that have no collection or item class, leaving those names null
        ' rather than dropping the shelf.
        sql &= "left join lib_itemclass c on a.itemclassid=c.itemclassid where invbcstatus=1) b "
        sql &= "where a.invbcid=b.invbcid "
        sqlstr = sql

        Dim dbExec As New DbExecute
        Dim dt As DataTable = dbExec.GetRows(sqlstr)
        If dt Is Nothing Then
            errMsg = dbExec.GetError
            If errMsg <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", 1, 10, "1") + vbCrLf + errMsg, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
        End If

        ' A new table is created on each call, so an empty result binds an empty grid rather than
        ' stale rows.
        dtIndex = New DsInv.InvIndexDataTable
        If dt.Rows.Count > 0 Then
            For Each r As DataRow In dt.Rows
                ' Call numbers gain their unit and copy parts: a part starting with a digit gets
                ' the literal prefix, while any other part is appended after a space. For example,
                ' callnostart "QA76" with initunit "2" and initcopy "c.1" becomes "QA76 ล.2 c.1".
                If r("initunit").ToString <> "" Then
                    If IsNumeric(r("initunit").ToString.First) Then
                        r("callnostart") = r("callnostart").ToString & " ล." & r("initunit").ToString
                    Else
                        r("callnostart") = r("callnostart").ToString & " " & r("initunit").ToString
                    End If
                End If
                If r("initcopy").ToString <> "" Then
                    If IsNumeric(r("initcopy").ToString.First) Then
                        r("callnostart") = r("callnostart").ToString & " ฉ." & r("initcopy").ToString
                    Else
                        r("callnostart") = r("callnostart").ToString & " " & r("initcopy").ToString
                    End If
                End If

                ' The same rule builds the end of the range from endunit and endcopy.
                If r("endunit").ToString <> "" Then
                    If IsNumeric(r("endunit").ToString.First) Then
                        r("callnoend") = r("callnoend").ToString & " ล." & r("endunit").ToString
                    Else
                        r("callnoend") = r("callnoend").ToString & " " & r("endunit").ToString
                    End If
                End If
                If r("endcopy").ToString <> "" Then
                    If IsNumeric(r("endcopy").ToString.First) Then
                        r("callnoend") = r("callnoend").ToString & " ฉ." & r("endcopy").ToString
                    Else
                        r("callnoend") = r("callnoend").ToString & " " & r("endcopy").ToString
                    End If
                End If
            Next
            ' The sort is done in memory on a combined string of collection, item class and
            ' lowercased shelf name, so rows group by collection first; null names become empty
            ' strings and sort ahead of the rest.
            dtIndex.Merge(dt.AsEnumerable.OrderBy(Function(o) o("collection").ToString & " " & o("itemclass").ToString & " " & o("shelfname").ToString.ToLower).CopyToDataTable)
        End If
        dgvIndex.DataSource = dtIndex
    End Sub
    ''' <summary>
    ''' Returns the percentage of distinct bibs on the shelves carrying this ukey that already have
    ''' an indexsolr=1 row in lib_bibindex.
    ''' </summary>
    Private Function getProcessRecords(ByVal ukey As Integer) As Double
        Dim sql, errMsg As String
        Dim SqlStr As String
        ' Rows are grouped into staus 1, meaning indexed, and staus 0, meaning not indexed, each
        ' with a count; only item rows with controlstatus '1' and a barcode other than '-' count.
        sql = "select decode(b.bibid, null, 0, 1) staus, count(*) amount from "
        sql &= "(select distinct bibid from lib_item a, lib_invitemonshelf b, lib_invbookshelf c "
        sql &= "where a.itemid=b.itemid and b.shelfid=c.shelfid and c.ukey=:ukey and controlstatus='1' and barcode<>'-') a "
        sql &= "left join (select bibid from lib_bibindex where indexsolr=1) b on a.bibid=b.bibid "
        sql &= "group by decode(b.bibid, null, 0, 1) "
        sqlstr = sql
        Dim dbExec As New DbExecute
        Dim dt As DataTable = dbExec.GetRows(sqlstr, New SQLParam(":ukey", ukey.ToString, OracleDbType.Varchar2, 100))

        If dt Is Nothing Then
            errMsg = dbExec.GetError
            If errMsg <> "" Then MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", 1, 10, "1") + vbCrLf + errMsg, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ' A failed query reports 0 percent, so checkIndexStatus never marks the shelf done on
            ' an error.
            Return 0
        ElseIf dt.Rows.Count = 0 Then
            ' No qualifying items at all counts as 100 percent complete.
            Return 100
        End If

        Dim done As Integer = 0
        Dim todo As Integer = 0
        Dim dr As DataRow = Nothing

        dr = dt.AsEnumerable.FirstOrDefault(Function(o) o("staus").ToString = "1")
        If Not dr Is Nothing Then
            done = dr("amount")
        End If
        dr = dt.AsEnumerable.FirstOrDefault(Function(o) o("staus").ToString = "0")
        If Not dr Is Nothing Then
            todo = dr("amount")
        End If
        ' For example, 30 indexed and 10 pending gives 30 / 40 * 100 = 75; when only one group is
        ' present, the missing group counts as 0.
        Return (done / (done + todo)) * 100
    End Function
    ''' <summary>
    ''' Sets indexstatus on every shelf row that carries this ukey; errors are shown with tag third
    ''' part 12 and nothing is returned.
    ''' </summary>
    Private Sub updateIndexStatus(ByVal ukey As Integer, ByVal status As String)
        Dim sql, errMsg As String
        Dim SqlStr As String
        sql = "update lib_invbookshelf set indexstatus=:indexstatus where ukey=:ukey "
        sqlstr = sql

        Dim dbExec As New DbExecute
        dbExec.Execute(sqlstr, _
                       New SQLParam(":indexstatus", status, OracleDbType.Varchar2, 100), _
                       New SQLParam(":ukey", ukey.ToString, OracleDbType.Varchar2, 100))

        errMsg = dbExec.GetError
        If errMsg <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", 1, 12, "1") + vbCrLf + errMsg, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' Returns the progress percentage and, once it reaches exactly 100, moves the shelves to
    ''' indexstatus "2", which takes them out of the 0-or-1 filter in loadNoIndex.
    ''' </summary>
    Private Function checkIndexStatus(ByVal ukey As Integer) As Double
        Dim per As Double = getProcessRecords(ukey)
        If per = 100 Then updateIndexStatus(ukey, "2")
        Return per
    End Function
    ''' <summary>
    ''' Queues every distinct bib on the shelves with this ukey for re-indexing, then marks those
    ''' shelves indexstatus "1", which the progress check later moves to "2".
    ''' </summary>
    Private Sub addBibIndex(ByVal ukey As Integer)
        Dim sql, errMsg As String
        Dim dtItem As DataTable
        ' The same item filter as getProcessRecords is used, so the progress percentage is
        ' measured over exactly the bibs queued here.
        sql = "select distinct bibid "
        sql &= "from lib_item a, lib_invitemonshelf b, lib_invbookshelf c "
        sql &= "where a.itemid=b.itemid and b.shelfid=c.shelfid "
        sql &= "and controlstatus='1' and barcode<>'-' and ukey=:ukey "

        Dim dbExec As New DbExecute
        dtItem = dbExec.GetRows(sql, New SQLParam(":ukey", ukey.ToString, OracleDbType.Varchar2, 100))
        If dtItem Is Nothing Then
            errMsg = dbExec.GetError
            If errMsg <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", 1, 13, "1") + vbCrLf + errMsg, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
        End If

        sql = "select shelfstatus from lib_invbookshelf where ukey=:ukey "
        ' The shelf status chooses the index mode below: "0", the value the delete methods write,
        ' gives mode "3", and any other value gives "2".
        Dim shelfstatus As String = dbExec.GetResult(sql, New SQLParam(":shelfid", ukey.ToString, OracleDbType.Varchar2, 100))

        For Each row As DataRow In dtItem.Rows
            ' An existing lib_bibindex row is reset, with indexsolr and skipsolr set to 0 and the
            ' mode updated, while a missing one is inserted; because insert and update use
            ' separately named parameters, the bib id and mode are each bound twice.
            sql = "merge into lib_bibindex using dual on (bibid=:bibid) "
            sql &= "when matched then update set indexsolr=0, skipsolr=0, indexmode=:updmode "
            sql &= "when not matched then insert(bibid, indexmode) values(:insbib, :insmode)"
            dbExec.Execute(sql, _
                           New SQLParam(":bibid", row("bibid").ToString, OracleDbType.Varchar2, 100), _
                           New SQLParam(":updmode", If(shelfstatus = "0", "3", "2"), OracleDbType.Varchar2, 100), _
                           New SQLParam(":insbib", row("bibid").ToString, OracleDbType.Varchar2, 100), _
                           New SQLParam(":insmode", If(shelfstatus = "0", "3", "2"), OracleDbType.Varchar2, 100) _
            )
        Next

        ' The shelf is marked as in progress only after all merges have run, whether or not each
        ' merge succeeded.
        updateIndexStatus(ukey, "1")
    End Sub

    '----------Floor building----------
    Private Sub tscFLocation_SelectionChangeCommitted(ByVal s As System.Object, ByVal e As System.EventArgs)
        ' Loads floors for the chosen location; the ?. operator yields Nothing when loadFloor
        ' fails, and the grid then keeps its previous rows.
        Dim dtFloor2 As DataTable = loadFloor(tscFLocation.ComboBox.SelectedValue)?.Copy
        If dtFloor2 Is Nothing Then Exit Sub
        ' Merging into a new typed table lets grid rows be cast to InvFloorRow in the click and
        ' delete handlers.
        dtFloor = New DsInv.InvFloorDataTable
        If dtFloor2.Rows.Count > 0 Then
            dtFloor.Merge(dtFloor2)
        End If
        dgvFloor.DataSource = dtFloor
        ' Rows start unchecked after a reload, so the select-all header is cleared to match.
        fHeader.CheckState = False
    End Sub

    Private Sub tsbFAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbFAdd.Click
        ' The add dialog receives the location id, and the grid reloads only when it returns OK.
        Dim frm As New FrmInvFloor(tscFLocation.ComboBox.SelectedValue)
        If frm.ShowDialog = DialogResult.OK Then
            MessageBox.Show(getMessage("บันทึกเรียบร้อยแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            tscFLocation_SelectionChangeCommitted(Nothing, EventArgs.Empty)
        End If
    End Sub

    Private Sub tsbFDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbFDel.Click
        Dim msg As String
        ' EndEdit commits a pending checkbox edit, so the most recent click is counted in the
        ' selection below.
        dgvFloor.EndEdit()
        ' CBool on an empty cell value gives False, so rows never touched count as unchecked.
        Dim rows As IEnumerable(Of DataGridViewRow) = From dgvRow As DataGridViewRow In dgvFloor.Rows()
                                                      Where CBool(dgvRow.Cells(ColFChk.Name).Value)

        Dim items As IEnumerable(Of String) = From dgvRow As DataGridViewRow In rows
                                              Select CType(CType(dgvRow.DataBoundItem, DataRowView).Row, DsInv.InvFloorRow).FloorID
        ' items is a deferred query, so each Count or ToArray walks the grid again.
        If items.Count = 0 Then
            MessageBox.Show(getMessage("กรุณาเลือกรายการที่ต้องการลบ"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        Else
            msg = ""
            msg &= getMessage("การลบข้อมูลพื้นที่ห้องสมุดจำเป็นต้องลบ vbCrLf - ข้อมูลตู้หนังสือ vbCrLf - ข้อมูลชั้นวางหนังสือ") + vbCrLf
            msg &= getMessage("ท่านต้องการลบข้อมูลพื้นที่ห้องสมุดจำนวน {0} รายการ ใช่หรือไม่", items.Count)
            If MessageBox.Show(msg, "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                ' Runs the cascading soft delete, then reloads from the database rather than
                ' removing rows locally.
                deleteFloor(items.ToArray)
                tscFLocation_SelectionChangeCommitted(Nothing, EventArgs.Empty)
            End If
        End If
    End Sub

    Private Sub dgvFloor_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvFloor.CellClick
        ' Clicks on header cells report index -1 and are ignored.
        If e.RowIndex = -1 OrElse e.ColumnIndex = -1 Then
            Exit Sub
        Else
            Dim msg As String
            ' The row comes from CurrentRow; a click makes the clicked row current, and
            ' double-click relies on this too.
            Dim r As DsInv.InvFloorRow = CType(CType(dgvFloor.CurrentRow.DataBoundItem, DataRowView).Row, DsInv.InvFloorRow)
            Dim colName As String = dgvFloor.Columns(e.ColumnIndex).Name
            If colName = ColFEdit.Name Then
                Dim frm As New FrmInvFloor(tscFLocation.ComboBox.SelectedValue, r.FloorID)
                If frm.ShowDialog = DialogResult.OK Then
                    MessageBox.Show(getMessage("บันทึกเรียบร้อยแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    tscFLocation_SelectionChangeCommitted(Nothing, EventArgs.Empty)
                End If

            ElseIf colName = ColFDel.Name Then
                msg = ""
                msg &= getMessage("การลบข้อมูลพื้นที่ห้องสมุดจำเป็นต้องลบ vbCrLf - ข้อมูลตู้หนังสือ vbCrLf - ข้อมูลชั้นวางหนังสือ") + vbCrLf
                msg &= getMessage("ท่านต้องการลบข้อมูลพื้นที่ห้องสมุด ""{0}"" ใช่หรือไม่", r.FloorName)
                If MessageBox.Show(msg, "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    deleteFloor(New String() {r.FloorID})
                    tscFLocation_SelectionChangeCommitted(Nothing, EventArgs.Empty)
                End If

            ElseIf colName = ColFNext.Name Then
                ' The case tab is moved to the same location and its floor combo is reloaded
                ' before the floor is selected, because SelectedValue can only find an id that is
                ' already in the bound list.
                tscCLocation.ComboBox.SelectedValue = tscFLocation.ComboBox.SelectedValue
                tscCLocation_SelectionChangeCommitted(Nothing, EventArgs.Empty)
                tscCFloor.ComboBox.SelectedValue = r.FloorID
                tscCFloor_SelectionChangeCommitted(Nothing, EventArgs.Empty)

                ' Switches to the next remaining tab page, which is the case tab.
                Me.TabControl1.SelectedIndex += 1
            End If
        End If
    End Sub

    Private Sub dgvFloor_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvFloor.CellDoubleClick
        ' Double-click is routed as a click on the edit column of the same row, so it always opens
        ' the edit dialog.
        dgvFloor_CellClick(Nothing, New DataGridViewCellEventArgs(ColFEdit.Index, e.RowIndex))
    End Sub
    '----------End Floor building----------

    '----------Case building----------
    Private Sub tscCLocation_SelectionChangeCommitted(ByVal s As System.Object, ByVal e As System.EventArgs)
        ' Loads floors into the case tab's floor combo; an empty result clears the case grid,
        ' while a non-empty one loads cases for the first floor.
        Dim dtFloor As DataTable = loadFloor(tscCLocation.ComboBox.SelectedValue)?.Copy
        If dtFloor Is Nothing Then Exit Sub
        tscCFloor.ComboBox.DisplayMember = "floorname"
        tscCFloor.ComboBox.ValueMember = "floorid"
        tscCFloor.ComboBox.DataSource = dtFloor
        If dtFloor.Rows.Count > 0 Then
            tscCFloor_SelectionChangeCommitted(Nothing, EventArgs.Empty)
        Else
            dgvCase.DataSource = Nothing
        End If
    End Sub
    Private Sub tscCFloor_SelectionChangeCommitted(ByVal s As System.Object, ByVal e As System.EventArgs)
        ' Same pattern as the floor reload: Nothing keeps the old grid, and otherwise a fresh
        ' typed table is bound and the header is cleared.
        Dim dtCase2 As DataTable = loadCase(tscCFloor.ComboBox.SelectedValue)?.Copy
        If dtCase2 Is Nothing Then Exit Sub
        dtCase = New DsInv.InvCaseDataTable
        If dtCase2.Rows.Count > 0 Then
            dtCase.Merge(dtCase2)
        End If
        dgvCase.DataSource = dtCase
        cHeader.CheckState = False
    End Sub
    Private Sub dgvCase_DataBindingComplete(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles dgvCase.DataBindingComplete
        ' After every bind, the map column shows an incomplete icon for cases with an empty
        ' MapPath and a complete icon otherwise.
        For Each dgvRow As DataGridViewRow In dgvCase.Rows
            Dim c As DsInv.InvCaseRow = CType(CType(dgvRow.DataBoundItem, DataRowView).Row, DsInv.InvCaseRow)
            If c.MapPath = "" Then
                dgvRow.Cells(ColCMap.Name).Value = My.Resources.Incomplete16
            Else
                dgvRow.Cells(ColCMap.Name).Value = My.Resources.Complete16
            End If
            c = Nothing
        Next
    End Sub

    Private Sub tsbCAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbCAdd.Click
        ' A new case is created under the floor selected in the case tab's floor combo.
        Dim frm As New FrmInvCase(tscCFloor.ComboBox.SelectedValue)
        If frm.ShowDialog = DialogResult.OK Then
            MessageBox.Show(getMessage("บันทึกเรียบร้อยแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            tscCFloor_SelectionChangeCommitted(Nothing, EventArgs.Empty)
        End If
    End Sub

    Private Sub tsbCDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbCDel.Click
        Dim msg As String
        ' Commits the last checkbox edit before the checked rows are read.
        dgvCase.EndEdit()
        Dim rows As IEnumerable(Of DataGridViewRow) = From dgvRow As DataGridViewRow In dgvCase.Rows()
                                                      Where CBool(dgvRow.Cells(ColCChk.Name).Value)

        Dim items As IEnumerable(Of String) = From dgvRow As DataGridViewRow In rows
                                              Select CType(CType(dgvRow.DataBoundItem, DataRowView).Row, DsInv.InvCaseRow).InvbcID
        If items.Count = 0 Then
            MessageBox.Show(getMessage("กรุณาเลือกรายการที่ต้องการลบ"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        Else
            msg = ""
            msg &= getMessage("การลบข้อมูลตู้หนังสือจำเป็นต้องลบ vbCrLf - ข้อมูลชั้นวางหนังสือ") + vbCrLf
            msg &= getMessage("ท่านต้องการลบรายการจำนวน {0} รายการ ใช่หรือไม่", items.Count)
            If MessageBox.Show(msg, "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                ' Deletes the cases and their active shelves, then reloads the case list for the
                ' same floor.
                deleteCase(items.ToArray)
                tscCFloor_SelectionChangeCommitted(Nothing, EventArgs.Empty)
            End If
        End If
    End Sub

    Private Sub dgvCase_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvCase.CellClick
        ' Header clicks (index -1) are skipped; the remaining branches act on the column name.
        If e.RowIndex = -1 OrElse e.ColumnIndex = -1 Then
            Exit Sub
        Else
            Dim msg As String
            Dim r As DsInv.InvCaseRow = CType(CType(dgvCase.CurrentRow.DataBoundItem, DataRowView).Row, DsInv.InvCaseRow)
            Dim colName As String = dgvCase.Columns(e.ColumnIndex).Name
            If colName = ColCEdit.Name Then
                Dim frm As New FrmInvCase(tscCFloor.ComboBox.SelectedValue, r.InvbcID)
                If frm.ShowDialog = DialogResult.OK Then
                    MessageBox.Show(getMessage("บันทึกเรียบร้อยแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    tscCFloor_SelectionChangeCommitted(Nothing, EventArgs.Empty)
                End If
            ElseIf colName = ColCDel.Name Then
                msg = ""
                msg &= getMessage("การลบข้อมูลตู้หนังสือจำเป็นต้องลบ vbCrLf - ข้อมูลชั้นวางหนังสือ") + vbCrLf
                msg &= getMessage("ท่านต้องการลบข้อมูลตู้หนังสือ ""{0}"" ใช่หรือไม่", r.InvbcName)
                If MessageBox.Show(msg, "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    deleteCase(New String() {r.InvbcID})
                    tscCFloor_SelectionChangeCommitted(Nothing, EventArgs.Empty)
                End If
            ElseIf colName = ColCQR.Name Then
                ' The QR code encodes the "BookShelf" parameter followed by ?CID= and the case id.
                Dim url As String = Parameters.getParam("BookShelf") & "?CID=" & r.InvbcID
                Dim frm As New FrmInvQRCode(url)
                frm.ShowDialog()
            ElseIf colName = ColCNext.Name Then
                ' Drives the shelf tab down the chain in order, location, then floor, then case,
                ' each handler filling the next combo before its value is set.
                tscSLocation.ComboBox.SelectedValue = tscCLocation.ComboBox.SelectedValue
                tscSLocation_SelectionChangeCommitted(Nothing, EventArgs.Empty)
                tscSFloor.ComboBox.SelectedValue = r.FloorID
                tscSFloor_SelectionChangeCommitted(Nothing, EventArgs.Empty)
                tscSCase.ComboBox.SelectedValue = r.InvbcID
                tscSCase_SelectionChangeCommitted(Nothing, EventArgs.Empty)

                ' Moves on to the shelf tab.
                Me.TabControl1.SelectedIndex += 1
            End If
        End If
    End Sub

    Private Sub dgvCase_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvCase.CellDoubleClick
        ' Double-click opens the case edit dialog for the clicked row.
        dgvCase_CellClick(Nothing, New DataGridViewCellEventArgs(ColCEdit.Index, e.RowIndex))
    End Sub
    '----------End Case building----------

    '----------Shelf building----------
    Private Sub tscSLocation_SelectionChangeCommitted(ByVal s As System.Object, ByVal e As System.EventArgs)
        ' Location change on the shelf tab reloads its floor combo; an empty result clears the
        ' shelf grid.
        Dim dtFloor As DataTable = loadFloor(tscSLocation.ComboBox.SelectedValue)?.Copy
        If dtFloor Is Nothing Then Exit Sub
        tscSFloor.ComboBox.DisplayMember = "floorname"
        tscSFloor.ComboBox.ValueMember = "floorid"
        tscSFloor.ComboBox.DataSource = dtFloor
        If dtFloor.Rows.Count > 0 Then
            tscSFloor_SelectionChangeCommitted(Nothing, EventArgs.Empty)
        Else
            dgvShelf.DataSource = Nothing
        End If
    End Sub
    Private Sub tscSFloor_SelectionChangeCommitted(ByVal s As System.Object, ByVal e As System.EventArgs)
        ' A floor change reloads the case combo and cascades to the first case's shelves, or
        ' clears the shelf grid when the floor has no cases.
        Dim dtCase As DataTable = loadCase(tscSFloor.ComboBox.SelectedValue)?.Copy
        If dtCase Is Nothing Then Exit Sub
        tscSCase.ComboBox.DisplayMember = "invbcname"
        tscSCase.ComboBox.ValueMember = "invbcid"
        tscSCase.ComboBox.DataSource = dtCase
        If dtCase.Rows.Count > 0 Then
            tscSCase_SelectionChangeCommitted(Nothing, EventArgs.Empty)
        Else
            dgvShelf.DataSource = Nothing
        End If
    End Sub
    Private Sub tscSCase_SelectionChangeCommitted(ByVal s As System.Object, ByVal e As System.EventArgs)
        ' Loads the selected case's shelves and joins the unit and copy parts into the displayed
        ' call numbers before binding.
        Dim dt As DataTable = loadShelf(tscSCase.ComboBox.SelectedValue)?.Copy
        If dt Is Nothing Then Exit Sub
        dtShelf = New DsInv.InvShelfDataTable

        ' The joining follows the same rule as loadNoIndex: a part starting with a digit gets the
        ' literal prefix, and any other part is added after a space.
        If dt.Rows.Count > 0 Then
            For Each r As DataRow In dt.Rows
                If r("initunit").ToString <> "" Then
                    If IsNumeric(r("initunit").ToString.First) Then
                        r("callnostart") = r("callnostart").ToString & " ล." & r("initunit").ToString
                    Else
                        r("callnostart") = r("callnostart").ToString & " " & r("initunit").ToString
                    End If
                End If

                If r("initcopy").ToString <> "" Then
                    If IsNumeric(r("initcopy").ToString.First) Then
                        r("callnostart") = r("callnostart").ToString & " ฉ." & r("initcopy").ToString
                    Else
                        r("callnostart") = r("callnostart").ToString & " " & r("initcopy").ToString
                    End If
                End If

                If r("endunit").ToString <> "" Then
                    If IsNumeric(r("endunit").ToString.First) Then
                        r("callnoend") = r("callnoend").ToString & " ล." & r("endunit").ToString
                    Else
                        r("callnoend") = r("callnoend").ToString & " " & r("endunit").ToString
                    End If
                End If

                If r("endcopy").ToString <> "" Then
                    If IsNumeric(r("endcopy").ToString.First) Then
                        r("callnoend") = r("callnoend").ToString & " ฉ." & r("endcopy").ToString
                    Else
                        r("callnoend") = r("callnoend").ToString & " " & r("endcopy").ToString
                    End If
                End If
            Next
            ' The edited call-number text goes into the typed table; the database values are not
            ' changed.
            dtShelf.Merge(dt)
        End If
        dgvShelf.DataSource = dtShelf
        sHeader.CheckState = False
    End Sub
    Private Sub dgvShelf_DataBindingComplete(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles dgvShelf.DataBindingComplete
        ' Each shelf row shows an incomplete icon when IndexStatus is 0 and a complete icon for
        ' any other status.
        For Each dgvRow As DataGridViewRow In dgvShelf.Rows
            Dim p As DsInv.InvShelfRow = CType(CType(dgvRow.DataBoundItem, DataRowView).Row, DsInv.InvShelfRow)
            If p.IndexStatus = 0 Then
                dgvRow.Cells(ColSIndex.Name).Value = My.Resources.Incomplete16
            Else
                dgvRow.Cells(ColSIndex.Name).Value = My.Resources.Complete16
            End If
            p = Nothing
        Next
    End Sub

    Private Sub tsbSAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSAdd.Click
        ' The shelf list reloads after the dialog closes, whatever its result.
        Dim frm As New FrmInvShelf(tscSCase.ComboBox.SelectedValue)
        frm.ShowDialog()
        tscSCase_SelectionChangeCommitted(Nothing, EventArgs.Empty)
    End Sub

    Private Sub tsbSDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSDel.Click
        ' Commits any pending checkbox edit so the selection is current.
        dgvShelf.EndEdit()
        Dim rows As IEnumerable(Of DataGridViewRow) = From dgvRow As DataGridViewRow In dgvShelf.Rows()
                                                      Where CBool(dgvRow.Cells(ColSChk.Name).Value)

        Dim items As IEnumerable(Of String) = From dgvRow As DataGridViewRow In rows
                                              Select CType(CType(dgvRow.DataBoundItem, DataRowView).Row, DsInv.InvShelfRow).ShelfID
        If items.Count = 0 Then
            MessageBox.Show(getMessage("กรุณาเลือกรายการที่ต้องการลบ"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        Else
            ' Shelves have no children, so the confirmation only asks for the count.
            If MessageBox.Show(getMessage("ท่านต้องการลบรายการจำนวน {0} รายการ ใช่หรือไม่", items.Count), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                deleteShelf(items.ToArray)
                tscSCase_SelectionChangeCommitted(Nothing, EventArgs.Empty)
            End If
        End If
    End Sub

    Private Sub dgvShelf_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvShelf.CellClick
        If e.RowIndex = -1 OrElse e.ColumnIndex = -1 Then
            Exit Sub
        Else
            ' The row is taken from e.RowIndex rather than CurrentRow.
            Dim r As DsInv.InvShelfRow = CType(CType(dgvShelf.Rows(e.RowIndex).DataBoundItem, DataRowView).Row, DsInv.InvShelfRow)
            Dim colName As String = dgvShelf.Columns(e.ColumnIndex).Name
            If colName = ColSEdit.Name Then
                Dim frm As New FrmInvShelf(tscSCase.ComboBox.SelectedValue, r.ShelfID)
                ' Reloads only when the edit dialog returns OK, without a confirmation message.
                If frm.ShowDialog = DialogResult.OK Then
                    tscSCase_SelectionChangeCommitted(Nothing, EventArgs.Empty)
                End If

            ElseIf colName = ColSDel.Name Then
                If MessageBox.Show(getMessage("ท่านต้องการลบชั้นวางหนังสือ ""{0}"" ใช่หรือไม่", r.ShelfName), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    deleteShelf(New String() {r.ShelfID})
                    tscSCase_SelectionChangeCommitted(Nothing, EventArgs.Empty)
                End If
            ElseIf colName = ColSQR.Name Then
                ' The shelf QR code uses the same base parameter with ?SID= and the shelf id.
                Dim url As String = Parameters.getParam("BookShelf") & "?SID=" & r.ShelfID
                Dim frm As New FrmInvQRCode(url)
                frm.ShowDialog()

            ElseIf colName = ColSItem.Name Then
                ' Opens the item grid for this shelf.
                Dim frm As New FrmInvItemGrid(r.ShelfID)
                frm.ShowDialog()
            End If
        End If
    End Sub

    Private Sub dgvShelf_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvShelf.CellDoubleClick
        ' Double-click is routed to the edit column of the clicked row.
        dgvShelf_CellClick(Nothing, New DataGridViewCellEventArgs(ColSEdit.Index, e.RowIndex))
    End Sub
    '----------End Shelf building----------

    '----------Index----------
    Private Sub tsbStartIndex_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbStartIndex.Click
        ' Stops any pending reload timer before indexing starts, so a timed reload does not run
        ' while the worker is busy.
        Timer1.Stop()
        tslIndexNote.Text = "กำลังดำเนินการ ..."
        ' The worker runs addBibIndex off the UI thread; RunWorkerCompleted follows on the UI
        ' thread.
        bgwAddIndex.RunWorkerAsync()
    End Sub

    Private Sub bgwAddIndex_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgwAddIndex.DoWork
        ' Only shelves still at IndexStatus 0 are queued; rows already at 1 are skipped, so they
        ' are not merged again.
        Dim result As System.Data.EnumerableRowCollection(Of DsInv.InvIndexRow) = dtIndex.Where(Function(o) o.IndexStatus = 0)
        If Not result Is Nothing Then
            ' Rows that share a ukey each call addBibIndex, repeating the same merge for that
            ' ukey.
            For Each r As DsInv.InvIndexRow In result
                'Add BibIndex
                addBibIndex(r.Ukey)
            Next
        End If
    End Sub

    Private Sub bgwAddIndex_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgwAddIndex.RunWorkerCompleted
        Try
            ' The service URL comes from the "ServiceIndexSolrUrl" parameter each time, so a
            ' changed setting takes effect on the next run.
            Dim strURL As String = Parameters.getParam("ServiceIndexSolrUrl")
            Dim ws As New IndexSolr.Service
            ws.Url = strURL
            ' The index process is started asynchronously and not awaited; only exceptions raised
            ' while setting up the call are shown.
            ws.IndexProcessAsync()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

        tslIndexNote.Text = "* การปรับปรุงดัชนีสืบค้นอาจใช้เวลานาน คุณสามารถปิดโปรแกรมหรือหน้านี้ได้"
        ' After the queue is written, the reload worker is started to refresh the index view.
        bgwLoadData.RunWorkerAsync()
    End Sub
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' The timer acts as a one-shot delay: it stops itself on its first tick.
        Timer1.Stop()
    End Sub
    '----------End Index----------

    '----------Load|Check Index Data----------
    Private Sub bgwLoadData_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgwLoadData.DoWork
    End Sub

    Private Sub bgwLoadData_ProgressChanged(ByVal sender As System.Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles bgwLoadData.ProgressChanged
        ' Only a progress report of 1 refreshes the index UI from dtIndex; other values are
        ' ignored.
        If e.ProgressPercentage = 1 Then
            If dtIndex.Rows.Count = 0 Then
                tslIndexNote.Text = ""
                tsbStartIndex.Enabled = False
                dgvIndex.DataSource = Nothing
            Else
                tslIndexNote.Text = "* การปรับปรุงดัชนีสืบค้นอาจใช้เวลานาน คุณสามารถปิดโปรแกรมหรือหน้านี้ได้"
                ' The start button is enabled only while some shelf is still at IndexStatus 0.
                If dtIndex.Any(Function(o) o.IndexStatus = 0) Then
                    tsbStartIndex.Enabled = True
                Else
                    tsbStartIndex.Enabled = False
                End If

                totalRec = dtIndex.Rows.Count
                ' For example, 65 rows at 30 per page gives Ceiling(2.17) = 3 pages.
                pageMax = Math.Ceiling(totalRec / perPage)
                If pageMax = 0 Then pageMax = 1
                tslAllPage.Text = "/ " & pageMax.ToString("#,##0")
                NavigatePage()
            End If
        End If
    End Sub

    Private Sub bgwLoadData_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgwLoadData.RunWorkerCompleted
        ' The worker's result is taken as a DateTime tick count; it and Now are both converted to
        ' milliseconds, so their difference is the elapsed time since that moment.
        Dim tik As Double = CLng(e.Result) / TimeSpan.TicksPerMillisecond
        Dim tikNow As Double = Now.Ticks / TimeSpan.TicksPerMillisecond

        ' Reloads are spaced at least a minute apart: 15,000 ms elapsed sets a 45,000 ms timer,
        ' while 60,000 ms or more restarts the worker at once.
        If tikNow - tik < 60000 Then
            Timer1.Interval = 60000 - CInt(tikNow - tik)
            Timer1.Start()
        Else
            bgwLoadData.RunWorkerAsync()
        End If
    End Sub
    '----------End Load|Check Index Data----------

    '----------Navigate----------
    Private Sub NavigatePage()
        ' Clamps only the upper bound; the lower bound is kept by the callers.
        If pageMax < pageNo Then pageNo = pageMax
        tstPageNo.Text = pageNo.ToString("#,##0")
        ' Navigation buttons are enabled only when there is a page in that direction, which keeps
        ' Prev from going below 1.
        tsbFirst.Enabled = pageNo > 1
        tsbPrev.Enabled = pageNo > 1
        tsbNext.Enabled = pageNo < pageMax
        tsbLast.Enabled = pageNo < pageMax
        ' Page 3 at 30 per page skips 60 rows; with 65 rows, it shows rows 61 to 65.
        Dim iSkip As Integer = (pageNo - 1) * perPage
        ' BindingSource1 gets a lazy Skip/Take sequence over dtIndex, so it reflects the table as
        ' it is when enumerated.
        BindingSource1.DataSource = dtIndex.Skip(iSkip).Take(perPage)
    End Sub

    Private Sub tstPageNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tstPageNo.KeyUp
        ' The typed page applies only when Enter is pressed.
        If e.KeyCode = Keys.Enter Then
            Dim page As Integer
            ' NumberStyles.Number accepts group separators, so text shown as "1,000" parses back;
            ' Nothing as provider uses the current culture.
            If Integer.TryParse(tstPageNo.Text, Globalization.NumberStyles.Number, Nothing, page) Then
                If pageNo <> page Then
                    ' Values below 1 become 1, and values above pageMax are clamped in
                    ' NavigatePage; for example, 99 with 3 pages shows page 3.
                    pageNo = Math.Max(1, page)
                    NavigatePage()
                End If
            Else
                tstPageNo.Text = pageNo.ToString("#,##0")
            End If
        End If
    End Sub

    Private Sub Navigate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbFirst.Click, tsbPrev.Click, tsbNext.Click, tsbLast.Click
        ' Select Case True runs the first case whose test is true, matching the sender to the
        ' clicked button.
        Select Case True
            Case sender Is tsbFirst
                pageNo = 1
            Case sender Is tsbPrev
                pageNo -= 1
            Case sender Is tsbNext
                pageNo += 1
            Case sender Is tsbLast
                pageNo = pageMax
        End Select
        NavigatePage()
    End Sub
    '----------End Navigate----------
    Private Sub dgvIndex_RowPrePaint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles dgvIndex.RowPrePaint
        ' The number shown is the row's position across all pages, (pageNo - 1) * perPage +
        ' RowIndex + 1; row 0 on page 2 shows 31. The cell is written only when its value differs,
        ' so repaints don't keep reassigning it.
        If CStr(dgvIndex.Rows(e.RowIndex).Cells(ColNo.Name).Value) <> ((pageNo - 1) * perPage + e.RowIndex + 1).ToString("#,##0") Then dgvIndex.Rows(e.RowIndex).Cells(ColNo.Name).Value = ((pageNo - 1) * perPage + e.RowIndex + 1).ToString("#,##0")
    End Sub
End Class
