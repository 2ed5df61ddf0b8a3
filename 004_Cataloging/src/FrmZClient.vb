''' <summary>
''' Form that sends a search through FrmZSearch, keeps the returned records in memory and shows them
''' a page at a time in a grid. The constructor fills the attribute list. A confirmed search stores
''' the key and attribute, loads that attribute's MARC tag/subfield mapping and then renders a page.
''' Navigation only changes pageNo and renders again. getDisplayValue reads zMarcAttr, so the
''' mapping must be loaded before PerformSearch runs. Each grid row keeps the decoded record text in
''' ColMarc, and the open and view handlers read it from there.
''' </summary>
Public Class FrmZClient : Inherits BelsaVik._inheritForm
    Private Const formID As Integer = 18
    Private strSQL As String
    ''' <summary>
    ''' Every record from the last confirmed search. It is Nothing until then, so PerformSearch
    ''' draws nothing before the first search.
    ''' </summary>
    Private dtResult As List(Of FrmZSearch.zResult)
    ''' <summary>
    ''' Tag/subfield pairs for the current attribute, ordered by tag. Each successful getMarcField
    ''' replaces the whole list.
    ''' </summary>
    Private zMarcAttr As List(Of MarcAttr)
    ''' <summary>
    ''' Current 1-based page. It is -1 until a search sets it to 1.
    ''' </summary>
    Dim pageNo As Integer = -1
    Dim pageMax As Integer = -1
    ''' <summary>
    ''' Key and attribute id captured at the last confirmed search. Navigate_Click writes them back
    ''' to the toolbar, so edits typed there do not affect paging.
    ''' </summary>
    Dim searchKey As String = ""
    Dim searchType As String = ""
    Private Class MarcAttr
        Public AttrID, TagID, Subfield As String
    End Class

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' The attribute list must be bound before FindString can find "Title"; if no item matches,
        ' SelectedIndex becomes -1.
        getAllType()
        tscType.SelectedIndex = tscType.FindString("Title")
        tscPage.SelectedIndex = tscPage.FindString("20")
    End Sub

    Private Sub getAllType()
        Dim objExec As New BelsaVik.Database.DbExecute
        strSQL = "select attribname, attribid from lib_zmarcattrib " & _
                 "where status='1' order by attribname "
        Dim dt As DataTable = objExec.GetRows(strSQL)
        If dt Is Nothing Then
            Dim strErr As String = objExec.GetError
            If strErr <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "02", _
                                formID, 1, "1") + vbCrLf + strErr, "", _
                                MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
        End If
        tscType.ComboBox.DisplayMember = "attribname"
        tscType.ComboBox.ValueMember = "attribid"
        tscType.ComboBox.DataSource = dt
    End Sub

    Private Sub PerformSearch()
        dgvSearch.Rows.Clear()
        If dtResult Is Nothing Then Exit Sub
        Dim iPageSize As Integer = CInt(tscPage.Text)
        ' Worked example with 45 records and page size 20: page 3 gives iStart 40 and iStop
        ' Min(59, 44) = 44, so five records are shown.
        Dim iStart As Integer = (pageNo - 1) * iPageSize
        Dim iStop As Integer = Math.Min(((pageNo * iPageSize) - 1), _
                                         dtResult.Count - 1)
        For i As Integer = iStart To iStop
            ' Each record's bytes are decoded with the charset reported for that record, so mixed
            ' sources can share one grid.
            Dim strmarc As String = System.Text.Encoding.GetEncoding( _
                               dtResult(i).CharSet).GetString(dtResult(i).Data)
            Dim strrec As String = getDisplayValue(strmarc, searchKey)

            ' Records with no matching value and no 245 field are skipped. A page can therefore
            ' hold fewer rows, while ColNo still shows the record's overall position i + 1.
            If strrec <> "" Then
                With dgvSearch.Rows(dgvSearch.Rows.Add)
                    .Cells(ColNo.Name).Value = (i + 1).ToString("#,##0")
                    .Cells(ColKey.Name).Value = strrec
                    .Cells(ColSource.Name).Value = dtResult(i).Server
                    .Cells(ColMarc.Name).Value = strmarc
                End With
            End If
        Next
        ' The quotient is a Double (45 / 20 = 2.25) passed to ToInteger. A page count of 0 is
        ' raised to 1, so an empty result still reads page 1 of 1.
        pageMax = ToInteger(dtResult.Count / iPageSize)
        If pageMax = 0 Then pageMax = 1
        If pageMax < pageNo Then pageNo = pageMax
        tslResult.Text = getMessage("ผลการสืบค้น {0} รายการ", _
                                    dtResult.Count.ToString("#,##0"))
        tslPage.Text = "/ " & pageMax.ToString("#,##0")
        tstPageNo.Text = pageNo.ToString("#,##0")
        tstPageNo.Width = tslPage.Width
        ' First/Prev are enabled only after page 1, and Next/Last only before pageMax.
        tsbFirst.Enabled = pageNo > 1
        tsbPrev.Enabled = tsbFirst.Enabled
        tsbNext.Enabled = pageNo < pageMax
        tsbLast.Enabled = tsbNext.Enabled
    End Sub

    ''' <summary>
    ''' Replaces zMarcAttr only when the connection opens. Otherwise the previous mapping, or
    ''' Nothing, stays in place.
    ''' </summary>
    Private Sub getMarcField(ByVal type As String)
        Dim objExec As New BelsaVik.Database.DbExecute
        If objExec.OpenConn Then
            zMarcAttr = New List(Of MarcAttr)
            strSQL = "select marcfield, subfield " & _
                     "from lib_zmarcfield where attribid=:AttrID " & _
                     "order by marcfield"
            Try
                Dim dsCmd As New Oracle.ManagedDataAccess.Client.OracleCommand(strSQL, objExec.Conn)
                ' The attribute id is bound as a parameter rather than concatenated into the SQL
                ' text.
                dsCmd.Parameters.Add(":AttrID", type)
                Dim dsReader As Oracle.ManagedDataAccess.Client.OracleDataReader = dsCmd.ExecuteReader
                Do While dsReader.Read
                    zMarcAttr.Add(New MarcAttr With {
                                  .AttrID = type, _
                                  .TagID = dsReader("marcfield").ToString, _
                                  .Subfield = dsReader("subfield").ToString})
                Loop
                dsReader.Close()
                objExec.CloseConn()
            Catch ex As Exception
                objExec.CloseConn()
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "02", _
                                formID, 2, "1") + vbCrLf + ex.Message, "", _
                                MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Scans the mapped tags in order and returns the first value that contains the search key,
    ''' ignoring case. If none matches, it falls back to the 245 title; it returns an empty string
    ''' when 245 is also absent.
    ''' </summary>
    Private Function getDisplayValue(ByVal strMarc As String, _
                                     ByVal searchkey As String) As String
        Dim result As String
        Dim marcRec As Dictionary(Of String, List(Of String)) = extractMarc(strMarc)
        If marcRec IsNot Nothing Then
            For Each itm In zMarcAttr
                If marcRec.ContainsKey(itm.TagID) Then
                    ' Tags compare as strings, so "001" through "009" count as control fields.
                    ' These have no indicators or subfields, so each whole field value is tested.
                    If itm.TagID <= "009" Then
                        Dim markRed As String = _
                            marcRec(itm.TagID).FirstOrDefault(Function(kv) _
                                         System.Text.RegularExpressions.Regex.IsMatch(kv, _
                                        "(" & System.Text.RegularExpressions.Regex.Escape(searchkey) & ")", _
                                         System.Text.RegularExpressions.RegexOptions.IgnoreCase))
                        If markRed IsNot Nothing AndAlso markRed <> "" Then
                            result = markRed
                            Return result
                        End If
                    Else
                        For Each s As String In marcRec(itm.TagID)

                            ' Drops the two indicator characters before the subfield data.
                            s = s.Substring(2).Trim

                            Try

                                ' itm.Subfield becomes a character class, so "ab" takes the text
                                ' after each \x1F a or \x1F b. The match stops at the next control
                                ' character, which is the next \x1F delimiter.
                                Dim match = System.Text.RegularExpressions.Regex.Matches(s, "(?<=\x1F[" & itm.Subfield & "])[^\p{C}]+")

                                Dim r = From m As System.Text.RegularExpressions.Match _
                                        In match _
                                        Where m.Value.Trim <> "" _
                                        Select m.Value.Trim Distinct

                                ' The key is escaped, so characters such as "(" are matched
                                ' literally. An empty key matches every value.
                                If r.Any(Function(o) System.Text.RegularExpressions.Regex.IsMatch(o, "(" & System.Text.RegularExpressions.Regex.Escape(searchkey) & ")", _
                                                                                                 System.Text.RegularExpressions.RegexOptions.IgnoreCase)) Then
                                    ' The result is every distinct non-blank value of that field,
                                    ' joined with spaces.
                                    result = String.Join(" ", r)
                                    Return result
                                End If

                            Catch ex As Exception
                                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "02", _
                                        formID, 3, "1") + vbCrLf + ex.Message, "", _
                                        MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            End Try
                        Next
                    End If
                End If
            Next
            ' Mid from position 3 skips the indicators, and each delimiter plus its code becomes a
            ' space. For example, "10\x1FaTitle\x1FbSub" becomes "Title Sub".
            If marcRec.ContainsKey("245") Then
                result = System.Text.RegularExpressions.Regex.Replace( _
                         Mid(marcRec("245")(0), 3), "\x1F.", " ").Trim
            Else
                result = ""
            End If
        Else
            result = ""
        End If
        Return result
    End Function

    ''' <summary>
    ''' Splits the record into a 24-character leader, a directory of 12-character entries up to the
    ''' first 0x1E, and fields split on 0x1E after 0x1D is removed. The tag is the first three
    ''' characters of the directory entry at the same position as the field.
    ''' </summary>
    Private Function extractMarc(ByVal marc As String) As Dictionary(Of String, List(Of String))
        Dim directory As System.Text.RegularExpressions.MatchCollection = Nothing
        Dim datafields As String() = {}
        Dim f As String = ""
        Dim result As New Dictionary(Of String, List(Of String))
        Try

            ' Leader / directory / control and variable fields separated by FS 0x1E / end of record
            Dim strLeaderClass = marc.Substring(0, 24)
            marc = marc.Remove(0, 24)

            Dim RecordDirectoryClass As String = marc.Substring(0, marc.IndexOf(Chr(30)))
            marc = marc.Remove(0, marc.IndexOf(Chr(30)) + 1).Replace(Chr(29), "")
            directory = System.Text.RegularExpressions.Regex.Matches(RecordDirectoryClass, ".{12}")

            datafields = marc.Trim(Chr(30)).Split(Chr(30))

            ' Loops over the larger of the entry and field counts. Surplus fields go under "999",
            ' and fields missing for an entry are stored as "   ".
            Dim i As Integer = directory.Count

            If i < datafields.Length Then
                i = datafields.Length
            End If


            result.Add("leader", New List(Of String))
            result("leader").Add(strLeaderClass)

            For j As Integer = 0 To i - 1

                If j < directory.Count Then
                    f = directory(j).Value.Substring(0, 3)
                Else : f = "999"
                End If

                ' Repeated tags collect in one list in record order. getDisplayValue's 245
                ' fallback uses the first.
                If Not result.ContainsKey(f) Then
                    result.Add(f, New List(Of String))
                End If

                If j < datafields.Length Then
                    result(f).Add(datafields(j))
                Else : result(f).Add("   ")
                End If
            Next


        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "02", _
                       formID, 4, "1") + vbCrLf + ex.Message, "", _
                       MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

        Return result
    End Function


    ''' <summary>
    ''' Runs only when the dialog returns OK. The key, attribute and mapping are set before
    ''' PerformSearch renders page 1.
    ''' </summary>
    Private Sub tsbSearch_Click(sender As Object, e As EventArgs) Handles tsbSearch.Click
        Dim f As New FrmZSearch(tscType.Text, tstSearch.Text)
        If f.ShowDialog() = DialogResult.OK Then
            pageNo = 1
            searchKey = tstSearch.Text.Trim
            ' SelectedValue is the attribid bound in getAllType, not the displayed name.
            searchType = tscType.ComboBox.SelectedValue
            dgvSearch.Columns(ColKey.Name).HeaderText = tscType.Text
            getMarcField(searchType)
            dtResult = f.getResult
            If dtResult.Count = 0 Then
                MessageBox.Show(getMessage("ไม่พบข้อมูล"), "", _
                        MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
            PerformSearch()
        End If
    End Sub

    Private Sub tstSearch_KeyUp(sender As Object, e As KeyEventArgs) Handles tstSearch.KeyUp
        ' Enter in the search box with non-blank text runs the same path as clicking Search.
        If tstSearch.Text.Trim <> "" AndAlso e.KeyCode = Keys.Enter Then tsbSearch_Click(tsbSearch, New EventArgs)
    End Sub

    Private Sub Navigate_Click(sender As Object, e As EventArgs) Handles tsbFirst.Click, tsbLast.Click, tsbNext.Click, tsbPrev.Click
        ' An empty key means no search has been made, so there is nothing to page through.
        If searchKey = "" Then Exit Sub
        tstSearch.Text = searchKey
        tscType.ComboBox.SelectedValue = searchType
        ' Only one branch applies, matched by reference to the clicked button. The disabled
        ' buttons keep Prev/Next inside 1..pageMax.
        Select Case True
            Case sender Is tsbFirst : pageNo = 1
            Case sender Is tsbPrev : pageNo -= 1
            Case sender Is tsbNext : pageNo += 1
            Case sender Is tsbLast : pageNo = pageMax
        End Select
        PerformSearch()
    End Sub

    ''' <summary>
    ''' Out-of-range entries are replaced with 1 or pageMax before use. Text that fails to parse
    ''' restores the current page number.
    ''' </summary>
    Private Sub tstPageNo_KeyUp(sender As Object, e As KeyEventArgs) Handles tstPageNo.KeyUp
        If e.KeyCode = Keys.Enter Then
            Dim page As Integer
            If Integer.TryParse(tstPageNo.Text, Globalization.NumberStyles.Number, Nothing, page) Then
                If page <= 0 Then
                    tstPageNo.Text = "1"
                ElseIf page > pageMax Then
                    tstPageNo.Text = Math.Abs(pageMax).ToString("#,##0")
                End If
                pageNo = CInt(tstPageNo.Text)
                PerformSearch()
            Else
                tstPageNo.Text = pageNo.ToString("#,##0")
            End If
        End If
    End Sub

    Private Sub dgvSearch_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvSearch.CellClick
        ' An index of -1 means a header was clicked, not a data cell.
        If e.ColumnIndex = -1 OrElse e.RowIndex = -1 Then Exit Sub
        Dim columnName As String = dgvSearch.Columns(e.ColumnIndex).Name
        Select Case True
            Case columnName = ColOpen.Name : cmiOpen_Click(Nothing, New EventArgs)
            Case columnName = ColView.Name : cmiView_Click(Nothing, New EventArgs)
        End Select
    End Sub

    Private Sub dgvSearch_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvSearch.CellDoubleClick
        If e.ColumnIndex = -1 OrElse e.RowIndex = -1 Then Exit Sub
        ' Double-clicking any cell acts like a click on the Open column of that row.
        dgvSearch_CellClick(sender, New DataGridViewCellEventArgs(ColOpen.Index, e.RowIndex))
    End Sub

    Private Sub tsbSymbol_Click(sender As Object, e As EventArgs) Handles tsbSymbol.Click

    End Sub

    ''' <summary>
    ''' Opens the selected record in the MARC editor as a copy. The stored text is re-encoded as
    ''' UTF-8, whatever charset it was first decoded from.
    ''' </summary>
    Private Sub cmiOpen_Click(sender As Object, e As EventArgs) Handles cmiOpen.Click
        Dim f As New FrmMarcEditor(BelsaVik.RecordSource.Zbib)
        f.getForm(System.Text.Encoding.UTF8.GetBytes(CStr(dgvSearch.CurrentRow.Cells(ColMarc.Name).Value)), BelsaVik.OpenBibMode.Copy)
        f.MdiParent = BelsaVik.PublicVar.MainForm
        f.WindowState = FormWindowState.Maximized
        f.Show()
    End Sub

    ''' <summary>
    ''' Reuses an already open FrmViewMarc if there is one, so records accumulate in a single
    ''' viewer.
    ''' </summary>
    Private Sub cmiView_Click(sender As Object, e As EventArgs) Handles cmiView.Click
        Dim vf = From o As Form _
                    In My.Application.OpenForms _
                    Where TypeOf o Is FrmViewMarc
        Dim f As FrmViewMarc
        Dim frmv As Form = vf.FirstOrDefault
        If frmv Is Nothing Then
            f = New FrmViewMarc
        Else
            f = frmv
        End If
        f.AddRecord(dgvSearch.CurrentRow.Cells(ColMarc.Name).Value)
        f.Show()
        f.Select()
    End Sub

    ''' <summary>
    ''' On right-click, selects the row under the pointer before the context menu opens. This makes
    ''' CurrentRow point at the clicked row for Open and View.
    ''' </summary>
    Private Sub dgvSearch_MouseDown(sender As Object, e As MouseEventArgs) Handles dgvSearch.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Dim hitinfo As DataGridView.HitTestInfo = dgvSearch.HitTest(e.X, e.Y)
            If hitinfo.Type = DataGridViewHitTestType.Cell Then
                If Not dgvSearch.Rows(hitinfo.RowIndex).Selected Then
                    dgvSearch.ClearSelection()
                    dgvSearch.CurrentCell = dgvSearch.Rows(hitinfo.RowIndex).Cells(0)
                    dgvSearch.Rows(hitinfo.RowIndex).Selected = True
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Cancels the context menu when there is no current row, since both menu actions read
    ''' CurrentRow.
    ''' </summary>
    Private Sub cmsSearch_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles cmsSearch.Opening
        If dgvSearch.CurrentRow Is Nothing Then
            e.Cancel = True
        Else
        End If
    End Sub
End Class
