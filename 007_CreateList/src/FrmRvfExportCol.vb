Public NotInheritable Class FrmRvfExportCol
    Inherits BelsaVik._inheritForm
    Private Const formID As Integer = 7
    Public expColList As List(Of String)
    Dim itm As ListViewItem
    ''' <summary>
    ''' Starts True to match the items checked on load, so the first click unchecks everything.
    ''' </summary>
    Dim checkstatus As Boolean = True
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.btnSave.Select()
    End Sub
    Public Sub New(ByVal colList As List(Of String))

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        For Each items As String In colList
            itm = New ListViewItem(items)
            itm.Checked = True
            lsvGen.Items.Add(itm)
        Next
        Me.btnSave.Select()
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' Built only here, so it stays Nothing if the dialog closes any other way. Its order
        ' follows the list's ascending sort, not the order of colList.
        expColList = New List(Of String)
        For Each lsv As ListViewItem In Me.lsvGen.CheckedItems
            If lsv.Checked Then
                expColList.Add(lsv.Text)
            End If
        Next
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub btnselectall_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnselectall.Click
        If checkstatus = True Then
            checkstatus = False
        Else
            checkstatus = True
        End If

        For Each itm As ListViewItem In lsvGen.Items
            itm.Checked = checkstatus
        Next
        lsvGen.Update()
    End Sub
End Class
