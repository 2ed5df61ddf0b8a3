Imports System.Data
Imports System.Data.OleDb
Imports WALAIEncode
Imports System.Security.Cryptography
Partial Public Class UcResourceNoComplete
    Inherits System.Windows.Forms.UserControl

#Region "Variable for Content to UserControl"

#End Region

    Private Sub tsbExport_Click(sender As Object, e As EventArgs) Handles tsbExport.Click
        ' The guard checks the grid, but the export reads SGDT.
        If dgvSuggestion.RowCount = 0 Then Exit Sub
        Dim col As DataTable = objClass.CreateDatatableForExport("book")
        For Each dr As DataRow In SGDT.Rows
            ' Rows.Add fills columns by position, so these ten values must stay in the same order
            ' as the columns from CreateDatatableForExport("book").
            col.Rows.Add(dr("itemTitle").ToString, dr("isbn").ToString, dr("edition").ToString, dr("year").ToString, dr("publisher").ToString, dr("langcode").ToString, dr("quantity").ToString, dr("netprice").ToString, dr("repeatnote").ToString, dr("usersuggest").ToString)
        Next
        Dim f As New FrmExportItem(col)
        If f.ShowDialog = Windows.Forms.DialogResult.OK Then

        End If
    End Sub

#Region "Procedure handle user interface for search criteria and detail of rows in datagrid"

    Private Sub tsbRefresh_Click(sender As Object, e As EventArgs) Handles tsbRefresh.Click
        ' The query must run before Load_ACQITEM reads its results.
        Query_SearchACQITEM()
        Load_ACQITEM(0)
    End Sub

    Private Sub cmbMatType_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmbMatType.SelectedValueChanged
        Try
            ' If SelectedValue is Nothing, ToString throws and the outer Catch leaves the panel
            ' unchanged. Values not listed below also leave it unchanged.
            Select Case cmbMatType.SelectedValue.ToString
                Case "1" '1 : หนังสือ
                    Try
                        If objBook IsNot Nothing Then
                            ' Controls.Clear only removes the old control and does not dispose it,
                            ' so it is disposed separately, after it is removed.
                            pnlDetail.Controls.Clear()
                            objBook.Dispose()
                        End If
                        objBook = New UcBook("view")
                        ' The panel takes the new control's design size before Fill docking
                        ' stretches the control to the panel.
                        pnlDetail.Size = objBook.Size
                        pnlDetail.Controls.Add(objBook)
                        objBook.Dock = DockStyle.Fill
                    Catch ex As Exception

                    End Try
                Case "4" '4 : แผนที่
                    Try
                        If objMap IsNot Nothing Then
                            pnlDetail.Controls.Clear()
                            objMap.Dispose()
                        End If
                        objMap = New UcMap("view")
                        pnlDetail.Size = objMap.Size
                        pnlDetail.Controls.Add(objMap)
                        objMap.Dock = DockStyle.Fill
                    Catch ex As Exception

                    End Try
                ' All four codes use the same computer-file detail panel.
                Case "3", "5", "6", "7" '3,5,6,7 : สื่อมัลติมีเดีย, ฐานข้อมูล,วีดีโอ,ซีดีรอม
                    Try
                        If objComputer IsNot Nothing Then
                            pnlDetail.Controls.Clear()
                            objComputer.Dispose()
                        End If
                        objComputer = New UcComputerFile("view")
                        pnlDetail.Size = objComputer.Size
                        pnlDetail.Controls.Add(objComputer)
                        objComputer.Dock = DockStyle.Fill
                    Catch ex As Exception

                    End Try
            End Select
        Catch ex As Exception

        End Try
    End Sub

#End Region

End Class
