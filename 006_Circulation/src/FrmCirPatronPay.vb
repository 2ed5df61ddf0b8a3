' Declares the state of a patron payment form built on the shared base form and the circulation
' interface: columns for a payment history grid, patron objects and identifiers, a table for the
' history rows, and integer counters for paging through them.
Imports WConnection.WConnection
Imports WLServerEngine
Imports BelsaVik
Imports WSocketClient
Imports WLSelectEntry
Imports System.Drawing.Printing

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmCirPatronPay
    Inherits BelsaVik._inheritForm
    Implements BelsaVik.ItfCirculation

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' History grid columns in declaration order, covering item details, due and return dates,
    ''' fine, transaction and payment types, amount paid, transaction date and reference document.
    ''' </summary>
    Friend WithEvents colPayHisItemID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPayHisBarcode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPayHisCallno As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPayHisTitle As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPayHisItemClass As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPayHisPayduedate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPayHisReturndate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPayHisItemFine As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPayHisCirtransactype As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPayHisCirtransacPaymenttype As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPayHisrealpay As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents coltransacdate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPayHisRefdoc As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' Print and delete are image columns, so their cells show pictures rather than text.
    ''' </summary>
    Friend WithEvents colhisPrint As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents colhisdel As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents colPayHisNote As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' The trailing text columns carry identifiers and type codes for each history row.
    ''' </summary>
    Friend WithEvents colPayHisCirID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPayHisFinID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPayHisInvID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colreturntype As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colcirtransactypeid As System.Windows.Forms.DataGridViewTextBoxColumn

    Private Const FormID As Integer = 10

    ''' <summary>
    ''' Both patron object fields are Nothing until assigned.
    ''' </summary>
    Dim objPatron As CirPatron
    Dim objUcPatron As UscPatron

    ''' <summary>
    ''' Both patron identifiers are strings and start as Nothing.
    ''' </summary>
    Dim rPatronid As String
    Dim Patronid As String

    ''' <summary>
    ''' Nothing until a history table is assigned.
    ''' </summary>
    Dim dtpayhistory As DataTable

    ''' <summary>
    ''' All four paging counters start at zero as Integer fields.
    ''' </summary>
    Dim pageRow As Integer
    Dim pageCount As Integer
    Dim rowCount As Integer
    Dim pageNo As Integer
End Class
