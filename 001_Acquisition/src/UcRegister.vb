' Holds the state of a designer-generated user control that is hidden from the toolbox: four grid
' text columns, helper objects, a data table with paging counters, edit and status values, and SQL
' and identifier strings.
Imports System.Data.OleDb
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<Global.System.ComponentModel.ToolboxItem(False)> _
Partial Public Class UcRegister
    Inherits System.Windows.Forms.UserControl

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declared WithEvents, so any Handles clause on these columns is attached again whenever the
    ''' field is reassigned.
    ''' </summary>
    Friend WithEvents Colexpand As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colupid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Collocationid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColREGID As System.Windows.Forms.DataGridViewTextBoxColumn

    Private formId As Integer
    Private objResource As Resource
    Private objClass As AcqClass
    Private objPolicy As Policy
    Private objVendor As Vendor
    Private objAcqSrl As AcqSerialClass
    Private objSuggestion As AcqSuggestionClass

    ''' <summary>
    ''' Until assigned, the table is Nothing and the paging integers are 0.
    ''' </summary>
    Private SGDT As DataTable
    Private pageRow As Integer
    Private pageCount As Integer
    Private rowCount As Integer
    Private pageNo As Integer

    ''' <summary>
    ''' Starts False, the Visual Basic default for Boolean fields.
    ''' </summary>
    Private editmode As Boolean
    Private BudgetID As String
    Private ACQBIBID As String

    Private List As ArrayList
    Private status As String


    Private strSQL As String
    Private _REPEATNOTE As String
    Private _BIBID As String
    Private _RACQBIBID As String
    Private _REPEATFLAG As Integer

    Private memberid As String

    ''' <summary>
    ''' Typed as the base UserControl, so only its members are reachable here without a cast.
    ''' </summary>
    Private objBook As UserControl


End Class
