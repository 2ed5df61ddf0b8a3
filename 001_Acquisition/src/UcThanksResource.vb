' Declares the designer half of a Windows Forms user control for acquisition records: entry
' fields, a material-type combo, two tool strips, the columns of a data grid, and the paging and
' child-control state it shares. Every control is a Friend WithEvents field, so handlers can
' attach with Handles clauses and are rebound automatically when a field is reassigned.
' ToolboxItem(False) keeps the control out of the designer toolbox, so instances are created in
' code rather than dropped onto forms.
Imports WALAI.SQL
Imports WALAI.DB
Imports Oracle.ManagedDataAccess.Client
Imports System.Drawing.Drawing2D
Imports Microsoft.Reporting.WinForms

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<System.ComponentModel.ToolboxItem(False)> _
Partial Public Class UcThanksResource
    Inherits System.Windows.Forms.UserControl

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents txtSuggestDate As System.Windows.Forms.TextBox
    Friend WithEvents pnlDetail As System.Windows.Forms.Panel
    Friend WithEvents pnBook As System.Windows.Forms.Panel
    Friend WithEvents pnType As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel11 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblBookType As System.Windows.Forms.Label
    Friend WithEvents cmbMatType As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' Record actions: edit, save, clear and refresh, each a separate button whose Click event can
    ''' be handled on its own.
    ''' </summary>
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbEdit As System.Windows.Forms.ToolStripButton
    Friend WithEvents tabSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbclear As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbRefresh As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' Paging strip with first, previous, next and last buttons, a text box for the page number and
    ''' a combo for the list size.
    ''' </summary>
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
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtEmail As System.Windows.Forms.TextBox
    ''' <summary>
    ''' A checkbox column's cells may hold Nothing for new or unbound rows, so any code reading them
    ''' should not assume a Boolean.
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
    ''' Only a reference is held here; it stays Nothing until assigned.
    ''' </summary>
    Private _parentPanel As System.Windows.Forms.Panel
    ''' <summary>
    ''' These paging counters default to 0, so any division by one of them needs a guard before it
    ''' has been set.
    ''' </summary>
    Private pageRow As Integer
    Private pageCount As Integer
    Private rowCount As Integer
    Private pageNo As Integer
    ''' <summary>
    ''' The three child controls start as Nothing and must be created or assigned before they are
    ''' shown or their members are read.
    ''' </summary>
    Private objBook As System.Windows.Forms.UserControl
    Private objMedia As System.Windows.Forms.UserControl
    Private objMap As System.Windows.Forms.UserControl
End Class
