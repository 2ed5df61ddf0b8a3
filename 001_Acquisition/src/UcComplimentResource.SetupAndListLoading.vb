' Sets up the compliment-resource control and fills its filter combos and its paged grid.
' Construction collapses the second split panel, picks the first page size and search type, then
' calls Refresh. Refresh reloads the material-type, location and donor combos, swaps in a fresh
' detail control and reruns the query. Query_CMP stores the result table in CMPDT and its count in
' rowCount, and Load_ComplimentItem copies one page of that table into the grid and sets the page
' buttons, so the query must run before any page is shown. Each failure is reported in a message
' box with a code built from formID.
Imports BelsaVik
Imports BelsaVik.Database
Imports BelsaVik.MessageLanguage
Partial Public Class UcComplimentResource
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Forms the middle part of the error codes shown in the message boxes below, as in
    ''' 06.&lt;formID&gt;.3.1 for a failed query.
    ''' </summary>
    Private formID As String = GlobalVar._UcComplimentResource
    Dim objCompliment As New Compliment
    Dim objResource As New Resource
    Dim objVendor As New Vendor
    Dim objSuggestion As New AcqSuggestionClass
    Dim objPolicy As New Policy
    Dim objItem As New AcqMgnItem
    Dim objClass As New AcqClass
    Dim List As New ArrayList
    Dim SGIDList As String = ""
    Dim strSQL As String = ""
    Dim SelectDoner As String = ""
    Dim ACQITEMID As String = ""
    ''' <summary>
    ''' Holds the last query result. Load_ComplimentItem pages through it and also writes the repeat
    ''' text into its rows, so Query_CMP must fill it first.
    ''' </summary>
    Dim CMPDT As New DataTable
    Dim ACQBIBID As String = ""
    Dim memberid As String = ""
    Dim currentKey As String = ""
    Public Sub New()
        InitializeComponent()
        Me.SplitContainer1.Panel2Collapsed = True
        ' Both index choices come before Refresh because Load_ComplimentItem reads the page size
        ' from cmbListNum. With no selected item the page size would be zero, and converting the
        ' resulting page count to an integer would throw.
        cmbListNum.SelectedIndex = 0
        cmbSearchType.SelectedIndex = 0
        Me.Refresh()
    End Sub
    Public Overrides Sub Refresh()
        Load_MaterialType()
        Load_location()
        Load_Doner()
        Try
            If objBook IsNot Nothing Then
                ' The old detail control is removed from the panel and disposed, then a new one
                ' created with "new" is docked in its place. Any exception in this swap is ignored
                ' and the list query still runs.
                Me.pnlDetail.Controls.Clear()
                objBook.Dispose()
            End If
            objBook = New UcCMPBook("new")
            Me.pnlDetail.Size = objBook.Size
            Me.pnlDetail.Controls.Add(objBook)
            objBook.Dock = DockStyle.Fill
        Catch ex As Exception

        End Try
        ' Lists with the status and type fields, both 1 by default, no suggestion id and the
        ' signed-in officer's location, then shows the first page.
        Query_CMP(status, SGType, "", objClass.GetOfficerLocation(Member.Users.UserID))
        Load_ComplimentItem(0)
    End Sub
    Private Sub Load_location()
        Try
            Dim db As New DbExecute
            Dim dtLocation As New DataTable
            strSQL = objPolicy.Location()
            dtLocation = db.GetRows(strSQL)
            ' An empty or missing location list leaves the combo unbound.
            If dtLocation Is Nothing OrElse dtLocation.Rows.Count = 0 Then

            Else
                Dim dr As DataRow
                dr = dtLocation.NewRow
                ' 9999 is the all value that Query_CMP also takes as its default location. The
                ' officer's own location is preselected rather than all.
                dr("LOCATIONID") = "9999"
                dr("LOCATIONNAME") = getMessage(Me.GetType, "[ทั้งหมด]")
                dtLocation.Rows.Add(dr)
                Me.cmblocation.DataSource = dtLocation
                Me.cmblocation.DisplayMember = dtLocation.Columns("LOCATIONNAME").ToString
                Me.cmblocation.ValueMember = dtLocation.Columns("LOCATIONID").ToString
                SelectValue(Me.cmblocation, objClass.GetOfficerLocation(Member.Users.UserID))
            End If
        Catch ex As Exception
            MessageBox.Show("06." & formID & ".1.1" & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub
    Private Sub Load_Doner()
        Try
            Dim dtDoner As New DataTable
            Dim db As New DbExecute
            strSQL = objVendor.QueryDoner("")
            dtDoner = db.GetRows(strSQL)
            ' The "all" row is always appended and selected, so the donor filter starts
            ' unfiltered whether or not any donors came back.
            If dtDoner Is Nothing Then
                ' A missing table is rebuilt with just the two bound columns so the all row can
                ' still be added.
                dtDoner = New DataTable
                dtDoner.Columns.Add("VDID", GetType(String))
                dtDoner.Columns.Add("VDNAME", GetType(String))
            End If
            Dim dr As DataRow
            dr = dtDoner.NewRow
            dr("VDID") = "9999"
            dr("VDNAME") = getMessage(Me.GetType, "[ทั้งหมด]")
            dtDoner.Rows.Add(dr)
            Me.cmbSearchVendor.DataSource = dtDoner
            Me.cmbSearchVendor.DisplayMember = dtDoner.Columns("VDNAME").ToString
            Me.cmbSearchVendor.ValueMember = dtDoner.Columns("VDID").ToString
            SelectValue(Me.cmbSearchVendor, "9999")
        Catch ex As Exception
            MessageBox.Show("06." & formID & ".2.1" & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub
    ''' <summary>
    ''' The location and donor defaults use the same 9999 value that the combos' all rows carry.
    ''' </summary>
    Private Sub Query_CMP(ByVal status As Integer, ByVal cmptype As Integer, ByVal sgid As String, Optional ByVal locationid As String = "9999", Optional ByVal vdid As String = "9999", Optional ByVal searchtype As Integer = 999, Optional ByVal keyword As String = "")
        Try
            CMPDT = objCompliment.QueryCompliment(status, cmptype, sgid, locationid, vdid, searchtype, keyword)
            rowCount = CMPDT.Rows.Count
            ' Adds the column that Load_ComplimentItem fills with the repeat text for each shown
            ' row.
            CMPDT.Columns.Add("repeat", GetType(String))
            If CMPDT Is Nothing OrElse CMPDT.Rows.Count = 0 Then
                rowCount = 0
                grbDgv.Text = getMessage(Me.GetType, "รายการทรัพยากรรอขออภินันทนาการ ({0})", rowCount)
                ' With no rows the title shows (0) and the edit-detail button is disabled.
                tsbEditDetail.Enabled = False
            Else
                grbDgv.Text = getMessage(Me.GetType, "รายการทรัพยากรรอขออภินันทนาการ ({0})", rowCount)
                tsbEditDetail.Enabled = True
            End If
        Catch ex As Exception
            MessageBox.Show("06." & formID & ".3.1" & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub
    Private Sub Load_ComplimentItem(ByVal page As Integer)
        Try
            ' page is zero-based. Example: 25 rows at 10 per page give pageCount 3 from
            ' Math.Ceiling(2.5). Page 2 fails the full-page test, because 10*3-1 = 29 is not below
            ' 25, so the second loop shows rows 20 to 24.
            pageNo = page
            pageRow = CInt(cmbListNum.SelectedItem)
            pageCount = CInt(Math.Ceiling(CDbl(rowCount) / CDbl(pageRow)))
            Dim once As String = ""
            If CMPDT Is Nothing OrElse CMPDT.Rows.Count = 0 Then
                dgvSuggestion.Rows.Clear()
            Else
                dgvSuggestion.Rows.Clear()
                Dim dtSuggest As DataTable = CMPDT
                If pageRow * (pageNo + 1) - 1 < rowCount Then
                    For i As Integer = pageRow * pageNo To pageRow * (pageNo + 1) - 1
                        ' SGREPEATFLAG 0 or 1 becomes the not-repeated or repeated text. Any other
                        ' value leaves the repeat cell as it was.
                        If dtSuggest.Rows(i)("SGREPEATFLAG").ToString = "0" Then
                            dtSuggest.Rows(i)("repeat") = getMessage(Me.GetType, "ไม่ซ้ำ")
                        ElseIf dtSuggest.Rows(i)("SGREPEATFLAG").ToString = "1" Then
                            dtSuggest.Rows(i)("repeat") = getMessage(Me.GetType, "ซ้ำ")
                        End If
                        ' The cells are an unchecked check value, the 1-based running number
                        ' across all pages, then the row's fields in grid column order.
                        dgvSuggestion.Rows.Add(CStr(False), (i + 1).ToString, dtSuggest.Rows(i)("PRIONAME").ToString, "", dtSuggest.Rows(i)("sgid").ToString, dtSuggest.Rows(i)("complete"), dtSuggest.Rows(i)("repeat").ToString, dtSuggest.Rows(i)("ToolTip").ToString, dtSuggest.Rows(i)("CompleteComment").ToString, dtSuggest.Rows(i)("itemTitle").ToString, dtSuggest.Rows(i)("sgISBN").ToString, dtSuggest.Rows(i)("VDNAME").ToString, dtSuggest.Rows(i)("sgyear").ToString, dtSuggest.Rows(i)("sgedition").ToString, dtSuggest.Rows(i)("vdid").ToString, dtSuggest.Rows(i)("sgquantity").ToString, dtSuggest.Rows(i)("usersuggest").ToString)
                    Next
                Else
                    For i As Integer = pageRow * pageNo To rowCount - 1
                        If dtSuggest.Rows(i)("SGREPEATFLAG").ToString = "0" Then
                            dtSuggest.Rows(i)("repeat") = getMessage(Me.GetType, "ไม่ซ้ำ")
                        ElseIf dtSuggest.Rows(i)("SGREPEATFLAG").ToString = "1" Then
                            dtSuggest.Rows(i)("repeat") = getMessage(Me.GetType, "ซ้ำ")
                        End If
                        dgvSuggestion.Rows.Add(CStr(False), (i + 1).ToString, dtSuggest.Rows(i)("PRIONAME").ToString, "", dtSuggest.Rows(i)("sgid").ToString, dtSuggest.Rows(i)("complete"), dtSuggest.Rows(i)("repeat").ToString, dtSuggest.Rows(i)("ToolTip").ToString, dtSuggest.Rows(i)("CompleteComment").ToString, dtSuggest.Rows(i)("itemTitle").ToString, dtSuggest.Rows(i)("sgISBN").ToString, dtSuggest.Rows(i)("VDNAME").ToString, dtSuggest.Rows(i)("sgyear").ToString, dtSuggest.Rows(i)("sgedition").ToString, dtSuggest.Rows(i)("vdid").ToString, dtSuggest.Rows(i)("sgquantity").ToString, dtSuggest.Rows(i)("usersuggest").ToString)
                    Next
                End If
                ' Only drops the local name; CMPDT still holds the table with its filled repeat
                ' cells.
                dtSuggest = Nothing
                ' Mono raised SelectionChanged before the rows' values were set: the current row's gift is read now.
                dgvSuggestion_SelectionChanged(Nothing, EventArgs.Empty)
            End If
            Me.lblAllpage.Text = "/" & CStr(pageCount)
            ' txtPage always shows the 1-based page and is editable only when there is more than
            ' one page. With no rows the label reads /0 while the box shows 1.
            If pageCount > 1 Then
                Me.txtPage.Text = CStr(pageNo + 1)
                Me.txtPage.Enabled = True
            Else
                Me.txtPage.Text = CStr(pageNo + 1)
                Me.txtPage.Enabled = False
            End If
            If pageNo = 0 Then
                btnFirst.Enabled = False
                btnPrev.Enabled = False
            Else
                btnFirst.Enabled = True
                btnPrev.Enabled = True
            End If
            ' Next and Last stay on while rows remain past this page. At 25 rows and 10 per page,
            ' page 1 gives 20 < 25, so they are on, and page 2 gives 30, so they are off.
            If pageRow * (pageNo + 1) < rowCount Then
                btnLast.Enabled = True
                btnNext.Enabled = True
            Else
                btnLast.Enabled = False
                btnNext.Enabled = False
            End If
        Catch ex As Exception
            MessageBox.Show("06." & formID & ".4.1" & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub
    Private Sub Load_MaterialType()
        Try
            Dim dtMatType As New DataTable
            dtMatType = objResource.MatType()
            ' An empty material-type table leaves the combo unbound; otherwise the first type is
            ' selected.
            If dtMatType.Rows.Count > 0 Then
                Me.cmbMatType.DataSource = dtMatType
                Me.cmbMatType.DisplayMember = dtMatType.Columns("MATTYPENAME").ToString
                Me.cmbMatType.ValueMember = dtMatType.Columns("MATTYPEID").ToString
                Me.cmbMatType.SelectedIndex = 0
            End If
        Catch ex As Exception
            MessageBox.Show("06." & formID & ".5.1" & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub
    Dim ModeSearch As Boolean = False
    Dim editmode As Boolean = False
    Dim curQTY As Integer = 0
    ''' <summary>
    ''' status and SGType are the filters Refresh passes to Query_CMP.
    ''' </summary>
    Dim status As Integer = 1
    Dim SGType As Integer = 1
End Class
