' Declares the controls of a Windows Forms user control for entering book-fair acquisition data:
' budget lookup fields, approver and suggestion details, a duplicate-check box, a material-type
' selector, a toolbar, an image list and the columns of an item grid. It also holds a few paging
' counters and a reference to a nested user control. The class only declares fields, and because
' each control is declared WithEvents, any member of the class can handle its events with a
' Handles clause. The ToolboxItem(False) attribute hides the control from the Visual Studio
' Toolbox.
Imports System.ComponentModel
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<Global.System.ComponentModel.ToolboxItem(False)> _
Partial Public Class UcBookFairResource
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' In the Windows Forms designer pattern, this container tracks non-visual components such as
    ''' imgLst so they are disposed along with the control. It stays Nothing until something assigns
    ''' it.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend scope lets any code in the same assembly reach these controls directly. Assigning a
    ''' new instance to a WithEvents field moves its Handles-based event wiring to that instance and
    ''' unhooks the old one.
    ''' </summary>
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtBBalanceTemp As System.Windows.Forms.TextBox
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
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtSuggestDate As System.Windows.Forms.TextBox
    Friend WithEvents txtEmail As System.Windows.Forms.TextBox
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
    Friend WithEvents imgLst As System.Windows.Forms.ImageList
    ''' <summary>
    ''' These are standalone column objects. ColCheck renders check boxes, ColPic renders images,
    ''' and every other column holds text.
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
    Friend WithEvents Colusersuggest As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colunitname As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colbookshop As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colexpand As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colupid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Collocationid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colpatronid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btnCompare As System.Windows.Forms.Button
    Friend WithEvents tsbSort As System.Windows.Forms.ToolStripButton

    ''' <summary>
    ''' These paging counters are plain Integer fields, so each starts at 0 rather than Nothing. An
    ''' unset page count therefore cannot be told apart from a count of zero.
    ''' </summary>
    Private pageRow As Integer
    Private pageCount As Integer
    Private rowCount As Integer
    Private pageNo As Integer
    ''' <summary>
    ''' The field is typed only as UserControl, so members specific to the control it holds need a
    ''' cast before use. It is Nothing until assigned.
    ''' </summary>
    Private objBook As UserControl

End Class
