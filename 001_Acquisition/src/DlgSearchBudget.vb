''' <summary>
''' Lets the user pick a budget and then one of its budget units in two steps that share one grid.
''' The state field switches between the budget list (2) and the unit list (3). Loading fills the
''' budget table for the current user. Selecting a budget fetches its units and moves to step 3, and
''' selecting a unit stores it and closes the dialog with OK. Back reruns the load handler to return
''' to step 2. Each table is fetched once per step and cached, so search filters the cached rows,
''' and callers read the four public properties after OK.
''' </summary>
Public Class DlgSearchBudget
    Private Property SearchFlag As Integer
    Private Property dtbudget As New DataTable
    Private Property dtbudgetUnit As New DataTable
    Dim acqRecord As New ACQ_RECORD
    ''' <summary>
    ''' Current step: 2 while budgets are listed, 3 while the units of the chosen budget are listed;
    ''' btSelect, btBack and Filter all branch on it.
    ''' </summary>
    Dim state As Integer
    ''' <summary>
    ''' Source column names in code, id, name order; indexes 0, 1 and 2 feed the ColCode, ColID and
    ''' ColName grid cells in both DisplayDGV and Filter.
    ''' </summary>
    Dim ColNameBudget As String() = {"budgetcode", "budgetid", "budgetname"}
    Dim ColNameBudgetUnit As String() = {"unitcode", "unitid", "unitname"}
    Sub New(SearchFlag As Integer)
        InitializeComponent()
        _SearchFlag = SearchFlag
    End Sub

    Private Sub DlgSearchBudget_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The table must be fetched first, because DisplayDGV reads dtbudget as it stands; flag 2
        ' picks the budget column names.
        GetBudget()
        DisplayDGV(dtbudget, 2)
        state = 2
        NameType.Text = "ชื่องบประมาณ"
        Me.Text = "สืบค้นงบประมาณ"

    End Sub

    Private Sub GetBudget()
        dtbudget = acqRecord.GetBudgetGroupByOfficerAccess(BelsaVik.Member.Users.UserID)
    End Sub

    Private Sub GetBudgetUnit(ByVal selectedBudgetId As String)
        dtbudgetUnit = acqRecord.GetBudgetUnitByOfficerAccess(BelsaVik.Member.Users.UserID, selectedBudgetId)
    End Sub

    Public Property BUDGETID As String
    Public Property BUDGETNAME As String
    Public Property BUDGETUNITID As String
    Public Property BUDGETUNITNAME As String

    ''' <summary>
    ''' Clears the grid and adds one row per table row, numbering from 1. A flag other than 2 or 3
    ''' leaves the column list empty, so the first data row throws and the result is False with the
    ''' grid already cleared. An empty table gives an empty grid and True.
    ''' </summary>
    Private Function DisplayDGV(ByVal dt As DataTable, ByVal SearchFlag As Integer) As Boolean
        Try
            Dim i As Integer = 1
            Dim ColumnNames As String() = {}
            If SearchFlag = 2 Then
                ColumnNames = ColNameBudget
            ElseIf SearchFlag = 3 Then
                'แสดง  ส่วนงาน 
                ColumnNames = ColNameBudgetUnit
            End If
            DgvData.Rows.Clear()

            For Each dr As DataRow In dt.Rows
                Dim index As Integer = DgvData.Rows.Add
                Dim row As DataGridViewRow = DgvData.Rows(index)
                row.Cells(ColNo.Name).Value = i
                row.Cells(ColCode.Name).Value = dr.Item(ColumnNames(0)).ToString
                row.Cells(ColID.Name).Value = dr.Item(ColumnNames(1)).ToString
                row.Cells(ColName.Name).Value = dr.Item(ColumnNames(2)).ToString
                i = i + 1
            Next
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    Private Sub btSelect_Click(sender As Object, e As EventArgs) Handles btSelect.Click
        Try
            If state = 2 Then
                Dim index As Integer = DgvData.CurrentRow.Index
                If index = -1 Then
                    Exit Sub
                End If
                ' The id is stored before the unit lookup so the step-3 query covers only this
                ' budget; BUDGETID and BUDGETNAME keep their values if the user goes back.
                BUDGETID = DgvData.Rows(index).Cells(ColID.Name).Value.ToString
                BUDGETNAME = DgvData.Rows(index).Cells(ColName.Name).Value.ToString
                GetBudgetUnit(BUDGETID)
                DisplayDGV(dtbudgetUnit, 3)
                NameType.Text = "ชื่อหน่วยงบประมาณ"
                Me.Text = "สืบค้นหน่วยงบประมาณ"
                btSelect.Text = "Ok"
                btBack.Visible = True
                state = 3
            ElseIf state = 3 Then
                Dim index As Integer = DgvData.CurrentRow.Index
                If index = -1 Then
                    Exit Sub
                End If
                BUDGETUNITID = DgvData.Rows(index).Cells(ColID.Name).Value.ToString
                BUDGETUNITNAME = DgvData.Rows(index).Cells(ColName.Name).Value.ToString
                ' Setting DialogResult on a modal form closes it, and the caller then reads the
                ' budget and unit properties.
                Me.DialogResult = System.Windows.Forms.DialogResult.OK
            End If
        Catch ex As Exception

        End Try

    End Sub

    Private Sub btBack_Click(sender As Object, e As EventArgs) Handles btBack.Click
        If state = 3 Then
            NameType.Text = "Select Budget"
            btSelect.Text = "Select"
            btBack.Visible = False
            ' Reusing the load handler fetches the budget list again, redraws it and sets state
            ' back to 2.
            DlgSearchBudget_Load(sender, e)
        End If
    End Sub


    Private Sub tbxValue_KeyDown(sender As Object, e As KeyEventArgs) Handles tbxValue.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                ' The wait cursor only covers the synchronous Filter call.
                Me.Cursor = Cursors.WaitCursor
                Filter()
                Me.Cursor = Cursors.Default
        End Select
    End Sub

    Private Sub btSearch_Click(sender As Object, e As EventArgs) Handles btSearch.Click
        Filter()
    End Sub

    Private Function Filter() As BelsaVik.Book
        Try

            Dim filters As String
            Dim dv As New DataView
            Dim dt As New DataTable
            Dim i As Integer = 1
            If tbxValue.Text.Length = 0 Then
                tbxValue.Focus()
            End If
            If state = 2 Then
                Dim value As String = acqRecord.RepleceForFilter(tbxValue.Text)
                ' The escaped text is wrapped in wildcards, so typing ab gives budgetname Like
                ' '%ab%', which matches any name containing ab.
                filters = String.Format("budgetname Like '%{0}%'", value)
                ' The DataView filters the cached table in memory, and ToTable copies the matching
                ' rows so the loop can renumber them from 1.
                dv = New DataView(dtbudget, filters, "", DataViewRowState.CurrentRows)
                dt = dv.ToTable
                DgvData.Rows.Clear()
                ' The row count is converted to Boolean, so zero matches skip the loop and leave
                ' the grid empty.
                If dt.Rows.Count Then
                    For Each dr As DataRow In dt.Rows
                        Dim index As Integer = DgvData.Rows.Add
                        Dim row As DataGridViewRow = DgvData.Rows(index)
                        row.Cells(ColNo.Name).Value = i
                        row.Cells(ColCode.Name).Value = dr.Item(ColNameBudget(0)).ToString
                        row.Cells(ColID.Name).Value = dr.Item(ColNameBudget(1)).ToString
                        row.Cells(ColName.Name).Value = dr.Item(ColNameBudget(2)).ToString
                        i = i + 1
                    Next
                End If


            ElseIf state = 3 Then
                Dim value As String = acqRecord.RepleceForFilter(tbxValue.Text)
                ' Same pattern as step 2, but it matches unit names from the table loaded for the
                ' chosen budget.
                filters = String.Format("unitname Like '%{0}%'", value)
                dv = New DataView(dtbudgetUnit, filters, "", DataViewRowState.CurrentRows)
                dt = dv.ToTable
                DgvData.Rows.Clear()
                If dt.Rows.Count Then
                    For Each dr As DataRow In dt.Rows
                        Dim index As Integer = DgvData.Rows.Add
                        Dim row As DataGridViewRow = DgvData.Rows(index)
                        row.Cells(ColNo.Name).Value = i
                        row.Cells(ColCode.Name).Value = dr.Item(ColNameBudgetUnit(0)).ToString
                        row.Cells(ColID.Name).Value = dr.Item(ColNameBudgetUnit(1)).ToString
                        row.Cells(ColName.Name).Value = dr.Item(ColNameBudgetUnit(2)).ToString
                        i = i + 1
                    Next
                End If


            End If
        Catch ex As Exception
            ' The success path also ends without a return value, so callers get Nothing either way
            ' and use the function only for its grid update.
            Return Nothing
        End Try
    End Function
End Class
