' Declares the controls and state of a Windows form that inherits _inheritForm and implements
' ItfAcquisition. The controls cover filtering by a date range, a search term with a chosen search
' type, an officer and an email, and paging through the results. The paging state is kept in
' private integer fields alongside the toolbar controls. Five UserControl fields hold further
' embedded views.
Imports BelsaVik
Imports WaterMarkTextBox
Imports System.ComponentModel
Imports System.Data.SqlClient
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmSelectAcq
    Inherits _inheritForm
    Implements ItfAcquisition

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declaring these WithEvents lets handler methods bind to their events through Handles
    ''' clauses.
    ''' </summary>
    Friend WithEvents tsbEdit As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbclear As System.Windows.Forms.ToolStripButton
    Friend WithEvents pnNav As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents lblSGDate As System.Windows.Forms.Label
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    ''' <summary>
    ''' ckDate, dtpFrom and dtpTo share one flow panel and together form the from–to date filter.
    ''' </summary>
    Friend WithEvents ckDate As System.Windows.Forms.CheckBox
    Friend WithEvents dtpFrom As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents dtpTo As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtSearch As System.Windows.Forms.TextBox
    Friend WithEvents cmbSearchType As System.Windows.Forms.ComboBox
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    ''' <summary>
    ''' The first, previous, next and last buttons, txtPage, lblAllpage and cmbListNum together make
    ''' up the paging bar on ToolStrip2.
    ''' </summary>
    Friend WithEvents btnLast As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnNext As System.Windows.Forms.ToolStripButton
    Friend WithEvents lblAllpage As System.Windows.Forms.ToolStripLabel
    Friend WithEvents txtPage As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents btnPrev As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnFirst As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripLabel2 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents cmbListNum As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStripLabel3 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cmbOfficer As System.Windows.Forms.ComboBox
    Friend WithEvents btnFast As System.Windows.Forms.Button
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtEmail As System.Windows.Forms.TextBox
    Friend WithEvents tsbSort As System.Windows.Forms.ToolStripButton

    Private _parentPanel As Panel

    Private pageRow As Integer ' จำนวนแถวต่อหน้า
    ''' <summary>
    ''' pageCount, rowCount and pageNo are the paging state that the navigation controls read and
    ''' change.
    ''' </summary>
    Private pageCount As Integer
    Private rowCount As Integer
    Private pageNo As Integer
    Private _rStatus As Integer
    ''' <summary>
    ''' Each of these is typed as the base UserControl, so it can hold any UserControl subclass.
    ''' </summary>
    Private objSerial As UserControl
    Private objBook As UserControl
    Private objComputer As UserControl
    Private objEDB As UserControl
    Private objBookfair As UserControl

End Class
