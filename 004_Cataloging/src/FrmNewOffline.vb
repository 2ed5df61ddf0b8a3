' Designer-maintained half of a form class built on BelsaVik._inheritForm. It declares the form's
' controls as WithEvents fields so that any Handles clause in the class can attach to their
' events. It also holds the form's working state: template rows, required tags, the tag, subfield
' and code values being worked on, a pattern map and a file helper. Dispose releases the component
' container before handing off to the base form.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public NotInheritable Class FrmNewOffline
    Inherits BelsaVik._inheritForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each control is Friend WithEvents, so replacing the instance moves any Handles-bound
    ''' handlers to the new object.
    ''' </summary>
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents txtBibID As System.Windows.Forms.TextBox
    Friend WithEvents cmbLeader06 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbLeader07 As System.Windows.Forms.ComboBox
    Friend WithEvents txtLeader As System.Windows.Forms.TextBox
    Friend WithEvents myContextMenuStrip As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cmiAddTag As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmiRemTag As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmiRepTag As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuInd As System.Windows.Forms.ContextMenuStrip
    ''' <summary>
    ''' The worksheet grid has four text columns: a tag, two indicator columns and a data column.
    ''' </summary>
    Friend WithEvents dgvWorkSheet As System.Windows.Forms.DataGridView
    Friend WithEvents ColTag As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColInd1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColInd2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColData As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    ''' <summary>
    ''' The second grid has only the single ColMistake column.
    ''' </summary>
    Friend WithEvents dgvMistake As System.Windows.Forms.DataGridView
    Friend WithEvents ColMistake As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents imlIconS As System.Windows.Forms.ImageList
    Friend WithEvents imlIconM As System.Windows.Forms.ImageList
    Friend WithEvents imlIconL As System.Windows.Forms.ImageList
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cmsTemplate As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents tlpMenu1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnDelete As BelsaVik.SplitButton
    Friend WithEvents btnNew As BelsaVik.SplitButton
    Friend WithEvents btnSaveMarc As BelsaVik.SplitButton
    Friend WithEvents btnSave As BelsaVik.SplitButton
    Friend WithEvents tlpMenu3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnSort As BelsaVik.SplitButton
    Friend WithEvents btnMoveUp As BelsaVik.SplitButton
    Friend WithEvents btnMoveDown As BelsaVik.SplitButton
    Friend WithEvents tlpMenu2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnRemTag As BelsaVik.SplitButton
    Friend WithEvents btnAddTag As BelsaVik.SplitButton
    Friend WithEvents btnRepTag As BelsaVik.SplitButton
    Friend WithEvents btnSymbol As BelsaVik.SplitButton
    Friend WithEvents tlpMenu4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnSetting As BelsaVik.SplitButton
    Friend WithEvents btnCopy As BelsaVik.SplitButton
    Friend WithEvents btnPaste As BelsaVik.SplitButton
    Friend WithEvents btnOpenFile As BelsaVik.SplitButton
    Friend WithEvents tspMainMenu As System.Windows.Forms.ToolStrip

    ''' <summary>
    ''' Being Const, this value is fixed at compile time and cannot be changed while the form runs.
    ''' </summary>
    Const formID As Integer = 7

    ''' <summary>
    ''' An EnumerableRowCollection is a deferred LINQ to DataSet query, so each enumeration reads
    ''' the source rows again and sees their current state.
    ''' </summary>
    Private _template As EnumerableRowCollection(Of BelsaVik.CatData.InitTemplateRow)
    ''' <summary>
    ''' This field stays Nothing until it is assigned, so code that reads it must handle Nothing.
    ''' </summary>
    Private _requireTags As List(Of String)

    Private _oldTag As String
    Private _localtagid As String
    Private _subfieldCode As String
    Private _orgcode As String

    ''' <summary>
    ''' Dictionary keys are unique, and Add with a key already present throws.
    ''' </summary>
    Private _patternList As Dictionary(Of String, String)

    '* โปรแกรมลัดแทรกสัญลักษณ์พิเศษ

    '* position ของเมาส์เมื่อคลิกขวา
    Private mpos As Integer

    ''' <summary>
    ''' Dim at class level declares a Private field, so only this class can use it.
    ''' </summary>
    Dim mngFile As BelsaVik.ManageFile

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container is Nothing if no component was registered, and when disposing is False
        ' only unmanaged cleanup is allowed.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs in every case so the form and its window handle are released.
        MyBase.Dispose(disposing)
    End Sub

End Class
