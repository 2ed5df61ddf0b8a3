' Declares the designer-held fields of a Windows Forms user control. The control pairs a data grid
' with a paging tool strip, quantity and price entry boxes, labels, layout panels, images and four
' paging counters. The control fields are Friend WithEvents, so members of this partial class can
' attach handlers to them with Handles clauses, and code elsewhere in the assembly can reach them
' directly. The counters are private instance fields, so each control instance keeps its own
' paging state.
Imports BelsaVik
Imports System.Data.OleDb
Imports Microsoft.Reporting.WinForms
Imports System.Data.Common

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<System.ComponentModel.ToolboxItem(False)> _
Partial Public Class UcQuotationResponse
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Non-visual components added to this container are disposed when the container is disposed.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' Because these fields are WithEvents, assigning a new object to one detaches its
    ''' Handles-bound handlers from the old object and attaches them to the new one. Replacing a
    ''' column or control at run time therefore keeps the handlers on whatever the field currently
    ''' holds.
    ''' </summary>
    Friend WithEvents ColNo1 As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' Unlike the other columns, this column's type comes from the imported BelsaVik namespace
    ''' rather than System.Windows.Forms, so its behavior is defined by that library.
    ''' </summary>
    Friend WithEvents ColKey As BelsaVik.TreeGridColumn
    Friend WithEvents ColHits As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColVDID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColQTID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colcomplete As System.Windows.Forms.DataGridViewImageColumn
    ''' <summary>
    ''' A check box column cell can hold Nothing until a value is set, so code reading it should not
    ''' assume a Boolean is present.
    ''' </summary>
    Friend WithEvents Colcheck As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ColNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColACQBIBID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colstatus As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn16 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colquantity As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn24 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colcomment As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colflag As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents btnLast As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnNext As System.Windows.Forms.ToolStripButton
    Friend WithEvents lblAllpage As System.Windows.Forms.ToolStripLabel
    ''' <summary>
    ''' The page box holds free text, so any page number taken from it must be parsed and may be
    ''' empty or non-numeric.
    ''' </summary>
    Friend WithEvents txtPage As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents btnPrev As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnFirst As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripLabel2 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents cmbListNum As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStripLabel3 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    ''' <summary>
    ''' Quantity, net price and price are plain TextBox fields, so their Text is a string that has
    ''' to be converted before any arithmetic.
    ''' </summary>
    Friend WithEvents txtQuantity As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents txtNetPrice As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtPrice As System.Windows.Forms.TextBox
    Friend WithEvents FlowLayoutPanel3 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents FlowLayoutPanel2 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents imgLst As System.Windows.Forms.ImageList
    Friend WithEvents FlowLayoutPanel4 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents FlowLayoutPanel5 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel

    ''' <summary>
    ''' The paging counters are Int32 and all read 0 until assigned, so a page size of 0 must not be
    ''' used as a divisor.
    ''' </summary>
    Private pageRow As Int32
    ''' <summary>
    ''' Each counter is a separate field with its own assignment. None of them is derived from
    ''' another in these declarations, so changing one does not update the others.
    ''' </summary>
    Private pageCount As Int32
    Private rowCount As Int32
    Private pageNo As Int32

End Class
