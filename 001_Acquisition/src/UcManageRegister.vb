' Declares the designer-held controls of a user control hidden from the toolbox: two grid text
' columns, a tool strip holding buttons, labels, a text box and a combo box, along with a panel, a
' flow panel, an image list, labels and text boxes. It also declares private state that every
' member of the partial class shares.
Imports WalaiLib.Dao
Imports System.ServiceModel
Imports WalaiLib.Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<Global.System.ComponentModel.ToolboxItem(False)> _
Partial Public Class UcManageRegister
    Inherits System.Windows.Forms.UserControl

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses elsewhere in the class bind to these controls' events, and
    ''' Friend opens them to the rest of the assembly.
    ''' </summary>
    Friend WithEvents Collocationid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColREGID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents btnLast As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnNext As System.Windows.Forms.ToolStripButton
    Friend WithEvents lblAllpage As System.Windows.Forms.ToolStripLabel
    Friend WithEvents txtPage As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents btnPrev As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnFirst As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripLabel2 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents cmbListNum As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStripLabel3 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents imgLst As System.Windows.Forms.ImageList
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtReason As System.Windows.Forms.TextBox
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtEmail As System.Windows.Forms.TextBox

    ''' <summary>
    ''' Nothing here initializes these fields, so the table and list start as Nothing and the
    ''' integers as zero until other code assigns them.
    ''' </summary>
    Private SGDT As DataTable
    Private pageRow As Integer
    Private pageCount As Integer
    Private rowCount As Integer
    Private pageNo As Integer
    ''' <summary>
    ''' ArrayList stores its items as Object, so reading them back needs a cast.
    ''' </summary>
    Private List As ArrayList
End Class
