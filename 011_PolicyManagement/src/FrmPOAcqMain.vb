' Declares the controls and a few state fields of a WinForms form that inherits
' BelsaVik._inheritForm and implements BelsaVik.ItfAcqDocumentTemplate. The members are toolbar
' buttons, tab pages with their data grids and grid columns, layout panels, group boxes, labels
' and an image list, plus plain fields for a start and end date, a document id and a selected
' object. No method is declared, so these members carry no behaviour of their own and set no order
' of calls. The imports bring Oracle managed data access, GDI+ drawing and ReportViewer WinForms
' types into scope for the whole file.
Imports Oracle.ManagedDataAccess.Client
Imports Oracle.ManagedDataAccess.Types
Imports System.Drawing.Drawing2D
Imports Microsoft.Reporting.WinForms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmPOAcqMain
    Inherits BelsaVik._inheritForm
    Implements BelsaVik.ItfAcqDocumentTemplate

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend makes the control reachable from any code in the same assembly. WithEvents lets
    ''' methods attach to its events with a Handles clause, and assigning a new control to the field
    ''' moves those handlers onto the new instance.
    ''' </summary>
    Friend WithEvents tsbAddCause As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripLabel3 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripButton5 As System.Windows.Forms.ToolStripButton
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents tbCurrency As System.Windows.Forms.TabPage
    ''' <summary>
    ''' A DataGridView raises DataError when a cell value can't be converted for display or parsed
    ''' back. Without a handler for that event, it shows a default error dialog.
    ''' </summary>
    Friend WithEvents dgvCurrency As System.Windows.Forms.DataGridView
    Friend WithEvents tbEDB As System.Windows.Forms.TabPage
    Friend WithEvents TabControl2 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage7 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage8 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox16 As System.Windows.Forms.GroupBox
    Friend WithEvents CheckBox7 As System.Windows.Forms.CheckBox
    Friend WithEvents dgvESuggest As System.Windows.Forms.DataGridView
    Friend WithEvents ToolStrip6 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbAddESuggest As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripLabel6 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripButton7 As System.Windows.Forms.ToolStripButton
    Friend WithEvents GroupBox17 As System.Windows.Forms.GroupBox
    Friend WithEvents TableLayoutPanel15 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label88 As System.Windows.Forms.Label
    Friend WithEvents txtWarningEDB As System.Windows.Forms.TextBox
    Friend WithEvents Label89 As System.Windows.Forms.Label
    Friend WithEvents Label90 As System.Windows.Forms.Label
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button8 As System.Windows.Forms.Button
    ''' <summary>
    ''' An image column shows its default placeholder image in cells whose value is null, so empty
    ''' rows still display something rather than a blank cell.
    ''' </summary>
    Friend WithEvents DataGridViewImageColumn6 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents DataGridViewImageColumn9 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents DataGridViewImageColumn10 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents DataGridViewImageColumn11 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents dgvExaimeTeam As System.Windows.Forms.DataGridView
    Friend WithEvents btnSelectLang As System.Windows.Forms.Button
    Friend WithEvents lblSplit As System.Windows.Forms.Label
    ''' <summary>
    ''' Every image added is resized to the list's ImageSize, so larger source pictures lose detail.
    ''' </summary>
    Friend WithEvents imgLst As System.Windows.Forms.ImageList
    Friend WithEvents Label91 As System.Windows.Forms.Label
    ''' <summary>
    ''' A FlowLayoutPanel places its children one after another in FlowDirection order. WrapContents
    ''' is on by default, so it moves to a new row or column when space runs out.
    ''' </summary>
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents FlowLayoutPanel2 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents FlowLayoutPanel3 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents FlowLayoutPanel4 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents FlowLayoutPanel5 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents FlowLayoutPanel6 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents FlowLayoutPanel8 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents GroupBox18 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox19 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox20 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox21 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox22 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox23 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox24 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Panels only group and clip their child controls, and hiding or disabling one affects every
    ''' control inside it.
    ''' </summary>
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents Panel14 As System.Windows.Forms.Panel
    Friend WithEvents Panel13 As System.Windows.Forms.Panel
    Friend WithEvents Panel17 As System.Windows.Forms.Panel
    Friend WithEvents Panel18 As System.Windows.Forms.Panel
    Friend WithEvents Panel19 As System.Windows.Forms.Panel
    Friend WithEvents Panel21 As System.Windows.Forms.Panel
    Friend WithEvents Panel20 As System.Windows.Forms.Panel
    Friend WithEvents Panel22 As System.Windows.Forms.Panel
    Friend WithEvents Panel23 As System.Windows.Forms.Panel
    ''' <summary>
    ''' Check box cells hold a Boolean unless ThreeState is set, in which case they hold a
    ''' CheckState. An edited value is committed only when the cell leaves edit mode.
    ''' </summary>
    Friend WithEvents DataGridViewCheckBoxColumn3 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents POSITIONNAMETHAI As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents POSITIONNAMEENG As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewImageColumn1 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents ToolStripButton9 As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' Text box columns show each cell's value as text, formatted by the column's DefaultCellStyle,
    ''' and parse typed input back to the cell's ValueType on commit.
    ''' </summary>
    Friend WithEvents colCurNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colCurCountry As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colCur As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colCurRate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colCurID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colCurUrl As System.Windows.Forms.DataGridViewTextBoxColumn

    ''' <summary>
    ''' A Const is fixed at compile time, and its value is copied into every place that uses it.
    ''' </summary>
    Const FormID As Integer = 5

    ''' <summary>
    ''' Dim at class level makes the field Private. It is Nothing until assigned, so any string
    ''' operation on it before assignment must handle Nothing.
    ''' </summary>
    Dim StartDate As String
    ''' <summary>
    ''' The field is held as a String rather than a Date, so comparing it with StartDate is a text
    ''' comparison governed by Option Compare unless both values are parsed first.
    ''' </summary>
    Dim EndDate As String

    ''' <summary>
    ''' Starts at 0 until assigned.
    ''' </summary>
    Dim _idocid As Integer
    ''' <summary>
    ''' Typed As Object, so it can hold a reference of any type. It starts as Nothing.
    ''' </summary>
    Dim selectObject As Object

End Class
