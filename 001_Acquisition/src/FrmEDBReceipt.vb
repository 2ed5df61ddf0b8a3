''' <summary>
''' Gives two tab pages their content on demand: index 0 gets a new UcEDBReceipt and index 1 a new
''' UcEDBReceiptHistory. Each selection clears the page, disposes its old control and docks a new
''' instance to fill it, so returning to a tab starts from a new control. The constructor fills page
''' 0 itself. Errors appear in a message box captioned with the form's title.
''' </summary>
Public Class FrmEDBReceipt
    Dim objRec As UserControl
    Dim objRecHis As UserControl
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        Try
            If Me.objRec IsNot Nothing Then
                Me.TabPage1.Controls.Clear()
                Me.objRec.Dispose()

            End If

            Me.objRec = New UcEDBReceipt
            Me.TabPage1.Controls.Add(Me.objRec)
            Me.objRec.Dock = DockStyle.Fill
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try
    End Sub

    Private Sub TabControl1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TabControl1.SelectedIndexChanged

        ' Only indices 0 and 1 are handled; any other index leaves both pages untouched.
        Select Case Me.TabControl1.SelectedIndex
            Case 0
                Try
                    If Me.objRec IsNot Nothing Then
                        Me.TabPage1.Controls.Clear()
                        Me.objRec.Dispose()

                    End If

                    Me.objRec = New UcEDBReceipt
                    Me.TabPage1.Controls.Add(Me.objRec)
                    Me.objRec.Dock = DockStyle.Fill
                Catch ex As Exception
                    MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)

                End Try

            Case 1
                Try
                    If Me.objRecHis IsNot Nothing Then
                        Me.TabPage2.Controls.Clear()
                        Me.objRecHis.Dispose()

                    End If

                    Me.objRecHis = New UcEDBReceiptHistory
                    Me.TabPage2.Controls.Add(Me.objRecHis)
                    Me.objRecHis.Dock = DockStyle.Fill
                Catch ex As Exception
                    MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)

                End Try


        End Select

    End Sub
End Class
