' Holds the holdings search form's paging, search-mode and selection state, and releases the
' designer's components when the form is disposed.
Imports SerialControl.MySrl
Imports System.ServiceModel
Imports System.ComponentModel
Imports SerialControl.SRLFunction
Imports BelsaVik

Partial Public NotInheritable Class FrmMainHoldingSearch
    Inherits _inheritForm
    Implements ItfHoldingsSearch

    'Required by the Windows Form Designer

    Private typeDirect As Keys = Keys.None
    Private blankImage As Image = BlankImageColumn.getTransparentImage(16, 16)
    Private minFacet As Integer = 5
    Private pageNo As Integer = 1
    Private pageNo1 As Integer = 1
    Private pageMax As Integer = 1
    Private totalRecord As Integer = 0
    Private isBasicSearch As Boolean = True
    Private selectMode As BelsaVik.SelectMode = BelsaVik.SelectMode.Incremental
    Private Fc As New SRLFunction()

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The components container is Nothing if the designer added no components; disposing is
        ' False on finalizer calls, when managed objects must not be touched.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Base disposal runs regardless of disposing.
        MyBase.Dispose(disposing)
    End Sub

End Class
