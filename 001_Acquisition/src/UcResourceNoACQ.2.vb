Partial Public Class UcResourceNoACQ
    Inherits System.Windows.Forms.UserControl

    Private formID As String = GlobalVar._UcResourceNoACQ
    Private objResource As New Resource
    Private objPolicy As New Policy
    Private objClass As New AcqClass
    Private objItem As New AcqMgnItem
    Public strSQL As String = ""
    Private SGIDList As String = "" 'SGID
    Private List As New ArrayList
    Private SGDT As New DataTable
    Private BudgetID As String = ""
    Private ACQITEMID As String = ""
    Private ACQBIBID As String = ""
    Public currentKey As String = ""
    Private ModeSearch As Boolean = False
#Region "Init"

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Refresh is overridden below, so building the control also loads every list and runs the
        ' first search. It must follow InitializeComponent because it uses the designer controls.
        Refresh()
        ' Add any initialization after the InitializeComponent() call.
    End Sub

    Public Overrides Sub Refresh() 'ฟังก์ชั่น Public จะทำงานเมือมีการเรียกใช้ Control นี้
        SplitContainer1.Panel2Collapsed = True
        ' These combos rely on their design-time items. Setting index 0 throws if a combo has no
        ' items.
        cmbListNum.SelectedIndex = 0
        cmbSearchType.SelectedIndex = 0
        Load_MaterialType()
        Load_SearchPriority()
        Load_BudgetSearch()
        Load_location()

        Load_NoACQ()

        Try
            ' Refresh can run more than once. The old detail control is removed and disposed
            ' before a new one is added, so after this block pnlDetail holds only the new UcBook.
            If Not objBook Is Nothing Then
                pnlDetail.Controls.Clear()
                objBook.Dispose()
            End If
            objBook = New Acquisition.UcBook("view")
            pnlDetail.Size = objBook.Size
            pnlDetail.Controls.Add(objBook)
            objBook.Dock = DockStyle.Fill
        Catch ex As Exception

        End Try
        ' The "9999" arguments are the same value the "all" entries carry in the budget and
        ' location lists, and the location comes from the same lookup that Load_location selects.
        ' The first search therefore matches the filters the combos show after Refresh.
        Query_ACQITEM(0, "9999", objClass.GetOfficerLocation(BelsaVik.Member.Users.UserID), "9999", 0, "", "9999")
        Load_ACQITEM(0)

    End Sub

#End Region

#Region "Search"

    Private Sub Load_BudgetSearch()
        Try
            Dim dt As New DataTable
            dt = objPolicy.QueryBudgetSearch("", "")
            Dim dr As DataRow
            If dt Is Nothing OrElse dt.Rows.Count = 0 Then
                dr = dt.NewRow()
                dr.Item("UPID") = "9999"
                dr.Item("UNITNAME") = BelsaVik.MessageLanguage.getMessage(Me.GetType, "[ทั้งหมด]")
                dt.Rows.Add(dr)
                cmbSearchBudget.DataSource = dt
                cmbSearchBudget.DisplayMember = dt.Columns("UNITNAME").ToString
                cmbSearchBudget.ValueMember = dt.Columns("UPID").ToString
                cmbSearchBudget.SelectedValue = "9999"
            Else
                ' The "all" row is added after the budget rows, so it shows last in the list.
                ' Selecting "9999" makes it the default, so the search starts with no budget
                ' filter.
                dr = dt.NewRow()
                dr.Item("UPID") = "9999"
                dr.Item("UNITNAME") = BelsaVik.MessageLanguage.getMessage(Me.GetType, "[ทั้งหมด]")
                dt.Rows.Add(dr)
                cmbSearchBudget.DataSource = dt
                cmbSearchBudget.DisplayMember = dt.Columns("UNITNAME").ToString
                cmbSearchBudget.ValueMember = dt.Columns("UPID").ToString
                cmbSearchBudget.SelectedValue = "9999"
            End If

        Catch ex As Exception
            ' The third number in the code names the method (1 here, 2 in Load_location), so a
            ' message such as "06.<formID>.1.1" shows which list failed to load.
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 1, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub
    Private Sub Load_location()
        Try
            Dim dt As New DataTable
            Dim db As New BelsaVik.Database.DbExecute
            strSQL = objPolicy.Location()
            dt = db.GetRows(strSQL)
            ' With no locations the combo is left unbound and gets no "all" entry.
            If dt Is Nothing OrElse dt.Rows.Count = 0 Then

            Else
                Dim dr As DataRow
                dr = dt.NewRow()
                dr.Item("LOCATIONID") = "9999"
                dr.Item("LOCATIONNAME") = BelsaVik.MessageLanguage.getMessage(Me.GetType, "[ทั้งหมด]")
                dt.Rows.Add(dr)
                cmblocation.DataSource = dt
                cmblocation.DisplayMember = dt.Columns("LOCATIONNAME").ToString
                cmblocation.ValueMember = dt.Columns("LOCATIONID").ToString
                ' The default is the officer's own location, not the "all" entry that was just
                ' added.
                cmblocation.SelectedValue = objClass.GetOfficerLocation(BelsaVik.Member.Users.UserID)
            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 2, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

#End Region
End Class
