' Sets up the quotation control's lists and shows one chosen title's details and budget. The
' constructor hides the second split panel, picks the first search options and calls the
' overridden Refresh. Refresh reloads the combo boxes, puts a view-mode UcBook in pnlDetail, and
' then runs Query_AcqItem and Load_ACQITEM. Load_Detail reads ACQBIBID, ItemUPID and SGDT, which
' are set elsewhere. It fills the panel and budget boxes and sets BudgetID, UserID and curQTY.
' Each failure shows a code "06.formID.n.1" followed by the exception message.
Imports BelsaVik

Partial Public Class UcQuotationResource
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Used as the second part of every error code shown in this control.
    ''' </summary>
    Dim formID As String = GlobalVar._UcQuotationResource
    Dim result As Integer = 0

    Dim objResource As New Resource
    Dim objSuggestion As New AcqSuggestionClass
    Dim objItem As New AcqMgnItem
    Dim objClass As New AcqClass
    Dim objPolicy As New Policy
    Dim countDT As New DataTable
    Dim BudgetID As String = ""
    Dim List As New ArrayList
    Dim PriceList As New ArrayList
    Dim SGIDList As String = ""
    Dim strSQL As String = ""
    Dim ACQITEMID As String = ""
    Dim ACQBIBID As String = ""
    Dim SGDT As New DataTable
    Dim APVFlag As String = "0"
    Dim UPID As String = ""
    Dim ItemUPID As String = ""
    Dim UserID As String = ""
    Dim curQTY As Integer = 0

    Dim currentKey As String = ""
    Dim ModeSearch As Boolean = False
    Dim editmode As Boolean = False
    Private _CRTYPEID As Integer = 2
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()
        SplitContainer1.Panel2Collapsed = True
        ' Add any initialization after the InitializeComponent() call.
        cmbListNum.SelectedIndex = 0
        cmbSearchType.SelectedIndex = 0
        Refresh()
    End Sub
    ''' <summary>
    ''' Because this overrides Control.Refresh, any call meant only to redraw the control also
    ''' reloads the lists and data.
    ''' </summary>
    Public Overrides Sub Refresh()
        Load_MaterialType()
        Load_BudgetCMB()
        Load_location()

        Try
            ' In a single-line If, every statement after Then is conditional, so both Clear and
            ' Dispose run only when objBook exists.
            If objBook IsNot Nothing Then pnlDetail.Controls.Clear() : objBook.Dispose()
            objBook = New UcBook("view")
            ' The panel takes the control's size before the control is docked to fill it.
            pnlDetail.Size = objBook.Size
            pnlDetail.Controls.Add(objBook)
            objBook.Dock = DockStyle.Fill
        Catch ex As Exception

        End Try

        ' The office location comes from GetOfficerLocation for the signed-in user.
        Query_AcqItem("4", "", 0, "", objClass.GetOfficerLocation(Member.Users.UserID), "9999", "9999", "9999", "", "", "9999")
        Load_ACQITEM(0)
    End Sub

    ''' <summary>
    ''' Both branches do the same work. A row with UPID "9999" and a localized label is appended and
    ''' then selected, so three budget rows give four entries. The table needs UPID and UNITNAME
    ''' columns even when it is empty.
    ''' </summary>
    Private Sub Load_BudgetSearch()
        Try
            Dim dtBudget As New DataTable
            dtBudget = objPolicy.QueryBudgetSearch("4", "")
            If dtBudget.Rows.Count > 0 Then
                Dim dr As DataRow = dtBudget.NewRow()
                dr("UPID") = "9999"
                dr("UNITNAME") = MessageLanguage.getMessage(Me.GetType, "[ทั้งหมด]")
                dtBudget.Rows.Add(dr)
                cmbSearchBudget.DataSource = dtBudget
                cmbSearchBudget.DisplayMember = dtBudget.Columns("UNITNAME").ToString
                cmbSearchBudget.ValueMember = dtBudget.Columns("UPID").ToString
                SelectValue(cmbSearchBudget, "9999")
            Else
                Dim dr As DataRow = dtBudget.NewRow()
                dr("UPID") = "9999"
                dr("UNITNAME") = MessageLanguage.getMessage(Me.GetType, "[ทั้งหมด]")
                dtBudget.Rows.Add(dr)
                cmbSearchBudget.DataSource = dtBudget
                cmbSearchBudget.DisplayMember = dtBudget.Columns("UNITNAME").ToString
                cmbSearchBudget.ValueMember = dtBudget.Columns("UPID").ToString
                SelectValue(cmbSearchBudget, "9999")
            End If
        Catch ex As Exception
            ' This gives, for example, "06.<formID>.1.1", where the third number marks this
            ' method.
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 1, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
    ''' <summary>
    ''' The ordering units of the current budget year (lib_acqunitpolicy) for the detail's budget
    ''' box, shown by name.
    ''' </summary>
    Private Sub Load_BudgetCMB()
        Try
            ' Only units whose budget has status 1 are listed.
            Dim dt As DataTable = New DbExecute().GetRows("select uc.upid, u.unitnamethai from lib_acqunitpolicy uc, lib_acqunit u, lib_acqbudget b where uc.unitid = u.unitid and uc.budgetid = b.budgetid and b.status = 1 order by u.unitnamethai")
            If dt Is Nothing Then Exit Sub
            cmbBudget.DataSource = dt
            cmbBudget.DisplayMember = "unitnamethai"
            cmbBudget.ValueMember = "upid"
            ' Binding would select the first row, so index -1 leaves no unit chosen.
            cmbBudget.SelectedIndex = -1
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 2, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    ''' <summary>
    ''' Puts a new detail control for the chosen material type into pnlDetail, in the given mode.
    ''' </summary>
    Private Sub ClearControl(ByVal mode As GlobalVar.EditMode)
        ' The current detail control stays in place if no numeric type is chosen.
        If cmbMatType.SelectedValue Is Nothing OrElse Not IsNumeric(cmbMatType.SelectedValue) Then Exit Sub
        ' Any mode other than Edit or New opens as "view".
        Dim modeName As String = If(mode = GlobalVar.EditMode.Edit, "edit", If(mode = GlobalVar.EditMode.New, "new", "view"))
        Dim uc As UserControl
        ' A value of 1 gives UcBook and 4 gives UcMap, while 2 or any other value gives
        ' UcComputerFile. Only the matching object field is replaced.
        Select Case CInt(cmbMatType.SelectedValue)
            Case 1 : uc = New UcBook(modeName) : objBook = uc
            Case 4 : uc = New UcMap(modeName) : objMap = uc
            Case Else : uc = New UcComputerFile(modeName) : objComputer = uc
        End Select
        ' The list is copied with ToList because removing items from Controls during a direct loop
        ' would break the loop. Only UserControls are removed and disposed.
        For Each old As Control In pnlDetail.Controls.OfType(Of UserControl).ToList()
            pnlDetail.Controls.Remove(old)
            old.Dispose()
        Next
        pnlDetail.Size = uc.Size
        pnlDetail.Controls.Add(uc)
        uc.Dock = DockStyle.Fill
    End Sub

    ''' <summary>
    ''' Shows the chosen title (ACQBIBID in budget unit ItemUPID) in the detail panel.
    ''' </summary>
    Private Sub Load_Detail()
        Try
            If ACQBIBID = "" OrElse SGDT Is Nothing Then Exit Sub
            ' ACQBIBID is joined in without quotes, so it must be numeric text. For example, "15"
            ' gives "acqbibid = 15".
            For Each row As DataRow In SGDT.Select("acqbibid = " & ACQBIBID)
                ' A leading "=" is dropped first, so "=7" matches upid 7. An empty ItemUPID takes
                ' the title's first row.
                If ItemUPID <> "" AndAlso row("upid").ToString <> ItemUPID.TrimStart("="c) Then Continue For
                ShowResource(pnlDetail, row)
                ShowBudget(row, txtBName, txtBCode, txtBAmount, txtBBalance, txtBBalanceTemp)
                BudgetID = row("upid").ToString
                UserID = row("patronid").ToString
                ' A quantity that is not numeric throws, and the error appears with code 3.
                curQTY = CInt(row("quantity").ToString)
                txtApprover.Text = row("usersuggest").ToString
                txtRepeat.Text = row("repeatnote").ToString
                Exit For
            Next
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 3, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

End Class
