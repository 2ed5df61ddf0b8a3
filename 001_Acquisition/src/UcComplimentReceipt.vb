' A Windows Forms user control that lists compliment letters from lib_acqcmpdoc, pages through
' them in a grid, and shows the selected letter's text and its resource items. Refresh fills the
' location and vendor filter lists and then loads the first page of letters. Selecting a grid row
' loads that letter's fields and item rows and decides whether a response can be recorded. Shared
' fields carry state between handlers: CMPID and resourceDT hold the current letter and its items,
' and the paging fields plus searchMode let the paging buttons repeat the last query. Response,
' print and email first require a checked row, then open a dialog.
Imports BelsaVik
Imports BelsaVik.MessageLanguage
Imports BelsaVik.Database
Imports System.Text.RegularExpressions
Imports BelsaVik.Member

Public Class UcComplimentReceipt

#Region "Report..."
    ''' <summary>
    ''' Forms the second part of the error code "06.formID.n.1" shown by every catch block here;
    ''' each loader uses its own n from 1 to 5, so a reported code points to the failing method.
    ''' </summary>
    Private formID As Integer = GlobalVar._UcComplimentReceipt
    '///////////////////////////////////////////////////////////////
    Dim strSQL As String = ""
    ''' <summary>
    ''' Paging state written by Load_CMPDocument and read by the paging handlers; pageNo is
    ''' zero-based, pageRow is the page size taken from cmbListNum, and rowCount is the size of the
    ''' full result before slicing.
    ''' </summary>
    Dim pageRow, pageCount, rowCount, pageNo As Integer
    ''' <summary>
    ''' Item rows of the letter last passed to Load_Detail; btnResponse_Click hands this table to
    ''' the response dialog.
    ''' </summary>
    Dim resourceDT As New DataTable
    Dim objClass As New AcqClass
    ''' <summary>
    ''' Id of the grid's current row, set on selection change and passed to the response, print and
    ''' email dialogs.
    ''' </summary>
    Dim CMPID As String = ""
    Dim objResource As New Resource
    Dim objCompliment As New Compliment
    Dim objPolicy As New Policy
    Dim objDoc As New AcqDocumentClass
    ''' <summary>
    ''' Rebuilt on each Select_CMPIDList call; the handlers here only test its count to ensure at
    ''' least one row is checked.
    ''' </summary>
    Dim CMPIDList As New ArrayList
    ''' <summary>
    ''' Remembers whether the last list load was a search, so the First, Prev, Next, Last and page
    ''' box handlers rerun the same kind of query.
    ''' </summary>
    Dim searchMode As Boolean = False

#End Region

#Region "Initial..."
    ''' <summary>
    ''' cmbListNum must have a selection before Refresh, because Load_CMPDocument reads its
    ''' SelectedItem as the page size. Setting the index can raise SelectedIndexChanged, but that
    ''' handler does nothing while the grid is empty.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        cmbListNum.SelectedIndex = 0
        SplitContainer1.Panel2Collapsed = True
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' The filter lists are filled before the letter list. The initial load passes search False, so
    ''' the list query does not read the combo selections.
    ''' </summary>
    Public Overrides Sub Refresh()
        Load_location()
        Load_Doner()
        Load_CMPDocument(0, False)

    End Sub

    ''' <summary>
    ''' Fills the location filter and appends an extra row with id "9999" as the "all" entry;
    ''' Load_CMPDocument skips the location condition when that id is selected. If the query returns
    ''' no rows, the combo is left unbound.
    ''' </summary>
    Private Sub Load_location()
        Try
            Dim db As New BelsaVik.Database.DbExecute
            Dim dt As New DataTable
            Dim row As DataRow
            strSQL = objPolicy.Location()
            dt = db.GetRows(strSQL)
            If dt Is Nothing OrElse dt.Rows.Count = 0 Then
            Else
                row = dt.NewRow
                row("LOCATIONID") = "9999"
                row("LOCATIONNAME") = getMessage(Me.[GetType](), "[ทั้งหมด]")
                dt.Rows.Add(row)
                cmblocation.DataSource = dt
                cmblocation.DisplayMember = (dt.Columns("LOCATIONNAME").ToString())
                cmblocation.ValueMember = (dt.Columns("LOCATIONID").ToString())

                ' Preselects the location assigned to the logged-in officer, so a search filters
                ' by that location unless the user changes it.
                SelectValue(cmblocation, objClass.GetOfficerLocation(Member.Users.UserID))
            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 1, 1) + vbCrLf + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the vendor filter with the distinct vendors that appear on letters having items. Both
    ''' culture branches run the same query except for the nvl order, which picks the name in the
    ''' preferred language and falls back to the other one.
    ''' </summary>
    Private Sub Load_Doner()
        Try
            Dim dt As New DataTable
            Dim db As New BelsaVik.Database.DbExecute
            Dim rowVD As DataRow

            If LocalSettings.Default.SysCulture.ToString() = "en" Then

                strSQL = "SELECT distinct v.vdid,nvl(v.vdnameeng,v.vdnameth) as vdname"
                strSQL += " FROM lib_acqcmpdoc d,"
                strSQL += " lib_acqcmpresource i,"
                strSQL += " lib_acqcmpitem ci,lib_acqvendor v,lib_ptmember pt"
                strSQL += " WHERE(i.sgid = ci.acqitemid)"
                strSQL += " AND d.cmpid       = ci.cmpid"
                strSQL += " and d.vdid = v.vdid"
                strSQL += " and d.officerid = pt.memberid"

            Else

                strSQL = "SELECT distinct v.vdid,nvl(v.vdnameth,v.vdnameeng) as vdname"
                strSQL += " FROM lib_acqcmpdoc d,"
                strSQL += " lib_acqcmpresource i,"
                strSQL += " lib_acqcmpitem ci,lib_acqvendor v,lib_ptmember pt"
                strSQL += " WHERE(i.sgid = ci.acqitemid)"
                strSQL += " AND d.cmpid       = ci.cmpid"
                strSQL += " and d.vdid = v.vdid"
                strSQL += " and d.officerid = pt.memberid"

            End If
            dt = db.GetRows(strSQL)
            ' On a null result, a two-column table is built so that the "9999" entry can still be
            ' added and the combo stays bound. Both branches then add that entry and select it, so
            ' the vendor filter starts with no restriction.
            If dt Is Nothing OrElse dt.Rows.Count = 0 Then
                If dt Is Nothing Then
                    dt = New DataTable
                    dt.Columns.Add("VDID", GetType(String))
                    dt.Columns.Add("VDNAME", GetType(String))
                End If
                rowVD = dt.NewRow
                rowVD("VDID") = "9999"
                rowVD("VDNAME") = getMessage(Me.[GetType](), "[ทั้งหมด]")
                dt.Rows.Add(rowVD)
                cmbSearchVendor.DataSource = dt
                cmbSearchVendor.DisplayMember = (dt.Columns("VDNAME").ToString())
                cmbSearchVendor.ValueMember = (dt.Columns("VDID").ToString())

                SelectValue(cmbSearchVendor, "9999")
            Else
                rowVD = dt.NewRow
                rowVD("VDID") = "9999"
                rowVD("VDNAME") = getMessage(Me.[GetType](), "[ทั้งหมด]")
                dt.Rows.Add(rowVD)
                cmbSearchVendor.DataSource = dt
                cmbSearchVendor.DisplayMember = (dt.Columns("VDNAME").ToString())
                cmbSearchVendor.ValueMember = (dt.Columns("VDID").ToString())

                SelectValue(cmbSearchVendor, "9999")
            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 2, 1) + vbCrLf + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

    End Sub
#End Region

#Region "Load Data..."
    ''' <summary>
    ''' Copies one letter's stored text into the editable fields. CLng throws on a non-numeric id,
    ''' and the catch then reports code 3. If no row matches, the fields keep the previous letter's
    ''' text.
    ''' </summary>
    Private Sub Load_Document(ByVal cmpid As String)
        Dim db As New BelsaVik.Database.DbExecute
        Dim dt As New DataTable
        Try
            strSQL = "select * from lib_acqcmpdoc where cmpid=" & CLng(cmpid) & ""
            dt = db.GetRows(strSQL)
            If dt Is Nothing OrElse dt.Rows.Count = 0 Then
            Else
                With dt
                    txtDocNo.Text = .Rows(0)("CMPNO").ToString
                    txtSendDoc.Text = .Rows(0)("SENDDOCNO").ToString
                    ' Every tag-like span "<...>" becomes a line break, so "Dear<br/>Sir" shows as
                    ' two lines.
                    txtSubject.Text = System.Text.RegularExpressions.Regex.Replace(.Rows(0)("CMPSUBJECT").ToString, "<[^>]*>", vbCrLf)
                    ' For the body, only "<br>" becomes a line break and "<tab>" becomes a tab;
                    ' the inner Replace runs first, and any other tag stays as typed.
                    txtBody.Text = System.Text.RegularExpressions.Regex.Replace(Regex.Replace(.Rows(0)("CMPBODY").ToString, "<br>", vbCrLf), "<tab>", vbTab)
                    txtTo.Text = (Regex.Replace(.Rows(0)("CMPTO").ToString, "<[^>]*>", vbCrLf))
                    txtFooter.Text = (Regex.Replace(.Rows(0)("CMPFOOTER").ToString, "<[^>]*>", vbCrLf))
                    txtPatron.Text = (Regex.Replace(.Rows(0)("CMPPATRON").ToString, "<[^>]*>", vbCrLf))
                    txtPosition.Text = (Regex.Replace(.Rows(0)("CMPPOSITION").ToString, "<[^>]*>", vbCrLf))
                End With

                dt = Nothing
            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 3, 1) + vbCrLf + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Builds a query for all matching letters, fetches every row, and then adds only the requested
    ''' page's slice to the grid, so paging happens in memory. page is zero-based. When search is
    ''' True, the query applies the location, vendor, id and status filters.
    ''' </summary>
    Private Sub Load_CMPDocument(ByVal page As Integer, ByVal search As Boolean)
        Try
            Dim db As New BelsaVik.Database.DbExecute
            Dim dt As New DataTable

            If search Then
                If LocalSettings.Default.SysCulture.ToString() = "en" Then

                    strSQL = "SELECT distinct d.*,nvl(v.vdnameeng,v.vdnameth) as vdname"
                    strSQL += " FROM lib_acqcmpdoc d,"
                    strSQL += " lib_acqcmpresource i,"
                    strSQL += " lib_acqcmpitem ci,lib_acqvendor v"
                    strSQL += " WHERE(i.sgid = ci.acqitemid)"
                    strSQL += " AND d.cmpid       = ci.cmpid"
                    strSQL += " and d.vdid = v.vdid"
                    ' The subquery keeps only letters whose officerid exists in lib_ptofficer.
                    strSQL += " and d.officerid = (select o.officerid from lib_ptofficer o where d.officerid=o.officerid)"

                    ' The "9999" sentinel added by Load_location means no location condition is
                    ' applied.
                    If cmblocation.SelectedValue.ToString <> "9999" Then
                        strSQL += " and i.locationid=" & CLng(cmblocation.SelectedValue)
                    End If


                    If cmbSearchVendor.SelectedValue.ToString <> "9999" Then
                        strSQL += " and d.vdid=" & CLng(cmbSearchVendor.SelectedValue)
                    End If

                    If txtSearch.Text <> "" Then
                        ' The typed text goes through ReTextToInsert and then CLng. Non-numeric
                        ' input throws, and the catch reports code 4 while leaving the grid
                        ' unchanged.
                        strSQL += " and d.CMPID=" & CLng(objClass.ReTextToInsert(txtSearch.Text))
                    End If

                    ' rdbREC limits the search to letters with flag 3; otherwise flags 1 to 3 are
                    ' included.
                    If rdbREC.Checked = True Then
                        strSQL += " and d.sendflag=3"
                    Else
                        strSQL += " and d.sendflag in (1,2,3)"
                    End If
                    strSQL += " order by d.cmpid"

                Else

                    strSQL = "SELECT distinct d.*,nvl(v.vdnameth,v.vdnameeng) as vdname"
                    strSQL += " FROM lib_acqcmpdoc d,"
                    strSQL += " lib_acqcmpresource i,"
                    strSQL += " lib_acqcmpitem ci,lib_acqvendor v"
                    strSQL += " WHERE(i.sgid = ci.acqitemid)"
                    strSQL += " AND d.cmpid       = ci.cmpid"
                    strSQL += " and d.vdid = v.vdid"
                    strSQL += " and d.officerid = (select o.officerid from lib_ptofficer o where d.officerid=o.officerid)"

                    If cmblocation.SelectedValue.ToString <> "9999" Then
                        strSQL += " and i.locationid=" & CLng(cmblocation.SelectedValue)
                    End If

                    If cmbSearchVendor.SelectedValue.ToString <> "9999" Then
                        strSQL += " and d.vdid=" & CLng(cmbSearchVendor.SelectedValue)
                    End If

                    If txtSearch.Text <> "" Then
                        strSQL += " and d.CMPID=" & CLng(objClass.ReTextToInsert(txtSearch.Text))
                    End If

                    If rdbREC.Checked = True Then
                        strSQL += " and d.sendflag=3"
                    Else
                        strSQL += " and d.sendflag in (1,2,3)"
                    End If
                    strSQL += " order by d.cmpid"
                End If

            Else

                If LocalSettings.Default.SysCulture.ToString() = "en" Then

                    strSQL = "SELECT distinct d.*,nvl(v.vdnameeng,v.vdnameth) as vdname"
                    strSQL += " FROM lib_acqcmpdoc d,"
                    strSQL += " lib_acqcmpresource i,"
                    strSQL += " lib_acqcmpitem ci,lib_acqvendor v"
                    strSQL += " WHERE(i.sgid = ci.acqitemid)"
                    strSQL += " AND d.cmpid       = ci.cmpid"
                    strSQL += " and d.vdid = v.vdid"
                    strSQL += " and d.officerid = (select o.officerid from lib_ptofficer o where d.officerid=o.officerid)"
                    ' Without search, only letters with sendflag 1 are listed. Every reload that
                    ' passes search False shows this set, including the reloads from refresh,
                    ' the response dialog, and paging when the last load was not a search.
                    strSQL += " and d.sendflag=1"
                    strSQL += " order by d.cmpid"
                Else
                    strSQL = "SELECT distinct d.*,nvl(v.vdnameth,v.vdnameeng) as vdname"
                    strSQL += " FROM lib_acqcmpdoc d,"
                    strSQL += " lib_acqcmpresource i,"
                    strSQL += " lib_acqcmpitem ci,lib_acqvendor v"
                    strSQL += " WHERE(i.sgid = ci.acqitemid)"
                    strSQL += " AND d.cmpid       = ci.cmpid"
                    strSQL += " and d.vdid = v.vdid"
                    strSQL += " and d.officerid = (select o.officerid from lib_ptofficer o where d.officerid=o.officerid)"
                    strSQL += " and d.sendflag=1"
                    strSQL += " order by d.cmpid"
                End If

            End If

            ' searchMode is saved before the fetch, so it is updated even when the query returns
            ' nothing or fails afterwards.
            searchMode = search
            dt = db.GetRows(strSQL)
            ' On an empty result, both grids are cleared and the fields are locked. rowCount,
            ' pageNo and pageCount keep their earlier values, and the label and buttons below are
            ' set from them.
            If dt Is Nothing OrElse dt.Rows.Count = 0 Then
                dgvCMPDocument.Rows.Clear()
                dgvCMPResource.Rows.Clear()
                ClearControl()

            Else
                rowCount = dt.Rows.Count
                pageNo = page
                pageRow = CInt(cmbListNum.SelectedItem)
                ' Math.Ceiling rounds up to a whole page: 23 rows with 10 per page give 2.3, which
                ' rounds to 3 pages.
                pageCount = Math.Ceiling(rowCount / pageRow)

                dgvCMPDocument.Rows.Clear()
                ' Adds a column to the fetched table to hold the display text for each row's
                ' sendflag.
                dt.Columns.Add("status", GetType(String))
                With dt
                    ' Decides whether this page is full: its last index is pageRow*(pageNo+1)-1.
                    ' With 10 per page and 23 rows, page 1 ends at 19, which is less than 23, so
                    ' rows 10 to 19 are shown. Page 2 would end at 29, so the else branch shows
                    ' rows 20 to 22.
                    If (pageRow * (pageNo + 1) - 1) < rowCount Then 'Not last row
                        For i As Integer = (pageRow * pageNo) To (pageRow * (pageNo + 1)) - 1
                            ' Flags 1, 2 and 3 each get their own status text; any other value
                            ' leaves the status empty.
                            If .Rows(i)("sendflag").ToString = "1" Then
                                .Rows(i)("status") = "ส่งออก"
                            End If
                            If .Rows(i)("sendflag").ToString = "2" Then
                                .Rows(i)("status") = "ไม่ส่งออก"
                            End If
                            If .Rows(i)("sendflag").ToString = "3" Then
                                .Rows(i)("status") = "บันทึกผลการตอบรับแล้ว"
                            End If
                            ' Cell order must match the grid's column order: unchecked box,
                            ' running number i+1 (page 2 starts at 11 with 10 per page), id, send
                            ' number, vendor, date, officer name, vdid, flag and status. Other
                            ' handlers read ColCMPID and Colsendflag by name.
                            dgvCMPDocument.Rows.Add(CStr(False), (i + 1).ToString, _
                                                    .Rows(i)("cmpid").ToString, _
                                                    .Rows(i)("SENDDOCNO").ToString, .Rows(i)("VDNAME").ToString, objClass.ConvertShortDate(.Rows(i)("createdate").ToString), _
                                                    objClass.GetUserNameByOfficerid(.Rows(i)("officerid").ToString), _
                                                    .Rows(i)("vdid").ToString, .Rows(i)("sendflag").ToString, _
                                                    .Rows(i)("status").ToString)
                        Next
                    Else    'Last row
                        ' Same row mapping as the full-page loop, but it stops at the last row of
                        ' the result. A page number past the end gives an empty range and an empty
                        ' grid.
                        For i As Integer = (pageRow * pageNo) To rowCount - 1
                            If .Rows(i)("sendflag").ToString = "1" Then
                                .Rows(i)("status") = "ส่งออก"
                            End If
                            If .Rows(i)("sendflag").ToString = "2" Then
                                .Rows(i)("status") = "ไม่ส่งออก"
                            End If
                            If .Rows(i)("sendflag").ToString = "3" Then
                                .Rows(i)("status") = "บันทึกผลการตอบรับแล้ว"
                            End If
                            dgvCMPDocument.Rows.Add(CStr(False), (i + 1).ToString, _
                                                    .Rows(i)("cmpid").ToString, _
                                                    .Rows(i)("SENDDOCNO").ToString, .Rows(i)("VDNAME").ToString, objClass.ConvertShortDate(.Rows(i)("createdate").ToString), _
                                                    objClass.GetUserNameByOfficerid(.Rows(i)("officerid").ToString), _
                                                    .Rows(i)("vdid").ToString, .Rows(i)("sendflag").ToString, _
                                                    .Rows(i)("status").ToString)
                        Next
                    End If
                End With

            End If
            lblAllpage.Text = "/" & CStr(pageCount)

            ' The page box always shows the one-based page number, but it can be edited only when
            ' there is more than one page.
            If pageCount > 1 Then
                txtPage.Text = CStr(pageNo + 1)
                txtPage.Enabled = True
            Else
                txtPage.Text = CStr(pageNo + 1)
                txtPage.Enabled = False
            End If

            ' First and Prev are disabled on page 0, so btnPrev_Click never makes pageNo negative.
            If pageNo = 0 Then
                btnFirst.Enabled = False
                btnPrev.Enabled = False
            Else
                btnFirst.Enabled = True
                btnPrev.Enabled = True
            End If
            ' Next and Last stay enabled while rows remain after this page: with 23 rows and 10
            ' per page, page 1 gives 20 < 23, which enables them, and page 2 gives 30, which
            ' disables them.
            If pageRow * (pageNo + 1) < rowCount Then
                btnLast.Enabled = True
                btnNext.Enabled = True
            Else
                btnLast.Enabled = False
                btnNext.Enabled = False
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 4, 1) + vbCrLf + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Loads one letter's items into the lower grid. It joins the letter to its items through
    ''' lib_acqcmpitem, takes the publisher from the item's own vendor, and builds the item title as
    ''' "title/author". The Thai vendor name is preferred whatever the culture setting.
    ''' </summary>
    Private Sub Load_Detail(ByVal cmpid As String)
        Dim db As New BelsaVik.Database.DbExecute
        Try
            strSQL = "SELECT i.sgtitle || '/' || i.sgauthor as itemtitle,i.*,d.*"
            strSQL += " , NVL(v.VDNAMETH,v.VDNAMEENG) AS publisher"
            strSQL += " FROM lib_acqcmpdoc d,"
            strSQL += " lib_acqcmpresource i,"
            strSQL += " lib_acqcmpitem ci,lib_acqvendor v"
            strSQL += " WHERE d.cmpid = " & CLng(cmpid)
            strSQL += " and d.cmpid = ci.cmpid"
            strSQL += " AND i.sgid = ci.acqitemid"
            strSQL += " and i.vdid=v.vdid"
            strSQL += " order by  itemtitle"

            ' resourceDT is replaced here, not appended to, so it always describes the letter last
            ' selected.
            resourceDT = db.GetRows(strSQL)
            If resourceDT Is Nothing OrElse resourceDT.Rows.Count = 0 Then
                dgvCMPResource.Rows.Clear()
            Else
                dgvCMPResource.Rows.Clear()
                For i As Integer = 0 To resourceDT.Rows.Count - 1
                    dgvCMPResource.Rows.Add((i + 1).ToString,
                                     resourceDT.Rows(i)("sgid").ToString,
                                     resourceDT.Rows(i)("itemTitle").ToString,
                                     resourceDT.Rows(i)("sgisbn").ToString,
                                     resourceDT.Rows(i)("publisher").ToString,
                                     resourceDT.Rows(i)("sgyear").ToString,
                                     resourceDT.Rows(i)("sgedition").ToString,
                                     resourceDT.Rows(i)("sgquantity").ToString)
                Next
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 5, 1) + vbCrLf + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub


