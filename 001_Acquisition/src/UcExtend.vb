' Declares the fields of a Windows Forms user control: fifteen text-box grid columns, several
' object references, a data table, counters, a flag and strings that keep its state as instance
' fields.
Imports System.Data

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<Global.System.ComponentModel.ToolboxItem(False)> _
Partial Public Class UcExtend
    Inherits System.Windows.Forms.UserControl

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each column is declared WithEvents, so any method of the class can attach to its events
    ''' through a Handles clause.
    ''' </summary>
    Friend WithEvents ColFreq As DataGridViewTextBoxColumn
    Friend WithEvents ColVDNAME As DataGridViewTextBoxColumn
    Friend WithEvents ColYEAR As DataGridViewTextBoxColumn
    Friend WithEvents ColEDITION As DataGridViewTextBoxColumn
    Friend WithEvents Colquantity As DataGridViewTextBoxColumn
    Friend WithEvents ColPRICE As DataGridViewTextBoxColumn
    Friend WithEvents Coldiscount As DataGridViewTextBoxColumn
    Friend WithEvents Colnetprice As DataGridViewTextBoxColumn
    Friend WithEvents Colendate As DataGridViewTextBoxColumn
    Friend WithEvents Colunitname As DataGridViewTextBoxColumn
    Friend WithEvents Colexpand As DataGridViewTextBoxColumn
    Friend WithEvents Colupid As DataGridViewTextBoxColumn
    Friend WithEvents Collocationid As DataGridViewTextBoxColumn
    Friend WithEvents ColREGID As DataGridViewTextBoxColumn
    Friend WithEvents Colscrpid As DataGridViewTextBoxColumn

    ''' <summary>
    ''' The object references below start as Nothing and must be assigned before any of their
    ''' members are used.
    ''' </summary>
    Dim formId As Integer
    Dim objItem As AcqMgnItem
    Dim objResource As Resource
    Dim objClass As AcqClass
    Dim objPolicy As Policy
    Dim objVendor As Vendor
    Dim objAcqSrl As AcqSerialClass
    Dim SGDT As System.Data.DataTable

    ''' <summary>
    ''' These counters start at zero and editmode starts False until code sets them.
    ''' </summary>
    Dim pageRow As Integer
    Dim pageCount As Integer
    Dim rowCount As Integer
    Dim pageNo As Integer
    Dim editmode As Boolean
    ''' <summary>
    ''' These strings start as Nothing, not as an empty string.
    ''' </summary>
    Dim BudgetID As String
    Dim ACQBIBID As String
    Dim status As String
    Dim strSQL As String

    ''' <summary>
    ''' List is an untyped ArrayList, so items read back come out as Object and need a cast.
    ''' </summary>
    Dim List As ArrayList
    Dim SCRPID As String
End Class
