' Runs a search form for library patrons in one of three modes (user, officer or member), held in
' searchtype, with a national ID, name or code condition chosen in cmbCondition. Pressing Enter in
' a search box runs Search, which calls the patron classes and rebuilds dgvSearchResult row by
' row. Picking a row by double-click or Enter stores the mode's IDs in the Userid, OfficerID and
' MemberID fields and sets DialogResult to OK, after which callers read them through the interface
' properties. An optional BackgroundWorker loads autocomplete lists for the current condition off
' the UI thread and hands them back through RunWorkerCompleted. The autocomplete and active-user
' choices persist between sessions through GetSetting and SaveSetting.
Option Explicit On
Imports System.Data
Imports BelsaVik
Imports BelsaVik.Database
Imports System.ComponentModel
Imports Oracle.ManagedDataAccess.Client

Public Class FrmPTSearch
    Implements BelsaVik.ItfPatronSearch
    Private Const FormID As Integer = 1
    ''' <summary>
    ''' Selection results, filled only when a row is picked: a user pick sets Userid and MemberID,
    ''' an officer pick sets OfficerID and MemberID, and a member pick sets only MemberID.
    ''' </summary>
    Private Userid As String
    Private OfficerID As String
    Private MemberID As String
    ''' <summary>
    ''' Shared by GetPicParameter and GetTaskImage; Load_AutoComplete declares its own local of the
    ''' same name.
    ''' </summary>
    Private strSQL As String = ""
    ''' <summary>
    ''' Holds a PTSearch value that decides the queries, the grid layout and which ID a pick fills.
    ''' </summary>
    Private searchtype As Integer
    ''' <summary>
    ''' When True, picking a user also opens the member form for that member before this dialog
    ''' returns.
    ''' </summary>
    Private isMainForm As Boolean = False
    ''' <summary>
    ''' Mirrors chkAutocomplete; the condition combo handler reads it to decide whether to reload
    ''' suggestions.
    ''' </summary>
    Private useAutocomplete As Boolean = False
    ''' <summary>
    ''' Set only by the constructor that takes an open mode.
    ''' </summary>
    Private _openMode As Integer

    ''' <summary>
    ''' The integer values match what callers pass as type and through sSearchType: 0 is user, 1 is
    ''' officer and 2 is member.
    ''' </summary>
    Enum PTSearch
        USER = 0
        OFFICER
        MEMBER
    End Enum

    Private cmbdt As New DataTable
    ''' <summary>
    ''' Result of the last Search call.
    ''' </summary>
    Dim dt As DataTable
    ''' <summary>
    ''' Instance used for user and officer searches; member search goes through a shared PTMember
    ''' call.
    ''' </summary>
    Dim pt As New PTUser
    ''' <summary>
    ''' Values equal the positions at which load_condition adds items to cmbCondition, so
    ''' SelectedIndex is compared with them directly. Search passes SelectedIndex + 1, which makes
    ''' the codes 1, 2 and 3.
    ''' </summary>
    Enum KeywordType
        Idenid = 0
        FNameLname = 1
        Usercode = 2
    End Enum
    ''' <summary>
    ''' Defaults to user search with the name condition preselected; the Load handler calls
    ''' load_condition again and rebuilds the same list.
    ''' </summary>
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        txtSearchFname.Select()
        load_condition()
        searchtype = PTSearch.USER


    End Sub
    ''' <summary>
    ''' Sets the mode and the main-form flag; FrmPTSearch_Load fills the condition list later.
    ''' </summary>
    Public Sub New(ByVal type As Integer, Optional ByVal isMainForm As Boolean = False)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        txtSearchFname.Select()
        Me.isMainForm = isMainForm
        searchtype = type


    End Sub

    ''' <summary>
    ''' p1 is not used here, and searchtype keeps its default 0, which is PTSearch.USER.
    ''' </summary>
    Public Sub New(ByVal p1 As String, ByVal openMode As Integer)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        _openMode = openMode
    End Sub

    ''' <summary>
    ''' Adjusts grid columns and the title for the mode, then restores the saved autocomplete and
    ''' active-user choices. Setting ChkActiveUser.Checked can raise its CheckStateChanged handler,
    ''' which may rerun the search and save the setting. Setting chkAutocomplete.Checked can start
    ''' the worker through its own handler, which is why the IsBusy check guards the second start.
    ''' </summary>
    Public Overrides Sub Refresh()
        Select Case searchtype
            Case PTSearch.MEMBER
                dgvSearchResult.Columns("uBarcode").Visible = False
                dgvSearchResult.Columns("Colpttype").Visible = False
            Case PTSearch.OFFICER
                getForm.Text = getMessage("สืบค้นเจ้าหน้าที่ห้องสมุด")
                dgvSearchResult.Columns("uBarcode").HeaderText = getMessage("ชื่อผู้ใช้")
        End Select
        ' CBool reads the saved strings, which SaveSetting writes as Boolean.ToString values such
        ' as True or False; a missing key falls back to the default given here.
        useAutocomplete = CBool(GetSetting("belsavik3_0", "ptsetting", "searchautocomplete", "false"))
        ChkActiveUser.Checked = CBool(GetSetting("belsavik3_0", "ptsetting", "searchactiveuser", "true"))
        If useAutocomplete Then
            pbloadautocomplete.Visible = True
            chkAutocomplete.Checked = True
            If bgwAutocomplete.IsBusy <> True Then
                ' Start the asynchronous operation.
                bgwAutocomplete.RunWorkerAsync(cmbCondition.SelectedIndex)
            End If

        Else
            chkAutocomplete.Checked = False
            pbloadautocomplete.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Rebuilds the three conditions in KeywordType order and selects the name condition. Setting
    ''' SelectedIndex in code does not raise SelectionChangeCommitted, so the panel visibility is
    ''' not switched here.
    ''' </summary>
    Public Sub load_condition()
        cmbCondition.Items.Clear()
        cmbCondition.Items.Add(getMessage("เลขที่บัตรประชาชน"))
        cmbCondition.Items.Add(getMessage("ชื่อ - สกุล"))
        cmbCondition.Items.Add(getMessage("รหัสสมาชิก"))
        cmbCondition.SelectedIndex = KeywordType.FNameLname

    End Sub

    ''' <summary>
    ''' Returns the form itself, so a caller that holds only the interface can show it.
    ''' </summary>
    Public ReadOnly Property getForm() As System.Windows.Forms.Form Implements BelsaVik.ItfPatronSearch.getForm
        Get
            Return Me
        End Get
    End Property
    Public ReadOnly Property sUserID As String Implements BelsaVik.ItfPatronSearch.sUserID
        Get
            Return Userid
        End Get

    End Property

    Public ReadOnly Property sMemberID() As String Implements BelsaVik.ItfPatronSearch.sMemberID
        Get
            Return MemberID
        End Get
    End Property
    Public ReadOnly Property sOfficerID() As String Implements BelsaVik.ItfPatronSearch.sOfficerID
        Get
            Return OfficerID
        End Get
    End Property
    ''' <summary>
    ''' FrmPTSearch_Load reads this once to hide columns, so a change after Load affects searches
    ''' but not that layout.
    ''' </summary>
    Public Property sSearchType As Integer Implements BelsaVik.ItfPatronSearch.sSearchType
        Get
            Return searchtype
        End Get
        Set(ByVal value As Integer)
            searchtype = value

        End Set
    End Property
    ''' <summary>
    ''' Builds "SERVERADDR/FOLDERPATH" from the picture parameter row with id 4; for example, server
    ''' host and folder pics give "host/pics". Any failure, including an empty result where Rows(0)
    ''' throws, returns an empty string.
    ''' </summary>
    Private Function GetPicParameter() As String
        Try
            Dim PICPath As String = ""
            Dim dt As New DataTable
            strSQL = "select * from lib_picparameter where parameterid=4"
            Dim db As New DbExecute
            dt = db.GetRows(strSQL)
            PICPath = dt.Rows(0).Item("SERVERADDR").ToString & "/" & dt.Rows(0).Item("FOLDERPATH").ToString
            Return PICPath
        Catch ex As Exception
            Return ""
        End Try
    End Function
    ''' <summary>
    ''' Looks up the member's stored picture path, prefixes it with http and the picture server
    ''' path, and downloads the bytes into an Image. Any failure in the lookup, the download or the
    ''' decoding returns Nothing.
    ''' </summary>
    Function GetTaskImage(ByVal memberid As String) As Image
        Try
            Dim bmp As Image
            Dim picpath = ""
            strSQL = "select picpath from lib_ptmember where memberid= :memberid"
            Dim db As New DbExecute
            ' The bound parameter keeps the member ID out of the SQL text.
            picpath = db.GetResult(strSQL, New SQLParam(":memberid", memberid, OracleDbType.Varchar2, 100))

            picpath = "http://" & GetPicParameter() & "/" & picpath
            Dim client As New Net.WebClient

            ' Image.FromStream needs a stream, so the bytes are wrapped in a MemoryStream that is
            ' left open while the image is in use.
            bmp = Image.FromStream(New IO.MemoryStream(client.DownloadData(picpath)))
            Return bmp
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Checks the input for the chosen condition, fetches a DataTable for the current mode and
    ''' rebuilds the grid from it. ID and code conditions read txtKeyword, and the name condition
    ''' reads the two name boxes. Empty input shows a warning and leaves the grid unchanged; an
    ''' empty result clears the grid and shows a not-found message.
    ''' </summary>
    Private Sub Search()

        dgvSearchResult.Refresh()
        dt = New DataTable
        ' s is the KeywordType index; the searches receive s + 1, so a name search, for example,
        ' passes 2.
        Dim s As Integer = cmbCondition.SelectedIndex
        Try
            Select Case s
                Case KeywordType.Idenid, KeywordType.Usercode
                    If txtKeyword.Text = "" Then
                        MessageBox.Show(getMessage("โปรดระบุคำค้น"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Exit Sub
                    End If
                    If searchtype = PTSearch.USER Then
                        ' The active-user checkbox narrows only user searches; member and officer
                        ' searches take no such flag.
                        dt = pt.SearchUser(ChkActiveUser.Checked, cmbCondition.SelectedIndex + 1, Trim(txtKeyword.Text), "")
                    ElseIf searchtype = PTSearch.MEMBER Then

                        dt = PTMember.SearchMember(cmbCondition.SelectedIndex + 1, Trim(txtKeyword.Text), "")
                        ' Adds an empty ucode column to the member result and hides the barcode
                        ' grid column for ID and code lookups.
                        dt.Columns.Add("ucode", GetType(System.String))
                        Me.dgvSearchResult.Columns("uBarcode").Visible = False
                    Else
                        dt = pt.SearchOfficer(cmbCondition.SelectedIndex + 1, Trim(txtKeyword.Text), "")
                    End If
                Case KeywordType.FNameLname 'FNameLname
                    ' Warns only when both name boxes are empty; a first or last name alone is
                    ' enough.
                    If txtSearchFname.Text = "" And txtSearchLname.Text = "" Then
                        MessageBox.Show(getMessage("โปรดระบุคำค้น"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Exit Sub
                    End If
                    If searchtype = PTSearch.USER Then
                        dt = pt.SearchUser(ChkActiveUser.Checked, cmbCondition.SelectedIndex + 1, Trim(txtSearchFname.Text), Trim(txtSearchLname.Text))
                    ElseIf searchtype = PTSearch.MEMBER Then

                        dt = PTMember.SearchMember(cmbCondition.SelectedIndex + 1, Trim(txtSearchFname.Text), Trim(txtSearchLname.Text))
                    Else
                        dt = pt.SearchOfficer(cmbCondition.SelectedIndex + 1, Trim(txtSearchFname.Text), Trim(txtSearchLname.Text))
                    End If
            End Select

            If dt.Rows.Count = 0 Then
                dgvSearchResult.Rows.Clear()
                MessageBox.Show("ไม่พบข้อมูล")
            Else
                dgvSearchResult.Rows.Clear()
                ' Each mode fills a different set of cells. The first cell is a 1-based sequence
                ' number, the second is the user barcode, officer username or member ID, and the
                ' third joins prefix, first name, a space and the last name, so prefix A., first B
                ' and last C give "A.B C". The last value is the mode's userid, officerid or
                ' memberid.
                Select Case searchtype
                    Case PTSearch.USER
                        With dt
                            For i As Integer = 0 To .Rows.Count - 1
                                dgvSearchResult.Rows.Add(New Object() {(i + 1).ToString, .Rows.Item(i).Item("ucode").ToString, .Rows.Item(i).Item("prefixabbnamethai").ToString & .Rows.Item(i).Item("fnamethai").ToString & " " & .Rows.Item(i).Item("lnamethai").ToString, .Rows.Item(i).Item("type").ToString, .Rows.Item(i).Item("division").ToString, .Rows.Item(i).Item("userid").ToString})

                            Next
                        End With
                    Case PTSearch.OFFICER
                        With dt
                            For i As Integer = 0 To .Rows.Count - 1
                                dgvSearchResult.Rows.Add(New Object() {(i + 1).ToString, .Rows.Item(i).Item("username").ToString, .Rows.Item(i).Item("prefixabbnamethai").ToString & .Rows.Item(i).Item("fnamethai").ToString & " " & .Rows.Item(i).Item("lnamethai").ToString, "", "", "", "", .Rows.Item(i).Item("officerid").ToString})
                            Next
                        End With
                    Case PTSearch.MEMBER
                        With dt
                            For i As Integer = 0 To .Rows.Count - 1
                                dgvSearchResult.Rows.Add(New Object() {(i + 1).ToString, .Rows.Item(i).Item("memberid").ToString, .Rows.Item(i).Item("prefixabbnamethai").ToString & .Rows.Item(i).Item("fnamethai").ToString & " " & .Rows.Item(i).Item("lnamethai").ToString, "", "", "", .Rows.Item(i).Item("memberid").ToString})
                            Next
                        End With
                End Select


            End If

        Catch ex As Exception
            ' Any failure in the search or the grid fill is shown as its exception message.
            MessageBox.Show(ex.Message)
        End Try
        ' Clears the default first-row selection so that no row looks chosen until the user picks
        ' one.
        If dgvSearchResult.RowCount > 0 Then
            dgvSearchResult.ClearSelection()
        End If

    End Sub


    ''' <summary>
    ''' Double-clicks on the header have RowIndex -1 and are ignored. A pick stores the mode's IDs,
    ''' resolving the member ID from the officer or user ID, then sets DialogResult to OK, which
    ''' closes the form when it was shown with ShowDialog.
    ''' </summary>
    Private Sub dgvSearchResult_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvSearchResult.CellDoubleClick
        If e.RowIndex < 0 Then Exit Sub
        If searchtype = PTSearch.OFFICER Then
            OfficerID = dgvSearchResult.Item("uOfficerid", e.RowIndex).Value
            MemberID = PTOfficer.getMemberid(OfficerID)

        ElseIf searchtype = PTSearch.MEMBER Then
            MemberID = dgvSearchResult.Item("uMemberid", e.RowIndex).Value
        Else
            Userid = dgvSearchResult.Item("uUserid", e.RowIndex).Value
            MemberID = PTUser.getMemberid(Userid)
            ' From the main form, a user pick also opens FrmPTMember for that member and waits for
            ' it to close before this dialog returns.
            If isMainForm = True Then
                Using f As New FrmPTMember(2, MemberID)
                    f.ShowDialog()
                End Using
            End If
        End If

        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    ''' <summary>
    ''' Runs on the worker thread and queries the suggestion source for the current mode and
    ''' condition, returning it through the ByRef collections. obj1 gets IDs, barcodes or first
    ''' names from column 0; for the name condition, obj2 also gets last names from column 1. Errors
    ''' are shown in a message box and leave obj1 and obj2 as the caller passed them.
    ''' </summary>
    Private Sub Load_AutoComplete(ByVal SearchBy As Integer, ByRef obj1 As AutoCompleteStringCollection, ByRef obj2 As AutoCompleteStringCollection)
        Dim keyword As New AutoCompleteStringCollection
        Dim keywordFname As New AutoCompleteStringCollection
        Dim keywordLname As New AutoCompleteStringCollection
        Dim dt As DataTable
        Dim strSQL As String = ""
        Dim db As New DbExecute
        Try
            Select Case searchtype
                Case PTSearch.USER
                    Select Case SearchBy
                        Case KeywordType.Idenid
                            strSQL = " SELECT m.idenid "
                        Case KeywordType.FNameLname
                            ' nvl turns a missing last name into "-", so the last-name list gets
                            ' one entry per row, like the first-name list.
                            strSQL = " SELECT  m.fnamethai, nvl(m.lnamethai,'-') lnamethai "
                        Case KeywordType.Usercode
                            strSQL = " SELECT u.barcode "
                    End Select
                    ' The FROM and WHERE clauses serve all three user conditions; they keep only
                    ' members with an ID number and order the rows by user priority.
                    strSQL += " FROM lib_ptuser u , lib_ptmember m"
                    strSQL += " WHERE u.memberid = m.memberid and m.idenid is not null "
                    strSQL += " order by u.priority"
                    dt = db.GetRows(strSQL)
                    Select Case SearchBy
                        Case KeywordType.Idenid, KeywordType.Usercode
                            ' row.Field(Of String)(0) reads the first selected column whatever its
                            ' name, so the same projection serves ID numbers and barcodes.
                            Dim itemobjLname = From row In dt Let autoComplete As String = row.Field(Of String)(0) Select autoComplete
                            keyword.AddRange(itemobjLname.ToArray)
                            obj1 = keyword
                        Case KeywordType.FNameLname
                            Dim itemobjFname = From row In dt Let autoComplete As String = row.Field(Of String)(0) Select autoComplete
                            keywordFname.AddRange(itemobjFname.ToArray)
                            Dim itemobjLname = From row In dt Let autoComplete As String = row.Field(Of String)(1) Select autoComplete
                            keywordLname.AddRange(itemobjLname.ToArray)
                            obj1 = keywordFname
                            obj2 = keywordLname
                    End Select

                Case PTSearch.MEMBER
                    Select Case SearchBy
                        Case KeywordType.Idenid
                            ' Member mode queries the member table alone for IDs and names;
                            ' barcodes come from the joined user table, skipping members who have
                            ' none.
                            strSQL = " SELECT idenid FROM lib_ptmember where idenid is not null"
                        Case KeywordType.FNameLname
                            strSQL = " SELECT  fnamethai, nvl(lnamethai,'-') lnamethai FROM lib_ptmember "
                        Case KeywordType.Usercode
                            strSQL = " SELECT u.barcode FROM lib_ptmember m left join lib_ptuser u On m.memberid = u.memberid where u.barcode is not null "
                    End Select
                    dt = db.GetRows(strSQL)
                    Select Case SearchBy
                        Case KeywordType.Idenid, KeywordType.Usercode
                            Dim itemobjLname = From row In dt Let autoComplete As String = row.Field(Of String)(0) Select autoComplete
                            keyword.AddRange(itemobjLname.ToArray)

                            obj1 = keyword
                        Case KeywordType.FNameLname
                            Dim itemobjFname = From row In dt Let autoComplete As String = row.Field(Of String)(0) Select autoComplete
                            keywordFname.AddRange(itemobjFname.ToArray)
                            Dim itemobjLname = From row In dt Let autoComplete As String = row.Field(Of String)(1) Select autoComplete
                            keywordLname.AddRange(itemobjLname.ToArray)

                            obj1 = keywordFname
                            obj2 = keywordLname
                    End Select
                Case PTSearch.OFFICER
                    Select Case SearchBy
                        Case KeywordType.Idenid
                            ' Officer mode joins officers to members, and to users for barcodes,
                            ' so only patrons with an officer record appear.
                            strSQL = " SELECT m.idenid FROM lib_ptofficer o, lib_ptmember m WHERE o.memberid = m.memberid and m.idenid is not null"
                        Case KeywordType.FNameLname
                            strSQL = " SELECT  fnamethai, nvl(lnamethai,'-') lnamethai FROM lib_ptofficer o, lib_ptmember m WHERE o.memberid = m.memberid "
                        Case KeywordType.Usercode
                            strSQL = " SELECT u.barcode FROM lib_ptofficer o, lib_ptmember m , lib_ptuser u WHERE o.memberid = m.memberid and m.memberid = u.memberid and u.barcode is not null "
                    End Select
                    dt = db.GetRows(strSQL)
                    Select Case SearchBy
                        Case KeywordType.Idenid, KeywordType.Usercode
                            Dim itemobjLname = From row In dt Let autoComplete As String = row.Field(Of String)(0) Select autoComplete
                            keyword.AddRange(itemobjLname.ToArray)
                            obj1 = keyword
                        Case KeywordType.FNameLname
                            Dim itemobjFname = From row In dt Let autoComplete As String = row.Field(Of String)(0) Select autoComplete
                            keywordFname.AddRange(itemobjFname.ToArray)
                            Dim itemobjLname = From row In dt Let autoComplete As String = row.Field(Of String)(1) Select autoComplete
                            keywordLname.AddRange(itemobjLname.ToArray)
                            obj1 = keywordFname
                            obj2 = keywordLname
                    End Select
            End Select
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' Index 0 and 2 use the single keyword box and index 1 uses the two name boxes, matching
    ''' KeywordType. The keyword box is cleared so an old ID is not searched under the new
    ''' condition.
    ''' </summary>
    Private Sub cmbCondition_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbCondition.SelectionChangeCommitted
        Select Case cmbCondition.SelectedIndex
            Case 2
                pnlSearchName.Visible = False
                pnlKeyword.Visible = True
            Case 0
                pnlSearchName.Visible = False
                pnlKeyword.Visible = True
            Case 1
                pnlSearchName.Visible = True
                pnlKeyword.Visible = False
        End Select
        txtKeyword.Text = ""
        ' Any running load is cancelled, and the UI thread pumps messages until the worker is
        ' idle, because RunWorkerAsync throws InvalidOperationException while the worker is busy.
        ' Suggestions for the new condition are then loaded.
        If useAutocomplete Then
            If bgwAutocomplete.IsBusy = True Then
                bgwAutocomplete.CancelAsync()
            End If

            ' Wait for the BackgroundWorker to finish.
            Do While bgwAutocomplete.IsBusy
                ' Keep UI messages moving, so the form remains 
                ' responsive during the asynchronous operation.
                Application.DoEvents()

            Loop
            If bgwAutocomplete.IsBusy <> True Then
                ' Start the asynchronous operation.
                bgwAutocomplete.RunWorkerAsync(cmbCondition.SelectedIndex)
            End If

        End If

    End Sub

    ''' <summary>
    ''' Enter in any of the three search boxes runs the search; other keys pass through.
    ''' </summary>
    Private Sub txtSearch_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtKeyword.KeyDown, txtSearchLname.KeyDown, txtSearchFname.KeyDown
        If e.KeyCode = Keys.Enter Then
            Search()
        End If
    End Sub

    ''' <summary>
    ''' Clicking the view column opens the profile for the current row's barcode in a popup anchored
    ''' at the clicked cell. The lambda hides the popup when the profile reports Close.
    ''' </summary>
    Private Sub dgvSearchResult_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvSearchResult.CellClick
        If dgvSearchResult.Columns(e.ColumnIndex).Name = "ColView" Then

            Dim strUcode As String = dgvSearchResult.CurrentRow.Cells("uBarcode").Value.ToString
            Dim myPoint As Point
            myPoint.X = 50
            myPoint.Y = 50
            Dim UcProfile1 As New Patron.UcProfile(strUcode)
            Dim ps As New BelsaVik.PopupPanel(UcProfile1)
            AddHandler UcProfile1.OperationClicked, Sub(oc As Patron.UcProfile.OperationResult)
                                                        If oc = Patron.UcProfile.OperationResult.Close Then
                                                            ps.Hide()
                                                        End If
                                                    End Sub

            ' GetCellDisplayRectangle gives coordinates in the grid's client area; PointToScreen
            ' converts them to the screen coordinates the popup needs.
            Dim r As Rectangle = dgvSearchResult.GetCellDisplayRectangle(e.ColumnIndex, e.RowIndex, False)
            ps.Show(dgvSearchResult.PointToScreen(r.Location), r.Size, PopupPanel.PopupDirection.BottomLeft)
        End If


    End Sub

    ''' <summary>
    ''' The name boxes switch the input language to Thai on focus, so names can be typed directly.
    ''' </summary>
    Private Sub textboxThai_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSearchFname.GotFocus, txtSearchLname.GotFocus
        ChangeKeyBoard("T")
    End Sub
    ''' <summary>
    ''' Any argument other than T or t selects the English layout; KLF_ACTIVATE makes the loaded
    ''' layout the active one.
    ''' </summary>
    Sub ChangeKeyBoard(ByVal PressKey As String)
        Dim iStatus As Integer
        Dim KeyID As String


        If UCase(PressKey) = "T" Then
            KeyID = "0000041e" 'ThaiKeyBoard
            iStatus = LoadKeyboardLayout(KeyID, KLF_ACTIVATE)
        Else
            KeyID = "00000409" 'English (American) keyboard.
            iStatus = LoadKeyboardLayout(KeyID, KLF_ACTIVATE)
        End If
    End Sub

    ''' <summary>
    ''' Digit keys typed on the grid build rowselectedindex into a 1-based row number, and Enter
    ''' then picks that row instead of the current one. For example, typing 1, then 2, then Enter
    ''' picks the twelfth row, index 11. A number outside 1 to RowCount makes Enter do nothing, and
    ''' the typed digits are kept. With no typed digits, Enter picks the current row.
    ''' </summary>
    Private Sub dgvSearchResult_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvSearchResult.KeyDown
        If dgvSearchResult.RowCount > 0 Then
            Dim rowindex As Integer = dgvSearchResult.CurrentRow.Index
            If e.KeyCode = Keys.Enter Then

                If rowselectedindex <> "" Then
                    If CDbl(rowselectedindex) > dgvSearchResult.RowCount OrElse CDbl(rowselectedindex) < 1 Then

                        Exit Sub
                    Else


                        ' Rows(n - 1).Index turns the typed number back into a zero-based index,
                        ' and the buffer is emptied so the next selection starts fresh.
                        rowindex = dgvSearchResult.Rows(CInt(rowselectedindex) - 1).Index
                        rowselectedindex = ""
                    End If

                End If

                ' Stores the same per-mode IDs as the double-click handler; the two paths should
                ' stay in step when either changes.
                If searchtype = PTSearch.USER Then
                    Userid = dgvSearchResult.Item("uUserid", rowindex).Value
                    MemberID = PTUser.getMemberid(Userid)
                    If isMainForm = True Then
                        Using f As New FrmPTMember(2, MemberID)
                            f.ShowDialog()
                        End Using
                    End If
                ElseIf searchtype = PTSearch.OFFICER Then
                    OfficerID = dgvSearchResult.Item("uOfficerid", rowindex).Value
                    MemberID = PTOfficer.getMemberid(OfficerID)

                ElseIf searchtype = PTSearch.MEMBER Then
                    MemberID = dgvSearchResult.Item("uMemberid", rowindex).Value

                End If
                DialogResult = Windows.Forms.DialogResult.OK
            Else
                rowselectedindex &= GetKeyNumericValue(e)
            End If
            ' Tab moves to the next row by sending a Down arrow key, and the key is marked
            ' handled.
            If e.KeyCode = Keys.Tab Then

                SendKeys.Send("{Down}")
                e.Handled = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Maps the top-row and keypad digit keys to 0 through 9 for the typed row number.
    ''' </summary>
    Shared ReadOnly NumericKeys As IDictionary(Of Keys, Integer) = _
    New Dictionary(Of Keys, Integer)() From {{Keys.D0, 0}, {Keys.D1, 1}, {Keys.D2, 2}, {Keys.D3, 3}, _
        {Keys.D4, 4}, {Keys.D5, 5}, {Keys.D6, 6}, {Keys.D7, 7}, {Keys.D8, 8}, {Keys.D9, 9}, _
        {Keys.NumPad0, 0}, {Keys.NumPad1, 1}, {Keys.NumPad2, 2}, {Keys.NumPad3, 3}, _
        {Keys.NumPad4, 4}, {Keys.NumPad5, 5}, {Keys.NumPad6, 6}, {Keys.NumPad7, 7}, _
        {Keys.NumPad8, 8}, {Keys.NumPad9, 9}}
    ''' <summary>
    ''' Digits typed on the grid since the last Enter that used them.
    ''' </summary>
    Private rowselectedindex As String = ""

    ''' <summary>
    ''' Returns the digit for a digit key, or Nothing for any other key.
    ''' </summary>
    Private Function GetKeyNumericValue(ByVal e As KeyEventArgs) As Integer?
        If NumericKeys.ContainsKey(e.KeyCode) Then
            Return NumericKeys(e.KeyCode)
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' Adjusts the visible columns for the mode, then fills the condition list and focuses the
    ''' first-name box. Member and officer modes hide the active-user checkbox because only user
    ''' searches use it.
    ''' </summary>
    Private Sub FrmPTSearch_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Select Case searchtype
            Case PTSearch.MEMBER
                Me.cmbCondition.Items.RemoveAt(2)
                dgvSearchResult.Columns("uBarcode").Visible = True
                dgvSearchResult.Columns("uBarcode").HeaderText = getMessage("เลขที่สมาชิก")
                dgvSearchResult.Columns("Colpttype").Visible = False
                dgvSearchResult.Columns("ColAgency").Visible = False
                ChkActiveUser.Visible = False
            Case PTSearch.OFFICER
                dgvSearchResult.Columns("uOfficerid").Visible = False
                dgvSearchResult.Columns("Colpttype").Visible = False
                dgvSearchResult.Columns("ColAgency").Visible = False
                ChkActiveUser.Visible = False
        End Select

        txtSearchFname.Select()
        load_condition()
    End Sub

    ''' <summary>
    ''' Checking the box starts a fresh suggestion load for the current condition, cancelling and
    ''' waiting out any running load as the condition handler does. Unchecking turns suggestions off
    ''' on all three boxes but keeps the loaded lists. The choice is saved either way, so Refresh
    ''' restores it.
    ''' </summary>
    Private Sub chkAutocomplete_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkAutocomplete.CheckStateChanged
        If chkAutocomplete.Checked = True Then
            useAutocomplete = True
            If bgwAutocomplete.IsBusy = True Then
                bgwAutocomplete.CancelAsync()
            End If

            ' Wait for the BackgroundWorker to finish.
            Do While bgwAutocomplete.IsBusy
                ' Keep UI messages moving, so the form remains 
                ' responsive during the asynchronous operation.
                Application.DoEvents()

            Loop
            If bgwAutocomplete.IsBusy <> True Then
                ' Start the asynchronous operation.
                bgwAutocomplete.RunWorkerAsync(cmbCondition.SelectedIndex)
            End If

        Else
            useAutocomplete = False
            txtKeyword.AutoCompleteMode = AutoCompleteMode.None
            txtSearchFname.AutoCompleteMode = AutoCompleteMode.None
            txtSearchLname.AutoCompleteMode = AutoCompleteMode.None
        End If

        SaveSetting("belsavik3_0", "ptsetting", "searchautocomplete", useAutocomplete.ToString)
    End Sub

    ''' <summary>
    ''' Reruns the search when the current condition has input, by passing a synthetic Enter to the
    ''' key handler, so the grid reflects the new filter. The choice is saved for Refresh to
    ''' restore.
    ''' </summary>
    Private Sub ChkActiveUser_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChkActiveUser.CheckStateChanged
        If (cmbCondition.SelectedIndex = KeywordType.Usercode) And ((txtKeyword.Text.Trim <> "")) Then
            txtSearch_KeyDown(sender, New System.Windows.Forms.KeyEventArgs(Keys.Enter))

        ElseIf (cmbCondition.SelectedIndex = KeywordType.Idenid) And ((txtKeyword.Text.Trim <> "")) Then
            txtSearch_KeyDown(sender, New System.Windows.Forms.KeyEventArgs(Keys.Enter))

        ElseIf (cmbCondition.SelectedIndex = KeywordType.FNameLname) And ((txtSearchFname.Text.Trim <> "") OrElse (txtSearchLname.Text.Trim <> "")) Then
            txtSearch_KeyDown(sender, New System.Windows.Forms.KeyEventArgs(Keys.Enter))

        End If
        SaveSetting("belsavik3_0", "ptsetting", "searchactiveuser", ChkActiveUser.Checked.ToString)
    End Sub

    ''' <summary>
    ''' Runs on a worker thread, so the loading image is set through BeginInvoke on the UI thread
    ''' that owns the control. The result list holds the condition index as a string, then the ID or
    ''' first-name list, then the last-name list; RunWorkerCompleted reads it in that order. A
    ''' cancellation seen at the start, or a failure, yields Nothing, which the completion handler
    ''' ignores.
    ''' </summary>
    Private Sub bgwAutocomplete_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgwAutocomplete.DoWork
        ' Do a time-consuming operation on a separate thread.
        If bgwAutocomplete.CancellationPending Then
            e.Cancel = True
            e.Result = Nothing

        Else


            pbloadautocomplete.BeginInvoke(New MethodInvoker(Sub()
                                                                 pbloadautocomplete.Image = My.Resources.loading1
                                                                 Application.DoEvents()
                                                             End Sub))
            ' e.Argument is cmbCondition.SelectedIndex. It becomes text here and is converted back
            ' to Integer when passed to Load_AutoComplete and by CInt in the completion handler.
            Dim SearchBy = e.Argument.ToString
            Dim obj1, obj2 As New AutoCompleteStringCollection
            Try


                Load_AutoComplete(SearchBy, obj1, obj2)
                Dim result As New List(Of Object)
                result.Add(SearchBy)
                result.Add(obj1)
                result.Add(obj2)
                e.Result = result

            Catch ex As Exception
                e.Result = Nothing
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Runs on the UI thread, so it sets the text boxes directly. Index 0 or 2 feeds txtKeyword
    ''' from obj1, and index 1 feeds the first-name and last-name boxes from obj1 and obj2. Suggest
    ''' mode shows a drop-down list without completing the text inline. Any error here is ignored.
    ''' </summary>
    Private Sub bgwAutocomplete_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgwAutocomplete.RunWorkerCompleted
        Try

            If Not (e.Result Is Nothing) Then
                Dim result As List(Of Object) = e.Result
                Dim obj1 As AutoCompleteStringCollection = result(1)
                Dim obj2 As AutoCompleteStringCollection = result(2)
                Select Case CInt(result(0))
                    Case 0, 2
                        txtKeyword.AutoCompleteCustomSource = obj1
                        txtKeyword.AutoCompleteSource = AutoCompleteSource.CustomSource
                        txtKeyword.AutoCompleteMode = AutoCompleteMode.Suggest
                    Case 1
                        txtSearchFname.AutoCompleteCustomSource = obj1
                        txtSearchFname.AutoCompleteSource = AutoCompleteSource.CustomSource
                        txtSearchFname.AutoCompleteMode = AutoCompleteMode.Suggest
                        txtSearchLname.AutoCompleteCustomSource = obj2
                        txtSearchLname.AutoCompleteSource = AutoCompleteSource.CustomSource
                        txtSearchLname.AutoCompleteMode = AutoCompleteMode.Suggest
                End Select

                pbloadautocomplete.Image = My.Resources.Complete16
                Application.DoEvents()

            End If
        Catch ex As Exception

        End Try


    End Sub
End Class
