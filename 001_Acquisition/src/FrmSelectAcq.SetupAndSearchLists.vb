' Sets up the acquisition selection form. The constructor adjusts buttons and tabs to system
' parameters and user permissions. Refresh fills the search combo boxes, puts a view-mode book
' control in the detail panel and runs the first item query. Each Load_ method binds one combo to
' a DataTable, and every one except material type adds a catch-all row valued "9999" and selects
' it. ClearControl swaps the detail control to match the selected material type and an edit mode.
' The loaders share the strSQL field as scratch space, and a failure shows a message box with a
' four-part code built from formID.
Imports BelsaVik
Imports BelsaVik.Database
Imports System.Drawing.Printing
Imports System.Data.OleDb
Imports System.ComponentModel

Partial Public Class FrmSelectAcq
    Inherits BelsaVik._inheritForm
    Implements ItfAcquisition

    ''' <summary>
    ''' Runs parameter checks first and permission checks second, so a button made visible by the
    ''' parameters can still end up disabled for a user who lacks the privilege.
    ''' </summary>
    Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        If BelsaVik.Parameters.getParamBool("UseFastAcq") Then
            btnFast.Visible = True
            btnCreatePO.Visible = False
            btnCash.Visible = False
            btnQuotation.Visible = False
        Else
            btnFast.Visible = False
        End If

        ' Disposing a TabPage removes it from TabControl1. When the parameter is off, the serial
        ' tab is gone rather than hidden, and a later lookup of TabPages("TabPage2") by key
        ' returns Nothing.
        If BelsaVik.Parameters.getParamBool("UseAcqSerial") = False Then
            Me.TabControl1.TabPages("TabPage2").Dispose()
        End If
        If BelsaVik.Parameters.getParamBool("UseEDatabase") = False Then
            Me.TabControl1.TabPages("TabPage3").Dispose()
        End If


        _rStatus = 2
        ' Without ACQADDSUGGESTFLAG only the new toolbar button is disabled. Neither permission
        ' check touches btnFast.
        If Member.UserPrivilege.Permission("ACQADDSUGGESTFLAG") = False Then
            tsbNew.Enabled = False
        End If
        ' Disables the five selection buttons, including btnCompliment and btnNoAcq, which the
        ' fast-mode switch above leaves alone.
        If Member.UserPrivilege.Permission("ACQSELECTFLAG") = False Then
            btnCreatePO.Enabled = False
            btnCash.Enabled = False
            btnQuotation.Enabled = False
            btnCompliment.Enabled = False
            btnNoAcq.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Second part of every loader error code. A location failure, for example, shows
    ''' "06.&lt;formID&gt;.4.1" followed by the exception message.
    ''' </summary>
    Dim formID As Integer = GlobalVar._FrmSelectAcq
    Dim result As Integer = 0
    Dim objResource As New Acquisition.Resource
    Dim objSuggestion As New Acquisition.AcqSuggestionClass
    Dim objDoc As New Acquisition.AcqDocumentClass
    Dim objItem As New Acquisition.AcqMgnItem
    Dim objClass As New Acquisition.AcqClass
    Dim objPolicy As New Acquisition.Policy

    Dim countDT As New DataTable
    Dim BudgetID As String = ""
    Dim List As New ArrayList
    Dim PriceList As New ArrayList
    Dim BudgetList As New ArrayList
    Dim VendorList As New ArrayList
    Dim SGIDList As String = ""
    ''' <summary>
    ''' Shared scratch field. Load_CycleSearch, Load_location and Load_SearchPriority each overwrite
    ''' it with their own policy query before running it.
    ''' </summary>
    Dim strSQL As String = ""
    Dim ACQITEMID As String = ""
    Dim ACQBIBID As String = ""
    Dim SGDT As New DataTable
    Dim APVFlag As String = "0"
    Dim UPID As String = ""
    Dim memberid As String = ""
    Dim ITEMUPID As String = ""
    Dim curQTY As Integer = 0
    Dim SGDTFlag As Integer = 0
    Dim currentKey As String = ""
    Dim ModeSearch As Boolean = False
    Dim check As Boolean = False
    Dim editmode As Boolean = False
    Public WriteOnly Property [ParentPanel]() As Panel Implements BelsaVik.ItfAcquisition.ParentPanel
        Set(ByVal value As Panel)
            _parentPanel = value
        End Set
    End Property
    Public ReadOnly Property getForm() As System.Windows.Forms.Form Implements BelsaVik.ItfAcquisition.getForm
        Get
            Return Me
        End Get
    End Property
    ''' <summary>
    ''' Overrides Control.Refresh, so any Refresh call on this form reloads every search list,
    ''' collapses the detail panel and re-runs the item query. It is not only a repaint.
    ''' </summary>
    Public Overrides Sub Refresh()
        'Query ข้อมูลของใบสั่งซื้อ
        SplitContainer1.Panel2Collapsed = True
        cmbListNum.SelectedIndex = 0
        cmbSearchType.SelectedIndex = 0
        _rStatus = 2
        Load_location()
        Load_MaterialType()
        Load_SearchPriority()
        Load_BudgetSearch()
        Load_PatronSearch()
        Load_CycleSearch()
        Load_Officer()

        ' Always puts a view-mode book control in the panel, whatever material type the combo now
        ' shows. Any earlier book control is removed from the panel before it is disposed.
        Try
            If (objBook Is Nothing) = False Then
                Me.pnlDetail.Controls.Clear()
                objBook.Dispose()
            End If

            objBook = New Acquisition.UcBook("view")
            Me.pnlDetail.Size = objBook.Size
            Me.pnlDetail.Controls.Add(objBook)
            objBook.Dock = DockStyle.Fill
        Catch ex As Exception

        End Try
        ' Passes fixed filter values, several of them "9999", plus the location of the current
        ' user, instead of reading the combos that were just loaded. Load_ACQITEM(0) then runs on
        ' that result.
        Query_AcqItem("2", "", 0, "", objClass.GetLocationUserID(Member.Users.UserID), "9999", "9999", "9999", "", "", "9999", "9999")
        Load_ACQITEM(0)
    End Sub
    ''' <summary>
    ''' Uses CInt on the selected material type value, so cmbMatType must be bound and hold a
    ''' numeric MATTYPEID. Type 1 gets UcBook, 4 gets UcMap, and 3, 5, 6 and 7 get UcComputerFile.
    ''' Any other type leaves the panel unchanged. The mode becomes the string "edit", "new" or
    ''' "view" passed to the new control.
    ''' </summary>
    Private Sub ClearControl(ByVal mode As GlobalVar.EditMode)
        'ถ้ามีการ new UC ให้ clear ของเก่าเสมอๆ แม้จะใน mode เดียวกัน
        Select Case CInt(cmbMatType.SelectedValue.ToString)
            Case 1 'กรณีเป็นหนังสือ
                Try
                    ' The panel is cleared only when a previous book control exists. Controls of
                    ' another kind already in the panel stay there unless their own branch runs.
                    If (objBook Is Nothing) = False Then
                        Me.pnlDetail.Controls.Clear()
                        objBook.Dispose()
                    End If
                    Select Case mode
                        Case GlobalVar.EditMode.Edit
                            objBook = New Acquisition.UcBook("edit")
                        Case GlobalVar.EditMode.New
                            objBook = New Acquisition.UcBook("new")
                        Case GlobalVar.EditMode.View
                            objBook = New Acquisition.UcBook("view")
                    End Select
                    Me.pnlDetail.Size = objBook.Size
                    Me.pnlDetail.Controls.Add(objBook)
                    objBook.Dock = DockStyle.Fill
                Catch ex As Exception

                End Try
            Case 4 'กรณีเป็นแผนที่
                Try
                    ' objMap starts as an empty UserControl from its field initializer, so this
                    ' branch always finds a control to clear and dispose, even on first use.
                    If (objMap Is Nothing) = False Then
                        pnlDetail.Controls.Clear()
                        objMap.Dispose()
                    End If
                    Select Case mode
                        Case GlobalVar.EditMode.Edit
                            objMap = New Acquisition.UcMap("edit")
                        Case GlobalVar.EditMode.New
                            objMap = New Acquisition.UcMap("new")
                        Case GlobalVar.EditMode.View
                            objMap = New Acquisition.UcMap("view")
                    End Select
                    Me.pnlDetail.Size = objMap.Size
                    Me.pnlDetail.Controls.Add(objMap)
                    objMap.Dock = DockStyle.Fill
                Catch ex As Exception

                End Try
            ' Types 3, 5, 6 and 7 all share the single computer-file control.
            Case 3, 5, 6, 7
                Try
                    If (objComputer Is Nothing) = False Then
                        Me.pnlDetail.Controls.Clear()
                        objComputer.Dispose()
                    End If
                    Select Case mode
                        Case GlobalVar.EditMode.Edit
                            objComputer = New Acquisition.UcComputerFile("edit")
                        Case GlobalVar.EditMode.New
                            objComputer = New Acquisition.UcComputerFile("new")
                        Case GlobalVar.EditMode.View
                            objComputer = New Acquisition.UcComputerFile("view")
                    End Select
                    Me.pnlDetail.Size = objComputer.Size
                    Me.pnlDetail.Controls.Add(objComputer)
                    objComputer.Dock = DockStyle.Fill
                Catch ex As Exception

                End Try
        End Select

    End Sub
    Private _CRTYPEID As Integer = 2
    Dim objMap As New System.Windows.Forms.UserControl
    Dim _order As acqSort = acqSort.Defaultvalue

