' Declares the controls and private state of a Windows Forms form that inherits
' BelsaVik._inheritForm. It covers grid columns, panels, date pickers, buttons, a search text box
' with its grid, and ToolStrip paging controls. No methods appear here, so the other parts of the
' partial class must create these controls and assign the fields before any of them are used. The
' Oracle import lets the data fields below name OracleCommand, OracleDataReader and
' OracleDataAdapter without qualification.
Imports Oracle.ManagedDataAccess.Client
Imports WMS.Classes
Imports WMS.Model
Imports BelsaVik

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public NotInheritable Class FrmMainClaim
    Inherits BelsaVik._inheritForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses in the other partial parts bind to these controls. Assigning
    ''' a new control to one of these fields moves the handlers from the old instance to the new
    ''' one.
    ''' </summary>
    Friend WithEvents ColLocID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColClaimChk As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ColClaimlist As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColClaimTitle As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColClaimIssn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColClaimIssue As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColExpDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColClaimVD As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColHoldID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColChkID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColLoID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Panel17 As System.Windows.Forms.Panel
    Friend WithEvents Txtvdname As System.Windows.Forms.TextBox
    Friend WithEvents ColSntNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColSnttitle As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColSntIssn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColSntIssue As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColSntExpDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColSntCheckin As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Panel22 As System.Windows.Forms.Panel
    Friend WithEvents Panel21 As System.Windows.Forms.Panel
    Friend WithEvents Panel20 As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    ''' <summary>
    ''' The controls ending in 2 make up their own ToolStrip set. They are separate from tscPage and
    ''' the unsuffixed labels declared at the end of the list, so changes to one paging set do not
    ''' reach the other.
    ''' </summary>
    Friend WithEvents ToolStripT2 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tscPage2 As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStripLabel2 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tsbLast2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbNext2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents tslTotalPage2 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tstCurrentPage2 As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents tsbPrev2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbFirst2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents BntRepntclaim As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel6 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents BntSclaim As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents dtpEddate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents dtpStdate As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtSearch As System.Windows.Forms.TextBox
    Friend WithEvents dtgSearch As System.Windows.Forms.DataGridView
    Friend WithEvents ChkSeList As System.Windows.Forms.CheckBox
    Friend WithEvents cmbIndex As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' ColHchk is a checkbox column and ColLinkHold is an image column. All the others in this
    ''' group hold text cells.
    ''' </summary>
    Friend WithEvents ColHchk As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ColHno As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColHtitle As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColISSN As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColIssue As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColHvendor As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColHclaimdate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColHclaimcount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColSts As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColLinkHold As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents ColClaimhisID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColCChkID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColAVID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColHid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColClaimBibID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ToolStripLabel6 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tscPage As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStripLabel3 As System.Windows.Forms.ToolStripLabel

#Region "Parameter"
    ''' <summary>
    ''' As a Const, this value is fixed at compile time and cannot be changed at run time.
    ''' </summary>
    Private Const formID As Integer = 77
    Private strSQL As String
    ''' <summary>
    ''' These fields live at class level, so every method of the form shares one command, one
    ''' adapter and the same readers. A reader left open by one method is still held here when
    ''' another method runs.
    ''' </summary>
    Private Comm As OracleCommand
    ''' <summary>
    ''' One As clause gives all four names the type OracleDataReader. Each starts as Nothing until a
    ''' method assigns it.
    ''' </summary>
    Private dr, dr1, dr2, dr3 As OracleDataReader
    Private LocationID As String
    Private DA As OracleDataAdapter
    Private rowCount1 As Integer
    ''' <summary>
    ''' This field is not declared WithEvents. Events on the grid's hosted editing text box must
    ''' therefore be wired with AddHandler, and removed with RemoveHandler before the field is
    ''' reassigned.
    ''' </summary>
    Private _EditingControl As DataGridViewTextBoxEditingControl
    ''' <summary>
    ''' At class level, Dim declares a Private field, the same access as the Private fields above.
    ''' </summary>
    Dim selectDR As DataRow
    Dim Line As Integer
    Dim ChkListID As String
    ''' <summary>
    ''' ArrayList stores items as Object, so values read back from EmailBody or Subject need a cast
    ''' to their real type.
    ''' </summary>
    Dim EmailBody As ArrayList
    Dim Subject As ArrayList
    Dim PICPATH As String
    ''' <summary>
    ''' The array has no bounds until it is assigned or ReDim'd. Indexing it before that fails
    ''' because the field is Nothing.
    ''' </summary>
    Dim ChkListVid() As String
    Dim No As Integer
    ''' <summary>
    ''' Both DataSet fields are Nothing until a method creates or fills them.
    ''' </summary>
    Dim DSSearch As DataSet
    Dim DSHistory As DataSet
#End Region

End Class
