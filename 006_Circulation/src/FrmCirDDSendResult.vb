' Loads a request group by its code, shows its header, payment and evidence details, and splits
' its items into a pending grid and a sent grid by item status. The user moves items between the
' two grids, uploads or views an evidence file through a file server whose base addresses come
' from lib_fileurl, and may pay the group's charge by cash or deposit. Load_GRP sets reqGrpCode
' and reqGrpID, which upload, payment and saving then rely on, so a group must be loaded first.
' Saving sends the sent-grid item IDs, evidence name, note and officer codes through
' RequestGroup.update, and btnClear_Click resets every field for the next code.
Imports BelsaVik.Database
Imports BelsaVik.FileUploader
Imports System.IO

Public Class FrmCirDDSendResult
    Private FormID As String = "35"
    ''' <summary>
    ''' Group ID resolved from the code by Load_GRP; it names uploaded evidence files, so a group
    ''' must be loaded before uploading.
    ''' </summary>
    Private reqGrpID As String
    ''' <summary>
    ''' Group code that Refresh, btnPay_Click and SaveExamine pass to RequestGroup; set by the
    ''' second constructor or by Load_GRP and emptied by btnClear_Click.
    ''' </summary>
    Private reqGrpCode As String
    Private isExistExamGrp As Boolean 'เช็คการตรวจสอบทรัพยากรเพื่อส่งตรวจ
    Private omode As BelsaVik.OpenMode
    ''' <summary>
    ''' Shared by GetFileURL, which overwrites it on each call.
    ''' </summary>
    Private strSQL As String
    Private objReqGrp As RequestGroup
    Dim targetURL As String = ""
        ''' <summary>
        ''' Used when no group is given: the code box is tinted with the Info colour and focused so
        ''' the user can type or scan a code.
        ''' </summary>
        Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        txtGRPCODE.BackColor = System.Drawing.SystemColors.Info
        txtGRPCODE.Select()
        txtGRPCODE.Focus()

    End Sub
    ''' <summary>
    ''' Only stores the code; nothing is loaded until Refresh runs, which calls Load_GRP.
    ''' </summary>
    Sub New(ByVal GrpID As String)

        ' This call is required by the designer.
        InitializeComponent()

        reqGrpCode = GrpID
    End Sub
    Public Overrides Sub Refresh()
        MyBase.Refresh()
        ' Skipped while no code is known, as after the default constructor or btnClear_Click.
        If reqGrpCode <> "" Then
            Load_GRP(reqGrpCode)
        End If
    End Sub
    Private Sub FrmCirDDSendResult_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ttEvidence.SetToolTip(ptbHelpEvidence, getMessage("รองรับประเภทไฟล์ *.pdf, *.bmp, *.png, *.jpg, *.jpeg"))
        ttItems.SetToolTip(ptbHelpItems, getMessage("เลือกทรัพยากรที่จัดส่งสำเร็จไปไว้ในรายการทรัพยากรที่จัดส่งสำเร็จ"))

        ' Without the deposit feature only cash payment is possible, so cash is preselected and
        ' the deposit option hidden.
        If CirMod.PartDeposit = False Then
            rbtCash.Checked = True
            rbtdeposit.Visible = False
        End If

    End Sub
    Private Sub txtGRPID_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtGRPCODE.KeyDown
        ' Enter in the code box acts like the search button.
        If e.KeyCode = Keys.Enter Then
            btnGRPCODE_Click(sender, New System.EventArgs)
        End If
    End Sub
    Private Sub uploadEvidence_Click(sender As System.Object,
                                     e As System.EventArgs) Handles btnSelectfile.Click
        Dim ofd As New OpenFileDialog()
        Try
            ofd.Title = "Open File Dialog"
            ofd.InitialDirectory = "C:\"
            ofd.Filter = _
            "PDF files (*.pdf)|*.pdf|PDF and image files (*.pdf, *.bmp, *.png, *.jpg, *.jpeg)|*.pdf;*.bmp;*.png;*.jpg;*.jpeg"
            ' Index 2 makes the combined PDF-and-image filter the default choice.
            ofd.FilterIndex = 2
            ofd.RestoreDirectory = True

            Dim fileName As String
            ' Cancelling the dialog leaves the form unchanged.
            If ofd.ShowDialog() = DialogResult.OK Then
                fileName = ofd.FileName
            Else
                Exit Sub
            End If
            Me.Cursor = Cursors.WaitCursor

            Dim listTargets As New List(Of UploadTarget)
            Dim fname As String = ""
            ' Multiselect is not turned on, so FileNames holds just the chosen file; the loop
            ' still builds one target per entry.
            For Each f As String In ofd.FileNames
                Dim fs_input As New System.IO.FileInfo(f)
                ' The server name is the group ID plus the original extension, e.g. group ID 120
                ' and scan.PDF give 120.PDF, so a later upload for the same group with the same
                ' extension uses the same name.
                fname = reqGrpID & fs_input.Extension
                ' GetFileURL("url") runs one database query per file for the upload base address;
                ' "DD" is passed as it stands, with the remaining fields empty.
                listTargets.Add( _
                    New UploadTarget(GetFileURL("url"), f, "DD", fname, "", "", "", "", ""))
            Next

            Dim uploader As New BelsaVik.FileUploader()

            ' The handler runs when the upload finishes; only on success does txtEvidence receive
            ' the name, which SaveExamine stores as ExamPic and btnEvidence_Click uses to
            ' download. The lambda reads fname after the loop, so it holds the last target's name.
            AddHandler uploader.UploadFileCompleted, _
            Sub(success As Boolean, message As String)
                If Not success Then
                    MessageBox.Show(getMessage("ไม่สามารถอัพโหลดไฟล์ ""{0}"" ได้", message), _
                                    "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Else
                    pbUploadComplete.Visible = True
                    pbUploadComplete.Image = My.Resources.Complete16

                    btnEvidence.Enabled = True
                    txtEvidence.Text = fname
                End If

                ' The wait cursor set before the upload is restored here, on both outcomes, rather
                ' than in the click handler.
                Me.Cursor = Cursors.Default
            End Sub

            uploader.StartUpload(listTargets.ToArray())
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 1, "1") & vbNewLine & ex.Message, _
                            "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub
    Private Sub btnSave_Click(sender As System.Object, e As System.EventArgs) Handles btnSave.Click
        ' Setting DialogResult closes the form when it was shown modally; when SaveExamine returns
        ' False the form stays open.
        If SaveExamine() Then Me.DialogResult = DialogResult.OK
    End Sub
    Private Sub btnGRPCODE_Click(sender As System.Object, e As System.EventArgs) Handles btnGRPCODE.Click
        ' Blank codes are refused before any database lookup.
        If txtGRPCODE.Text.Trim <> "" Then
            Load_GRP(txtGRPCODE.Text.Trim)
        Else
            MessageBox.Show(getMessage("โปรดระบุเลขที่ใบนำส่ง"))
            txtGRPCODE.Select()
        End If
    End Sub
    Private Sub btnIn_Click(sender As System.Object, e As System.EventArgs) Handles btnIn.Click
        ' CurrentRow is Nothing when the grid has no rows, so the move is skipped.
        If IsNothing(dgvDDGRPItem.CurrentRow) = True Then
            Exit Sub
        End If
        '---------------------------------------
        If dgvDDGRPItem.CurrentRow.Index = -1 Then
            Exit Sub
        End If
        If dgvDDGRPItem.CurrentRow.Index = -1 Then
            Exit Sub
        End If
        '---------------------------------------
        Dim selectedrow As DataGridViewRow = dgvDDGRPItem.CurrentRow
        Try
            ' The row must leave the first grid before it is added to the other, because a
            ' DataGridView refuses a row that still belongs to another grid.
            dgvDDGRPItem.Rows.Remove(selectedrow)
            dgvDDGRPItemSend.Rows.Add(selectedrow)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub btnInAll_Click(sender As System.Object, e As System.EventArgs) Handles btnInAll.Click
        If IsNothing(dgvDDGRPItem.CurrentRow) = True Then
            Exit Sub
        End If
        '---------------------------------------
        If dgvDDGRPItem.CurrentRow.Index = -1 Then
            Exit Sub
        End If
        If dgvDDGRPItem.CurrentRow.Index = -1 Then
            Exit Sub
        End If
        '---------------------------------------
        Try
            ' Clone copies the row's layout but not its cell values, so values are copied cell by
            ' cell; rows are cloned rather than moved because removing rows while enumerating Rows
            ' would change the collection being looped over.
            For Each row As DataGridViewRow In dgvDDGRPItem.Rows
                Dim newrow As New DataGridViewRow
                newrow = CType(row.Clone, DataGridViewRow)
                For i As Integer = 0 To row.Cells.Count - 1
                    newrow.Cells(i).Value = row.Cells(i).Value
                Next
                dgvDDGRPItemSend.Rows.Add(newrow)
            Next
            ' The source grid is emptied only after every row has been copied.
            dgvDDGRPItem.Rows.Clear()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub btnOut_Click(sender As System.Object, e As System.EventArgs) Handles btnOut.Click
        ' Mirror of btnIn_Click: moves the selected row back to the pending grid.
        If IsNothing(dgvDDGRPItemSend.CurrentRow) = True Then
            Exit Sub
        End If
        '---------------------------------------
        If dgvDDGRPItemSend.CurrentRow.Index = -1 Then
            Exit Sub
        End If
        If dgvDDGRPItemSend.CurrentRow.Index = -1 Then
            Exit Sub
        End If
        '---------------------------------------
        Dim selectedrow As DataGridViewRow = dgvDDGRPItemSend.CurrentRow
        Try
            dgvDDGRPItemSend.Rows.Remove(selectedrow)
            dgvDDGRPItem.Rows.Add(selectedrow)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub btnOutAll_Click(sender As System.Object, e As System.EventArgs) Handles btnOutAll.Click
        If IsNothing(dgvDDGRPItemSend.CurrentRow) = True Then
            Exit Sub
        End If
        '---------------------------------------
        If dgvDDGRPItemSend.CurrentRow.Index = -1 Then
            Exit Sub
        End If
        If dgvDDGRPItemSend.CurrentRow.Index = -1 Then
            Exit Sub
        End If
        '---------------------------------------
        Try
            ' Same clone-and-copy scheme as btnInAll_Click, in the other direction.
            For Each row As DataGridViewRow In dgvDDGRPItemSend.Rows
                Dim newrow As New DataGridViewRow
                newrow = CType(row.Clone, DataGridViewRow)
                For i As Integer = 0 To row.Cells.Count - 1
                    newrow.Cells(i).Value = row.Cells(i).Value
                Next
                dgvDDGRPItem.Rows.Add(newrow)
            Next
            dgvDDGRPItemSend.Rows.Clear()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    Private Sub btnClear_Click(sender As System.Object, e As System.EventArgs) Handles btnClear.Click
        txtGRPCODE.Text = ""
        ' Unlocks the code box that Load_GRP made read-only so another code can be entered.
        txtGRPCODE.ReadOnly = False
        reqGrpID = ""
        reqGrpCode = ""
        txtUsercode.Text = ""
        txtPatronName.Text = ""
        txtddLocationname.Text = ""
        txtsenddate.Text = ""
        dgvDDGRPItem.Rows.Clear()
        dgvDDGRPItemSend.Rows.Clear()
        txtEvidence.Text = ""
        rtbnote.Text = ""
        txtcost.Text = ""
        txtpayStatus.Text = ""
        rbtCash.Checked = False
        rbtdeposit.Checked = False
        ' Payment stays disabled until a loaded group with an outstanding charge re-enables it.
        btnPay.Enabled = False
        objReqGrp = New RequestGroup()
        txtresponseofficer.Text = ""
        txtOfficer.Text = ""
        txtexamdatetime.Text = ""

        txtGRPCODE.BackColor = System.Drawing.SystemColors.Info
        txtGRPCODE.Select()
        txtGRPCODE.Focus()
    End Sub
    Private Sub txtnumbertext_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtGRPCODE.KeyPress
        Dim index As Short
        ' The character's code goes to CheckDigitOnly; a True result marks the key as handled,
        ' which drops it from the text box.
        index = Asc(e.KeyChar)
        e.Handled = CheckDigitOnly(index)
    End Sub
    ''' <summary>
    ''' Returns False (allow) for digits 48 to 57, backspace (8), Enter (13) and period (46), and
    ''' True (block) for anything else; e.g. typing A gives 65 and is blocked, typing 7 gives 55 and
    ''' passes.
    ''' </summary>
    Function CheckDigitOnly(ByVal index As Integer) As Boolean
        Select Case index
            Case 48 To 57
                Return False
            Case vbKeyBack, vbKeyReturn
                Return False
            Case 46 ' Si quieres permitir el punto.
                Return False
        End Select
        Return True
    End Function
    Private Sub btnEvidence_Click(sender As System.Object, e As System.EventArgs) Handles btnEvidence.Click
        Dim wc As New Net.WebClient
        Try
            ' Only the file-name part is kept for the local copy, and empty names or directory
            ' references "." and ".." are rejected, so the local path always ends in a plain file
            ' name inside the application folder.
            Dim localName As String = Path.GetFileName(txtEvidence.Text.Trim())
            If localName = "" OrElse localName = "." OrElse localName = ".." Then
                Throw New ArgumentException(txtEvidence.Text.Trim())
            End If
            ' The local copy goes into the application's own folder.
            Dim saveTo As String = Path.Combine(My.Application.Info.DirectoryPath, localName)
            Dim fs_input As New System.IO.FileInfo(txtEvidence.Text.Trim())
            Dim fname As String = LCase(fs_input.Extension)
            ' The extension is lowercased so .JPG and .jpg match; bitmap, GIF and JPEG files are
            ' decoded from memory and shown in FrmDDExampic without saving, while everything else,
            ' PNG and PDF included, is saved to disk first.
            Select Case fname
                Case ".bmp", ".gif", ".jpg", ".jpeg"
                    Dim images As Bitmap = Image.FromStream( _
                            New IO.MemoryStream(wc.DownloadData( _
                                   GetFileURL("download") & "/DD/" & txtEvidence.Text.Trim() _
                            )))
                    Dim frm As New FrmDDExampic(images)
                    frm.Show()
                Case Else
                    ' After saving, Process.Start on the path opens it in the program the system
                    ' associates with its extension.
                    wc.DownloadFile(GetFileURL("download") & "/DD/" & txtEvidence.Text.Trim(), saveTo)

                    '--- open file ---
                    System.Diagnostics.Process.Start(saveTo)
            End Select
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 6, "1") & vbNewLine & ex.Message, "", _
                            MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub btnSearchRespOfficer_Click(sender As System.Object, e As System.EventArgs) Handles btnSearchRespOfficer.Click
        ' An empty result leaves the field as it was; otherwise the name is shown and the code
        ' kept in Tag, which SaveExamine sends as DDREQRESPOFFICER.
        Dim officercode As String = CirItfPatron.LoadSearchOfficer
        If officercode <> "" Then
            txtresponseofficer.Text = CirOfficer.getName(officercode)
            txtresponseofficer.Tag = officercode
        End If

    End Sub
    Private Sub btnPay_Click(sender As System.Object, e As System.EventArgs) Handles btnPay.Click
        ' Payment works on a new RequestGroup built from reqGrpCode, not on objReqGrp.
        Dim objread As New RequestGroup(reqGrpCode)
        Dim dt As DataTable = objread.GroupData
        Try
            ' Tag "0" is set by Load_GRP only for unpaid groups; after a successful payment Tag
            ' holds the pay type, so further clicks do nothing.
            If txtpayStatus.Tag.ToString = "0" Then ' ค้าบชำระ
                If rbtCash.Checked = False And rbtdeposit.Checked = False Then
                    MessageBox.Show(getMessage("โปรดระบุรูปแบบการชำระ"))
                    Exit Sub
                Else
                    ' txtcost must parse as a number; a non-numeric value throws and is reported
                    ' as error 03.35.7.1.
                    objread.DDREQGRPSUMPAY = CType(txtcost.Text.Trim(), Double)
                    objread.DDREQGRPPAYTYPE = If(rbtCash.Checked, RequestGroup.paytype.PAIDCASH, RequestGroup.paytype.PAIDDEPOSITE)
                    ' An existing pay date and time are kept; only an empty one is stamped with
                    ' the current date and time from CirMod.
                    If objread.DDREQGRPPAYDATE = "" Then
                        objread.DDREQGRPPAYDATE = CirMod.Todate
                        objread.DDREQGRPPAYTIME = CirMod.Totime
                    End If
                    If objread.DDREQGRPPAYTYPE = RequestGroup.paytype.PAIDDEPOSITE Then
                        Dim objPatron As New CirPatron(objread.DDREQGRPUSERID, True)
                        '---- เช็คยอดเงินประกัน พร้อมทั้งเติมเงิน ----
                        If CirMod.PartDeposit Then
                            If objPatron.CurrentDeposit < objread.DDREQGRPSUMPAY Then
                                If MessageBox.Show(getMessage("เงินประกันคงเหลือไม่เพียงพอ ต้องการเติมเงินประกันหรือไม่?"), "", _
                                                       MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then ' ต้องการเติมเงินประกัน
                                    CirItfPatron.LoadPatronDeposit(objPatron.rPatronid)
                                    objPatron.CurrentDeposit = CirPatron.GetCurrentDeposit(objPatron.rPatronid)
                                    If objPatron.CurrentDeposit < objread.DDREQGRPSUMPAY Then
                                        Exit Sub
                                    End If
                                Else
                                    Exit Sub
                                End If
                            End If
                        End If
                        '---- เช็คยอดเงินประกัน พร้อมทั้งเติมเงิน ----
                    End If
                    ' updatePay receives True for deposit payments; only on success are the
                    ' payment controls locked, matching the paid state Load_GRP shows.
                    If objread.updatePay(objread.DDREQGRPPAYTYPE = RequestGroup.paytype.PAIDDEPOSITE) Then
                        MessageBox.Show(getMessage("ชำระเงินค่าบริการเรียบร้อยแล้ว"))
                        txtpayStatus.Text = getMessage("ชำระแล้ว") '"ชำระแล้ว" 
                        txtpayStatus.Tag = objread.DDREQGRPPAYTYPE
                        rbtCash.Enabled = False
                        rbtdeposit.Enabled = False
                        btnPay.Enabled = False
                    End If
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 7, "1") & vbNewLine & ex.Message, _
                            "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Reads the first row of lib_fileurl for the circulation group and returns the column named by
    ''' type: "url" for uploads, "download" for viewing. Returns an empty string when no row matches
    ''' or an exception occurs; a database error is shown but does not stop the method.
    ''' </summary>
    Public Function GetFileURL(ByVal type As String) As String
        Dim str As String = ""
        Try
            strSQL = " select url, download from lib_fileurl where lower(groupname) = 'circulation'"

            Dim dbe As New DbExecute()
            Dim dt As DataTable = dbe.GetRows(strSQL)
            If dbe.GetError <> "" Then
                MessageBox.Show(dbe.GetError)
            End If
            If dt.Rows.Count > 0 Then
                str = dt.Rows(0)(type).ToString
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 8, "1") & vbNewLine & ex.Message, _
                            "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return str
    End Function
