' Declares, for a designer-generated WinForms user control kept out of the toolbox, the toolbar,
' image list, input fields and grid column objects it holds, along with class-level counters, a
' DataTable and an ArrayList that keep their values between event handlers so every method of the
' class can share them.
Imports System.Data
Imports System.Data.Odbc
Imports WalaiLib.LoaderFrm
Imports WalaiLib
Imports WalaiLib.MemberClass
Imports System.Drawing.Printing
Imports SolrNet


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<System.ComponentModel.ToolboxItem(False)> _
Partial Public Class UcManageMember
    Inherits System.Windows.Forms.UserControl

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' The ToolStrip groups first, previous, next and last buttons with a page text box, a label
    ''' and a combo box, and WithEvents lets any method of the class handle their events through a
    ''' Handles clause.
    ''' </summary>
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btnLast As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnNext As System.Windows.Forms.ToolStripButton
    Friend WithEvents lblAllpage As System.Windows.Forms.ToolStripLabel
    Friend WithEvents txtPage As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents btnPrev As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnFirst As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripLabel2 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents cmbListNum As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStripLabel3 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents imgLst As System.Windows.Forms.ImageList
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtReason As System.Windows.Forms.TextBox
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents dtpenddate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtEmail As System.Windows.Forms.TextBox
    ''' <summary>
    ''' ColCheck is a check box column, ColPic an image column and the rest text columns, and
    ''' holding each one in a field lets code reach a column directly rather than by index or name
    ''' string.
    ''' </summary>
    Friend WithEvents ColCheck As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ColNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColPRIO As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColACQBIBID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColACQITEMID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColPic As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents ColRepeatNote As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColComplete As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColCompleteComment As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColitemTitle As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColISBN As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColFreq As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColVDNAME As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColYEAR As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColEDITION As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colquantity As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColPRICE As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Coldiscount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colnetprice As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colunitname As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colexpand As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colupid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Collocationid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColREGID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colbibid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colvdid As System.Windows.Forms.DataGridViewTextBoxColumn

    ''' <summary>
    ''' Dim at class level makes SGDT private to the class, and it starts as Nothing, so every use
    ''' must come after some assignment creates or fetches the table.
    ''' </summary>
    Dim SGDT As DataTable
    ''' <summary>
    ''' These four counters are private Integers that start at zero, and this declaration sets no
    ''' other value, so any arithmetic on them depends on assignments made first.
    ''' </summary>
    Dim pageRow As Integer
    Dim pageCount As Integer
    Dim rowCount As Integer
    Dim pageNo As Integer

    ''' <summary>
    ''' List is a non-generic ArrayList that starts as Nothing, so it needs New before use, and
    ''' items read back come out as Object and need a cast.
    ''' </summary>
    Dim List As ArrayList
End Class
