Imports BelsaVik

Partial Public NotInheritable Class FrmMainJindxSearch
    Inherits BelsaVik._inheritForm
    Implements BelsaVik.ItfJindxSearch

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Private typeDirect As Keys = Keys.None

    Private blankImage As Image = BlankImageColumn.getTransparentImage(16, 16)

    Private minFacet As Integer = 5
    Private pageNo As Integer = 1 'substance page
    Private pageNo1 As Integer = 1 'index page
    Private pageMax As Integer = 1 'total page by cal from TotalCol/pageNo
    Private totalRecord As Integer = 0 'total record by ret from totalCol
    Private isBasicSearch As Boolean = True 'used true to click basic search button
    Private selectMode As BelsaVik.SelectMode = BelsaVik.SelectMode.Empty 'used to identify show or not button select all
    Private Fc As New SRLFunction
    Private dtsub As New DataTable
    Private DS As New DataSet
End Class
