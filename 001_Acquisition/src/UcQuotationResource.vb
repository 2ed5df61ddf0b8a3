' Declares the fields of a Windows Forms user control: its child controls, the columns of a data
' grid, tool strip items, an image list and a few integer and control-reference fields. The
' DesignerGenerated attribute marks the class as designer-maintained. ToolboxItem(False) keeps the
' control out of the designer toolbox, so it has to be created in code rather than dragged onto a
' form. Every control field is declared WithEvents, so any handler with a matching Handles clause
' is attached whenever the field is assigned and detached when it is replaced.
Imports System.Data.SqlClient
Imports System.ServiceModel
Imports ElveRix

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<System.ComponentModel.ToolboxItem(False)> _
Partial Public Class UcQuotationResource
    Inherits System.Windows.Forms.UserControl

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' These fields start as Nothing; touching a member of one before it is assigned throws a
    ''' NullReferenceException.
    ''' </summary>
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtBName As System.Windows.Forms.TextBox
    Friend WithEvents cmbBudget As System.Windows.Forms.ComboBox
    Friend WithEvents txtBCode As System.Windows.Forms.TextBox
    Friend WithEvents btnSelectBudget As System.Windows.Forms.Button
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents TableLayoutPanel6 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents txtApprover As System.Windows.Forms.TextBox
    Friend WithEvents btnSelectUser As System.Windows.Forms.Button
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents txtSuggestDate As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnCheckRepeat As System.Windows.Forms.Button
    Friend WithEvents txtRepeat As System.Windows.Forms.TextBox
    Friend WithEvents pnBook As System.Windows.Forms.Panel
    Friend WithEvents pnlDetail As System.Windows.Forms.Panel
    Friend WithEvents pnType As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel11 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblBookType As System.Windows.Forms.Label
    Friend WithEvents cmbMatType As System.Windows.Forms.ComboBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tabSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbEdit As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbclear As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' Each column field has its own cell type: the checkbox column holds check values, the image
    ''' column holds images, and the text box columns hold plain values.
    ''' </summary>
    Friend WithEvents ColCheck As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ColNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColPRIO As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColACQBIBID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColACQITEMID As System.Windows.Forms.DataGridViewTextBoxColumn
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
    Friend WithEvents Colunitname As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colexpand As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colupid As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' The tool strip items are ToolStripItem objects, not Control objects, so they never appear in
    ''' the user control's Controls collection.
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
    ''' An ImageList holds images that other controls can use by index or key, and it belongs to a
    ''' separate component container, not to the control tree.
    ''' </summary>
    Friend WithEvents imgLst As System.Windows.Forms.ImageList
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtEmail As System.Windows.Forms.TextBox

    ''' <summary>
    ''' In a class, Dim declares a Private field, so _parentPanel is visible only inside this class
    ''' and starts as Nothing.
    ''' </summary>
    Dim _parentPanel As Panel

    ''' <summary>
    ''' These integers start at zero, so any division by one of them fails until it is given a
    ''' non-zero value.
    ''' </summary>
    Private pageRow As Integer
    Private pageCount As Integer
    Private rowCount As Integer
    Private pageNo As Integer
    Private _rStatus As Integer

    ''' <summary>
    ''' These fields are typed as the UserControl base class, so each can hold any derived user
    ''' control, but members of the derived type need a cast before they can be called.
    ''' </summary>
    Dim objSerial As UserControl
    Dim objBook As UserControl
    Dim objComputer As UserControl
    Dim objMap As UserControl

End Class
