' A partial WinForms UserControl whose Dispose override releases the designer component container
' before handing off to the base class. It declares a set of DataGridView columns and a group of
' private fields. Those fields hold state shared by the methods of the class, including lists,
' DataTables, strings and flags.
Imports WaLaiLib
Imports System.ServiceModel
Imports System.IO
Imports ExcelDataReader
Imports System.Data.OleDb
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<System.ComponentModel.ToolboxItem(False)> _
Partial Public Class UcNoReceiptOrder
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally guarantees that the base cleanup still happens if disposing the component
        ' container throws.
        Try
            ' When disposing is False, the call comes from finalization, so the managed components
            ' are left alone. The container is Nothing when no components were registered.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' This runs in Finally, so the inherited UserControl disposal is reached on every
            ' path.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declaring the controls WithEvents lets methods of this class handle their events through
    ''' Handles clauses.
    ''' </summary>
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents SplitContainer2 As System.Windows.Forms.SplitContainer
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    ''' <summary>
    ''' Colcheck1 is the only checkbox column among these. Every other column is a text column.
    ''' </summary>
    Friend WithEvents Colcheck1 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ColNO1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colacqbibid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColTitle1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colisn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColPrice1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColInvoicePrice1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColreqQty As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colcomplete As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColrecpQty As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colrange As System.Windows.Forms.DataGridViewTextBoxColumn

    Private formID As Integer
    Private objPolicy As Policy
    Private objClass As AcqClass
    Private objResource As Resource
    Private objItem As AcqMgnItem
    Private result As Integer
    Private _parentPanel As Panel
    Private strSQL As String
    Private List As ArrayList
    Private List2 As ArrayList
    Private List3 As ArrayList
    Private AcqItemList As String
    Private AcqItemList2 As String
    Private AcqItemList3 As String
    Private TabNo As Integer
    Private fi As FileInfo
    Private ResourceDT As DataTable
    Private ExaTeam As String
    Private defaultExateam As String
    Private BRCFLAG As Boolean
    Private acqitemidlist As String
    Private afterCut As DataTable
    ''' <summary>
    ''' afterCut and beforeCut are separate DataTable references that start as Nothing until
    ''' something assigns them.
    ''' </summary>
    Private beforeCut As DataTable

    Private rList As ArrayList  'arraylist for received titles
    Private acqitemReceived As String
    Private cancelList As ArrayList 'arraylist for cancel titles
    Private acqitemCancel As String
    Private recoverList As ArrayList 'arraylist for recover titles
    Private acqitemRecover As String
    ''' <summary>
    ''' As a Double field, sumAdd starts at 0 when the control is created.
    ''' </summary>
    Private sumAdd As Double

End Class
