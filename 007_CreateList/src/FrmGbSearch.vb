' Builds search statements in a grid, runs them as one query, and passes the keys of the matching
' records to whoever handles SendDataClick. The constructor loads the field and condition
' catalogues once. Those two lists are shared by CrlFunction, the grid's popup menus and the value
' lookups. A statement cell is never typed into directly when its column has a menu. Entering the
' cell opens that column's menu, and the menu's ItemClicked handler writes the display text into
' the cell's Value and the identifier into its Tag. Viewing collects every row that has a field
' Tag into statements, runs the query inside a loading window, and fills the result grid that
' sending later reads.
Imports BelsaVik
Imports BelsaVik.Database

Public NotInheritable Class FrmGbSearch
    Inherits BelsaVik._inheritForm

    Private Const formID As Integer = 19

    ''' <summary>
    ''' Raised by btnSend with the combo box's selected type value and the strings from the second
    ''' cell of every result row.
    ''' </summary>
    Public Event SendDataClick(type As GlobalUpdateType, selectedList As List(Of String))

    Private crlFunc As CrlFunction
    ''' <summary>
    ''' Shared buffer that each loader overwrites before running its query. The value-lookup cases
    ''' in EditingControlShowing declare their own local of the same name instead.
    ''' </summary>
    Private strSQL As String = ""
    Private dtAllField As List(Of Field)
    Private dtAllCond As List(Of Cond)
    ''' <summary>
    ''' Record type of the last row whose field menu was opened, starting at 1. FrmListSubfield and
    ''' FrmListInd receive it, so a '#' dialog follows the row that opened the menu.
    ''' </summary>
    Private Type_ID As Integer = 1

