Imports Oracle.ManagedDataAccess.Client
Imports BelsaVik._userClass
Imports BelsaVik._welcome
Imports BelsaVik._popupPanel
Imports BelsaVik._SortableBindingList
Imports BelsaVik._utilities

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmCirDDList
    Inherits BelsaVik._inheritForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn14 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colCheckloc As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colpatroncode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPatronname As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colBarcode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colcallno As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colTitle As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colItemclass As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDDlocation As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colcirsenddate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colduedate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colddidsend As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colsendddlocationid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colsendpatronid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colcirsenddateval As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colrcheck As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents colrno As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colrexamreqgrpidshow As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colrddlocationname As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colsenddatetime As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colrusercode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colrpatronname As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colrbarcode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colrcallno As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colrtitle As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colrddexamstatus As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colrddreqid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colrddreqgrpid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvDDList As System.Windows.Forms.DataGridView
    Friend WithEvents colcheckreq As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colUsercode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPatronnameReq As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colbarcodereq As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colCallnoreq As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents coltitlereq As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colitemclassreq As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colReqdate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents collocationnamereq As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colddsenddate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPriority As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colCheckout As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents colDelete As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents DataGridViewTextBoxColumn9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colddlocationid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colpatronidreq As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colitemidreq As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colddid As System.Windows.Forms.DataGridViewTextBoxColumn

    ''' <summary>
    ''' A Const is fixed at compile time and shared by every instance of the form, so changing it
    ''' changes the value for all of them at once.
    ''' </summary>
    Private Const FormID As Integer = 31
    ''' <summary>
    ''' This is a single instance field, so every query built on this form writes to the same
    ''' string. It is Nothing until first assigned, and each use sees whatever text the last
    ''' assignment left.
    ''' </summary>
    Dim strSQL As String
    ''' <summary>
    ''' DataTable fields start as Nothing, so any code that reads one before its first load has to
    ''' allow for Nothing.
    ''' </summary>
    Dim dtDDList As DataTable
    Dim dtDDLocation As DataTable
    Dim dtSendresult As DataTable

    ''' <summary>
    ''' This stays Nothing until an instance is assigned; reading a member before then throws a
    ''' NullReferenceException.
    ''' </summary>
    Dim objDD As DDRequest

    Dim dtHistory As DataTable

    ''' <summary>
    ''' Integer fields start at 0, so before the first load the row count, page count and page
    ''' number all read 0. pageRow also starts at 0, so any page arithmetic that divides by it has
    ''' to run only after it has been set.
    ''' </summary>
    Dim pageRow As Integer
    Dim pageCount As Integer
    Dim rowCount As Integer
    Dim pageNo As Integer
    'group Examine paging variable
    Dim dtGroupExamine As DataTable
    ''' <summary>
    ''' These fields are separate from the set above, so moving through pages on one grid never
    ''' changes the position or row count of another.
    ''' </summary>
    Dim epageRow As Integer
    Dim epageCount As Integer
    Dim erowCount As Integer
    Dim epageNo As Integer
    'delivery round paging variable
    Dim dtDeliveryRound As DataTable
    ''' <summary>
    ''' This is a third independent set with the same zero starting values. Each of the three sets
    ''' must be updated through its own fields, because nothing here keeps them in step.
    ''' </summary>
    Dim rpageRow As Integer
    Dim rpageCount As Integer
    Dim rrowCount As Integer
    Dim rpageNo As Integer
End Class
