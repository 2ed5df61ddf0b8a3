''' <summary>
''' Hosts four tab pages and rebuilds each page's user control every time its tab is selected, so a
''' page's content is never kept between visits. Each page has its own field holding its current
''' control, and a new control is created only after the page is cleared and the old one disposed.
''' The constructor builds the first page's control up front, since no selection change has happened
''' yet.
''' </summary>
Public Class FrmEDBRenewal
    Dim objEDB As UserControl
    Dim objRN As UserControl
    Dim objRNH As UserControl
    Dim objVD As UserControl

    Sub New()
        InitializeComponent()
        Try
            ' Fields start as Nothing, so this branch is skipped when the form is constructed; it
            ' only repeats the tab-0 handler's steps.
            If objEDB IsNot Nothing Then
                TabPage1.Controls.Clear()
                objEDB.Dispose()
            End If

            objEDB = New UcEDBUse
            TabPage1.Controls.Add(objEDB)
            objEDB.Dock = DockStyle.Fill
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    Private Sub TabControl1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TabControl1.SelectedIndexChanged

        ' Selected index 0 rebuilds TabPage1, 1 rebuilds TabPage2, 2 rebuilds TabPage3 and 3
        ' rebuilds TabPage4; any other index changes nothing.
        Select Case TabControl1.SelectedIndex

            Case 0
                Try
                    If objEDB IsNot Nothing Then
                        ' Clearing first removes the old control from the page before it is
                        ' disposed, and if the new control's constructor then throws, the page is
                        ' left empty with only the error message shown.
                        TabPage1.Controls.Clear()
                        objEDB.Dispose()
                    End If

                    objEDB = New UcEDBUse
                    TabPage1.Controls.Add(objEDB)
                    objEDB.Dock = DockStyle.Fill
                Catch ex As Exception
                    MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try

            Case 1
                Try
                    If objRN IsNot Nothing Then
                        TabPage2.Controls.Clear()
                        objRN.Dispose()
                    End If

                    objRN = New UcEDBRenewalAPV
                    TabPage2.Controls.Add(objRN)
                    objRN.Dock = DockStyle.Fill
                Catch ex As Exception
                    MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            Case 2
                Try
                    If objRNH IsNot Nothing Then
                        TabPage3.Controls.Clear()
                        objRNH.Dispose()
                    End If

                    objRNH = New UcEDBRenewalAPVHistory
                    TabPage3.Controls.Add(objRNH)
                    objRNH.Dock = DockStyle.Fill
                Catch ex As Exception
                    MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            Case 3
                Try
                    If objVD IsNot Nothing Then
                        TabPage4.Controls.Clear()
                        objVD.Dispose()
                    End If

                    objVD = New UcEDBVendorRenewalDoc
                    TabPage4.Controls.Add(objVD)
                    objVD.Dock = DockStyle.Fill
                Catch ex As Exception
                    MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
        End Select
    End Sub
End Class
