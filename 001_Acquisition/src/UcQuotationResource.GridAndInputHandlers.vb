' Event handlers for a user control that lists acquisition items in the dgvSuggestion grid and
' shows the selected item in a detail panel. Selecting a row stores ACQBIBID, ACQITEMID and
' ItemUPID, then calls Load_Detail unless editmode is set. Paging controls all pass a zero-based
' page index to Load_ACQITEM, using the shared pageNo and pageCount. Refresh and delete first
' rebuild the result set with Query_AcqItem and then reload a page. Other handlers keep the check
' column in step with ckbAll, filter keystrokes in numeric text boxes, swap the detail control by
' material type and look up an approver through the Patron assembly.
Imports System.IO
Imports System.Windows.Forms
Imports VB = Microsoft.VisualBasic
Partial Public Class UcQuotationResource
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Keeps ckbAll in step with the check column (cell 0). If ckbAll is ticked, the first row that
    ''' is empty or False unticks it. Otherwise any explicit False exits at once, while empty cells
    ''' are skipped and not counted. ckbAll is ticked only when the count of True cells equals the
    ''' row count. For example, 3 rows all True give countchk 3 = 3, so ckbAll is ticked. A grid
    ''' with any empty cell never reaches that equality.
    ''' </summary>
    Private Sub dgvSuggestion_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvSuggestion.CellContentClick
        Dim ACQBIBID As String = ""
        Try
            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
            Me.dgvSuggestion.EndEdit()
            If Me.dgvSuggestion.Rows.Count > 0 Then
                Dim countchk As Integer = 0
                ' With no current row, this Value read throws, and the Catch only restores the
                ' cursor.
                ACQBIBID = dgvSuggestion.CurrentRow.Cells("ColACQBIBID").Value.ToString
                If Me.ckbAll.Checked = True Then
                    ' ถ้าติ๊กเลือกช่องยุบรวมอยู่แล้ว
                    For i As Integer = 0 To Me.dgvSuggestion.RowCount - 1
                        If Me.dgvSuggestion.Rows(i).Cells(0).Value Is Nothing Then
                            Me.ckbAll.Checked = False
                            Me.Cursor = System.Windows.Forms.Cursors.Default
                            Exit Sub
                        Else
                            If CBool(Me.dgvSuggestion.Rows(i).Cells(0).Value) = False Then
                                Me.ckbAll.Checked = False
                                Me.Cursor = System.Windows.Forms.Cursors.Default
                                Exit Sub
                            End If
                        End If
                    Next
                Else
                    ' ถ้าติ๊กเลือกช่องยุบรวมยังไม่ถูกเลือก
                    If Me.ckbAll.Checked = False Then
                        For i = 0 To Me.dgvSuggestion.RowCount - 1
                            If Me.dgvSuggestion.Rows(i).Cells(0).Value Is Nothing Then
                                Continue For
                            Else
                                If CBool(Me.dgvSuggestion.Rows(i).Cells(0).Value) = False Then
                                    Me.Cursor = System.Windows.Forms.Cursors.Default
                                    Exit Sub
                                Else
                                    If CBool(Me.dgvSuggestion.Rows(i).Cells(0).Value) = True Then
                                        countchk = countchk + 1
                                    End If
                                End If
                            End If
                        Next
                        ' Rows.Count is compared with the number of True cells, so every row must
                        ' be explicitly ticked.
                        If countchk = Me.dgvSuggestion.Rows.Count Then
                            Me.ckbAll.Checked = True
                        End If
                    End If
                End If
            Else

            End If
            Me.Cursor = System.Windows.Forms.Cursors.Default
        Catch ex As Exception
            ' Restores the cursor so a failure does not leave the wait cursor showing.
            Me.Cursor = System.Windows.Forms.Cursors.Default
        End Try

    End Sub
    ''' <summary>
    ''' Collapses the children that follow parentRowID, meaning consecutive rows whose column 1 is
    ''' blank, then sets the parent's Colexpand to "1". It exits without changes when the current
    ''' row's column 1 is blank. Example: parent at 2, rows 3 and 4 blank, row 5 not blank.
    ''' RemoveAt(3) runs twice because each removal shifts the next row into index 3. The loop then
    ''' stops when the former row 5 fills index 3.
    ''' </summary>
    Private Sub remChild(parentRowID As Integer)

        Dim i As Integer = parentRowID + 1
        Try
            If Trim(Me.dgvSuggestion.CurrentRow.Cells(1).Value.ToString) = "" Then
                Exit Sub
            Else
                ' If parentRowID is the last row, i is past the end, so Rows(i) throws and the
                ' Catch shows the warning instead.
                Do While Trim(Me.dgvSuggestion.Rows(i).Cells(1).Value.ToString) = ""
                    Me.dgvSuggestion.Rows.RemoveAt(i)
                    ' i never advances, so this check stops the loop once the last row has been
                    ' removed.
                    If i = Me.dgvSuggestion.Rows.Count Then
                        Exit Do
                    End If
                Loop
            End If
            Me.dgvSuggestion.Rows(parentRowID).Cells("Colexpand").Value = "1"
        Catch ex As Exception
            MessageBox.Show("ไม่สามารถซ่อนรายการย่อยได้", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Sub dgvSuggestion_DoubleClick(sender As Object, e As EventArgs) Handles dgvSuggestion.DoubleClick
    End Sub

    ''' <summary>
    ''' Title and author fields switch to keyboard layout 1, while the code and number fields below
    ''' switch to 0.
    ''' </summary>
    Private Sub txtBookTitle_GotFocus(sender As Object, e As EventArgs)
        objClass.ChangeKeyBoard(1)
    End Sub
    Private Sub txtAuthor_GotFocus(sender As Object, e As EventArgs)
        objClass.ChangeKeyBoard(1)
    End Sub
    ''' <summary>
    ''' ใส่ภาษาอังกฤษ
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub txtISBN_GotFocus(sender As Object, e As EventArgs)
        objClass.ChangeKeyBoard(0)
    End Sub
    Private Sub txtEdition_GotFocus(sender As Object, e As EventArgs)
        objClass.ChangeKeyBoard(0)
    End Sub

    Private Sub txtYear_GotFocus(sender As Object, e As EventArgs)
        objClass.ChangeKeyBoard(0)
    End Sub

    Private Sub txtUnit_GotFocus(sender As Object, e As EventArgs)
        objClass.ChangeKeyBoard(0)
    End Sub
    Private Sub txtQuantity_GotFocus(sender As Object, e As EventArgs)
        objClass.ChangeKeyBoard(0)
    End Sub

    Private Sub txtPrice_GotFocus(sender As Object, e As EventArgs)
        objClass.ChangeKeyBoard(0)
    End Sub

    ''' <summary>
    ''' Accepts control characters, digits 0–9, 88 (uppercase X) and 127. Setting Handled suppresses
    ''' every other key, so a lowercase x is refused. Empty Case branches leave Handled False, which
    ''' lets the key through.
    ''' </summary>
    Private Sub txtISBN_KeyPress(sender As Object, e As KeyPressEventArgs)
        Select Case Asc(e.KeyChar)
            Case 0 To 31 ' Allow control characters
            Case 48 To 57
            Case 88
            Case 127 ' Delete
                Exit Sub
            Case Else
                e.Handled = True
                Exit Sub
        End Select
    End Sub

    ''' <summary>
    ''' Only individual characters are filtered, not their order or count, so text such as "1,,2..3"
    ''' can still be typed.
    ''' </summary>
    Private Sub txtNetprice_KeyPress(sender As Object, e As KeyPressEventArgs)
        Select Case Asc(e.KeyChar)
            Case 0 To 31 ' Allow control characters
            Case Asc(",")
            Case Asc(".")
            Case 48 To 57
            Case 127 ' Delete
                Exit Sub
            Case Else
                e.Handled = True
                Exit Sub
        End Select
    End Sub
    ''' <summary>
    ''' Same filter as the net price box: digits plus comma and period.
    ''' </summary>
    Private Sub txtPrice_KeyPress(sender As Object, e As KeyPressEventArgs)
        Select Case Asc(e.KeyChar)
            Case 0 To 31 ' Allow control characters
            Case Asc(",")
            Case Asc(".")
            Case 48 To 57
            Case 127 ' Delete
                Exit Sub
            Case Else
                e.Handled = True
                Exit Sub
        End Select
    End Sub
    ''' <summary>
    ''' Digits only, so decimals and signs are refused.
    ''' </summary>
    Private Sub txtQuantity_KeyPress(sender As Object, e As KeyPressEventArgs)
        Select Case Asc(e.KeyChar)
            Case 0 To 31 ' Allow control characters
            Case 48 To 57
            Case 127 ' Delete
                Exit Sub
            Case Else
                e.Handled = True
                Exit Sub
        End Select
    End Sub

    ''' <summary>
    ''' Digits only, with no limit on length.
    ''' </summary>
    Private Sub txtYear_KeyPress(sender As Object, e As KeyPressEventArgs)
        Select Case Asc(e.KeyChar)
            Case 0 To 31 ' Allow control characters
            Case 48 To 57
            Case 127 ' Delete
                Exit Sub
            Case Else
                e.Handled = True
                Exit Sub
        End Select
    End Sub

    ''' <summary>
    ''' Same character set as the price boxes.
    ''' </summary>
    Private Sub txtUnit_KeyPress(sender As Object, e As KeyPressEventArgs)
        Select Case Asc(e.KeyChar)
            Case 0 To 31 ' Allow control characters
            Case Asc(",")
            Case Asc(".")
            Case 48 To 57
            Case 127 ' Delete
                Exit Sub
            Case Else
                e.Handled = True
                Exit Sub
        End Select
    End Sub

    ''' <summary>
    ''' Loads Patron.exe from the Patron folder under the application directory by reflection. It
    ''' then resolves the type "&lt;assembly name&gt;.FrmPTSearch". Only if that type implements
    ''' BelsaVik.ItfPatronSearch is it created, given search type 2 and shown modally. The Handles
    ''' clause for btnSelectUser.Click is on the empty btnSelectUser_Click_1, not on this method.
    ''' </summary>
    Private Sub btnSelectUser_Click(sender As Object, e As EventArgs)
        'ดึงข้อมูลจาก table patron
        Dim frm As Form

        If System.IO.File.Exists(My.Application.Info.DirectoryPath & "\Patron\Patron.exe") = True Then
            ' File was found
            Dim patronAssembly As System.Reflection.Assembly = System.Reflection.Assembly.LoadFrom(My.Application.Info.DirectoryPath & "\Patron\Patron.exe")
            Dim searchFormType As Type
            ' GetType returns Nothing for a missing type, and IsAssignableFrom(Nothing) is False,
            ' so no form is shown in that case.
            searchFormType = patronAssembly.GetType(patronAssembly.GetName.Name + ".FrmPTSearch")

            If GetType(BelsaVik.ItfPatronSearch).IsAssignableFrom(searchFormType) = True Then

                Dim obj As BelsaVik.ItfPatronSearch = Nothing
                obj = Activator.CreateInstance(searchFormType)

                frm = obj.getForm
                obj.sSearchType = 2
                ' ตรวจสอบการกดปุ่ม ตกลง/ไม่ตกลง
                If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                    ' UserID changes only on OK, and a cancel keeps the previous member.
                    UserID = obj.sMemberID
                End If
            End If
        Else
            ' Display message.
            MessageBox.Show("The system does not support the Patron module.", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
        ' Runs on every path, including a missing module or a cancel, so the name is refreshed
        ' from whatever UserID already holds.
        txtApprover.Text = objClass.GetUserNameByMemberid(UserID)
    End Sub

    ''' <summary>
    ''' The page box is one-based, so typing 3 and pressing Enter calls Load_ACQITEM(2). Text that
    ''' does not parse leaves the grid unchanged.
    ''' </summary>
    Private Sub txtPage_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPage.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
                Dim page As Integer
                If Integer.TryParse(Me.txtPage.Text, page) Then
                    Call Me.Load_ACQITEM(page - 1)
                End If
                Me.Cursor = System.Windows.Forms.Cursors.Default
            Case Else

        End Select
    End Sub

    Private Sub txtPage_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtPage.KeyPress
        Select Case Asc(e.KeyChar)
            Case 0 To 31 ' Allow control characters
            Case 48 To 57
            Case 127 ' Delete
                Exit Sub
            Case Else
                e.Handled = True
                Exit Sub
        End Select
    End Sub

    Private Sub btnSelectUser_Click_1(sender As Object, e As EventArgs) Handles btnSelectUser.Click
    End Sub

    ''' <summary>
    ''' Clears only the displayed name; UserID keeps its value.
    ''' </summary>
    Private Sub btnClear_Click(sender As Object, e As EventArgs)
        Me.txtApprover.Clear()

    End Sub

    ''' <summary>
    ''' Rebuilds the result set with the same fixed arguments used after a delete, then shows the
    ''' first page.
    ''' </summary>
    Private Sub tsbRefresh_Click(sender As Object, e As EventArgs) Handles tsbRefresh.Click
        Call Query_AcqItem("4", "", 0, "", "9999", "9999", "9999", "9999", "", "", "9999")
        Call Load_ACQITEM(0)

    End Sub

    ''' <summary>
    ''' Value "1" shows UcBook, "4" shows UcMap, and "3", "5", "6" and "7" show UcComputerFile, each
    ''' created in "view" mode. Any other value leaves the panel as it is. Only the field of the
    ''' selected kind is disposed before it is replaced; controls of other kinds are removed by
    ''' Clear but stay in their fields. Exceptions are ignored, for example a Nothing SelectedValue
    ''' throwing on ToString.
    ''' </summary>
    Private Sub cmbMatType_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmbMatType.SelectedValueChanged
        Try
            Select Case Me.cmbMatType.SelectedValue.ToString
                Case "1" ' Book
                    Try
                        pnlDetail.Controls.Clear()
                        If objBook IsNot Nothing Then
                            objBook.Dispose()
                        End If
                        objBook = New UcBook("view")
                        ' The panel takes the new control's designed size before Fill docking is
                        ' applied.
                        pnlDetail.Size = objBook.Size
                        pnlDetail.Controls.Add(objBook)
                        objBook.Dock = DockStyle.Fill

                    Catch ex As Exception

                    End Try
                Case "4" ' Map
                    Try
                        pnlDetail.Controls.Clear()
                        If objMap IsNot Nothing Then
                            objMap.Dispose()
                        End If
                        objMap = New UcMap("view")
                        pnlDetail.Size = objMap.Size
                        pnlDetail.Controls.Add(objMap)
                        objMap.Dock = DockStyle.Fill
                    Catch ex As Exception

                    End Try
                Case "3", "5", "6", "7"
                    Try
                        pnlDetail.Controls.Clear()
                        If objComputer IsNot Nothing Then
                            objComputer.Dispose()
                        End If
                        objComputer = New UcComputerFile("view")
                        pnlDetail.Size = objComputer.Size
                        pnlDetail.Controls.Add(objComputer)
                        objComputer.Dock = DockStyle.Fill
                    Catch ex As Exception

                    End Try
            End Select

        Catch ex As Exception

        End Try
    End Sub

    Private Sub tsbSearch_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbSearch.Click
        pnCondition1.Visible = Not pnCondition1.Visible
    End Sub

    Private Sub lblSplit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles lblSplit.Click
        SplitContainer1.Panel2Collapsed = Not SplitContainer1.Panel2Collapsed
        ' Image 1 is shown while the panel is collapsed, image 0 while it is open.
        lblSplit.ImageIndex = If(SplitContainer1.Panel2Collapsed, 1, 0)
    End Sub

    Private Sub btnFirst_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnFirst.Click
        Load_ACQITEM(0)
    End Sub

    Private Sub btnPrev_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnPrev.Click
        ' No bounds check is done here, so from page 0 this passes -1 to Load_ACQITEM.
        Load_ACQITEM(pageNo - 1)
    End Sub

    Private Sub btnNext_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnNext.Click
        Load_ACQITEM(pageNo + 1)
    End Sub

    Private Sub btnLast_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnLast.Click
        ' pageCount is a count, so the last zero-based page is pageCount - 1.
        Load_ACQITEM(pageCount - 1)
    End Sub

    Private Sub cmbListNum_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbListNum.SelectedIndexChanged
        ' A new page size restarts at the first page, but only when SGDT already holds rows.
        If SGDT IsNot Nothing AndAlso SGDT.Rows.Count > 0 Then Load_ACQITEM(0)
    End Sub

    Private Sub dgvSuggestion_Click(ByVal sender As Object, ByVal e As EventArgs) Handles dgvSuggestion.Click
        ' Any click on the grid flips ColCheck of the current row. CBool(Nothing) is False, so an
        ' empty cell becomes True.
        If dgvSuggestion.CurrentRow IsNot Nothing Then dgvSuggestion.CurrentRow.Cells("ColCheck").Value = Not CBool(dgvSuggestion.CurrentRow.Cells("ColCheck").Value)
    End Sub

    Private Sub ckbAll_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ckbAll.Click
        ' A CheckBox updates Checked before Click is raised, so every row receives the new state.
        For Each row As DataGridViewRow In dgvSuggestion.Rows
            row.Cells("ColCheck").Value = ckbAll.Checked
        Next
    End Sub

    ''' <summary>
    ''' Shows the chosen title, in the budget unit of its row, in the detail panel.
    ''' </summary>
    Private Sub dgvSuggestion_SelectionChanged(ByVal sender As Object, ByVal e As EventArgs) Handles dgvSuggestion.SelectionChanged
        If dgvSuggestion.CurrentRow Is Nothing Then Exit Sub
        ' Rows.Add raises this before the new row's cells are filled, so a cell may be Nothing.
        ACQBIBID = Convert.ToString(dgvSuggestion.CurrentRow.Cells("ColACQBIBID").Value)
        ACQITEMID = Convert.ToString(dgvSuggestion.CurrentRow.Cells("ColACQITEMID").Value)
        ItemUPID = Convert.ToString(dgvSuggestion.CurrentRow.Cells("Colupid").Value)
        ' The IDs are updated even in edit mode; only the reload of the detail panel is skipped.
        If Not editmode Then Load_Detail()
    End Sub

    ''' <summary>
    ''' Runs for every formatted cell. For ColPic it reads the current row rather than e.RowIndex,
    ''' so every ColPic cell reports the current row's status. The tooltip shows at the mouse
    ''' position for 1000 ms for "No" or "Yes", and for any other value no tooltip is shown.
    ''' </summary>
    Private Sub dgvSuggestion_CellFormatting(ByVal sender As Object, ByVal e As DataGridViewCellFormattingEventArgs) Handles dgvSuggestion.CellFormatting
        Dim p As Point = Me.PointToClient(MousePosition)
        If dgvSuggestion.Columns(e.ColumnIndex).Name = "ColPic" Then
            If dgvSuggestion.CurrentRow.Cells("ColComplete").Value.ToString = "No" Then
                ToolTip1.Show("ข้อมูลทรัพยากรไม่สมบูรณ์" & vbNewLine & dgvSuggestion.CurrentRow.Cells("ColCompleteComment").Value.ToString, Me, p, 1000)
            ElseIf dgvSuggestion.CurrentRow.Cells("ColComplete").Value.ToString = "Yes" Then
                ToolTip1.Show("ข้อมูลทรัพยากรสมบูรณ์" & vbNewLine & dgvSuggestion.CurrentRow.Cells("ColCompleteComment").Value.ToString, Me, p, 1000)
            End If
        End If
    End Sub

    ''' <summary>Withdraws the current title from the price agreement (Del_ACQITEM) and lists again.</summary>
    Private Sub tsbDelete_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbDelete.Click
        ' The result set is rebuilt and the current page reloaded only when Del_ACQITEM returns
        ' True.
        If Del_ACQITEM() Then
            Query_AcqItem("4", "", 0, "", "9999", "9999", "9999", "9999", "", "", "9999")
            Load_ACQITEM(pageNo)
        End If
    End Sub

End Class
