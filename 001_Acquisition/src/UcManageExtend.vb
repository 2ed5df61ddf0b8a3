' Declares the controls and private state of a user control that the ToolboxItem(False) attribute
' keeps out of the designer toolbox. Its WithEvents fields make up three groups. The first is a
' page-navigation tool strip with first, previous, next and last buttons, a page box, a page label
' and a rows-per-page combo. The second is a set of grid columns, from a check box and an image
' column to text columns for IDs, title, ISBN, price and discount data. The third is a date picker
' and an email box. The plain private fields after them hold business objects, a DataTable, paging
' counters and record IDs.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<Global.System.ComponentModel.ToolboxItem(False)> _
Partial Public Class UcManageExtend
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Typed as the IContainer interface, so any container implementation can be assigned. It stays
    ''' Nothing until something assigns it.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' A WithEvents field lets methods in any part of this partial class attach to the control's
    ''' events through a Handles clause. Assigning a new instance to the field moves those handlers
    ''' to that instance.
    ''' </summary>
    Friend WithEvents btnRate As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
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
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents dtpenddate As System.Windows.Forms.DateTimePicker
    ''' <summary>
    ''' ColCheck holds check-box cell values and ColPic holds images, unlike the text columns that
    ''' follow them.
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
    Friend WithEvents ColFreq As System.Windows.Forms.DataGridViewTextBoxColumn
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
    Friend WithEvents Collocationid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColREGID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColSCRPID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents txtEmail As System.Windows.Forms.TextBox

    ''' <summary>
    ''' Until assigned, the Integer fields start at 0, editmode starts as False, and the String
    ''' fields start as Nothing.
    ''' </summary>
    Private formId As Integer
    Private objResource As Resource
    Private objClass As AcqClass
    Private objPolicy As Policy
    Private objVendor As Vendor
    Private objAcqSrl As AcqSerialClass
    Private objDoc As AcqDocumentClass
    ''' <summary>
    ''' SGDT starts as Nothing, so code must assign a table before it reads any rows from it.
    ''' </summary>
    Private SGDT As DataTable
    Private pageRow As Integer
    Private pageCount As Integer
    Private rowCount As Integer
    Private pageNo As Integer
    Private editmode As Boolean
    Private BudgetID As String
    Private ACQBIBID As String
    Private REGID As String
    Private SCRPID As String
    Private status As String
    Private strSQL As String
    ''' <summary>
    ''' ArrayList stores its items as Object, so a reader must cast each element back to its real
    ''' type.
    ''' </summary>
    Private List As ArrayList
End Class
