Imports System.IO
Imports BelsaVik.Database

''' <summary>
''' Reads an import file (.xlsx/.xls through Excel, .csv/.txt as UTF-8 text, else code page 874, the
''' first row naming the columns), lets the officer match its columns to the patron tables' fields (a
''' column named as a field is matched at once), and checks each row: a code, a first name and a
''' patron type of the chosen group are required, a code stands once in the file, and dates are
''' yyyyMMdd. Good rows go to ImportData, the others with their reason to dtImportDataError. New
''' rows get the defaults of FrmPTImportSetting for fields the file lacks.
''' </summary>
Public Class FrmVerifyImport
    Inherits BelsaVik._inheritForm

    Public ImportData As DataTable
    Public MapColumns As Dictionary(Of String, String)
    Public dtDBTableColumns As DataTable
    Public dtImportDataError As DataTable

    Private ReadOnly fileData As DataTable
    Private ReadOnly ptGroup As String
    Private ReadOnly tables() As String
    Private Shared ReadOnly required() As String = {"BARCODE", "FNAMETHAI", "PTTYPEID"}
    Private Shared ReadOnly dateFields() As String = {"BIRTHDATE", "STARTDATE", "EXPIREDATE", "EMPSTARTDATE", "EMPENDDATE", "STUADMITDATE", "STUFINISHEDDATE"}

    Private WithEvents dgvMap As New DataGridView With {.Dock = DockStyle.Left, .Width = 330, .Name = "dgvMap", .AllowUserToAddRows = False, .RowHeadersVisible = False, .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill}
    Private WithEvents dgvData As New DataGridView With {.Dock = DockStyle.Fill, .Name = "dgvData", .ReadOnly = True, .AllowUserToAddRows = False}
    Private WithEvents btnOk As New Button With {.Text = "ตรวจสอบข้อมูล", .Name = "btnOk", .Width = 140, .Height = 30}
    Private WithEvents btnCancel As New Button With {.Text = "ยกเลิก", .Name = "btnCancel", .Width = 100, .Height = 30, .DialogResult = DialogResult.Cancel}

    Public Sub New(ByVal FilePath As String, ByVal PTGroup As String)
        Text = "ตรวจสอบข้อมูลนำเข้า: " & Path.GetFileName(FilePath)
        ClientSize = New Size(900, 560)
        StartPosition = FormStartPosition.CenterParent
        Dim buttons As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .Height = 40, .FlowDirection = FlowDirection.RightToLeft}
        buttons.Controls.AddRange({btnCancel, btnOk})
        pnlBackground.Controls.Add(dgvData)
        pnlBackground.Controls.Add(dgvMap)
        pnlBackground.Controls.Add(buttons)
        Me.ptGroup = PTGroup
        tables = {"LIB_PTMEMBER", "LIB_PTUSER", {"LIB_PTEMPLOYEE", "LIB_PTSTUDENT", "LIB_PTEXTPERSON"}(CInt(PTGroup) - 1)}
        dtDBTableColumns = (New DbExecute).GetRows("select table_name, column_name from user_tab_columns where table_name in ('" & String.Join("','", tables) & "') order by table_name, column_name")
        Try
            fileData = ReadFile(FilePath)
        Catch ex As Exception
            MessageBox.Show(getMessage("ไม่สามารถอ่านไฟล์ได้") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            fileData = New DataTable
        End Try
        dgvData.DataSource = fileData

        Dim fields As New List(Of String) From {""}
        For Each r As DataRow In dtDBTableColumns.Rows
            Dim f As String = r("column_name").ToString
            If f <> "MEMBERID" AndAlso f <> "USERID" AndAlso Not fields.Contains(f) Then fields.Add(f)
        Next
        Dim colField As New DataGridViewComboBoxColumn With {.Name = "colField", .HeaderText = "เขตข้อมูล", .DataSource = fields}
        dgvMap.Columns.Add(New DataGridViewTextBoxColumn With {.Name = "colFile", .HeaderText = "คอลัมน์ในไฟล์", .ReadOnly = True})
        dgvMap.Columns.Add(colField)
        For Each c As DataColumn In fileData.Columns
            Dim header As String = c.ColumnName.Trim.ToUpper
            dgvMap.Rows.Add(c.ColumnName, If(fields.Contains(header), header, ""))
        Next
    End Sub

    ''' <summary>The file as text columns named by its first row.</summary>
    Public Shared Function ReadFile(ByVal filePath As String) As DataTable
        Dim rows As New List(Of String())
        Select Case Path.GetExtension(filePath).ToLower
            Case ".xlsx", ".xls"
                Dim excel As Microsoft.Office.Interop.Excel.Application = CType(CreateObject("Excel.Application"), Microsoft.Office.Interop.Excel.Application)
                Try
                    Dim sheet As Microsoft.Office.Interop.Excel.Worksheet = CType(excel.Workbooks.Open(filePath).Worksheets(1), Microsoft.Office.Interop.Excel.Worksheet)
                    Dim values As Object = sheet.UsedRange.Value
                    If TypeOf values Is Array Then
                        Dim a As Array = CType(values, Array)
                        For r As Integer = 1 To a.GetLength(0)
                            Dim line(a.GetLength(1) - 1) As String
                            For c As Integer = 1 To a.GetLength(1)
                                line(c - 1) = Convert.ToString(a.GetValue(r, c)).Trim
                            Next
                            rows.Add(line)
                        Next
                    Else
                        rows.Add({Convert.ToString(values)})
                    End If
                Finally
                    excel.Quit()
                End Try
            Case Else
                ' Code page 874, as the import's own lists are written, unless the bytes are UTF-8.
                Dim bytes() As Byte = File.ReadAllBytes(filePath), text As String
                Try
                    text = New System.Text.UTF8Encoding(False, True).GetString(bytes).TrimStart(ChrW(&HFEFF))
                Catch ex As System.Text.DecoderFallbackException
                    text = System.Text.Encoding.GetEncoding(874).GetString(bytes)
                End Try
                Dim lines() As String = text.Split({vbCrLf, vbLf}, StringSplitOptions.None)
                Dim sep As Char = If(lines.Length > 0 AndAlso lines(0).Contains(vbTab), CChar(vbTab), ","c)
                rows.AddRange(From l In lines Where l.Trim <> "" Select l.Split(sep).Select(Function(v) v.Trim.Trim(""""c)).ToArray)
        End Select
        Dim dt As New DataTable
        If rows.Count = 0 Then Return dt
        For Each h As String In rows(0)
            Dim name As String = If(h = "", "Column" & (dt.Columns.Count + 1), h)
            While dt.Columns.Contains(name)
                name &= "_"
            End While
            dt.Columns.Add(name)
        Next
        For Each line In rows.Skip(1)
            If line.All(Function(v) v = "") Then Continue For
            dt.Rows.Add(line.Take(dt.Columns.Count).Cast(Of Object).ToArray)
        Next
        Return dt
    End Function

    Private Sub btnOk_Click(sender As Object, e As EventArgs) Handles btnOk.Click
        dgvMap.EndEdit()
        Dim map As New Dictionary(Of String, String)
        For Each r As DataGridViewRow In dgvMap.Rows
            Dim field As String = If(r.Cells("colField").Value, "").ToString
            If field = "" Then Continue For
            If map.ContainsKey(field) Then
                MessageBox.Show(getMessage("กำหนดเขตข้อมูล {0} ซ้ำ", field), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            map.Add(field, r.Cells("colFile").Value.ToString)
        Next
        For Each field In required
            If Not map.ContainsKey(field) Then
                MessageBox.Show(getMessage("โปรดกำหนดเขตข้อมูล {0}", field), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
        Next
        Verify(map)
        DialogResult = DialogResult.OK
    End Sub

    ''' <summary>Splits the file's rows into ImportData and dtImportDataError (with its ERROR column).</summary>
    Public Sub Verify(ByVal map As Dictionary(Of String, String))
        MapColumns = map
        ImportData = fileData.Copy
        For Each d In FrmPTImportSetting.Defaults()
            If Not MapColumns.ContainsKey(d.Key) AndAlso dtDBTableColumns.Select("column_name = '" & d.Key & "'").Length > 0 Then
                ImportData.Columns.Add("=" & d.Key, GetType(String), "'" & d.Value & "'")
                MapColumns.Add(d.Key, "=" & d.Key)
            End If
        Next
        dtImportDataError = ImportData.Clone
        dtImportDataError.Columns.Add("ERROR")
        Dim types As New List(Of String)
        Dim prm() As SQLParam = Nothing
        For Each r As DataRow In (New DbExecute).GetRows(PtMod.GetPTTypeSQL(ptGroup, "", prm), prm).Rows
            types.Add(r("pttypeid").ToString)
        Next
        Dim codes As New HashSet(Of String)
        For Each row As DataRow In ImportData.Rows.Cast(Of DataRow).ToList
            Dim err As String = ""
            Dim code As String = row(MapColumns("BARCODE")).ToString.Trim
            If code = "" Then
                err = "ไม่ระบุรหัสสมาชิก"
            ElseIf Not codes.Add(code.ToUpper) Then
                err = "รหัสสมาชิกซ้ำในไฟล์"
            ElseIf row(MapColumns("FNAMETHAI")).ToString.Trim = "" Then
                err = "ไม่ระบุชื่อสมาชิก"
            ElseIf Not types.Contains(row(MapColumns("PTTYPEID")).ToString.Trim) Then
                err = "ประเภทสมาชิกไม่ถูกต้อง"
            Else
                For Each f In dateFields.Where(Function(x) MapColumns.ContainsKey(x))
                    Dim v As String = row(MapColumns(f)).ToString.Trim
                    If v <> "" AndAlso Not System.Text.RegularExpressions.Regex.IsMatch(v, "^\d{8}$") Then err = "รูปแบบวันที่ไม่ถูกต้อง (yyyyMMdd): " & f
                Next
            End If
            If err <> "" Then
                dtImportDataError.ImportRow(row)
                dtImportDataError.Rows(dtImportDataError.Rows.Count - 1)("ERROR") = getMessage(err)
                ImportData.Rows.Remove(row)
            End If
        Next
    End Sub
End Class
