' Fills the search filters of a Windows Forms user control and resets its view. The constructor
' calls Refresh, which hides the condition panel and collapses the second split panel. It then
' binds each filter combo box from Resource or Policy data, replaces the embedded UcBook viewer,
' runs the item query and loads the first item. Most loaders append a row with ID "9999" to the
' data they get, bind the combo box to it and preselect that row. Each loader catches its own
' exceptions and shows a warning coded "06.<formID>.<n>.1", with a distinct n per loader, so the
' failing filter can be identified and the other filters still load.
Imports BelsaVik
Imports BelsaVik.Member

Partial Public Class UcResourceNoComplete
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Used as the second part of every error code shown by the loaders below.
    ''' </summary>
    Public formID As String = GlobalVar._UcResourceNoComplete
    Dim objResource As New Resource
    ''' <summary>
    ''' Shared SQL text: each loader that runs raw SQL overwrites it before calling GetRows, so
    ''' after Refresh it holds the last SQL text written.
    ''' </summary>
    Dim strSQL As String = ""
    Dim SGIDList As String = ""
    Dim List As New ArrayList
    Dim SGDT As New DataTable
    Dim objClass As New AcqClass
    Dim objPolicy As New Policy
    Dim objItem As New AcqMgnItem
    Dim countDT As New DataTable
    Dim BudgetID As String = ""
    Dim PriceList As New ArrayList
    Dim BudgetList As New ArrayList
    Dim ACQITEMID As String = ""
    Dim ACQBIBID As String = ""
    Dim APVFlag As String = "0"
    Dim UPID As String = ""
    Dim PROCESSID As String = ""
    Dim ITEMUPID As String = ""
    Dim currentKey As String = ""
    Private ModeSearch As Boolean = False
    Private status As String = ""

    Public Sub New()
        InitializeComponent()
        ' Refresh runs only after InitializeComponent because it sets properties on the
        ' designer-created controls.
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' Resets the control to its starting state and can be called again later. The two fixed combo
    ''' boxes go back to their first item before the loaders rebind the filter lists.
    ''' </summary>
    Public Overrides Sub Refresh()
        Me.pnCondition.Visible = False
        Me.SplitContainer1.Panel2Collapsed = True
        Me.cmbListNum.SelectedIndex = 0
        Me.cmbSearchType.SelectedIndex = 0

        Load_MaterialType()
        Load_SearchPriority()
        Load_location()
        Load_BudgetSearch()
        Load_ProcessStatus()

        Load_CycleSearch()
        Load_PatronSearch()

        Try
            ' Removes and disposes the previous viewer before creating a new one, so repeated
            ' Refresh calls do not stack viewers in pnlDetail. Any exception in this block is
            ' swallowed, and the query below still runs.
            If objBook IsNot Nothing Then
                pnlDetail.Controls.Clear()
                objBook.Dispose()
            End If
            objBook = New UcBook("view")
            pnlDetail.Size = objBook.Size
            pnlDetail.Controls.Add(objBook)
            objBook.Dock = DockStyle.Fill
        Catch ex As Exception

        End Try

        ' The query runs only after every filter is bound; then the item at index 0 is loaded.
        Query_SearchACQITEM()
        Load_ACQITEM(0)

    End Sub
    Private Sub Load_PatronSearch()
        Try
            Dim DTP As New DataTable
            DTP = objPolicy.QueryPatronSearch("303,306,406,504,505,603,604,704,705", False)
            ' When there are no rows or no table at all, a two-column table is built so the
            ' sentinel row can still be added and the combo box always has at least one entry.
            If DTP Is Nothing OrElse DTP.Rows.Count = 0 Then
                Dim row As DataRow
                If DTP Is Nothing Then
                    DTP = New DataTable
                    DTP.Columns.Add("PATRONID")
                    DTP.Columns.Add("USERSUGGEST")
                End If
                row = DTP.NewRow
                row.Item("PATRONID") = "9999"
                row.Item("USERSUGGEST") = MessageLanguage.getMessage(Me.GetType, "[ทั้งหมด]")
                DTP.Rows.Add(row)
                Me.cmbPatron.DataSource = DTP
                Me.cmbPatron.DisplayMember = DTP.Columns("USERSUGGEST").ToString
                Me.cmbPatron.ValueMember = DTP.Columns("PATRONID").ToString
                SelectValue(Me.cmbPatron, "9999")
            Else
                ' When rows are present, the sentinel row is appended after the queried rows, so
                ' it is the last item yet is still preselected by its value.
                Dim rowz As DataRow
                rowz = DTP.NewRow
                rowz.Item("PATRONID") = "9999"
                rowz.Item("USERSUGGEST") = MessageLanguage.getMessage(Me.GetType, "[ทั้งหมด]")
                DTP.Rows.Add(rowz)
                Me.cmbPatron.DataSource = DTP
                Me.cmbPatron.DisplayMember = DTP.Columns("USERSUGGEST").ToString
                Me.cmbPatron.ValueMember = DTP.Columns("PATRONID").ToString
                SelectValue(Me.cmbPatron, "9999")
            End If
        Catch ex As Exception
            ' Shows, for example, "06.<formID>.1.1" followed by the exception text.
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 1, 1) + vbNewLine + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
    Private Sub Load_MaterialType()
        Try
            Dim DT As New DataTable
            DT = objResource.MatType
            ' Unlike the other loaders, no sentinel row is added here. An empty result leaves
            ' cmbMatType unbound; otherwise the first material type is selected.
            If DT Is Nothing OrElse DT.Rows.Count = 0 Then
            Else
                Me.cmbMatType.DataSource = DT
                Me.cmbMatType.DisplayMember = DT.Columns("MATTYPENAME").ToString
                Me.cmbMatType.ValueMember = DT.Columns("MATTYPEID").ToString
                Me.cmbMatType.SelectedIndex = 0
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 2, 1) + vbNewLine + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
    Private Sub Load_SearchPriority()
        Try
            Dim DTP As New DataTable
            Dim DB As New BelsaVik.Database.DbExecute
            ' The SQL text comes from objPolicy.Priority and runs through a new DbExecute, rather
            ' than through a Policy query method as in Load_PatronSearch.
            strSQL = objPolicy.Priority
            DTP = DB.GetRows(strSQL)
            If DTP Is Nothing OrElse DTP.Rows.Count = 0 Then
                Dim row As DataRow
                If DTP Is Nothing Then
                    DTP = New DataTable
                    DTP.Columns.Add("PRIOID")
                    DTP.Columns.Add("PRIONAME")
                End If
                row = DTP.NewRow
                row.Item("PRIOID") = "9999"
                row.Item("PRIONAME") = MessageLanguage.getMessage(Me.GetType, "[ทั้งหมด]")
                DTP.Rows.Add(row)
                Me.cmbSearchPriority.DataSource = DTP
                Me.cmbSearchPriority.DisplayMember = DTP.Columns("PRIONAME").ToString
                Me.cmbSearchPriority.ValueMember = DTP.Columns("PRIOID").ToString
                SelectValue(Me.cmbSearchPriority, "9999")
            Else
                Dim rowp As DataRow
                rowp = DTP.NewRow
                rowp.Item("PRIOID") = "9999"
                rowp.Item("PRIONAME") = MessageLanguage.getMessage(Me.GetType, "[ทั้งหมด]")
                DTP.Rows.Add(rowp)
                Me.cmbSearchPriority.DataSource = DTP
                Me.cmbSearchPriority.DisplayMember = DTP.Columns("PRIONAME").ToString
                Me.cmbSearchPriority.ValueMember = DTP.Columns("PRIOID").ToString
                SelectValue(Me.cmbSearchPriority, "9999")
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 3, 1) + vbNewLine + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
    Private Sub Load_BudgetSearch()
        Try
            Dim DT As New DataTable
            ' Follows the same pattern as Load_PatronSearch, with UPID as the value and UNITNAME
            ' as the text; failures report n = 4.
            DT = objPolicy.QueryBudgetSearch("", "")
            If DT Is Nothing OrElse DT.Rows.Count = 0 Then
                Dim row As DataRow
                If DT Is Nothing Then
                    DT = New DataTable
                    DT.Columns.Add("UPID")
                    DT.Columns.Add("UNITNAME")
                End If
                row = DT.NewRow
                row.Item("UPID") = "9999"
                row.Item("UNITNAME") = MessageLanguage.getMessage(Me.GetType, "[ทั้งหมด]")
                DT.Rows.Add(row)
                Me.cmbSearchBudget.DataSource = DT
                Me.cmbSearchBudget.DisplayMember = DT.Columns("UNITNAME").ToString
                Me.cmbSearchBudget.ValueMember = DT.Columns("UPID").ToString
                SelectValue(Me.cmbSearchBudget, "9999")
            Else
                Dim rowz As DataRow
                rowz = DT.NewRow
                rowz.Item("UPID") = "9999"
                rowz.Item("UNITNAME") = MessageLanguage.getMessage(Me.GetType, "[ทั้งหมด]")
                DT.Rows.Add(rowz)
                Me.cmbSearchBudget.DataSource = DT
                Me.cmbSearchBudget.DisplayMember = DT.Columns("UNITNAME").ToString
                Me.cmbSearchBudget.ValueMember = DT.Columns("UPID").ToString
                SelectValue(Me.cmbSearchBudget, "9999")
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 4, 1) + vbNewLine + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
    Private Sub Load_location()
        Try
            Dim DT As New DataTable
            Dim DB As New BelsaVik.Database.DbExecute
            strSQL = objPolicy.Location
            DT = DB.GetRows(strSQL)
            ' An empty result leaves cmblocation unbound, because this branch builds no fallback
            ' table; the sentinel row is only added to a queried table.
            If DT Is Nothing OrElse DT.Rows.Count = 0 Then
            Else
                Dim row As DataRow
                row = DT.NewRow
                row.Item("LOCATIONID") = "9999"
                row.Item("LOCATIONNAME") = MessageLanguage.getMessage(Me.GetType, "[ทั้งหมด]")
                DT.Rows.Add(row)
                Me.cmblocation.DataSource = DT
                Me.cmblocation.DisplayMember = DT.Columns("LOCATIONNAME").ToString
                Me.cmblocation.ValueMember = DT.Columns("LOCATIONID").ToString
                ' Instead of the sentinel, the preselected entry is the location returned for the
                ' current user's ID. The sentinel row stays in the list as a choice.
                SelectValue(Me.cmblocation, objClass.GetOfficerLocation(Users.UserID))
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 5, 1) + vbNewLine + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
End Class
