' Declares fields and disposal for a MARC editor form that inherits a shared base form: a
' worksheet grid with six text columns, a fixed form ID, and private working state. Disposal
' releases the designer's component container before handing off to the base form.
#Region " Imports "

Imports System.Data.OleDb
Imports BelsaVik
Imports Oracle.ManagedDataAccess.Client
Imports System.Data.SqlClient
Imports System.IO.Directory
Imports System.String

#End Region

''' <summary>
''' Marc Editor form
''' </summary>
''' <remarks></remarks>
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public NotInheritable Class FrmMarcEditor
    Inherits BelsaVik._inheritForm
    Implements ItfMarcEditor

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only for an explicit Dispose call (disposing True) and only if
        ' the container was ever created.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base form is disposed on every path, including finalization and a Nothing container.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

#Region "worksheet"
    ''' <summary>
    ''' Worksheet grid; the six column fields below are its text-box columns.
    ''' </summary>
    Friend WithEvents dgvWorkSheet As System.Windows.Forms.DataGridView
    Friend WithEvents ColTag As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColInd1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColInd2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColData As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColAuth As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColLine As System.Windows.Forms.DataGridViewTextBoxColumn
#End Region

#Region " Constructor & Destructor "

    Private Const formID As Integer = 15

#End Region

#Region "Private & Constant Variable"

    ''' <summary>
    ''' None of these fields is set here, so each starts as Nothing, or 0 for mpos, until assigned.
    ''' </summary>
    Private verify As VerifyTag
    Private webPattern As Dictionary(Of String, String)
    Private defaultTemplate As String
    Private requireTags As List(Of String)
    Private mpos As Integer

    'Working form variables
    Private mngfile As ManageFile

#End Region

End Class
