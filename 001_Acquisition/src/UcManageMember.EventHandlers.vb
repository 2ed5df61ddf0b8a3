' Lets staff manage journal subscription memberships for acquisition items listed in the
' dgvSuggestion grid, inside a partial UserControl. Searches and paging call Query_Serial and then
' Load_ACQITEM to refill the grid. Saving collects the ticked rows through Select_List into the
' shared List field, then validates the vendor, member number and invoice number, asks for
' confirmation and calls SaveMember. After a save it can open the FrmMainCheckin form from
' SerialControl.exe by reflection to create or update a holding, and then reruns the default
' query. Other handlers switch the detail panel between view and edit, print invoice follow-up
' documents and open vendor or currency dialogs.
Imports BelsaVik
Imports BelsaVik.Database

Partial Public Class UcManageMember
    Inherits System.Windows.Forms.UserControl

    '*****************************************************************
    ' Procedure 	: ClearControl
    ' Description	: clear control for editing record. 
    ' Parameters	: mode = (Edit|View)
    '*****************************************************************
    Private Sub ClearControl(ByVal mode As GlobalVar.EditMode)

        ' Only direct children of TableLayoutPanel10 are switched, so controls nested in inner
        ' containers keep their state. View greys text boxes and makes them read-only and disables
        ' combo boxes and buttons, while Edit reverses each of those settings. Any other mode
        ' value changes nothing.
        If mode = GlobalVar.EditMode.View Then
            For Each c As Control In TableLayoutPanel10.Controls
                If TypeOf (c) Is TextBox Then
                    Dim v1 As TextBox = c
                    v1.BackColor = SystemColors.Control
                    v1.ReadOnly = True
                    v1.BorderStyle = BorderStyle.FixedSingle
                End If
                If TypeOf (c) Is ComboBox Then
                    Dim v2 As ComboBox = c
                    v2.Enabled = False
                End If
                If TypeOf (c) Is Button Then
                    Dim v3 As Button = c
                    v3.Enabled = False
                End If
            Next
        ElseIf mode = GlobalVar.EditMode.Edit Then
            For Each c As Control In TableLayoutPanel10.Controls
                If TypeOf (c) Is TextBox Then
                    Dim v1 As TextBox = c
                    v1.BackColor = SystemColors.Window
                    v1.ReadOnly = False
                    v1.BorderStyle = BorderStyle.Fixed3D
                End If
                If TypeOf (c) Is ComboBox Then
                    Dim v2 As ComboBox = c
                    v2.Enabled = True
                End If
                If TypeOf (c) Is Button Then
                    Dim v3 As Button = c
                    v3.Enabled = True
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Sets editmode before checking the grid, then on a non-empty grid opens Panel2, fills it with
    ''' Load_Detail and unlocks its fields. Load_Detail runs before ClearControl, so the fields are
    ''' filled first and then made editable.
    ''' </summary>
    Private Sub tsbEditDetail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbEditDetail.Click
        editmode = True
        If dgvSuggestion.Rows.Count = 0 Then
            Exit Sub
        End If
        SplitContainer1.Panel2Collapsed = False
        Load_Detail()
        ClearControl(GlobalVar.EditMode.Edit)

    End Sub

    ''' <summary>
    ''' This is the reverse of the edit button: it reloads the details with editmode False and locks
    ''' the fields for viewing.
    ''' </summary>
    Private Sub tsbclear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        editmode = False
        Load_Detail()
        ClearControl(GlobalVar.EditMode.View)
    End Sub

    ''' <summary>
    ''' Reruns Query_Serial with fixed arguments instead of the current filter combos, then shows
    ''' the first page (index 0).
    ''' </summary>
    Private Sub tsbRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbRefresh.Click
        Query_Serial(status, "9999", "9999", "9999", 999, "")
        Load_ACQITEM(0)
    End Sub

    Private Sub tsbSaveMember_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSaveMember.Click
        ' Checks run in a fixed order, and the first failure shows a warning and stops: at least
        ' one ticked row, a vendor other than the "0" entry, a non-blank member number, and a
        ' non-blank invoice number. Only after all of them pass does the Yes/No confirmation
        ' appear.
        If dgvSuggestion.RowCount = 0 Then
            Exit Sub
        End If
        Try
            Select_List()
            If List.Count = 0 Then
                MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "เลือกรายการที่ต้องบันทึกข้อมูลการเป็นสมาชิกวารสาร"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
            If cmbVendor.SelectedValue.ToString = "0" Then
                MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "โปรดระบุตัวแทนจำหน่าย"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
            If txtMemberNo.Text.Trim = "" Then
                MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "โปรดระบุรหัสสมาชิก"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
            If txtInvoiceNo.Text.Trim = "" Then
                MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "โปรดระบุเลขที่ใบเสร็จรับเงิน"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
            If MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "ยืนยันการบันทึกข้อมูลการเป็นสมาชิกวารสารหรือไม่"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                If SaveMember() Then
                    MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "บันทึกข้อมูลเรียบร้อยแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    ' The holding form is offered only after SaveMember returns True. When
                    ' HoldingID is set, the existing holding id comes from
                    ' checkRepeatBibIDHolding, and an empty result selects CreateNew while a
                    ' non-empty one selects Update.
                    If HoldingID <> "" Then
                        If MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "คุณต้องการสร้างรายการ Marc Holding เพื่อเชื่อมโยงกับข้อมูลการสมัครสมาชิกหรือไม่"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then

                            ' Loads SerialControl.exe from the SerialControl subfolder of the
                            ' application directory and looks up FrmMainCheckin under that
                            ' assembly's name. The form is used only if it implements
                            ' ItfMainCheckin. Any open instance of the same type among the
                            ' parent's controls is disposed first, so the new form replaces it.
                            Dim w As Reflection.Assembly = Reflection.Assembly.LoadFrom(My.Application.Info.DirectoryPath & "\SerialControl\SerialControl.exe")
                            Dim formType As Type = w.GetType(w.GetName().Name & ".FrmMainCheckin")
                            If GetType(ItfMainCheckin).IsAssignableFrom(formType) Then
                                For Each c As Control In Parent.Controls
                                    If c.GetType Is formType Then
                                        c.Dispose()
                                    End If
                                Next

                                Dim IMainCheckin As ItfMainCheckin = Activator.CreateInstance(formType)
                                Dim frmMainCheckin As Form = IMainCheckin.getForm(BIBID, objAcqSrl.checkRepeatBibIDHolding(BIBID, LocationID), If(objAcqSrl.checkRepeatBibIDHolding(BIBID, LocationID) = "", SerialMode.CreateNew, SerialMode.Update))
                                frmMainCheckin.MdiParent = PublicVar.MainForm
                                frmMainCheckin.WindowState = FormWindowState.Maximized
                                frmMainCheckin.Show()
                            End If

                        End If
                    Else
                        ' With no HoldingID, the form is always opened in CreateNew mode with an
                        ' empty holding id.
                        If MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "คุณต้องการสร้างรายการ Marc Holding เพื่อเชื่อมโยงกับข้อมูลการสมัครสมาชิกหรือไม่"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then

                            Dim w As Reflection.Assembly = Reflection.Assembly.LoadFrom(My.Application.Info.DirectoryPath & "\SerialControl\SerialControl.exe")
                            Dim formType As Type = w.GetType(w.GetName().Name & ".FrmMainCheckin")
                            If GetType(ItfMainCheckin).IsAssignableFrom(formType) Then
                                For Each c As Control In Parent.Controls
                                    If c.GetType Is formType Then
                                        c.Dispose()
                                    End If
                                Next

                                Dim IMainCheckin As ItfMainCheckin = Activator.CreateInstance(formType)
                                Dim frmMainCheckin As Form = IMainCheckin.getForm(BIBID, "", SerialMode.CreateNew)
                                frmMainCheckin.MdiParent = PublicVar.MainForm
                                frmMainCheckin.WindowState = FormWindowState.Maximized
                                frmMainCheckin.Show()
                            End If

                        End If
                    End If


                    ' After a successful save, whatever the holding choice, the grid goes back to
                    ' the default query on page 0 and both entry boxes are cleared.
                    Query_Serial(status, "9999", "9999", "9999", 999, "")
                    Load_ACQITEM(0)

                    txtMemberNo.Text = ""
                    txtInvoiceNo.Text = ""
                End If

            End If
        Catch ex As Exception
            ' The error message is an identifier built from "06", formId, 15 and 1 joined with
            ' dots, followed by the exception text.
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 15, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try

    End Sub

    ''' <summary>
    ''' Enter runs the same filtered search as btnSearch: location, budget and patron values, the
    ''' search-type index, and the search text passed through ReTextToInsert. The wait cursor is
    ''' shown while it runs.
    ''' </summary>
    Private Sub txtSearch_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSearch.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                Me.Cursor = Cursors.WaitCursor
                Query_Serial(status, cmblocation.SelectedValue.ToString, cmbSearchBudget.SelectedValue.ToString, cmbPatron.SelectedValue.ToString, cmbSearchType.SelectedIndex, objClass.ReTextToInsert(txtSearch.Text))
                Load_ACQITEM(0)
                Me.Cursor = Cursors.Default
        End Select
    End Sub

    ''' <summary>
    ''' Resets the member location combo to the configured library location and clears the member
    ''' and invoice numbers. The vendor selection is left as it is.
    ''' </summary>
    Private Sub tsbUndoSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbUndoSave.Click
        SelectValue(cmbMLocation, BelsaVik.Library.LibConfig.LocationID)
        txtMemberNo.Text = ""
        txtInvoiceNo.Text = ""
    End Sub

    ''' <summary>
    ''' The vendor list is reloaded only when the dialog returns OK, so a newly added vendor can
    ''' then be chosen in cmbVendor.
    ''' </summary>
    Private Sub btnAddVenndor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddVenndor.Click
        Dim frmVendor As New FrmAddVendor(True, False, False, False, False, False)
        If frmVendor.ShowDialog = Windows.Forms.DialogResult.OK Then
            Load_Vendor()
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds List from scratch on each call, holding the ColACQBIBID value of every row whose
    ''' first cell is ticked. An empty cell value converts to False, so untouched rows are skipped.
    ''' </summary>
    Private Sub Select_List()
        List = New ArrayList
        For Each r As DataGridViewRow In dgvSuggestion.Rows
            If r.Cells(0).Value Then
                List.Add(r.Cells("ColACQBIBID").Value.ToString)

            End If
        Next

    End Sub
    ''' <summary>
    ''' List is used only to require at least one ticked row. The document template is "register-EN"
    ''' when SysCulture is "en" and "register-TH" for any other culture.
    ''' </summary>
    Private Sub tsbPrintInvoice_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbPrintInvoice.Click
        If dgvSuggestion.RowCount = 0 Then
            Exit Sub
        End If


        Select_List()
        If List.Count = 0 Then
            MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "เลือกรายการที่ต้องการออกใบทวงถามใบเสร็จรับเงิน"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        Else
            Dim dt As New DataTable
            If LocalSettings.Default.SysCulture.ToString = "en" Then
                dt = objDoc.GetDocument("register", "register-EN", True, ACQBIBID, "", CInt(status), "", acqSort.Defaultvalue)
            Else
                dt = objDoc.GetDocument("register", "register-TH", True, ACQBIBID, "", CInt(status), "", acqSort.Defaultvalue)
            End If
            Dim frm As New FrmShowDocument(dt, FrmShowDocument.Doc.JCallInvoice)
            If frm.ShowDialog = Windows.Forms.DialogResult.OK Then

            End If
        End If
    End Sub

    ''' <summary>
    ''' Page indexes are zero-based: First uses 0 and Last uses pageCount - 1, so with 5 pages Last
    ''' loads index 4. Prev and Next change pageNo by one without bounds checks here.
    ''' </summary>
    Private Sub btnFirst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFirst.Click
        pageNo = 0
        Load_ACQITEM(pageNo)
    End Sub
    Private Sub btnPrev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrev.Click
        pageNo -= 1
        Load_ACQITEM(pageNo)
    End Sub
    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        pageNo += 1
        Load_ACQITEM(pageNo)

    End Sub
    Private Sub btnLast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLast.Click
        pageNo = pageCount - 1
        Load_ACQITEM(pageNo)

    End Sub
    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        Query_Serial(status, cmblocation.SelectedValue.ToString, cmbSearchBudget.SelectedValue.ToString, cmbPatron.SelectedValue.ToString, cmbSearchType.SelectedIndex, objClass.ReTextToInsert(txtSearch.Text))
        Load_ACQITEM(0)
    End Sub

    ''' <summary>
    ''' The page box is one-based, so typing 3 loads index 2. Math.Max turns 0 or negative input
    ''' into index 0, and text that does not parse as an integer does nothing.
    ''' </summary>
    Private Sub txtPage_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPage.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                Dim pageValue As Integer
                If Not Integer.TryParse(txtPage.Text, pageValue) Then Exit Sub
                Me.Cursor = Cursors.WaitCursor
                Load_ACQITEM(Math.Max(pageValue - 1, 0))
                Me.Cursor = Cursors.Default
        End Select
    End Sub

    ''' <summary>
    ''' Allows ASCII control characters (0–31, which covers Backspace), digits 0–9 (48–57) and
    ''' Delete (127). Every other key is suppressed by setting Handled.
    ''' </summary>
    Private Sub txtPage_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPage.KeyPress
        Select Case Asc(e.KeyChar)
            Case 0 To 31
            Case 48 To 57
            Case 127
            Case Else
                e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' Same reflection path as after a save: any existing FrmMainCheckin under the parent is
    ''' disposed, and the mode is chosen by whether checkRepeatBibIDHolding returns an existing
    ''' holding for BIBID and LocationID.
    ''' </summary>
    Private Sub tsbCreateHolding_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim w As Reflection.Assembly = Reflection.Assembly.LoadFrom(My.Application.Info.DirectoryPath & "\SerialControl\SerialControl.exe")
        Dim formType As Type = w.GetType(w.GetName().Name & ".FrmMainCheckin")
        If GetType(ItfMainCheckin).IsAssignableFrom(formType) Then
            For Each c As Control In Parent.Controls
                If c.GetType Is formType Then
                    c.Dispose()
                End If
            Next

            Dim IMainCheckin As ItfMainCheckin = Activator.CreateInstance(formType)
            Dim frmMainCheckin As Form = IMainCheckin.getForm(BIBID, objAcqSrl.checkRepeatBibIDHolding(BIBID, LocationID), If(objAcqSrl.checkRepeatBibIDHolding(BIBID, LocationID) = "", SerialMode.CreateNew, SerialMode.Update))
            frmMainCheckin.MdiParent = PublicVar.MainForm
            frmMainCheckin.WindowState = FormWindowState.Maximized
            frmMainCheckin.Show()
        End If


    End Sub

    ''' <summary>
    ''' Despite its name, this handler runs on SelectedIndexChanged; it returns to page 0 and
    ''' reloads, and does nothing while the grid is empty.
    ''' </summary>
    Private Sub cmbListNum_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbListNum.SelectedIndexChanged
        If dgvSuggestion.RowCount = 0 Then Exit Sub
        pageNo = 0
        Load_ACQITEM(pageNo)
    End Sub

    ''' <summary>
    ''' Opens the currency dialog modally; its result is not used here.
    ''' </summary>
    Private Sub btnRate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRate.Click
        Dim frmRate As New DlgCurrency
        If frmRate.ShowDialog = Windows.Forms.DialogResult.OK Then

        End If
    End Sub

    Private Sub btnRate_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRate.MouseHover
        ToolTip1.Show("Exchange Rate", btnRate)
    End Sub

    ''' <summary>
    ''' Returns the vdid in lib_acqsrlregister for a given acqbibid and acqitemid, or "" when either
    ''' id is not a Long, no value is found or any exception occurs. Both ids are parsed as Long
    ''' before being placed in the SQL text, so only numbers reach the query; for example, "12" and
    ''' "7" give "select vdid from lib_acqsrlregister where acqbibid=12 and acqitemid=7". The text
    ''' is stored in the shared strSQL field.
    ''' </summary>
    Private Function getRegisVdid(ByVal acqBibIdValue As String, ByVal acqitemid As String) As String
        Try
            Dim bibIdNumber As Long
            Dim itemIdNumber As Long
            If Not Long.TryParse(acqBibIdValue, bibIdNumber) OrElse Not Long.TryParse(acqitemid, itemIdNumber) Then
                Return ""
            End If
            strSQL = "select vdid from lib_acqsrlregister where acqbibid=" & bibIdNumber & " and acqitemid=" & itemIdNumber & ""
            Dim dbExc As New DbExecute
            Dim acqVdid As String = ""
            acqVdid = dbExc.GetResult(strSQL)
            If acqVdid <> "" Then
                Return acqVdid
            Else
                Return ""
            End If

        Catch ex As Exception
            Return ""
        End Try
    End Function

End Class