#Region "Form"
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        dtAllField = getAllField()
        ' The conditions must be loaded before getRecordType binds the combo box. Binding can
        ' raise SelectedIndexChanged, and that handler adds a row whose condition Tag is looked up
        ' in dtAllCond.
        dtAllCond = getAllCond()
        ' CrlFunction receives the same list instances that the menus use, so both sides read one
        ' catalogue.
        crlFunc = New CrlFunction(dtAllField, dtAllCond)
        getRecordType()
    End Sub

    'get data
    Private Function getAllField() As List(Of Field)
        ' Joins the field, table and link tables on tableid and keeps only fields with fieldstatus
        ' 1. Sorting on lower(listfieldname) makes the field menu alphabetical regardless of case.
        strSQL = "select tablefieldname, listfieldname, tablename, fieldid, fieldsql, fieldtype, typeid "
        strSQL &= "from lib_crlfield a, lib_crltable b, lib_crllinktable c "
        strSQL &= "where a.tableid=b.tableid and b.tableid=c.tableid and a.fieldstatus=1 "
        strSQL &= "order by lower(listfieldname)"

        Dim dbExec As New DbExecute
        Dim dt As DataTable = dbExec.GetRows(strSQL)
        ' A null table together with a non-empty error text shows the coded warning, and the
        ' method returns Nothing instead of a list.
        If IsNothing(dt) Then
            Dim Errs As String = dbExec.GetError
            If Errs <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "11", formID, 1, "1") & vbCrLf & Errs, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return Nothing
            End If
        End If

        ' Maps each row to a Field. Field(Of T) requires the exact column type: Decimal for the
        ' ids and field type, and Int16 for typeid. A different provider type or a DB null in a
        ' value-type column throws instead of converting.
        Return dt.AsEnumerable.Select(Function(row)
                                          Dim f As New Field
                                          f.tableFieldName = row.Field(Of String)("tablefieldname")
                                          f.listFieldName = row.Field(Of String)("listfieldname")
                                          f.tableName = row.Field(Of String)("tablename")
                                          f.fieldID = row.Field(Of Decimal)("fieldid")
                                          f.fieldSQL = row.Field(Of String)("fieldsql")
                                          f.fieldType = row.Field(Of Decimal)("fieldtype")
                                          f.typeID = row.Field(Of Int16)("typeid")
                                          Return f
                                      End Function).ToList
    End Function

    Private Function getAllCond() As List(Of Cond)
        ' The link table joins a condition to each field it applies to. The same condition
        ' therefore appears once per linked field, and a symbol such as "=" can occur many times.
        ' Every lookup by symbol elsewhere takes the first match.
        strSQL = "select a.condtid, condtsymbol, a.condtvalue2, fieldid from lib_crlcondition a, lib_crllinkcond b where a.condtid=b.condtid"

        Dim dbExec As New DbExecute
        Dim dt As DataTable = dbExec.GetRows(strSQL)
        If IsNothing(dt) Then
            Dim Errs As String = dbExec.GetError
            If Errs <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "11", formID, 2, "1") & vbCrLf & Errs, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return Nothing
            End If
        End If

        ' condID and condValue2 are read as Int16 and fieldID as Decimal, so the same exact-type
        ' rule applies as for the fields.
        Return dt.AsEnumerable.Select(Function(row)
                                          Dim f As New Cond
                                          f.condID = row.Field(Of Int16)("condtid")
                                          f.condSymbol = row.Field(Of String)("condtsymbol")
                                          f.condValue2 = row.Field(Of Int16)("condtvalue2")
                                          f.fieldID = row.Field(Of Decimal)("fieldid")
                                          Return f
                                      End Function).ToList
    End Function

    ''' <summary>
    ''' Fills the type combo box with the active types (typestatus 1) that have gbflag 1, sorted by
    ''' name without regard to case. Unlike the other loaders, this one checks the error text even
    ''' when rows did come back.
    ''' </summary>
    Private Sub getRecordType()
        strSQL = "select typeid, typename from lib_crltype " &
                 "where gbflag=1 and typestatus=1 " &
                 "order by lower(typename) "

        Dim dbExec As New DbExecute
        Dim dt = dbExec.GetRows(strSQL)
        Dim Errs As String = dbExec.GetError
        If Errs <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "11", formID, 3, "1") & vbCrLf & Errs, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        tscCrlType.ComboBox.DisplayMember = "typename"
        tscCrlType.ComboBox.ValueMember = "typeid"
        ' The combo box shows typename, and SelectedValue carries typeid. The ColType Tag, the
        ' CreateListType cast in viewing and the event argument all rely on that value being the
        ' numeric id.
        tscCrlType.ComboBox.DataSource = dt.Copy
    End Sub

#End Region

#Region "Query"
    ''' <summary>
    ''' Rebuilds the field menu for one record type. Each item's Tag holds the field ID that
    ''' cmsField_ItemClicked looks up again. The filter compares the string typeid and the literals
    ''' "0" and "2" with numeric properties through VB's implicit conversion, and keeps only field
    ''' types 0 and 2.
    ''' </summary>
    Private Sub setFieldStatement(typeid As String)
        'Tag to field ITEM
        cmsField.Items.Clear()
        ' Types "1", "6" and "7" hide fields from certain tables. Those fields are reached instead
        ' through the '#' items that open picker dialogs. Type "6" adds only the separator and no
        ' '#' items, while any other type lists every matching field.
        Select Case typeid
            Case "1"        'biblio
                For Each row As Field In dtAllField.Where(Function(f As Field)
                                                              Return f.typeID = typeid And (f.fieldType = "0" Or f.fieldType = "2")
                                                          End Function)
                    ' The item is built before the table test, so an item for a skipped table is
                    ' simply discarded.
                    Dim cms As New ToolStripMenuItem(row.listFieldName)
                    cms.Tag = row.fieldID
                    Select Case True
                        ' Select Case True takes the first prefix that matches. StartsWith here is
                        ' case-sensitive, so only upper-case table names are hidden.
                        Case row.tableName.StartsWith("LIB_BIBLEADER")
                            Continue For
                        Case row.tableName.StartsWith("V_BIBLEADER")
                            Continue For
                        Case row.tableName.StartsWith("V_BIB008")
                            Continue For
                        Case row.tableName.StartsWith("V_BIB007")
                            Continue For
                        Case row.tableName.StartsWith("V_BIBDIRDF")
                            Continue For
                        Case row.tableName.StartsWith("V_BIBSUBFIELD")
                            Continue For
                        Case Else
                            cmsField.Items.Add(cms)
                    End Select
                Next row
                'linktagname add
                cmsField.Items.Add(New ToolStripSeparator)
                ' A Tag beginning with "#" marks an item that opens a dialog instead of choosing a
                ' field. cmsField_ItemClicked branches on that prefix and on the exact tag text.
                cmsField.Items.Add(New ToolStripMenuItem("เขตข้อมูล") With {.Tag = "#Tag"})
                cmsField.Items.Add(New ToolStripMenuItem("เขตข้อมูลย่อย") With {.Tag = "#Sub"})
                cmsField.Items.Add(New ToolStripMenuItem("เขตข้อมูล 007") With {.Tag = "#007"})
                cmsField.Items.Add(New ToolStripMenuItem("เขตข้อมูล 008") With {.Tag = "#008"})
                cmsField.Items.Add(New ToolStripMenuItem("ตัวบ่งชี้") With {.Tag = "#Ind"})
                cmsField.Items.Add(New ToolStripMenuItem("Leader") With {.Tag = "#Ldr"})
            Case "6"        'Authority
                For Each row As Field In dtAllField.Where(Function(f As Field)
                                                              Return f.typeID = typeid And (f.fieldType = "0" Or f.fieldType = "2")
                                                          End Function)
                    Dim cms As New ToolStripMenuItem(row.listFieldName)
                    cms.Tag = row.fieldID
                    Select Case True
                        Case row.tableName.StartsWith("LIB_BIBLEADER")
                            Continue For
                        Case row.tableName.StartsWith("V_BIBLEADER")
                            Continue For
                        Case row.tableName.StartsWith("V_BIB008")
                            Continue For
                        Case row.tableName.StartsWith("V_BIB007")
                            Continue For
                        Case row.tableName.StartsWith("V_AUTHACC")
                            Continue For
                        Case row.tableName.StartsWith("V_BIBSUBFIELD")
                            Continue For
                        Case Else
                            cmsField.Items.Add(cms)
                    End Select
                Next row
                'linktagname add
                cmsField.Items.Add(New ToolStripSeparator)
            Case "7"        'Journal Index
                For Each row As Field In dtAllField.Where(Function(f As Field)
                                                              Return f.typeID = typeid And (f.fieldType = "0" Or f.fieldType = "2")
                                                          End Function)
                    Dim cms As New ToolStripMenuItem(row.listFieldName)
                    cms.Tag = row.fieldID
                    Select Case True
                        ' For this type only the tag-list and subfield tables are hidden. They are
                        ' reached through the three Srl dialogs added below.
                        Case row.tableName.StartsWith("V_SRLJTAGLIST")
                            Continue For
                        Case row.tableName.StartsWith("V_BIBSUBFIELD")
                            Continue For
                        Case Else
                            cmsField.Items.Add(cms)
                    End Select
                Next row
                'linktagname add
                cmsField.Items.Add(New ToolStripSeparator)
                cmsField.Items.Add(New ToolStripMenuItem("เขตข้อมูล") With {.Tag = "#TagSrl"})
                cmsField.Items.Add(New ToolStripMenuItem("เขตข้อมูลย่อย") With {.Tag = "#SubSrl"})
                cmsField.Items.Add(New ToolStripMenuItem("ตัวบ่งชี้") With {.Tag = "#IndSrl"})
            ' Types without their own case get a plain list: no table exclusions, no separator and
            ' no dialog items.
            Case Else
                For Each row As Field In dtAllField.Where(Function(f As Field)
                                                              Return f.typeID = typeid And (f.fieldType = "0" Or f.fieldType = "2")
                                                          End Function)
                    Dim cms As New ToolStripMenuItem(row.listFieldName)
                    cms.Tag = row.fieldID
                    cmsField.Items.Add(cms)
                Next row
        End Select
    End Sub

    ''' <summary>
    ''' Runs inside the Loading window. The arguments come in the order tsbViewCrl passes them:
    ''' type, query columns, then statements. An empty or blank query from genQuery makes the result
    ''' Nothing, which the caller shows as "Total 0 record".
    ''' </summary>
    Private Sub getCreateListRecords(sender As Object, e As LoadingEventArgs)
        e.Result = Nothing
        e.Window.ProgressStyle = ProgressBarStyle.Marquee

        ' Arguments arrive as Object and are converted implicitly. The combo box's typeid becomes
        ' CreateListType here.
        Dim type As CreateListType = e.Arguments(0)
        Dim fieldNames As List(Of String) = e.Arguments(1)
        Dim lnk As List(Of CrlFunction.Statement) = e.Arguments(2)

        Dim dt As New DataTable
        Dim strQuery As String = crlFunc.genQuery(type, fieldNames, lnk)
        If strQuery.Trim = "" Then
            dt = Nothing

        Else

            dt = GlobalFunction.getDataFromSQL(strQuery)
        End If

        e.Result = dt
    End Sub
