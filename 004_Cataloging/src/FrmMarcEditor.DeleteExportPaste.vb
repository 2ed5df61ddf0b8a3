' Handles deleting a bibliographic record, exporting the worksheet to a file, and pasting a record
' copied from another catalog into the editor. Deletion reads the record's status from
' lib_bibinfo, blocks records that still have active items, then runs the del_bib procedure,
' history logging and index update. Export first turns the worksheet into a MARC string, then
' writes it as plain text or as MARCXML, and may pass it through an XSLT stylesheet. Paste
' normalises subfield markers in the clipboard text and detects the source layout. It parses the
' text into a tag dictionary and then opens, replaces or appends to a record.
Imports Cataloging.Bib
Imports System.IO
Imports System.Text.RegularExpressions
Imports System.Xml
Imports System.Xml.Serialization
Imports Oracle.ManagedDataAccess.Client
Imports BelsaVik
Imports BelsaVik.CatData
Imports BelsaVik.Database
Imports BelsaVik.Library
Imports BelsaVik.z3950

Partial Public Class FrmMarcEditor
    Inherits BelsaVik._inheritForm

    ''' <summary>
    ''' Returns True only when the record's bibstatusid reads "0". A database error is shown with
    ''' code 02.formID.25.1 and gives False.
    ''' </summary>
    Private Function checkBibDeleted(ByVal bibid As String) As Boolean
        Dim de As New DbExecute
        Dim cmd As String
        cmd = "select bibstatusid from lib_bibinfo where bibid=:BibID"
        Dim res As String = de.GetResult(cmd, New SQLParam(":BibID", bibid, OracleDbType.Varchar2, 100))
        Dim msg As String = de.GetError
        If Not msg = "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "02", formID, 25, "1") & vbCrLf & msg, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If
        Return (res = "0")
    End Function
    ''' <summary>
    ''' Returns False when the bibid is empty or active items block the delete. Otherwise it returns
    ''' True once those checks pass, whether or not the user confirms the delete.
    ''' </summary>
    Public Function deleteBib(ByVal bibid As String) As Boolean
        If bibid = "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "02", formID, 26, "1") & vbCrLf & getMessage("ไม่สามารถลบระเบียนได้"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If
        Dim de As New DbExecute
        Dim cmd As String
        cmd = "select bibstatusid from lib_bibinfo where bibid=:bibid "
        Dim res As String = de.GetResult(cmd, New SQLParam(":bibid", bibid, OracleDbType.Varchar2, 100))
        ' Status "3" skips the active-item check. Every other status refuses the delete while any
        ' lib_item row for the record still has controlstatus=1.
        If res <> "3" Then
            cmd = "select count(bibid) from lib_item where bibid=:BibID and controlstatus=1 "
            Dim itemCount As Integer = de.ExecuteScalar(cmd, New SQLParam(":BibID", bibid, OracleDbType.Varchar2, 100))
            If itemCount > 0 Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "02", formID, 26, "2") & vbCrLf & getMessage("ไม่สามารถลบระเบียนได้ เนื่องจากมีรายการทรัพยากร {0} รายการ", itemCount), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            End If
        End If
        If MessageBox.Show(getMessage("คุณต้องการลบระเบียนนี้หรือไม่"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            ' With status "3", the record's items are set to controlstatus 0 before del_bib runs,
            ' so no active items remain when the record is removed.
            If res = "3" Then
                cmd = "update lib_item set controlstatus=0 where bibid=:bibid "
                de.Execute(cmd, New SQLParam(":bibid", bibid, OracleDbType.Varchar2, 100))
            End If
            ' Order after the delete: the procedure runs, then the handle is removed, then history
            ' is saved with action 3, and last the index is rebuilt. UpdateIndex reports failure
            ' through its messages, not an exception.
            de.executeProcedure("del_bib", New SQLParam(":BibID", bibid, OracleDbType.Varchar2, 100))
            GlobalFunction.deleteBibHandle(bibid)
            GlobalFunction.saveBibHistory(bibid, 3)
            Dim bfs As BooleanArgs = GlobalFunction.UpdateIndex(bibid)
            If bfs.Value Then
                MessageBox.Show(getMessage("ลบข้อมูลเรียบร้อยแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show(String.Join(vbCrLf, bfs.Message.ToArray()), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End If
        Return True
    End Function

    ''' <summary>
    ''' Each format sets the dialog's default name and filter. Only MARC offers both .mrc and .txt.
    ''' </summary>
    Private Sub exportMARC(ByVal format As ExportFormat)
        Dim saveFileDialog1 As New SaveFileDialog

        saveFileDialog1.RestoreDirectory = True
        saveFileDialog1.SupportMultiDottedExtensions = True
        ' Commits any cell still being edited, so the value being typed is included in the
        ' exported record.
        dgvWorkSheet.EndEdit()
        Try


            Select Case format
                Case ExportFormat.MARC
                    saveFileDialog1.FileName = "Marc"
                    saveFileDialog1.DefaultExt = "mrc"
                    saveFileDialog1.Filter = "MARC files|*.mrc|Text file|*.txt"
                Case ExportFormat.MARCXML
                    saveFileDialog1.FileName = "Record"
                    saveFileDialog1.DefaultExt = "xml"
                    saveFileDialog1.Filter = "MARC XML files|*.xml"
                Case ExportFormat.MODS
                    saveFileDialog1.FileName = "MODS"
                    saveFileDialog1.DefaultExt = "xml"
                    saveFileDialog1.Filter = "MODS files|*.xml"
                Case ExportFormat.OAI
                    saveFileDialog1.FileName = "OAIDC"
                    saveFileDialog1.DefaultExt = "xml"
                    saveFileDialog1.Filter = "OAIDC files|*.xml"
                Case ExportFormat.RDF
                    saveFileDialog1.FileName = "RDFDC"
                    saveFileDialog1.DefaultExt = "xml"
                    saveFileDialog1.Filter = "RDFDC files|*.xml"
                Case ExportFormat.SRW
                    saveFileDialog1.FileName = "SRWDC"
                    saveFileDialog1.DefaultExt = "xml"
                    saveFileDialog1.Filter = "SRWDC files|*.xml"
                Case ExportFormat.DTD
                    saveFileDialog1.FileName = "DTD"
                    saveFileDialog1.DefaultExt = "xml"
                    saveFileDialog1.Filter = "DTD files|*.xml"
            End Select
            ' Cancel leaves before any conversion, so nothing is written.
            If saveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.Cancel Then Exit Sub

            ' The leader textbox and the worksheet rows are turned into one MARC string. Every
            ' export format starts from this string.
            Dim retval As String = GlobalFunction.worksheet2Marc(txtLeader.Text, Me.dgvWorkSheet,
                                                   ColTag, ColInd1, ColInd2, ColData, Nothing)
            ' MARC export writes that string unchanged as UTF-8 text. No success message is shown
            ' on this path.
            If format = ExportFormat.MARC Then
                Dim oQuery As New StreamWriter(saveFileDialog1.FileName, False, System.Text.Encoding.UTF8)
                oQuery.WriteLine(retval)
                oQuery.Close()
            Else
                Dim stylesheet As String = ""
                Dim xml_Out As String = saveFileDialog1.FileName
                ' MARCXML goes straight to the chosen file. Other XML formats are first written to
                ' a "_tmp_" file in the application folder, which then feeds the stylesheet.
                If format <> ExportFormat.MARCXML Then xml_Out = My.Application.Info.DirectoryPath & "/_tmp_"
                Select Case format
                    Case ExportFormat.MODS
                        stylesheet = "MARC21slim2MODS3-4.xsl"
                    Case ExportFormat.OAI
                        stylesheet = "MARC21slim2OAIDC.xsl"
                    Case ExportFormat.RDF
                        stylesheet = "MARC21slim2RDFDC.xsl"
                    Case ExportFormat.SRW
                        stylesheet = "MARC21slim2SRWDC.xsl"
                    Case ExportFormat.DTD
                        stylesheet = "MARC21slim2MARCBIG.xsl"
                End Select

                ' The MARC string is parsed into the serializable collection type. The empty
                ' prefix makes the MARC21 slim namespace the default, so elements are written
                ' without a prefix.
                Dim col As collectionType = MARCConverter.MARC2XML(retval, recordTypeType.Bibliographic)
                Dim settings As New XmlWriterSettings
                settings.Encoding = System.Text.Encoding.UTF8
                settings.Indent = True
                Dim ns As New XmlSerializerNamespaces
                ns.Add("", "http://www.loc.gov/MARC21/slim")
                Dim x As New XmlSerializer(col.GetType())
                Dim writer As System.Xml.XmlWriter = System.Xml.XmlWriter.Create(xml_Out, settings)
                x.Serialize(writer, col, ns)
                writer.Flush()
                writer.Close()


                ' Only MARCXML leaves stylesheet empty and skips this step. For other formats,
                ' Cataloging/XSL/<stylesheet> turns the temp file into the chosen file, and the
                ' temp file is then deleted.
                If stylesheet <> "" Then
                    Dim trans As New System.Xml.Xsl.XslCompiledTransform()
                    trans.Load(My.Application.Info.DirectoryPath & "/Cataloging/XSL/" & stylesheet)
                    trans.Transform(My.Application.Info.DirectoryPath & "/_tmp_", saveFileDialog1.FileName)
                    If System.IO.File.Exists(My.Application.Info.DirectoryPath & "/_tmp_") Then
                        System.IO.File.Delete(My.Application.Info.DirectoryPath & "/_tmp_")
                    End If
                End If
                MessageBox.Show(getMessage("บันทึกข้อมูลเรียบร้อยแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "02", formID, 27, "1") & vbCrLf & getMessage("ไม่สามารถบันทึกระเบียนเป็นแฟ้มข้อมูลได้"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End Try

    End Sub
    ''' <summary>
    ''' Pasted field data that does not begin with a subfield code gets the code and "a" in front,
    ''' as the offline worksheet does (FrmNewOffline.fillSubfield_A): "Title" becomes "$aTitle".
    ''' </summary>
    Private Function addSubfieldA(ByVal data As String) As String
        ' Only the first two characters are tested, after trimming, and the code letter must be a
        ' digit or a lowercase letter. Regex.Escape is needed because a subfield code such as "$"
        ' is a regex metacharacter. For example, "$aTitle" is kept as it is, while "$ATitle"
        ' becomes "$a$ATitle".
        If Regex.IsMatch(Trim(Mid(data, 1, 2)), Regex.Escape(LibConfig.SubfieldCode) & "[0-9a-z]") Then Return data
        Return LibConfig.SubfieldCode & "a" & data
    End Function

    ''' <summary>
    ''' Turns clipboard text from another catalog's display into a MARC record, then follows the
    ''' user's choice: open it in a new editor, load it into this editor, or append its fields to
    ''' the current worksheet.
    ''' </summary>
    Private Sub pasteContent()
        Dim clipStr As String = ""
        Dim replaceSFStr As String = ""
        If Not Clipboard.ContainsText Then
            MessageBox.Show("ไม่มีข้อมูลระเบียนที่คัดลอกมา", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If
        clipStr = Clipboard.GetText
        replaceSFStr = LocalSettings.Default.CatRepaceSF
        ' The settings decide which character marks subfields in the pasted text. Type "1" takes
        ' the setting as the marker, or LibConfig.SubfieldCode when the setting is empty. Type "2"
        ' reads the setting as a character code, for example "31" becomes Chr(31), and an empty
        ' setting means 0x1F. Any other type uses the setting exactly as it is.
        Select Case LocalSettings.Default.CatRepaceSFType
            Case "1"
                If replaceSFStr = "" Then replaceSFStr = LibConfig.SubfieldCode
            Case "2"
                If replaceSFStr = "" Then
                    replaceSFStr = Chr(&H1F)
                Else
                    replaceSFStr = Chr(CInt(replaceSFStr))
                End If
        End Select
        ' Every marker is replaced with 0x1F, which the per-source parsers below expect. The "{0}"
        ' quantifier makes the character class match zero times, so only the marker is replaced
        ' and the code letter after it stays.
        clipStr = Regex.Replace(clipStr, "\" & replaceSFStr & "[0-9a-z]{0}", Chr(&H1F), RegexOptions.IgnoreCase)

        Dim dlgResult As New FrmInputBox("เปิดระเบียนบรรณานุกรม", "โปรดเลือก")
        dlgResult.addRadioButton("สร้างระเบียนใหม่", True)
        dlgResult.addRadioButton("แทนที่ระเบียนเดิม", False)
        dlgResult.addRadioButton("ผนวกระเบียน", False)
        If dlgResult.ShowDialog() <> Windows.Forms.DialogResult.OK Then Return

        Dim selectedKey As String = ""
        Dim selectedKeyLines As List(Of String) = Nothing
        ' The first webPattern entry whose pattern matches anywhere in the text, in multiline
        ' mode, chooses the source layout. The entry order therefore decides the source when
        ' several patterns match. resolveNewLine returns the lines that the loop below parses.
        For Each item As KeyValuePair(Of String, String) In webPattern
            If Regex.IsMatch(clipStr, item.Value, RegexOptions.Multiline) Then
                selectedKey = item.Key
                selectedKeyLines = resolveNewLine(selectedKey, clipStr)
                Exit For
            End If
        Next
        If selectedKey = "" Then
            MessageBox.Show("ระบบไม่รองรับรูปแบบรายการที่คัดลอกมา", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If
        Dim marcD As New Dictionary(Of String, List(Of String))
        Try
            ' Each line is split by fixed character positions that depend on the source. Tags are
            ' compared as strings, so "001" to "009" count as control fields with no indicators.
            For Each l As String In selectedKeyLines

                Dim tagid As String = Mid(l, 1, 3)
                Dim ind1 As String = ""
                Dim ind2 As String = ""
                Dim data As String = ""
                ' Mid above already tolerates short strings. Lines under three characters are
                ' dropped here before any position is read.
                If l.Length < 3 Then Continue For
                If LocalSettings.Default.CatExclude9xx Then
                    If tagid.StartsWith("9") Then Continue For
                End If
                ' Leader, local control tag, 003 and 005 lines are dropped. Those tags are added
                ' back later as placeholders, and dropping them here keeps the later Add calls
                ' from meeting an existing key.
                If l.StartsWith("000") OrElse l.ToLower.StartsWith("ldr") OrElse
                    l.ToLower.StartsWith("leader") Then Continue For
                If l.StartsWith(LibConfig.LocalTagID) OrElse l.ToLower.StartsWith("003") OrElse
                    l.ToLower.StartsWith("005") Then Continue For
                Select Case selectedKey
                    ' LC layout: the indicators are in columns 6 and 7 and the data starts at
                    ' column 9. Control fields take everything after the tag.
                    Case "LC"
                        If tagid <= "009" Then
                            ind1 = ""
                            ind2 = ""
                            data = Mid(l, 4)
                            data = data.Replace(vbLf, "").Replace(vbCr, "")
                        Else
                            ind1 = Mid(l, 6, 1)
                            ind2 = Mid(l, 7, 1)
                            data = Mid(l, 9)
                            data = data.Replace(vbLf, "").Replace(vbCr, "")
                            data = Me.addSubfieldA(data)
                        End If
                    ' INNOPAC layout: the indicators are in columns 5 and 6 and the data starts at
                    ' column 8. Leading spaces are removed from control field data.
                    Case "INNOPAC UnNormalform", "INNOPAC"
                        If tagid <= "009" Then
                            ind1 = ""
                            ind2 = ""
                            data = LTrim(Mid(l, 4))
                            data = data.Replace(vbLf, "").Replace(vbCr, "")
                        Else
                            ind1 = Mid(l, 5, 1)
                            ind2 = Mid(l, 6, 1)
                            data = Mid(l, 8)
                            data = data.Replace(vbLf, "").Replace(vbCr, "")
                            data = Me.addSubfieldA(data)
                        End If
                    Case "Horizon"
                        If tagid <= "009" Then
                            ind1 = ""
                            ind2 = ""
                            data = Mid(l, 5).Trim(" "c, ChrW(9))
                            data = data.Replace(vbLf, "").Replace(vbCr, "")
                        Else
                            ' Horizon indicators are optional. If column 7 is 0x1F, both
                            ' indicators stay blank and the data starts at 7. Otherwise column 7
                            ' is ind1 and the data starts at 9. If column 8 is also neither a
                            ' space nor 0x1F, it becomes ind2 and the data starts at 10. For
                            ' example, "1" then "0" in columns 7 and 8 gives ind1 1, ind2 0 and
                            ' data from column 10.
                            Dim i As Integer = 7
                            ind1 = " "
                            ind2 = " "
                            If Mid(l, 7, 1) <> Chr(&H1F) Then
                                ind1 = Mid(l, 7, 1)
                                i = 9

                                If Not (Mid(l, 8, 1) = " " OrElse Mid(l, 8, 1) = Chr(&H1F)) Then
                                    ind2 = Mid(l, 8, 1)
                                    i = 10
                                End If
                            End If
                            data = Mid(l, i)
                            data = Replace(data, vbLf, "")
                            data = Replace(data, vbCr, "")
                            data = data.Replace(vbLf, "").Replace(vbCr, "")
                            data = Me.addSubfieldA(data)
                        End If

                    Case "VTLS"
                        If tagid <= "009" Then
                            ind1 = ""
                            ind2 = ""
                            data = Trim(Mid(l, 4))
                            data = data.Replace(vbLf, "").Replace(vbCr, "")
                        Else
                            ' VTLS layout: the indicators are in columns 6 and 9 and the data
                            ' starts at column 12.
                            ind1 = Mid(l, 6, 1)
                            ind2 = Mid(l, 9, 1)
                            data = Mid(l, 12)
                            data = data.Replace(vbLf, "").Replace(vbCr, "")
                            data = Me.addSubfieldA(data)
                        End If

                    ' NORVILOR AutoLib reads control field data from column 9. For data fields,
                    ' the indicators are in columns 5 and 7.
                    Case "NORVILOR AutoLib"
                        If tagid <= "009" Then
                            ind1 = ""
                            ind2 = ""
                            data = Trim(Mid(l, 9))
                            data = data.Replace(vbLf, "").Replace(vbCr, "")
                        Else
                            ind1 = Mid(l, 5, 1)
                            ind2 = Mid(l, 7, 1)
                            data = Mid(l, 9)
                            data = data.Replace(vbLf, "").Replace(vbCr, "")
                            data = Me.addSubfieldA(data)
                        End If

                    Case "LOC"
                        If tagid <= "009" Then
                            ind1 = ""
                            ind2 = ""
                            data = Trim(Mid(l, 4))
                            data = data.Replace(vbLf, "").Replace(vbCr, "")
                        Else
                            ' LOC layout: the indicators are in columns 5 and 6 and the data
                            ' starts at column 9.
                            ind1 = Mid(l, 5, 1)
                            ind2 = Mid(l, 6, 1)
                            data = Mid(l, 9)
                            data = data.Replace(vbLf, "").Replace(vbCr, "")
                            data = Me.addSubfieldA(data)
                        End If

                    Case "Magic"
                        ' Magic lines are tab separated: the tag comes first, then an indicator
                        ' block, then the data. At least two columns are needed, or fields(1)
                        ' throws and the outer Catch reports it.
                        Dim fields As New List(Of String)
                        fields.AddRange(l.Split(Chr(9)))
                        ' The length of the indicator block decides the indicators. A length of 2
                        ' means both are blank, and only for data fields. A length of 3 uses its
                        ' first character as ind1. A length of 4 uses the first two characters. A
                        ' length of 5 uses its third character as ind2. Any other length leaves
                        ' both empty.
                        Select Case fields(1).Length
                            Case 2
                                If tagid > "009" Then
                                    ind1 = " "
                                    ind2 = " "
                                End If
                            Case 3
                                ind1 = Mid(fields(1), 1, 1)
                                ind2 = " "
                            Case 4
                                ind1 = Mid(fields(1), 1, 1)
                                ind2 = Mid(fields(1), 2, 1)
                            Case 5
                                ind1 = " "
                                ind2 = Mid(fields(1), 3, 1)

                        End Select
                        ' The tag and indicator columns are removed, and the remaining columns are
                        ' joined back with tabs as the field data.
                        fields.RemoveRange(0, 2)
                        data = String.Join(vbTab, fields.ToArray)
                        data = data.Replace(vbLf, "").Replace(vbCr, "")
                        If tagid > "009" Then
                            data = Me.addSubfieldA(data)
                        End If
                End Select
                If Not marcD.ContainsKey(tagid) Then
                    marcD.Add(tagid, New List(Of String))
                End If
                ' Blank indicators are stored as "#". Each entry is ind1 & ind2 & data, and
                ' repeated tags add to the same list in the order they were pasted.
                If ind1 = " " Then ind1 = "#"
                If ind2 = " " Then ind2 = "#"
                marcD(tagid).Add(ind1 & ind2 & data)
            Next
            ' The leader from this form's textbox and placeholder values for the local tag, 003
            ' and 005 are always added. 008 is added only when the paste had none. A pasted tag
            ' that clashed with "leader" or one of these keys would make Add throw.
            marcD.Add("leader", {txtLeader.Text}.ToList)
            marcD.Add(LibConfig.LocalTagID, {"001"}.ToList)
            marcD.Add("003", {"003"}.ToList)
            marcD.Add("005", {"005"}.ToList)
            If Not marcD.ContainsKey("008") Then
                marcD.Add("008", {"008"}.ToList)
            End If
            Dim strData As String = MARCConverter.Dictionary2MARC(marcD)

            ' The result controls are the three radio buttons in the order they were added. Index
            ' 0 opens a new editor, index 1 reloads this form, and index 2 appends.
            Dim resultControls As List(Of Control) = dlgResult.getResultControl
            Select Case True
                Case CType(resultControls(0), RadioButton).Checked
                    ' The new editor is built from the UTF-8 bytes in ImportBib mode and shown as
                    ' a maximized MDI child of the main form.
                    Dim frmNew As New FrmMarcEditor(RecordSource.MarcEndUserString)
                    frmNew.getForm(System.Text.Encoding.UTF8.GetBytes(strData), OpenBibMode.ImportBib)
                    frmNew.MdiParent = PublicVar.MainForm
                    frmNew.WindowState = FormWindowState.Maximized
                    frmNew.Show()
                    frmNew.BringToFront()
                Case CType(resultControls(1), RadioButton).Checked
                    ' Replacing switches this form's source and reloads it with the pasted record,
                    ' keeping the current open mode.
                    _source = RecordSource.MarcEndUser
                    Me.getForm(System.Text.Encoding.UTF8.GetBytes(strData), _mode)
                Case CType(resultControls(2), RadioButton).Checked
                    dgvWorkSheet.EndEdit()
                    ' Tags that BibTag marks as repeatable, and the distinct tags already in the
                    ' worksheet, decide which pasted fields can be appended.
                    Dim workRepeatableList As List(Of String) = mngfile.Data.BibTag.Where(Function(t) t.Repeatable = True).Select(Function(t) t.TagID).ToList
                    Dim workSheetTagList As List(Of String) =
                        (From r In dgvWorkSheet.Rows.Cast(Of DataGridViewRow)()
                            Select CType((CType(r, DataGridViewRow)).Cells(ColTag.Name).Value, String)).Distinct.ToList
                    ' The leader is not a worksheet row, so it is removed before rows are added.
                    ' The placeholders for the local tag, 003, 005 and 008 remain and follow the
                    ' same append rule as any other tag.
                    marcD.Remove("leader")
                    For Each kv As KeyValuePair(Of String, List(Of String)) In marcD
                        ' A tag already in the worksheet is skipped when it is not repeatable.
                        ' Tags that are new to the worksheet, or repeatable, are always appended.
                        If workSheetTagList.Contains(kv.Key) Then
                            If workSheetTagList.Contains(kv.Key) AndAlso Not workRepeatableList.Contains(kv.Key) Then
                                Continue For
                            End If
                        End If
                        ' idx starts at the row count plus 1 and goes up before each add, so with
                        ' 10 rows the first appended field gets 12. The sort at the end puts the
                        ' rows back in tag order.
                        Dim idx As Integer = dgvWorkSheet.Rows.Count + 1
                        For Each s As String In kv.Value
                            Dim ind1 As String
                            Dim ind2 As String
                            ' Field terminators (0x1E) are removed. Any text after a "0x1F_"
                            ' marker, up to the first control character, is taken as subfield
                            ' control and removed from the value.
                            Dim value As String = s.Replace(Chr(&H1E), "")
                            Dim subfieldCtl As String = Regex.Match(value, "(?<=\x1F[_])[^\p{C}]+").ToString
                            If subfieldCtl <> "" Then
                                value = Regex.Replace(value, "\x1F_" & Regex.Escape(subfieldCtl), "")
                            End If

                            ' Internal 0x1F markers are turned back into the configured subfield
                            ' code. For data fields the first two characters are the stored
                            ' indicators, such as "#" for a blank.
                            value = value.Replace(Chr(&H1F), LibConfig.SubfieldCode)
                            If kv.Key > "009" Then
                                ind1 = Mid(value, 1, 1)
                                ind2 = Mid(value, 2, 1)
                                value = Mid(value, 3)
                            Else
                                ind1 = ""
                                ind2 = ""
                            End If
                            idx = idx + 1
                            performAddTag(kv.Key, ind1, ind2, value.Trim, subfieldCtl.Trim, idx)
                        Next
                    Next
                    ' Rows are sorted by tag and then by line, both ascending, so appended fields
                    ' sit beside existing fields with the same tag.
                    dgvWorkSheet.Sort(New TagCompare(New List(Of TagCompare.ColumnType) From {New TagCompare.ColumnType(ColTag.Name, True),
                                                                New TagCompare.ColumnType(ColLine.Name, True)}))
            End Select

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "02", formID, 28, "1") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End Try


    End Sub
End Class
