' Searches a remote Union Catalog web service for bibliographic records by title, author or
' ISBN/ISSN and lists the results one page at a time in a grid. When the form is first shown,
' setUCConnection probes the configured address, optionally through a proxy, and only then points
' the service client at it; tsbSearch_Click refuses to search until that has succeeded. Search
' keeps the shared paging state (totalRecord, pageNo, pageMax) and the paging buttons in step,
' while searchKey and searchType hold the last query so paging controls can re-run it by calling
' tsbSearch_Click with Nothing as sender. A new search whose keyword matches a row's first line
' opens that record at once in the MARC editor.
Imports BelsaVik
Imports Microsoft.Win32
Imports System.Text.RegularExpressions
Public NotInheritable Class FrmFindUC
    Inherits _inheritForm


    Private Const formID As Integer = 6
    '---------set proxy--------------------
    Private useproxy As Boolean = LocalSettings.Default.ProxyUsed
    Private usrproxy As String = LocalSettings.Default.ProxyUsername
    Private pwdproxy As String = LocalSettings.Default.ProxyPassword
    Private adrproxy As String = LocalSettings.Default.ProxyAddress
    Private prtproxy As Integer = LocalSettings.Default.ProxyPort

    ''' <summary>
    ''' Starts as a client with its default endpoint; setUCConnection replaces it with one pointed
    ''' at the configured Union Catalog address.
    ''' </summary>
    Private uc As New lmsservice.ServiceSoapClient

    ''' <summary>
    ''' WinINet call used after the registry proxy list is edited, so that processes using the
    ''' system Internet settings reload them.
    ''' </summary>
    Private Declare Function InternetSetOption Lib "wininet" _
         (ByVal hInternet As Int32, ByVal dmOption As Int32, _
         ByVal lpBuffer As IntPtr, ByVal dwBufferLength As Int32) _
         As Boolean
    Private INTERNET_OPTION_SETTINGS_CHANGED As Integer = 39
    Private INTERNET_OPTION_REFRESH As Integer = 37

    ''' <summary>
    ''' Gate for searching: set only by setUCConnection, and tsbSearch_Click shows a warning and
    ''' returns while it is False.
    ''' </summary>
    Private isConnect As Boolean = False
    Private totalRecord As Integer = 0    'จำนวนรายการทั้งหมดที่ได้จากการค้นแต่ละครั้ง
    Private pageNo As Integer = 1       'หน้าปัจจุบัน
    Private pageMax As Integer = 1      'จำนวนหน้าทั้งหมด
    ''' <summary>
    ''' Last submitted keyword and type; they change only on a new search (non-Nothing sender), so
    ''' paging re-runs the same query even if the search box was edited.
    ''' </summary>
    Private searchKey As String = ""
    Private searchType As BelsaVik.SearchFrom = NO_SETTING

    Public Sub New()
        InitializeComponent()

        ' Picks the second page-size entry; the grid is still empty, so
        ' tscPage_SelectedIndexChanged does not run a search here.
        tscPage.SelectedIndex = 1

    End Sub
    ''' <summary>
    ''' Rebuilds the type list, then puts the last query, its type, the column header and the result
    ''' count back into the toolbar; with no previous search only the list is rebuilt.
    ''' </summary>
    Public Overrides Sub Refresh()
        Call setKeyType()
        If searchKey = "" Then Return

        tstSearch.Text = searchKey
        Select Case searchType
            Case SearchFrom.TITLE
                tscType.ComboBox.SelectedValue = SearchFrom.TITLE
            Case SearchFrom.AUTHOR
                tscType.ComboBox.SelectedValue = SearchFrom.AUTHOR
            Case SearchFrom.ISBN
                tscType.ComboBox.SelectedValue = SearchFrom.ISBN
        End Select
        dgvSearch.Columns("ColKey").HeaderText = tscType.Text

        ' Long keywords are cut to their first 20 characters plus "..." for the status label only.
        tslKeyword.Text = getMessage("สืบค้นด้วยคำสำคัญ : {0}", If(searchKey.Length > 20, searchKey.Substring(0, 20) & "...", searchKey))
        tslResult.Text = getMessage("ผลการสืบค้น {0} รายการ", totalRecord.ToString("#,##0"))

    End Sub

    ''' <summary>
    ''' Binds the search-type combo to a small table so SelectedValue yields a SearchFrom value,
    ''' which tsbSearch_Click reads with CInt.
    ''' </summary>
    Private Sub setKeyType()

        Dim ustype As New DataTable
        ustype.Columns.Add("name")
        ustype.Columns.Add("value", GetType(BelsaVik.SearchFrom))

        ustype.Rows.Add(getMessage("t - ชื่อเรื่อง"), BelsaVik.SearchFrom.TITLE)
        ustype.Rows.Add(getMessage("a - ชื่อผู้แต่ง"), BelsaVik.SearchFrom.AUTHOR)
        ustype.Rows.Add(getMessage("i - ISBN / ISSN"), BelsaVik.SearchFrom.ISBN)

        tscType.ComboBox.DisplayMember = "name"
        tscType.ComboBox.ValueMember = "value"
        tscType.ComboBox.DataSource = ustype

    End Sub

    ''' <summary>
    ''' Sets isConnect True only when an address is configured and a plain web request to it returns
    ''' a response; any exception along the way leaves it False and shows the error text.
    ''' </summary>
    Private Sub setUCConnection()
        Dim ucaddress As String = Parameters.getParam("UnionCatalog")
        If ucaddress = "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "02", formID, 1, "1") + vbNewLine + _
                            getMessage("โปรดตั้งค่า Union Catalog ก่อน"), _
                            "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            isConnect = False
        Else

            Dim pstr As String = ""
            Dim cuReg As RegistryKey
            Dim myResponse As System.Net.WebResponse
            Try
                Dim newEP As New System.ServiceModel.EndpointAddress(ucaddress)
                ' Probe request: GetResponse throws on an invalid address, network failure or HTTP
                ' error, which sends control to the Catch before the client is touched.
                Dim myWebrequest As System.Net.WebRequest = System.Net.WebRequest.Create(newEP.ToString)

                If useproxy Then
                    pstr = ""
                    ' Adds the catalog host to the current user's proxy bypass list, creating the
                    ' Internet Settings key if it is absent.
                    cuReg = Microsoft.Win32.Registry.CurrentUser.OpenSubKey _
                        ("Software\Microsoft\Windows\CurrentVersion\Internet Settings", _
                                RegistryKeyPermissionCheck.ReadWriteSubTree)
                    If cuReg Is Nothing Then
                        cuReg = Microsoft.Win32.Registry.CurrentUser.CreateSubKey _
                        ("Software\Microsoft\Windows\CurrentVersion\Internet Settings", _
                        RegistryKeyPermissionCheck.ReadWriteSubTree)
                    Else
                        pstr = cuReg.GetValue("ProxyOverride", "")
                    End If

                    ' Example: an empty list gives ";host" after concatenation, and Trim(";"c)
                    ' turns it into "host"; a host already in the list is not added twice.
                    Dim keys As String() = pstr.Split(New Char() {";"c})
                    If Not keys.Contains(newEP.Uri.Host) Then
                        cuReg.SetValue("ProxyOverride", (pstr + ";" + newEP.Uri.Host).Trim(";"c), RegistryValueKind.String)
                    End If
                    cuReg.Close()
                    InternetSetOption(0, INTERNET_OPTION_SETTINGS_CHANGED, IntPtr.Zero, 0)
                    InternetSetOption(0, INTERNET_OPTION_REFRESH, IntPtr.Zero, 0)

                    ' The probe itself goes through the configured proxy with its credentials,
                    ' independent of the system proxy settings changed above.
                    Dim creden As New System.Net.NetworkCredential(usrproxy, pwdproxy)
                    Dim proxy As New System.Net.WebProxy(adrproxy, prtproxy)
                    proxy.Credentials = creden
                    myWebrequest.Proxy = proxy
                End If

                myResponse = myWebrequest.GetResponse
                myResponse.Close()
                myWebrequest = Nothing

                ' A fresh client is made each time a connection succeeds, so its endpoint always
                ' matches the address just probed.
                uc = New lmsservice.ServiceSoapClient
                uc.Endpoint.Address = newEP
                isConnect = True

            Catch ex As Exception

                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "02", formID, 1, "2") + vbNewLine + _
                                getMessage("ไม่สามารถเชื่อมต่อ Web sevice ได้") + vbNewLine + _
                                ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                isConnect = False

            End Try
        End If

    End Sub

    ''' <summary>
    ''' Runs one page of the query, fills the grid, and updates totalRecord, pageMax, the page
    ''' labels and the enabled state of the paging buttons.
    ''' </summary>
    Private Sub Search(ByVal searchType As SearchFrom, ByVal keyword As String, ByVal pageNo As Integer, ByVal perPage As Integer)

        Dim uclist As lmsservice.BibData() = {}

        tslKeyword.Text = getMessage("สืบค้นด้วยคำสำคัญ : {0}", If(keyword.Length > 20, keyword.Substring(0, 20) & "...", keyword))
        ' The keyword is cleaned after the label is set, so the label shows what the user typed
        ' rather than the cleaned text.
        keyword = keyword.Replace("'", "''")
        ' Drops one leading article followed by whitespace, case-insensitively; example: "The
        ' Hobbit." becomes "Hobbit.", then the trim below gives "Hobbit".
        keyword = System.Text.RegularExpressions.Regex.Replace(keyword, "^(a|(an)|(the))\s", "", RegexOptions.IgnoreCase)
        keyword = keyword.Trim(New Char() {" "c, "."c})

        Cursor = Cursors.WaitCursor

        Try
        Select Case searchType
            Case SearchFrom.TITLE
                ' The total used for paging is read from totalRecord, which is passed as the last
                ' argument of every getUCBib call.
                uclist = uc.getUCBib(lmsservice.SearchType.Title, keyword, "*", lmsservice.RecordType.Master, pageNo, perPage, totalRecord)

            Case SearchFrom.AUTHOR

                uclist = uc.getUCBib(lmsservice.SearchType.Author, keyword, "*", lmsservice.RecordType.Master, pageNo, perPage, totalRecord)

            Case SearchFrom.ISBN

                uclist = uc.getUCBib(lmsservice.SearchType.ISBN, keyword, "*", lmsservice.RecordType.Master, pageNo, perPage, totalRecord)

        End Select
        Catch ex As Exception
            ' On a failed call the grid is cleared, and because totalRecord is 0 the not-found
            ' warning also appears after this message.
            uclist = Nothing
            totalRecord = 0
            MessageBox.Show(getMessage("ไม่สามารถเชื่อมต่อ Web sevice ได้") + vbNewLine + _
                            ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try

        dgvSearch.Rows.Clear()
        If Not uclist Is Nothing Then

            ' Example: 45 matches at 20 per page gives Ceiling(2.25) = 3 pages; zero matches still
            ' counts as one page.
            pageMax = Math.Ceiling(totalRecord / perPage)
            If pageMax = 0 Then pageMax = 1
            If pageMax < pageNo Then pageNo = pageMax

            For i As Integer = 0 To uclist.Count - 1

                dgvSearch.Rows.Add(1)
                With dgvSearch.Rows(dgvSearch.Rows.Count - 1)

                    ' Running number across pages: page 3 at 20 per page numbers its first row
                    ' (3-1)*20+0+1 = 41.
                    .Cells(ColNo.Name).Value = ((pageNo - 1) * perPage + i + 1).ToString("#,##0")
                    .Cells(ColUCBibID.Name).Value = uclist(i).UCBibID

                    Select Case searchType
                        Case SearchFrom.TITLE
                            .Cells(ColKey.Name).Value = uclist(i).Title
                        Case SearchFrom.AUTHOR
                            .Cells(ColKey.Name).Value = uclist(i).Author
                        Case SearchFrom.ISBN
                            .Cells(ColKey.Name).Value = uclist(i).ISBNISSN
                    End Select

                End With

            Next i

        End If

        tslResult.Text = getMessage("ผลการสืบค้น {0} รายการ", totalRecord.ToString("#,##0"))
        tstPageNo.Text = pageNo.ToString("#,##0")
        tstPageNo.Visible = True
        tslAllPage.Text = "/ " & pageMax.ToString("#,##0")    'จำนวนหน้าทั้งหมด

        ' On page 1 First and Prev are disabled, and on the last page Next and Last are, so button
        ' paging never leaves 1..pageMax.
        tsbFirst.Enabled = pageNo > 1
        tsbPrev.Enabled = pageNo > 1
        tsbNext.Enabled = pageNo < pageMax
        tsbLast.Enabled = pageNo < pageMax

        Cursor = Cursors.Default

        If totalRecord = 0 Then
            MessageBox.Show(getMessage("ไม่พบข้อมูล"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If
    End Sub

#Region "form action"

    ''' <summary>
    ''' The connection is tried only on the first Shown event, so a failure needs the form reopened
    ''' before searching works.
    ''' </summary>
    Private Sub FrmFindUC_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown
        Call setUCConnection()

    End Sub
    ''' <summary>
    ''' A non-Nothing sender marks a new search from page 1 with the current box text and type;
    ''' Nothing re-runs the stored query at the current pageNo and page size.
    ''' </summary>
    Private Sub tsbSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSearch.Click

        If isConnect = False Then

            MessageBox.Show(getMessage("ไม่สามารถเชื่อมต่อ Union Catalog ได้"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return

        Else

            'กดจากปุ่ม = มีการสืบค้นใหม่
            If Not sender Is Nothing Then
                pageNo = 1
                searchKey = tstSearch.Text.Trim
                searchType = CInt(tscType.ComboBox.SelectedValue)
                dgvSearch.Columns("ColKey").HeaderText = tscType.Text
            End If

            Search(searchType, searchKey, pageNo, CInt(tscPage.Text))

            'เอาข้อมูลที่มีคำสำคัญตรงกันมาแสดงในทันที
            If sender IsNot Nothing Then
                ' Both the keyword and each row key are lowercased, stripped of one leading
                ' article, Thai tone and silencing marks, and all punctuation, symbols and
                ' whitespace; example: "The Lord, of Rings" becomes "lordofrings".
                Dim pattern As String = "[\p{P}\p{S}\s]"
                Dim stchk As String = "^((a\s)|(an\s)|(the\s))"
                Dim dt As String = "[่้๊๋์]"

                Dim skey As String = Regex.Replace(Regex.Replace(Regex.Replace(searchKey.ToLower, stchk, ""), dt, ""), pattern, "")

                For Each row As DataGridViewRow In dgvSearch.Rows
                    ' Only the first line of a multi-line cell is compared; only the first
                    ' matching row on the page is opened, because of Exit For.
                    Dim key As String = Regex.Split(row.Cells(ColKey.Name).Value, "[\x0A\x0D]")(0)
                    key = Regex.Replace(Regex.Replace(Regex.Replace(key.ToLower, stchk, ""), dt, ""), pattern, "")
                    If skey = key Then
                        ' Download happens on the UI thread, so the form waits for the service
                        ' before the editor opens.
                        Dim fdata As Byte() = uc.downloadMarc(row.Cells(ColUCBibID.Name).Value)
                        If Not fdata Is Nothing Then
                            Dim objfrm As New FrmMarcEditor(RecordSource.Cataloging)
                            objfrm.getForm(fdata, OpenBibMode.view)
                            objfrm.MdiParent = PublicVar.MainForm
                            objfrm.WindowState = FormWindowState.Maximized
                            objfrm.Show()
                        Else
                            MessageBox.Show(getMessage("ไม่สามารถเปิดระเบียน ""{0}"" จาก Union Catalog ได้", CStr(row.Cells("ColUCBibID").Value)), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        End If
                        Exit For
                    End If
                Next
            End If

        End If
    End Sub


    ''' <summary>
    ''' Passing tsbSearch as sender makes Enter count as a new search, resetting to page 1; an empty
    ''' or blank box is ignored.
    ''' </summary>
    Private Sub tstSearch_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tstSearch.KeyUp
        If tstSearch.Text.Trim <> "" Then
            If e.KeyCode = Keys.Enter Then
                tsbSearch_Click(tsbSearch, New EventArgs)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Recomputes pageMax for the new page size and pulls pageNo back inside it before re-running
    ''' the stored query; example: page 5 of 20-per-page with 45 matches becomes page 1 of 1 at 100
    ''' per page.
    ''' </summary>
    Private Sub tscPage_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tscPage.SelectedIndexChanged
        If dgvSearch.Rows.Count > 0 Then
            pageMax = Math.Ceiling(totalRecord / CInt(tscPage.Text))
            If pageMax = 0 Then pageMax = 1
            If pageMax < pageNo Then pageNo = pageMax
            tsbSearch_Click(Nothing, New EventArgs)
        End If
    End Sub

    Private Sub Navigate_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles tsbFirst.Click, tsbPrev.Click, tsbNext.Click, _
                        tsbLast.Click
        ' Nothing to page through until a search has stored a key.
        If searchKey = "" Then Return

        ' Restores the stored query into the toolbar so what is shown matches the page being
        ' fetched.
        tstSearch.Text = searchKey
        tscType.ComboBox.SelectedValue = searchType

        Select Case True
            Case sender Is tsbFirst
                pageNo = 1
            Case sender Is tsbPrev
                pageNo -= 1
            Case sender Is tsbNext
                pageNo += 1
            Case sender Is tsbLast
                pageNo = pageMax
        End Select

        tsbSearch_Click(Nothing, New EventArgs)

    End Sub


    Private Sub dgvSearch_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvSearch.CellClick
        ' Header clicks have index -1 and are ignored.
        If e.ColumnIndex = -1 OrElse e.RowIndex = -1 Then Return
        ' Both actions read dgvSearch.CurrentRow, which the click has already set, so no row index
        ' is passed on.
        Select Case dgvSearch.Columns(e.ColumnIndex).Name
            Case ColOpen.Name
                cmiOpen_Click(Nothing, New EventArgs)
            Case ColView.Name
                cmiView_Click(Nothing, New EventArgs)
        End Select
    End Sub

    Private Sub dgvSearch_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvSearch.CellDoubleClick
        If e.ColumnIndex = -1 OrElse e.RowIndex = -1 Then Return
        ' A double-click anywhere in a row acts as a click on its Open cell.
        dgvSearch_CellClick(sender, New DataGridViewCellEventArgs(ColOpen.Index, e.RowIndex))
    End Sub

    Private Sub tstPageNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tstPageNo.KeyUp

        If e.KeyCode = Keys.Enter Then
            Dim page As Integer
            ' NumberStyles.Number accepts grouped input such as "1,000", matching the "#,##0"
            ' display format.
            If Integer.TryParse(tstPageNo.Text, Globalization.NumberStyles.Number, Nothing, page) Then
                If page <= 0 Then
                    tstPageNo.Text = "1"
                ElseIf page > pageMax Then
                    ' Example: with 3 pages, typing 7 puts "3" in the box, and pageNo is then read
                    ' back from that text.
                    tstPageNo.Text = Math.Abs(pageMax).ToString("#,##0")
                End If
                pageNo = CInt(tstPageNo.Text)
                tstSearch.Text = searchKey
                tscType.ComboBox.SelectedValue = searchType
                tsbSearch_Click(Nothing, New EventArgs)
            Else
                ' Unparseable text is replaced by the current page number and no search runs.
                tstPageNo.Text = pageNo.ToString("#,##0")
            End If
        End If
    End Sub
#End Region

    Private Sub tsbSymbol_Click(sender As Object, e As EventArgs) Handles tsbSymbol.Click

    End Sub

    Private Sub cmiOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmiOpen.Click

        ' Acts on the current row; the context menu cannot open without one, because
        ' cmsSearch_Opening cancels it.
        Dim marcdata As Byte() = uc.downloadMarc(dgvSearch.CurrentRow.Cells(ColUCBibID.Name).Value)

        If Not marcdata Is Nothing Then

            Dim objfrm As New FrmMarcEditor(RecordSource.Cataloging)
            objfrm.getForm(marcdata, OpenBibMode.view)

            objfrm.MdiParent = PublicVar.MainForm
            objfrm.WindowState = FormWindowState.Maximized
            objfrm.Show()

        Else
            MessageBox.Show(getMessage("ไม่สามารถเปิดระเบียน ""{0}"" จาก Union Catalog ได้", CStr(dgvSearch.CurrentRow.Cells(ColUCBibID.Name).Value)), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If

    End Sub


    Private Sub cmiView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmiView.Click
        ' Reuses any already open FrmViewMarc so records collect in one viewer, otherwise creates
        ' a new one.
        Dim frm As FrmViewMarc = If(My.Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(o As Form) TypeOf (o) Is FrmViewMarc), New FrmViewMarc)
        frm.AddUC(dgvSearch.CurrentRow.Cells(ColUCBibID.Name).Value)
        frm.Show()
        frm.Select()

    End Sub

    ''' <summary>
    ''' Moving CurrentCell to the clicked row makes the context-menu items act on the row under the
    ''' mouse rather than the earlier one.
    ''' </summary>
    Private Sub dgvSearch_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgvSearch.MouseDown
        ' เมื่อคลิกเมาส์ขวา จะทำการ Select แถวที่คลิกนั้น ไม่ให้ Select แถวอื่น
        If e.Button = MouseButtons.Right Then
            Dim con As DataGridView.HitTestInfo = dgvSearch.HitTest(e.X, e.Y)
            If con.Type = DataGridViewHitTestType.Cell Then
                If dgvSearch.Rows(con.RowIndex).Selected = False Then
                    dgvSearch.ClearSelection()
                    dgvSearch.CurrentCell = dgvSearch.Rows(con.RowIndex).Cells(0)
                    dgvSearch.Rows(con.RowIndex).Selected = True
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Cancelling when there is no current row keeps cmiOpen_Click and cmiView_Click from reading
    ''' cells of a missing row.
    ''' </summary>
    Private Sub cmsSearch_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles cmsSearch.Opening
        If dgvSearch.CurrentRow Is Nothing Then
            e.Cancel = True
        Else

        End If


    End Sub
End Class
