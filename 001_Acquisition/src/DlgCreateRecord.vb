<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class DlgCreateRecord
    Inherits BelsaVik._inheritForm

    ' Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents cbbPrio As System.Windows.Forms.ComboBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Mpiority As System.Windows.Forms.Label
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents tbxInum As System.Windows.Forms.TextBox
    Friend WithEvents tbxOnum As System.Windows.Forms.TextBox
    Friend WithEvents Mievi As System.Windows.Forms.Label
    Friend WithEvents Minum As System.Windows.Forms.Label
    Friend WithEvents Moevi As System.Windows.Forms.Label
    Friend WithEvents Monum As System.Windows.Forms.Label
    Friend WithEvents btnOEvi As System.Windows.Forms.Button
    Friend WithEvents tbxOEvi As System.Windows.Forms.TextBox
    Friend WithEvents btnIEvi As System.Windows.Forms.Button
    Friend WithEvents tbxIEvi As System.Windows.Forms.TextBox
    Friend WithEvents MNote As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents cbbProcess As System.Windows.Forms.ComboBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents gbxSuggetPerson As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Friend is assembly-wide, so other code in the project can reach these controls directly.
    ''' Renaming or removing one can break callers outside this form.
    ''' </summary>
    Friend WithEvents dlgOpen As System.Windows.Forms.OpenFileDialog

    ''' <summary>
    ''' All auto-properties below start at their type's default until a caller sets them: Nothing
    ''' for strings, tables and the hashtable, 0 for numbers, False for flags.
    ''' </summary>
    Public Property FlagForm() As Integer
    ''' <summary>
    ''' Nothing until set, so a plain equality test against an empty string also matches an unset
    ''' value.
    ''' </summary>
    Public Property EDITACQRECID() As String

    ''' <summary>
    ''' These lookup tables are Nothing until the owner assigns them. Any binding or row lookup that
    ''' runs before they are set meets Nothing.
    ''' </summary>
    Public Property dtType() As Data.DataTable
    Public Property dtLanguage() As Data.DataTable
    Public Property dtVendor() As Data.DataTable
    Public Property dtLocation() As Data.DataTable
    Public Property dtPiority() As Data.DataTable
    Public Property dtProcess() As Data.DataTable

    Public Property TypeNec() As String
    Public Property TypeDup() As String
    Public Property TypeCon() As String
    Public Property TypePre() As String
    Public Property SBudget() As String
    Public Property Pre008() As String

    Public Property LangCode() As String
    Public Property Publisherid() As String
    Public Property Vendorid() As String
    Public Property UserID() As String
    Public Property UnitID() As String
    Public Property BudgetID() As String
    Public Property BudgetNAME() As String
    Public Property Expirestate() As Boolean
    Public Property ExpireFormat() As String
    ''' <summary>
    ''' Decimal keeps currency sums exact in base ten. For example, 0.1 added three times gives
    ''' exactly 0.3, which Double does not.
    ''' </summary>
    Public Property TotalPrice() As Decimal
    ''' <summary>
    ''' The selected-value properties differ in type. Type, location and priority are Integer, but
    ''' language is String, so the matching values must be converted the same way.
    ''' </summary>
    Public Property cbbSelectType() As Integer
    Public Property cbbSelectLanguage() As String
    Public Property cbbSelectLocation() As Integer
    Public Property cbbSelectPRIO() As Integer
    Public Property ACQRECID() As String
    Public Property ACQRECCODE() As String
    Public Property DupFlagSave() As Integer
    Public Property CompltetFlagSave() As Integer
    ''' <summary>
    ''' Hashtable is untyped, so every value read back is Object and must be cast by the reader.
    ''' </summary>
    Public Property htNew() As Hashtable
    Public Property ProcessID() As Integer
    Public Property ProcessNAME() As String
    Public Property DupField() As String
    ''' <summary>
    ''' Both start False.
    ''' </summary>
    Public Property DupDB() As Boolean
    Public Property DupACQ() As Boolean
    ''' <summary>
    ''' Dim at class level declares a Private field, the same as the Private fields above it.
    ''' </summary>
    Dim Dec As Decimal
    Dim Expire As String
    Dim Expirechange As Boolean
    Private _DataTosql As ValueType.DataACQ
    Public Property dtRecord() As Data.DataTable
    Public Property BIBMASTER() As String
    Public Property SetMerge() As Integer

    ''' <summary>
    ''' Private fields, False when the form is created.
    ''' </summary>
    Dim OEviupdate As Boolean
    Dim IEviupdate As Boolean
End Class
