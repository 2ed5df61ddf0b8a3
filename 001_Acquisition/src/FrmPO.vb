' Hosts three purchase-order views in a tab control, each a user control built fresh inside its
' tab's panel. Opening the form runs Query_POResource, and switching tabs runs the
' SelectedIndexChanged handler, which swaps in a new control for the chosen tab. Each view is held
' in its own field, and the old instance is removed from its panel and disposed before a
' replacement is added, so a panel never holds two copies and any state in the old view is lost.
Imports System.Data.OleDb

Public Class FrmPO
    Dim formID As Integer = GlobalVar._FrmSelectAcq
    Dim result As Integer = 0
    Dim _parentPanel As Panel
    Dim objResource As New Resource
    Dim objItem As New AcqMgnItem
    Dim objClass As New AcqClass
    Private objPOResource As System.Windows.Forms.UserControl
    Private objPODoc As System.Windows.Forms.UserControl
    Private objPODocprint As System.Windows.Forms.UserControl
    ''' <summary>
    ''' Starts empty, and its row count decides which view Query_POResource opens.
    ''' </summary>
    Private SGDT As New DataTable
    Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        ' SGDT has no rows yet at this point, so this call takes the Else branch and opens the
        ' create-document tab.
        Query_POResource(304)
        ' Add any initialization after the InitializeComponent() call.
    End Sub

    ''' <summary>
    ''' When SGDT has rows, this loads the resource view in place; otherwise it moves to tab 1 and
    ''' loads the create-document view. An error in the first branch exits without a message, while
    ''' one in the second is shown to the user.
    ''' </summary>
    Private Sub Query_POResource(ByVal status As Integer)
        If SGDT.Rows.Count > 0 Then
            Try
                If Not (objPOResource Is Nothing) Then
                    ' Clearing the panel first detaches the control, so the panel never keeps a
                    ' disposed child.
                    pnlPOResource.Controls.Clear()
                    objPOResource.Dispose()
                End If

                objPOResource = New UcPOResource

                Me.pnlPOResource.Controls.Add(Me.objPOResource)
                Me.objPOResource.Dock = Windows.Forms.DockStyle.Fill
            Catch ex As Exception
                Exit Sub
            End Try
        Else

            Try
                ' If this changes the index, SelectedIndexChanged runs first and builds a
                ' create-document view, which the lines below then dispose and replace.
                Me.TabControl1.SelectedIndex = 1
                If Not objPODoc Is Nothing Then
                    pnlcreatePODoc.Controls.Clear()
                    objPODoc.Dispose()
                End If
                objPODoc = New UcPOCreateDoc
                Me.pnlcreatePODoc.Controls.Add(Me.objPODoc)
                Me.objPODoc.Dock = Windows.Forms.DockStyle.Fill
            Catch ex As Exception
                MessageBox.Show(ex.Message)
                Exit Sub
            End Try
        End If
    End Sub


    ''' <summary>
    ''' Index 0 loads the resource view, 1 the create-document view and 2 the print view; any other
    ''' index does nothing.
    ''' </summary>
    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged

        Select Case TabControl1.SelectedIndex

            Case 0
                Try
                    If Not (objPOResource Is Nothing) Then
                        pnlPOResource.Controls.Clear()
                        objPOResource.Dispose()
                    End If

                    objPOResource = New UcPOResource

                    Me.pnlPOResource.Controls.Add(Me.objPOResource)
                    Me.objPOResource.Dock = Windows.Forms.DockStyle.Fill
                Catch ex As Exception
                    ' A failure here is reported and can leave the panel empty.
                    MessageBox.Show(ex.Message)
                    Exit Sub
                End Try


            Case 1
                Try
                    If Not objPODoc Is Nothing Then
                        pnlcreatePODoc.Controls.Clear()
                        objPODoc.Dispose()
                    End If
                    objPODoc = New UcPOCreateDoc
                    Me.pnlcreatePODoc.Controls.Add(Me.objPODoc)
                    Me.objPODoc.Dock = Windows.Forms.DockStyle.Fill
                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                    Exit Sub
                End Try

            Case 2
                Try
                    If Not (objPODocprint Is Nothing) Then
                        pnlPoDoc.Controls.Clear()
                        objPODocprint.Dispose()
                    End If
                    objPODocprint = New UcPODocForPrint

                    Me.pnlPoDoc.Controls.Add(Me.objPODocprint)
                    Me.objPODocprint.Dock = Windows.Forms.DockStyle.Fill
                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                    Exit Sub
                End Try

        End Select

    End Sub
End Class
