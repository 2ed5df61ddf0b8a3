' Imports patron rows from a spreadsheet or text file into the Oracle patron tables, and lets the
' user export the outcome lists afterwards. The user first picks a patron group, then browses for
' a file. FrmVerifyImport reads and maps that file, and its ImportData, MapColumns and column
' tables drive ImportPatron. GenQuery turns them into SQL templates once, and ReplaceData fills
' those templates for each row. Each row is checked by barcode and then updated or inserted
' through TransImportPatron, which puts it into dtSuccess, dtFailed or dtCancel; the memberid and
' userid fields carry the current row's ids and must be set before ReplaceData and
' TransImportPatron run. The list buttons copy one result table into dtExport and run BGExport,
' which writes it to an Excel workbook or a comma-separated file.
Imports System.IO
Imports System.Text
Imports BelsaVik.Database
Imports Oracle.ManagedDataAccess.Client
Imports Microsoft.Win32
Imports BelsaVik.Dates
Imports BelsaVik

Public Class FrmPTImport
    Inherits BelsaVik._inheritForm

    Const FormID As Integer = 10
    ''' <summary>
    ''' "0" means no group has been chosen, and both browsing and the template download refuse to
    ''' run while it holds that value. Otherwise it holds the combo's ptgid value: "1", "2" or "3".
    ''' </summary>
    Dim PTGroup As String = "0"
    ''' <summary>
    ''' Ids of the row being imported. ImportPatron assigns them for each row, and ReplaceData and
    ''' TransImportPatron read them, so they must be set before those calls.
    ''' </summary>
    Dim memberid As String = ""
    Dim userid As String = ""

    ''' <summary>
    ''' Filled from FrmVerifyImport when it returns OK. ImportData holds the rows to import.
    ''' MapColumns maps a table field name (key) to a source column name (value), as ReplaceData
    ''' uses it. tableColoumns holds the database columns that GenQuery needs, and dtImportDataError
    ''' holds the rows rejected before import.
    ''' </summary>
    Private ImportData As DataTable
    Private MapColumns As Dictionary(Of String, String)
    Private tableColoumns As DataTable
    Private keys As String()
    Private dtImportDataError As DataTable
    ''' <summary>
    ''' ImportPatron rebuilds these as empty clones of ImportData. dtExport holds a copy of
    ''' whichever list is being exported.
    ''' </summary>
    Private dtSuccess As New DataTable
    Dim dtFailed As New DataTable
    Dim dtCancel As New DataTable
    Dim dtExport As New DataTable

    ''' <summary>
    ''' If this holds None, Yes or No, the duplicate prompt appears again for the next existing
    ''' barcode. YesToAll or NoToAll answers every later duplicate without asking. ImportPatron's
    ''' Finally does not reset this field, so an "all" answer carries into a later import on the
    ''' same form.
    ''' </summary>
    Dim confirmDiag As ResultConfirm = ResultConfirm.None
    ''' <summary>
    ''' Holds the answer to the cancel question. It stays set until ImportPatron's Finally, so the
    ''' question is asked at most once per run.
    ''' </summary>
    Dim confirmCancel As DialogResult = DialogResult.None

    ''' <summary>
    ''' processrunning guards the form against closing during an import. Flag_Cancel is raised by
    ''' the Cancel button, by closing with Yes, or by TransImportPatron after repeated identical
    ''' errors. processCancel is set only once the user confirms, and from then on every remaining
    ''' row is skipped.
    ''' </summary>
    Dim processrunning As Boolean
    Dim processCancel As Boolean
    Dim Flag_Cancel As Boolean = False
    ''' <summary>
    ''' Target path and its FileInfo, both set by GetSaveFile; BGExport_DoWork picks the output
    ''' format from fi.Extension.
    ''' </summary>
    Dim saveFileName As String
    Dim fi As FileInfo
    ''' <summary>
    ''' Counts each distinct transaction error message in the current run; TransImportPatron uses
    ''' these counts to request cancellation.
    ''' </summary>
    Private errMsg As New Dictionary(Of String, Integer)


    Sub New()
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Dim oApp As Microsoft.Win32.RegistryKey
        ' Opens the Excel.Application registration under HKEY_CLASSES_ROOT only to see whether it
        ' exists, and closes the key when found; nothing from the check is stored.
        oApp = Registry.ClassesRoot.OpenSubKey("Excel.Application")
        If IsNothing(oApp) Then
            ' No Excel.
        Else
            ' Found Excel.
            oApp.Close()
        End If
        ' The group combo is filled while the form is built, so a group can be chosen before any
        ' file is browsed.
        Load_comboPTGroup()

    End Sub
    ''' <summary>
    ''' Refuses to run until a group is chosen. It accepts only the four listed extensions, compared
    ''' in lower case so "Data.XLSX" passes. The file path and group go to FrmVerifyImport, and only
    ''' an OK result with data copies its tables here and shows them in the grid.
    ''' </summary>
    Private Sub btnBrowse_Click(sender As Object, e As EventArgs) Handles btnBrowse.Click

        Dim extensionAllow As New List(Of String)
        extensionAllow.AddRange({".xls", ".xlsx", ".txt", ".csv"})

        Dim FilePath As String
        Dim _extension As String = ""

        If PTGroup = "0" Then
            MessageBox.Show(getMessage("โปรดกำหนดกลุ่มประเภทสมาชิกก่อนนำเข้าข้อมูล"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        With OpenFileDialog1

            .Filter = "(Excel Workbook)*.xlsx|*.xlsx" & _
                              "|(Excel 97-2003 Workbook)*.xls|*.xls" & _
                              "|(Text files)*.txt|*.txt" & _
                              "|(CSV FILE)*.csv|*.csv" & _
                              "|All files|*.*"

            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                FilePath = .FileName
                Dim fi As FileInfo = New FileInfo(FilePath)
                _extension = fi.Extension.ToLower

                If extensionAllow.Contains(_extension) Then

                    txtSelectFile.Text = FilePath

                    Dim dlg As New FrmVerifyImport(FilePath, PTGroup)

                    If dlg.ShowDialog() = DialogResult.OK Then

                        If Not IsNothing(dlg.ImportData) Then

                            Me.ImportData = dlg.ImportData
                            Me.MapColumns = dlg.MapColumns
                            Me.tableColoumns = dlg.dtDBTableColumns
                            Me.dtImportDataError = dlg.dtImportDataError

                            LoadDataImport()
                        End If

                        ' Import and clear are enabled on any OK result, even when the dialog
                        ' returned no ImportData; tsbImport_Click then checks for Nothing before
                        ' running.
                        tsbImport.Enabled = True
                        tsbclear.Enabled = True

                    Else
                        ' Cancelling verification drops earlier mapped data, so tsbImport_Click
                        ' finds ImportData Nothing and refuses to import.
                        ImportData = Nothing
                        MapColumns = Nothing
                        dtImportDataError = Nothing
                    End If

                Else
                    lblResult.Text = getMessage("ไม่รองรับไฟล์ประเภท {0}", fi.Extension)
                End If

            End If

        End With

        ' The path box is only filled for an accepted extension, so clear is enabled exactly when
        ' an accepted file has been chosen.
        If txtSelectFile.Text = "" Then
            tsbclear.Enabled = False
        Else
            tsbclear.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Picks the sample workbook for the chosen group under AppPTPath; for example, group "2" opens
    ''' AppPTPath &amp; "\Patron\Student3.0.xlsx". Any other value, including "0", shows a warning
    ''' and stops.
    ''' </summary>
    Private Sub btnEx_Click(sender As Object, e As EventArgs) Handles btnEx.Click
        Dim namefile As String = ""
        Select Case PTGroup
            Case "1"
                namefile = "\Patron\Patron3.0.xlsx"
            Case "2"
                namefile = "\Patron\Student3.0.xlsx"
            Case "3"
                namefile = "\Patron\External3.0.xlsx"
            Case Else
                MessageBox.Show(getMessage("โปรดกำหนดกลุ่มประเภทสมาชิกก่อนดาวน์โหลดตัวอย่างไฟล์"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
        End Select

        Call OpenExcelFile(AppPTPath & namefile)

    End Sub
    ''' <summary>
    ''' The group only changes when the user commits a selection. SelectedValue is the ptgid column
    ''' bound in Load_comboPTGroup, and a chosen group enables browsing and the template download.
    ''' </summary>
    Private Sub cboPTGroup_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles cboPTGroup.SelectionChangeCommitted
        PTGroup = cboPTGroup.SelectedValue.ToString
        If btnBrowse.Enabled = False Then btnBrowse.Enabled = True
        If btnEx.Enabled = False Then btnEx.Enabled = True

    End Sub


    ''' <summary>
    ''' Runs the same import as tsbImport_Click, but on success it sets DialogResult to OK, which
    ''' closes the form when it was shown as a dialog.
    ''' </summary>
    Private Sub BtnImport_Click(sender As Object, e As EventArgs)
        If IsNothing(ImportData) Then
            MessageBox.Show(getMessage("โปรดกำหนดข้อมูลนำเข้า"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' Loading.Show runs ImportPatron with ImportData, and the value it returns is tested as
        ' the import's success, which ImportPatron reports through e.Result.
        Dim res = Loading.Show(AddressOf ImportPatron, "Import Patron data ...", ImportData)
        If res Then
            MessageBox.Show("นำเข้าข้อมูลสมาชิกเรียบร้อยแล้ว", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If

    End Sub

    ''' <summary>
    ''' Runs the import behind Loading.Show. On success it reveals the result list buttons and docks
    ''' the summary group at the bottom, leaving import enabled and cancel disabled.
    ''' </summary>
    Private Sub tsbImport_Click(sender As Object, e As EventArgs) Handles tsbImport.Click
        If IsNothing(ImportData) Then
            MessageBox.Show(getMessage("โปรดกำหนดข้อมูลนำเข้า"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        Dim res = Loading.Show(AddressOf ImportPatron, "Import Patron data ...", ImportData)
        If res Then
            MessageBox.Show("นำเข้าข้อมูลเรียบร้อยแล้ว", "", MessageBoxButtons.OK, MessageBoxIcon.Information)

            Me.tsbImport.Enabled = True
            Me.tsbCancel.Enabled = False
            btnCancelList.Visible = True
            btnCancelBefImport.Visible = True
            btnFailedList.Visible = True
            btnSuccessList.Visible = True
            GroupBox4.Dock = DockStyle.Bottom

        End If
    End Sub

    ''' <summary>
    ''' Returns the form to its starting state: no group, no file, zeroed counters and hidden list
    ''' buttons. The import tables are replaced by empty ones rather than Nothing, while errMsg
    ''' becomes Nothing; ImportPatron recreates errMsg before TransImportPatron uses it.
    ''' </summary>
    Private Sub tsbclear_Click(sender As Object, e As EventArgs) Handles tsbclear.Click
        txtSelectFile.Text = ""
        lblResult.Text = ""
        cboPTGroup.SelectedIndex = -1
        PTGroup = "0"
        tsbImport.Enabled = False
        tsbclear.Enabled = False
        dgvDataImport.DataSource = Nothing

        Me.btnCancelList.Visible = False
        Me.btnFailedList.Visible = False
        Me.btnSuccessList.Visible = False
        Me.btnCancelBefImport.Visible = False
        txttotal.Text = "0"
        txtCancelBefImport.Text = "0"
        txtTotaltoimp.Text = "0"
        txtsuccessImport.Text = "0"
        txtErrImport.Text = "0"
        txtCancelImport.Text = "0"
        txtDupImport.Text = "0"
        txtNewImport.Text = "0"
        lbresult.Text = ""

        ImportData = New DataTable
        MapColumns = New Dictionary(Of String, String)
        tableColoumns = New DataTable
        dtImportDataError = New DataTable
        errMsg = Nothing

    End Sub

    ''' <summary>
    ''' Each list button follows the same steps. It refuses an empty table, disables the buttons and
    ''' shows a wait cursor, copies the table into dtExport, and asks for a file. If the dialog is
    ''' cancelled it re-enables the buttons at once; otherwise it starts BGExport, whose completion
    ''' handler re-enables them.
    ''' </summary>
    Private Sub btnSuccessList_Click(sender As Object, e As EventArgs) Handles btnSuccessList.Click
        If dtSuccess.Rows.Count <= 0 Then
            MessageBox.Show(getMessage("ไม่มีข้อมูล"))
            Exit Sub
        Else
            exportbuttoncoltrol(False)
            ' The copy gives BGExport its own table, independent of any later change to dtSuccess.
            dtExport = dtSuccess.Copy
            saveFileName = GetSaveFile()
            If saveFileName = "" Then
                exportbuttoncoltrol(True)
                Exit Sub
            End If
            BGExport.RunWorkerAsync()
        End If
    End Sub

    Private Sub btnFailedList_Click(sender As Object, e As EventArgs) Handles btnFailedList.Click
        If dtFailed.Rows.Count <= 0 Then
            MessageBox.Show(getMessage("ไม่มีข้อมูล"))
            Exit Sub
        Else
            exportbuttoncoltrol(False)
            dtExport = dtFailed.Copy
            saveFileName = GetSaveFile()
            If saveFileName = "" Then
                exportbuttoncoltrol(True)
                Exit Sub
            End If
            BGExport.RunWorkerAsync()
        End If

    End Sub

    Private Sub btnCancelList_Click(sender As Object, e As EventArgs) Handles btnCancelList.Click
        If dtCancel.Rows.Count <= 0 Then
            MessageBox.Show(getMessage("ไม่มีข้อมูล"))
            Exit Sub
        Else
            exportbuttoncoltrol(False)
            dtExport = dtCancel.Copy
            saveFileName = GetSaveFile()
            If saveFileName = "" Then
                exportbuttoncoltrol(True)
                Exit Sub
            End If
            BGExport.RunWorkerAsync()
        End If

    End Sub
    ''' <summary>
    ''' Enables or disables all four list buttons together and sets the matching cursor. It is
    ''' called with False before an export and with True when the export ends or is abandoned.
    ''' </summary>
    Public Sub exportbuttoncoltrol(enable As Boolean)
        btnCancelList.Enabled = enable
        btnCancelBefImport.Enabled = enable
        btnSuccessList.Enabled = enable
        btnFailedList.Enabled = enable
        If enable = True Then
            Me.Cursor = Cursors.Default
        Else
            Me.Cursor = Cursors.WaitCursor
        End If
    End Sub

  
    ''' <summary>
    ''' Exports the rows FrmVerifyImport rejected before the import, using the same steps as the
    ''' other list buttons.
    ''' </summary>
    Private Sub btnCancelBefImport_Click(sender As Object, e As EventArgs) Handles btnCancelBefImport.Click
        If dtImportDataError.Rows.Count <= 0 Then
            MessageBox.Show(getMessage("ไม่มีข้อมูล"))
            Exit Sub
        Else
            exportbuttoncoltrol(False)
            dtExport = dtImportDataError.Copy
            saveFileName = GetSaveFile()
            If saveFileName = "" Then
                exportbuttoncoltrol(True)
                Exit Sub
            End If
            BGExport.RunWorkerAsync()
        End If

    End Sub
    ''' <summary>
    ''' Offers only .xlsx and .xls and suggests "export" as the file name. It stores both
    ''' saveFileName and fi. It returns "" when the dialog is cancelled, which tells callers to
    ''' abandon the export.
    ''' </summary>
    Function GetSaveFile() As String

        DlgSaveFile.FileName = "export"
        DlgSaveFile.Filter = "Excel Files 2007(*.xlsx)|*.xlsx|Excel Files 97-2003(*.xls)|*.xls"

        If DlgSaveFile.ShowDialog = Windows.Forms.DialogResult.OK Then
            saveFileName = DlgSaveFile.FileName
            fi = New FileInfo(saveFileName)
        Else
            saveFileName = ""
        End If

        Return saveFileName
    End Function


    Private Sub ptbHelp_Click(sender As Object, e As EventArgs) Handles ptbHelp.Click
        Dim HelpDLg As New FrmHelp
        HelpDLg.ShowDialog()

    End Sub

  
    ''' <summary>
    ''' Only raises a flag; ImportPatron checks it at the start of the next row and asks for
    ''' confirmation there.
    ''' </summary>
    Private Sub tsbCancel_Click(sender As Object, e As EventArgs) Handles tsbCancel.Click
        Flag_Cancel = True
    End Sub

    ''' <summary>
    ''' During an import, Yes raises the cancel flag and lets the form close, No closes without
    ''' raising it, and Cancel keeps the form open. When no import is running, the form closes
    ''' without asking.
    ''' </summary>
    Private Sub FrmPTImport_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If processrunning = True Then
            Select Case MessageBox.Show(getMessage("ขณะนี้โปรแกรมกำลังทำงานอยู่ หากคุณปิดหรือเปลี่ยนหน้าจอจะทำให้การนำเข้าข้อมูลไม่สมบูรณ์") & vbCrLf & _
                            getMessage("คุณต้องการที่จะบันทึกไฟล์ที่ยังไม่ได้นำเข้าหรือไม่"), "", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation)
                Case Windows.Forms.DialogResult.Yes
                    Flag_Cancel = True
                    e.Cancel = False
                Case Windows.Forms.DialogResult.No
                    e.Cancel = False
                Case Windows.Forms.DialogResult.Cancel
                    e.Cancel = True
            End Select

        End If


    End Sub
    ''' <summary>
    ''' Shows the import settings dialog; its result leads to no action here.
    ''' </summary>
    Private Sub btnsetting_Click(sender As Object, e As EventArgs) Handles btnsetting.Click
        Dim dlg As New FrmPTImportSetting
        If dlg.ShowDialog = Windows.Forms.DialogResult.OK Then

        End If

    End Sub
    ''' <summary>
    ''' Binds the grid to the DefaultView, so sorting in the grid changes only the view and not the
    ''' order of ImportData.Rows, which ImportPatron walks.
    ''' </summary>
    Sub LoadDataImport()

        Me.dgvDataImport.DataSource = Me.ImportData.DefaultView
        dgvDataImport.Refresh()
        dgvDataImport.ReadOnly = True
    End Sub

    Private Sub Load_comboPTGroup()
        Dim db As New DbExecute
        Try
            Dim _tmpdt As DataTable
            _tmpdt = db.GetRows(GetPTGroupSQL)
            _tmpdt = _tmpdt.Select("ptgid in ('1','2','3')").CopyToDataTable
            If db.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", FormID, 1, "1") & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                If Not IsNothing(_tmpdt) Then
                    cboPTGroup.DataSource = _tmpdt
                    cboPTGroup.ValueMember = "ptgid"
                    cboPTGroup.DisplayMember = "ptgroupname"
                    cboPTGroup.SelectedIndex = -1
                End If
            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", FormID, 1, "2") & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    Private Function OpenExcelFile(fileopen As String) As Boolean
        Try
            Dim fi As FileInfo = New FileInfo(fileopen)
            If fi.Exists Then

                Dim ExcelApp As Microsoft.Office.Interop.Excel.Application

                Try
                    ExcelApp = CType(CreateObject("Excel.Application"), Microsoft.Office.Interop.Excel.Application)

                    With ExcelApp
                        .Visible = True
                        .Workbooks.Open(fileopen)
                    End With
                Catch ex As Exception
                    ExcelApp.Quit()
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", FormID, 2, "1") & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return False
                End Try
            Else
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", FormID, 2, "2") & " ไม่พบไฟล์ตัวอย่าง", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", FormID, 2, "2") & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try
        Return True

    End Function
    ''' <summary>
    ''' This is the worker passed to Loading.Show. e.Result starts False and becomes True only when
    ''' the whole loop finishes. iTotalNew counts insert attempts and iTotalDup counts update
    ''' attempts. iTotalLinkNew counts rows the user skipped, either by declining an update or after
    ''' confirming cancel.
    ''' </summary>
    Function ImportPatron(ByVal sender As Object, ByVal e As LoadingEventArgs)
        e.Result = False

        e.Window.ProgressStyle = ProgressBarStyle.Blocks
        processrunning = True

        Dim dtFinish As Boolean = True

        ' The outcome tables and error counts are reset for each run, so the lists and the
        ' repeat-error threshold start fresh.
        dtSuccess = New DataTable
        dtFailed = New DataTable
        dtCancel = New DataTable
        errMsg = New Dictionary(Of String, Integer)
        Dim iTotalLinkNew As Integer = 0
        Dim iTotalNew As Integer = 0
        Dim iTotalDup As Integer = 0
        Dim strResult As String = ""
        Try

            Dim dtSQL As New DataTable
            dtSQL.Columns.Add("LIB_PTMEMBER", System.Type.GetType("System.String"))
            dtSQL.Columns.Add("LIB_PTUSER", System.Type.GetType("System.String"))
            dtSQL.Columns.Add("LIB_PTGROUP", System.Type.GetType("System.String"))

            ' The templates are generated once, before the loop. ReplaceData fills its own copy of
            ' the string, so each row starts from the unfilled template.
            Dim SQLMemberInsert As String = GenQuery("LIB_PTMEMBER", True)
            Dim SQLMemberUpdate As String = GenQuery("LIB_PTMEMBER", False)
            Dim SQLUserInsert As String = GenQuery("LIB_PTUSER", True)
            Dim SQLUserUpdate As String = GenQuery("LIB_PTUSER", False)

            Dim SQLGroupInsert As String = ""
            Dim SQLGroupUpdate As String = ""

            Dim tmpSQLMemberInsert As String = ""
            Dim tmpSQLMemberUpdate As String = ""

            Dim tmpSQLUserInsert As String = ""
            Dim tmpSQLUserUpdate As String = ""

            Dim tmpSQLGroupInsert As String = ""
            Dim tmpSQLGroupUpdate As String = ""

            Dim PTGrouptable As String = ""

            ' Chooses the group-specific table: "1" uses the employee table, "2" the student table
            ' and "3" the external person table.
            Select Case PTGroup
                Case "1"
                    PTGrouptable = "LIB_PTEMPLOYEE"
                Case "2"
                    PTGrouptable = "LIB_PTSTUDENT"
                Case "3"
                    PTGrouptable = "LIB_PTEXTPERSON"
                Case Else
            End Select

            If PTGrouptable <> "" Then
                SQLGroupInsert = GenQuery(PTGrouptable, True)
                SQLGroupUpdate = GenQuery(PTGrouptable, False)
            End If

            ' The clones share ImportData's columns, so ImportRow copies rows across unchanged.
            dtSuccess = ImportData.Clone

            dtFailed = ImportData.Clone

            dtCancel = ImportData.Clone

            Dim i As Integer = 0
            Dim key As String = ""

            For Each _row As DataRow In ImportData.Rows
                i += 1
                Try
                    ' This check runs before each row, and the question appears only when cancel
                    ' has been requested and not yet answered in this run. Yes starts dtCancel
                    ' over as an empty clone and sets processCancel. No lowers the flag, and
                    ' because confirmCancel stays No until Finally, later cancel requests in this
                    ' run raise no question.
                    If Flag_Cancel = True And confirmCancel = DialogResult.None Then
                        confirmCancel = MessageBox.Show(getMessage("คุณต้องการยกเลิกการนำเข้าข้อมูลหรือไม่"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                        Select Case confirmCancel
                            Case DialogResult.Yes
                                dtCancel = ImportData.Clone
                                processCancel = True
                            Case DialogResult.No
                                Flag_Cancel = False
                            Case DialogResult.None
                                Flag_Cancel = False
                        End Select
                    End If

                    ' After a confirmed cancel, each remaining row is counted as skipped and
                    ' copied to dtCancel without touching the database.
                    If Flag_Cancel = True And processCancel = True Then
                        iTotalLinkNew += 1
                        dtCancel.ImportRow(_row)
                        Continue For
                    End If

                    tmpSQLMemberInsert = ""
                    tmpSQLMemberUpdate = ""

                    tmpSQLUserInsert = ""
                    tmpSQLUserUpdate = ""

                    tmpSQLGroupInsert = ""
                    tmpSQLGroupUpdate = ""


                    ' The barcode is read through the BARCODE mapping. If that mapping is missing,
                    ' the dictionary indexer throws KeyNotFoundException, which the row Catch
                    ' turns into a failed row.
                    key = _row(MapColumns("BARCODE")).ToString
                    Dim chkPatron As Boolean = False
                    chkPatron = CheckAlreadyContain(key)

                    Dim res2 As Boolean = False

                    ' A barcode that already exists takes the update path; any other barcode is
                    ' inserted as a new patron.
                    If chkPatron Then
                        If confirmDiag = ResultConfirm.None Or confirmDiag = ResultConfirm.Yes Or confirmDiag = ResultConfirm.No Then

                            Dim FrmSet As New FrmDlgConfirm(getMessage("มีข้อมูลสมาชิกรหัส {0} อยู่แล้ว คุณต้องการแทนที่ข้อมูลเดิมหรือไม่", key))
                            FrmSet.ShowDialog()
                            confirmDiag = FrmSet.ResultSelected
                            Application.DoEvents()

                        End If

                        If confirmDiag = ResultConfirm.Yes Or confirmDiag = ResultConfirm.YesToAll Then

                            ' The existing ids are looked up from the barcode, so any $MEMBERID$
                            ' or $USERID$ token and the appended WHERE clauses all point at this
                            ' patron.
                            userid = PTUser.getUserid(key)
                            memberid = PTUser.getMemberid(userid)

                            iTotalDup += 1
                            tmpSQLMemberUpdate = ReplaceData(SQLMemberUpdate, _row)
                            tmpSQLMemberUpdate = tmpSQLMemberUpdate + " WHERE MEMBERID = '" & memberid & "' "

                            tmpSQLUserUpdate = ReplaceData(SQLUserUpdate, _row)
                            tmpSQLUserUpdate = tmpSQLUserUpdate + " WHERE userid = '" & userid & "' "

                            tmpSQLGroupUpdate = ReplaceData(SQLGroupUpdate, _row)
                            tmpSQLGroupUpdate = tmpSQLGroupUpdate + " WHERE userid = '" & userid & "' "

                            ' The three updates and the history row commit or roll back together,
                            ' and the outcome decides which list receives the row.
                            res2 = TransImportPatron(tmpSQLMemberUpdate, tmpSQLUserUpdate, tmpSQLGroupUpdate)
                            If res2 Then
                                strResult = String.Format("Update {0} Success ", key) & vbCrLf & strResult
                                dtSuccess.ImportRow(_row)
                            Else
                                strResult = String.Format("Update {0} Failed ", key) & vbCrLf & strResult
                                dtFailed.ImportRow(_row)
                            End If
                        ElseIf confirmDiag = ResultConfirm.No Or confirmDiag = ResultConfirm.NoToAll Then
                            iTotalLinkNew += 1
                            strResult = String.Format("Cancel Update {0}", key) & vbCrLf & strResult
                            dtCancel.ImportRow(_row)
                        End If

                        SetControlText(lbresult, strResult)

                    Else
                        ' Fresh ids are generated before ReplaceData so the insert templates'
                        ' $MEMBERID$ and $USERID$ tokens receive them. TransImportPatron also logs
                        ' the history row under the new userid.
                        memberid = PTMember.GenMemberID()
                        userid = PTUser.GenUserid()

                        iTotalNew += 1
                        tmpSQLMemberInsert = ReplaceData(SQLMemberInsert, _row)
                        tmpSQLUserInsert = ReplaceData(SQLUserInsert, _row)
                        tmpSQLGroupInsert = ReplaceData(SQLGroupInsert, _row)

                        res2 = TransImportPatron(tmpSQLMemberInsert, tmpSQLUserInsert, tmpSQLGroupInsert)
                        If res2 Then
                            strResult = String.Format("Insert {0} Success ", key) & vbCrLf & strResult
                            dtSuccess.ImportRow(_row)
                        Else
                            strResult = String.Format("Insert {0} Failed ", key) & vbCrLf & strResult
                            dtFailed.ImportRow(_row)
                        End If
                    End If

                    SetControlText(lbresult, strResult)
                    ' "/" is floating division, so row 50 of 200 gives (50 / 200) * 100 = 25
                    ' without truncating early. The "#,###" format shows 1234 as "1,234".
                    e.Window.Progress = (i / ImportData.Rows.Count) * 100
                    e.Window.Message = "Import patron data " & i.ToString("#,###") & " of " & ImportData.Rows.Count.ToString("#,###") & " record(s)."

                Catch ex As Exception
                    dtFailed.ImportRow(_row)
                End Try

            Next

            ' The total includes rows rejected before the import, so 95 importable rows plus 5
            ' rejected rows shows 100.
            SetControlText(txttotal, (ImportData.Rows.Count + dtImportDataError.Rows.Count).ToString("N0"))
            SetControlText(txtCancelBefImport, dtImportDataError.Rows.Count.ToString("N0"))
            SetControlText(txtTotaltoimp, ImportData.Rows.Count.ToString("N0"))
            SetControlText(txtsuccessImport, dtSuccess.Rows.Count.ToString("N0"))
            SetControlText(txtErrImport, dtFailed.Rows.Count.ToString("N0"))
            SetControlText(txtCancelImport, iTotalLinkNew.ToString("N0"))
            SetControlText(txtNewImport, iTotalNew.ToString("N0"))
            SetControlText(txtDupImport, iTotalDup.ToString("N0"))

            SetControlText(lblResult, strResult)
            e.Result = True

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", FormID, 5, 0) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            e.Result = False
        Finally
            ' The run flags are cleared whatever the outcome, so the next import starts with no
            ' pending cancel.
            processrunning = False
            processCancel = False
            Flag_Cancel = False
            confirmCancel = DialogResult.None
        End Try
    End Function

    ''' <summary>
    ''' Sets a control's text from any thread. When the caller is not on the control's thread, it
    ''' calls itself again through Me.Invoke, which runs on the UI thread and waits for completion.
    ''' </summary>
    Private Sub SetControlText(ByVal aControl As Control, ByVal someText As String)
        If aControl.InvokeRequired Then
            Dim d As New SetControlTDelegate(AddressOf SetControlText)
            Me.Invoke(d, New Object() {aControl, someText})
        Else
            aControl.Text = someText
        End If
    End Sub
    Private Delegate Sub SetControlTextDelegate(ByVal aControl As Control, ByVal text As String)
    ''' <summary>
    ''' Its signature matches SetControlText, so Invoke can pass the control and text straight back
    ''' to it.
    ''' </summary>
    Private Delegate Sub SetControlTDelegate(ByVal aControl As Control, ByVal text As String)

    Private Function ReplaceData(ByVal tmpSQLMemberUpdate As String, ByVal row As DataRow) As String
        Dim result As String = ""
        Dim index As Integer
        Try

            index = MapColumns.Count - 1

            ReDim Preserve keys(index)
            Dim i As Integer = 0

            For Each item As KeyValuePair(Of String, String) In MapColumns
                Dim tablefield As String = item.Key
                Dim oldstring As String = "$" & tablefield & "$"
                Dim newstring As String
                If tablefield = "PASSWORD" Then
                    newstring = MD5.GetHast(row(item.Value).ToString)
                Else
                    newstring = row(item.Value).ToString
                End If
                newstring = Replace(newstring, "'", "''")

                tmpSQLMemberUpdate = Replace(tmpSQLMemberUpdate, oldstring, newstring)
            Next

            tmpSQLMemberUpdate = Replace(tmpSQLMemberUpdate, "$MEMBERID$", memberid)
            tmpSQLMemberUpdate = Replace(tmpSQLMemberUpdate, "$USERID$", userid)
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", FormID, 6, "1") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        Return tmpSQLMemberUpdate
    End Function

    Private Function CheckAlreadyContain(ByVal barcode As String) As Boolean

        Try

            Dim strsql As String = " select userid from lib_ptuser where barcode = :usercode"

            Dim db As New DbExecute
            Dim dt As DataTable = db.GetRows(strsql, New SQLParam(":usercode", barcode, OracleDbType.Varchar2, 100))
            If db.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", FormID, 7, 0) & vbCrLf & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Throw New DataException(db.GetError)
            Else
                If dt.Rows.Count > 0 Then
                    Return True
                Else
                    Return False
                End If
            End If

        Catch ex As DataException
            Throw
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", FormID, 7, "1") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return False
    End Function
    ''' <summary>
    ''' Delegates to PTImportMapTable, built from the table name, MapColumns and tableColoumns, so
    ''' both must be loaded before it is called.
    ''' </summary>
    Private Function GenQuery(ByVal tablename As String, ByVal Insert As Boolean) As String


        Dim tmpPTImportMapTable As New PTImportMapTable(tablename, MapColumns, tableColoumns)
        If Insert Then
            Return tmpPTImportMapTable.SQLInsert
        Else
            Return tmpPTImportMapTable.SqlUpdate

        End If


    End Function

    Private Function TransImportPatron(ByVal MemberSQL As String, ByVal UserSQL As String, ByVal GroupSQL As String) As Boolean
        Dim strInsHisory As String = ""
        Dim dtFinish As Boolean = True

        ' The server date and time are read before the connection opens; they fill the history
        ' row's date and time parameters.
        Dim strDate As String = Dates.DateTime.GetServerDateTime("dd/MM/yyyy", True)
        strDate = CDate(strDate).ToString("yyyMMdd")
        Dim strTime As String = Dates.DateTime.GetServerDateTime("HH24MISS", True)
        Dim db As New DbExecute
        Dim cmd As OracleCommand
        Dim tran As OracleTransaction
        If db.OpenConn Then

            cmd = db.Conn.CreateCommand()
            tran = db.Conn.BeginTransaction
            cmd.Transaction = tran


            Try
                cmd.CommandText = MemberSQL
                cmd.ExecuteNonQuery()

                cmd.CommandText = UserSQL
                cmd.ExecuteNonQuery()

                cmd.CommandText = GroupSQL
                cmd.ExecuteNonQuery()

                strInsHisory = "insert into lib_ptuserhistory( actdate, acttime, officerid, ptactionid, userid)"
                strInsHisory += " values( :actdate, :acttime, :officerid, :ptactionid, :userid)"
                ' Clearing leaves only the history insert's named parameters bound; the three
                ' earlier statements carry their values inline from ReplaceData.
                cmd.Parameters.Clear()
                cmd.Parameters.Add(":actdate", strDate)
                cmd.Parameters.Add(":acttime", strTime)
                cmd.Parameters.Add(":officerid", PtMod.OfficerID)
                ' The action id is the numeric value of PTUser.PTACTType.IMPORTUSER as text, and
                ' userid is the field ImportPatron set for this row.
                cmd.Parameters.Add(":ptactionid", CInt(PTUser.PTACTType.IMPORTUSER).ToString)
                cmd.Parameters.Add(":userid", userid)
                cmd.CommandText = strInsHisory
                cmd.ExecuteNonQuery()

                tran.Commit()
            Catch ex As Exception
                tran.Rollback()
                If errMsg.ContainsKey(ex.Message) Then
                    errMsg(ex.Message) += 1
                    If errMsg(ex.Message) > 3 Then
                        Me.Flag_Cancel = True
                    End If
                Else
                    errMsg.Add(ex.Message, 1)
                End If
                dtFinish = False
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", FormID, 6, 0) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Finally
                ' The connection closes whether the transaction committed or rolled back.
                db.CloseConn()
            End Try
        Else
            dtFinish = False
        End If

        Return dtFinish
    End Function

    ''' <summary>
    ''' Runs on the BackgroundWorker. For .xls and .xlsx it writes the column names in row 1 and
    ''' each data row below them, autofits the columns, deletes any existing file at the path, then
    ''' saves and quits Excel. e.Result is True on completion and False after an exception message.
    ''' A cancellation request only sets e.Cancel and does not stop the loops.
    ''' </summary>
    Private Sub BGExport_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BGExport.DoWork
        Dim rowCount As Integer = 0
        Dim columnCount As Integer = 0

        Dim objExcelApp As Microsoft.Office.Interop.Excel.Application = New Microsoft.Office.Interop.Excel.Application
        Try
            Dim objWorkbook As Microsoft.Office.Interop.Excel.Workbook
            Dim objWorksheet As Microsoft.Office.Interop.Excel.Worksheet

            If BGExport.CancellationPending Then
                e.Cancel = True
            End If
            Select Case fi.Extension

                Case ".xls", ".xlsx"
                    objWorkbook = objExcelApp.Workbooks.Add
                    objWorksheet = objWorkbook.ActiveSheet

                    ' column heading
                    For Each col As DataColumn In dtExport.Columns
                        columnCount += 1
                        objExcelApp.Cells(1, columnCount) = col.ColumnName
                    Next
                Case ".csv"
            End Select

            Select Case fi.Extension
                Case ".xls", ".xlsx"
                    For Each rw As DataRow In dtExport.Rows
                        rowCount += 1
                        columnCount = 0
                        For Each col As DataColumn In dtExport.Columns
                            columnCount += 1
                            ' Data row n goes to sheet row n + 1 under the header, so the third
                            ' row lands in row 4; columns count from 1.
                            objExcelApp.Cells(rowCount + 1, columnCount) = rw.Item(col.ColumnName)
                        Next
                    Next

                    objWorksheet.Columns.AutoFit()
                    If IO.File.Exists(saveFileName) Then IO.File.Delete(saveFileName)

                    objWorkbook.SaveAs(saveFileName)
                    objWorkbook.Close()
                    objExcelApp.Quit()

                ' Takes the path from the dialog again, then creates or overwrites the file. It
                ' writes the header and then each row, with values joined by commas.
                Case ".csv"
                    Dim sw As StreamWriter = Nothing
                    Try
                        saveFileName = DlgSaveFile.FileName
                        Dim FS As New FileStream(saveFileName, FileMode.Create)

                        sw = New StreamWriter(FS, System.Text.Encoding.GetEncoding(874))
                        Dim sep As String = ""
                        Dim builder As StringBuilder
                        'column heading
                        builder = New StringBuilder

                        For Each col As DataColumn In dtExport.Columns
                            builder.Append(sep).Append(col.ColumnName)
                            sep = ","
                        Next
                        sw.WriteLine(builder.ToString())

                        'data row
                        For Each _row As DataRow In dtExport.Rows
                            rowCount += 1
                            sep = ""
                            builder = New StringBuilder
                            For Each col As DataColumn In dtExport.Columns
                                builder.Append(sep).Append(_row.Item(col.ColumnName))
                                sep = ","
                            Next
                            sw.WriteLine(builder.ToString)
                        Next

                    Finally
                        ' Closing the StreamWriter also closes the FileStream beneath it.
                        If sw IsNot Nothing Then sw.Close()
                    End Try
            End Select
            e.Result = True
        Catch ex As Exception

            MessageBox.Show(ex.Message)
            e.Result = False
            If BGExport.CancellationPending Then
                e.Cancel = True
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Reports the result in a message box, then restores the cursor and re-enables the list
    ''' buttons that were turned off when the export began.
    ''' </summary>
    Private Sub BGExport_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BGExport.RunWorkerCompleted
        If e.Result = True Then
            MessageBox.Show(getMessage("บันทึกข้อมูลสำเร็จ"))
        Else
            MessageBox.Show(getMessage("บันทึกข้อมูลไม่สำเร็จ"))
        End If
        Me.Cursor = Cursors.Default
        exportbuttoncoltrol(True)
    End Sub

End Class
