' Writes the checked rows of the procurement grid to a new Excel worksheet and saves it to a given
' path. ExportFileACQ counts the checked rows, writes a print-date line and a total on rows 1–2,
' builds a silver header row on row 3 from the column list that collist returns, then writes one
' sheet row per checked grid row from row 4 down. collist reads the current officer's saved
' slash-separated column list from the database, or uses a default list. The header loop and the
' data loop walk the same list, so each header stays above its values.
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports WSExternal
Imports BelsaVik
Imports BelsaVik.Database
Imports OfficeOpenXml
Imports OfficeOpenXml.Style


Partial Public Class frmFastAcqNew
    Inherits _inheritForm

    Public Function ExportFileACQ(ByVal expFilename As String) As Boolean
        Dim countrows As Integer
        Dim titColumn As String = "tha"
        Try
            For Each row As DataGridViewRow In dgvProcurement.Rows
                ' A row counts only when its check cell's text is "True". The data loop uses the
                ' same test, so the total matches the rows written.
                If row.Cells(ColCheck.Name).Value.ToString = "True" Then
                    countrows += 1
                End If
            Next
            'เริ่ม New Excell
            Using p As New ExcelPackage
                Dim ws As ExcelWorksheet = p.Workbook.Worksheets.Add("ACQ_Export")
                'ชื่อหัวเรื่อง
                ws.Cells(1, 1).Value = String.Format("วันที่พิมพ์: {0}", acqRecord.ConDate(BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd", True).ToString, "Month", titColumn, ""))
                ws.Cells(2, 1).Value = String.Format("รวมทั้งหมด : {0} รายการ ", countrows)
                Using r As ExcelRange = ws.Cells(1, 1, 4, dgvProcurement.Columns.Count)
                    r.Style.Font.Name = "Angsana New"
                    r.Style.Font.Size = 20
                End Using
                Dim cList As ArrayList = collist()
                Dim i, minI, minR, maxI As Integer
                i = 1
                ' Data starts on row 4, just below the header row on row 3.
                minR = 4
                For Each wc As String In cList
                    If wc = "Prio" Then
                        ws.Cells(3, i).Value = "PRIORITY"
                    ElseIf wc = "Title" Then
                        ws.Cells(3, i).Value = "NAME"
                    Else
                        ws.Cells(3, i).Value = String.Format("{0} ", wc.ToUpper)
                    End If
                    ws.Cells(3, i).AutoFitColumns()
                    ws.Cells(3, i).Style.Fill.PatternType = ExcelFillStyle.Solid
                    ws.Cells(3, i).Style.Fill.BackgroundColor.SetColor(System.Drawing.Color.Silver)
                    i += 1
                Next
                ' maxI is one past the last header column: the default list has 13 entries, which
                ' gives 14.
                maxI = i
                i = 1
                'เนื้อหา
                For Each row As DataGridViewRow In dgvProcurement.Rows
                    If row.Cells(ColCheck.Name).Value.ToString = "True" Then
                        For Each wc As String In cList
                            ' These list entries map to grid columns whose names don't follow the
                            ' "Col" plus entry pattern.
                            If wc = "UserSugget" Then
                                ws.Cells(minR, i).Value = row.Cells("ColSuggestionPerson").Value.ToString
                            ElseIf wc = "Type" Then
                                ws.Cells(minR, i).Value = row.Cells("ColRecTypeName").Value.ToString
                            ElseIf wc = "UnitID" Then
                                ws.Cells(minR, i).Value = row.Cells("ColUnitName").Value.ToString
                            Else
                                ' Any other entry names its grid column directly, so "Author"
                                ' reads "ColAuthor".
                                ws.Cells(minR, i).Value = row.Cells(String.Format("Col{0}", wc)).Value.ToString
                            End If
                            i += 1
                        Next
                        ' The column index resets for each exported row, and minR moves down one
                        ' sheet row.
                        i = 1
                        minR += 1
                    End If
                Next
                'เปลี่ยนขนาดฟอร์น
                Using r As ExcelRange = ws.Cells(1, 1, ws.Dimension.Rows, maxI)
                    r.Style.Font.Name = "Browallia New"
                    r.Style.Font.Size = 16
                End Using
                ' An existing file is deleted before saving, so the new workbook replaces it.
                If IO.File.Exists(expFilename) Then IO.File.Delete(expFilename)
                p.SaveAs(New IO.FileInfo(expFilename))
            End Using
            Return True
        Catch ex As Exception
            ' On any error, the user sees a warning with a code built from formID, and False is
            ' returned without saving.
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "11", formID, "", "1") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End Try
    End Function

    Private Function collist() As ArrayList
        Dim arlis As New ArrayList
        Try
            strSQL = String.Format("Select LISTCOLUMN From LIB_ACQSHOWCOL Where OFFICERID = {0}", Member.Users.UserID)
            ListColumn = db.GetResult(strSQL)
            ' An officer with no saved row exports the grid's default column set (SetSHowColumn).
            If ListColumn = "" Then ListColumn = "/AcqCode/Title/Author/ISN/Quantity/CoverPrice/NetPrice/Unit/Publisher/Expiredate/Note/Year/Edition/"
            ' Splitting "/A/B/" gives empty first and last entries, which the next loop drops.
            Dim ls As String() = ListColumn.Split("/"c)
            For Each m As String In ls
                If m <> "" Then arlis.Add(m)
            Next
            Return arlis
        Catch ex As Exception
            ' On failure, the list holds whatever was collected so far, possibly nothing.
            Return arlis
        End Try
    End Function
End Class