#Region "Policy"

    ''' <summary>
    ''' Unlike the location, priority and patron loaders, this one still binds the combo when the
    ''' query returns nothing. It builds a two-column table so the catch-all row has columns to
    ''' fill.
    ''' </summary>
    Private Sub Load_CycleSearch()
        Dim db As New DbExecute
        Try
            Dim DT As New DataTable
            strSQL = objPolicy.QuerySuggestCycle
            DT = db.GetRows(strSQL)
            Dim all As DataRow
            ' The "9999" row is added and the combo bound either way, so an empty cycle result still
            ' leaves one selectable entry.
            If DT Is Nothing Then
                DT = New DataTable
                DT.Columns.Add("CYCID")
                DT.Columns.Add("CYCDESC")
            End If
            all = DT.NewRow
            all("CYCID") = "9999"
            all("CYCDESC") = getMessage("[ทั้งหมด]")
            DT.Rows.Add(all)

            cmbCycle.DataSource = DT
            cmbCycle.DisplayMember = DT.Columns("CYCDESC").ToString
            cmbCycle.ValueMember = DT.Columns("CYCID").ToString
            SelectValue(cmbCycle, "9999")
        Catch ex As Exception
            ' The third part of the code, 1 here, names the loader that failed. Patron, budget,
            ' location, material type and priority use 2 to 6.
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 1, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub
    ''' <summary>
    ''' When the patron query returns null or no rows, nothing is bound, so cmbPatron keeps whatever
    ''' data source it had before.
    ''' </summary>
    Private Sub Load_PatronSearch()
        Try
            Dim DT As New DataTable
            DT = objPolicy.QueryPatronSearch("2", False)
            If DT Is Nothing OrElse DT.Rows.Count = 0 Then
            Else
                Dim all As DataRow
                all = DT.NewRow
                all("PATRONID") = "9999"
                all("USERSUGGEST") = getMessage("[ทั้งหมด]")
                DT.Rows.Add(all)

                cmbPatron.DataSource = DT
                cmbPatron.DisplayMember = DT.Columns("USERSUGGEST").ToString
                cmbPatron.ValueMember = DT.Columns("PATRONID").ToString
                SelectValue(cmbPatron, "9999")
            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 2, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub
    ''' <summary>
    ''' Follows the same pattern as the cycle loader: a null result becomes an empty UPID/UNITNAME
    ''' table, so the budget combo always gets at least the "9999" entry.
    ''' </summary>
    Private Sub Load_BudgetSearch()
        Try
            Dim DT As New DataTable
            DT = objPolicy.QueryBudgetSearch("2", "")
            Dim all As DataRow
            If DT Is Nothing Then
                DT = New DataTable
                DT.Columns.Add("UPID")
                DT.Columns.Add("UNITNAME")
            End If
            all = DT.NewRow
            all("UPID") = "9999"
            all("UNITNAME") = getMessage("[ทั้งหมด]")
            DT.Rows.Add(all)

            cmbSearchBudget.DataSource = DT
            cmbSearchBudget.DisplayMember = DT.Columns("UNITNAME").ToString
            cmbSearchBudget.ValueMember = DT.Columns("UPID").ToString
            SelectValue(cmbSearchBudget, "9999")
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 3, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub
    ''' <summary>
    ''' An empty or null location result leaves cmblocation unbound and skips the catch-all row.
    ''' </summary>
    Private Sub Load_location()
        Dim db As New DbExecute
        Try
            Dim DT As New DataTable
            strSQL = objPolicy.Location
            DT = db.GetRows(strSQL)
            If DT Is Nothing OrElse DT.Rows.Count = 0 Then
            Else
                Dim all As DataRow
                all = DT.NewRow
                all("LOCATIONID") = "9999"
                all("LOCATIONNAME") = getMessage("[ทั้งหมด]")
                DT.Rows.Add(all)

                cmblocation.DataSource = DT
                cmblocation.DisplayMember = DT.Columns("LOCATIONNAME").ToString
                cmblocation.ValueMember = DT.Columns("LOCATIONID").ToString
                SelectValue(cmblocation, "9999")
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 4, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub
    ''' <summary>
    ''' Adds no catch-all row and selects the first material type. Each index change feeds the
    ''' MATTYPEID that ClearControl converts with CInt, and an empty result leaves the combo
    ''' unbound.
    ''' </summary>
    Private Sub Load_MaterialType()
        Try
            Dim DT As New DataTable
            DT = objResource.MatType
            If DT Is Nothing OrElse DT.Rows.Count = 0 Then
            Else
                cmbMatType.DataSource = DT
                cmbMatType.DisplayMember = DT.Columns("MATTYPENAME").ToString
                cmbMatType.ValueMember = DT.Columns("MATTYPEID").ToString
                cmbMatType.SelectedIndex = 0
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 5, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub
    ''' <summary>
    ''' Behaves like Load_location: the priority combo is bound and set to "9999" only when the
    ''' query returns at least one row.
    ''' </summary>
    Private Sub Load_SearchPriority()
        Dim db As New DbExecute
        Try
            Dim DT As New DataTable
            strSQL = objPolicy.Priority
            DT = db.GetRows(strSQL)
            If DT Is Nothing OrElse DT.Rows.Count = 0 Then
            Else
                Dim all As DataRow
                all = DT.NewRow
                all("PRIOID") = "9999"
                all("PRIONAME") = getMessage("[ทั้งหมด]")
                DT.Rows.Add(all)

                cmbSearchPriority.DataSource = DT
                cmbSearchPriority.DisplayMember = DT.Columns("PRIONAME").ToString
                cmbSearchPriority.ValueMember = DT.Columns("PRIOID").ToString
                SelectValue(cmbSearchPriority, "9999")
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 6, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub


#End Region
End Class
