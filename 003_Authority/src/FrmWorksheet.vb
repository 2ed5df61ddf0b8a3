' Declares part of a form class that inherits BelsaVik._inheritForm and implements
' BelsaVik.ItfAuthority. It holds the designer's control fields (toolbar, buttons, panels, labels,
' grid columns and two background workers) alongside private working state: DataTables, string
' settings, dictionaries, a tag list and Oracle data-access objects, all shared by every member of
' the class. Every reference field here starts as Nothing, so code reading one must first be sure
' it has been assigned.
Imports Oracle.ManagedDataAccess.Client
Imports Authority.FrmCreateAuth
Imports BelsaVik.WuTargetDropDownList
Imports BelsaVik.ComboBoxPattern

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmWorksheet
    Inherits BelsaVik._inheritForm
    Implements BelsaVik.ItfAuthority

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend WithEvents lets handlers declared with Handles clauses attach automatically, and
    ''' assigning a new instance to one of these fields moves those handlers to the new object.
    ''' </summary>
    Friend WithEvents tscLanguage As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents tstLeader As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents btnNewRec As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents btnShowSim As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents tsbHeadingSt As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnMergeAuthRec As System.Windows.Forms.Button
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbShowError As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbShowWarining As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbAllError As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents DataGridViewTextBoxColumn40 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn41 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ArticleID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ArticleTitle As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents lblHeading As System.Windows.Forms.Label
    ''' <summary>
    ''' The two BackgroundWorker fields are separate instances, so two background jobs can run at
    ''' once, each raising its own events.
    ''' </summary>
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents btnRefresh As System.Windows.Forms.Button
    Friend WithEvents BgwDownload As System.ComponentModel.BackgroundWorker
    ''' <summary>
    ''' These columns are listed in declaration order only; their display order in the grid comes
    ''' from how they are added to its Columns collection.
    ''' </summary>
    Friend WithEvents TagID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Indc1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Indc2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Content As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents RealContent As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LineNumber As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FillSubfield As System.Windows.Forms.DataGridViewTextBoxColumn

    '========================================================================================
    ''' <summary>
    ''' The array is Nothing until it is assigned. UBound, Length or For Each on it before that
    ''' throws, so callers must check for Nothing first.
    ''' </summary>
    Private allFile() As String
    ''' <summary>
    ''' strSQL is one string shared across the class, so building a query in it overwrites whatever
    ''' an earlier query left there.
    ''' </summary>
    Private strSQL As String
    Private dt As DataTable
    ''' <summary>
    ''' These DataTables stay Nothing until filled, so reading Rows.Count on one before then throws
    ''' NullReferenceException rather than returning 0.
    ''' </summary>
    Private Dt_AuthType As DataTable
    Private Dt_AuthTag As DataTable
    Private Dt_AuthLang As DataTable
    Private List_See As DataTable
    Private List_BT As DataTable
    Private List_NT As DataTable
    Private List_RT As DataTable
    Private repeatable As DataTable
    Private similarity As DataTable
    ''' <summary>
    ''' These strings default to Nothing. With VB's = operator, Nothing equals "", so AuthorityMode
    ''' = "" is True before any assignment, while AuthorityMode.Length would throw.
    ''' </summary>
    Private AuthorityMode As String
    Private AuthorityTagControl As String
    Private AuthoritySeeStatus As String
    Private AuthoritySeeStatusAfter As String
    Private AuthoritySeeID As String
    Private AuthorityMainContent As String
    Private AuthorityOPACContent As String
    Private AuthorityHeading As String
    Private AuthorityIndex As String
    Private AuthorityLang As String
    Private AuthorityIndc1 As String
    Private AuthorityIndc2 As String
    Private Authority_008 As String
    Private AuthorityStatus As String
    Private DT_TEMP_AUTHORITY As DataTable
    Private DT_TEMP_4XX As DataTable
    Private Dt_AuthExp As DataTable
    ''' <summary>
    ''' On these dictionaries, Add with an existing key throws ArgumentException, while assigning
    ''' through the indexer replaces the old value.
    ''' </summary>
    Private webPattern As Dictionary(Of String, String)
    Private defaultTemplate As String
    Private dict As Dictionary(Of String, String)

    Private requireTags As List(Of String)
#Region "ItfAuthority"


    ''' <summary>
    ''' Kept as fields, these Oracle objects outlive any one method. An open OracleDataReader keeps
    ''' its connection busy until it is closed.
    ''' </summary>
    Private Da As OracleDataAdapter
    Private Dr As OracleDataReader
    Private Cmd As OracleCommand

#End Region


End Class
