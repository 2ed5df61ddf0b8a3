' Holds the designer-side setup and private state of a search form that inherits a shared base
' form and implements a catalog search interface. The constructor builds the controls through
' InitializeComponent and then appends the query table's header row style. Dispose releases the
' designer's component container before the base class. The remaining fields declare the context
' menu items, the result grid and its columns, and private state for paging, facets, result
' records and the search objects, each starting at the default set here.
Imports BelsaVik

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public NotInheritable Class FrmSearch
    Inherits BelsaVik._inheritForm
    Implements BelsaVik.ItfCatSearch

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' InitializeComponent must run first, because it creates TableLayoutPanel3, whose RowStyles
    ''' the header row is then added to.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.
        ' The query table's header row style, which a localized designer keeps in the resources as
        ' TableLayoutSettings and Mono does not apply; ptbIns_Click inserts each query row's style
        ' after it.
        TableLayoutPanel3.RowStyles.Add(New RowStyle(SizeType.AutoSize))

    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The designer components are freed only on an explicit dispose and only when the
        ' container was created; a call with disposing False skips them.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents cmiEditBib As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmiCopy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmiDelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmiItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmiHolding As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmiSelect As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmiHistory As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmiBrowse As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmiView As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmiEditItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents dgvSearch As System.Windows.Forms.DataGridView
    Friend WithEvents BindingSource1 As System.Windows.Forms.BindingSource
    Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ColNo1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColKey1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColHit1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColEdit1 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents ColBrowse1 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents ColView1 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents ColSelect1 As System.Windows.Forms.DataGridViewImageColumn

#End Region

#Region " Public "
    Private Const formID As Integer = 16
    Private strSQL As String
    Private listLocation As List(Of Locations)
    Private listMattype As List(Of Mattypes)
    Private listLanguage As List(Of Languages)
    Private typeDirect As Keys = Keys.None
    ''' <summary>
    ''' formID is passed as both arguments, so changing the constant also changes this image.
    ''' </summary>
    Private blankImage As Image = BelsaVik.BlankImageColumn.getTransparentImage(formID, formID)
    Private minFacet As Integer = 5

    Private allFacet As Dictionary(Of SearchFacet.FacetType, List(Of String))
    ''' <summary>
    ''' Paging starts on page 1 of 1, with no records counted.
    ''' </summary>
    Private pageNo As Integer = 1
    Private pageMax As Integer = 1
    Private totalRecord As Integer = 0
    Private resultRecord As List(Of SearchResult)
    Private isBasicSearch As Boolean = True
    Private searchBasic As SearchBasic
    Private searchAdvance As SearchAdvance
    Private selectMode As BelsaVik.SelectMode = BelsaVik.SelectMode.VIEW
    ''' <summary>
    ''' Both IDs stay Nothing until assigned, as do searchBasic and searchAdvance above.
    ''' </summary>
    Private selectedBibID, selectedItemID As String
    Private demo As Boolean = False
    Private isKeySearch As Boolean = False

#End Region

End Class
