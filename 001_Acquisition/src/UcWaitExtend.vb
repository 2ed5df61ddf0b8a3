' Declares the designer-side fields of a user control that is hidden from the toolbox: text
' columns for a data grid, a label and an email text box, and private paging state that starts as
' zero counters and Nothing references.
Imports LoadingForm
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms
Imports System.Windows.Forms.Control
Imports System.Xml.Serialization

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<System.ComponentModel.ToolboxItem(False)> _
Partial Public Class UcWaitExtend
    Inherits System.Windows.Forms.UserControl

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handlers elsewhere in the partial class attach to these columns through
    ''' Handles clauses.
    ''' </summary>
    Friend WithEvents ColFreq As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColVDNAME As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColYEAR As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColEDITION As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colquantity As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColPRICE As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Coldiscount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colnetprice As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colenddate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colunitname As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colexpand As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colupid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Collocationid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColREGID As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' Label and TextBox need no qualifier because System.Windows.Forms is imported above.
    ''' </summary>
    Friend WithEvents Label3 As Label
    Friend WithEvents txtEmail As TextBox


    ''' <summary>
    ''' Dim at class level makes this field private, and it stays Nothing until something assigns
    ''' it.
    ''' </summary>
    Dim SGDT As DataTable
    ''' <summary>
    ''' These integer counters all start at zero when the control is created.
    ''' </summary>
    Dim pageRow As Integer
    Dim pageCount As Integer
    Dim rowCount As Integer
    Dim pageNo As Integer
    ''' <summary>
    ''' ArrayList stores untyped Object items, so each item read back needs a cast; the field is
    ''' Nothing until assigned.
    ''' </summary>
    Dim List As ArrayList

End Class
