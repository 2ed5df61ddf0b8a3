' Holds the controls and working state of a form class split across partial files. It inherits the
' shared base form and takes on the circulation interface, so the class must supply that
' interface's members. The fields below are private or Friend and shared by every part of the
' class.
Imports BelsaVik
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmCirHold
    Inherits BelsaVik._inheritForm
    Implements BelsaVik.ItfCirculation

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declared WithEvents so that methods with Handles clauses get this column's events; assigning
    ''' a new object to the field moves those handlers onto it.
    ''' </summary>
    Friend WithEvents ColBibholdLstHoldid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtDateGetbookBib As TextBox
    Friend WithEvents colItemHoldCheckbox As DataGridViewCheckBoxColumn
    Friend WithEvents colItemHoldOrder As DataGridViewTextBoxColumn
    Friend WithEvents colItemHoldpatronid As DataGridViewTextBoxColumn
    Friend WithEvents colItemHoldPatroncode As DataGridViewTextBoxColumn
    Friend WithEvents colItemholdPatronname As DataGridViewTextBoxColumn
    Friend WithEvents colqno As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewCheckBoxColumn1 As DataGridViewCheckBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn1 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As DataGridViewTextBoxColumn
    Friend WithEvents colbqno As DataGridViewTextBoxColumn

    Private Const formid As Integer = 14
    Private objPatron As CirPatron   '<---patron
    Private objUcPatron As UscPatron
    ''' <summary>
    ''' Kept apart from Patronid below; the two strings are separate fields and nothing here links
    ''' them.
    ''' </summary>
    Private rPatronid As String         '<-- patronid return
    Private Patronid As String
    Private objItem As CirItem       '<-- item

    Private dtlocation As DataTable 'CHECKONFORM
    'ชั่วคราว
    Private objHold As Hold  '<-- hold
End Class
