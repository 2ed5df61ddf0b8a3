' Declares the designer-managed controls and private working state of a sealed partial form that
' derives from BelsaVik._inheritForm and implements BelsaVik.ItfLinkAuth. The toolbar drop-downs,
' combo boxes, search box, count label, panels and grid columns are held as WithEvents fields, so
' any Handles clauses in the class bind to whichever instance each field currently holds. A
' DataTable, four result strings and Oracle data-access objects are also kept as fields, so their
' values persist between method calls on the same form instance.
Imports BelsaVik.FormUtil
Imports BelsaVik.MarcUtil
Imports BelsaVik.DataUtil
Imports Oracle.ManagedDataAccess.Client

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public NotInheritable Class AuthFrmUCLink : Inherits BelsaVik._inheritForm : Implements BelsaVik.ItfLinkAuth

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because these fields are WithEvents, assigning a new control to one detaches Handles-clause
    ''' handlers from the old instance and attaches them to the new one, while setting a field to
    ''' Nothing leaves those handlers with no event source.
    ''' </summary>
    Friend WithEvents ToolStripDropDownButton1 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents CompleteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents IncompleteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeletedToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MergedToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripDropDownButton2 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents MainHeadingToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UndefinedHeadingToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSource As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents txtSearchAuth As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents lblCountResult As System.Windows.Forms.Label
    Friend WithEvents tspSubjectType As System.Windows.Forms.ToolStripComboBox
    ''' <summary>
    ''' The order of these column declarations has no effect on where columns appear in a grid; that
    ''' follows the order they are added to its Columns collection, or their DisplayIndex.
    ''' </summary>
    Friend WithEvents Ref_blank As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ref_symbol As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ref_heading As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ref_catalog As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ref_authid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ref_seeid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Heading_Main As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Heading_Catalog As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Heading_ID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    ''' <summary>
    ''' Image columns render each cell value as a picture rather than as text, so values placed in
    ''' these cells must be images or icons, not strings.
    ''' </summary>
    Friend WithEvents PicHeading As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents ColAuthNum As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColAuthType As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColAuthTag As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColAuthID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColPicSt As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents ColAuthDisplay As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColRealContent As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColAuthRelation As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents ColAuthStatus As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColSeeStatus As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColSeeID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColSeeAlsoStatus As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColRealCat As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColRealOPAC As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColRealAuthID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColAuthIndc1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColAuthIndc2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AuthLang As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents colEditAuth As System.Windows.Forms.DataGridViewImageColumn

    ''' <summary>
    ''' Held at form level, dt_traverse is Nothing until some method assigns a table, so any code
    ''' that reads it must handle that case.
    ''' </summary>
    Private dt_traverse As DataTable
    ''' <summary>
    ''' The four Return_Auth fields start as Nothing, not as empty strings, and keep their last
    ''' values across calls until reassigned, so a later read can return a value left over from an
    ''' earlier operation.
    ''' </summary>
    Private Return_Auth_Data As String
    Private Return_Auth_ID As String
    Private Return_Auth_Heading As String
    Private Return_Auth_Tag As String
    ''' <summary>
    ''' As fields, the adapter, reader, command and connection outlive any single method. Each must
    ''' be closed or disposed explicitly by the code that opens it, since leaving a method does not
    ''' release it.
    ''' </summary>
    Private Da As OracleDataAdapter
    Private Dr As OracleDataReader
    ''' <summary>
    ''' One shared Cmd serves every method, so the CommandText and Parameters set by one method are
    ''' still present when the next method uses it; each use must set them fully rather than assume
    ''' a fresh command.
    ''' </summary>
    Private Cmd As OracleCommand
End Class
