' Fills the lookup combo boxes of this member-management control with data from the policy, vendor
' and serial-acquisition classes, then runs a first serial query and item load. The constructor
' calls Refresh, which runs every loader in a fixed order. Each loader fetches a DataTable, binds
' it by a display and a value column, and picks a default. Some lists get an extra row valued
' "9999" for all, the same value Refresh hands to Query_Serial as its filters. The status field
' feeds both the budget lookup and that query, strSQL is reused as scratch by each loader, and
' each loader catches its own errors and shows them in a message box.
Partial Public Class UcManageMember
    Inherits System.Windows.Forms.UserControl

    Dim formId As String = GlobalVar._UcManageMember
    Dim objResource As New Resource
    Dim objClass As New AcqClass
    Dim objPolicy As New Policy
    Dim objVendor As New Vendor
    Dim objAcqSrl As New AcqSerialClass
    Dim objDoc As New AcqDocumentClass
    Dim editmode As Boolean = False
    Dim BudgetID As String = ""
    Dim ACQBIBID As String = ""
    Dim REGID As String = ""
    ''' <summary>
    ''' Status code passed to both QueryBudgetSearch and Query_Serial, so the budget list and the
    ''' serial query use the same value.
    ''' </summary>
    Dim status As String = "901"
#Region "Method"
    ''' <summary>
    ''' Scratch SQL text that each loader overwrites just before its own GetRows call; no loader
    ''' reads a value left by another.
    ''' </summary>
    Dim strSQL As String = ""
    Dim BIBID As String = ""
    Dim HoldingID As String = ""
    Dim LocationID As String = ""
    Dim ACQITEMID As String = ""

