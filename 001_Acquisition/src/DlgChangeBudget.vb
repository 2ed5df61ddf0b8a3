' A dialog that moves selected acquisition records from one budget to another. The constructor
' shows the budget for the given upid, then sets up the grid for book items or electronic
' databases according to Changetype and fills it from ResourceDT. The user may pick a target
' budget through DlgSelectBudget2, which replaces _UPID, while sUPID keeps the starting budget for
' item lookups. On save, the checked rows become an id list that is joined with commas and written
' in one UPDATE setting upid on lib_acqitem or lib_acqedb. The header checkbox and the row
' checkboxes keep each other in step through ckbAll_Click and dgvResource_CellContentClick.
Imports BelsaVik.Database

Public Class DlgChangeBudget
    Inherits BelsaVik._inheritForm
    ''' <summary>
    ''' Used as the second part of every error code shown by this form, in the pattern
    ''' "06.formID.method.1".
    ''' </summary>
    Private formID As Integer = GlobalVar._DlgChangeBudget
    Private strSQL As String = ""
    ''' <summary>
    ''' Queries the book resources under the current budget and expands each checked bibliographic
    ''' record into its item ids.
    ''' </summary>
    Dim objApv As New Approve
    Private objEdb As New EDB
    Dim objClass As New AcqClass
    Private objpolicy As New Policy
    Private objBudget As New Budget
#Region "Variable"
    Private _UPID As String = ""
    ''' <summary>
    ''' Ids collected by Select_ACQITEMIDList or Select_EDBIDList. They are held as strings and
    ''' rebuilt from scratch on each save.
    ''' </summary>
    Private List As New ArrayList
    Private ItemIDList As String = ""
    Private ACQITEMID As String = ""
    ''' <summary>
    ''' Filled by Load_Resource or Load_EDB and later searched by Select_ACQITEMIDList to match a
    ''' checked row back to its acqbibid.
    ''' </summary>
    Dim ResourceDT As New DataTable
    ''' <summary>
    ''' The budget the dialog opened with. Unlike _UPID, it is not changed by btnSelectBudget_Click,
    ''' so item lookups still search the source budget after a new target has been picked.
    ''' </summary>
    Dim sUPID As String = ""
    Dim _status As String
    Dim DBExecute As BelsaVik.Database.DbExecute
