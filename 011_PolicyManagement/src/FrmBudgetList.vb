''' <summary>
''' Hosts four budget pages in a tab control and builds each page's user control anew whenever its
''' tab is selected, disposing the previous instance of that page first. The four fields each hold
''' the control currently placed on one page. The constructor may remove the location-response page
''' for users without a permission, then selects the list tab and fills it. The selection handler
''' turns the visible tab index back into a fixed page number, because removing a page shifts the
''' later tabs down by one.
''' </summary>
Public Class FrmBudgetList
    Private Const FormID As Integer = 146
    Dim objSetting As UserControl
    Dim objSource As UserControl
    Dim objList As UserControl
    Dim objResponse As UserControl
    Public Sub New()
        InitializeComponent()
        ' Without the permission the location-response page is removed, so the list page moves
        ' from index 3 to index 2.
        If Not BelsaVik.Member.UserPrivilege.Permission("ACQCONFIGBUDGETFLAG") Then
            tabBudget.TabPages("tbLocResp").Dispose()
            tabBudget.SelectedIndex = 2
            Try
                ' If the list page already holds a control, it is cleared and disposed first, so
                ' the page never holds two list controls.
                If objList IsNot Nothing Then
                    tbBudget.Controls.Clear()
                    objList.Dispose()
                End If
                objList = New UcBudgetList2
                tbBudget.Controls.Add(objList)
                objList.Dock = DockStyle.Fill
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try
        Else
            ' With the permission all four pages remain, and the list page keeps index 3.
            tabBudget.SelectedIndex = 3
            Try
                If objList IsNot Nothing Then
                    tbBudget.Controls.Clear()
                    objList.Dispose()
                End If
                objList = New UcBudgetList2
                tbBudget.Controls.Add(objList)
                objList.Dock = DockStyle.Fill
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try
        End If
    End Sub
    Private Sub tabBudget_SelectedIndexChanged(sender As Object, e As EventArgs) Handles tabBudget.SelectedIndexChanged
        Dim index As Integer = tabBudget.SelectedIndex
        ' Without the location-response page the visible tabs are 0 to 2, so a selected index of 2
        ' becomes 3 and the list page is built; indices 0 and 1 are unchanged.
        If index >= 2 AndAlso Not tabBudget.TabPages.Contains(tbLocResp) Then index += 1
        ' Each case discards the page's old control, so nothing entered on a page survives leaving
        ' it and selecting it again.
        Select Case index
            Case 0
                ' If the new control fails to build, the page stays empty and the error message
                ' is shown.
                Try
                    If objSetting IsNot Nothing Then
                        tbSetting.Controls.Clear()
                        objSetting.Dispose()
                    End If
                    objSetting = New UcBudgetSetting
                    tbSetting.Controls.Add(objSetting)
                    objSetting.Dock = DockStyle.Fill
                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                End Try
            Case 1
                Try
                    If objSource IsNot Nothing Then
                        tbBudgetSource.Controls.Clear()
                        objSource.Dispose()
                    End If
                    objSource = New UcBudgetSource
                    tbBudgetSource.Controls.Add(objSource)
                    objSource.Dock = DockStyle.Fill
                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                End Try
            Case 2
                Try
                    If objResponse IsNot Nothing Then
                        tbLocResp.Controls.Clear()
                        objResponse.Dispose()
                    End If
                    objResponse = New UCLocationResponse
                    tbLocResp.Controls.Add(objResponse)
                    objResponse.Dock = DockStyle.Fill
                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                End Try
            ' Same list rebuild as in the constructor, reached either directly or through the
            ' shifted index.
            Case 3
                Try
                    If objList IsNot Nothing Then
                        tbBudget.Controls.Clear()
                        objList.Dispose()
                    End If
                    objList = New UcBudgetList2
                    tbBudget.Controls.Add(objList)
                    objList.Dock = DockStyle.Fill
                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                End Try
        End Select
    End Sub
End Class