#End Region

#Region "Grid"
    ''' <summary>
    ''' Switching the type discards every statement and starts again with a single default row
    ''' carrying the new type.
    ''' </summary>
    Private Sub tscCrlType_SelectedIndexChanged(sender As Object, e As EventArgs) Handles tscCrlType.SelectedIndexChanged
        dgvStatement.Rows.Clear()
        tsbStatement_Click(Nothing, EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' Keeps the first cell of each result row as a 1-based position that follows display order,
    ''' even after sorting. For example, the row painted at index 4 shows 5. It writes only when the
    ''' value differs, so painting does not keep changing cells.
    ''' </summary>
    Private Sub dgvCrlRecords_RowPrePaint(sender As Object, e As DataGridViewRowPrePaintEventArgs) Handles dgvCrlRecords.RowPrePaint
        Dim g As DataGridView = CType(sender, DataGridView)
        If Not Equals(g.Rows(e.RowIndex).Cells(0).Value, e.RowIndex + 1) Then g.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1

    End Sub

    ''' <summary>
    ''' Appends one statement row with defaults. The cells that have menus stay empty until the user
    ''' picks from them.
    ''' </summary>
    Private Sub tsbStatement_Click(sender As Object, e As EventArgs) Handles tsbStatement.Click
        dgvStatement.Rows.Add(1)
        With dgvStatement.Rows(dgvStatement.RowCount - 1)
            ' The first statement has no connector. Each later row starts with cmsBool's first
            ' item, which the cell displays by its text.
            If .Index > 0 Then
                .Cells(ColBoolean.Name).Value = cmsBool.Items(0)
            End If

            .Cells(ColType.Name).Value = tscCrlType.Text
            .Cells(ColType.Name).Tag = tscCrlType.ComboBox.SelectedValue
            .Cells(ColCond.Name).Value = "="
            ' Stores the id of the first condition whose symbol is "=". At least one such
            ' condition must exist, or indexing the empty result throws.
            .Cells(ColCond.Name).Tag = dtAllCond.Where(Function(cond)
                                                           Return cond.condSymbol = "="
                                                       End Function).Select(Function(cond)
                                                                                Return cond.condID
                                                                            End Function)(0)

            ' A new row joins the previous row's group. For example, rows in groups 1, 1 and 2
            ' give the new row group 2 until the user changes it.
            If dgvStatement.RowCount = 1 Then
                .Cells(ColGroup.Name).Value = "1"
            Else
                .Cells(ColGroup.Name).Value = dgvStatement.Rows(dgvStatement.RowCount - 2).Cells(ColGroup.Name).Value.ToString
            End If

            'on special cond set disable
            .Cells(ColValue2.Name).Style.BackColor = Color.LightGray
        End With
        ' With no current cell, the first click on any cell of the new row raises CellEnter and
        ' opens its menu.
        dgvStatement.CurrentCell = Nothing
    End Sub

    ''' <summary>
    ''' Header clicks carry index -1 and are ignored. A click in the delete column removes the row
    ''' outright.
    ''' </summary>
    Private Sub dgvStatement_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvStatement.CellClick
        If e.ColumnIndex = -1 OrElse e.RowIndex = -1 Then Exit Sub
        If dgvStatement.Columns(e.ColumnIndex).Name = ColDel.Name Then
            dgvStatement.Rows.RemoveAt(e.RowIndex)
            Exit Sub
        End If
        ' CellEnter does not fire again for a cell that is already current. Calling it here lets a
        ' second click on the same cell reopen its menu.
        dgvStatement_CellEnter(sender, e)
    End Sub

    Private Sub dgvStatement_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dgvStatement.CellEnter
        If e.ColumnIndex = -1 OrElse e.RowIndex = -1 Then Exit Sub
        ' Unlocking the cell lets the grid start an edit. That raises EditingControlShowing, which
        ' opens the column's menu and locks the cell again. ReadOnly is the switch between typing
        ' and menu picking.
        If dgvStatement.Columns(e.ColumnIndex).Name <> ColDel.Name Then dgvStatement.Rows(e.RowIndex).Cells(e.ColumnIndex).ReadOnly = False
    End Sub

    ''' <summary>
    ''' Opens the popup that belongs to the edited column just below the cell. The cell stays
    ''' read-only, so the choice can only come through that menu's ItemClicked handler. Only
    ''' text-box editing controls are recognised.
    ''' </summary>
    Private Sub dgvStatement_EditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs) Handles dgvStatement.EditingControlShowing
        Dim myCell As DataGridViewCell = Nothing
        If TypeOf e.Control Is DataGridViewTextBoxEditingControl Then
            myCell = CType(e.Control, DataGridViewTextBoxEditingControl).EditingControlDataGridView.CurrentCell
        End If

        If myCell Is Nothing Then
            myCell.ReadOnly = True
            Exit Sub
        End If

        Dim myCellRect = dgvStatement.GetCellDisplayRectangle(myCell.ColumnIndex, myCell.RowIndex, False)
        Select Case dgvStatement.Columns(myCell.ColumnIndex).Name
            Case ColBoolean.Name
                cmsBool.Show(dgvStatement, myCellRect.Left, myCellRect.Bottom)
                myCell.ReadOnly = True
            Case ColType.Name
                cmsType.Show(dgvStatement, myCellRect.Left, myCellRect.Bottom)
                myCell.ReadOnly = True

            Case ColField.Name
                ' The field menu depends on the row's type id stored in the ColType Tag. A row
                ' with no type gets no menu.
                Dim rowType As String = dgvStatement.Rows(myCell.RowIndex).Cells(ColType.Name).Tag

                If IsNothing(rowType) Then
                    myCell.ReadOnly = True
                    Exit Sub
                End If

                ' Kept for the '#' dialogs that cmsField_ItemClicked opens next.
                Type_ID = CInt(rowType)
                setFieldStatement(rowType)
                cmsField.Show(dgvStatement, myCellRect.Left, myCellRect.Bottom)
                myCell.ReadOnly = True
            Case ColCond.Name
                ' Lists only the conditions linked to the row's chosen field. The string Tag and
                ' the Decimal fieldID are compared through implicit conversion.
                Dim rowField As String = dgvStatement.Rows(myCell.RowIndex).Cells(ColField.Name).Tag
                If IsNothing(rowField) Then
                    myCell.ReadOnly = True
                    Exit Sub
                End If

                cmsCond.Items.Clear()
                For Each row As Cond In dtAllCond.Where(Function(cond)
                                                            Return cond.fieldID = rowField
                                                        End Function)

                    Dim cms As New ToolStripMenuItem(row.condSymbol)
                    cms.Tag = row.condID

                    cmsCond.Items.Add(cms)
                Next row
                cmsCond.Show(dgvStatement, myCellRect.Left, myCellRect.Bottom)
                myCell.ReadOnly = True
            Case ColValue1.Name
                Dim rowField As String = dgvStatement.Rows(myCell.RowIndex).Cells(ColField.Name).Tag
                If IsNothing(rowField) Then
                    myCell.ReadOnly = True
                    Exit Sub
                End If

                ' Takes the lookup SQL of the row's field. When that SQL is empty, the method
                ' returns before locking the cell, so the text box stays open for free typing.
                Dim strSQL As String = dtAllField.Where(Function(field)
                                                            Return field.fieldID = rowField
                                                        End Function)(0).fieldSQL
                If strSQL = "" Then Exit Sub

                Dim dt As DataTable = GlobalFunction.getDataFromSQL(strSQL)
                cmsValue.Items.Clear()

                ' The lookup's first column becomes the menu text and its second column the code
                ' kept in Tag. Both are required, or row(1) throws.
                For Each row As DataRow In dt.Rows
                    Dim cms As New ToolStripMenuItem
                    cms.Text = row(0).ToString
                    cms.Tag = row(1).ToString

                    cmsValue.Items.Add(cms)
                Next row
                cmsValue.Show(dgvStatement, myCellRect.Left, myCellRect.Bottom)

                myCell.ReadOnly = True

            Case ColValue2.Name
                ' The second value is offered only when the row's condition has condValue2 equal
                ' to 1, using the first condition with that symbol. Otherwise the cell stays
                ' locked and grey.
                Dim rowCond As String = dgvStatement.Rows(myCell.RowIndex).Cells(ColCond.Name).Value
                If IsNothing(rowCond) Then
                    myCell.ReadOnly = True
                    Exit Sub
                End If

                Dim cond2 = dtAllCond.Where(Function(cond)
                                                Return cond.condSymbol = rowCond
                                            End Function)(0).condValue2
                If cond2 <> "1" Then
                    myCell.ReadOnly = True
                    Exit Sub
                End If

                Dim rowField As String = dgvStatement.Rows(myCell.RowIndex).Cells(ColField.Name).Tag
                If IsNothing(rowField) Then
                    myCell.ReadOnly = True
                    Exit Sub
                End If

                ' The second value uses the same field lookup as the first. It falls back to free
                ' typing when the field has no SQL.
                Dim strSQL As String = dtAllField.Where(Function(field)
                                                            Return field.fieldID = rowField
                                                        End Function)(0).fieldSQL
                If strSQL = "" Then Exit Sub

                Dim dt As DataTable = GlobalFunction.getDataFromSQL(strSQL)
                cmsValue.Items.Clear()

                For Each row As DataRow In dt.Rows
                    Dim cms As New ToolStripMenuItem
                    cms.Text = row(0).ToString
                    cms.Tag = row(1).ToString

                    cmsValue.Items.Add(cms)
                Next row
                cmsValue.Show(dgvStatement, myCellRect.Left, myCellRect.Bottom)

                myCell.ReadOnly = True

            ' Offers groups 1 up to the larger of the highest group in use and the row count plus
            ' one. For example, three rows in groups 1, 1 and 2 give max(2, 4) = 4 items. An empty
            ' group counts as 0 through CInt.
            Case ColGroup.Name
                Dim maxVal As Integer = 1
                For Each row As DataGridViewRow In dgvStatement.Rows
                    If CInt(row.Cells(ColGroup.Name).Value) > maxVal Then maxVal = CInt(row.Cells(ColGroup.Name).Value)
                Next row

                cmsGroup.Items.Clear()
                Dim maxRow As Integer = Math.Max(maxVal, dgvStatement.Rows.Count + 1)
                For i As Integer = 1 To maxRow
                    cmsGroup.Items.Add(i.ToString)
                Next i
                cmsGroup.Show(dgvStatement, myCellRect.Left, myCellRect.Bottom)
                myCell.ReadOnly = True
        End Select
        ' Mono keeps the text box of a cell that turns read-only open and later writes its text
        ' over the value the menu sets; the edit ends here, as .NET ends it.
        If myCell.ReadOnly Then BeginInvoke(New MethodInvoker(Sub() dgvStatement.EndEdit()))
    End Sub

    ''' <summary>
    ''' Every menu handler writes into CurrentCell, which must still be the cell whose menu was
    ''' opened. RefreshEdit pushes the new value into any editor still showing.
    ''' </summary>
    Private Sub cmsBool_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles cmsBool.ItemClicked
        dgvStatement.CurrentCell.Value = e.ClickedItem.Text
        dgvStatement.RefreshEdit()
    End Sub

    Private Sub cmsGroup_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles cmsGroup.ItemClicked
        dgvStatement.CurrentCell.Value = e.ClickedItem.Text
        dgvStatement.RefreshEdit()

        ' Sorting by group keeps a group's statements next to each other. The values are strings,
        ' so "10" sorts before "2".
        dgvStatement.Sort(ColGroup, System.ComponentModel.ListSortDirection.Ascending)
    End Sub

    ''' <summary>
    ''' Picking a condition also decides whether the second value is usable. A condition without
    ''' condValue2 equal to 1 clears the second value's text and greys it out.
    ''' </summary>
    Private Sub cmsCond_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles cmsCond.ItemClicked
        dgvStatement.CurrentCell.Value = e.ClickedItem.Text
        dgvStatement.CurrentCell.Tag = e.ClickedItem.Tag

        Dim cond2 = dtAllCond.Where(Function(cond)
                                        Return cond.condSymbol = e.ClickedItem.Text
                                    End Function)(0).condValue2
        If cond2 = "1" Then
            dgvStatement.CurrentRow.Cells(ColValue2.Name).Style.BackColor = Color.White
        Else
            dgvStatement.CurrentRow.Cells(ColValue2.Name).Value = ""
            dgvStatement.CurrentRow.Cells(ColValue2.Name).Style.BackColor = Color.LightGray
        End If

        dgvStatement.RefreshEdit()
    End Sub

    Private Sub cmsValue_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles cmsValue.ItemClicked
        dgvStatement.CurrentCell.Value = e.ClickedItem.Text
        dgvStatement.CurrentCell.Tag = e.ClickedItem.Tag

        dgvStatement.RefreshEdit()
    End Sub

    Private Sub cmsField_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles cmsField.ItemClicked
        'Tag to field ITEM
        dgvStatement.CurrentRow.Cells(ColTagField.Name).Value = Nothing
        If Not e.ClickedItem.Tag.ToString.StartsWith("#") Then
            dgvStatement.CurrentCell.Value = e.ClickedItem.Text
            dgvStatement.CurrentCell.Tag = e.ClickedItem.Tag

            ' Looks up the picked field by its id Tag to check its conditions and lookup SQL.
            Dim fld = dtAllField.Where(Function(field)
                                           Return field.fieldID = CStr(e.ClickedItem.Tag)
                                       End Function)(0)

            ' If the row's current condition is not linked to the new field, the condition falls
            ' back to "=" and the second value is cleared and disabled, as in a new row.
            If dgvStatement.CurrentRow.Cells(ColCond.Name).Value IsNot Nothing Then
                If Not dtAllCond.Any(Function(cond)
                                         Return cond.fieldID = fld.fieldID And cond.condSymbol = dgvStatement.CurrentRow.Cells(ColCond.Name).Value.ToString
                                     End Function) Then

                    dgvStatement.CurrentRow.Cells(ColCond.Name).Value = "="
                    dgvStatement.CurrentRow.Cells(ColCond.Name).Tag = dtAllCond.Where(Function(cond)
                                                                                          Return cond.condSymbol = "="
                                                                                      End Function).Select(Function(cond)
                                                                                                               Return cond.condID
                                                                                                           End Function)(0)
                    dgvStatement.CurrentRow.Cells(ColValue2.Name).Value = ""
                    dgvStatement.CurrentRow.Cells(ColValue2.Name).Style.BackColor = Color.LightGray
                End If
            End If
            ' Only fields with a lookup SQL have their shown values cleared, because codes picked for
            ' the old field would not be in the new list. Free text typed for other fields stays,
            ' but value codes kept from the old field are always dropped.
            If fld.fieldSQL <> "" Then
                dgvStatement.CurrentRow.Cells(ColValue1.Name).Value = Nothing
                dgvStatement.CurrentRow.Cells(ColValue2.Name).Value = Nothing

            End If
            dgvStatement.CurrentRow.Cells(ColValue1.Name).Tag = Nothing
            dgvStatement.CurrentRow.Cells(ColValue2.Name).Tag = Nothing
        Else
            'Tag to field.table ITEM
            ' Mono leaves the menu open over the dialog the item opens; it closes first, as in .NET.
            cmsField.Close()
            ' Every result starts empty. A cancelled dialog therefore leaves fieldID blank, and
            ' the row below stays unchanged apart from the tag column cleared above.
            Dim fieldID As String = ""
            Dim condID As String = ""
            Dim Value As String = ""
            Dim Display1 As String = ""
            Dim Value2 As String = ""
            Dim Display2 As String = ""
            Dim fieldTagID As String = ""
            Dim condTagID As String = ""
            Dim valueTagID As String = ""

            ' The tag text chosen in setFieldStatement picks the dialog. Each dialog exposes a
            ' different subset of outputs: only some return a second value, and only some return
            ' the three tag ids.
            Dim linkTable As String = e.ClickedItem.Tag.ToString
            Select Case linkTable
                Case "#Tag"
                    Dim ef As New FrmListTag
                    If ef.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                        fieldID = ef.FieldID
                        condID = ef.CondID
                        Value = ef.Value1
                        Display1 = ef.Display1
                        fieldTagID = ef.FieldTagID
                        condTagID = ef.CondTagID
                        valueTagID = ef.ValueTagID
                    End If
                Case "#Sub"
                    ' Passes the row's type id, which EditingControlShowing stored just before the
                    ' menu opened.
                    Dim ef As New FrmListSubfield(Type_ID.ToString)
                    If ef.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                        fieldID = ef.FieldID
                        condID = ef.CondID
                        Value = ef.Value1
                        Display1 = ef.Display1
                        Value2 = ef.Value2
                        Display2 = ef.Display2
                        fieldTagID = ef.FieldTagID
                        condTagID = ef.CondTagID
                        valueTagID = ef.ValueTagID
                    End If
                Case "#TagSrl"
                    Dim ef As New FrmListTagSrl
                    If ef.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                        fieldID = ef.FieldID
                        condID = ef.CondID
                        Value = ef.Value1
                        Display1 = ef.Display1
                        fieldTagID = ef.FieldTagID
                        condTagID = ef.CondTagID
                        valueTagID = ef.ValueTagID
                    End If
                Case "#SubSrl"
                    Dim ef As New FrmListSubfieldSrl
                    If ef.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                        fieldID = ef.FieldID
                        condID = ef.CondID
                        Value = ef.Value1
                        Display1 = ef.Display1
                        Value2 = ef.Value2
                        Display2 = ef.Display2
                        fieldTagID = ef.FieldTagID
                        condTagID = ef.CondTagID
                        valueTagID = ef.ValueTagID
                    End If
                Case "#007"
                    Dim ef As New FrmList007
                    If ef.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                        fieldID = ef.FieldID
                        condID = ef.CondID
                        Value = ef.Value1
                        Display1 = ef.Display1
                        Value2 = ef.Value2
                        Display2 = ef.Display2
                    End If
                Case "#008"
                    Dim ef As New FrmList008
                    If ef.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                        fieldID = ef.FieldID
                        condID = ef.CondID
                        Value = ef.Value1
                        Display1 = ef.Display1
                        Value2 = ef.Value2
                        Display2 = ef.Display2
                    End If
                Case "#Ldr"
                    Dim ef As New FrmListLdr
                    If ef.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                        fieldID = ef.FieldID
                        condID = ef.CondID
                        Value = ef.Value
                        Display1 = ef.Display
                    End If
                Case "#Ind"
                    ' Unlike FrmListSubfield, this dialog receives the type id as a number, not a
                    ' string.
                    Dim ef As New FrmListInd(Type_ID)
                    If ef.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                        fieldID = ef.FieldID
                        condID = ef.CondID
                        Value = ef.Value
                        Display1 = ef.Display
                        fieldTagID = ef.FieldTagID
                        condTagID = ef.CondTagID
                        valueTagID = ef.ValueTagID
                    End If
                Case "#IndSrl"
                    Dim ef As New FrmListIndSrl
                    If ef.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                        fieldID = ef.FieldID
                        condID = ef.CondID
                        Value = ef.Value
                        Display1 = ef.Display
                        fieldTagID = ef.FieldTagID
                        condTagID = ef.CondTagID
                        valueTagID = ef.ValueTagID

                    End If
            End Select

            Dim sfield As String = ""

            With dgvStatement.CurrentRow
                If fieldID <> "" Then
                    If fieldTagID <> "" Then
                        ' Joins the three tag ids with Chr(18) separators, for example "A" &
                        ' Chr(18) & "B" & Chr(18) & "C". Viewing passes this string as
                        ' HiddenField.
                        .Cells(ColTagField.Name).Value = fieldTagID & Chr(18) & condTagID & Chr(18) & valueTagID
                        ' The value tag id is appended to the shown field name, so the row reads
                        ' like "Name (X) ".
                        sfield &= " (" & valueTagID & ") "
                    End If
                    ' The dialog's field and condition ids must exist in the loaded catalogues,
                    ' because the first match is indexed directly.
                    .Cells(ColField.Name).Value = dtAllField.Where(Function(field) field.fieldID = fieldID).Select(Function(field)
                                                                                                                       Return field.listFieldName

                                                                                                                   End Function)(0) & sfield
                    .Cells(ColField.Name).Tag = fieldID
                    .Cells(ColCond.Name).Value = dtAllCond.Where(Function(cond) cond.condID = condID).Select(Function(cond)
                                                                                                                 Return cond.condSymbol
                                                                                                             End Function)(0)
                    .Cells(ColCond.Name).Tag = condID
                    .Cells(ColValue1.Name).Value = Display1
                    .Cells(ColValue1.Name).Tag = Value
                    .Cells(ColValue2.Name).Value = Display2
                    .Cells(ColValue2.Name).Tag = Value2
                End If
            End With
        End If
        dgvStatement.RefreshEdit()
    End Sub

    Private Sub cmsType_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles cmsType.ItemClicked
        dgvStatement.CurrentCell.Value = e.ClickedItem.Text
        dgvStatement.CurrentCell.Tag = e.ClickedItem.Tag

        dgvStatement.RefreshEdit()
    End Sub

    ''' <summary>
    ''' Builds the result columns for the selected type from fixed field IDs. colDisp keeps the list
    ''' names used as headers, and colQuery keeps the matching table.column references for genQuery,
    ''' in the same order.
    ''' </summary>
    Private Sub tsbViewCrl_Click(sender As Object, e As EventArgs) Handles tsbViewCrl.Click
        Dim colDisp As New List(Of String)
        Dim colQuery As New List(Of String)
        Dim lnk As New List(Of CrlFunction.Statement)

        'check create list type
        Select Case CType(tscCrlType.ComboBox.SelectedValue, CreateListType)
            Case CreateListType.Bibliographic
                For Each fieldName In New String() {"10", "11"}
                    Dim dtb = dtAllField.Where(Function(o)
                                                   Return o.fieldID = fieldName
                                               End Function).FirstOrDefault
                    colDisp.Add(dtb.listFieldName)
                    colQuery.Add(dtb.tableName & "." & dtb.tableFieldName)
                Next

            Case CreateListType.Item
                For Each fieldName In New String() {"1", "11"}
                    Dim dtb = dtAllField.Where(Function(o)
                                                   Return o.fieldID = fieldName
                                               End Function).FirstOrDefault
                    colDisp.Add(dtb.listFieldName)
                    colQuery.Add(dtb.tableName & "." & dtb.tableFieldName)
                Next
            Case CreateListType.Patron
                For Each fieldName In New String() {"32", "22", "24"}
                    Dim dtb = dtAllField.Where(Function(o)
                                                   Return o.fieldID = fieldName
                                               End Function).FirstOrDefault
                    colDisp.Add(dtb.listFieldName)
                    colQuery.Add(dtb.tableName & "." & dtb.tableFieldName)
                Next
            Case CreateListType.Authority
                For Each fieldName In New String() {"356", "357", "368"}
                    Dim dtb = dtAllField.Where(Function(o)
                                                   Return o.fieldID = fieldName
                                               End Function).FirstOrDefault
                    colDisp.Add(dtb.listFieldName)
                    colQuery.Add(dtb.tableName & "." & dtb.tableFieldName)
                Next
            Case CreateListType.Journal_Index
                For Each fieldName In New String() {"349", "350"}
                    Dim dtb = dtAllField.Where(Function(o)
                                                   Return o.fieldID = fieldName
                                               End Function).FirstOrDefault
                    colDisp.Add(dtb.listFieldName)
                    colQuery.Add(dtb.tableName & "." & dtb.tableFieldName)
                Next

        End Select


        ' Commits any text still in an open editor, so FormattedValue below sees what was typed.
        dgvStatement.EndEdit()
        For Each row As DataGridViewRow In dgvStatement.Rows
            ' Rows without a chosen field are skipped silently, so an unfinished statement never
            ' reaches the query.
            If row.Cells(ColField.Name).Tag Is Nothing Then Continue For

            ' Each value prefers the code kept in Tag from a lookup menu or dialog. Without one it
            ' uses the typed text.
            lnk.Add(New CrlFunction.Statement With {.AndOr = row.Cells(ColBoolean.Name).FormattedValue,
                                                    .TypeID = row.Cells(ColType.Name).Tag,
                                                    .FieldID = row.Cells(ColField.Name).Tag,
                                                    .CondID = row.Cells(ColCond.Name).Tag,
                                                    .Value1 = If(row.Cells(ColValue1.Name).Tag IsNot Nothing, row.Cells(ColValue1.Name).Tag, row.Cells(ColValue1.Name).FormattedValue),
                                                    .Value2 = If(row.Cells(ColValue2.Name).Tag IsNot Nothing, row.Cells(ColValue2.Name).Tag, row.Cells(ColValue2.Name).FormattedValue),
                                                    .Group = row.Cells(ColGroup.Name).FormattedValue,
                                                    .HiddenField = row.Cells(ColTagField.Name).Value
                                                   })
        Next

        ' Shows a warning and stops when no row has a chosen field.
        If lnk.Count = 0 Then
            MessageBox.Show("กรุณากำหนดเงื่อนไข", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' Loading.Show runs getCreateListRecords with these arguments and returns whatever it put
        ' in e.Result.
        Dim res = Loading.Show(AddressOf getCreateListRecords, "View records ...", tscCrlType.ComboBox.SelectedValue, colQuery, lnk)
        Dim dt As DataTable = res
        If Not IsNothing(dt) Then
            lblCrlTotal.Text = "Total " & dt.Rows.Count.ToString("#,##0") & " record(s)"
            ' Renames the result columns from the second one onward with colDisp, in order, while
            ' the first keeps its query name. For example, two display names and three result
            ' columns rename columns 1 and 2. The result needs no more than colDisp.Count + 1
            ' columns, or colDisp is indexed past its end.
            For i As Integer = 1 To dt.Columns.Count - 1
                dt.Columns(i).ColumnName = colDisp(i - 1)
            Next
        Else
            lblCrlTotal.Text = "Total 0 record"
        End If

        dgvCrlRecords.DataSource = dt
        ' Sorts by grid column 1 and then hides it. btnSend reads that hidden column as the record
        ' keys.
        If dgvCrlRecords.Columns.Count > 1 Then
            dgvCrlRecords.Sort(dgvCrlRecords.Columns(1), System.ComponentModel.ListSortDirection.Ascending)
            dgvCrlRecords.Columns(1).Visible = False
        End If
    End Sub

    Private Sub btnSend_Click(sender As Object, e As EventArgs) Handles btnSend.Click
        ' Takes the hidden second cell of every result row as a string, in the order currently
        ' shown.
        Dim ls As List(Of String) = (From r As DataGridViewRow In dgvCrlRecords.Rows
                                     Select CStr(r.Cells(1).Value)).ToList
        If IsNothing(ls) OrElse ls.Count = 0 Then
            MessageBox.Show("ไม่พบระเบียนที่ต้องการแก้ไข", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        ' SendDataClick receives the combo box's current selection, converted implicitly to
        ' GlobalUpdateType, together with the collected keys.
        RaiseEvent SendDataClick(tscCrlType.ComboBox.SelectedValue, ls)
    End Sub
#End Region
End Class
