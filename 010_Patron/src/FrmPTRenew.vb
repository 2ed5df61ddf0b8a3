' Designer-generated part of a patron renewal form that inherits _inheritForm, implements
' ItfPatron and ItfPatronRenew, and declares only field state.
Imports BelsaVik

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmPTRenew
    Inherits _inheritForm
    Implements ItfPatron, ItfPatronRenew

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    '***********Pour renewing individual patron****************
    Dim userid As String
    Dim user As PTUser
    ''' <summary>
    ''' The current date and both new expiry values are held as String rather than Date, so
    ''' comparing them depends on their text format.
    ''' </summary>
    Dim datenow As String
    Dim newexpired As String
    Dim newfacexpired As String
    Dim userfacUpdate As List(Of String)
    Dim userPTTypeUpdate As List(Of String)

    ''' <summary>
    ''' Each of the four counter groups keeps its own page-row, page-count, row-count and
    ''' page-number values, so paging through one never shifts another.
    ''' </summary>
    Dim pageRowe As Integer
    Dim pageCounte As Integer
    Dim rowCounte As Integer
    Dim pageNoe As Integer

    Dim pageRow As Integer
    Dim pageCount As Integer
    Dim rowCount As Integer
    Dim pageNo As Integer

    Dim tpageRow As Integer
    Dim tpageCount As Integer
    Dim trowCount As Integer
    Dim tpageNo As Integer

    Dim fpageRow As Integer
    Dim fpageCount As Integer
    Dim frowCount As Integer
    Dim fpageNo As Integer

End Class
