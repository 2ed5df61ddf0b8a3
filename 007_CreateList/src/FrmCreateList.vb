' Declares the controls and form-level state of a designer-generated form that derives from
' _inheritForm. The controls are a context menu with two items and a separator, a toolbar of
' buttons, labels and separators, and a set of grid columns. The state is a list type, string
' identifiers, statement text, a flag, a CrlFunction helper, SQL text, field and condition lists,
' and two data tables. WithEvents lets Handles clauses bind directly to the events of each
' control.
Imports BelsaVik
Imports OfficeOpenXml
Imports System.Data.OleDb

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public NotInheritable Class FrmCreateList
    Inherits _inheritForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents cmsType As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbStmSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbStmSaveAs As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbStmView As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripLabel3 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbRvfSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbRvfSaveAs As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbRvfExport As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tslTotal As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tsbRvfEdit As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbRvfSort As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' Nine grid columns are declared; ColDel is the only image column and the other eight hold
    ''' text.
    ''' </summary>
    Friend WithEvents ColBoolean As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColType As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColField As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColCond As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColValue1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColValue2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColGroup As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColDel As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents ColTagField As System.Windows.Forms.DataGridViewTextBoxColumn

#Region "Declares"
    Const formID = 2
    ''' <summary>
    ''' At class level, Dim declares Private fields, so this state is reachable only inside
    ''' FrmCreateList.
    ''' </summary>
    Dim _type As ListType
    Dim _listtypeid As CreateListType
    Dim _crlid As String
    Dim crlCurtStatement As String
    ''' <summary>
    ''' As a Boolean field this starts False until something assigns it.
    ''' </summary>
    Dim crlHasRelatedRvf As Boolean

    Dim _rvfid As String

    Dim crlFunc As CrlFunction

    Dim strSQL As String
    ''' <summary>
    ''' Both lists are Nothing until assigned, so any access before assignment throws
    ''' NullReferenceException.
    ''' </summary>
    Dim dtAllField As List(Of Field)
    Dim dtAllCond As List(Of Cond)
    ''' <summary>
    ''' One Dim declares two DataTable fields, and each starts as Nothing.
    ''' </summary>
    Dim dtReview, dtoutput As DataTable
#End Region

End Class