#Region "req function"

    ''' <summary>
    ''' Fills the form from the group's rows: header fields come from the first row, and each row
    ''' adds one item to a grid.
    ''' </summary>
    Private Sub Load_GRP(ByVal GrpCODE As String)
        ' The ID is resolved and both keys stored before the lookup, so they hold the new code
        ' even when no rows are found.
        reqGrpID = RequestGroup.GetDDREQID(GrpCODE)
        reqGrpCode = GrpCODE
        Dim objread As RequestGroup
        Try
            ' Both grids are cleared first so a reload does not duplicate items.
            dgvDDGRPItem.Rows.Clear()
            dgvDDGRPItemSend.Rows.Clear()
            objread = New RequestGroup(GrpCODE)
            Dim dt As DataTable = objread.GroupData()
            ' A Nothing result leaves the form with both grids empty and no message.
            If IsNothing(dt) = True Then Exit Sub
            If dt.Rows.Count = 0 Then
                MessageBox.Show(getMessage("ไม่พบข้อมูลที่ระบุ"))
                txtGRPCODE.Clear()
                txtGRPCODE.Select()
                Exit Sub
            End If

            If dt.Rows.Count > 0 Then
                ' show group header
                txtUsercode.Text = dt.Rows(0)("usercode").ToString()
                txtPatronName.Text = dt.Rows(0)("patronname").ToString()
                txtddLocationname.Text = dt.Rows(0)("ddlocationname").ToString()
                If dt.Rows(0)("ddsenddate").ToString <> "" And dt.Rows(0)("ddsendtime").ToString <> "" Then
                    txtsenddate.Text = BelsaVik.Dates.DateTime.to_ShortDate(dt.Rows(0)("ddsenddate").ToString) & " " & BelsaVik.Dates.DateTime.to_LongTime(dt.Rows(0)("ddsendtime").ToString)
                End If


                Dim ddreqstatus As String = dt.Rows(0)("ddreqstatus").ToString
                '----ส่วนของรายการทรัพยากรในใบนำส่ง-----
                Dim grprow As DataRow
                For Each grprow In dt.Rows
                    ' Status "6" puts the item in the sent grid, any other status in the pending
                    ' grid; the cell order barcode, title, item ID must match the grid columns,
                    ' and the item ID column is what SaveExamine reads.
                    If grprow("ddreqstatus").ToString = "6" Then '-----รับสำเร็จ---
                        '------ข้อมูลใน grid รายการที่ส่งสำเร็จ------
                        dgvDDGRPItemSend.Rows.Add(New Object() { _
                                                  grprow("barcode").ToString(),
                                                  grprow("title").ToString(),
                                                   grprow("itemid").ToString()
                        })
                        '-------------------------------------
                    Else '------รับไม่สำเร็จ------
                        '------ข้อมูลใน grid รายการทรัพยากร------
                        dgvDDGRPItem.Rows.Add(New Object() { _
                                                   grprow("barcode").ToString(),
                                                   grprow("title").ToString(),
                                                    grprow("itemid").ToString()
                         })
                        '-------------------------------------
                    End If

                Next

                '--- load ddreqnote (1:1 files) ---
                If dt.Rows(0)("ddreqnote").ToString <> "" Then
                    rtbnote.Text = dt.Rows(0)("ddreqnote").ToString
                End If

                '--- load ddexampic (1:1 files) ---
                If dt.Rows(0)("ddexampic").ToString <> "" Then
                    ' The evidence viewer button is enabled only when a stored evidence name
                    ' exists.
                    btnEvidence.Enabled = True
                    txtEvidence.Text = dt.Rows(0)("ddexampic").ToString
                Else
                    btnEvidence.Enabled = False
                End If

                If dt.Rows(0)("ddreqgrpsumcost").ToString <> "" Then
                    txtcost.Text = dt.Rows(0)("ddreqgrpsumcost").ToString
                End If

                ' The pay type decides the payment controls: cash or deposit show the group as
                ' paid and lock them; any other value marks it unpaid with Tag "0", which
                ' btnPay_Click requires.
                Select Case CType(dt.Rows(0)("ddreqgrppaytype"), Integer) 'ประเภทการชำระ
                    Case RequestGroup.paytype.PAIDCASH 'เงินสด
                        rbtCash.Checked = True
                        rbtdeposit.Checked = False
                        txtpayStatus.Text = getMessage("ชำระแล้ว") '"ชำระแล้ว"
                        txtpayStatus.Tag = dt.Rows(0)("ddreqgrppaytype")
                        rbtCash.Enabled = False
                        rbtdeposit.Enabled = False
                        btnPay.Enabled = False
                    Case RequestGroup.paytype.PAIDDEPOSITE 'มัดจำ
                        rbtCash.Checked = False
                        rbtdeposit.Checked = True
                        txtpayStatus.Text = getMessage("ชำระแล้ว") '"ชำระแล้ว"
                        txtpayStatus.Tag = dt.Rows(0)("ddreqgrppaytype")
                        rbtCash.Enabled = False
                        rbtdeposit.Enabled = False
                        btnPay.Enabled = False
                    Case Else
                        rbtdeposit.Checked = False
                        rbtCash.Checked = False
                        txtpayStatus.Tag = "0"
                        ' A cost of 0 means nothing to pay, so the controls stay locked; a blank
                        ' or non-zero cost, e.g. 150, enables payment.
                        If txtcost.Text.Trim <> "" AndAlso CType(txtcost.Text, Integer) = 0 Then
                            txtpayStatus.Text = getMessage("ไม่มีค่าบริการ")
                            rbtCash.Enabled = False
                            rbtdeposit.Enabled = False
                            btnPay.Enabled = False
                        Else
                            txtpayStatus.Text = getMessage("ค้างชำระ") '"ค้างชำระ"
                            rbtCash.Enabled = True
                            rbtdeposit.Enabled = True
                            btnPay.Enabled = True
                        End If
                End Select

                If dt.Rows(0)("ddreqgrppaydate").ToString <> "" And dt.Rows(0)("ddreqgrppaytime").ToString <> "" Then
                    txtexamdatetime.Text = BelsaVik.Dates.DateTime.to_ShortDate(dt.Rows(0)("ddreqgrppaydate").ToString) & " " & BelsaVik.Dates.DateTime.to_LongTime(dt.Rows(0)("ddreqgrppaytime").ToString)
                End If
                ' Officer codes go into Tag; SaveExamine sends them back only when the visible
                ' name is non-empty.
                If dt.Rows(0)("officer").ToString <> "" Then
                    txtOfficer.Text = dt.Rows(0)("officer").ToString
                    txtOfficer.Tag = dt.Rows(0)("DDEXAMOFFICER").ToString
                End If
                If dt.Rows(0)("responseOfficer").ToString <> "" Then
                    txtresponseofficer.Text = dt.Rows(0)("responseOfficer").ToString
                    txtresponseofficer.Tag = dt.Rows(0)("DDREQRESPOFFICER").ToString
                End If
                ' When both exam date and time are present they replace whatever txtexamdatetime
                ' holds; otherwise the box is cleared.
                If dt.Rows(0)("ddexamdate").ToString <> "" And dt.Rows(0)("ddexamtime").ToString <> "" Then
                    txtexamdatetime.Text = BelsaVik.Dates.DateTime.to_ShortDate(dt.Rows(0)("ddexamdate").ToString) & " " & BelsaVik.Dates.DateTime.to_LongTime(dt.Rows(0)("ddexamtime").ToString)
                Else
                    txtexamdatetime.Text = ""
                End If
                txtGRPCODE.BackColor = System.Drawing.SystemColors.Window
                txtGRPCODE.Text = dt.Rows(0)("ddreqgrpcode").ToString()
                ' The code box is locked once a group is shown; btnClear_Click unlocks it.
                txtGRPCODE.ReadOnly = True
                rtbnote.Select()
            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 9, "1") & vbNewLine & ex.Message, _
                            "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Builds the save from form state: item IDs from the sent grid become ItemsSendSuccess, and
    ''' the evidence name and officer codes are set only when their boxes are non-empty, so empty
    ''' boxes leave those values as the group object has them; the note is always sent, even when
    ''' blank. Returns whatever update reports.
    ''' </summary>
    Private Function SaveExamine() As Boolean
        Dim ret As Boolean = False
        Dim timeserver As Date = CirUtil.TimeServer
        '----- dgv รายการทรัพยากรที่ส่งตรวจสำเร็จ------
        Dim itemdata As New List(Of String)
        Dim objread As New RequestGroup(reqGrpCode)
        Dim dt As DataTable = objread.GroupData
        For Each grd1row As DataGridViewRow In dgvDDGRPItemSend.Rows
            ' colSendItemID is the item ID column filled by Load_GRP and the move buttons.
            itemdata.Add(grd1row.Cells("colSendItemID").Value.ToString)
        Next
        objread.ItemsSendSuccess = itemdata

        If txtEvidence.Text.Trim() <> "" Then
            objread.ExamPic = txtEvidence.Text
        End If
        objread.ExamNote = rtbnote.Text.Trim
        If txtOfficer.Text.Trim <> "" Then
            objread.DDEXAMOFFICER = txtOfficer.Tag.ToString()
        End If
        If txtresponseofficer.Text.Trim <> "" Then
            objread.DDREQRESPOFFICER = txtresponseofficer.Tag.ToString()
        End If

        ret = objread.update()

        Return ret

    End Function
    Private Sub Label9_Click(sender As System.Object, e As System.EventArgs) Handles Label9.Click
    End Sub
#End Region

End Class
