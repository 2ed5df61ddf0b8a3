' Declares the controls and per-instance state of a Windows Forms form class marked as designer
' generated and split over partial declarations, inheriting its base behaviour from
' BelsaVik._inheritForm. The controls are Friend WithEvents fields, so handler methods in the
' class can bind to their events with Handles clauses and other code in the same assembly can
' reach them. The private fields keep lookup tables, request and item tables, and request, patron
' and payment values between calls on the same form instance.
Imports NorvilorCIB
Imports NorvilorCIB.ClassMethod

Imports System.Net.Mail
Imports System.ComponentModel
Imports System.Drawing.Imaging

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmCirRDRequestInfo
    Inherits BelsaVik._inheritForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses attach to these controls, and assigning a new control to a
    ''' field moves those handlers to the new object.
    ''' </summary>
    Friend WithEvents btnPrintAddress As System.Windows.Forms.Button
    ''' <summary>
    ''' DoWork runs on a thread-pool thread, so it must not touch these controls directly;
    ''' ProgressChanged and RunWorkerCompleted are raised back on the UI thread when the worker is
    ''' started from it.
    ''' </summary>
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents btnPointchange As System.Windows.Forms.Button
    Friend WithEvents txtpointname As System.Windows.Forms.TextBox
    Friend WithEvents tlppoint As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tlpfile As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents tlpHome As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents pnldelivery As System.Windows.Forms.Panel
    Friend WithEvents tlplink As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents tlptrackingcomp As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents cboLogisticComp As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txttracking As System.Windows.Forms.TextBox
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnCheckout As System.Windows.Forms.Button
    Friend WithEvents btnTransit As System.Windows.Forms.Button
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtteladd As System.Windows.Forms.TextBox
    Friend WithEvents txttelpoint As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    ''' <summary>
    ''' The DataGridView column fields from here to colCirid are individual column objects, so code
    ''' can refer to a column by field rather than by index or name string.
    ''' </summary>
    Friend WithEvents ColCheck As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents colnddtype As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents Colreqtypename As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colBarcode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColCallno As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColTitle As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colpage As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColCopynum As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColTotalFee As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colprocess As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colrdstatus As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColCheckout As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents Colaccept As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents colReject As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents colrdcurrentprocess As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colitemid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents coljmarcid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colddreqtypeid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colrditemid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colchangeflag As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colCirid As System.Windows.Forms.DataGridViewTextBoxColumn

#Region "declarations and constructor"
    ''' <summary>
    ''' Being a Const, this value is fixed at compile time, shared by every instance and cannot be
    ''' reassigned at run time.
    ''' </summary>
    Private Const formid As Integer = 57
    Private rd As ResourceDelivery
    Private requestid As String
    ''' <summary>
    ''' One statement declares six DataTable fields, each Nothing until assigned, so any code
    ''' reading them must run after they are filled.
    ''' </summary>
    Private dtprovince, dtdistrict, dtpoint, dtLogsComp, dtpaymenttype, dtserver As DataTable
    Private picurl As String
    ''' <summary>
    ''' All three strings start as Nothing until set.
    ''' </summary>
    Private pic12User, pic12pwd, pic12path As String   'account pic12

    Private dtrequest, dtreqitem As DataTable
    ''' <summary>
    ''' An Integer field starts at 0 before any value is assigned.
    ''' </summary>
    Private rqcurrentprocess As Integer           'current process of the request
    Private patronid As String                    'patron id kept for saving


    Private objpatron As CirPatron
    Private ddTypeid As String                  'ddType kept for saving

    ''' <summary>
    ''' Both change flags start at 0 for each new form instance and keep their values only for the
    ''' life of that instance.
    ''' </summary>
    Private ChangeFlagItem As Integer
    Private ChangeFlagRequest As Integer

    Private paydiff As String
    Private cellvalue As String

    ''' <summary>
    ''' Holds an Image reference that starts as Nothing; Image implements IDisposable.
    ''' </summary>
    Private payImg As Image


#End Region

End Class
