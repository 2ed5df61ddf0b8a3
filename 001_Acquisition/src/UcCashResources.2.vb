Imports System.Data.SqlClient

Partial Public Class UcCashResources
    Inherits System.Windows.Forms.UserControl

    '------------------------------------Form Setting Area-------------------------------------------
    Private formID As String = GlobalVar._UcCashResources
    Private objResource As Resource = New Resource
    Private strSQL As String = ""
    Private SGIDList As String = ""
    Private List As New ArrayList
    Private SGDT As New DataTable
    Dim objClass As New AcqClass
    Dim objPolicy As New Policy
    Dim countDT As New DataTable
    Dim BudgetID As String = ""
    Dim PriceList As New ArrayList
    Dim BudgetList As New ArrayList
    Dim ACQITEMID As String = ""
    Dim ACQBIBID As String = ""
    Dim APVFlag As String = "0"
    '------------------------------------vars for paging---------------------------------------------
    'fdate
    Dim UPID As String = ""
    Dim ITEMUPID As String = ""
    'summary
    Dim currentKey As String = ""
    '------------------purchase Search-----------------
    Dim ModeSearch As Boolean = False
    ''' <summary>
    ''' This status is passed to every refresh query, so changing it changes which items are listed.
    ''' </summary>
    Dim status As String = "7"

    ''' <summary>
    ''' The constructor runs the whole data load through Refresh, so creating this control queries
    ''' the database before it is shown.
    ''' </summary>
    Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' The second split panel starts hidden; only the first panel is visible on opening.
        SplitContainer1.Panel2Collapsed = True
        ' Setting SelectedIndex to 0 throws if a combo box has no items, so both combos need
        ' designer items before Refresh runs.
        cmbListNum.SelectedIndex = 0
        cmbSearchType.SelectedIndex = 0
        Me.Refresh()

    End Sub
    ''' <summary>
    ''' This replaces Control.Refresh, so any caller asking for a repaint instead reloads every
    ''' list, rebuilds the book panel and requeries the items.
    ''' </summary>
    Overrides Sub Refresh()

        Load_MaterialType()
        Load_location()

        Load_BudgetSearch()
        Load_CycleSearch()
        Load_PatronSearch()
        ' Errors while rebuilding the book panel are swallowed, so the item query below still runs
        ' when the panel fails.
        Try
            ' The old UcBook is removed from the panel before it is disposed, so repeated
            ' refreshes keep only one instance.
            If Not objBook Is Nothing Then
                pnlDetail.Controls.Clear()
                objBook.Dispose()
            End If
            objBook = New UcBook("view")
            ' The panel takes the view's size before the view is added, and the view then fills
            ' the panel.
            pnlDetail.Size = objBook.Size
            pnlDetail.Controls.Add(objBook)
            objBook.Dock = DockStyle.Fill
        Catch ex As Exception

        End Try
        ' Items are filtered by the current status and by the logged-in officer's location, so
        ' another user sees a different list.
        Query_AcqItem(status, "", 0, "", objClass.GetOfficerLocation(BelsaVik.Member.Users.UserID), "9999", "9999", "9999", "", "", "9999")
        ' The list is loaded only after the query, starting from index 0.
        Load_ACQITEM(0)

    End Sub
End Class
