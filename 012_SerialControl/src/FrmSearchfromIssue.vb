' Declares the controls and form-level state of a search window that inherits from
' BelsaVik._inheritForm and implements ItfJindxSearch, and overrides Dispose to release the
' designer component container. The controls are a toolstrip, two tab pages (one with a text box
' and two combo boxes, one with a text box and labels), several context menus, a search and a
' cancel button, a check box and grid columns. Fields below hold paging counters, a facet
' dictionary, the result list, basic or advanced search objects and Oracle data-access objects.
Imports Oracle.ManagedDataAccess.Client
Imports BelsaVik

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public NotInheritable Class FrmSearchfromIssue
    Inherits BelsaVik._inheritForm
    Implements ItfJindxSearch

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Overloads Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block ensures the base class is still disposed even if disposing the
        ' component container throws.
        Try
            ' The container is released only on an explicit dispose (disposing True), and only if
            ' the designer created it; otherwise only the base dispose runs.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handlers bind to these controls with Handles clauses, and Friend exposes
    ''' them to the rest of the assembly.
    ''' </summary>
    Friend WithEvents tstPageNo As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents tsbPrev As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbFirst As System.Windows.Forms.ToolStripButton
    Friend WithEvents tslKeyword As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tslResult As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tscPage As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStripLabel2 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnSearch As System.Windows.Forms.Button
    Friend WithEvents chkFacet As System.Windows.Forms.CheckBox
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtSearch As System.Windows.Forms.TextBox
    Friend WithEvents cmbLocation As System.Windows.Forms.ComboBox
    Friend WithEvents cmbType As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents txtAdvance As System.Windows.Forms.TextBox
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    ''' <summary>
    ''' Five separate ContextMenuStrip fields are declared, each able to hold its own set of the
    ''' ToolStripMenuItem fields that follow.
    ''' </summary>
    Friend WithEvents cmsField As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents cmsValue As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cmsOperation As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem6 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem7 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem8 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem9 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem10 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem11 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmsGroup As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripMenuItem12 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem13 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem14 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem15 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem16 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmsBoolean As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents tmiAnd As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tmiOr As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    ''' <summary>
    ''' Every grid column here is a text column except ColCopy, which is an image column.
    ''' </summary>
    Friend WithEvents ColNoFin As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColKey As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colcnt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColHHit As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColBHit As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColBibIDFin As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColallId As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColIndexID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColCopy As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents Colep As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Collv As System.Windows.Forms.DataGridViewTextBoxColumn

    ''' <summary>
    ''' Fields declared with Dim at class level are Private to the form.
    ''' </summary>
    Dim strSQL As String
    Dim listLocation As List(Of Locations)

    Dim listLanguage As List(Of Languages)
    ''' <summary>
    ''' Starts as Keys.None, so no key is recorded until code assigns one.
    ''' </summary>
    Dim typeDirect As Keys = Keys.None
    ''' <summary>
    ''' A 16 by 16 image is created once per form instance during field initialization, before the
    ''' constructor body runs.
    ''' </summary>
    Dim blankImage As Image = BlankImageColumn.getTransparentImage(16, 16)
    ''' <summary>
    ''' Holds 5 from construction until code changes it.
    ''' </summary>
    Dim minFacet As Integer = 5
    ''' <summary>
    ''' Keyed by SearchFacetFmIssue.FacetType with a list of strings per key; it is Nothing until
    ''' assigned, so it must be created before use.
    ''' </summary>
    Dim allFacet As Dictionary(Of SearchFacetFmIssue.FacetType, List(Of String))
    ''' <summary>
    ''' Paging starts at page 1 of a maximum of 1 with zero records; pageNo and pageNo1 are tracked
    ''' independently and both begin at 1.
    ''' </summary>
    Dim pageNo As Integer = 1
    Dim pageNo1 As Integer = 1
    Dim pageMax As Integer = 1
    Dim totalRecord As Integer = 0
    ''' <summary>
    ''' Nothing until a result list is assigned.
    ''' </summary>
    Dim resultRecord As List(Of SearchResult)
    ''' <summary>
    ''' The form starts in basic mode, yet neither searchBasic nor searchAdvance is created here, so
    ''' both are Nothing until assigned.
    ''' </summary>
    Dim isBasicSearch As Boolean = True
    Dim searchBasic As SearchBasicFmIssue
    Dim searchAdvance As SearchAdvanceFmIssue
    ''' <summary>
    ''' Starts as SelectMode.NONE.
    ''' </summary>
    Dim selectMode As SelectMode = SelectMode.NONE

    ''' <summary>
    ''' Both selection fields are Nothing until a selection is stored.
    ''' </summary>
    Dim selectedBibID As String
    Dim selectedJmarcid As String


    ''' <summary>
    ''' Fc is a new SRLFunction created with each form instance.
    ''' </summary>
    Private Fc As New SRLFunction

    ''' <summary>
    ''' The four readers are form-level and Nothing until assigned, so a reader left open stays
    ''' referenced by the form until it is closed.
    ''' </summary>
    Dim dr As OracleDataReader
    Dim dr1 As OracleDataReader
    Dim dr2 As OracleDataReader
    Dim dr3 As OracleDataReader

    Dim Title As String
    ''' <summary>
    ''' The DataTable and DataSet exist from construction, so code can fill them without creating
    ''' them first.
    ''' </summary>
    Dim dtsub As New DataTable
    Dim LocationID As String
    Dim DS As New DataSet

    ''' <summary>
    ''' DA and Comm are Nothing until assigned.
    ''' </summary>
    Dim DA As OracleDataAdapter
    Dim Lang As String
    Dim tag853 As String
    Dim _Chk As String
    Dim Line As Integer
    Dim Order As Integer
    Dim Mode As SerialMode
    Dim Comm As OracleCommand
    Dim Bid As String
    ''' <summary>
    ''' _Hid is the one Private-declared string field here besides _subfieldCode.
    ''' </summary>
    Private _Hid As String

    ''' <summary>
    ''' Public, so code outside the form can assign the editor instance.
    ''' </summary>
    Public Idxeditor As UscArticleEditor

    ''' <summary>
    ''' The value of LibConfig.SubfieldCode is read once when the form is created, so later changes
    ''' to that setting do not reach this instance.
    ''' </summary>
    Private _subfieldCode As String = BelsaVik.Library.LibConfig.SubfieldCode

End Class
