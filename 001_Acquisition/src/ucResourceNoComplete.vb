' Holds the designer-side field declarations for a Windows Forms user control built from a
' material-type combo box, a save/edit/clear toolbar, a paging toolbar and a set of grid columns
' for acquisition item data. Because the class is Partial, these fields merge with any other
' declaration of UcResourceNoComplete into one type. WithEvents lets methods in that combined
' class attach to these controls' events through Handles clauses. ToolboxItem(False) keeps the
' control out of the designer toolbox, so it has to be created in code.
Imports WalaiLib.clsUtil
Imports WalaiLib.clsDB
Imports WalaiLib.DBServer

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<System.ComponentModel.ToolboxItem(False)> _
Partial Public Class UcResourceNoComplete
    Inherits System.Windows.Forms.UserControl

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents pnType As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel11 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblBookType As System.Windows.Forms.Label
    Friend WithEvents cmbMatType As System.Windows.Forms.ComboBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    ''' <summary>
    ''' ToolStrip1 and the three buttons after it are declared together, and their names point to
    ''' save, edit and clear actions.
    ''' </summary>
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tabSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbEdit As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbclear As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' The paging controls follow: first, previous, next and last buttons, a page-number text box,
    ''' a total-pages label and a page-size combo.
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
    ''' <summary>
    ''' An ImageList is only an image store, so any control that shows its images must reference it
    ''' by index or key.
    ''' </summary>
    Friend WithEvents imgLst As System.Windows.Forms.ImageList
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtEmail As System.Windows.Forms.TextBox
    ''' <summary>
    ''' A DataGridViewCheckBoxColumn cell holds a check state, which a row-selection loop can read,
    ''' rather than text.
    ''' </summary>
    Friend WithEvents ColCheck As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ColNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColPRIO As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColACQBIBID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColACQITEMID As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' A DataGridViewImageColumn renders an Image value in each cell instead of text.
    ''' </summary>
    Friend WithEvents ColPic As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents ColRepeatNote As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColComplete As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColCompleteComment As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColitemTitle As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColISBN As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColVDNAME As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColYEAR As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColEDITION As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colquantity As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColPRICE As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Coldiscount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colnetprice As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Coluser As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colunitname As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colexpand As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colupid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colstatus As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colprocessid As System.Windows.Forms.DataGridViewTextBoxColumn

    'Declare variable used for page control
    Private pageRow As Integer
    ''' <summary>
    ''' As Integer fields, pageCount, rowCount and pageNo start at 0, so any paging math that runs
    ''' before they are set sees zero pages and rows.
    ''' </summary>
    Private pageCount As Integer
    Private rowCount As Integer
    Private pageNo As Integer

    Private _rStatus As Integer

    ''' <summary>
    ''' All four names are typed as UserControl, so each can hold any control derived from it and
    ''' stays Nothing until assigned.
    ''' </summary>
    Private objSerial, objBook, objComputer, objMap As UserControl

End Class