#End Region
    Public Sub New()
        InitializeComponent()
        ' Both combos must already hold items from the designer, because setting index 0 on an
        ' empty ComboBox throws ArgumentOutOfRangeException, and these lines sit outside any Try.
        cmbListNum.SelectedIndex = 0
        cmbSearchType.SelectedIndex = 0
        Call Refresh()
    End Sub

    ''' <summary>
    ''' Overrides Control.Refresh without calling the base, so any Refresh call on this control
    ''' reloads every lookup and re-queries instead of only repainting.
    ''' </summary>
    Public Overrides Sub Refresh()
        Call Load_location()
        Call Load_location2()
        Call Load_BookPublisher()
        Call Load_Language()
        Call Load_MaterialType()
        Call Load_Priority()
        Call Load_Freq()
        Call Load_Vendor()
        Call Load_BudgetSearch()
        Call Load_PatronSearch()
        ' Passes "9999" for the three text filters, the same value the loaders give their "all"
        ' rows, along with the shared status.
        Call Query_Serial(status, "9999", "9999", "9999", 999, "")
        Call Load_ACQITEM(0)
    End Sub
    Private Sub Load_BudgetSearch()
        Try
            Dim BudgetSearch As New DataTable
            Dim drNew As DataRow
            BudgetSearch = objAcqSrl.QueryBudgetSearch(status)
            ' The "all" row is added after the data rows, so it
            ' sits at the bottom of the list and is preselected by its "9999" value.
            If BudgetSearch Is Nothing Then
                BudgetSearch = New DataTable
                BudgetSearch.Columns.Add("UPID")
                BudgetSearch.Columns.Add("UNITNAME")
            End If
            drNew = BudgetSearch.NewRow
            drNew("UPID") = "9999"
            drNew("UNITNAME") = BelsaVik.MessageLanguage.getMessage(Me.GetType(), "[ทั้งหมด]")
            BudgetSearch.Rows.Add(drNew)
            cmbSearchBudget.DataSource = BudgetSearch
            cmbSearchBudget.DisplayMember = BudgetSearch.Columns("UNITNAME").ToString
            cmbSearchBudget.ValueMember = BudgetSearch.Columns("UPID").ToString
            SelectValue(cmbSearchBudget, "9999")
        Catch ex As Exception
            ' The message starts with a dotted code and then the exception text; here it reads
            ' 06.<formId>.1.1, and each loader uses its own third number, from budget as 1 to
            ' material type as 8.
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 1, 1) & "" & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub Load_PatronSearch()
        Try
            Dim PatronSearch As New DataTable
            Dim drNew As DataRow
            PatronSearch = objAcqSrl.QueryPatronSearch("")
            ' With no patrons, cmbPatron stays unbound and gets no "all" row, unlike the budget
            ' list.
            If PatronSearch Is Nothing OrElse PatronSearch.Rows.Count = 0 Then

            Else
                drNew = PatronSearch.NewRow
                drNew("PATRONID") = "9999"
                drNew("USERSUGGEST") = BelsaVik.MessageLanguage.getMessage(Me.GetType(), "[ทั้งหมด]")
                PatronSearch.Rows.Add(drNew)
                cmbPatron.DataSource = PatronSearch
                cmbPatron.DisplayMember = PatronSearch.Columns("USERSUGGEST").ToString
                cmbPatron.ValueMember = PatronSearch.Columns("PATRONID").ToString
                SelectValue(cmbPatron, "9999")
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 2, 1) & "" & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub
    Private Sub Load_Vendor()
        Try
            Dim db As New BelsaVik.Database.DbExecute
            Dim dt As New DataTable
            ' All four filters are empty strings; the SQL returned is run through DbExecute.
            strSQL = objVendor.QueryVendor("", "", "", "")
            dt = db.GetRows(strSQL)
            If dt Is Nothing OrElse dt.Rows.Count = 0 Then

            Else
                cmbVendor.DataSource = dt
                cmbVendor.DisplayMember = dt.Columns("VDNAME").ToString
                cmbVendor.ValueMember = dt.Columns("VDID").ToString
                ' Defaults to the first vendor row in the order the query returns it.
                cmbVendor.SelectedIndex = 0
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 3, 1) & "" & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub
    Private Sub Load_Freq()
        Try
            Dim dt As New DataTable
            dt = objAcqSrl.QueryFreq
            If dt Is Nothing OrElse dt.Rows.Count = 0 Then

            Else
                cmbFreq.DataSource = dt
                cmbFreq.DisplayMember = dt.Columns("freqdesc").ToString
                cmbFreq.ValueMember = dt.Columns("freqid").ToString
                ' The default key "x" is handed to SelectValue exactly as given.
                SelectValue(cmbFreq, "x")
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 4, 1) & "" & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub Load_location()
        Try
            Dim db As New BelsaVik.Database.DbExecute
            Dim dt As New DataTable
            Dim dr As DataRow
            strSQL = objPolicy.Location
            dt = db.GetRows(strSQL)
            If dt Is Nothing OrElse dt.Rows.Count = 0 Then

            Else
                ' Only this table gets an "all" row; Load_location2 runs the same query into a
                ' separate table, so cmbMLocation never shows that row.
                dr = dt.NewRow
                dr("LOCATIONID") = "9999"
                dr("LOCATIONNAME") = BelsaVik.MessageLanguage.getMessage(Me.GetType(), "[ทั้งหมด]")
                dt.Rows.Add(dr)
                cmblocation.DataSource = dt
                cmblocation.DisplayMember = dt.Columns("LOCATIONNAME").ToString
                cmblocation.ValueMember = dt.Columns("LOCATIONID").ToString
                ' Preselects the location returned for the logged-in officer's user ID;
                ' Load_location2 does the same for its own list.
                SelectValue(cmblocation, objClass.GetOfficerLocation(BelsaVik.Member.Users.UserID))
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 5, 1) & "" & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub Load_location2()
        Try
            Dim db As New BelsaVik.Database.DbExecute
            Dim dt As New DataTable
            strSQL = objPolicy.Location
            dt = db.GetRows(strSQL)
            If dt Is Nothing OrElse dt.Rows.Count = 0 Then

            Else
                cmbMLocation.DataSource = dt
                cmbMLocation.DisplayMember = dt.Columns("LOCATIONNAME").ToString
                cmbMLocation.ValueMember = dt.Columns("LOCATIONID").ToString
                SelectValue(cmbMLocation, objClass.GetOfficerLocation(BelsaVik.Member.Users.UserID))
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 6, 1) & "" & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub Load_Language()
        Try
            Dim db As New BelsaVik.Database.DbExecute
            Dim dt As New DataTable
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
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 7, 1) & "" & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub
    'โหลดค่าลง combo insert
    Private Sub Load_MaterialType()
        Try
            Dim dt As New DataTable
            dt = objPolicy.QueryMatTypeSerial()
            If dt Is Nothing OrElse dt.Rows.Count = 0 Then

            Else
                cmbMatType.DataSource = dt
                cmbMatType.DisplayMember = dt.Columns("MATTYPENAME").ToString
                cmbMatType.ValueMember = dt.Columns("MATTYPEID").ToString
                ' Picks the first material type in the order QueryMatTypeSerial returns them.
                cmbMatType.SelectedIndex = 0
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 8, 1) & "" & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub
End Class
