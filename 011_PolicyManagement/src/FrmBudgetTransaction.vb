' Declares the controls and working state of a Windows Forms form that inherits
' BelsaVik._inheritForm and implements ItfAcquisition. Every control sits in a WithEvents field,
' so event handlers can bind to it through Handles clauses. Private fields are reachable only
' inside this class, while Friend fields can be reached by any code in the same assembly. The
' declarations cover search inputs, two sets of grid columns that each include a check box column
' and an image column, and entry fields for a code, two names, dates, a year and flags. Below the
' controls are a fixed form number, a panel reference, a DataRow array and file-writing fields
' that the class's methods share.
Imports WALAILib
Imports BelsaVik
Imports System.IO


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmBudgetTransaction
    Inherits BelsaVik._inheritForm
    Implements ItfAcquisition

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' The search group and everything down to Colborcode are Private, unlike the Friend controls
    ''' that follow.
    ''' </summary>
    Private WithEvents grbSearch As System.Windows.Forms.GroupBox
    Private WithEvents btnSearch As System.Windows.Forms.Button
    Private WithEvents txtSearch1 As System.Windows.Forms.TextBox
    Private WithEvents txtSearch2 As System.Windows.Forms.TextBox
    Private WithEvents Colborid As System.Windows.Forms.DataGridViewTextBoxColumn
    Private WithEvents DataGridViewTextBoxColumn16 As System.Windows.Forms.DataGridViewTextBoxColumn
    Private WithEvents DataGridViewTextBoxColumn17 As System.Windows.Forms.DataGridViewTextBoxColumn
    Private WithEvents Colboramount As System.Windows.Forms.DataGridViewTextBoxColumn
    Private WithEvents Colborrower As System.Windows.Forms.DataGridViewTextBoxColumn
    Private WithEvents Collender As System.Windows.Forms.DataGridViewTextBoxColumn
    Private WithEvents Colborstatus As System.Windows.Forms.DataGridViewTextBoxColumn
    Private WithEvents Colbortype As System.Windows.Forms.DataGridViewTextBoxColumn
    Private WithEvents Coluborrower As System.Windows.Forms.DataGridViewTextBoxColumn
    Private WithEvents Colulender As System.Windows.Forms.DataGridViewTextBoxColumn
    Private WithEvents Colpayflag2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Private WithEvents Colbstatus As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' A link column draws its cells as clickable links, and a click on one raises the grid's
    ''' CellContentClick event.
    ''' </summary>
    Private WithEvents Colborcode As System.Windows.Forms.DataGridViewLinkColumn
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtPatron As System.Windows.Forms.TextBox
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents dtpStart As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtYear As System.Windows.Forms.TextBox
    Friend WithEvents lblPath As System.Windows.Forms.Label
    Friend WithEvents lblEndDate As System.Windows.Forms.Label
    Friend WithEvents dtpEnd As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblYear As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents ckbUseFlag As System.Windows.Forms.CheckBox
    Friend WithEvents lblStartDate As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents lblNameTh As System.Windows.Forms.Label
    Friend WithEvents lblNameEng As System.Windows.Forms.Label
    Friend WithEvents txtCode As System.Windows.Forms.TextBox
    Friend WithEvents txtNameENG As System.Windows.Forms.TextBox
    Friend WithEvents txtNameTH As System.Windows.Forms.TextBox
    Friend WithEvents lblCode As System.Windows.Forms.Label
    Friend WithEvents dtpLastuse As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblMoney As System.Windows.Forms.Label
    ''' <summary>
    ''' A FolderBrowserDialog returns a directory through SelectedPath, not a file name, so any file
    ''' name must be combined with it separately.
    ''' </summary>
    Friend WithEvents DlgBrowse As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents btnSearchPatron As System.Windows.Forms.Button
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents lblLend As System.Windows.Forms.Label
    Friend WithEvents ckbTransfer As System.Windows.Forms.CheckBox
    Friend WithEvents btnSearchPatron2 As System.Windows.Forms.Button
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    ''' <summary>
    ''' In a check box column, a click changes the cell value only after the edit is committed,
    ''' either when the cell leaves edit mode or when CommitEdit is called.
    ''' </summary>
    Friend WithEvents ColTcheck As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ColNo2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColDOC As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colactdate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colbalancestart As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colnote As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colrealamount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colrealbalance As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Coltempamount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Coltempbalance As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colfiledoc1 As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' An image column displays an Image object in each cell instead of text.
    ''' </summary>
    Friend WithEvents Colfile1 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents ColBcheck As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColDOC2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colbalancestart2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents collendamount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colpayflag As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColTSTYPEID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colfiledoc2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colfile2 As System.Windows.Forms.DataGridViewImageColumn

    ''' <summary>
    ''' Because it is a Const, the value is fixed at compile time and cannot be changed at run time.
    ''' </summary>
    Private Const FormID As Integer = 150
    ''' <summary>
    ''' Dim at class level makes this field Private, and it holds Nothing until it is assigned.
    ''' </summary>
    Dim _parentPanel As System.Windows.Forms.Panel
    ''' <summary>
    ''' The array holds Nothing until it is assigned, so reading dr2.Length or indexing into it
    ''' before then throws a NullReferenceException.
    ''' </summary>
    Dim dr2() As DataRow
    ''' <summary>
    ''' The path, stream and writer are fields so that a file opened in one method stays open for
    ''' others. StreamWriter buffers its output, so text reaches disk only after Flush or Close, and
    ''' by default closing the writer also closes the FileStream under it.
    ''' </summary>
    Dim filePath As String
    Dim fileStream As FileStream
    Dim streamWriter As StreamWriter


    ''' <summary>
    ''' Class-level string state that holds Nothing until one of the class's methods assigns it.
    ''' </summary>
    Dim _myunit As String

End Class
