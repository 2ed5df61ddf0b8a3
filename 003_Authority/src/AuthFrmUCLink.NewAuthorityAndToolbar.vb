' Lets a user look up an authority heading in the local catalogue or the union catalogue, add it
' when no exact match exists, and return the chosen heading and ID through Return_Auth_Data and
' Return_Auth_ID. Toolbar handlers set the shared SourceFlag and AuthTag fields, and searching or
' adding reads them together with the search text. GenNewAuth first normalizes the text with
' Convert_Content and then runs an exact search. When nothing matches, it generates the record and
' reloads it by ID into dgvSearchAuth. CountSearchResult runs after each search or add so the
' label follows the grid, and the cell painter marks "SEE:" in result text.
Imports BelsaVik.Database
Imports BelsaVik
Imports Oracle.ManagedDataAccess.Client
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Partial Public NotInheritable Class AuthFrmUCLink : Inherits BelsaVik._inheritForm
    Implements BelsaVik.ItfLinkAuth

    ''' --------------------------Auth Sek Not Exsit in Catalog---------------------
    ''' <summary>
    ''' Gen New Auththority Record 
    ''' </summary>
    Private Sub GenNewAuth()
        Dim DbExe As New DbExecute
        ' The grid is cleared first so that an early exit or an empty result leaves no stale rows
        ' behind.
        dgvSearchAuth.Rows.Clear()
        ' Rewrites txtSearchAuth in place. On empty text it only shows a warning and returns, so
        ' the add stops here.
        Convert_Content()
        If txtSearchAuth.Text = "" Then Exit Sub
        ' Only "local" and "UCTAL" are handled, as ToolStripSource sets them; any other SourceFlag
        ' ends the add once the text is normalized.
        Select Case SourceFlag
            Case "local"
                strSQL = FCGN.Gen_Search_SQL_Exactly(txtSearchAuth.Text, AuthType, AuthTag)
                Dim dtSearch As DataTable = DbExe.GetRows(strSQL)
                ' An exact match means no record is created; the matches are shown instead, and
                ' the return values are left as they were.
                If dtSearch.Rows.Count > 0 Then
                    Call Bind_Result(dtSearch)
                    Exit Sub
                Else
                    Dim AuthID As String
                    ' The new ID is read straight back through SearchByID, which binds the stored
                    ' record, so the heading comes from the database rather than from the typed
                    ' text.
                    AuthID = FCGN.Generate_Authority(AuthType, AuthTag, " ", " ", txtSearchAuth.Text, "0", "", "", True, "1")
                    Call SearchByID(AuthID)
                    ' The first grid row is taken as the new record; when nothing binds,
                    ' txtMarcHeading and the return values keep their earlier contents.
                    If dgvSearchAuth.RowCount > 0 Then
                        txtMarcHeading.Text = dgvSearchAuth.Rows(0).Cells("ColRealContent").Value.ToString()
                        Return_Auth_Data = txtMarcHeading.Text
                        Return_Auth_ID = dgvSearchAuth.Rows(0).Cells("ColAuthID").Value.ToString()
                        Application.DoEvents()
                    End If
                End If
            Case "UCTAL"
                ' ReSyntatic may give a rewritten form of the heading. Only when it differs is the
                ' user asked, in Thai, to accept the correction, and Cancel stops the add before
                ' any search.
                Dim strNewStr As String = auth.ReSyntatic(txtSearchAuth.Text)
                If strNewStr <> txtSearchAuth.Text Then
                    Select Case MessageBox.Show("มีการลงรายการผิดพลาด " & txtSearchAuth.Text & " ควรมีการลงรายการเป็น " & strNewStr & "รายการจะถูกเปลี่ยนแปลงให้ถูกต้อง และนำไปตรวจสอบกับฐานข้อมูลสหบรรณานุกรมอีกครั้ง" & " คูณต้องการยืนยันการเปลี่ยนแปลงข้อมูลหรือไม่", "", MessageBoxButtons.OKCancel, MessageBoxIcon.Question)
                        Case Windows.Forms.DialogResult.OK
                            txtSearchAuth.Text = strNewStr
                            SearchFlag = "MARC"
                            Application.DoEvents()
                        Case Windows.Forms.DialogResult.Cancel
                            Exit Sub
                    End Select

                End If
                Dim dt As DataTable = auth.SearchAuthExactly(txtSearchAuth.Text, AuthTag, AuthType, SearchFlag, SubfieldCode)
                ' With no exact match in the union catalogue, a second confirmation follows;
                ' Cancel there leaves the grid empty and adds nothing.
                If dt.Rows.Count = 0 Then
                    Select Case MessageBox.Show("ไม่พบรายการคุณต้องการเพิ่มรายการ " & txtSearchAuth.Text & " ในฐานข้อมูลสหบรรณานุกรมใช่หรือไม่", "", MessageBoxButtons.OKCancel, MessageBoxIcon.Question)
                        Case Windows.Forms.DialogResult.OK
                            Dim AuthID As String
                            ' The new ID is looked up and bound just as in the local branch, but
                            ' this call passes one argument fewer.
                            AuthID = auth.Generate_Authority(AuthType, AuthTag, " ", " ", txtSearchAuth.Text, "0", "", "", True)
                            dt = auth.SearchByID(AuthID)
                            Bind_Result(dt)
                            If dgvSearchAuth.RowCount > 0 Then
                                txtMarcHeading.Text = dgvSearchAuth.Rows(0).Cells("ColRealContent").Value.ToString()
                                Return_Auth_Data = txtMarcHeading.Text
                                Return_Auth_ID = dgvSearchAuth.Rows(0).Cells("ColAuthID").Value.ToString()
                                Application.DoEvents()
                            End If
                        Case Windows.Forms.DialogResult.Cancel


                    End Select
                Else
                    Call Bind_Result(dt)
                End If
        End Select


    End Sub
    Private Sub Convert_Content()
        ' Trimming writes back into the box, so GenNewAuth's empty check sees the trimmed text.
        txtSearchAuth.Text = Trim(Me.txtSearchAuth.Text)
        ' The warning leaves the box empty, which is how GenNewAuth knows to stop.
        If txtSearchAuth.Text = "" Then
            MessageBox.Show("กรุณากรอกคำค้น", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Else
            Dim StrWrapper, StrWrapperResult As String
            StrWrapper = ""
            StrWrapperResult = ""
            If txtSearchAuth.Text.Length > 0 Then
                ' Cases are tried in order, so text starting with SubfieldCode goes to
                ' Check_Format untouched, even if SubfieldCode is one of the delimiter characters
                ' in the next case.
                Select Case txtSearchAuth.Text.Substring(0, 1)
                    Case SubfieldCode
                        StrWrapper = FCGN.Check_Format(txtSearchAuth.Text)
                        txtSearchAuth.Text = StrWrapper
                    Case "$", "|", "\", "^"
                        ' Text shorter than three characters holds no heading, so it is cleared with a warning.
                        If txtSearchAuth.Text.Length < 3 Then
                            MessageBox.Show("กรุณากรอกคำค้น", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            txtSearchAuth.Text = ""
                            Exit Sub
                        End If
                        ' For example, "$ahistory" becomes SubfieldCode & "aHistory".
                        StrWrapperResult = CStr(txtSearchAuth.Text.Substring(2, 1).ToUpper & txtSearchAuth.Text.Substring(3).ToString())
                        StrWrapper = SubfieldCode & CStr(txtSearchAuth.Text.Substring(1, 1).ToString() & StrWrapperResult)
                        txtSearchAuth.Text = StrWrapper
                    ' Plain text is given subfield a. For example, "history$xbiography" becomes
                    ' SubfieldCode & "aHistory" & SubfieldCode & "xbiography" before Check_Format,
                    ' since each "$", "|", "\" and "^" is swapped for SubfieldCode.
                    Case Else
                        StrWrapperResult = CStr(txtSearchAuth.Text.Substring(0, 1).ToUpper & txtSearchAuth.Text.Substring(1).ToString())
                        StrWrapper = CStr(SubfieldCode & "a" & StrWrapperResult)
                        StrWrapper = StrWrapper.Replace("$", SubfieldCode).ToString
                        StrWrapper = StrWrapper.Replace("|", SubfieldCode).ToString
                        StrWrapper = StrWrapper.Replace("\", SubfieldCode).ToString
                        StrWrapper = StrWrapper.Replace("^", SubfieldCode).ToString
                        StrWrapper = FCGN.Check_Format(StrWrapper)
                        txtSearchAuth.Text = StrWrapper
                End Select
            End If
            ' Any non-empty entry that gets here marks the search as MARC; a short delimited entry
            ' leaves earlier and keeps the previous SearchFlag.
            SearchFlag = "MARC"
        End If
    End Sub

    ''' <summary>
    ''' Loads one authority record joined to its type names; the ID is bound as an Oracle Varchar2
    ''' parameter of size 100 rather than joined into the SQL text.
    ''' </summary>
    Public Sub SearchByID(ByVal auth_id As String)
        Dim dt As New DataTable
        Dim SQLParamter As New List(Of SQLParam)
        Dim strSQL As String = ""
        strSQL = "select a.authid, a.authtag, a.authviewopac, a.authviewcatalog, a.seestatus, a.seealsostatus, a.authstatus, a.seeid, b.typenamethai, b.typenameeng, a.authindc1, authindc2, a.HEADINGSTATUS, a.AUTHLANG "
        strSQL = strSQL & " from LIB_AUTHMAIN a, LIB_AUTHTYPE b"
        strSQL = strSQL & " where a.authid = :AuthID"
        strSQL = strSQL & " and a.typeid = b.typeid"
        ' Sorting on lower(authviewopac) orders headings without regard to case.
        strSQL = strSQL & " order by lower(a.authviewopac) asc"

        SQLParamter.Add(New SQLParam(":AuthID", auth_id, OracleDbType.Varchar2, 100))

        If strSQL <> "" Then
            Dim DbExe As New DbExecute
            ' The rows go to Bind_Result, the same binder the searches use, so the grid columns
            ' GenNewAuth reads afterwards come from there.
            dt = DbExe.GetRows(strSQL, SQLParamter.ToArray)
            Call Bind_Result(dt)
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' CInt throws on text that is not a number, so this button needs numeric input in
        ' TextBox1.
        Me.TestConstructCase(CInt(Me.TextBox1.Text))
    End Sub

    Private Sub dgvSearchAuth_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvSearchAuth.CellDoubleClick
        ' Double-clicking a result row hands control to Check_Auth_Status.
        Call Check_Auth_Status()
    End Sub

    Private Sub btnCancle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancle.Click
        Me.Close()
    End Sub

    Private Sub CountSearchResult()
        ' Counts whatever rows the grid holds after the last search or add.
        lblCountResult.Text = "found " & dgvSearchAuth.Rows.Count.ToString() & " records"
    End Sub
    Private Sub tsbSearchAuth1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSearchAuth1.Click
        Call FilterSearchAuth()
        Call CountSearchResult()
    End Sub

    Private Sub tsbAddAuth1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbAddAuth1.Click
        ' Adding runs an exact search first, so the count may reflect existing matches rather than
        ' a new record.
        Call GenNewAuth()
        Call CountSearchResult()
    End Sub

    Private Sub ToolStripTextBox1_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSearchAuth.KeyDown
        ' Pressing Enter in the search box does the same as the search button.
        If e.KeyCode = Keys.Enter Then
            Call FilterSearchAuth()
            Call CountSearchResult()
        End If
    End Sub

    Private Sub ToolStripSource_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ToolStripSource.SelectedIndexChanged
        ' An item text other than these two leaves SourceFlag unchanged.
        Select Case ToolStripSource.Text
            Case "Local library"
                SourceFlag = "local"
            Case "UC-TAL"
                SourceFlag = "UCTAL"
        End Select
        txtSearchAuth.Focus()
        Application.DoEvents()
    End Sub

    Private Sub tspSubjectType_SelectedIndexChanged(sender As Object, e As EventArgs) Handles tspSubjectType.SelectedIndexChanged
        ' AuthTag keeps the table value from its second character on and puts "1" in front; a
        ' value of "650" gives "150".
        AuthTag = "1" & CStr(HtAuthType.Item(tspSubjectType.Text)).Substring(1).ToString()
        txtSearchAuth.Focus()
    End Sub

    Private Sub dgvSearchAuth_CellPainting(sender As Object, e As DataGridViewCellPaintingEventArgs) Handles dgvSearchAuth.CellPainting

        Dim Keyword As String = ""
        ' For the cells this condition picks, the handler paints the cell itself and sets Handled
        ' so the grid does not paint over it.
        If (e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 AndAlso e.ColumnIndex = 6) Or e.ColumnIndex = 7 Then
            e.Handled = True
            ' The background with the selection's colour, as PaintBackground(bounds, True) gives it (Mono's
            ' PaintBackground leaves the selection out, and the selected row's text was white on white).
            e.Paint(e.CellBounds, DataGridViewPaintParts.Background Or DataGridViewPaintParts.Border Or DataGridViewPaintParts.SelectionBackground)
            Keyword = "SEE:"
            If Not String.IsNullOrEmpty(Keyword) Then
                Dim s As String = e.FormattedValue.ToString()
                ' The match ignores case, so "see:" is marked too, and only its first occurrence
                ' in the cell.
                Dim i As Integer = s.ToLower().IndexOf(Keyword.ToLower())
                If i >= 0 Then
                    Dim r As New Rectangle()
                    r.Y = e.CellBounds.Y + 4
                    r.Height = e.CellBounds.Height - 2
                    Dim s1 As String = s.Substring(0, i)
                    Dim s2 As String = s.Substring(i, Keyword.Length)
                    ' The width of the text before the keyword sets the marker's left edge. For
                    ' example, a 40 px prefix puts the marker at CellBounds.X + 33, while a prefix
                    ' up to 5 px wide puts it at CellBounds.X + 1.
                    Dim sz1 As Size = TextRenderer.MeasureText(e.Graphics, s1, e.CellStyle.Font, e.CellBounds.Size, TextFormatFlags.NoPrefix)
                    Dim sz2 As Size = TextRenderer.MeasureText(e.Graphics, s2, e.CellStyle.Font, e.CellBounds.Size, TextFormatFlags.NoPrefix)
                    If sz1.Width > 5 Then
                        r.X = e.CellBounds.X + sz1.Width - 7
                        r.Width = sz2.Width - 4
                        r.Height = sz2.Height - 2
                    Else
                        r.X = e.CellBounds.X + 1
                        r.Width = sz2.Width - 4
                        r.Height = sz2.Height - 2
                    End If
                    Dim fr As SolidBrush
                    ' A selected cell gets a black marker and any other cell a yellow one.
                    If (e.State And DataGridViewElementStates.Selected) <> 0 Then
                        fr = New SolidBrush(Color.Black)
                    Else
                        fr = New SolidBrush(Color.Yellow)
                    End If
                    e.Graphics.FillRectangle(fr, r)
                    ' One brush is made for each marked cell, so it is disposed as soon as the
                    ' fill is done.
                    fr.Dispose()
                End If
            End If

        End If
        ' Content is drawn last so the text sits on top of the marker; this call runs for every
        ' cell, not only the marked ones.
        e.PaintContent(e.CellBounds)

    End Sub


End Class
