' Fetches acquisition items, shows them one page at a time in dgvSuggestion, and turns the ticked
' grid rows into lists of item IDs, budget IDs and prices. Query_AcqItem fills the shared SGDT
' table and rowCount and adds two helper columns. Load_ACQITEM then reads SGDT for one page, fills
' those columns and the grid, and sets the paging buttons. The Select_ methods walk the grid
' afterwards; for ticked rows with an empty ACQITEMID and expand 1 they ask objResource for every
' item of the same ACQBIBID. Update_ResourceItem writes a process and type to the IDs held in
' SGIDList.
Imports BelsaVik

Partial Public Class FrmSelectAcq
    Inherits BelsaVik._inheritForm

    'Pagging and Fetch

    Private Sub Load_Officer()
        Try

            ' Fills cmbOfficer from the officer suggestions. When the lookup returns Nothing or no
            ' rows, the combo is left unbound and nothing is preselected.
            Dim DT As DataTable = New DataTable()
            DT = objResource.GetOfficerSuggestion("2", False)

            If DT Is Nothing OrElse DT.Rows.Count() = 0 Then
            Else
                ' The extra row goes at the end of the table, so it shows last in the list. Its ID
                ' 9999 is the same value Query_AcqItem uses as its default officer filter.
                Dim DR As DataRow = DT.NewRow
                DR("officerid") = "9999"
                DR("name") = Me.getMessage("[ทั้งหมด]")
                DT.Rows.Add(DR)
                cmbOfficer.DataSource = DT
                cmbOfficer.DisplayMember = DT.Columns("name").ToString
                cmbOfficer.ValueMember = DT.Columns("officerid").ToString
                SelectValue(cmbOfficer, "9999")
            End If
        Catch ex As Exception
            ' The caption has the form 06.formID.15.1. The third part differs per method (15 here,
            ' then 7, 8 and 9 below), so the failing routine can be told apart.
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 15, 1) & vbCrLf &
                                                 ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Sub Select_ACQITEMIDBudgetList()
        ' BudgetList is rebuilt on every call. The first pass takes the upid of each ticked row
        ' that already has an ACQITEMID.
        BudgetList = New ArrayList
        For Each dr As DataGridViewRow In dgvSuggestion.Rows
            If CBool(dr.Cells(0).Value) AndAlso dr.Cells("ColACQITEMID").Value.ToString <> "" Then
                BudgetList.Add(dr.Cells("Colupid").Value.ToString) 'เก็บ Budget ID ที่ถูกเลือก
            End If
        Next
        Dim acqbibid As String = ""
        Dim DT As New DataTable

        ' The second pass handles ticked rows with an empty ACQITEMID. A row without a upid shows
        ' a warning, empties BudgetList and stops, so callers see an empty list rather than a
        ' partial one.
        For Each dr As DataGridViewRow In dgvSuggestion.Rows 'Expand=0
            If CBool(dr.Cells(0).Value) And dr.Cells("ColACQITEMID").Value.ToString = "" AndAlso dr.Cells("Colexpand").Value.ToString = "0" Then 'ACQITEMIDที่เลือก And ACQITEM=null Expand=0
                If dr.Cells("Colupid").Value.ToString = "" Then
                    MessageBox.Show(Me.getMessage("รายการที่ {0} ไม่มีข้อมูลงบประมาณ", dr.Cells("ColNo").Value.ToString), "", MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Warning)
                    BudgetList.Clear()
                    Exit Sub
                Else
                    ' Expand 0 means a quantity of 1, so the row adds its own upid once.
                    BudgetList.Add(dr.Cells("Colupid").Value.ToString)
                End If
            End If
            'Expand=1 เก็บ ACQITEMIDของ ACQBIBIDเดียวกัน
            If CBool(dr.Cells(0).Value) And dr.Cells("ColACQITEMID").Value.ToString = "" And dr.Cells("Colexpand").Value.ToString = "1" Then
                ' Expand 1 means one ACQBIBID stands for several items. One upid is added per item
                ' row the query returns, so three items give three entries.
                acqbibid = dr.Cells("ColACQBIBID").Value.ToString
                DT = objResource.QueryAcqItemIDFromAcqBibID("2", acqbibid, "", "", "")
                If dr.Cells("Colupid").Value.ToString = "" Then
                    MessageBox.Show(Me.getMessage("รายการที่ {0} ไม่มีข้อมูลงบประมาณ", dr.Cells("ColNo").Value.ToString), "", MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Warning)
                    BudgetList.Clear()
                    Exit Sub
                Else
                    For i As Integer = 0 To DT.Rows.Count - 1
                        BudgetList.Add(DT.Rows(i)("upid").ToString)
                    Next
                End If
            End If
        Next
    End Sub

    Private Sub Select_ACQITEMIDPriceList()
        ' Uses the same two cases as the budget list, but collects prices. Ticked rows that
        ' already have an ACQITEMID add nothing here. A blank ColPRICE clears PriceList and exits.
        PriceList = New ArrayList
        Dim acqbibid As String = ""
        Dim DT As New DataTable

        For Each dr As DataGridViewRow In dgvSuggestion.Rows 'Expand=0
            If CBool(dr.Cells(0).Value) And dr.Cells("ColACQITEMID").Value.ToString = "" AndAlso dr.Cells("Colexpand").Value.ToString = "0" Then 'ACQITEMIDที่เลือก And ACQITEM=null Expand=0
                If dr.Cells("ColPRICE").Value.ToString = "" Then
                    MessageBox.Show(Me.getMessage("รายการที่ {0} ไม่มีข้อมูลราคา", dr.Cells("ColNo").Value.ToString), "", MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Warning)
                    PriceList.Clear()
                    Exit Sub
                Else
                    PriceList.Add(dr.Cells("ColPRICE").Value.ToString) 'เก็บ Price ID ที่ถูกเลือก
                End If
                'Expand=1 เก็บ ACQITEMIDของ ACQBIBIDเดียวกัน
            End If
            If CBool(dr.Cells(0).Value) AndAlso dr.Cells("ColACQITEMID").Value.ToString = "" AndAlso dr.Cells("Colexpand").Value.ToString = "1" Then
                acqbibid = dr.Cells("ColACQBIBID").Value.ToString
                DT = objResource.QueryAcqItemIDFromAcqBibID("2", acqbibid, "", "", "")
                If dr.Cells("ColPRICE").Value.ToString = "" Then
                    MessageBox.Show(Me.getMessage("รายการที่ {0} ไม่มีข้อมูลราคา", dr.Cells("ColNo").Value.ToString), "", MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Warning)
                    PriceList.Clear()
                    Exit Sub
                Else
                    ' The prices come from the query result, one per item of the ACQBIBID. The
                    ' grid cell is only checked for being blank.
                    For i As Integer = 0 To DT.Rows.Count - 1
                        PriceList.Add(DT.Rows(i)("price").ToString) 'เก็บ Price ID ที่ถูกเลือก
                    Next
                End If
            End If
        Next
    End Sub

    Private Sub Select_ACQITEMIDList()
        ' Rebuilds List from every ticked row. A row with its own ACQITEMID adds it directly. A
        ' row without one looks up the items of its ACQBIBID.
        List = New ArrayList
        Dim acqbibid As String = ""
        Dim DT As New DataTable

        For Each dr As DataGridViewRow In dgvSuggestion.Rows
            'เก็บ ACQITEMID ของแถวที่เลือกซึ่งไม่ใช่ ACQITEM=null
            If CBool(dr.Cells(0).Value) And dr.Cells("ColACQITEMID").Value.ToString <> "" Then
                List.Add(dr.Cells("ColACQITEMID").Value.ToString)
            End If

            'เก็บ ACQITEMID ของรายการที่เลือก and Expand=1 and ACQITEM=null
            If CBool(dr.Cells(0).Value) AndAlso dr.Cells("ColACQITEMID").Value.ToString = "" AndAlso dr.Cells("Colexpand").Value.ToString = "1" Then
                acqbibid = dr.Cells("ColACQBIBID").Value.ToString
                ' ITEMUPID is turned into a condition fragment and passed as the fourth query
                ' argument. A blank upid gives " is null", and upid 42 gives "=42".
                ITEMUPID = dr.Cells("Colupid").Value.ToString
                If ITEMUPID = "" Then
                    ITEMUPID = " is null"
                Else
                    ITEMUPID = "=" & ITEMUPID
                End If
                DT = objResource.QueryAcqItemIDFromAcqBibID("2", acqbibid, "", ITEMUPID, "")
                For i As Integer = 0 To DT.Rows.Count - 1
                    List.Add(DT.Rows(i)("acqitemid").ToString) 'เก็บ ACQITEMID ของแถวที่เลือกซึ่งเป็น ACQITEM=null กรณี Expand = 1
                Next
            End If

            'เมื่อ Expand=0
            'เก็บ ACQITEMID ของแถวที่เลือกซึ่งเป็น ACQITEM=null 
            If CBool(dr.Cells(0).Value) AndAlso dr.Cells("ColACQITEMID").Value.ToString = "" AndAlso dr.Cells("Colexpand").Value.ToString = "0" Then
                acqbibid = dr.Cells("ColACQBIBID").Value.ToString
                ' For expand 0 this method does the same lookup as for expand 1. Every acqitemid
                ' the query returns for that ACQBIBID and upid is added.
                ITEMUPID = dr.Cells("Colupid").Value.ToString
                If ITEMUPID = "" Then
                    ITEMUPID = " is null"
                Else
                    ITEMUPID = "=" & ITEMUPID
                End If
                DT = objResource.QueryAcqItemIDFromAcqBibID("2", acqbibid, "", ITEMUPID, "")
                For i As Integer = 0 To DT.Rows.Count - 1
                    List.Add(DT.Rows(i)("acqitemid").ToString)
                Next
            End If
        Next
    End Sub

    ''' <summary>
    ''' Sets PROCESSID to pcs and ACQTYPEID to acqtype on each ACQITEMID listed in SGIDList.
    ''' SGIDList must already hold a comma-separated list, so "12,15" gives WHERE ACQITEMID in
    ''' (12,15).
    ''' </summary>
    Private Sub Update_ResourceItem(ByVal pcs As Integer, ByVal acqtype As Integer, ByVal itemstatus As Integer)
        Dim db As New BelsaVik.Database.DbExecute
        Try
            strSQL = "UPDATE LIB_ACQITEM SET"
            strSQL &= " PROCESSID=" & pcs
            strSQL &= ",ACQTYPEID=" & acqtype
            strSQL &= " WHERE ACQITEMID in (" & SGIDList & ")"
            db.Execute(strSQL)
            ' An empty GetError after Execute means success. Otherwise its text is shown as the
            ' warning.
            If db.GetError = "" Then
                MessageBox.Show(Me.getMessage("บันทึกข้อมูลเรียบร้อยแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show(db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 7, 1) & vbCrLf &
                                                 ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            ' The connection is closed whether the update succeeded, reported an error or threw.
            db.CloseConn()
        End Try
    End Sub

    ''' <summary>
    ''' Results are left in SGDT and rowCount, which Load_ACQITEM reads afterwards to show a page.
    ''' </summary>
    Public Function Query_AcqItem(ByVal status As String, Optional ByVal acqbibid As String = "", Optional ByVal searchtype As Integer = 0, Optional ByVal keyword As String = "", Optional ByVal locationid As String = "9999", _
                Optional ByVal budgetid As String = "9999", Optional ByVal cycle As String = "9999", Optional ByVal patron As String = "9999", Optional ByVal datefrom As String = "", _
                Optional ByVal dateto As String = "", Optional ByVal prio As String = "9999", Optional ByVal officer As String = "9999") As DataTable 'ACQ301

        'screen Selection
        Try
            SGDT = New DataTable
            ' With SGDTFlag at 0, the location filter is ignored and 9999 is sent instead. Any
            ' other flag value passes locationid through.
            If SGDTFlag = 0 Then
                SGDT = objResource.QueryAcqItem(status, acqbibid, searchtype, keyword, "9999", budgetid, cycle, patron, datefrom, dateto, prio, officer, False, "", _order)
            Else
                SGDT = objResource.QueryAcqItem(status, acqbibid, searchtype, keyword, locationid, budgetid, cycle, patron, datefrom, dateto, prio, officer, False, "", _order)
            End If
            ' The flag is reset after each query, so a location filter applies only to the one
            ' call made right after SGDTFlag was set.
            SGDTFlag = 0
            If SGDT Is Nothing OrElse SGDT.Rows.Count = 0 Then
                ' An empty or failed result sets rowCount to 0, shows a zero count in the group
                ' title, and disables editing and export.
                rowCount = 0
                grbDgv.Text = Me.getMessage("รายการทรัพยากรรอเลือกวิธีจัดซื้อจัดหา ({0})", rowCount)
                tsbEditDetail.Enabled = False
                tsbExport.Enabled = False
                Exit Function
            Else
                ' The repeat and expand columns start empty. Load_ACQITEM fills them row by row,
                ' but only for the page it shows.
                SGDT.Columns.Add("repeat", GetType(String))
                SGDT.Columns.Add("expand", GetType(String))
                rowCount = SGDT.Rows.Count
                grbDgv.Text = Me.getMessage("รายการทรัพยากรรอเลือกวิธีจัดซื้อจัดหา ({0})", rowCount)
                tsbEditDetail.Enabled = True
                tsbExport.Enabled = True
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 8, 1) & vbCrLf &
                                                 ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try

    End Function

    Private Sub Load_ACQITEM(ByVal page As Integer)
        Try
            pageNo = page
            ' pageNo is zero-based. pageRow is the page size picked in cmbListNum.
            pageRow = CInt(cmbListNum.SelectedItem)

            ' For example, rowCount 25 with pageRow 10 gives pageCount 3.
            pageCount = System.Math.Ceiling(rowCount / pageRow)

            If SGDT Is Nothing OrElse SGDT.Rows.Count = 0 Then
                dgvSuggestion.Rows.Clear()
            Else
                dgvSuggestion.Rows.Clear()
                ' dt refers to the same table as SGDT, so values written below stay in SGDT for
                ' later pages and calls.
                Dim dt As DataTable = SGDT 'ACQ301.Query_AcqItem

                ' This is true when the page is full. With 25 rows and 10 per page, page 1 checks
                ' 19 < 25 and shows rows 10 to 19. Page 2 fails 29 < 25, so the else branch shows
                ' rows 20 to 24.
                If (pageRow * (pageNo + 1) - 1) < rowCount Then

                    For i As Integer = pageRow * pageNo To (pageRow * (pageNo + 1) - 1)
                        ' A repeatflag other than 0 or 1 leaves repeat blank.
                        If dt.Rows(i)("repeatflag").ToString = "0" Then
                            dt.Rows(i)("repeat") = Me.getMessage("ไม่ซ้ำ")
                        ElseIf dt.Rows(i)("repeatflag").ToString = "1" Then
                            dt.Rows(i)("repeat") = Me.getMessage("ซ้ำ")
                        End If

                        ' A quantity above 1 marks the row expand 1, which makes the Select_
                        ' methods look up all items of its ACQBIBID. A blank or non-numeric
                        ' quantity makes CInt throw, and the load ends in the catch with the rows
                        ' added so far.
                        If CInt(dt.Rows(i)("quantity").ToString) > 1 Then
                            dt.Rows(i)("expand") = "1"
                        Else
                            dt.Rows(i)("expand") = "0"
                        End If

                        ' Blank money values become 0 so the CDbl calls below don't fail. CDbl
                        ' with "#,##0.00" then turns 1234.5 into 1,234.50.
                        If dt.Rows(i)("price").ToString = "" Then
                            dt.Rows(i)("price") = "0"
                        End If

                        If dt.Rows(i)("netprice").ToString = "" Then
                            dt.Rows(i)("netprice") = "0"
                        End If

                        If dt.Rows(i)("discount").ToString = "" Then
                            dt.Rows(i)("discount") = "0"
                        End If
                        ' The order of these values must match the grid's column order. The first
                        ' cell is an unticked check value, and the row number i+1 counts across
                        ' pages.
                        dgvSuggestion.Rows.Add(CStr(False), (i + 1).ToString, dt.Rows(i)("PRIONAME").ToString, dt.Rows(i)("acqbibid").ToString, "", dt.Rows(i)("complete"), dt.Rows(i)("repeat").ToString, dt.Rows(i)("ToolTip").ToString, dt.Rows(i)("CompleteComment").ToString, _
                                               dt.Rows(i)("itemTitle").ToString, dt.Rows(i)("ISBN").ToString, dt.Rows(i)("PUBLISHER").ToString, dt.Rows(i)("year").ToString, dt.Rows(i)("edition").ToString, dt.Rows(i)("quantity").ToString, _
                                               CDbl(dt.Rows(i)("price").ToString).ToString("#,##0.00"), CDbl(dt.Rows(i)("discount").ToString).ToString("#,##0.00"), CDbl(dt.Rows(i)("netprice").ToString).ToString("#,##0.00"), dt.Rows(i)("usersuggest").ToString, dt.Rows(i)("unitname").ToString, _
                                               dt.Rows(i)("expand").ToString, dt.Rows(i)("upid").ToString, dt.Rows(i)("locationid").ToString, dt.Rows(i)("patronid").ToString)
                    Next
                Else
                    ' This handles the last, partial page, running only to the final row. Each row
                    ' gets the same steps as in the full-page loop.
                    For i As Integer = pageRow * pageNo To rowCount - 1
                        If dt.Rows(i)("repeatflag").ToString = "0" Then
                            dt.Rows(i)("repeat") = Me.getMessage("ไม่ซ้ำ")
                        ElseIf dt.Rows(i)("repeatflag").ToString = "1" Then
                            dt.Rows(i)("repeat") = Me.getMessage("ซ้ำ")
                        End If

                        If CInt(dt.Rows(i)("quantity").ToString) > 1 Then
                            dt.Rows(i)("expand") = "1"
                        Else
                            dt.Rows(i)("expand") = "0"
                        End If

                        If dt.Rows(i)("price").ToString = "" Then
                            dt.Rows(i)("price") = "0"
                        End If

                        If dt.Rows(i)("netprice").ToString = "" Then
                            dt.Rows(i)("netprice") = "0"
                        End If

                        If dt.Rows(i)("discount").ToString = "" Then
                            dt.Rows(i)("discount") = "0"
                        End If

                        dgvSuggestion.Rows.Add(CStr(False), (i + 1).ToString, dt.Rows(i)("PRIONAME").ToString, dt.Rows(i)("acqbibid").ToString, "", dt.Rows(i)("complete"), dt.Rows(i)("repeat").ToString, dt.Rows(i)("ToolTip").ToString, dt.Rows(i)("CompleteComment").ToString, _
                                               dt.Rows(i)("itemTitle").ToString, dt.Rows(i)("ISBN").ToString, dt.Rows(i)("PUBLISHER").ToString, dt.Rows(i)("year").ToString, dt.Rows(i)("edition").ToString, dt.Rows(i)("quantity").ToString, _
                                               CDbl(dt.Rows(i)("price").ToString).ToString("#,##0.00"), CDbl(dt.Rows(i)("discount").ToString).ToString("#,##0.00"), CDbl(dt.Rows(i)("netprice").ToString).ToString("#,##0.00"), dt.Rows(i)("usersuggest").ToString, dt.Rows(i)("unitname").ToString, _
                                               dt.Rows(i)("expand").ToString, dt.Rows(i)("upid").ToString, dt.Rows(i)("locationid").ToString, dt.Rows(i)("patronid").ToString)
                    Next
                End If
                dt = Nothing

            End If

            ' The page box shows a 1-based number. It is editable only when there is more than one
            ' page.
            lblAllpage.Text = "/" & pageCount

            If pageCount > 1 Then
                txtPage.Text = pageNo + 1
                txtPage.Enabled = True
            Else
                txtPage.Text = pageNo + 1
                txtPage.Enabled = False
            End If

            ' First and Previous are disabled on page 0.
            If pageNo = 0 Then
                btnFirst.Enabled = False
                btnPrev.Enabled = False
            Else
                btnFirst.Enabled = True
                btnPrev.Enabled = True
            End If

            ' Next and Last stay enabled while rows remain after this page. With 25 rows and 10
            ' per page, page 1 gives 20 < 25 (enabled) and page 2 gives 30 (disabled).
            If (pageRow * (pageNo + 1)) < rowCount Then
                btnLast.Enabled = True
                btnNext.Enabled = True
            Else
                btnLast.Enabled = False
                btnNext.Enabled = False
            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 9, 1) & vbCrLf &
                                                 ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try

    End Sub

End Class
