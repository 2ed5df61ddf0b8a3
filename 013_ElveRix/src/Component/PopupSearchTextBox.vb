' A user control pairs a text box with a grid that drops open to show matching database rows. Each
' text change builds a LIKE query from the configured source, columns and search column, runs it
' over the supplied OleDb connection, and shows the grid only when rows come back. Choosing a row
' by click or Enter writes that row's name value into the text box through Puts, whose flag keeps
' the write from starting another search. Connection, Query and column properties must be set
' before the user types, since SearchData reads them directly.
Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.Controls
Imports System.Data
Imports System.Data.OleDb

Namespace Component
Public Class PopupSearchTextBox

#Region "My Properies"
    Private _searchcolumn As String
    Private _query_data As String
    Private _return_column_id As String
    Private _return_column_name As String
    Private _globalconn As New OleDbConnection
    Private _column_id As String
    Private _column_name As String

    Public Property ReturnColumnId As String
        Get
            Return _return_column_id
        End Get
        Set(value As String)
            _return_column_id = value
        End Set
    End Property

    Public Property ReturnColumnName As String
        Get
            Return _return_column_name
        End Get
        Set(value As String)
            _return_column_name = value
        End Set
    End Property

    Public Property Query As String
        Get
            Return _query_data
        End Get
        Set(value As String)
            _query_data = value
        End Set
    End Property
    Public Property ColumnName As String
        Get
            Return _searchcolumn
        End Get
        Set(value As String)
            _searchcolumn = value
        End Set
    End Property
    Public WriteOnly Property GlobalConn As OleDbConnection
        Set(value As OleDbConnection)
            _globalconn = value
        End Set
    End Property
    ''' <summary>
    ''' Becomes the first column of the SELECT; ColumnNameShow becomes the second, which is the one
    ''' copied back on selection.
    ''' </summary>
    Public WriteOnly Property ColumnId As String
        Set(value As String)
            _column_id = value
        End Set
    End Property
    Public WriteOnly Property ColumnNameShow As String
        Set(value As String)
            _column_name = value
        End Set
    End Property

#End Region

#Region "Event"
    Private WithEvents _FocusedTextBox As TextBox
    Private oDataTable As DataTable
    Private item As String
    Private selected As Boolean

    Private Sub InitUserControl()
        Me.DGV.Visible = False
        Me.Height = 13
    End Sub
#End Region

#Region "Function and Procedure"
    ''' <summary>
    ''' Doubles single quotes in the typed text, so O'Neil becomes O''Neil inside the literal;
    ''' column and source names are concatenated as given. WHERE 1=1 lets the search condition be
    ''' appended with a plain AND.
    ''' </summary>
    Private Sub SearchData(ByVal sIsian As String)
        oDataTable = New DataTable
        Dim oSQL = "SELECT " & _column_id & "," & _column_name & _
                   " FROM " & _query_data & _
                   " WHERE 1=1" & _
                   " AND " & _searchcolumn & " like '%" & Replace(sIsian, "'", "''") & "%'"

        Dim oDS = New DataSet
        oDS = LibForm.ExecuteQuery(oSQL, _query_data, _globalconn)

        oDataTable = oDS.Tables(0)
        If oDataTable.Rows.Count > 0 Then
            Me.DGV.Visible = True
        Else
            ' With no rows the control collapses to text-box height and the grid keeps its
            ' previous DataSource, only hidden.
            InitUserControl()
            Return
        End If
        DGV.DataSource = oDS.Tables(0)

        FormatDGV()

        ' 148 is the expanded height that reveals the grid; 13 is the collapsed height used
        ' everywhere else.
        Me.Height = 148

    End Sub
    Private Sub FormatDGV()
        Dim HeaderText As String = ""
        Dim HeaderText2 As String = ""

        ' Header text is compared case-insensitively, so only the id and name columns stay
        ' visible; when Query is empty, every column is left as generated.
        If Not _query_data = "" Then
            For i As Integer = 0 To Me.DGV.Columns.Count - 1
                If LCase(Me.DGV.Columns.Item(i).HeaderText) = LCase(_column_name) Or LCase(Me.DGV.Columns.Item(i).HeaderText) = LCase(_column_id) Then
                    Me.DGV.Columns.Item(i).Visible = True
                Else
                    Me.DGV.Columns.Item(i).Visible = False
                End If
            Next
        End If

        'memformat tampilan dan style dari datagridview
        Me.DGV.RowHeadersVisible = False
        Me.DGV.ColumnHeadersVisible = False
    End Sub

#End Region

#Region "Thread Function and Procedure"

    Private Sub PopupSearchTextBox_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        InitUserControl()
        Me.cmsMenu.Visible = False
    End Sub
    Private Sub txtIsian_TextChanged(sender As Object, e As EventArgs) Handles txtIsian.TextChanged
        Dim oStr As String
        oStr = Me.txtIsian.Text
        ' True only while Puts is writing the chosen value, so that write does not search again.
        If selected Then Return
        SearchData(oStr)
    End Sub
    ''' <summary>
    ''' Setting Text raises TextChanged; the selected flag keeps that from running a new search.
    ''' </summary>
    Private Sub Puts(ByVal oText As String)
        selected = True
        Me.txtIsian.Text = oText
        selected = False
    End Sub
    ''' <summary>
    ''' Entering the text box always collapses any open list.
    ''' </summary>
    Private Sub SearchTextBox_GotFocus(sender As Object, e As EventArgs) Handles txtIsian.GotFocus
        Me.DGV.Visible = False
        Me.Height = 13
    End Sub

    Private Sub DGV_Click(sender As Object, e As EventArgs) Handles DGV.Click
        Me.DGV.Visible = False
        Me.Height = 13
        ' The list is collapsed before this check, so a click with no current row still closes it.
        If DGV.CurrentRow Is Nothing Then Return
        ' Following the SELECT order, index 1 holds the _column_name value, so the displayed name
        ' is written, not the id.
        Puts(DGV.CurrentRow.Cells(1).Value)
    End Sub

    Private Sub DGV_KeyDown(sender As Object, e As KeyEventArgs) Handles DGV.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter takes the same path as a mouse click.
            DGV_Click(sender, e)
        End If
    End Sub

    Private Sub cmsTampil_Click(sender As Object, e As EventArgs) Handles cmsTampil.Click

    End Sub

    Private Sub cmsInput_Click(sender As Object, e As EventArgs) Handles cmsInput.Click

    End Sub

#End Region

End Class
End Namespace
