' Loads the students of one faculty, or of one program in it, from Oracle into dtuserfac and shows
' them a page at a time in dgvfac. UserFaculty builds the query from the student-id box, progID or
' facID, and a sort order kept in saved settings. ShowUserFaculty then reads dtuserfac together
' with the shared fields frowCount, fpageNo, fpageRow and fpageCount to fill the grid and enable
' the paging buttons. The sort menu items save a new order and click btnFacultyView to reload, and
' opening the menu re-checks its items from the saved values.
Imports BelsaVik.Database
Imports BelsaVik.Dates
Imports Oracle.ManagedDataAccess.Client
Imports BelsaVik
Imports System.Threading

Partial Public Class FrmPTRenew
    Inherits BelsaVik._inheritForm
    Implements BelsaVik.ItfPatronRenew, BelsaVik.ItfPatron
    Private Const FormID As Integer = 12

#Region "Faculty"

    Private Sub UserFaculty()
        ' The table is reset before the early return, so an empty facID leaves no rows from an
        ' earlier load.
        dtuserfac = New DataTable
        'ถ้า Faculty เป็น null
        If facID = "" Then
            Return
        End If

        'เอาค่าเรียง ascending, Descending
        Dim sortby As String = GetSetting("belsavik3_0", "ptsetting", "PTSortfRenewby", "name") 'default  = name
        Dim sorttype As String = GetSetting("belsavik3_0", "ptsetting", "PTSortfRenew", "asc") 'default = asc
        ' sorttype is pasted into the ORDER BY text, so only "asc" or "desc" get through and any
        ' other saved value falls back to "asc"; sortby is never pasted in, and any value other
        ' than "name" picks the expiry-date order.
        If sorttype <> "asc" AndAlso sorttype <> "desc" Then
            sorttype = "asc"
        End If

        Dim aParam As New List(Of SQLParam)
        Try

            strSQL = "select u.userid,  u.barcode , u.startdate, u.expiredate, " _
                      & " u.userstatus, u.status, s.studentid,"

            ' Both branches use the same aliases (prefix, fname, lname, facultyname, programname),
            ' so ShowUserFaculty reads the columns the same way in either culture.
            If BelsaVik.LocalSettings.Default.SysCulture.ToString = "en" Then
                strSQL += "  pf.prefixabbnameeng as prefix, m.fnameeng  as fname, m.lnameeng as lname," _
                     & "f.facultynameeng facultyname, p.programnameeng programname"
            Else
                strSQL += "  pf.prefixabbnamethai as prefix ,m.fnamethai as fname," _
                     & "  m.lnamethai  as lname,f.facultynamethai facultyname, p.programnamethai programname"
            End If

            ' The tables are listed with commas, so every join must be made in the WHERE
            ' conditions that follow.
            strSQL += " from lib_ptmember m, lib_ptuser u, lib_ptstudent s, lib_ptprogram p, lib_ptfaculty f , lib_prefix pf "

            strSQL += " where m.memberid = u.memberid "
            strSQL += " And u.userid = s.userid "
            strSQL += " And m.prefixid = pf.prefixid"
            strSQL += " And s.programid = p.programid "

            If PtMod.cleanStr(txtStudIden.Text) <> "" Then
                ' This is a prefix match: the bound value has "%" appended by Oracle's ||
                ' operator, so "6401" matches "640112".
                strSQL += "  and s.studentid like :studiden||'%'"
                aParam.Add(New SQLParam(":studiden", PtMod.cleanStr(Me.txtStudIden.Text), OracleDbType.Varchar2, 100))
            End If

            ' A program filter takes priority over the faculty filter. Because the early return
            ' ensures facID is not empty, one branch always runs, so lib_ptfaculty is always
            ' joined through p.facultyid.
            If progID <> "" Then
                strSQL += "  and p.programid = :programid "
                strSQL += "  and p.facultyid = f.facultyid "
                aParam.Add(New SQLParam(":programid", progID, OracleDbType.Varchar2, 100))
            ElseIf facID <> "" Then
                strSQL += "  and p.facultyid = f.facultyid"
                strSQL += "  and f.facultyid = :facultyid "
                aParam.Add(New SQLParam(":facultyid", facID, OracleDbType.Varchar2, 100))
            End If

            ' With sortby "expiredate" and sorttype "desc" this appends "order by expiredate desc
            ' ,fname desc , lname desc"; the aliases fname and lname are valid in Oracle's ORDER
            ' BY.
            If sortby = "name" Then : strSQL += " order by fname " & sorttype & " ,lname " & sorttype & ",expiredate " & sorttype : Else : strSQL += " order by expiredate " & sorttype & " ,fname " & sorttype & " , lname " & sorttype
            End If

            Dim dbExc As New DbExecute
            Dim dt As DataTable = dbExc.GetRows(strSQL, aParam.ToArray)
            dtuserfac = dbExc.GetRows(strSQL, aParam.ToArray)
            ' DbExecute reports a failure through GetError instead of throwing, which gives code
            ' suffix 1; a thrown exception gives suffix 2.
            If dbExc.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", FormID, 7, "1") + vbNewLine + dbExc.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", FormID, 7, "2") + vbNewLine + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    Private Sub rbtstsNormalexpired_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtstsNormalexpired.CheckedChanged
        Me.dgvuserpttype.Rows.Clear()
    End Sub

    ''' <summary>
    ''' Pressing Enter in the student-id box runs the same load as the View button.
    ''' </summary>
    Private Sub txtStudIden_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtStudIden.KeyDown
        If e.KeyCode = Keys.Enter Then
            btnFacultyView.PerformClick()
        End If
    End Sub
#End Region
    Private Sub tsbfacrefresh_Click(sender As System.Object, e As System.EventArgs) Handles tsbFacRefresh.Click
        btnFacultyView.PerformClick()
    End Sub

#Region "Faculty Paging"


    ''' <summary>
    ''' page is zero-based. Rows are taken from dtuserfac by position up to frowCount - 1, so
    ''' frowCount must not exceed the loaded row count.
    ''' </summary>
    Private Sub ShowUserFaculty(ByVal page As Integer)
        fpageNo = page
        fpageRow = CInt(Me.cboRowPerPageFac.SelectedItem)
        ' For example, 45 rows at 20 per page gives Ceiling(2.25) = 3 pages.
        fpageCount = Math.Ceiling(frowCount / fpageRow)
        If dtuserfac IsNot Nothing AndAlso dtuserfac.Rows.Count <> 0 Then
            Me.dgvfac.Rows.Clear()
            With dtuserfac
                Dim ss As Integer
                Dim ee As Integer
                ' For page 2 at 20 rows, ss = 40; the candidate end 59 is not below 45, so ee = 44
                ' and the last page shows 5 rows.
                ss = fpageRow * fpageNo
                If ((fpageRow * (fpageNo + 1)) - 1) < frowCount Then
                    ee = ((fpageRow * (fpageNo + 1)) - 1)
                Else
                    ee = frowCount - 1
                End If
                For i = ss To ee
                    ' The columns are an unchecked box, a 1-based running number, the user data,
                    ' and a trailing blank. An empty expiredate stays blank; otherwise it is shown
                    ' as "dd MMM yyyy" in the current UI culture.
                    Me.dgvfac.Rows.Add(False, (i + 1).ToString, dtuserfac.Rows(i).Item("userid"), _
                                dtuserfac.Rows(i).Item("barcode"), dtuserfac.Rows(i).Item("prefix").ToString & dtuserfac.Rows(i).Item("fname").ToString & " " _
                                & dtuserfac.Rows(i).Item("lname").ToString, dtuserfac.Rows(i).Item("studentid"), dtuserfac.Rows(i).Item("facultyname"), _
                                dtuserfac.Rows(i).Item("programname"), If(dtuserfac.Rows(i).Item("expiredate").ToString = "", "", CDate(DateTime.to_ShortDate(dtuserfac.Rows(i).Item("expiredate").ToString)).ToString("dd MMM yyyy", System.Threading.Thread.CurrentThread.CurrentUICulture)), "")
                Next
            End With
        Else
            Me.dgvfac.Rows.Clear()
        End If
        lblfacAllpage.Text = "/" & fpageCount
        If fpageCount > 1 Then
            ' The page box shows the 1-based page but is locked when there is only one page.
            txtfacPage.Text = fpageNo + 1
            txtfacPage.Enabled = True
        Else
            txtfacPage.Text = fpageNo + 1
            txtfacPage.Enabled = False
        End If

        If fpageNo = 0 Then
            btnfacFirstPage.Enabled = False
            btnfacPrv.Enabled = False
        Else
            btnfacFirstPage.Enabled = True
            btnfacPrv.Enabled = True

        End If

        ' Next and Last stay enabled while rows remain beyond this page; for example, on page 1 of
        ' 45 rows, 40 < 45.
        If fpageRow * (fpageNo + 1) < frowCount Then
            btnfacLastPage.Enabled = True
            btnfacNext.Enabled = True
        Else
            btnfacLastPage.Enabled = False
            btnfacNext.Enabled = False
        End If
    End Sub

    Private Sub cboRowPerPagefac_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboRowPerPageFac.SelectedIndexChanged
        ' Changing the page size changes the page count, so the view goes back to the first page.
        fpageNo = 0
        ShowUserFaculty(fpageNo)
    End Sub

    Private Sub btnFirstPagefac_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnfacFirstPage.Click
        fpageNo = 0
        ShowUserFaculty(fpageNo)
    End Sub
    Private Sub btnPrvfac_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnfacPrv.Click
        ' Previous and Next do not check range; they rely on ShowUserFaculty disabling these
        ' buttons at the first and last page.
        fpageNo -= 1
        ShowUserFaculty(fpageNo)
    End Sub
    Private Sub btnNextfac_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnfacNext.Click
        fpageNo += 1
        ShowUserFaculty(fpageNo)
    End Sub
    Private Sub btnLastPagefac_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnfacLastPage.Click
        fpageNo = fpageCount - 1
        ShowUserFaculty(fpageNo)
    End Sub
#End Region

    ''' <summary>
    ''' One handler serves all four sort items and tells them apart by Name. Each item unchecks its
    ''' opposite so the two pairs act as exclusive choices, then saves that choice.
    ''' </summary>
    Private Sub tsbfacSort_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSortascFac.Click, tsbSortbyexpiredateFac.Click, tsbSortbynamefac.Click, tsbSortdescFac.Click
        Dim formItem = DirectCast(sender, ToolStripMenuItem)
        Dim itemName As String = formItem.Name

        Select Case itemName
            Case tsbSortbynamefac.Name
                If tsbSortbyexpiredateFac.Checked Then
                    tsbSortbyexpiredateFac.Checked = False
                End If
                SaveSetting("belsavik3_0", "ptsetting", "PTSortfRenewby", "name")

            Case tsbSortbyexpiredateFac.Name
                If tsbSortbynamefac.Checked Then
                    tsbSortbynamefac.Checked = False
                End If
                SaveSetting("belsavik3_0", "ptsetting", "PTSortfRenewby", "expiredate")

            Case tsbSortascFac.Name
                If tsbSortdescFac.Checked Then
                    tsbSortdescFac.Checked = False
                End If
                SaveSetting("belsavik3_0", "ptsetting", "PTSortfRenew", "asc")

            Case tsbSortdescFac.Name
                If tsbSortascFac.Checked Then
                    tsbSortascFac.Checked = False
                End If
                SaveSetting("belsavik3_0", "ptsetting", "PTSortfRenew", "desc")
        End Select

        ' Reloading through the View button makes UserFaculty read the setting just saved.
        btnFacultyView.PerformClick()
    End Sub

    ''' <summary>
    ''' Sets the check marks from the saved settings. An unknown saved value matches no case, so
    ''' those check marks stay as they were.
    ''' </summary>
    Private Sub tsbfacsort_ButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbfacsort.ButtonClick
        'เอาค่าเรียง ascending, Descending
        Dim sortby As String = GetSetting("belsavik3_0", "ptsetting", "PTSortfRenewby", "name") 'default  = name
        Dim sorttype As String = GetSetting("belsavik3_0", "ptsetting", "PTSortfRenew", "asc") 'default = asc

        Select Case sortby
            Case "name"
                Me.tsbSortbynamefac.Checked = True
                Me.tsbSortbyexpiredateFac.Checked = False
            Case "expiredate"
                Me.tsbSortbynamefac.Checked = False
                Me.tsbSortbyexpiredateFac.Checked = True
        End Select

        Select Case sorttype
            Case "asc"
                Me.tsbSortascFac.Checked = True
                Me.tsbSortdescFac.Checked = False
            Case "desc"
                Me.tsbSortascFac.Checked = False
                Me.tsbSortdescFac.Checked = True
        End Select
    End Sub

    ''' <summary>
    ''' Opening the drop-down re-syncs the check marks, so they match the saved order even if the
    ''' button part was never clicked.
    ''' </summary>
    Private Sub tsbfacsort_DropDownOpened(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbfacsort.DropDownOpened

        tsbfacsort_ButtonClick(sender, New EventArgs())
    End Sub
End Class
