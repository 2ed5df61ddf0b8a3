' Code-behind for a suggestion screen that fills search filter combo boxes and collects the
' checked suggestion IDs from a grid. Refresh resets the selectors and reloads each filter list,
' puts a fresh UcBook view into the detail panel, and then runs an initial query in which "9999"
' means no filter. Most filter loaders add a "9999" row labelled with the all-items message, so
' the same sentinel works both in the combos and in the query arguments. Select_SGIDList and
' Select_NOSGIDList rebuild the shared List field from checked grid rows for whichever action runs
' next.
Imports BelsaVik
Imports BelsaVik.Util
Imports BelsaVik.Database
Imports BelsaVik.Member

Imports System
Imports System.Data
Imports System.Data.OleDb
Imports System.XML


Partial Public Class FrmSuggestion
    Inherits BelsaVik._inheritForm
    Implements ItfAcquisition

    ''' <summary>
    ''' Used in the error codes shown by each loader, formatted as "06.&lt;formID&gt;.&lt;method
    ''' number&gt;.1".
    ''' </summary>
    Private formID As Integer = GlobalVar._FrmSuggestion

    'ประกาศตัวแปร Object
    Private objResource As Resource = New Resource()            'จัดการข้อมูลทรัพยากร
    Private objSuggestion As AcqSuggestionClass = New AcqSuggestionClass()    'จัดการข้อมูล Acq. Finance
    Private objClass As AcqClass = New AcqClass()            'จัดการข้อมูล Acq. Finance
    Private objPolicy As Policy = New Policy()            'จัดการข้อมูล Acq. Finance
    Private objItem As AcqMgnItem = New AcqMgnItem()        'จัดการข้อมูลเล่มทรัพยากร

    Private objVendor As Vendor = New Vendor()     'จัดการข้อมูลผู้ขาย
    ''' <summary>
    ''' Both warning texts start from the same message key, so they are equal until something
    ''' reassigns them.
    ''' </summary>
    Private WarningTextTH As String = MyBase.getMessage("ไม่ระบุ")
    Private WarningTextENG As String = MyBase.getMessage("ไม่ระบุ")
    Private WarningResponse As Boolean = True
    Private _CRTYPEID As Integer = 1
    Private editmode As Boolean = False
    Dim SGDT As DataTable = New DataTable()
    Private BudgetID As String = ""
    Private UserID As String = ""
    Private strSQL As String = ""
    Private SGMode As String = "New"   'ประเภทหน้าจอ
    ''' <summary>
    ''' Page index, starting at 1.
    ''' </summary>
    Private cPage As Integer = 1 'PageIndex 
    ''' <summary>
    ''' Holds the SGID strings gathered by Select_SGIDList or Select_NOSGIDList. Each call replaces
    ''' it with a new ArrayList.
    ''' </summary>
    Private List As ArrayList = New ArrayList()
    Private SGIDList As String = ""
    Private SGID As String = ""
    Private result As Integer = 0
    Private SGIDFlag As Integer = 0
    Private currentKey As String = ""
    Private ModeSearch As Boolean = False


    ''' <summary>
    ''' Starts as an empty UserControl rather than Nothing, so the Nothing check in Refresh passes
    ''' on the first call and that placeholder is disposed before UcBook replaces it.
    ''' </summary>
    Private objBook As System.Windows.Forms.UserControl = New UserControl()
    Private objComputer As System.Windows.Forms.UserControl = New UserControl()
    Private objMap As System.Windows.Forms.UserControl = New UserControl()
    Private selectRow As Integer = 0
    Private _order As AcqEnum.acqSort = acqSort.Defaultvalue

    ''' <summary>
    ''' Besides the designer setup, this picks the first item in both list selectors, hides the
    ''' split container's second panel, and disables the two acquisition buttons for users without
    ''' the ACQSELECTWEBFLAG permission.
    ''' </summary>
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        cmbListNum.SelectedIndex = 0
        cmbSearchType.SelectedIndex = 0
        Me.SplitContainer1.Panel2Collapsed = True

        If Not BelsaVik.Member.UserPrivilege.Permission("ACQSELECTWEBFLAG") Then
            Me.BtnACQ.Enabled = False
            Me.btnNoAcq.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Reloads the filters in a fixed order before querying, so every combo holds its "9999" entry
    ''' when the first search runs. It also restores the same selector and panel state that the
    ''' constructor sets.
    ''' </summary>
    Public Overrides Sub Refresh()
        cmbListNum.SelectedIndex = 0
        cmbSearchType.SelectedIndex = 0
        Me.SplitContainer1.Panel2Collapsed = True

        Load_location()
        Load_MaterialType()
        Load_SearchPriority()
        Load_BudgetSearch()
        Load_PatronSearch()

        Load_CycleSearch()

        ' Clears the panel before disposing the old view, so the panel never holds a disposed
        ' control. Any error while swapping the view is swallowed, and the query below still runs.
        Try
            If Not objBook Is Nothing Then
                pnlDetail.Controls.Clear()
                objBook.Dispose()
            End If

            objBook = New UcBook("view")
            pnlDetail.Size = objBook.Size
            pnlDetail.Controls.Add(objBook)
            objBook.Dock = DockStyle.Fill
        Catch ex As Exception

        End Try

        ' The initial search uses the officer's location from objClass.GetOfficerLocation and
        ' passes "9999" for the filters that default to all. This matches the sentinel value that
        ' the loaders preselect.
        Query_Suggestion(1, "", 0, "", objClass.GetOfficerLocation(BelsaVik.Member.Users.UserID), "9999", "9999", "9999", "", "", "9999")
        Load_Suggestion(0)
    End Sub

    Public ReadOnly Property getForm() As System.Windows.Forms.Form Implements ItfAcquisition.getForm
        Get
            Return Me
        End Get
    End Property

    ''' <summary>
    ''' Write-only: the host hands over its panel, which is kept in _parentPanel.
    ''' </summary>
    Public WriteOnly Property ParentPanel As Panel Implements ItfAcquisition.ParentPanel
        Set(value As Panel)
            _parentPanel = value
        End Set
    End Property

    ''' <summary>
    ''' The cycle list comes from objPolicy.QuerySuggestCycle. Both branches append the same "9999"
    ''' all row, so the combo always has at least that entry when the query succeeds.
    ''' </summary>
    Private Sub Load_CycleSearch()
        Try
            Dim dataTable As DataTable = New DataTable()
            Dim dbExec As DbExecute = New DbExecute()
            strSQL = objPolicy.QuerySuggestCycle()
            dataTable = dbExec.GetRows(strSQL)

            If dataTable.Rows.Count > 0 Then
                Dim dr As DataRow = dataTable.NewRow
                dr("CYCID") = "9999"
                dr("CYCDESC") = MyBase.getMessage("[ทั้งหมด]")
                dataTable.Rows.Add(dr)
                cmbCycle.DataSource = dataTable
                cmbCycle.DisplayMember = dataTable.Columns("CYCDESC").ToString()
                cmbCycle.ValueMember = dataTable.Columns("CYCID").ToString()
                SelectValue(cmbCycle, "9999")
            Else
                Dim dr As DataRow = dataTable.NewRow
                dr("CYCID") = "9999"
                dr("CYCDESC") = MyBase.getMessage("[ทั้งหมด]")
                dataTable.Rows.Add(dr)
                cmbCycle.DataSource = dataTable
                cmbCycle.DisplayMember = dataTable.Columns("CYCDESC").ToString()
                cmbCycle.ValueMember = dataTable.Columns("CYCID").ToString()
                SelectValue(cmbCycle, "9999")
            End If
        Catch ex As Exception
            Dim sMessage As String = String.Format("{0}.{1}.{2}.{3}", "06", formID, 1, 1)
            MessageBox.Show(sMessage & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub


    ''' <summary>
    ''' Lists each distinct user who made a suggestion with sgstatus 1, shown as first name plus
    ''' last name. The culture check picks which language comes first, and NVL falls back to the
    ''' other language's name when a part is null.
    ''' </summary>
    Private Sub Load_PatronSearch()
        Dim dbExec As DbExecute = New DbExecute()
        Try
            Dim dataTable As DataTable = New DataTable()
            ' Only the exact culture "en" selects English-first names. Any other value selects
            ' Thai-first names.
            If LocalSettings.Default.SysCulture.ToString = "en" Then
                strSQL = "select distinct a.SUGGESTUSERID " _
                        & ",nvl(p.FNAMEENG,p.fnamethai) || ' ' || nvl(p.LNAMEENG,p.lnamethai) as USERSUGGEST " _
                        & "from lib_acqsuggestion a,lib_ptmember p,lib_ptuser u"
                strSQL += " where a.SUGGESTUSERID = u.userid and u.memberid=p.memberid"
                strSQL += " and a.sgstatus=1"
                strSQL += " order by USERSUGGEST"
            Else
                strSQL = "select distinct a.SUGGESTUSERID " _
                        & ",nvl(p.FNAMETHAI,p.FNAMEENG) || ' ' || nvl(p.LNAMETHAI,p.LNAMEENG) as USERSUGGEST " _
                        & "from lib_acqsuggestion a,lib_ptmember p,lib_ptuser u"
                strSQL += " where a.SUGGESTUSERID = u.userid and u.memberid=p.memberid"
                strSQL += " and a.sgstatus=1"
                strSQL += " order by USERSUGGEST"
            End If
            dataTable = dbExec.GetRows(strSQL)
            ' The "9999" row is always added. With no patrons found, the combo holds only
            ' the "all" entry.
            If dataTable Is Nothing Then
                dataTable = New DataTable()
                dataTable.Columns.Add("SUGGESTUSERID")
                dataTable.Columns.Add("USERSUGGEST")
            End If
            Dim dr As DataRow = dataTable.NewRow
            dr("SUGGESTUSERID") = "9999"
            dr("USERSUGGEST") = MyBase.getMessage("[ทั้งหมด]")
            dataTable.Rows.Add(dr)
            cmbPatron.DataSource = dataTable
            cmbPatron.DisplayMember = dataTable.Columns("USERSUGGEST").ToString()
            cmbPatron.ValueMember = dataTable.Columns("SUGGESTUSERID").ToString()
            SelectValue(cmbPatron, "9999")
        Catch ex As Exception
            ' Uses method number 2 in the error code, e.g. "06.<formID>.2.1".
            Dim sMessage As String = String.Format("{0}.{1}.{2}.{3}", "06", formID, 2, 1)
            MessageBox.Show(sMessage & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub


    ''' <summary>
    ''' Builds budget entries as "year: unit name" from suggestions with sgstatus 1, joining unit
    ''' policy, unit and budget. Rows are sorted newest year first, then by that label. The combo
    ''' value is UPID, so the sentinel row sets UPID and UNITNAME only.
    ''' </summary>
    Private Sub Load_BudgetSearch()
        Try
            Dim dataTable As DataTable = New DataTable()
            Dim dbExec As DbExecute = New DbExecute()
            If LocalSettings.Default.SysCulture.ToString = "en" Then
                strSQL = "select distinct b.year,a.upid,b.year || ': ' || nvl(u.unitnameeng,u.unitnamethai)  as unitname"
                strSQL += " from lib_acqsuggestion a,lib_acqunit u,lib_acqunitpolicy uc,lib_acqbudget b"
                strSQL += " where a.upid = uc.upid"
                strSQL += " and uc.unitid = u.unitid"
                strSQL += " and uc.budgetid=b.budgetid"
                strSQL += " and a.sgstatus=1"
                ' The label expression is repeated here instead of using its alias, so the sort
                ' order matches the displayed text.
                strSQL += " order by b.year desc,b.year || ': ' || nvl(u.unitnameeng,u.unitnamethai)"
            Else
                strSQL = "select distinct b.year,a.upid,b.year || ': ' || nvl(u.unitnamethai,u.unitnameeng)  as unitname"
                strSQL += " from lib_acqsuggestion a,lib_acqunit u,lib_acqunitpolicy uc,lib_acqbudget b"
                strSQL += " where a.upid = uc.upid"
                strSQL += " and uc.unitid = u.unitid"
                strSQL += " and uc.budgetid=b.budgetid"
                strSQL += " and a.sgstatus=1"
                strSQL += " order by b.year desc,b.year || ': ' || nvl(u.unitnamethai,u.unitnameeng)"
            End If
            dataTable = dbExec.GetRows(strSQL)
            If dataTable.Rows.Count > 0 Then
                Dim dr As DataRow = dataTable.NewRow
                dr("UPID") = "9999"
                dr("UNITNAME") = MyBase.getMessage("[ทั้งหมด]")
                dataTable.Rows.Add(dr)
                cmbSearchBudget.DataSource = dataTable
                cmbSearchBudget.DisplayMember = dataTable.Columns("UNITNAME").ToString()
                cmbSearchBudget.ValueMember = dataTable.Columns("UPID").ToString()
                SelectValue(cmbSearchBudget, "9999")
            Else
                Dim dr As DataRow = dataTable.NewRow
                dr("UPID") = "9999"
                dr("UNITNAME") = MyBase.getMessage("[ทั้งหมด]")
                dataTable.Rows.Add(dr)
                cmbSearchBudget.DataSource = dataTable
                cmbSearchBudget.DisplayMember = dataTable.Columns("UNITNAME").ToString()
                cmbSearchBudget.ValueMember = dataTable.Columns("UPID").ToString()
                SelectValue(cmbSearchBudget, "9999")
            End If
        Catch ex As Exception
            Dim sMessage As String = String.Format("{0}.{1}.{2}.{3}", "06", formID, 3, 1)
            MessageBox.Show(sMessage & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    ''' <summary>
    ''' Unlike the cycle, patron and budget loaders, this only binds the combo when the location
    ''' query returns rows. With no rows, cmblocation keeps its previous data and gets no "9999"
    ''' entry.
    ''' </summary>
    Private Sub Load_location()
        Try
            Dim dataTable As DataTable = New DataTable()
            Dim dbExec As DbExecute = New DbExecute()
            strSQL = Me.objPolicy.Location()
            dataTable = dbExec.GetRows(strSQL)
            If dataTable.Rows.Count > 0 Then
                Dim dr As DataRow = dataTable.NewRow
                dr("LOCATIONID") = "9999"
                dr("LOCATIONNAME") = MyBase.getMessage("[ทั้งหมด]")
                dataTable.Rows.Add(dr)
                cmblocation.DataSource = dataTable
                cmblocation.DisplayMember = dataTable.Columns("LOCATIONNAME").ToString()
                cmblocation.ValueMember = dataTable.Columns("LOCATIONID").ToString()
                SelectValue(cmblocation, "9999")
            End If
        Catch ex As Exception
            Dim sMessage As String = String.Format("{0}.{1}.{2}.{3}", "06", formID, 4, 1)
            MessageBox.Show(sMessage & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    ''' <summary>
    ''' Material types come straight from objResource.MatType, and no all row is added. The first
    ''' returned type is selected, and an empty result leaves the combo unchanged.
    ''' </summary>
    Private Sub Load_MaterialType()
        Try
            Dim dataTable As DataTable = New DataTable()
            dataTable = objResource.MatType()
            If dataTable.Rows.Count > 0 Then
                cmbMatType.DataSource = dataTable
                cmbMatType.DisplayMember = dataTable.Columns("MATTYPENAME").ToString()
                cmbMatType.ValueMember = dataTable.Columns("MATTYPEID").ToString()
                cmbMatType.SelectedIndex = 0
            End If
        Catch ex As Exception
            Dim sMessage As String = String.Format("{0}.{1}.{2}.{3}", "06", formID, 5, 1)
            MessageBox.Show(sMessage & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
    ''' <summary>
    ''' Priorities come from objPolicy.Priority. As with locations, the "9999" row is added and
    ''' bound only when at least one priority exists.
    ''' </summary>
    Private Sub Load_SearchPriority()
        Try
            Dim dataTable As DataTable = New DataTable()
            Dim dbExec As DbExecute = New DbExecute()
            strSQL = Me.objPolicy.Priority()
            dataTable = dbExec.GetRows(strSQL)
            If dataTable.Rows.Count > 0 Then
                Dim dr As DataRow = dataTable.NewRow
                dr("PRIOID") = "9999"
                dr("PRIONAME") = MyBase.getMessage("[ทั้งหมด]")
                dataTable.Rows.Add(dr)
                cmbSearchPriority.DataSource = dataTable
                cmbSearchPriority.DisplayMember = dataTable.Columns("PRIONAME").ToString()
                cmbSearchPriority.ValueMember = dataTable.Columns("PRIOID").ToString()
                SelectValue(cmbSearchPriority, "9999")
            End If
        Catch ex As Exception
            Dim sMessage As String = String.Format("{0}.{1}.{2}.{3}", "06", formID, 6, 1)
            MessageBox.Show(sMessage & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try

    End Sub

    ''' <summary>
    ''' Collects the SGID of every grid row whose first cell reads as True and whose ColSGID text is
    ''' not empty. No check on the suggesting user is made here.
    ''' </summary>
    Private Sub Select_NOSGIDList()

        List = New ArrayList()

        For Each row As DataGridViewRow In dgvSuggestion.Rows
            ' And is not short-circuiting, so the ColSGID text is read even for rows that are not
            ' checked.
            If CBool(row.Cells(0).Value) And row.Cells("ColSGID").Value.ToString.Length > 0 Then
                List.Add(row.Cells("ColSGID").Value.ToString)
            End If
        Next

    End Sub

    ''' <summary>
    ''' Same collection as Select_NOSGIDList, but each checked row must also have a suggesting user.
    ''' </summary>
    Private Sub Select_SGIDList()

        List = New ArrayList()

        For Each row As DataGridViewRow In dgvSuggestion.Rows
            If CBool(row.Cells(0).Value) And row.Cells("ColSGID").Value.ToString.Length > 0 Then
                ' The first checked row with an empty ColSUGGESTUSERID shows a warning naming that
                ' row's second-cell value. It then empties List and stops, so callers receive an
                ' empty list instead of a partial one.
                If row.Cells("ColSUGGESTUSERID").Value.ToString = "" Then
                    MessageBox.Show("รายการที่ " & row.Cells(1).Value.ToString & " ไม่มีข้อมูลผู้เสนอซื้อ", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    List.Clear()
                    Exit Sub
                Else
                    List.Add(row.Cells("ColSGID").Value.ToString)
                End If

            End If
        Next

    End Sub

End Class
