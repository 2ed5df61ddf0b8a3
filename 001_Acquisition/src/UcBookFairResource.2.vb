Imports System.Data
Imports BelsaVik.CDS
Imports BelsaVik.Member
Imports Oracle.ManagedDataAccess.Client

Partial Public Class UcBookFairResource
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Used as the second part of the error codes shown in message boxes, e.g.
    ''' "06.&lt;formID&gt;.1.1".
    ''' </summary>
    Dim formID As String = GlobalVar._UcBookFairResource
    Dim objClass As New AcqClass
    Dim objResource As New Resource
    Dim objPolicy As New Policy
    Dim objSuggestion As New AcqSuggestionClass
    Dim SGDT As New DataTable
    Dim SGIDList As String = ""            'รหัสใบเสนอซื้อ
    Dim strSQL As String = ""
    Dim ACQITEMID As String = ""
    Dim ACQBIBID As String = ""
    Dim UserID As String = ""
    Dim ITEMUPID As String = ""
    Dim BudgetID As String = ""
    Dim editmode As Boolean = False
    Dim List As New ArrayList
    Dim PriceList As New ArrayList
    Dim BudgetList As New ArrayList
    Dim VendorList As New ArrayList
    Dim curQTY As Integer = 0
    Dim PATRONID As String = ""
    Dim _order As acqSort = acqSort.Defaultvalue

    Public Sub New()
        InitializeComponent()
        ' The detail panel stays hidden until an item is opened.
        SplitContainer1.Panel2Collapsed = True
        ' The filter combos need a selected index before the first query runs.
        cmbListNum.SelectedIndex = 0
        cmbSearchType.SelectedIndex = 0
        Load_location()
        Load_MaterialType()
        Load_SearchPriority()
        Load_BudgetSearch()
        Load_PatronSearch()
        Load_CycleSearch()
        Load_Officer()
        Try
            If Not objBook Is Nothing Then
                pnlDetail.Controls.Clear()
                objBook.Dispose()
            End If
            ' The screen starts with the book panel in view mode.
            objBook = New UcBookFair("view")
            ' The panel is sized to the control before docking, so it starts at the control's own
            ' size and Fill takes over from there.
            pnlDetail.Size = objBook.Size
            pnlDetail.Controls.Add(objBook)
            objBook.Dock = DockStyle.Fill
        Catch ex As Exception

        End Try
        ' The "9999" arguments are the same value the combo loaders give their [ทั้งหมด] row, so
        ' the first load is not filtered by those fields.
        Query_AcqItem("2", "", 0, "", objClass.GetOfficerLocation(Users.UserID), "9999", "9999", "9999", "", "", "9999", "9999")
        Load_ACQITEM(0)
    End Sub

    Private Sub ClearControl(ByVal mode As GlobalVar.EditMode)
        ' cmbMatType must have a selected value that converts to an integer. Only type 1 rebuilds
        ' the detail panel; any other type leaves the current panel as it is.
        Select Case CInt(cmbMatType.SelectedValue.ToString)
            Case 1
                Try
                    ' The old control is removed from the panel before it is disposed, so the
                    ' panel never holds a disposed control.
                    If Not objBook Is Nothing Then
                        pnlDetail.Controls.Clear()
                        objBook.Dispose()
                    End If
                    ' Each mode builds a new UcBookFair, because the mode is passed only to its
                    ' constructor.
                    Select Case mode
                        Case GlobalVar.EditMode.Edit
                            objBook = New UcBookFair("edit")
                        Case GlobalVar.EditMode.New
                            objBook = New UcBookFair("new")
                        Case GlobalVar.EditMode.View
                            objBook = New UcBookFair("view")
                    End Select
                    pnlDetail.Size = objBook.Size
                    pnlDetail.Controls.Add(objBook)
                    objBook.Dock = DockStyle.Fill
                Catch ex As Exception

                End Try
        End Select

    End Sub

    Private Sub Load_CycleSearch()
        Dim db As New BelsaVik.Database.DbExecute
        Try
            Dim dt As New DataTable
            strSQL = objPolicy.QuerySuggestCycle()
            dt = db.GetRows(strSQL)
            ' If the query returns no rows, the combo stays unbound and has no [ทั้งหมด] entry.
            If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                ' The [ทั้งหมด] row is added to the end of the query result. Its "9999" value is
                ' the value passed to Query_AcqItem for these filters at startup.
                Dim dr As DataRow = dt.NewRow()
                dr("CYCID") = "9999"
                dr("CYCDESC") = BelsaVik.MessageLanguage.getMessage(Me.GetType(), "[ทั้งหมด]")
                dt.Rows.Add(dr)
                cmbCycle.DataSource = dt
                cmbCycle.DisplayMember = dt.Columns("CYCDESC").ToString
                cmbCycle.ValueMember = dt.Columns("CYCID").ToString
                ' Selecting "9999" makes [ทั้งหมด] the default, whatever its position in the list.
                cmbCycle.SelectedValue = "9999"
            End If
        Catch ex As Exception
            ' Cycle load failures report code 06.<formID>.1.1. The patron load uses 2.1.
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 1, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub Load_PatronSearch()
        Try
            Dim dt As New DataTable
            dt = objPolicy.QueryPatronSearch("2", True)
            If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                Dim dr As DataRow = dt.NewRow()
                ' PATRONID gets the same "9999" value as the cycle combo's [ทั้งหมด] row.
                dr("PATRONID") = "9999"
                dr("USERSUGGEST") = BelsaVik.MessageLanguage.getMessage(Me.GetType(), "[ทั้งหมด]")
                dt.Rows.Add(dr)
                cmbPatron.DataSource = dt
                cmbPatron.DisplayMember = dt.Columns("USERSUGGEST").ToString
                cmbPatron.ValueMember = dt.Columns("PATRONID").ToString
                cmbPatron.SelectedValue = "9999"
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 2, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub
End Class
