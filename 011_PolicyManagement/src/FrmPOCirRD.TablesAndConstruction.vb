' Holds the form's per-instance state: grid icon bitmaps, a counter, a point list, collection ID
' and name strings, and DataTable properties, plus construction and disposal.
Imports System.Data
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports Oracle.ManagedDataAccess.Client

Partial Public Class FrmPOCirRD
    Inherits BelsaVik._inheritForm

    ''' <summary>
    ''' These initializers run when the form is constructed, before the body of New calls
    ''' InitializeComponent.
    ''' </summary>
    Dim imgEdit As Bitmap = My.Resources.GridEdit16
    Dim imgDel As Bitmap = My.Resources.GridDelete16
    Dim NO As Integer = 0
    Dim gPoint As New ArrayList
    Dim _COLLECTIONID As String = ""
    Dim _COLLECTIONNAME As String = ""

    ''' <summary>
    ''' Each table property starts as an empty DataTable rather than Nothing, so reading one before
    ''' assignment yields zero rows.
    ''' </summary>
    Public Property NDDREQUESTTYPE As New DataTable
    Public Property NDDTYPE As New DataTable
    Public Property NDDLOGISTICCOMP As New DataTable
    Public Property NDDREQUESTTPE As New DataTable
    Public Property ITEMCLASS As New DataTable
    Public Property NDDITEMCLASS As New DataTable
    Public Property PTTYPE As New DataTable
    Public Property NDDPATRONTYPE As New DataTable
    Public Property NDDLOCATION As New DataTable
    Public Property _LOCATION As New DataTable
    Public Property NDDPOINT As New DataTable
    Public Property NDDLOCATIONPOINT As New DataTable
    Public Property NDDPOINTLINK As New DataTable
    Public Property _COLLECTION As New DataTable
    Public Property NDDCOLLECTION As New DataTable

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' A finalizer call passes False, so components are released only on an explicit
            ' Dispose.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Runs even if releasing the components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer

End Class
