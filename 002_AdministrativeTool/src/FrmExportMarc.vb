' Exports library records from an Oracle database into a MARC file, one record per text line, from
' a Windows form. The user picks ids in one of three ways: by range from the database, from a
' column of an Excel worksheet, or from a saved review file. The click handler validates that
' choice and packs it into an argument array for a BackgroundWorker. The worker collects the ids
' and keeps only those shaped as a b, h or j letter plus eight digits. For each id it builds a
' query through the matching record class, turns the returned tag rows into a record with
' dataTable2Marc, and writes it, optionally spreading output over numbered files. Progress,
' cancellation and completion return to the form through the worker's events, which also re-enable
' the buttons.
Imports System.IO
Imports OfficeOpenXml
Imports System.Text
Imports System.Text.RegularExpressions

Public NotInheritable Class FrmExportMarc
    ''' <summary>
    ''' Character codes used while building a record: FT is appended after each field and after the
    ''' directory, RT closes the record, US replaces the subfield marker inside variable fields, and
    ''' BLANK holds the space code.
    ''' </summary>
    Private Class Constants
        Public Const RT As Integer = 29
        Public Const FT As Integer = 30
        Public Const US As Integer = 31
        Public Const BLANK As Integer = 32

        Public Const MARCXML_NS_URI As String = "http://www.loc.gov/MARC21/slim"
    End Class
    Private Const formID = 14
    ''' <summary>
    ''' Subfield marker read from a program parameter in the constructor; Disp2Marc matches it as an
    ''' escaped regular-expression literal, so it must be set before any record is built.
    ''' </summary>
    Private subfieldCode As String = ""
    ''' <summary>
    ''' Review files currently bound to cmbReview; replaced only when a reload returns a table.
    ''' </summary>
    Private dtReview As DataTable = Nothing

    ''' <summary>
    ''' Settings for a database export: recordtype follows cmbRecord's index, material is
    ''' cmbMaterial's index (0 means no material filter), and bibbegin/bibfinish hold the normalized
    ''' ids for the chosen mode.
    ''' </summary>
    Private Class MarcRecord
        Public recordtype As MarcType
        Public material As Integer
        Public expmode As ExportMode
        Public bibbegin As String
        Public bibfinish As String
    End Class
    ''' <summary>
    ''' Settings for an Excel export: source is the workbook path, initcell the column letters
    ''' joined with a row number to form a cell address, and initrow the first row read.
    ''' </summary>
    Private Class ExcelFile
        Public source As String
        Public initcell As String
        Public initrow As Integer
    End Class
    ''' <summary>
    ''' Settings for a review-file export: rvfid picks the saved file and columnid is the position
    ''' of the id among each stored record's separated fields.
    ''' </summary>
    Private Class ReviewFile
        Public rvfid As String
        Public columnid As Integer
    End Class

    ''' <summary>
    ''' Order matches cmbRecord's items, since btnExport_Click stores SelectedIndex directly as a
    ''' MarcType.
    ''' </summary>
    Enum MarcType
        Bibliographic
        Holdings
        JournalIndex
    End Enum
    ''' <summary>
    ''' Chooses the id filter in getAllRecordID: every record, one id, ids below, ids above, or an
    ''' inclusive range.
    ''' </summary>
    Enum ExportMode
        [All]
        Specific
        Less
        More
        Period
    End Enum
    Enum SourceType
        MarcRecord
        ExcelFile
        ReviewFile
    End Enum

    ''' <summary>
    ''' Each record kind supplies two commands without a connection: one listing the ids to export
    ''' and one returning a record's leader and field rows; bgwExport_DoWork attaches the open
    ''' connection before filling them.
    ''' </summary>
    Private Interface IMarcRecord
        Function getAllRecordID(mode As ExportMode, rec1 As String, rec2 As String, material As Integer) As Oracle.ManagedDataAccess.Client.OracleCommand
        Function getMarcRecord(recordid As String) As Oracle.ManagedDataAccess.Client.OracleCommand
    End Interface
    ''' <summary>
    ''' Bibliographic records, listed only where the status id is not 0; a material index above 0
    ''' adds a material-type filter.
    ''' </summary>
    Private Class BRecord
        Implements IMarcRecord

        Public Function getAllRecordID(mode As ExportMode, rec1 As String, rec2 As String, material As Integer) As Oracle.ManagedDataAccess.Client.OracleCommand Implements IMarcRecord.getAllRecordID
            Dim strSQL As String = ""
            Dim cmd As New Oracle.ManagedDataAccess.Client.OracleCommand
            ' Each mode binds only the ids it uses, so rec2 matters only for Period; the SQL has
            ' no ORDER BY, so ids come back in whatever order the database returns.
            Select Case mode
                Case ExportMode.All
                    strSQL = "select bibid recid from lib_bibinfo where bibstatusid<>0 "
                Case ExportMode.Less
                    strSQL = "select bibid recid from lib_bibinfo where bibstatusid<>0 and bibid<:recid "
                    cmd.Parameters.Add(":recid", rec1)
                Case ExportMode.More
                    strSQL = "select bibid recid from lib_bibinfo where bibstatusid<>0 and bibid>:recid "
                    cmd.Parameters.Add(":recid", rec1)
                Case ExportMode.Period
                    strSQL = "select bibid recid from lib_bibinfo where bibstatusid<>0 and bibid between :recid1 and :recid2 "
                    cmd.Parameters.Add(":recid1", rec1)
                    cmd.Parameters.Add(":recid2", rec2)
                Case ExportMode.Specific
                    strSQL = "select bibid recid from lib_bibinfo where bibstatusid<>0 and bibid=:recid "
                    cmd.Parameters.Add(":recid", rec1)
            End Select
            ' The material clause starts with "and", so it relies on every mode's text already
            ' holding a WHERE clause and ending with a space.
            If material > 0 Then
                strSQL &= "and mattypeid=:mattypeid "
                cmd.Parameters.Add(":mattypeid", material)
            End If
            cmd.CommandText = strSQL
            Return cmd
        End Function
        Public Function getMarcRecord(recordid As String) As Oracle.ManagedDataAccess.Client.OracleCommand Implements IMarcRecord.getMarcRecord
            Dim strSQL As String = "", cmd As New Oracle.ManagedDataAccess.Client.OracleCommand

            strSQL = "select '000' tagid, '' ind1, '' ind2, to_clob(leader) data, 0 line from lib_bibleader where bibid=:lbibid "
            strSQL &= "union all "
            strSQL &= "select tagid, indicator1, indicator2, subfield, linenumber from lib_bibdirdf where bibid=:dbibid "

            cmd.Parameters.Add(":lbibid", recordid)
            cmd.Parameters.Add(":dbibid'", recordid)
            cmd.CommandText = strSQL
            Return cmd
        End Function
    End Class
    ''' <summary>
    ''' Holdings records, listed only where delflag is 1; the material argument is ignored here.
    ''' </summary>
    Private Class HRecord
        Implements IMarcRecord

        Public Function getAllRecordID(mode As ExportMode, rec1 As String, rec2 As String, material As Integer) As Oracle.ManagedDataAccess.Client.OracleCommand Implements IMarcRecord.getAllRecordID
            Dim strSQL As String = ""
            Dim cmd As New Oracle.ManagedDataAccess.Client.OracleCommand
            Select Case mode
                Case ExportMode.All
                    strSQL = "select holdingid recid from lib_srlmarcholding where delflag=1 "
                Case ExportMode.Less
                    strSQL = "select holdingid recid from lib_srlmarcholding where delflag=1 and holdingid<:recid "
                    cmd.Parameters.Add(":recid", rec1)
                Case ExportMode.More
                    strSQL = "select holdingid recid from lib_srlmarcholding where delflag=1 and holdingid>:recid "
                    cmd.Parameters.Add(":recid", rec1)
                Case ExportMode.Period
                    strSQL = "select holdingid recid from lib_srlmarcholding where delflag=1 and holdingid between :recid1 and :recid2 "
                    cmd.Parameters.Add(":recid1", rec1)
                    cmd.Parameters.Add(":recid2", rec2)
                Case ExportMode.Specific
                    strSQL = "select holdingid recid from lib_srlmarcholding where delflag=1 and holdingid=:recid "
                    cmd.Parameters.Add(":recid", rec1)
            End Select
            cmd.CommandText = strSQL
            Return cmd
        End Function
        Public Function getMarcRecord(recordid As String) As Oracle.ManagedDataAccess.Client.OracleCommand Implements IMarcRecord.getMarcRecord
            Dim strSQL As String = "", cmd As New Oracle.ManagedDataAccess.Client.OracleCommand

            ' The leader comes from the holdings row itself rather than from a separate leader
            ' table.
            strSQL = "select '000' tagid, '' ind1, '' ind2, leader data, 0 line from lib_srlmarcholding where holdingid=:lbibid "
            strSQL &= "union all "
            strSQL &= "select tagid, indicator1, indicator2, subfield, linenumber from lib_srltaglist where holdingid=:dbibid "

            cmd.Parameters.Add(":lbibid", recordid)
            cmd.Parameters.Add(":dbibid'", recordid)
            cmd.CommandText = strSQL
            Return cmd
        End Function
    End Class
    ''' <summary>
    ''' Journal index records; no status filter is applied and the material argument is ignored.
    ''' </summary>
    Private Class JRecord
        Implements IMarcRecord


        Public Function getAllRecordID(mode As ExportMode, rec1 As String, rec2 As String, material As Integer) As Oracle.ManagedDataAccess.Client.OracleCommand Implements IMarcRecord.getAllRecordID
            Dim strSQL As String = ""
            Dim cmd As New Oracle.ManagedDataAccess.Client.OracleCommand
            Select Case mode
                Case ExportMode.All
                    strSQL = "select jmarcid recid from lib_srljmarcindex "
                Case ExportMode.Less
                    strSQL = "select jmarcid recid from lib_srljmarcindex where jmarcid<:recid "
                    cmd.Parameters.Add(":recid", rec1)
                Case ExportMode.More
                    strSQL = "select jmarcid recid from lib_srljmarcindex where jmarcid>:recid "
                    cmd.Parameters.Add(":recid", rec1)
                Case ExportMode.Period
                    strSQL = "select jmarcid recid from lib_srljmarcindex where jmarcid between :recid1 and :recid2 "
                    cmd.Parameters.Add(":recid1", rec1)
                    cmd.Parameters.Add(":recid2", rec2)
                Case ExportMode.Specific
                    strSQL = "select jmarcid recid from lib_srljmarcindex where jmarcid=:recid "
                    cmd.Parameters.Add(":recid", rec1)
            End Select
            cmd.CommandText = strSQL
            Return cmd
        End Function
        Public Function getMarcRecord(recordid As String) As Oracle.ManagedDataAccess.Client.OracleCommand Implements IMarcRecord.getMarcRecord
            Dim strSQL As String = "", cmd As New Oracle.ManagedDataAccess.Client.OracleCommand

            strSQL = "select '000' tagid, '' ind1, '' ind2, to_clob(leader) data, 0 line from lib_srljmarcindex where jmarcid=:lbibid "
            strSQL &= "union all "
            strSQL &= "select tagid, indicator1, indicator2, subfield, linenumber from lib_srljtaglist where jmarcid=:dbibid "

            cmd.Parameters.Add(":lbibid", recordid)
            cmd.Parameters.Add(":dbibid'", recordid)
            cmd.CommandText = strSQL
            Return cmd
        End Function
    End Class
    ''' <summary>
    ''' Builds one record string: leader, directory, field data, then RT. Fields are emitted in
    ''' tag-then-line order, and each gets a 12-character directory entry made of the tag, a 4-digit
    ''' length and a 5-digit offset into the data area. Lengths and offsets are counted in UTF-8
    ''' bytes because the file is written in UTF-8, so a non-ASCII character counts as several
    ''' bytes.
    ''' </summary>
    Private Function dataTable2Marc(dt As DataTable) As String
        Dim query = From o In dt.AsEnumerable Order By o("tagid").ToString & CInt(o("line")).ToString("000")
        Dim res As New StringBuilder, tag As String = ""
        Dim leader As String = ""
        Dim ind1 As String = "", ind2 As String = ""
        Dim sField As String = ""
        Dim fields As New StringBuilder
        Dim dir As New StringBuilder
        Dim idxphase As Integer = 0, lastphase As Integer = 0
        Dim baseAddress As Integer = 0

        Dim leaderRow = query.FirstOrDefault(Function(o) o("tagid").ToString = "000")
        ' A record without a leader row cannot be built, so nothing is returned for it.
        If leaderRow Is Nothing Then Return ""
        leader = leaderRow("data").ToString


        For Each row In query
            If row("tagid").ToString = "000" Then
                'do nothing
            Else
                ' A row that throws is skipped and the loop goes on, so the record is still built
                ' from the remaining rows.
                Try
                    tag = row("tagid").ToString
                    Select Case tag
                        ' Control fields are written without indicators or subfield conversion; in
                        ' 008 '#' stands for a blank and is turned into a space.
                        Case "001" To "009"   'control tag
                            sField = Disp2Marc(tag, row("data").ToString, False)
                            If tag = "008" Then sField = sField.Replace("#", " ")
                            ' FT characters already in the data are removed, so the only FT in a
                            ' field is the one that ends it.
                            fields.Append(sField.Replace(ChrW(Constants.FT), "")) 'remove Line ending symbol
                            fields.Append(ChrW(Constants.FT)) 'add Field ending symbol

                            ' Worked example: if the data area held 20 bytes and this field adds
                            ' 25, idxphase becomes 45 and the entry is the tag & "0025" & "00020";
                            ' lastphase then moves to 45 for the next field.
                            idxphase = System.Text.Encoding.UTF8.GetBytes(fields.ToString).Length
                            dir.Append(tag & Format(idxphase - lastphase, "0000") & Format(lastphase, "00000"))
                            lastphase = idxphase
                        Case Else 'Variable fields
                            ' Each indicator is padded with a space and cut to one character, so
                            ' an empty value becomes a space, and '#' also becomes a space.
                            ind1 = Mid(row("ind1").ToString & " ", 1, 1).Replace("#", " ")
                            ind2 = Mid(row("ind2").ToString & " ", 1, 1).Replace("#", " ")
                            sField = Disp2Marc(tag, row("data").ToString, False)
                            fields.Append(ind1)
                            fields.Append(ind2)
                            fields.Append(sField.Replace(ChrW(Constants.FT), "")) 'remove Line ending symbol
                            fields.Append(ChrW(Constants.FT)) 'add Field ending symbol

                            idxphase = System.Text.Encoding.UTF8.GetBytes(fields.ToString).Length
                            dir.Append(tag & Format(idxphase - lastphase, "0000") & Format(lastphase, "00000"))
                            lastphase = idxphase
                    End Select
                Catch ex As Exception
                    'ignore error
                End Try
            End If
        Next
        ' FT closes the directory, and its one character counts toward the base address.
        dir.Append(ChrW(Constants.FT))
        ' The leader is 24 characters, so the data starts after the leader plus the directory.
        ' Example: two fields give a directory of 2×12+1 = 25 and a base address of 49; with 45
        ' bytes of field data the length is 49+45+1 = 95, where the last 1 is RT. dir.Length
        ' counts characters, which equal bytes because entries hold only digits, tags and FT.
        baseAddress = 24 + dir.Length
        Dim recLength As Integer = baseAddress + idxphase + 1

        leader = leader.Replace("#", " ")
        ' Overwrites positions 0-4 with the record length and 12-16 with the base address, keeping
        ' 5-11 and 17 onward from the stored leader; a leader shorter than 17 characters makes
        ' Substring throw, and that error reaches RunWorkerCompleted.
        leader = Format(recLength, "00000") & leader.Substring(5, 7) & Format(baseAddress, "00000") & leader.Substring(17)
        res.Append(leader)
        res.Append(dir.ToString)
        res.Append(fields.ToString)
        res.Append(ChrW(Constants.RT))

        Return res.ToString
    End Function
    ''' <summary>
    ''' For tags above "009" (a string comparison), each marker followed by a letter or digit code
    ''' and at least one more non-marker character is replaced by US, keeping the code and text.
    ''' With a "$" marker, "$aTitle$bPart" becomes US "aTitle" US "bPart"; a code with nothing after
    ''' it is left unchanged. With addRS True, FT is appended; dataTable2Marc passes False and adds
    ''' its own.
    ''' </summary>
    Private Function Disp2Marc(tag As String, str As String, Optional addRS As Boolean = True) As String
        Dim result As String = str
        If tag > "009" Then
            result = Regex.Replace(result, "(\" & subfieldCode & ")([0-9a-z][^\" & subfieldCode & "]+)", ChrW(Constants.US) & "$2", RegexOptions.IgnoreCase)
        End If
        If addRS Then result &= ChrW(Constants.FT)
        Return result
    End Function

    ''' <summary>
    ''' The marker is read before anything can export. Binding dtReview fills cmbHeader through
    ''' cmbReview's change handler, the tab control is sized for the first page, and moving
    ''' cmbRecord to its first item resets the watermarks and material choice when the index
    ''' changes.
    ''' </summary>
    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        subfieldCode = BelsaVik.Parameters.getParam("SubfieldCode")

        ' If the query fails, dtReview is Nothing and the combo is bound to nothing.
        dtReview = getReviewfile()
        With cmbReview
            .DisplayMember = "rvfname"
            .ValueMember = "rvfid"
            .DataSource = dtReview
        End With
        TabControl1_SelectedIndexChanged(Nothing, EventArgs.Empty)

        ' Add any initialization after the InitializeComponent() call.
        cmbRecord.SelectedIndex = 0
        rdbAll.Select()
    End Sub
    ''' <summary>
    ''' Lists review files with status 1 that are public (privacy 1) or owned by the signed-in user,
    ''' sorted by name ignoring case. When the query fails with an error text, it shows a warning
    ''' coded from formID and returns Nothing; callers must check for Nothing.
    ''' </summary>
    Private Function getReviewfile() As DataTable
        Dim db As New BelsaVik.Database.DbExecute, dt As DataTable
        Dim strSQL As String = "select rvfid, rvfname, rvfheader from lib_crlreviewfile "
        strSQL &= "where rvfstatus=1 and (rvfprivacy=1 or officerid=:officerid) order by lower(rvfname) "
        dt = db.GetRows(strSQL, New BelsaVik.Database.SQLParam(":officerid", BelsaVik.Member.Users.UserID, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100))
        If dt Is Nothing Then
            Dim err As String = db.GetError
            If err <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "00", formID, 3, "1") & vbNewLine & err, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return Nothing
            End If
        End If
        Return dt
    End Function

    ''' <summary>
    ''' Material applies only to bibliographic records (index 0), so it is reset to its first item,
    ''' which means no filter, and disabled for the other kinds. The watermark shows the prefix
    ''' letter ids take for the chosen kind.
    ''' </summary>
    Private Sub cmbRecord_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbRecord.SelectedIndexChanged
        cmbMaterial.SelectedIndex = 0
        cmbMaterial.Enabled = cmbRecord.SelectedIndex = 0

        Dim wmtext = ""
        Select Case cmbRecord.SelectedIndex
            Case 0
                wmtext = "b00000000"
            Case 1
                wmtext = "h00000000"
            Case 2
                wmtext = "j00000000"
        End Select
        txtSBib.WaterMarkText = wmtext
        txtLBib.WaterMarkText = wmtext
        txtMBib.WaterMarkText = wmtext
        txtBib1.WaterMarkText = wmtext
        txtBib2.WaterMarkText = wmtext
    End Sub
    ''' <summary>
    ''' Each range option enables only its own text box or boxes; btnExport_Click reads only the
    ''' boxes of the checked option.
    ''' </summary>
    Private Sub rdbSpecific_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbSpecific.CheckedChanged
        txtSBib.Enabled = rdbSpecific.Checked
    End Sub

    Private Sub rdbLess_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbLess.CheckedChanged
        txtLBib.Enabled = rdbLess.Checked
    End Sub
    Private Sub rdbMore_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbMore.CheckedChanged
        txtMBib.Enabled = rdbMore.Checked
    End Sub
    Private Sub rdbPeriod_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbPeriod.CheckedChanged
        txtBib1.Enabled = rdbPeriod.Checked
        txtBib2.Enabled = rdbPeriod.Checked
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Cancellation is only requested here; the worker stops at its next check before the next
        ' id, and its Finally block still closes the file.
        If MessageBox.Show("คุณต้องการยกเลิกการส่งออกใช่หรือไม่", "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            bgwExport.CancelAsync()
        End If
    End Sub

    ''' <summary>
    ''' Validates the current tab's input and asks for an output path. It then starts the worker
    ''' with the array {source type, settings object, path, records per file}, whose order
    ''' bgwExport_DoWork reads by index. Nothing starts if validation fails or the save dialog is
    ''' cancelled.
    ''' </summary>
    Private Sub btnExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExport.Click
        Dim errText As String = ""
        Dim sType As SourceType = SourceType.MarcRecord
        Dim linecode As String = ""
        ' The prefix letter follows the record kind and is used both in validation and to
        ' normalize bare numeric ids.
        Select Case cmbRecord.SelectedIndex
            Case 0 : linecode = "b"
            Case 1 : linecode = "h"
            Case 2 : linecode = "j"
        End Select

        Select Case TabControl1.SelectedTab.Name
            Case TabPage1.Name
                sType = SourceType.MarcRecord
                ' Select Case True runs only the first checked option; with rdbAll checked no
                ' branch matches and no id is required.
                Select Case True
                    Case rdbSpecific.Checked
                        If txtSBib.Text.Trim = "" Then
                            errText = "โปรดระบุหมายเลขระเบียน"
                        ElseIf Not Regex.IsMatch(txtSBib.Text.Trim, "(^" & linecode & "[0-9]{8}$)|(^[0-9]{1,8}$)") Then
                            errText = "หมายเลขระเบียนรูปแบบไม่ถูกต้อง"
                        End If
                    Case rdbLess.Checked
                        If txtLBib.Text.Trim = "" Then
                            errText = "โปรดระบุหมายเลขระเบียน"
                        ElseIf Not Regex.IsMatch(txtLBib.Text.Trim, "(^" & linecode & "[0-9]{8}$)|(^[0-9]{1,8}$)") Then
                            errText = "หมายเลขระเบียนรูปแบบไม่ถูกต้อง"
                        End If
                    Case rdbMore.Checked
                        If txtMBib.Text.Trim = "" Then
                            errText = "โปรดระบุหมายเลขระเบียน"
                        ElseIf Not Regex.IsMatch(txtMBib.Text.Trim, "(^" & linecode & "[0-9]{8}$)|(^[0-9]{1,8}$)") Then
                            errText = "หมายเลขระเบียนรูปแบบไม่ถูกต้อง"
                        End If
                    Case rdbPeriod.Checked
                        If txtBib1.Text.Trim = "" Then
                            errText = "โปรดระบุหมายเลขระเบียนเริ่มต้น"
                        ElseIf Not Regex.IsMatch(txtBib1.Text.Trim, "(^" & linecode & "[0-9]{8}$)|(^[0-9]{1,8}$)") Then
                            errText = "หมายเลขระเบียนเริ่มต้นรูปแบบไม่ถูกต้อง"
                        End If
                        ' Both ends are checked in turn; an error on the end id replaces one on
                        ' the start id, but a valid end id leaves the start id's message in place.
                        If txtBib2.Text.Trim = "" Then
                            errText = "โปรดระบุหมายเลขระเบียนสิ้นสุด"
                        ElseIf Not Regex.IsMatch(txtBib2.Text.Trim, "(^" & linecode & "[0-9]{8}$)|(^[0-9]{1,8}$)") Then
                            errText = "หมายเลขระเบียนสิ้นสุดรูปแบบไม่ถูกต้อง"
                        End If
                End Select
            Case TabPage2.Name
                sType = SourceType.ExcelFile
                ' The workbook must exist and a column must be named; the first row comes from
                ' nudExcelRow.
                If txtExcel.Text.Trim = "" OrElse Not File.Exists(txtExcel.Text) Then
                    errText = "ไม่พบไฟล์ Excel"
                ElseIf txtExcelCol.Text.Trim = "" Then
                    errText = "ไม่พบเซลล์ที่ระบุหมายเลขระเบียน"
                End If
            Case TabPage3.Name
                sType = SourceType.ReviewFile
                ' A header must be chosen because its index selects which field of each stored
                ' review record holds the id.
                If cmbReview.SelectedIndex = -1 Then
                    errText = "ไม่พบ Review file"
                ElseIf cmbHeader.SelectedIndex = -1 Then
                    errText = "ไม่พบคอลัมม์ที่ระบุหมายเลขระเบียน"
                End If
        End Select

        If errText = "" Then
            'prepare parameters
            Dim perfile As Integer = Convert.ToInt32(nudPerFile.Value)
            Dim exportPath = ""
            If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                exportPath = SaveFileDialog1.FileName
                rtbOutput.Text = exportPath
                lblProgress.Text = "กำลังส่งออก ..."
                btnExport.Enabled = False
                btnCancel.Enabled = True
            Else
                Return
            End If
            Dim initmode As New MarcRecord 'ExportMode, Bibid begin, Bibid finish
            Dim initsouce As New ExcelFile
            Dim initreviewfile As New ReviewFile
            Select Case sType
                Case SourceType.MarcRecord
                    ' The combo index is stored directly as a MarcType, and the material index is
                    ' kept as is, with 0 meaning no filter in BRecord.
                    initmode.recordtype = cmbRecord.SelectedIndex
                    initmode.material = cmbMaterial.SelectedIndex

                    Dim exportMode As ExportMode = ExportMode.All
                    Dim bibbegin As String = "", bibfinish As String = ""
                    Select Case True
                        Case rdbSpecific.Checked : exportMode = ExportMode.Specific : bibbegin = txtSBib.Text
                        Case rdbLess.Checked : exportMode = ExportMode.Less : bibbegin = txtLBib.Text
                        Case rdbMore.Checked : exportMode = ExportMode.More : bibbegin = txtMBib.Text
                        Case rdbPeriod.Checked : exportMode = ExportMode.Period : bibbegin = txtBib1.Text : bibfinish = txtBib2.Text
                    End Select
                    If bibbegin <> "" Then
                        ' Bare digits are padded and given the prefix, e.g. "1234" for holdings
                        ' becomes "h00001234", so the SQL compares ids in the same shape as a
                        ' fully typed id.
                        If Regex.IsMatch(bibbegin, "^[0-9]{1,8}$") Then
                            bibbegin = linecode & CInt(bibbegin).ToString("00000000")
                        End If
                    End If
                    If bibfinish <> "" Then
                        If Regex.IsMatch(bibfinish, "^[0-9]{1,8}$") Then
                            bibfinish = linecode & CInt(bibfinish).ToString("00000000")
                        End If
                    End If

                    initmode.expmode = exportMode
                    initmode.bibbegin = bibbegin
                    initmode.bibfinish = bibfinish

                    bgwExport.RunWorkerAsync(New Object() {sType, initmode, exportPath, perfile})
                Case SourceType.ExcelFile
                    ' Excel and review-file ids are not normalized; they must already carry a
                    ' letter prefix, since the worker drops anything else.
                    initsouce.source = txtExcel.Text
                    initsouce.initcell = txtExcelCol.Text
                    initsouce.initrow = Convert.ToInt32(nudExcelRow.Value)

                    bgwExport.RunWorkerAsync(New Object() {sType, initsouce, exportPath, perfile})
                Case SourceType.ReviewFile
                    initreviewfile.rvfid = cmbReview.SelectedValue.ToString
                    initreviewfile.columnid = cmbHeader.SelectedIndex

                    bgwExport.RunWorkerAsync(New Object() {sType, initreviewfile, exportPath, perfile})
            End Select
        Else
            MessageBox.Show(errText, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub

    ''' <summary>
    ''' Runs on a worker thread in three steps on one connection: collect ids, filter them, then
    ''' build and write each record, splitting files when asked. Exceptions not caught here end the
    ''' work and reach RunWorkerCompleted as e.Error.
    ''' </summary>
    Private Sub bgwExport_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgwExport.DoWork
        Dim argu() As Object = e.Argument
        Dim initsource As SourceType = argu(0)
        Dim initmode As MarcRecord = Nothing, initexcelData As ExcelFile = Nothing, initreviewFile As ReviewFile = Nothing
        Dim exportpath As String = argu(2)
        Dim perfile As Integer = argu(3)
        Select Case initsource
            Case SourceType.MarcRecord
                initmode = argu(1)
            Case SourceType.ExcelFile
                initexcelData = argu(1)
            Case SourceType.ReviewFile
                initreviewFile = argu(1)
        End Select

        Dim strSQL As String = "", cmd As Oracle.ManagedDataAccess.Client.OracleCommand = Nothing
        Dim Odb As New BelsaVik.Database.DbExecute, Conn As Oracle.ManagedDataAccess.Client.OracleConnection = Nothing
        ' When OpenConn returns False the handler ends with no file written.
        If Odb.OpenConn(Conn) Then
            Dim dba As Oracle.ManagedDataAccess.Client.OracleDataAdapter
            Dim brecord As New BRecord, hrecord As New HRecord, jrecord As New JRecord
            Dim allRecordID As New List(Of String)

            ' Checked once before any query, then again before each record.
            If bgwExport.CancellationPending Then
                e.Cancel = True
                Odb.CloseConn(Nothing)
                Return
            End If
            'step1 -> query all record id
            Select Case initsource
                Case SourceType.MarcRecord
                    Select Case initmode.recordtype
                        Case MarcType.Bibliographic
                            cmd = brecord.getAllRecordID(initmode.expmode, initmode.bibbegin, initmode.bibfinish, initmode.material)
                        Case MarcType.Holdings
                            cmd = hrecord.getAllRecordID(initmode.expmode, initmode.bibbegin, initmode.bibfinish, initmode.material)
                        Case MarcType.JournalIndex
                            cmd = jrecord.getAllRecordID(initmode.expmode, initmode.bibbegin, initmode.bibfinish, initmode.material)
                    End Select
                    ' The record classes build commands without a connection; the open one is
                    ' attached here.
                    cmd.Connection = Odb.Conn
                    dba = New Oracle.ManagedDataAccess.Client.OracleDataAdapter(cmd)
                    Dim dt As New DataTable

                    dba.Fill(dt)
                    If dt IsNot Nothing Then
                        allRecordID = (From o In dt.AsEnumerable Select recid = o("recid").ToString).ToList
                    End If
                Case SourceType.ExcelFile
                    ' Reads the worksheet at index 1 of the OfficeOpenXml workbook from initrow
                    ' down to its last used row; the column and row form the address, e.g. "A" and
                    ' 5 give "A5". Empty cells add Nothing, which is removed below.
                    Using p As New ExcelPackage(New FileInfo(initexcelData.source))
                        Dim w = p.Workbook.Worksheets(1)
                        For row = initexcelData.initrow To w.Dimension.End.Row
                            allRecordID.Add(w.Cells(initexcelData.initcell & row).Value)
                        Next
                    End Using
                Case SourceType.ReviewFile
                    strSQL = "select rvfrecdata from lib_crlreviewfilerec where rvfid=:rvfid "
                    cmd = New Oracle.ManagedDataAccess.Client.OracleCommand(strSQL, Odb.Conn)
                    cmd.Parameters.Add(":rvfid", initreviewFile.rvfid)
                    dba = New Oracle.ManagedDataAccess.Client.OracleDataAdapter(cmd)
                    Dim dt As New DataTable

                    dba.Fill(dt)
                    If dt IsNot Nothing Then
                        ' Each stored row is split on ChrW(18), the same separator
                        ' cmbReview_SelectedIndexChanged uses for the header, and the field at the
                        ' chosen header position is taken.
                        allRecordID = (From o In dt.AsEnumerable Select o("rvfrecdata").ToString.Split(ChrW(18))(initreviewFile.columnid)).ToList
                    End If
            End Select

            ' Keeps only non-empty values shaped as b, h or j plus eight digits, in any case, for
            ' every source. Bare numbers such as "1234" from a worksheet are dropped here, unlike
            ' those typed into the form. The empty/Nothing test comes first, so OrElse stops
            ' before Regex.IsMatch sees Nothing.
            allRecordID.RemoveAll(Function(o) Not (o <> "" AndAlso o IsNot Nothing) OrElse Not Regex.IsMatch(o, "^[bhj][0-9]{8}$", RegexOptions.IgnoreCase))
            'step2 -> create file
            Dim fileDir As String = Path.GetDirectoryName(exportpath)
            Dim fileName As String = Path.GetFileNameWithoutExtension(exportpath)
            Dim fileExt As String = Path.GetExtension(exportpath)

            ' With splitting, the first file gets " - 0001" before the extension, e.g. "out.mrc"
            ' becomes "out - 0001.mrc" in the same folder.
            If perfile > 0 Then
                exportpath = String.Format("{0}/{1} - {2}{3}", fileDir, fileName, 1.ToString("0000"), fileExt)
            End If
            Dim fs As New FileStream(exportpath, FileMode.Create, FileAccess.Write, FileShare.Read)
            Dim fw As New StreamWriter(fs, System.Text.Encoding.UTF8)
            Try

            Dim total As String = allRecordID.Count.ToString("#,##0")
            Dim loop1 As Integer = 0, strLine As String = ""
            'step3 -> export 1 record at a time untill to the last one
            For loop1 = 1 To allRecordID.Count
                ' Progress goes out every tenth id, which keeps updates to the UI thread few.
                If loop1 Mod 10 = 0 Then bgwExport.ReportProgress(1, String.Format("{0} / {1}", loop1.ToString("#,##0"), total))
                If bgwExport.CancellationPending Then
                    e.Cancel = True
                    Exit For
                End If
                'create MARC record
                Select Case Char.ToLower(allRecordID(loop1 - 1)(0))
                    Case "b"c
                        cmd = brecord.getMarcRecord(allRecordID(loop1 - 1).ToLower)
                    Case "h"c
                        cmd = hrecord.getMarcRecord(allRecordID(loop1 - 1).ToLower)
                    Case "j"c
                        cmd = jrecord.getMarcRecord(allRecordID(loop1 - 1).ToLower)
                End Select
                cmd.Connection = Odb.Conn
                Dim dt1 As New DataTable, dba1 As New Oracle.ManagedDataAccess.Client.OracleDataAdapter(cmd)
                dba1.Fill(dt1)
                ' CR and LF are removed so each record takes exactly one line, and WriteLine then
                ' separates records. An empty result (no leader row) writes nothing but still
                ' counts toward splitting.
                strLine = dataTable2Marc(dt1).Replace(vbLf, "").Replace(vbCr, "")
                If strLine <> "" Then fw.WriteLine(strLine)

                'write/export to file
                If perfile > 0 Then
                    ' Splitting counts ids processed, not lines written. With perfile 100, after
                    ' id 200 the second file closes and " - 0003" opens; loop1/perfile is exact
                    ' because loop1 is a multiple of perfile. No new file opens after the last id,
                    ' so no empty trailing file is left.
                    If loop1 Mod perfile = 0 Then
                        fw.Close()
                        fs.Close()

                        If loop1 < allRecordID.Count Then
                            exportpath = String.Format("{0}/{1} - {2}{3}", fileDir, fileName, (loop1 / perfile + 1).ToString("0000"), fileExt)
                            fs = New FileStream(exportpath, FileMode.Create, FileAccess.Write, FileShare.Read)
                            fw = New StreamWriter(fs, System.Text.Encoding.UTF8)
                        End If
                    End If
                End If
            Next
            ' After a full loop loop1 is Count+1, so loop1-1 reports the total; after a cancel it
            ' stays at the id that was not processed, so loop1-1 is the number done.
            bgwExport.ReportProgress(1, String.Format("{0} / {1}", (loop1 - 1).ToString("#,##0"), total))
            Finally
            ' Closes the current file and the connection on success, cancel or error; after a
            ' split at the last id the writer is already closed, and closing it again has no
            ' effect.
            fw.Close()
            fs.Close()
            Odb.CloseConn(Nothing)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Runs on the UI thread and shows the "done / total" text sent by ReportProgress.
    ''' </summary>
    Private Sub bgwExport_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles bgwExport.ProgressChanged
        lblProgress.Text = e.UserState
    End Sub

    ''' <summary>
    ''' A cancel is reported before any error, and both buttons are reset in every case.
    ''' </summary>
    Private Sub bgwExport_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgwExport.RunWorkerCompleted
        If e.Cancelled Then
            MessageBox.Show("การส่งออกถูกยกเลิก", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        ElseIf e.Error IsNot Nothing Then
            MessageBox.Show(e.Error.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            MessageBox.Show("ส่งออกเรียบร้อยแล้ว", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        btnExport.Enabled = True
        btnCancel.Enabled = False
    End Sub

    ''' <summary>
    ''' The header text is split on ChrW(18), so cmbHeader's index is the field position DoWork
    ''' takes from each stored record.
    ''' </summary>
    Private Sub cmbReview_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbReview.SelectedIndexChanged
        Dim row = CType(cmbReview.SelectedItem, DataRowView).Row
        Dim listheader As String() = row("rvfheader").ToString.Split(ChrW(18))
        cmbHeader.DataSource = listheader
    End Sub

    Private Sub btnExcel_Click(sender As Object, e As EventArgs) Handles btnExcel.Click
        If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            txtExcel.Text = OpenFileDialog1.FileName
        End If
    End Sub

    ''' <summary>
    ''' A failed reload returns Nothing, so the previous list stays bound.
    ''' </summary>
    Private Sub btnRefresh_Click(sender As Object, e As EventArgs) Handles btnRefresh.Click
        dtReview = getReviewfile()
        If dtReview IsNot Nothing Then cmbReview.DataSource = dtReview
    End Sub

    ''' <summary>
    ''' Fits the tab control to the panel height of the selected page, using TabPage1's top and
    ''' margins for every page.
    ''' </summary>
    Private Sub TabControl1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TabControl1.SelectedIndexChanged
        Select Case TabControl1.SelectedIndex
            Case 0
                TabControl1.Height = TabPage1.Top + TableLayoutPanel2.Height + TabPage1.Margin.Top + TabPage1.Margin.Bottom
            Case 1
                TabControl1.Height = TabPage1.Top + TableLayoutPanel3.Height + TabPage1.Margin.Top + TabPage1.Margin.Bottom
            Case 2
                TabControl1.Height = TabPage1.Top + TableLayoutPanel4.Height + TabPage1.Margin.Top + TabPage1.Margin.Bottom
        End Select
    End Sub
End Class