#End Region


#Region "Function..."
    ''' <summary>
    ''' Leaves the text in place and only locks the seven letter fields with a flat, greyed look.
    ''' tsbEditD_Click reverses the same three properties, so a field added to one method must also
    ''' be added to the other.
    ''' </summary>
    Private Sub ClearControl()
        txtDocNo.ReadOnly = True
        txtSubject.ReadOnly = True
        txtTo.ReadOnly = True
        txtBody.ReadOnly = True
        txtFooter.ReadOnly = True
        txtPatron.ReadOnly = True
        txtPosition.ReadOnly = True

        txtDocNo.BackColor = SystemColors.Control
        txtSubject.BackColor = SystemColors.Control
        txtTo.BackColor = SystemColors.Control
        txtBody.BackColor = SystemColors.Control
        txtFooter.BackColor = SystemColors.Control
        txtPatron.BackColor = SystemColors.Control
        txtPosition.BackColor = SystemColors.Control

        txtDocNo.BorderStyle = BorderStyle.FixedSingle
        txtSubject.BorderStyle = BorderStyle.FixedSingle
        txtTo.BorderStyle = BorderStyle.FixedSingle
        txtBody.BorderStyle = BorderStyle.FixedSingle
        txtFooter.BorderStyle = BorderStyle.FixedSingle
        txtPatron.BorderStyle = BorderStyle.FixedSingle
        txtPosition.BorderStyle = BorderStyle.FixedSingle
    End Sub

    ''' <summary>
    ''' Unlocks the seven letter fields for editing, the exact reverse of ClearControl.
    ''' </summary>
    Private Sub tsbEditD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbEditD.Click
        txtDocNo.ReadOnly = False
        txtSubject.ReadOnly = False
        txtTo.ReadOnly = False
        txtBody.ReadOnly = False
        txtFooter.ReadOnly = False
        txtPatron.ReadOnly = False
        txtPosition.ReadOnly = False

        txtDocNo.BackColor = SystemColors.Window
        txtSubject.BackColor = SystemColors.Window
        txtTo.BackColor = SystemColors.Window
        txtBody.BackColor = SystemColors.Window
        txtFooter.BackColor = SystemColors.Window
        txtPatron.BackColor = SystemColors.Window
        txtPosition.BackColor = SystemColors.Window

        txtDocNo.BorderStyle = BorderStyle.Fixed3D
        txtSubject.BorderStyle = BorderStyle.Fixed3D
        txtTo.BorderStyle = BorderStyle.Fixed3D
        txtBody.BorderStyle = BorderStyle.Fixed3D
        txtFooter.BorderStyle = BorderStyle.Fixed3D
        txtPatron.BorderStyle = BorderStyle.Fixed3D
        txtPosition.BorderStyle = BorderStyle.Fixed3D
    End Sub

    Private Sub tsbclear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbclear.Click
        ClearControl()
    End Sub

    ''' <summary>
    ''' Cell 0 is the check column. Rows.Add stores the string "False" there and the click handler
    ''' stores a Boolean, and CType converts both to Boolean.
    ''' </summary>
    Private Sub Select_CMPIDList()
        CMPIDList = New ArrayList
        For Each row As DataGridViewRow In dgvCMPDocument.Rows
            If CType(row.Cells(0).Value, Boolean) = True Then 'Checked Select Item Record
                CMPIDList.Add(row.Cells("ColCMPID").Value.ToString)
            End If
        Next
    End Sub

