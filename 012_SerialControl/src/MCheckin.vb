' Designer-generated part of a Windows Forms user control: it disposes the designer's component
' container, declares the context-menu items, separators and image list, and holds the private
' state shared across the control's methods. That state includes Oracle data-access objects, SQL
' text, record identifiers, arrays of check-in page controls, display colours and the current
' selections.
Imports Oracle.ManagedDataAccess.Client
Imports SerialControl.SRLFunction
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class MCheckin
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes the base Dispose run even if disposing the component container throws.
        Try
            ' When disposing is False the call comes from finalization, so managed components are
            ' left alone; components stays Nothing if the designer never created a container.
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
    ''' WithEvents lets methods attach to these items' events through Handles clauses.
    ''' </summary>
    Friend WithEvents tsmSupplement As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmIndex As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmCopy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmEdit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmDelList As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmModList As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmCancelList As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmMergeList As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmDonate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmCancelClaim As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents tsmCancelMergeList As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents smiCancelMergeList As System.Windows.Forms.ToolStripMenuItem

    Private Const formID As Integer = 23
    Private Hold As String
    Private _ISSN As String
    Private line As Integer
    Private fields As String
    Private Bibid As String
    Private isAdd As Boolean
    Private strSQL As String
    ''' <summary>
    ''' The adapter, command and two readers are fields, so any method can reuse them; DR and DR1
    ''' allow two readers to be held at once.
    ''' </summary>
    Private DA As OracleDataAdapter
    Private Comm As OracleCommand
    Private DR As OracleDataReader
    Private DR1 As OracleDataReader
    Private x853 As String
    Private chkType As CnType
    ''' <summary>
    ''' Arrays declared without bounds are Nothing until ReDim or assignment gives them elements.
    ''' </summary>
    Private ObjCheckPage() As UserControl

    Private TblCheck As DataTable
    Private Opac As String
    Private Check() As String
    Private Lang As String
    Private SortVol() As String
    Private Title As String
    Private ChkPage() As CheckinPage
    Private ChkPage2() As CheckinPage2
    ''' <summary>
    ''' Colour fields start as Color.Empty until assigned.
    ''' </summary>
    Private Color28 As Color
    Private Color30 As Color
    Private Color29 As Color
    Private Color31 As Color
    Private Color49 As Color
    Private Color41 As Color
    Private Color46 As Color
    Private Color47 As Color
    Private Color48 As Color
    Private ItemClassSelected As String
    Private CollectionSelected As String
    Private LocationSelected As String
    Private CurrLocationSelected As String
    Private Status As String
    Private errors As String
    Private PosX As Integer
    Private PosY As Integer
End Class
