' Shows one bookcase as a clickable grid of shelf cells and lets the user define or change the
' call-number range each shelf holds. The constructor loads the case details and builds the grid
' from the database, then may preselect one shelf. Clicking a cell copies that shelf's cached
' values into the edit boxes and remembers the cell in actButton. Saving runs updateShelf, which
' validates the range and rejects overlaps with other active shelves of the case and duplicate
' names. It then writes the shelf, a history row and the item-to-shelf assignments in one
' transaction, and the modified flag decides the dialog result when the form closes.
Imports System.Text.RegularExpressions
Imports Oracle.ManagedDataAccess.Client

Public Class FrmInvShelf
    ''' <summary>
    ''' Second part of every error code shown to the user. Codes read form.method.step, so
    ''' caseInfo's first error shows as 01.4.1.1.
    ''' </summary>
    Private Const formID As Int32 = 4

    ''' <summary>
    ''' Bookcase id this form edits. It is fixed at construction, bound into every query, and used
    ''' as the prefix of new shelf ids.
    ''' </summary>
    Private _caseid As String = ""
    ''' <summary>
    ''' Shared scratch buffer for SQL text. Each method overwrites it before use, so its content
    ''' only holds right after it is built.
    ''' </summary>
    Private strSQL As String = ""
    ''' <summary>
    ''' Cell the user last clicked. updateShelf saves into it and refuses to run while it is
    ''' Nothing.
    ''' </summary>
    Private actButton As ShelfButton = Nothing
    ''' <summary>
    ''' Set after any successful save and read on closing to return OK to the caller.
    ''' </summary>
    Private modified As Boolean = False

    ''' <summary>
    ''' Passes an empty shelf id, so a cell is preselected only if its Shelf equals the empty
    ''' string.
    ''' </summary>
    Public Sub New(ByVal caseid As String)
        Me.New(caseid, "")
    End Sub

    Public Sub New(ByVal caseid As String, ByVal shelfid As String)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        _caseid = caseid
        ' The info boxes are filled first. buildCase must run before the search below, because the
        ' buttons it looks for are created there.
        caseInfo(caseid)
        buildCase(caseid)

        ' Only ShelfButton controls are considered, and reserved cells have already been removed
        ' from the panel.
        Dim btn As Control = tlpCase.Controls.Cast(Of Control).FirstOrDefault(Function(o) TypeOf o Is ShelfButton AndAlso DirectCast(o, ShelfButton).Shelf = shelfid)
        If btn IsNot Nothing Then
            ' A thicker border marks the preselected cell, and the click handler loads its values
            ' into the edit boxes as if the user had clicked it.
            DirectCast(btn, ShelfButton).FlatAppearance.BorderSize = 2
            shelf_Click(btn, EventArgs.Empty)
        End If
    End Sub

    ''' <summary>
    ''' Fills the read-only description boxes from one row. The location name prefers
    ''' locationnamethai and falls back to locationnameeng through nvl. Item class, collection and
    ''' language are outer joins, so a case missing any of them still returns a row with those boxes
    ''' left empty.
    ''' </summary>
    Private Sub caseInfo(ByVal caseid As String)
        strSQL = "select nvl(a.locationnamethai, a.locationnameeng) locationname, b.floorname "
        strSQL &= ", c.invbcname, a.locationid, c.itemclassid, c.collectionid, language, e.collectionname "
        strSQL &= ", d.itemclassname, langcode||' - '||langnameeng  langname "
        strSQL &= "from lib_location a join lib_invfloor b on a.locationid=b.locationid "
        strSQL &= "join lib_invbookcase c on b.floorid=c.floorid left join lib_itemclass d on c.itemclassid=d.itemclassid "
        strSQL &= "left join lib_collection e on c.collectionid=e.collectionid left join lib_language f on c.language=f.langcode "
        strSQL &= "where c.invbcid=:invbcid "

        Dim dbExecute As New BelsaVik.Database.DbExecute
        ' GetRows returns Nothing on failure, and the text from GetError decides whether a message
        ' is shown.
        Dim tb As DataTable = dbExecute.GetRows(strSQL, New BelsaVik.Database.SQLParam(":invbcid", caseid, OracleDbType.Varchar2, 100))
        If tb Is Nothing Then
            Dim strError As String = dbExecute.GetError
            If strError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 1, "1") & vbCrLf & strError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return
            End If
        ElseIf tb.Rows.Count = 0 Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 1, "2") & vbCrLf & getMessage("ไม่พบข้อมูล"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If

        With tb.Rows(0)
            txtLocation.Text = .Item("locationname").ToString
            txtFloor.Text = .Item("floorname").ToString
            txtCase.Text = .Item("invbcname").ToString
            txtItemClass.Text = .Item("itemclassname").ToString
            txtCollection.Text = .Item("collectionname").ToString
            txtLanguage.Text = .Item("langname").ToString
        End With
    End Sub

    ''' <summary>
    ''' Builds the grid of ShelfButton cells sized from the case's caserow and casecol, then removes
    ''' reserved cells and binds saved shelves to their cells. Layout is suspended during the
    ''' rebuild so the panel lays out once at the end.
    ''' </summary>
    Private Sub buildCase(ByVal caseid As String)
        strSQL = "select caserow, casecol from lib_invbookcase where invbcid=:invbcid "
        Dim dbExecute As New BelsaVik.Database.DbExecute
        Dim tb As DataTable = dbExecute.GetRows(strSQL, New BelsaVik.Database.SQLParam(":invbcid", caseid, OracleDbType.Varchar2, 100))
        If tb Is Nothing Then
            Dim strError As String = dbExecute.GetError
            If strError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 2, "1") & vbCrLf & strError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
            Return
        ElseIf tb.Rows.Count = 0 Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 2, "2") & vbCrLf & getMessage("ไม่มีการกำหนดขนาดของตู้หนังสือ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If

        ' The values convert implicitly to Integer, so both columns must hold numbers.
        Dim countRow As Integer = tb.Rows(0).Item("caserow")
        Dim countCol As Integer = tb.Rows(0).Item("casecol")

        tlpCase.SuspendLayout()
        tlpCase.ColumnStyles.Clear()
        tlpCase.RowStyles.Clear()

        ' Each column but the last gets a fixed width of an equal share. For a panel 600 wide with
        ' 4 columns, three columns of 150 are added, and a final percent column takes whatever
        ' width is left, absorbing rounding.
        Dim coll As Single = tlpCase.Width / countCol
        For i As Integer = 1 To countCol - 1
            tlpCase.ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, coll))
            tlpCase.ColumnCount += 1
        Next
        tlpCase.ColumnStyles.Add(New ColumnStyle(SizeType.Percent))

        ' Rows follow the same scheme as columns: countRow - 1 fixed heights and one percent row
        ' at the end.
        Dim rowww As Single = tlpCase.Height / countRow
        For i As Integer = 1 To countRow - 1
            tlpCase.RowStyles.Add(New RowStyle(SizeType.Absolute, rowww))
            tlpCase.RowCount += 1
        Next
        tlpCase.RowStyles.Add(New RowStyle(SizeType.Percent))

        Dim btn As ShelfButton = Nothing
        ' One button is created for every cell, row by row. All of them share shelf_Click, which
        ' tells them apart through its sender.
        For i As Integer = 0 To countRow - 1
            For j As Integer = 0 To countCol - 1
                btn = New ShelfButton()
                AddHandler btn.Click, AddressOf shelf_Click
                tlpCase.Controls.Add(btn, j, i)
            Next
        Next

        ' Reserved cells store pointx as the column and pointy as the row, matching the
        ' column-first order of GetControlFromPosition. Their buttons are removed and disposed,
        ' leaving empty, unclickable cells.
        strSQL = "select pointx, pointy from lib_invbookcasereserved where invbcid=:invbcid "
        dbExecute = New BelsaVik.Database.DbExecute
        tb = dbExecute.GetRows(strSQL, New BelsaVik.Database.SQLParam(":invbcid", caseid, OracleDbType.Varchar2, 100))
        ' If this query fails, no cell is reserved and no message is shown.
        If tb IsNot Nothing Then
            Dim ctrl As Control = Nothing
            For Each row As DataRow In tb.Rows
                ctrl = tlpCase.GetControlFromPosition(row.Item("pointx"), row.Item("pointy"))
                If ctrl IsNot Nothing Then
                    tlpCase.Controls.Remove(ctrl)
                    ctrl.Dispose()
                End If
            Next
        End If

        ' Only active shelves with shelfstatus 1 are loaded. Each is matched to its cell by
        ' shelfcol and shelfrow, the same position updateShelf stores when it creates a shelf.
        strSQL = "select shelfid, shelfname, shelfrow, shelfcol, callnostart, callnoend, initunit, initcopy, endunit, endcopy "
        strSQL &= "from lib_invbookshelf where invbcid=:invbcid and shelfstatus=1 "
        dbExecute = New BelsaVik.Database.DbExecute
        tb = dbExecute.GetRows(strSQL, New BelsaVik.Database.SQLParam(":invbcid", caseid, OracleDbType.Varchar2, 100))
        If tb IsNot Nothing Then
            Dim ctrl As Control = Nothing
            For Each row As DataRow In tb.Rows
                ctrl = tlpCase.GetControlFromPosition(row.Item("shelfcol"), row.Item("shelfrow"))
                ' A shelf whose cell was reserved or lies outside the grid is skipped.
                If ctrl IsNot Nothing AndAlso TypeOf ctrl Is ShelfButton Then
                    With DirectCast(ctrl, ShelfButton)
                        .Shelf = row.Item("shelfid").ToString
                        .Title = row.Item("shelfname").ToString
                        .InitCallNo = row.Item("callnostart").ToString
                        .InitUnit = row.Item("initunit").ToString
                        .InitCopy = row.Item("initcopy").ToString
                        .EndCallNo = row.Item("callnoend").ToString
                        .EndUnit = row.Item("endunit").ToString
                        .EndCopy = row.Item("endcopy").ToString
                        ' The button shows the shelf name, and the other properties cache the
                        ' stored range so clicking the cell needs no further query.
                        .Text = row.Item("shelfname").ToString
                    End With
                End If
            Next
        End If

        ' Layout resumes without an immediate pass and is then forced once, so the new styles and
        ' all buttons are laid out together.
        tlpCase.ResumeLayout(False)
        tlpCase.PerformLayout()
    End Sub

    ''' <summary>
    ''' Validates and saves the selected cell's shelf and returns its shelf id. It returns an empty
    ''' string after any rejected input or failure, which btnSuccess_Click treats as nothing saved.
    ''' Checks run in this order before anything is written: required fields, start not after end, a
    ''' selected cell, overlap with other active shelves in the case, then name uniqueness.
    ''' </summary>
    Private Function updateShelf(ByVal shelfname As String, ByVal initcallno As String, ByVal initunit As String, ByVal initcopy As String _
                                 , ByVal endcallno As String, ByVal endunit As String, ByVal endcopy As String) As String
        ' The caller already trims, and trimming again keeps stored and compared text free of
        ' outer blanks whatever the caller passes.
        shelfname = shelfname.Trim
        initcallno = initcallno.Trim
        initunit = initunit.Trim
        initcopy = initcopy.Trim
        endcallno = endcallno.Trim
        endunit = endunit.Trim
        endcopy = endcopy.Trim
        If shelfname = "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 4, "1") & vbCrLf & getMessage("กรุณากรอกชื่อชั้นวางหนังสือ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return ""
        ElseIf initcallno = "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 4, "2") & vbCrLf & getMessage("กรุณากรอกเลขเรียกเริ่มต้น"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return ""
        ElseIf endcallno = "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 4, "3") & vbCrLf & getMessage("กรุณากรอกเลขเรียกสิ้นสุด"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return ""
        End If

        Dim initcallnosort As String = Nothing
        ' The sort key depends on the first character. A digit sends the call number to
        ' normalizedDC and anything else to NormalLC, so '005.1' and 'QA76' take different paths;
        ' unit and copy are normalized the same way for both.
        If IsNumeric(initcallno.First) Then
            initcallnosort = BelsaVik.CallNo.normalizedDC(initcallno)
        Else
            initcallnosort = NewCallNoSort.CallNoLC.NormalLC(initcallno, False).format
        End If
        Dim initunitsort As String = NewCallNoSort.CallNoLC.NormalUnit(initunit, False)
        Dim initcopysort As String = NewCallNoSort.CallNoLC.NormalCopy(initcopy, False)

        Dim endcallnostr As String = endcallno
        ' An end call number ending in a non-digit gets 9999 appended before its key is built, so
        ' 'QA76.A' is keyed as 'QA76.A9999'. The user's text is still saved unchanged as
        ' callnoend.
        If Regex.IsMatch(endcallnostr, "\D$") Then
            endcallnostr &= "9999"
        End If
        Dim endcallnosort As String = Nothing
        If IsNumeric(endcallnostr.First) Then
            endcallnosort = BelsaVik.CallNo.normalizedDC(endcallnostr)
        Else
            endcallnosort = NewCallNoSort.CallNoLC.NormalLC(endcallnostr, False).format
        End If
        Dim endunitsort As String = NewCallNoSort.CallNoLC.NormalUnit(endunit, False)
        Dim endcopysort As String = NewCallNoSort.CallNoLC.NormalCopy(endcopy, False)

        ' Start and end are compared as full keys of call number, unit and copy.
        If InvItemCompare(initcallnosort, initunitsort, initcopysort, endcallnosort, endunitsort, endcopysort) > 0 Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 4, "6") & vbCrLf & getMessage("เลขเรียกเริ่มต้นต้องน้อยกว่าหรือเท่ากับเลขเรียกสิ้นสุด"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return ""
        End If

        If actButton Is Nothing Then
            MessageBox.Show(getMessage("กรุณาเลือกรายการที่ต้องการแก้ไข"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return ""
        End If
        ' An empty Shelf means the cell has no stored shelf yet, so the save below inserts instead
        ' of updating.
        Dim ret As String = actButton.Shelf
        ' The cell position supplies shelfrow and shelfcol for a new shelf and the row and column
        ' digits of its id.
        Dim loc As TableLayoutPanelCellPosition = tlpCase.GetCellPosition(tlpCase.Controls.Cast(Of Control).FirstOrDefault(Function(o) o.Equals(actButton)))

        Dim strError As String = ""
        Dim dbExecute As New BelsaVik.Database.DbExecute
        ' Finds other active shelves of this case whose call-number range contains the new start
        ' key. The SQL compares call numbers only, so each hit is rechecked with unit and copy in
        ' InvItemCompare before it counts as an overlap.
        strSQL = "select shelfname, callnostartsort, unitstartsort, copystartsort, callnoendsort, unitendsort, copyendsort "
        strSQL &= "from lib_invbookshelf where invbcid=:invbcid and shelfid!=:shelfid "
        strSQL &= "and shelfstatus=1 and :callnosort between callnostartsort and callnoendsort "
        ' The shelf's own row is excluded by shelfid. A new shelf has an empty id, and Oracle
        ' treats an empty string as NULL, which would make the != test exclude every row; a single
        ' space is bound instead so all shelves are compared.
        Dim tb As DataTable = dbExecute.GetRows(strSQL, New BelsaVik.Database.SQLParam(":invbcid", _caseid, OracleDbType.Varchar2, 100) _
                            , New BelsaVik.Database.SQLParam(":shelfid", If(ret = "", " ", ret), OracleDbType.Varchar2, 100) _
                            , New BelsaVik.Database.SQLParam(":callnosort", initcallnosort, OracleDbType.Varchar2, 100))
        If tb IsNot Nothing AndAlso tb.Rows.Count > 0 Then
            For Each row As DataRow In tb.Rows
                ' An overlap means the start key is at least the other shelf's start and at most
                ' its end. An existing shelf starting at call number X unit 3 matches the SQL for
                ' a new start of X unit 1, but the first test is negative, so it is no conflict.
                If InvItemCompare(initcallnosort, initunitsort, initcopysort, row.Item("callnostartsort").ToString, row.Item("unitstartsort").ToString, row.Item("copystartsort").ToString) >= 0 Then
                    If InvItemCompare(initcallnosort, initunitsort, initcopysort, row.Item("callnoendsort").ToString, row.Item("unitendsort").ToString, row.Item("copyendsort").ToString) <= 0 Then
                        MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 4, "10") & vbCrLf & getMessage("เลขเรียกเริ่มต้นมีอยู่แล้วในชั้น ""{0}"" ", row.Item("shelfname").ToString), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Return ""
                    End If
                End If
            Next
        End If

        ' The same query, rerun with the end key, catches a new range whose end falls inside
        ' another shelf.
        tb = dbExecute.GetRows(strSQL, New BelsaVik.Database.SQLParam(":invbcid", _caseid, OracleDbType.Varchar2, 100) _
                            , New BelsaVik.Database.SQLParam(":shelfid", If(ret = "", " ", ret), OracleDbType.Varchar2, 100) _
                            , New BelsaVik.Database.SQLParam(":callnosort", endcallnosort, OracleDbType.Varchar2, 100))
        If tb IsNot Nothing AndAlso tb.Rows.Count > 0 Then
            For Each row As DataRow In tb.Rows
                If InvItemCompare(endcallnosort, endunitsort, endcopysort, row.Item("callnostartsort").ToString, row.Item("unitstartsort").ToString, row.Item("copystartsort").ToString) >= 0 Then
                    If InvItemCompare(endcallnosort, endunitsort, endcopysort, row.Item("callnoendsort").ToString, row.Item("unitendsort").ToString, row.Item("copyendsort").ToString) <= 0 Then
                        MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 4, "10") & vbCrLf & getMessage("เลขเรียกสิ้นสุดมีอยู่แล้วในชั้น ""{0}"" ", row.Item("shelfname").ToString), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Return ""
                    End If
                End If
            Next
        End If

        ' A shelf lying wholly inside the new range matches neither query above, so shelves whose
        ' start falls inside the new range are checked as well.
        strSQL = "select shelfname, callnostartsort, unitstartsort, copystartsort "
        strSQL &= "from lib_invbookshelf where invbcid=:invbcid and shelfid!=:shelfid "
        strSQL &= "and shelfstatus=1 and callnostartsort between :initsort and :endsort "
        tb = dbExecute.GetRows(strSQL, New BelsaVik.Database.SQLParam(":invbcid", _caseid, OracleDbType.Varchar2, 100) _
                            , New BelsaVik.Database.SQLParam(":shelfid", If(ret = "", " ", ret), OracleDbType.Varchar2, 100) _
                            , New BelsaVik.Database.SQLParam(":initsort", initcallnosort, OracleDbType.Varchar2, 100) _
                            , New BelsaVik.Database.SQLParam(":endsort", endcallnosort, OracleDbType.Varchar2, 100))
        If tb IsNot Nothing AndAlso tb.Rows.Count > 0 Then
            For Each row As DataRow In tb.Rows
                ' The rechecks use the other shelf's start with unit and copy, since the SQL
                ' compared only call numbers.
                If InvItemCompare(row.Item("callnostartsort").ToString, row.Item("unitstartsort").ToString, row.Item("copystartsort").ToString, initcallnosort, initunitsort, initcopysort) >= 0 _
                    AndAlso InvItemCompare(row.Item("callnostartsort").ToString, row.Item("unitstartsort").ToString, row.Item("copystartsort").ToString, endcallnosort, endunitsort, endcopysort) <= 0 Then
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 4, "10") & vbCrLf & getMessage("เลขเรียกสิ้นสุดมีอยู่แล้วในชั้น ""{0}"" ", row.Item("shelfname").ToString), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Return ""
                End If
            Next
        End If

        ' Names must be unique among active shelves of the case, with the edited shelf excluded.
        strSQL = "select count(shelfname) from lib_invbookshelf where invbcid=:invbcid and shelfname=:shelfname and shelfid!=:shelfid "
        strSQL &= "and shelfstatus=1 "
        Dim cc As Integer = dbExecute.ExecuteScalar(strSQL, New BelsaVik.Database.SQLParam(":invbcid", _caseid, OracleDbType.Varchar2, 100) _
                            , New BelsaVik.Database.SQLParam(":shelfname", shelfname, OracleDbType.Varchar2, 100) _
                            , New BelsaVik.Database.SQLParam(":shelfid", If(ret = "", " ", ret), OracleDbType.Varchar2, 100))
        ' A zero count is accepted only when GetError is empty, so a failed query is reported
        ' rather than taken as a free name.
        If cc = 0 Then
            strError = dbExecute.GetError
            If strError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 4, "11") & vbCrLf & strError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return ""
            End If
        Else
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 4, "12") & vbCrLf & getMessage("ชื่อชั้นวางหนังสือ ""{0}"" ไม่สามารถซ้ำได้", shelfname), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return ""
        End If

        Dim conn As OracleConnection = Nothing
        ' All writes below share one transaction: the shelf row, its history row, and the cleared
        ' and rebuilt item assignments. Any exception rolls everything back and makes the method
        ' return an empty string.
        If dbExecute.OpenConn(conn) Then
            Dim cmd As OracleCommand = dbExecute.Conn.CreateCommand
            Dim trans As OracleTransaction = dbExecute.Conn.BeginTransaction
            cmd.Transaction = trans
            Try
                strError = ""
                If ret = "" Then
                    ' A new id is the case id followed by the two-digit row and column, so case
                    ' 'BC01' at row 2, column 5 gives 'BC010205'. Each cell therefore maps to one
                    ' shelf id.
                    ret = _caseid & loc.Row.ToString("00") & loc.Column.ToString("00")
                    strSQL = "insert into lib_invbookshelf(shelfid, shelfname, callnostartsort, callnoendsort "
                    strSQL &= ", shelfstatus, invbcid, shelfrow, shelfcol, indexstatus "
                    strSQL &= ", callnostart, initunit, initcopy, callnoend, endunit, endcopy "
                    strSQL &= ", unitstartsort, copystartsort, unitendsort, copyendsort) "
                    strSQL &= "values(:shelfid, :shelfname, :callnostartsort, :callnoendsort "
                    strSQL &= ", :shelfstatus, :invbcid, :shelfrow, :shelfcol, :indexstatus "
                    strSQL &= ", :callnostart, :initunit, :initcopy, :callnoend, :endunit, :endcopy "
                    strSQL &= ", :unitstartsort, :copystartsort, :unitendsort, :copyendsort) "
                    cmd.CommandText = strSQL
                    cmd.Parameters.Clear()
                    ' The command does not set BindByName, so ODP.NET binds by position.
                    ' Parameters must be added in the same order as the placeholders, whatever
                    ' their names.
                    cmd.Parameters.Add(":shelfid", ret)
                    cmd.Parameters.Add(":shelfname", shelfname)
                    cmd.Parameters.Add(":callnostartsort", initcallnosort)
                    cmd.Parameters.Add(":callnoendsort", endcallnosort)
                    cmd.Parameters.Add(":shelfstatus", "1")
                    cmd.Parameters.Add(":invbcid", _caseid)
                    cmd.Parameters.Add(":shelfrow", loc.Row.ToString)
                    cmd.Parameters.Add(":shelfcol", loc.Column.ToString)
                    ' indexstatus is reset to 0 on both insert and update.
                    cmd.Parameters.Add(":indexstatus", "0")
                    cmd.Parameters.Add(":callnostart", initcallno)
                    cmd.Parameters.Add(":initunit", initunit)
                    cmd.Parameters.Add(":initcopy", initcopy)
                    cmd.Parameters.Add(":callnoend", endcallno)
                    cmd.Parameters.Add(":endunit", endunit)
                    cmd.Parameters.Add(":endcopy", endcopy)
                    cmd.Parameters.Add(":unitstartsort", initunitsort)
                    cmd.Parameters.Add(":copystartsort", initcopysort)
                    cmd.Parameters.Add(":unitendsort", endunitsort)
                    cmd.Parameters.Add(":copyendsort", endcopysort)
                    cmd.ExecuteNonQuery()

                    strSQL = "insert into lib_invbshistory(shelfid, actid, officerid) "
                    strSQL &= "values(:shelfid, :actid, :officerid)"
                    cmd.CommandText = strSQL
                    cmd.Parameters.Clear()
                    cmd.Parameters.Add(":shelfid", ret)
                    ' The insert branch logs action 4, and the update branch logs 5.
                    cmd.Parameters.Add(":actid", "4")
                    cmd.Parameters.Add(":officerid", BelsaVik.Member.Users.UserID)
                    cmd.ExecuteNonQuery()
                Else
                    strSQL = "update lib_invbookshelf set shelfname=:shelfname, callnostartsort=:callnostartsort "
                    strSQL &= ", callnoendsort=:callnoendsort, indexstatus=:indexstatus"
                    strSQL &= ", callnostart=:callnostart, initunit=:initunit, initcopy=:initcopy "
                    strSQL &= ", callnoend=:callnoend, endunit=:endunit, endcopy=:endcopy "
                    strSQL &= ", unitstartsort=:unitstartsort, copystartsort=:copystartsort, unitendsort=:unitendsort, copyendsort=:copyendsort "
                    strSQL &= "where shelfid=:shelfid "
                    cmd.CommandText = strSQL
                    cmd.Parameters.Clear()
                    cmd.Parameters.Add(":shelfname", shelfname)
                    cmd.Parameters.Add(":callnostartsort", initcallnosort)
                    cmd.Parameters.Add(":callnoendsort", endcallnosort)
                    cmd.Parameters.Add(":indexstatus", "0")
                    cmd.Parameters.Add(":callnostart", initcallno)
                    cmd.Parameters.Add(":initunit", initunit)
                    cmd.Parameters.Add(":initcopy", initcopy)
                    cmd.Parameters.Add(":callnoend", endcallno)
                    cmd.Parameters.Add(":endunit", endunit)
                    cmd.Parameters.Add(":endcopy", endcopy)
                    cmd.Parameters.Add(":unitstartsort", initunitsort)
                    cmd.Parameters.Add(":copystartsort", initcopysort)
                    cmd.Parameters.Add(":unitendsort", endunitsort)
                    cmd.Parameters.Add(":copyendsort", endcopysort)
                    cmd.Parameters.Add(":shelfid", ret)
                    cmd.ExecuteNonQuery()

                    strSQL = "insert into lib_invbshistory(shelfid, actid, officerid) "
                    strSQL &= "values(:shelfid, :actid, :officerid)"
                    cmd.CommandText = strSQL
                    cmd.Parameters.Clear()
                    cmd.Parameters.Add(":shelfid", ret)
                    cmd.Parameters.Add(":actid", "5")
                    cmd.Parameters.Add(":officerid", BelsaVik.Member.Users.UserID)
                    cmd.ExecuteNonQuery()
                End If

                ' Existing assignments to this shelf are removed first, so items outside the new
                ' range drop off before the range is applied again.
                strSQL = "delete lib_invitemonshelf where shelfid=:shelfid "
                cmd.CommandText = strSQL
                cmd.Parameters.Clear()
                cmd.Parameters.Add(":shelfid", ret)
                cmd.ExecuteNonQuery()

                ' Selects items whose call-number key lies between this shelf's start and end keys
                ' and whose location, item class and collection match the case and its floor. It
                ' keeps only items with controlstatus 1, a barcode other than '-', and a status
                ' whose bookshelfflag is 1.
                strSQL = "select a.itemid, a.itemstatusid, a.callnosort, a.unitsort, a.copysort "
                strSQL &= ", b.callnostartsort, b.unitstartsort, b.copystartsort, b.callnoendsort, b.unitendsort, b.copyendsort "
                strSQL &= "from lib_item a, lib_invbookshelf b, lib_invbookcase c, lib_invfloor d, lib_bibinfo e, lib_itemstatus f "
                strSQL &= "where shelfid=:shelfid and shelfstatus=1 and a.controlstatus=1 and a.barcode!='-' "
                strSQL &= "and a.callnosort between b.callnostartsort and b.callnoendsort "
                strSQL &= "and b.invbcid=c.invbcid and c.floorid=d.floorid and a.bibid=e.bibid "
                strSQL &= "and a.locationid=d.locationid and a.itemclassid=c.itemclassid and a.collectionid=c.collectionid "
                strSQL &= "and a.itemstatusid=f.itemstatusid and bookshelfflag=1 "
                Dim cmd2 As New OracleCommand(strSQL, dbExecute.Conn)
                cmd2.Parameters.Add(":shelfid", ret)
                Dim ds As New DataSet
                Dim da As New OracleDataAdapter(cmd2)
                da.Fill(ds)
                Dim inshelf As String = ""
                Dim tbl As List(Of DataRow) = ds.Tables(0).AsEnumerable.ToList
                ' The SQL range tests call numbers only, so these four removals trim boundary
                ' items by unit and copy. For a shelf starting at X unit 2, the first drops an
                ' item at X unit 1, and the last two do the same past the end key.
                tbl.RemoveAll(Function(o) o.Item("callnosort").ToString = o.Item("callnostartsort").ToString _
                                AndAlso StringComparer.OrdinalIgnoreCase.Compare(o.Item("unitsort").ToString, o.Item("unitstartsort").ToString) < 0)
                tbl.RemoveAll(Function(o) o.Item("callnosort").ToString = o.Item("callnostartsort").ToString _
                                AndAlso o.Item("unitsort").ToString = o.Item("unitstartsort").ToString _
                                AndAlso StringComparer.OrdinalIgnoreCase.Compare(o.Item("copysort").ToString, o.Item("copystartsort").ToString) < 0)
                tbl.RemoveAll(Function(o) o.Item("callnosort").ToString = o.Item("callnoendsort").ToString _
                                AndAlso StringComparer.OrdinalIgnoreCase.Compare(o.Item("unitsort").ToString, o.Item("unitendsort").ToString) > 0)
                tbl.RemoveAll(Function(o) o.Item("callnosort").ToString = o.Item("callnoendsort").ToString _
                                AndAlso o.Item("unitsort").ToString = o.Item("unitendsort").ToString _
                                AndAlso StringComparer.OrdinalIgnoreCase.Compare(o.Item("copysort").ToString, o.Item("copyendsort").ToString) > 0)

                ' The merge keeps one row per item, moving an item already assigned elsewhere to
                ' this shelf and inserting a row otherwise. With positional binding each
                ' placeholder needs its own parameter, which is why item id, shelf id and status
                ' are each added twice.
                strSQL = "merge into lib_invitemonshelf using dual on (itemid=:m_itemid) "
                strSQL &= "when matched then update set shelfid=:u_shelfid, status=:u_status "
                strSQL &= "when not matched then insert(itemid, shelfid, status) values(:i_itemid, :i_shelfid, :i_status)"
                For Each row As DataRow In tbl
                    Dim sttus As String = row.Item("itemstatusid").ToString
                    ' Items with status 2, 6 or 30 are assigned with status 0, and all others with
                    ' 1.
                    If sttus = "2" OrElse sttus = "6" OrElse sttus = "30" Then
                        inshelf = "0"
                    Else
                        inshelf = "1"
                    End If

                    cmd.CommandText = strSQL
                    cmd.Parameters.Clear()
                    cmd.Parameters.Add(":m_itemid", row.Item("itemid").ToString)
                    cmd.Parameters.Add(":u_shelfid", ret)
                    cmd.Parameters.Add(":u_status", inshelf)
                    cmd.Parameters.Add(":i_itemid", row.Item("itemid").ToString)
                    cmd.Parameters.Add(":i_shelfid", ret)
                    cmd.Parameters.Add(":i_status", inshelf)
                    cmd.ExecuteNonQuery()
                Next
                ' Committed only after every item is merged.
                trans.Commit()
            Catch ex As Exception
                strError = ex.Message
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 4, "13") & vbCrLf & strError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                trans.Rollback()
                ret = ""
            Finally
                ' The connection is closed on both success and failure.
                dbExecute.CloseConn(Nothing)
            End Try
        Else
            ' Opening the connection failed, so nothing was written.
            strError = dbExecute.GetError
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 4, "14") & vbCrLf & strError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return ""
        End If

        Return ret
    End Function

    ''' <summary>
    ''' Orders two items by call number, then unit, then copy, each compared ordinally ignoring
    ''' case, and returns negative, zero or positive like Compare. Keys are text, so unit '2' sorts
    ''' after unit '10' because '2' is greater than '1'.
    ''' </summary>
    Private Function InvItemCompare(ByVal callnostart As String, ByVal unitstart As String, ByVal copystart As String _
                                    , ByVal callnoend As String, ByVal unitend As String, ByVal copyend As String) As Integer
        Dim s As StringComparer = StringComparer.OrdinalIgnoreCase
        If s.Compare(callnostart, callnoend) = 0 Then
            If s.Compare(unitstart, unitend) = 0 Then
                Return s.Compare(copystart, copyend)
            Else
                Return s.Compare(unitstart, unitend)
            End If
        Else
            Return s.Compare(callnostart, callnoend)
        End If
    End Function

    ''' <summary>
    ''' Shared click handler for all cells. It copies the clicked button's cached values into the
    ''' edit boxes and makes that button the target of the next save.
    ''' </summary>
    Private Sub shelf_Click(ByVal s As Object, ByVal e As EventArgs)
        actButton = DirectCast(s, ShelfButton)
        With actButton
            txtShelf.Text = .Title
            txtInitCallNo.Text = .InitCallNo
            txtInitUnit.Text = .InitUnit
            txtInitCopy.Text = .InitCopy
            txtEndCallNo.Text = .EndCallNo
            txtEndUnit.Text = .EndUnit
            txtEndCopy.Text = .EndCopy
        End With
    End Sub

    ''' <summary>
    ''' Saves through updateShelf. On success the cell's cached values are replaced with what was
    ''' saved, so reselecting it shows the new range without reloading.
    ''' </summary>
    Private Sub btnSuccess_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSuccess.Click
        Dim shelfid As String = updateShelf(txtShelf.Text.Trim, txtInitCallNo.Text.Trim, txtInitUnit.Text.Trim, txtInitCopy.Text.Trim _
                                            , txtEndCallNo.Text.Trim, txtEndUnit.Text.Trim, txtEndCopy.Text.Trim)
        If shelfid <> "" Then
            MessageBox.Show(getMessage("บันทึกเรียบร้อยแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            modified = True
            ' A newly created shelf gets its id here, so a second save on the same cell updates
            ' instead of inserting again.
            actButton.Shelf = shelfid
            actButton.Title = txtShelf.Text.Trim
            actButton.InitCallNo = txtInitCallNo.Text.Trim
            actButton.InitUnit = txtInitUnit.Text.Trim
            actButton.InitCopy = txtInitCopy.Text.Trim
            actButton.EndCallNo = txtEndCallNo.Text.Trim
            actButton.EndUnit = txtEndUnit.Text.Trim
            actButton.EndCopy = txtEndCopy.Text.Trim
            actButton.Text = txtShelf.Text.Trim
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Reports OK to the caller if anything was saved during the session, even when the form is
    ''' closed by the window button.
    ''' </summary>
    Private Sub FrmInvShelf_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If modified Then
            DialogResult = DialogResult.OK
        Else
            DialogResult = DialogResult.Cancel
        End If
    End Sub
End Class
