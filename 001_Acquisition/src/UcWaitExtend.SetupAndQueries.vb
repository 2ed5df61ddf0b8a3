' Fills the filter and entry combo boxes of this control from lookup queries, then loads the item
' list into SGDT and shows its row count in the grid group's caption. The constructor runs
' InitializeComponent, then every combo loader, then Query_Serial with the status field, and then
' Load_ACQITEM(0). The patron, cycle and budget loaders append a row valued "9999" and select it.
' Query_Serial passes that same "9999" for location, patron and budget, while Query_SearchSerial
' passes whatever the combos hold. Each loader catches its own exceptions and shows a warning with
' a numbered code, so one failing lookup does not stop the others.
Imports BelsaVik.Member
Imports BelsaVik
Partial Public Class UcWaitExtend
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Second part of every error code shown here, as in "06.{formId}.{n}.1"; for example, a
    ''' failure in Load_CycleSearch shows "06.&lt;formId&gt;.2.1", and each method has its own n
    ''' from 1 to 11.
    ''' </summary>
    Private formId As Integer = GlobalVar._UcWaitExtend
    Dim objResource As New Resource
    Dim objClass As New AcqClass
    Dim objPolicy As New Policy
    Dim objVendor As New Vendor
    Dim objAcqSrl As New AcqSerialClass
    Dim objDoc As New AcqDocumentClass
    Private editmode As Boolean = False
    Dim BudgetID As String = ""
    Dim ACQBIBID As String = ""
    ''' <summary>
    ''' Default status passed to the patron and budget lookups and to the first Query_Serial call;
    ''' Query_SearchSerial and Query_Serial take a parameter of the same name, which hides this
    ''' field inside them.
    ''' </summary>
    Dim status As String = "904"
    ''' <summary>
    ''' Shared by several loaders; each one assigns it before running it, so no text carries over
    ''' from one loader to the next.
    ''' </summary>
    Dim strSQL As String = ""
    Dim ClaimInterval As Integer = 30


    Sub New()
        InitializeComponent()
        ' The control starts with only the first panel of the split container showing.
        SplitContainer1.Panel2Collapsed = True
        ' Gives the list-size and search-type combos a defined choice; Query_SearchSerial later
        ' reads cmbSearchType.SelectedIndex.
        cmbListNum.SelectedIndex = 0
        cmbSearchType.SelectedIndex = 0

        Load_location()
        Load_BookPublisher()
        Load_Language()
        Load_MaterialType()
        Load_Priority()
        Load_Freq()
        Load_BudgetSearch()
        Load_CycleSearch()
        Load_PatronSearch()

        ' The first list load ignores the combos just filled and uses fixed arguments: "9999" for
        ' location, patron and budget, 999 for the search type, empty text and two False flags.
        Query_Serial(status)
        Load_ACQITEM(0)

    End Sub

    ''' <summary>
    ''' The "all" row with PATRONID "9999" is always added at the end of the table and selected.
    ''' A query that returns no patrons still leaves the combo with that single choice.
    ''' </summary>
    Private Sub Load_PatronSearch()
        Try
            Dim dt As New DataTable
            dt = objAcqSrl.QueryPatronSearch(status)
            ' If the query returns Nothing, builds an empty table with the two bound columns so
            ' the "9999" row can still be added.
            If dt Is Nothing Then
                dt = New DataTable
                dt.Columns.Add("PATRONID", GetType(String))
                dt.Columns.Add("USERSUGGEST", GetType(String))
            End If
            Dim row As DataRow
            row = dt.NewRow
            row("PATRONID") = "9999"
            row("USERSUGGEST") = MessageLanguage.getMessage(Me.GetType, "[ทั้งหมด]")
            dt.Rows.Add(row)
            cmbPatron.DataSource = dt
            cmbPatron.DisplayMember = dt.Columns("USERSUGGEST").ToString
            cmbPatron.ValueMember = dt.Columns("PATRONID").ToString
            SelectValue(cmbPatron, "9999")
        Catch ex As Exception
            ' Code "06.<formId>.1.1"; the combo keeps whatever binding it had before the failure.
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", New Object() {"06", formId, 1, 1}) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Sub Load_CycleSearch()
        Try
            Dim dt As New DataTable
            Dim row As DataRow
            Dim db As New Database.DbExecute
            ' Unlike the patron and budget lookups, this one gets SQL text from objPolicy and runs
            ' it through DbExecute.GetRows, and it does not take the status.
            strSQL = objPolicy.QuerySuggestCycle
            dt = db.GetRows(strSQL)
            ' Same fallback as the patron list, so the cycle combo always ends up with at least
            ' the "9999" row.
            If dt Is Nothing Then
                dt = New DataTable
                dt.Columns.Add("CYCID", GetType(String))
                dt.Columns.Add("CYCDESC", GetType(String))
            End If
            row = dt.NewRow
            row("CYCID") = "9999"
            row("CYCDESC") = MessageLanguage.getMessage(Me.GetType, "[ทั้งหมด]")
            dt.Rows.Add(row)
            cmbCycle.DataSource = dt
            cmbCycle.DisplayMember = dt.Columns("CYCDESC").ToString
            cmbCycle.ValueMember = dt.Columns("CYCID").ToString
            SelectValue(cmbCycle, "9999")

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", New Object() {"06", formId, 2, 1}) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Sub Load_BudgetSearch()
        Try
            Dim dt As New DataTable
            dt = objAcqSrl.QueryBudgetSearch(status)

            ' With no result, the budget combo still gets a single "9999" row holding the
            ' localized label.
            If dt Is Nothing Then
                dt = New DataTable
                dt.Columns.Add("UPID", GetType(String))
                dt.Columns.Add("UNITNAME", GetType(String))
            End If
            Dim row As DataRow
            row = dt.NewRow
            row("UPID") = "9999"
            row("UNITNAME") = MessageLanguage.getMessage(Me.GetType, "[ทั้งหมด]")
            dt.Rows.Add(row)
            cmbSearchBudget.DataSource = dt
            cmbSearchBudget.DisplayMember = dt.Columns("UNITNAME").ToString
            cmbSearchBudget.ValueMember = dt.Columns("UPID").ToString
            SelectValue(cmbSearchBudget, "9999")


        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", New Object() {"06", formId, 3, 1}) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Sub Load_Freq()
        Try
            Dim dt As New DataTable
            dt = objAcqSrl.QueryFreq
            ' Returns early when there are no rows, so cmbFreq stays unbound and, unlike the
            ' search combos, it gets no "9999" row.
            If dt Is Nothing OrElse dt.Rows.Count = 0 Then
                Exit Sub
            End If
            cmbFreq.DataSource = dt
            cmbFreq.DisplayMember = dt.Columns("freqdesc").ToString
            cmbFreq.ValueMember = dt.Columns("freqid").ToString
            ' Selects by the value "x" rather than by index.
            SelectValue(cmbFreq, "x")
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", New Object() {"06", formId, 4, 1}) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Sub Load_location()
        Try
            Dim dt As New DataTable
            Dim db As New Database.DbExecute
            strSQL = objPolicy.Location
            dt = db.GetRows(strSQL)
            ' On a null or empty result the combo is left unbound; a "9999" row is added only when
            ' real locations exist.
            If dt Is Nothing OrElse dt.Rows.Count = 0 Then
            Else
                Dim row As DataRow = dt.NewRow
                row("LOCATIONID") = "9999"
                row("LOCATIONNAME") = MessageLanguage.getMessage(Me.GetType, "[ทั้งหมด]")
                dt.Rows.Add(row)
                cmblocation.DataSource = dt
                cmblocation.DisplayMember = dt.Columns("LOCATIONNAME").ToString
                cmblocation.ValueMember = dt.Columns("LOCATIONID").ToString
                ' Starts on the current user's location from GetOfficerLocation, not on the "9999"
                ' row appended above.
                SelectValue(cmblocation, objClass.GetOfficerLocation(Users.UserID))
            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", New Object() {"06", formId, 5, 1}) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Sub Load_Language()
        Try
            Dim dt As New DataTable
            Dim db As New Database.DbExecute
            strSQL = objPolicy.Language
            dt = db.GetRows(strSQL)
            If dt Is Nothing OrElse dt.Rows.Count = 0 Then
            Else
                cmbLanguage.DataSource = dt
                cmbLanguage.DisplayMember = dt.Columns("NAME").ToString
                cmbLanguage.ValueMember = dt.Columns("LANGCODE").ToString
                ' Defaults to the language whose code is "tha".
                SelectValue(cmbLanguage, "tha")
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", New Object() {"06", formId, 6, 1}) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Sub Load_MaterialType()
        Try
            Dim dt As New DataTable
            dt = objPolicy.QueryMatTypeSerial()
            If dt Is Nothing OrElse dt.Rows.Count = 0 Then
            Else
                cmbMatType.DataSource = dt
                cmbMatType.DisplayMember = dt.Columns("MATTYPENAME").ToString
                cmbMatType.ValueMember = dt.Columns("MATTYPEID").ToString
                ' Selects the first material type returned; there is no "all" row here.
                cmbMatType.SelectedIndex = 0
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", New Object() {"06", formId, 7, 1}) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Sub Load_Priority()
        Try
            Dim dt As New DataTable
            Dim db As New Database.DbExecute
            strSQL = objPolicy.Priority
            dt = db.GetRows(strSQL)
            If dt Is Nothing OrElse dt.Rows.Count = 0 Then
            Else
                cmbPriority.DataSource = dt
                cmbPriority.DisplayMember = dt.Columns("PRIONAME").ToString
                cmbPriority.ValueMember = dt.Columns("PRIOID").ToString
                ' Starts on the priority id returned by objClass.GetPrioID.
                SelectValue(cmbPriority, objClass.GetPrioID)
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", New Object() {"06", formId, 8, 1}) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Sub Load_BookPublisher()
        Try
            Dim dt As New DataTable
            Dim row As DataRow
            Dim db As New Database.DbExecute
            ' QueryPublisher is given an empty string and returns SQL that is run here; the combo
            ' starts on the value "0".
            strSQL = objVendor.QueryPublisher("")
            dt = db.GetRows(strSQL)
            If dt Is Nothing OrElse dt.Rows.Count = 0 Then
            Else
                cmbPublisher.DataSource = dt
                cmbPublisher.DisplayMember = dt.Columns("VDNAME").ToString
                cmbPublisher.ValueMember = dt.Columns("VDID").ToString
                SelectValue(cmbPublisher, "0")

            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", New Object() {"06", formId, 9, 1}) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
    ''' <summary>
    ''' Filtered reload: it reads the selected location, patron and budget values, the search-type
    ''' index and the search text, and passes True for both flags.
    ''' </summary>
    Private Sub Query_SearchSerial(ByVal status As String)
        Try
            ' If QueryAcqItemExtend throws, SGDT stays this empty table and the caption and button
            ' states keep their previous values.
            SGDT = New DataTable
            SGDT = objAcqSrl.QueryAcqItemExtend(status, "", cmblocation.SelectedValue.ToString(), cmbPatron.SelectedValue.ToString, cmbSearchBudget.SelectedValue.ToString, cmbSearchType.SelectedIndex, txtSearch.Text, True, True)

            ' With no rows, the caption shows a count of 0 and the edit and export buttons are
            ' disabled.
            If SGDT Is Nothing OrElse SGDT.Rows.Count = 0 Then
                rowCount = 0
                grbDgv.Text = MessageLanguage.getMessage(Me.GetType, "รายการวารสารรอออกใบต่ออายุ ({0})", rowCount)
                tsbEditDetail.Enabled = False
                tsbExport.Enabled = False
            Else
                ' The "repeat" and "expand" string columns are added only when rows came back, and
                ' they start empty in every row.
                SGDT.Columns.Add("repeat", GetType(String))
                SGDT.Columns.Add("expand", GetType(String))
                ' rowCount equals the number of rows returned and is formatted into the caption
                ' through placeholder {0}.
                rowCount = SGDT.Rows.Count
                grbDgv.Text = MessageLanguage.getMessage(Me.GetType, "รายการวารสารรอออกใบต่ออายุ ({0})", rowCount)
                tsbEditDetail.Enabled = True
                tsbExport.Enabled = True
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", New Object() {"06", formId, 10, 1}) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub


    ''' <summary>
    ''' Same handling of the result as Query_SearchSerial, but with the fixed "9999"/999 arguments
    ''' and error number 11.
    ''' </summary>
    Private Sub Query_Serial(ByVal status As String)
        Try
            SGDT = New DataTable
            ' The combo selections are ignored here, so this is the list shown when the control
            ' first opens.
            SGDT = objAcqSrl.QueryAcqItemExtend(status, "", "9999", "9999", "9999", 999, "", False, False)

            If SGDT Is Nothing OrElse SGDT.Rows.Count = 0 Then
                rowCount = 0
                grbDgv.Text = MessageLanguage.getMessage(Me.GetType, "รายการวารสารรอออกใบต่ออายุ ({0})", rowCount)
                tsbEditDetail.Enabled = False
                tsbExport.Enabled = False
            Else
                SGDT.Columns.Add("repeat", GetType(String))
                SGDT.Columns.Add("expand", GetType(String))
                rowCount = SGDT.Rows.Count
                grbDgv.Text = MessageLanguage.getMessage(Me.GetType, "รายการวารสารรอออกใบต่ออายุ ({0})", rowCount)
                tsbEditDetail.Enabled = True
                tsbExport.Enabled = True
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", New Object() {"06", formId, 11, 1}) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
End Class