#End Region


    ''' <summary>
    ''' The checked-row test only gates the action; the dialog receives CMPID and resourceDT, which
    ''' belong to the grid's current row. On OK, the list reloads at page 0 without search.
    ''' </summary>
    Private Sub btnResponse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnResponse.Click
        If dgvCMPDocument.RowCount = 0 Then Exit Sub

        Select_CMPIDList()

        If CMPIDList.Count = 0 Then
            MessageBox.Show(BelsaVik.MessageLanguage.getMessage(Me.GetType(), "เลือกรายการที่ต้องการบันทึกผลการตอบรับ"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        Dim prob As New DlgComplimentResponse(CMPID, resourceDT)
        If prob.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Load_CMPDocument(0, False)
        End If
    End Sub

    ''' <summary>
    ''' Runs on every selection change, including those caused by the grid filling or clearing. Any
    ''' exception, such as CurrentRow being Nothing, is ignored. A response can be recorded only for
    ''' rows whose flag is not 2 or 3.
    ''' </summary>
    Private Sub dgvQuotationDocument_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvCMPDocument.SelectionChanged
        Try
            CMPID = dgvCMPDocument.CurrentRow.Cells("ColCMPID").Value.ToString
            Load_Document(CMPID)
            Load_Detail(CMPID)
            If dgvCMPDocument.CurrentRow.Cells("Colsendflag").Value.ToString = "2" Then
                btnResponse.Enabled = False
            ElseIf dgvCMPDocument.CurrentRow.Cells("Colsendflag").Value.ToString = "3" Then
                btnResponse.Enabled = False
            Else
                btnResponse.Enabled = True
            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Toggles the lower detail panel and switches the label's icon to match the new state.
    ''' </summary>
    Private Sub lblSplit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblSplit.Click
        Try
            Me.Cursor = Cursors.WaitCursor

            If SplitContainer1.Panel2Collapsed = False Then
                SplitContainer1.Panel2Collapsed = True
                lblSplit.ImageIndex = 1
            Else
                SplitContainer1.Panel2Collapsed = False
                lblSplit.ImageIndex = 0
            End If
            Me.Cursor = Cursors.Default
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' All checks are cleared first, so the toggle always sets the current row to True, and a click
    ''' leaves exactly that row checked.
    ''' </summary>
    Private Sub dgvCMPDocument_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvCMPDocument.Click
        If dgvCMPDocument.RowCount > 0 Then
            For row As Integer = 0 To dgvCMPDocument.RowCount - 1
                dgvCMPDocument.Rows(row).Cells("ColCheck").Value = False
            Next

            If CType(dgvCMPDocument.CurrentRow.Cells("ColCheck").Value, Boolean) = True Then
                dgvCMPDocument.CurrentRow.Cells("ColCheck").Value = False
            Else
                dgvCMPDocument.CurrentRow.Cells("ColCheck").Value = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shows or hides the search filter panel; it does not run a query.
    ''' </summary>
    Private Sub tsbSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSearch.Click
        If pnCondition1.Visible = False Then
            pnCondition1.Visible = True
        Else
            pnCondition1.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Searches always start from page 0 with the current filters.
    ''' </summary>
    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        Load_CMPDocument(0, True)
    End Sub

    ''' <summary>
    ''' Resets the id text and both combos to "9999" but does not reload, and leaves rdbREC
    ''' unchanged.
    ''' </summary>
    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click
        txtSearch.Text = ""
        SelectValue(cmblocation, "9999")
        SelectValue(cmbSearchVendor, "9999")

    End Sub

    ''' <summary>
    ''' Enter in the id box runs the same search as btnSearch.
    ''' </summary>
    Private Sub txtSearch_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSearch.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                Me.Cursor = Cursors.WaitCursor
                Load_CMPDocument(0, True)
                Me.Cursor = Cursors.Default
        End Select
    End Sub

    ''' <summary>
    ''' A new page size resets to page 0 and reloads with search False, whatever searchMode holds.
    ''' It does nothing while the grid is empty.
    ''' </summary>
    Private Sub cmbListNum_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbListNum.SelectedIndexChanged
        If dgvCMPDocument.RowCount <> 0 Then
            pageNo = 0
            Load_CMPDocument(0, False)
        End If
    End Sub

    ''' <summary>
    ''' Reloads page 0 with the same query mode as the last load.
    ''' </summary>
    Private Sub btnFirst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFirst.Click
        pageNo = 0
        Load_CMPDocument(pageNo, searchMode)
    End Sub

    ''' <summary>
    ''' Relies on Prev being disabled on page 0 to keep pageNo at 0 or above.
    ''' </summary>
    Private Sub btnPrev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrev.Click
        pageNo -= 1
        Load_CMPDocument(pageNo, searchMode)
    End Sub

    ''' <summary>
    ''' Relies on Next being disabled on the last page; Load_CMPDocument recomputes the button
    ''' states after each move.
    ''' </summary>
    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        pageNo += 1
        Load_CMPDocument(pageNo, searchMode)
    End Sub

    ''' <summary>
    ''' Converts the typed one-based page to the zero-based index. Text that is not a number, or is
    ''' below 1, is ignored; a page past the end shows an empty grid.
    ''' </summary>
    Private Sub txtPage_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPage.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                Dim page As Integer
                If Not Integer.TryParse(txtPage.Text, page) OrElse page < 1 Then Exit Sub
                Me.Cursor = Cursors.WaitCursor
                Load_CMPDocument(page - 1, searchMode)
                Me.Cursor = Cursors.Default
        End Select
    End Sub

    Private Sub txtPage_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPage.KeyPress

        ' This lets through control keys (0 to 31, which covers Backspace and Enter), digits 48 to
        ' 57 and DEL 127, and drops every other key. Pasted text does not pass through KeyPress,
        ' which is why KeyDown still checks the number.
        Select Case Asc(e.KeyChar)
            Case 0 To 31
                Exit Select
            Case 48 To 57
                Exit Select
            Case 127
                Exit Select
            Case Else
                e.Handled = True
        End Select

    End Sub


    ''' <summary>
    ''' Uses the same document query as printing but with the third argument False. The dialog
    ''' result is not acted on.
    ''' </summary>
    Private Sub tsbEmail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbEmail.Click
        If dgvCMPDocument.RowCount = 0 Then Exit Sub
        Select_CMPIDList()

        If CMPIDList.Count = 0 Then
            MessageBox.Show(BelsaVik.MessageLanguage.getMessage(Me.GetType(), "เลือกรายการที่ต้องการส่งอีเมล"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor
        Dim dt As New DataTable
        dt = objDoc.GetDocument("cmp", "", False, CMPID, "", 0, "", acqSort.Defaultvalue)

        Dim dlg As New FrmShowEmail(dt, FrmShowEmail.EmailType.cmp)
        If dlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
        End If
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' pageCount is one-based, so pageCount - 1 is the last zero-based page; with 3 pages it loads
    ''' page index 2.
    ''' </summary>
    Private Sub btnLast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLast.Click
        pageNo = pageCount - 1
        Load_CMPDocument(pageNo, searchMode)
    End Sub


    ''' <summary>
    ''' Builds the document for CMPID with the third argument True and shows it in the document
    ''' viewer. As with email, the checked-row test only gates the action.
    ''' </summary>
    Private Sub tsbPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbPrint.Click
        If dgvCMPDocument.RowCount = 0 Then Exit Sub

        Select_CMPIDList()

        If CMPIDList.Count = 0 Then
            MessageBox.Show(BelsaVik.MessageLanguage.getMessage(Me.GetType(), "เลือกรายการที่ต้องการพิมพ์"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor
        Dim dt As New DataTable
        dt = objDoc.GetDocument("cmp", "", True, CMPID, "", 0, "", acqSort.Defaultvalue)
        Dim dlg As New FrmShowDocument(dt, FrmShowDocument.Doc.cmp)
        If dlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
        End If
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Reloads only the letter list at page 0 without search; unlike the Refresh override, it does
    ''' not reload the location and vendor lists.
    ''' </summary>
    Private Sub tsbRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbRefresh.Click
        Load_CMPDocument(0, False)
    End Sub
End Class
