' Declares one part of a sealed, designer-attributed partial form class that inherits
' BelsaVik._inheritForm and implements ItfJindxSearch; this part holds only fields and no methods.
' The controls are declared WithEvents, so any Handles clause in the class binds to them, and
' assigning a new instance to one of these fields moves those handlers to the new control. The
' private state below is shared across the whole class: Oracle readers, a command and an adapter,
' cached lists, and the current selection. Nothing here initialises these fields, so object and
' string fields start as Nothing and integers as zero until other code assigns them.
Imports BelsaVik
Imports System.Data
Imports Oracle.ManagedDataAccess.Client
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public NotInheritable Class FrmMainJindxSearch
    Inherits BelsaVik._inheritForm
    Implements ItfJindxSearch

    'Required by the Windows Form Designer

    Friend WithEvents chkFacet As System.Windows.Forms.CheckBox
    Friend WithEvents btnSearch As System.Windows.Forms.Button
    Friend WithEvents dgvMainIndex As System.Windows.Forms.DataGridView
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbRefresh As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripLabel3 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tscLocationfilter As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents miniToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents TabIdx As System.Windows.Forms.TabControl
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents TpJDetial As System.Windows.Forms.TabPage
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbLast As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbNext As System.Windows.Forms.ToolStripButton
    Friend WithEvents tslAllPage As System.Windows.Forms.ToolStripLabel
    ''' <summary>
    ''' A ToolStripTextBox holds free text, so any page number read from it arrives as a string that
    ''' has to be parsed and range-checked before it is used.
    ''' </summary>
    Friend WithEvents tstPageNo As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents tsbPrev As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbFirst As System.Windows.Forms.ToolStripButton
    Friend WithEvents tslKeyword As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tslResult As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tscPage As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStripLabel2 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents trvFacet As System.Windows.Forms.TreeView
    Friend WithEvents tgvSearch As System.Windows.Forms.DataGridView
    Friend WithEvents cmiUpIdxflag As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmiAdd As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ColNolist As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColTitle As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColUnit As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColReDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colsts As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' Image columns draw a picture in each cell. Clicks on them come through the grid's cell
    ''' events, and the column index tells which column was hit.
    ''' </summary>
    Friend WithEvents ColNew As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents ColCanCel As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents ColChkid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColHoldlist As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColBiblist As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColISSN As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColNoFin As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColKey As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colcnt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColHHit As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColBHit As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColBibIDFin As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColallId As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColIndexID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColEdit As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents ColDel As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents Colep As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Collv As System.Windows.Forms.DataGridViewTextBoxColumn

#Region "Local variables"
    Private strSQL As String
    Private listLocation As List(Of Locations)
    Private listLanguage As List(Of Languages)
    ''' <summary>
    ''' Maps each facet type to a list of strings. A type can appear only once as a key: calling Add
    ''' twice with the same type throws, while assigning through the indexer replaces the earlier
    ''' list.
    ''' </summary>
    Private allFacet As Dictionary(Of SearchFacetIndex.FacetType, List(Of String))
    Private resultRecord As List(Of SearchResult)
    Private searchBasic As SearchBasicIndex
    Private searchAdvance As SearchAdvanceIndex

    ''' <summary>
    ''' Both selection values stay Nothing until something is selected, so code that reads them has
    ''' to handle that case.
    ''' </summary>
    Private selectedBibID As String
    Private selectedJmarcid As String
    ''' <summary>
    ''' Dim at class level declares a Private field. An OracleDataReader stays open until it is
    ''' closed or disposed. If one of these six fields is overwritten first, the earlier reader is
    ''' left open.
    ''' </summary>
    Dim dr As OracleDataReader
    Dim dr1 As OracleDataReader
    Dim dr2 As OracleDataReader
    Dim dr3 As OracleDataReader
    Dim dr4 As OracleDataReader
    Dim dr5 As OracleDataReader
    Dim Title As String
    Dim LocationID As String
    Dim DA As OracleDataAdapter
    Dim Lang As String
    Private tag853 As String
    Dim _Chk As String
    ''' <summary>
    ''' Line and Order are zero until assigned.
    ''' </summary>
    Private Line As Integer
    Private Order As Integer
    Dim Mode As BelsaVik.OpenBibMode

    ''' <summary>
    ''' Comm, together with DA above, holds one shared instance each, so a command or adapter built
    ''' for one query is replaced by the next assignment.
    ''' </summary>
    Dim Comm As OracleCommand
    Private Bid As String
    Private _Hid As String
    ''' <summary>
    ''' This is a public field rather than a property, so any code that holds the form can read or
    ''' replace the editor directly.
    ''' </summary>
    Public Idxeditor As UscArticleEditor
#End Region

End Class