#End Region
    ''' <summary>
    ''' The status string is passed unchanged to both loaders and to QueryBIBandITEM. Load_Budget
    ''' runs before _type is set, but it does not read _type.
    ''' </summary>
    Sub New(ByVal upid As String, ByVal status As String, ByVal type As Changetype)
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        Me.sUPID = upid
        Me._status = status
        Load_Budget(upid)
        ' The target budget defaults to the source budget, so saving without picking another
        ' budget writes the same upid back.
        _UPID = upid
        _type = type

        Select Case type
            Case Changetype.book
                'Formatting grid
                dgvResource.Columns(1).HeaderText = Me.getMessage("ลำดับ")
                dgvResource.Columns(2).HeaderText = ""
                dgvResource.Columns(3).HeaderText = Me.getMessage("ผลการตรวจซ้ำ")
                dgvResource.Columns(4).HeaderText = Me.getMessage("ชื่อเรื่อง/ชื่อผู้แต่ง")
                dgvResource.Columns(5).HeaderText = Me.getMessage("ISBN")
                dgvResource.Columns(6).HeaderText = Me.getMessage("สำนักพิมพ์")
                dgvResource.Columns(7).HeaderText = Me.getMessage("ปีที่พิมพ์")
                dgvResource.Columns(8).HeaderText = Me.getMessage("ครั้งที่พิมพ์")
                dgvResource.Columns(9).HeaderText = Me.getMessage("ราคา(บาท)")
                dgvResource.Columns(10).HeaderText = Me.getMessage("ส่วนลด(%)")
                dgvResource.Columns(11).HeaderText = Me.getMessage("ราคาสุทธิ(บาท)")
                dgvResource.Columns(12).HeaderText = Me.getMessage("จำนวน(เล่ม)")
                dgvResource.Columns(13).HeaderText = Me.getMessage("ราคารวม(บาท)")

                ' Column 2 holds the record id that the Select methods read back, so it stays
                ' hidden. Columns 7 to 13 are switched back on because edb mode hides them.
                dgvResource.Columns(2).Visible = False
                dgvResource.Columns(7).Visible = True
                dgvResource.Columns(8).Visible = True
                dgvResource.Columns(9).Visible = True
                dgvResource.Columns(10).Visible = True
                dgvResource.Columns(11).Visible = True
                dgvResource.Columns(12).Visible = True
                dgvResource.Columns(13).Visible = True
                dgvResource.Refresh()

                'Load Data
                Load_Resource(upid)
            Case Changetype.edb
                'Formatting grid
                dgvResource.Columns(1).HeaderText = Me.getMessage("ลำดับ")
                dgvResource.Columns(2).HeaderText = ""
                dgvResource.Columns(3).HeaderText = Me.getMessage("ผลการตรวจซ้ำ")
                dgvResource.Columns(4).HeaderText = Me.getMessage("ชื่อฐานข้อมูล")
                dgvResource.Columns(5).HeaderText = Me.getMessage("รายละเอียด")
                dgvResource.Columns(6).HeaderText = Me.getMessage("ตัวแทนจำหน่าย")
                dgvResource.Columns(9).HeaderText = Me.getMessage("ราคา(บาท)")

                ' In edb mode only the price column (9) stays visible among the numeric columns.
                ' Load_EDB supplies just ten values per row, so the hidden columns 10 to 13 stay
                ' empty.
                dgvResource.Columns(2).Visible = False
                dgvResource.Columns(7).Visible = False
                dgvResource.Columns(8).Visible = False
                dgvResource.Columns(9).Visible = True
                dgvResource.Columns(10).Visible = False
                dgvResource.Columns(11).Visible = False
                dgvResource.Columns(12).Visible = False
                dgvResource.Columns(13).Visible = False
                dgvResource.Refresh()

                'Load Data
                Load_EDB(upid)
        End Select

    End Sub
    ''' <summary>
    ''' Fills the budget header from the first row returned for upid. When no row comes back, the
    ''' labels and text boxes keep their designer values.
    ''' </summary>
    Private Sub Load_Budget(ByVal upid As String)
        Try
            Dim dt As New DataTable
            dt = objBudget.QueryBudgetNamebyUpid(upid, "")

            If dt Is Nothing OrElse dt.Rows.Count = 0 Then Exit Sub

            ' Status codes map to colours: "0" gives orange, "1" gives green and "2" gives red.
            ' Any other value leaves lblStatus as it was. btnSelectBudget_Click repeats the same
            ' mapping for the chosen budget.
            Select Case dt.Rows(0)("status").ToString
                Case "0"
                    lblStatus.ForeColor = Color.Orange
                    lblStatus.Text = Me.getMessage("สถานะงบประมาณ : รอจัดสรร")
                Case "1"
                    lblStatus.ForeColor = Color.Green
                    lblStatus.Text = Me.getMessage("สถานะงบประมาณ : ใช้งาน")
                Case "2"
                    lblStatus.ForeColor = Color.Red
                    lblStatus.Text = Me.getMessage("สถานะงบประมาณ : ปิด")
            End Select


            txtBYear.Text = dt.Rows(0)("year").ToString
            txtBName.Text = dt.Rows(0)("unitnamethai").ToString
            txtBCode.Text = dt.Rows(0)("unitcode").ToString
            ' The format groups thousands and keeps two decimals, so 1234.5 shows as "1,234.50".
            ' An amount that CDbl cannot parse throws and ends up in the catch with code
            ' "06.formID.1.1".
            txtBAmount.Text = CDbl(dt.Rows(0)("amount").ToString).ToString("#,##0.00")
            txtBBalance.Text = CDbl(dt.Rows(0)("balance").ToString).ToString("#,##0.00")
            txtBBalanceTemp.Text = CDbl(dt.Rows(0)("balancetemp").ToString).ToString("#,##0.00")


        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 1, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
    ''' <summary>
    ''' Loads the book resources of the budget, one grid row per record. The group box title carries
    ''' the row count, which is 0 when the query returns nothing.
    ''' </summary>
    Private Sub Load_Resource(ByVal upid As String)
        Try
            Dim count As Integer = 0

            ResourceDT = objApv.QueryAPVResourceByBudget(_status, upid, acqSort.Defaultvalue)
            If ResourceDT Is Nothing OrElse ResourceDT.Rows.Count = 0 Then
                count = 0
                grbResource.Text = Me.getMessage("รายการทรัพยากรที่ต้องการเปลี่ยนงบประมาณ ({0})", count)
                dgvResource.Rows.Clear()
                Exit Sub
            End If

            ' A "repeat" column is added to the returned table to hold the localized
            ' duplicate-check text. A repeatflag other than "0" or "1" leaves it DBNull, which
            ' ToString shows as an empty cell.
            ResourceDT.Columns.Add("repeat", GetType(String))
            count = ResourceDT.Rows.Count
            grbResource.Text = Me.getMessage("รายการทรัพยากรที่ต้องการเปลี่ยนงบประมาณ ({0})", count)

            With ResourceDT
                dgvResource.Rows.Clear()
                For i As Integer = 0 To count - 1

                    If .Rows(i)("repeatflag").ToString = "0" Then
                        .Rows(i)("repeat") = Me.getMessage("ไม่ซ้ำ")
                    ElseIf .Rows(i)("repeatflag").ToString = "1" Then
                        .Rows(i)("repeat") = Me.getMessage("ซ้ำ")
                    End If

                    ' The first cell starts the checkbox as unchecked, and the second is a 1-based
                    ' sequence number. The last cell is the line total qty × netprice: qty 3 with
                    ' netprice 250.5 gives "751.50".
                    dgvResource.Rows.Add(CStr(False), (i + 1).ToString, .Rows(i)("acqbibid").ToString, .Rows(i)("repeat").ToString, .Rows(i)("itemTitle").ToString, .Rows(i)("ISBN").ToString, .Rows(i)("VDNAME").ToString, .Rows(i)("year").ToString, .Rows(i)("edition").ToString, CDbl(.Rows(i)("price").ToString).ToString("#,##0.00"), CDbl(.Rows(i)("discount").ToString).ToString("#,##0.00"), CDbl(.Rows(i)("netprice").ToString).ToString("#,##0.00"), .Rows(i)("qty").ToString, (CInt(.Rows(i)("qty").ToString) * CDbl(.Rows(i)("netprice").ToString)).ToString("#,##0.00"))

                Next
            End With

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 2, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
    ''' <summary>
    ''' Works like Load_Resource, but the source is electronic databases. It reads edbid,
    ''' edbrepeatflag and EDBPRICE and passes "9999" and False as fixed query arguments.
    ''' </summary>
    Private Sub Load_EDB(ByVal upid As String)
        Try
            Dim count As Integer = 0

            ResourceDT = objEdb.QueryEDBApprove(_status, "", "", "", upid, False, "9999")
            If ResourceDT Is Nothing OrElse ResourceDT.Rows.Count = 0 Then
                count = 0
                grbResource.Text = Me.getMessage("รายการฐานข้อมูลอิเล็กทรอนิกส์ที่ต้องการเปลี่ยนงบประมาณ ({0})", count)
                dgvResource.Rows.Clear()
                Exit Sub
            End If

            ResourceDT.Columns.Add("repeat", GetType(String))
            count = ResourceDT.Rows.Count
            grbResource.Text = Me.getMessage("รายการฐานข้อมูลอิเล็กทรอนิกส์ที่ต้องการเปลี่ยนงบประมาณ ({0})", count)

            With ResourceDT
                dgvResource.Rows.Clear()
                For i As Integer = 0 To count - 1

                    If .Rows(i)("edbrepeatflag").ToString = "0" Then
                        .Rows(i)("repeat") = Me.getMessage("ไม่ซ้ำ")
                    ElseIf .Rows(i)("edbrepeatflag").ToString = "1" Then
                        .Rows(i)("repeat") = Me.getMessage("ซ้ำ")
                    End If


                    ' Columns 7 and 8 get empty strings to keep the price in column 9. The id that
                    ' lands in the third cell here is an edbid, where book mode puts an acqbibid.
                    dgvResource.Rows.Add(CStr(False), (i + 1).ToString, .Rows(i)("edbid").ToString, .Rows(i)("repeat").ToString, .Rows(i)("edbTitle").ToString, .Rows(i)("EDBDESCRIPTION").ToString, .Rows(i)("vendor").ToString, "", "", CDbl(.Rows(i)("EDBPRICE").ToString).ToString("#,##0.00"))

                Next
            End With


        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 3, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
    ''' <summary>
    ''' Lets the user choose the target budget for the current policy year. Only _UPID and the
    ''' header display change; the grid and sUPID stay as they were loaded.
    ''' </summary>
    Private Sub btnSelectBudget_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectBudget.Click
        Try

            Dim dlg As New DlgSelectBudget2(objpolicy.QueryCurBudgetYear(), False)
            If dlg.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' When the dialog is cancelled, _UPID keeps its previous value and nothing on the
                ' form changes.
                _UPID = dlg._UPID
                'Update status
                Select Case dlg._StatusFlag
                    Case 0
                        lblStatus.ForeColor = Color.Orange
                        lblStatus.Text = Me.getMessage("สถานะงบประมาณ : รอจัดสรร")
                    Case 1
                        lblStatus.ForeColor = Color.Green
                        lblStatus.Text = Me.getMessage("สถานะงบประมาณ : ใช้งาน")
                    Case 2
                        lblStatus.ForeColor = Color.Red
                        lblStatus.Text = Me.getMessage("สถานะงบประมาณ : ปิด")
                End Select

                'update data 
                txtBYear.Text = dlg._Year
                txtBName.Text = dlg._NameTH
                txtBCode.Text = dlg._Code
                txtBAmount.Text = CDbl(dlg._Amount).ToString("#,##0.00")
                txtBBalance.Text = CDbl(dlg._Balance).ToString("#,##0.00")
                txtBBalanceTemp.Text = CDbl(dlg._BalanceTemp).ToString("#,##0.00")
            End If


        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 3, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
