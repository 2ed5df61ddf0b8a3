' Declares the controls of a Windows Forms user control: a toolbar with refresh and import
' buttons, a second toolbar with first, previous, next and last buttons, a page text box and a
' combo box, a detail panel, text boxes, an image list and a set of grid columns. It also holds a
' parent panel reference, four integer counters and three user control references. The
' ToolboxItem(False) attribute keeps the control out of the designer toolbox.
Imports System.Windows.Forms
Imports System.Data.OleDb
Imports SolrNet
Imports SolrNet.Commands.Parameters
Imports System.Data
Imports System.Data.DataTable
Imports Microsoft.Reporting.WinForms

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<System.ComponentModel.ToolboxItem(False)> _
Partial Public Class UcComplimentResource
    Inherits System.Windows.Forms.UserControl

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because these fields are declared WithEvents, methods with Handles clauses stay attached to
    ''' whichever control instance the field currently holds; assigning a new instance moves those
    ''' handlers to it.
    ''' </summary>
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbRefresh As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbImport As System.Windows.Forms.ToolStripButton
    Friend WithEvents pnlDetail As System.Windows.Forms.Panel
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents btnLast As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnNext As System.Windows.Forms.ToolStripButton
    Friend WithEvents lblAllpage As System.Windows.Forms.ToolStripLabel
    Friend WithEvents txtPage As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents btnPrev As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnFirst As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripLabel2 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents cmbListNum As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStripLabel3 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents imgLst As System.Windows.Forms.ImageList
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents txtSuggestDate As System.Windows.Forms.TextBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtEmail As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Of these grid columns, ColCheck holds check boxes and ColPic holds images; all the others
    ''' hold text cells.
    ''' </summary>
    Friend WithEvents ColCheck As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ColNo1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColPRIONAME As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColACQITEMID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColACQBIBID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColPic As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents Colrepeat As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColComplete As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColCompleteComment As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColitemTitle As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColISBN As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColVDNAME As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColYEAR As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColEDITION As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColPUBLISHERID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colquantity As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Coluser As System.Windows.Forms.DataGridViewTextBoxColumn

    ''' <summary>
    ''' Holds Nothing until some code assigns a panel to it.
    ''' </summary>
    Dim _parentPanel As Panel
    ''' <summary>
    ''' These counters are Integer fields, so each starts at zero until it is assigned.
    ''' </summary>
    Dim pageRow As Integer
    Dim pageCount As Integer
    Dim rowCount As Integer
    Dim pageNo As Integer

    ''' <summary>
    ''' Typed as the base UserControl so that any derived control can be stored here; each field
    ''' holds Nothing until it is assigned.
    ''' </summary>
    Dim objBook As UserControl
    Dim objMedia As UserControl
    Dim objMap As UserControl

End Class
