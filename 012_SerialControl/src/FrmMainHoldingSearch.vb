' Declares the designer-held controls and private state of a holdings search form that inherits
' BelsaVik._inheritForm, implements BelsaVik.ItfHoldingsSearch and cannot itself be inherited. The
' controls are a bottom tool strip of buttons, labels, a text box and a combo box, six menu-item
' fields next to a context menu, and a split container holding a facet tree and a tree grid with
' its columns. The fields hold lookup lists, facet values keyed by SearchFacet.FacetType, the
' current search objects and results, and a selection mode with two chosen IDs. None of the fields
' has an initializer, so each one stays Nothing until other parts of the partial class assign it.
Imports BelsaVik

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public NotInheritable Class FrmMainHoldingSearch
    Inherits BelsaVik._inheritForm
    Implements BelsaVik.ItfHoldingsSearch

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents on these fields lets Handles clauses elsewhere in the partial class attach to
    ''' their events. Assigning a new control to a field moves those handlers to that control.
    ''' </summary>
    Friend WithEvents tspBottom As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbLast1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbNext1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents tslTotalPage As System.Windows.Forms.ToolStripLabel
    ''' <summary>
    ''' A ToolStripTextBox holds its value as text, so any numeric use of it needs a conversion from
    ''' a string.
    ''' </summary>
    Friend WithEvents tstCurrentPage As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents tsbPrev1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbFirst1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripLabel4 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tscPage1 As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStripLabel5 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents cmsSearch As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cmiEdit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmiDelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmiHistory As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmiBrowse As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmiView As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents chkFacet As System.Windows.Forms.CheckBox
    Friend WithEvents btnSearch As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents trvFacet As System.Windows.Forms.TreeView
    ''' <summary>
    ''' The grid is a BelsaVik.TreeGridView, not a plain DataGridView, and ColKey is the only
    ''' TreeGridColumn among the declared columns.
    ''' </summary>
    Friend WithEvents tgvSearch As BelsaVik.TreeGridView
    Friend WithEvents cmiOpenBib As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ColNolist As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColTitle As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColIssn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColEditList As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents ColBibIDlist As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColKey As BelsaVik.TreeGridColumn
    Friend WithEvents ColBHit As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColHHit As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColBibID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColHoldID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColIndexID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColEdit As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents ColDel As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents ColBrowse As System.Windows.Forms.DataGridViewImageColumn

#Region "Variables"

    ''' <summary>
    ''' Because formID is a Const, its value is fixed at compile time and is the same for every
    ''' instance of the form.
    ''' </summary>
    Private Const formID As Integer = 63
    Private strSQL As String

    'For autocomplete
    Private listLocation As List(Of Locations)
    ''' <summary>
    ''' Like listLocation, this list has no initializer, so any code that reads it before assignment
    ''' gets Nothing.
    ''' </summary>
    Private listLanguage As List(Of Languages)

    'For facet search

    'For facet buttons
    Private allFacet As Dictionary(Of SearchFacet.FacetType, List(Of String))

    'refer to Search functions
    ''' <summary>
    ''' This is Nothing, not an empty list, until a search assigns it, so reading it earlier fails.
    ''' </summary>
    Private resultRecord As List(Of SearchResult)
    ''' <summary>
    ''' Neither search object has an initializer, so each stays Nothing until it is assigned.
    ''' </summary>
    Private currentSearchBasic As SearchBasic
    Private currentSearchAdvance As SearchAdvance

    ' for DPID to return selected item
    Private currentSelectMode As BelsaVik.SelectMode
    ''' <summary>
    ''' Both IDs are Strings, and each stays Nothing until assigned.
    ''' </summary>
    Private selectedBibID As String
    Private selectedHoldID As String

#End Region

End Class