#Region "Enum Data"
    ''' <summary>
    ''' Chooses which grid layout, loader, id collector and table the dialog uses.
    ''' </summary>
    Enum Changetype
        book
        edb
    End Enum
#End Region
#Region "Property"
    Private _type As Changetype
#End Region
    ''' <summary>
    ''' Collects the ids for the current mode and asks for confirmation. It then runs one UPDATE
    ''' that sets upid to _UPID for all of them.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Try
            Select Case _type
                Case Changetype.book
                    Select_ACQITEMIDList()


                    ' With nothing checked, the form shows a prompt and stays open without
                    ' touching the database.
                    If List.Count = 0 Then
                        MessageBox.Show(Me.getMessage("โปรดเลือกรายการที่ต้องการเปลี่ยนงบประมาณ"))
                        Exit Sub
                    End If

                    ItemIDList = ""
                    For Each items As String In List
                        ' Each id goes through CLng, so a non-numeric id throws here, before any
                        ' SQL runs. The trailing comma is trimmed next: "12,15," becomes "12,15".
                        ItemIDList &= CLng(items).ToString & ","
                    Next
                    ItemIDList = Mid(ItemIDList, 1, Len(ItemIDList) - 1)
                    Dim dbex As New DbExecute
                    If MessageBox.Show(Me.getMessage("ยืนยันการเปลี่ยนงบประมาณหรือไม่"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                        strSQL = "update lib_acqitem set"
                        ' _UPID must be numeric; otherwise CLng throws and the catch reports code
                        ' "06.formID.4.1".
                        strSQL &= (" upid = " & CLng(_UPID).ToString)
                        strSQL &= " where acqitemid in (" & ItemIDList & ")"
                        dbex.Execute(strSQL)
                        MessageBox.Show(Me.getMessage("แก้ไขงบประมานเรียบร้อย"))
                        ' Returning OK tells the caller that the budget was changed.
                        Me.DialogResult = Windows.Forms.DialogResult.OK
                        Me.Close()
                    Else

                        ' Declining the confirmation returns Retry, the same result as the cancel
                        ' button. Assigning DialogResult on a modally shown form also closes it.
                        Me.DialogResult = Windows.Forms.DialogResult.Retry
                        Exit Sub
                    End If
                Case Changetype.edb
                    Select_EDBIDList()

                    If List.Count = 0 Then
                        MessageBox.Show(Me.getMessage("โปรดเลือกรายการที่ต้องการเปลี่ยนงบประมาณ"))
                        Exit Sub
                    End If

                    ItemIDList = ""

                    For Each items As String In List
                        ItemIDList &= CLng(items).ToString & ","
                    Next

                    ItemIDList = Mid(ItemIDList, 1, Len(ItemIDList) - 1)

                    Dim dbex As New DbExecute

                    If MessageBox.Show(Me.getMessage("ยืนยันการเปลี่ยนงบประมาณหรือไม่"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then

                        strSQL = "update lib_acqedb set"
                        strSQL &= (" upid = " & CLng(_UPID).ToString)
                        strSQL &= " where edbid in (" & ItemIDList & ")"

                        dbex.Execute(strSQL)

                        MessageBox.Show(Me.getMessage("แก้ไขงบประมานเรียบร้อย"))
                        Me.DialogResult = Windows.Forms.DialogResult.OK
                        Me.Close()
                    Else
                        Me.DialogResult = Windows.Forms.DialogResult.Retry
                        Exit Sub
                    End If
            End Select

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 4, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
    ''' <summary>
    ''' Gathers the id cell of every checked row. In edb mode these are edbid values, used directly
    ''' in the lib_acqedb update.
    ''' </summary>
    Private Sub Select_EDBIDList()
        List = New ArrayList
        Dim dt As New DataTable
        Dim Sel As String = ""

        For Each items As DataGridViewRow In dgvResource.Rows
            ' CBool on an unset checkbox cell (Nothing) gives False, so rows never touched count
            ' as unchecked.
            If CBool(items.Cells(0).Value) = True Then

                Sel = items.Cells("ColACQBIBID").Value.ToString
                List.Add(Sel)
            End If
        Next
    End Sub
    ''' <summary>
    ''' Expands each checked record into its item ids. A record with three items adds three entries
    ''' to List, so the update moves every item of that record.
    ''' </summary>
    Private Sub Select_ACQITEMIDList()
        List = New ArrayList
        Dim dt As New DataTable
        Dim Sel As String = ""

        For Each items As DataGridViewRow In dgvResource.Rows
            If CBool(items.Cells(0).Value) = True Then
                Sel = items.Cells("ColACQBIBID").Value.ToString
                Dim dt1 As New DataTable
                Dim select_dr As String = "acqbibid = " & Sel & ""
                ' If ResourceDT holds no row with this acqbibid, dr(0) throws and the error shows
                ' through btnSave_Click's catch.
                Dim dr() As DataRow = ResourceDT.Select(select_dr)
                ' Items are looked up under sUPID, the budget they currently belong to, not under
                ' the newly chosen _UPID.
                dt1 = objApv.QueryBIBandITEM(_status, sUPID, dr(0)("acqbibid").ToString)
                If dt1.Rows.Count <> 0 Then
                    Dim c As Integer = 0


                    While c < dt1.Rows.Count
                        List.Add(dt1.Rows(c)("acqitemid").ToString)
                        c += 1
                    End While
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' Runs on the click, after it has already toggled ckbAll.Checked, so the
    ''' rows follow the box's new state.
    ''' </summary>
    Private Sub ckbAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckbAll.Click
        ' Does nothing when the grid has no rows.
        If dgvResource.RowCount > 0 Then
            Try
                Me.Cursor = Cursors.WaitCursor
                If ckbAll.Checked = True Then
                    'เลือกทั้งหมด

                    For i As Integer = 0 To dgvResource.RowCount - 1
                        dgvResource.Rows(i).Cells(0).Value = True
                        ' Yields to the message loop after each row, so the grid repaints while a
                        ' long list is updated.
                        Application.DoEvents()
                    Next

                Else

                    For i As Integer = 0 To dgvResource.RowCount - 1
                        dgvResource.Rows(i).Cells(0).Value = False
                        Application.DoEvents()
                    Next

                End If
                Me.Cursor = Cursors.Default

            Catch ex As Exception

                MessageBox.Show("Error while checking all items")
                ' The cursor is restored on both paths, so a failure does not leave the wait
                ' cursor showing.
                Me.Cursor = Cursors.Default
            End Try
        Else
        End If
    End Sub
    ''' <summary>
    ''' Closes with Retry, the same result as declining the save confirmation, so the caller cannot
    ''' tell the two apart.
    ''' </summary>
    Private Sub brnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles brnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Retry
        Me.Close()
    End Sub
    ''' <summary>
    ''' Any click on the grid flips the ColCheck2 cell of the current row.
    ''' </summary>
    Private Sub dgvResource_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvResource.Click
        If dgvResource.RowCount > 0 Then
            If CBool(dgvResource.CurrentRow.Cells("ColCheck2").Value) = True Then
                dgvResource.CurrentRow.Cells("ColCheck2").Value = False
            Else
                dgvResource.CurrentRow.Cells("ColCheck2").Value = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Keeps ckbAll consistent with the row checkboxes after a cell's content is clicked. Setting
    ''' ckbAll.Checked here does not raise its Click event, so the rows are not mass-toggled in
    ''' turn.
    ''' </summary>
    Private Sub dgvResource_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvResource.CellContentClick
        Try
            'Change to Wait cusor
            Me.Cursor = Cursors.WaitCursor
            ' Commits the pending checkbox edit, so the cell values read below already reflect the
            ' click.
            dgvResource.EndEdit()
            If dgvResource.Rows.Count > 0 Then
                Dim cot As Integer = 0
                Dim datapk As String = dgvResource.CurrentRow.Cells("ColACQBIBID").Value.ToString
                ' When the header box is checked, the first row that is unset or unchecked clears
                ' it.
                If ckbAll.Checked = True Then

                    For i As Integer = 0 To dgvResource.RowCount - 1


                        If dgvResource.Rows(i).Cells(0).Value Is Nothing Then
                            ckbAll.Checked = False
                            Me.Cursor = Cursors.Default
                            Exit Sub
                        Else
                            If CBool(dgvResource.Rows(i).Cells(0).Value) = False Then
                                ckbAll.Checked = False
                                Me.Cursor = Cursors.Default
                                Exit Sub
                            End If
                        End If

                    Next


                Else

                    ' When the header box is unchecked, it is set only if every row is checked.
                    ' The loop stops at the first unchecked row.
                    If ckbAll.Checked = False Then

                        For i As Integer = 0 To dgvResource.RowCount - 1
                            ' Unset cells are skipped without being counted, so a single unset row
                            ' keeps cot below the row count. For example, 3 rows that are all True
                            ' give cot 3 and check the box.
                            If dgvResource.Rows(i).Cells(0).Value Is Nothing Then

                            Else
                                If CBool(dgvResource.Rows(i).Cells(0).Value) = False Then
                                    Me.Cursor = Cursors.Default
                                    Exit Sub
                                Else
                                    If CBool(dgvResource.Rows(i).Cells(0).Value) = True Then
                                        cot += 1
                                    End If
                                End If
                            End If
                        Next

                        If cot = dgvResource.Rows.Count Then
                            ckbAll.Checked = True
                        End If
                    End If
                End If

            Else

            End If
            Me.Cursor = Cursors.Default
        Catch ex As Exception

            ' Any failure here only restores the cursor; the user sees no message.
            Me.Cursor = Cursors.Default
        End Try
    End Sub
End Class
