' Loads a serial holdings record into the worksheet grid, keeps its leader in step with the grid,
' and exports the grid as MARC or as XML. initLoad fills the location, vendor and frequency lists
' and, in edit mode, reads the leader, vendor, location and tag rows from the database through
' loadData. Edits pass through the DataSet table tmpWorkSheet, and loadData2 redraws the grid from
' it, sorted by tag and line. After tags are added or the leader is changed, genLeader recomputes
' the record length and base address from the grid rows. exportMARC turns the grid into a MARC
' string, then into MARCXML, and can apply an XSLT stylesheet on top.
Imports BelsaVik
Imports BelsaVik.Database
Imports System.Xml
Imports System.Xml.Serialization
Imports System.Text
Imports System.Xml.Xsl
Imports System.IO
Partial Public Class UscMARCHoldEditor
    Inherits System.Windows.Forms.UserControl

    Private Sub initLoad(ByVal m As SerialMode)
        Try
            ' _mode is stored before anything else because the later steps and the event handlers
            ' branch on it.
            _mode = m

            ' The location and vendor lists are filled before loadData runs, because loadData
            ' selects entries in these lists by value and by text and finds nothing in an empty
            ' list.
            loadLocation()
            loadVendor()

            If _mode = SerialMode.NewMode Then
                tbBtNew.Enabled = False
            End If

            ' View mode matches neither case, so no record is loaded here in that mode; only the
            ' frequency list, worksheet and style steps below run.
            Select Case _mode
                Case SerialMode.NewMode
                    _ldr = DefaultLdr
                    txtLeader.Text = _ldr

                Case SerialMode.EditMode
                    loadData(_holdingID, SerialMode.EditMode)
                    setMenu(_bibID)
            End Select

            loadFreq()

            setWorksheet()
            loadStyle()
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "05", formID, 44, "1") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    'เรียกโหลดค่าการตั้งค่าการแสดงผล
    Private Sub loadStyle()
        Try
            Me.dgvHoldsWorkSheet.Font = LocalSettings.Default.WorksheetFont
            Me.dgvHoldsWorkSheet.BackgroundColor = LocalSettings.Default.WorksheetBackColor
            Me.dgvHoldsWorkSheet.DefaultCellStyle.BackColor = LocalSettings.Default.WorksheetBackColor
            ' The flat border of btnGrid follows the same setting, so the button shows whether
            ' grid lines are on.
            If LocalSettings.Default.WorksheetGrid = True Then
                Me.dgvHoldsWorkSheet.CellBorderStyle = DataGridViewCellBorderStyle.Single
                Me.btnGrid.FlatAppearance.BorderSize = 1
            Else
                Me.dgvHoldsWorkSheet.CellBorderStyle = DataGridViewCellBorderStyle.None
                Me.btnGrid.FlatAppearance.BorderSize = 0
            End If
        Catch ex As Exception
            MessageBox.Show(getMessage("ไม่สามารถเรียกใช้รูปแบบที่กำหนดได้ เนื่องจาก {0}", ex.ToString), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    'ดำเนินการตรวจสอบข้อมูลที่บันทึกไว้ในฐานข้อมูลและทำการแสดงผล
    Private Sub loadData(ByVal holdID As String, ByVal mode As SerialMode)
        Dim i As Integer
        Dim count As Integer
        Dim link As String

        count = 0
        link = ""

        ' isStart stays False while the grid is refilled and is set back to True only at the end,
        ' and only when the record has tag rows.
        isStart = False

        txtHoldingid.Text = holdID
        dgvHoldsWorkSheet.Rows.Clear()

        strSQL = "select leader,vdid, locationinitial, bibid "
        ' Single quotes in the id are doubled so the value stays inside the SQL string literal.
        strSQL &= "from lib_srlmarcholding a left join lib_location b on a.locationid=b.locationid where holdingid='" & Replace(holdID, "'", "''") & "'"

        Dim db As New DbExecute
        Dim dtHold As DataTable

        dtHold = db.GetRows(strSQL)

        If dtHold Is Nothing Then
            Dim s As String
            s = db.GetError
            If s <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "05", formID, 46, "1") & vbCrLf & s, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        End If

        If dtHold.Rows.Count <> 0 Then
            With dtHold.Rows(0)
                txtLeader.Text = .Item("leader").ToString
                Me.cmbVendor.SelectedValue = .Item("vdid").ToString

                ' The location is matched by its initials through FindString, which returns -1 and
                ' clears the selection when no list entry starts with that text.
                Me.cmbLocation.SelectedIndex = cmbLocation.FindString(.Item("locationinitial").ToString)

            End With
        End If

        strSQL = "select count(checkinid) "
        strSQL &= "from lib_srlcheckin "
        strSQL &= "where holdingid='" & Replace(holdID, "'", "''") & "' "
        ' If any check-in already exists for this holding, the location box is disabled, so the
        ' location can be changed only while no check-ins are recorded.
        i = db.ExecuteScalar(strSQL)
        If i = 0 Then
            Me.cmbLocation.Enabled = True
        Else
            Me.cmbLocation.Enabled = False
        End If

        strSQL = "select holdingid, tagid, indicator1, indicator2, subfield, linenumber "
        strSQL &= "from lib_srltaglist "
        strSQL &= "where holdingid='" & Replace(holdID, "'", "''") & "' "
        ' Rows are sorted by tag and then by line number, so repeated tags appear in the order
        ' they were entered.
        strSQL &= "order by tagid, linenumber"

        Dim ds2 As DataTable

        ds2 = db.GetRows(strSQL)

        If ds2 Is Nothing Then
            Dim s As String
            s = db.GetError
            If s <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "05", formID, 46, "2") & vbCrLf & s, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        End If

        If ds2.Rows.Count <> 0 Then

            For Each r As DataRow In ds2.Rows
                Dim subF As String

                ' ASCII 31 (the MARC subfield delimiter) is turned into the visible SubfieldCode,
                ' and ASCII 30 (the field terminator) is dropped, so the grid holds display text
                ' rather than raw MARC.
                subF = r.Item("subfield").ToString.Replace(Chr(31), SubfieldCode).Replace(Chr(30), "")
                With r
                    dgvHoldsWorkSheet.Rows.Add(New Object() {.Item("tagid").ToString, .Item("indicator1").ToString, .Item("indicator2").ToString, subF, .Item("linenumber").ToString})
                    ' Tags below 10 (control fields, e.g. "005" gives 5) and tags 863 to 865 get
                    ' their indicator and data cells locked; for the pattern tags 853 to 855 only
                    ' the data cell is locked. count tracks the index of the row just added,
                    ' because the grid was cleared first.
                    Select Case CInt(.Item("tagid"))
                        Case Is < 10, 863, 864, 865
                            dgvHoldsWorkSheet.Rows(count).Cells(1).ReadOnly = True
                            dgvHoldsWorkSheet.Rows(count).Cells(2).ReadOnly = True
                            dgvHoldsWorkSheet.Rows(count).Cells(3).ReadOnly = True
                        Case 853, 854, 855
                            dgvHoldsWorkSheet.Rows(count).Cells(3).ReadOnly = True
                    End Select
                End With

                count += 1
            Next

            Me.ResumeLayout()

            isStart = True
            isSave = True
            Me.Text = "MARC Holdings Editor"
        End If

    End Sub

    'ดำเนินการตรวจสอบข้อมูลที่บันทึกไว้ในฐานข้อมูลและทำการแสดงผล
    Private Sub loadData2()
        Dim count As Integer
        Dim row As DataRow

        count = 0
        isStart = False
        Me.SuspendLayout()

        dgvHoldsWorkSheet.Rows.Clear()

        ' An empty filter string selects every row; the sort text orders them by Tagid and then
        ' Line. This table uses the column names I1, I2, data and Line rather than the database
        ' names.
        For Each row In DS.Tables("tmpWorkSheet").Select("", "Tagid, Line")

            With row
                ' The same delimiter conversion as in loadData, so rows read from the database and
                ' rows rebuilt from tmpWorkSheet look the same in the grid.
                dgvHoldsWorkSheet.Rows.Add(New Object() {.Item("tagid").ToString, .Item("I1").ToString, .Item("I2").ToString, .Item("data").ToString.Replace(Chr(31), SubfieldCode).Replace(Chr(30), ""), .Item("Line").ToString})
                Select Case CInt(.Item("tagid"))
                    Case Is < 10, 863, 864, 865
                        dgvHoldsWorkSheet.Rows(count).Cells(1).ReadOnly = True
                        dgvHoldsWorkSheet.Rows(count).Cells(2).ReadOnly = True
                        dgvHoldsWorkSheet.Rows(count).Cells(3).ReadOnly = True
                    Case 853, 854, 855
                        dgvHoldsWorkSheet.Rows(count).Cells(3).ReadOnly = True
                End Select
            End With


            count += 1
        Next

        Me.ResumeLayout()
        isStart = True

    End Sub

    'ตรวจสอบฟิลด์ที่ยังไม่ได้บันทึก
    Private Function DelData(ByVal dat As String) As String
        Dim subF() As String
        Dim s As String
        Dim i As Integer

        DelData = ""
        ' Element 0 of the split is the text before the first subfield code and is skipped. In
        ' each later element, the first character is the subfield letter and the rest is its
        ' value.
        subF = dat.Split(CChar(SubfieldCode))
        For i = 1 To subF.Length - 1
            ' Only subfields whose trimmed value is neither "0" nor blank are kept, each rebuilt
            ' with its code and a trailing space; e.g. "$a1$b0$c " gives "$a1 ".
            If Trim(subF(i).Substring(1)) <> "0" And Trim(subF(i).Substring(1)) <> "" Then
                s = SubfieldCode & subF(i) & " "
                DelData &= s
            End If
        Next
    End Function

    'ดำเนินการปรับปรุงข้อมูลฟิลด์ที่ยังไม่ได้บันทึกในฐานข้อมูล
    Private Sub InsData(ByVal Hold As String, ByVal tagid As String, ByVal Ind1 As String, ByVal Ind2 As String, ByVal Data As String)
        Dim lastLine As Integer
        lastLine = 0
        ' The new row gets the next line number after the current maximum in tmpWorkSheet, and its
        ' data is converted by Fc.Disp2Marc before it is stored.
        lastLine = CInt(DS.Tables("tmpWorkSheet").Compute("max(line)", ""))
        DS.Tables("tmpWorkSheet").Rows.Add(tagid, Ind1, Ind2, Fc.Disp2Marc(tagid, Data), lastLine + 1)
    End Sub

    ''' <summary>
    ''' Builds a range statement from two rows of dt, minv and maxv, found by column position, so dt
    ''' needs at least 21 columns. In each of the column groups 9 to 13 and 17 to 20, equal values
    ''' are written once; at the first column that differs, "min-max" is written, and the remaining
    ''' columns of that group take the maxv value.
    ''' </summary>
    Private Function Combind(ByVal dat As String, ByVal dt As DataTable, ByVal minv As Integer, ByVal maxv As Integer) As String
        Dim MarcD As String()
        Dim i As Integer

        ' This table maps a column index to a subfield letter: columns 9 to 13 become b to f, and
        ' 17 to 20 become i to l; index 8 ("a") is not used by the loops below.
        MarcD = New String() {"", "", "", "", "", "", "", "", "a", "b", "c", "d", "e", "f", "", "", "", "i", "j", "k", "l"}

        Combind = dat & " " & SubfieldCode & "a" & dt.Rows(minv).Item("enumlev1").ToString

        For i = 9 To 13

            If dt.Rows(minv).Item(i).ToString <> dt.Rows(maxv).Item(i).ToString Then
                ' e.g. if column 9 is "1" in both rows and column 10 is "3" against "5", the
                ' output gains " $b1 $c3-5" and then $d, $e and $f taken from the maxv row.
                Combind = Combind & " " & SubfieldCode & MarcD(i) & dt.Rows(minv).Item(i).ToString & "-" & dt.Rows(maxv).Item(i).ToString
                Dim j As Integer
                For j = i + 1 To 13
                    Combind = Combind & " " & SubfieldCode & MarcD(j) & dt.Rows(maxv).Item(j).ToString
                Next
                Exit For
            Else
                Combind = Combind & " " & SubfieldCode & MarcD(i) & dt.Rows(minv).Item(i).ToString
            End If
        Next

        For i = 17 To 20

            If dt.Rows(minv).Item(i).ToString <> dt.Rows(maxv).Item(i).ToString Then
                Combind = Combind & " " & SubfieldCode & MarcD(i) & dt.Rows(minv).Item(i).ToString & "-" & dt.Rows(maxv).Item(i).ToString
                Dim j As Integer
                For j = i + 1 To 20
                    Combind = Combind & " " & SubfieldCode & MarcD(j) & dt.Rows(maxv).Item(j).ToString
                Next
                Exit For
            Else
                Combind = Combind & " " & SubfieldCode & MarcD(i) & dt.Rows(minv).Item(i).ToString
            End If
        Next

    End Function

    'ดำเนินการคำนวณค่าไตรมาส หรือฉบับของวารสาร
    Private Function JournalNo(ByVal pt As String, ByVal dataRow As DataRow) As Integer
        Dim level1, level2, level3, level4, level5, level6, altNum As String
        Dim z, enum1, enum2, enum3, enum4, enum5, enum7 As Integer
        Dim dd As String()

        Dim level As String
        level = "0"
        level1 = "0"
        level2 = "0"
        level3 = "0"
        level4 = "0"
        level5 = "0"
        level6 = "0"
        altNum = "0"
        enum1 = 1
        enum2 = 1
        enum3 = 1
        enum4 = 1
        enum5 = 1
        enum7 = 1
        JournalNo = 0

        ' level ends up as the deepest nonzero level found, and "8" when enumalt2 is set. Because
        ' each value is one character, the string comparisons below order it the same way as
        ' numbers.
        If dataRow.Item("enumlev1").ToString <> "" Then
            If dataRow.Item("enumlev1").ToString <> "0" Then
                level1 = dataRow.Item("enumlev1").ToString
                level = "1"
            End If
            If dataRow.Item("enumlev2").ToString <> "0" Then
                level2 = dataRow.Item("enumlev2").ToString
                level = "2"
            End If
            If dataRow.Item("enumlev3").ToString <> "0" Then
                level3 = dataRow.Item("enumlev3").ToString
                level = "3"
            End If
            If dataRow.Item("enumlev4").ToString <> "0" Then
                level4 = dataRow.Item("enumlev4").ToString
                level = "4"
            End If
            If dataRow.Item("enumlev5").ToString <> "0" Then
                level5 = dataRow.Item("enumlev5").ToString
                level = "5"
            End If
            If dataRow.Item("enumlev6").ToString <> "0" Then
                level6 = dataRow.Item("enumlev6").ToString
                level = "6"
            End If
            If dataRow.Item("enumalt2").ToString <> "0" Then
                altNum = dataRow.Item("enumalt2").ToString
                level = "8"
            End If

            ' A "#" is put in front of each $u and the text is split on "#", so dd(k) starts at
            ' the k-th $u and Fc.SplitSubF can read that unit count. Levels below the deepest one
            ' keep a unit count of 1.
            pt = pt.Replace(SubfieldCode & "u", "#" & SubfieldCode & "u")
            dd = pt.Split("#"c)

            If level > "1" Then enum1 = CInt(Trim(Fc.SplitSubF(dd(1), "u", 2)))
            If level > "2" Then enum2 = CInt(Trim(Fc.SplitSubF(dd(2), "u", 2)))
            If level > "3" Then enum3 = CInt(Trim(Fc.SplitSubF(dd(3), "u", 2)))
            If level > "4" Then enum4 = CInt(Trim(Fc.SplitSubF(dd(4), "u", 2)))
            If level > "5" Then enum5 = CInt(Trim(Fc.SplitSubF(dd(5), "u", 2)))
            If level > "7" Then enum7 = CInt(Trim(Fc.SplitSubF(dd(6), "u", 2)))

        End If

        ' Each level is taken modulo the unit count of the level above; a remainder of 0 counts as
        ' the full unit count, so the value equal to the unit count stays last in its cycle.
        ' Worked example, if RomanToDigit gives 2, 5 and 0 for "2", "5" and "0": level1 2, level2
        ' 5, enum1 12 give (2-1)*12 + (5-1) + 0 + ... + 1 = 17.
        z = (Fc.RomanToDigit(level1) - 1) * enum1 * enum2 * enum3 * enum4 * enum5 * enum7
        z = z + (CInt(IIf((Fc.RomanToDigit(level2) Mod enum1) = 0, enum1, Fc.RomanToDigit(level2) Mod enum1)) - 1) * enum2 * enum3 * enum4 * enum5 * enum7
        z = z + (CInt(IIf((Fc.RomanToDigit(level3) Mod enum2) = 0, enum2, Fc.RomanToDigit(level3) Mod enum2)) - 1) * enum3 * enum4 * enum5 * enum7
        z = z + (CInt(IIf((Fc.RomanToDigit(level4) Mod enum3) = 0, enum3, Fc.RomanToDigit(level4) Mod enum3)) - 1) * enum4 * enum5 * enum7
        z = z + (CInt(IIf((Fc.RomanToDigit(level5) Mod enum4) = 0, enum4, Fc.RomanToDigit(level5) Mod enum4)) - 1) * enum5 * enum7
        z = z + (CInt(IIf((Fc.RomanToDigit(level6) Mod enum5) = 0, enum5, Fc.RomanToDigit(level6) Mod enum5)) - 1) * enum7
        z = z + CInt(IIf((Fc.RomanToDigit(altNum) Mod enum7) = 0, enum7, Fc.RomanToDigit(altNum) Mod enum7))
        JournalNo = z

    End Function


    ' Repeat tag
    Private Sub RepeateTag(ByVal row As DataGridViewRow)
        ' Copies the row's tag, indicators and data into the overload that takes strings, giving
        ' the row count plus one as the new line number.
        RepeateTag(row.Cells("tagid").Value.ToString, row.Cells("I1").Value.ToString, row.Cells("I2").Value.ToString, row.Cells("Data").Value.ToString, CStr(dgvHoldsWorkSheet.Rows.Count + 1))
    End Sub

    'แสดงหน้าต่างสำหรับแอดฟิลด์ข้อมูล
    Private Sub DlgAdd()
        ' Opens the add-tag dialog and then, depending on the chosen tag, a more specific dialog.
        ' 008 and 853 each get their own editor; other tags are added as entered.
        Dim myform As FrmHdAddTag
        Dim myform008 As FrmHold008
        Dim myform853 As FrmPatternTag

        myform = New FrmHdAddTag(_holdingID, _mode)

        If myform.ShowDialog = DialogResult.OK Then
            ' isSave guards the title so the " *" unsaved mark is appended only once.
            If isSave = True Then
                isSave = False
                Me.Text = Me.Text & " *"
            End If
            If myform.MarcTag = "008" Then
                ' The 008 editor is seeded with the Data cell of selectedItem, the currently
                ' selected grid row.
                myform008 = New FrmHold008(selectedItem.Cells("Data").Value.ToString)
                If myform008.ShowDialog = DialogResult.OK Then
                    AddTag("008", " ", " ", myform008.get008, maxLine)
                End If

            ElseIf myform.MarcTag = "853" Then
                myform853 = New FrmPatternTag(_holdingID, 853)

                ' When Fc.isHasTmp reports true for 853, the user picks between a new pattern and
                ' an existing one. A pattern taken from an existing holding is added with blank
                ' indicators.
                If Fc.isHasTmp(CInt(myform.MarcTag)) Then

                    Dim s As DlgselectPt
                    s = New DlgselectPt
                    If s.SelectResult = SelectPattern.NewForm Then

                        If myform853.ShowDialog = DialogResult.OK Then
                            AddTag("853", myform853.Indicator1.ToString, myform853.Indicator2.ToString, myform853.Data.ToString, maxLine)
                        End If

                    Else
                        Dim dlgEx As New FrmExistPattern(_holdingID, 853, SerialMode.NewMode)
                        If dlgEx.ShowDialog = DialogResult.OK Then
                            AddTag("853", " ", " ", dlgEx.Data.ToString, maxLine)
                        End If

                    End If

                Else
                    If myform853.ShowDialog = DialogResult.OK Then
                        AddTag("853", myform853.Indicator1.ToString, myform853.Indicator2.ToString, myform853.Data.ToString, maxLine)
                    End If
                End If


            Else
                AddTag(myform.MarcTag, myform.Ind1, myform.Ind2, myform.Data, maxLine)
            End If

            ' The leader is recomputed after any OK from the first dialog, even if the follow-up
            ' 008 or 853 dialog was cancelled.
            genLeader()
        End If
    End Sub

    'ดำเนินการจัดเก็บตำแหน่งเริ่มต้นของฟิวด์ในระเบียน
    Private Sub genLeader()
        Dim uRecord As String
        Dim leader As String
        Dim bRecord As String
        Dim lenght As Integer
        Dim Index As String

        ' Runs only for a full 24-character leader. The base address is the leader (24), plus 12
        ' per directory entry (one per grid row), plus 1 for the directory terminator; e.g. 2 rows
        ' give 49, written as "00049".
        If txtLeader.Text.Length = 24 Then
            lenght = 0
            Index = Format((dgvHoldsWorkSheet.Rows.Count * 12) + 1 + 24, "00000")

            For Each row1 As DataGridViewRow In dgvHoldsWorkSheet.Rows


                ' Fields with a tag above 9 add 2 characters for the indicators, and every field
                ' adds 1 for its terminator.
                If CInt(row1.Cells("tagid").Value) > 9 Then
                    uRecord = "  " & CStr(row1.Cells("Data").Value)
                    lenght += Len(uRecord) + 1
                Else
                    uRecord = CStr(row1.Cells("Data").Value)
                    lenght += Len(uRecord) + 1
                End If


            Next
            ' The record length adds the base address and 1 for the record terminator. For a tag
            ' 001 holding 10 characters and a tag 852 holding 20: 11 + 23 + 49 + 1 = 84, written
            ' as "00084".
            lenght = lenght + CInt(Index) + 1
            bRecord = Format(lenght, "00000")
            leader = txtLeader.Text
            ' Leader positions 0 to 4 get the length and 12 to 16 get the base address; positions
            ' 5 to 11 and 17 onward are kept as they were.
            uRecord = bRecord & leader.Substring(5, 7) & Index & leader.Substring(17)
            txtLeader.Text = uRecord
            dgvHoldsWorkSheet.Refresh()

        End If

    End Sub

    'ดำเนินการค้นหาค่ามากที่สุดของลำดับข้อมูล
    Private Function maxLine() As Integer
        Dim max As Integer

        max = 0
        ' Column 4 holds the line number. The result is one past the largest line number, so an
        ' empty grid gives 1.
        For Each row As DataGridViewRow In dgvHoldsWorkSheet.Rows
            If CInt(row.Cells(4).Value) > max Then
                max = CInt(row.Cells(4).Value)
            End If
        Next
        maxLine = max + 1
    End Function

    'แสดงหน้าต่าง Dialog สำหรับดาวน์โหลดไฟล์ Marc Format
    Private Sub exportMARC(ByVal format As ExportFormat)
        'openSaveFileDialog
        Dim saveFileDialog As New SaveFileDialog
        saveFileDialog.RestoreDirectory = True
        saveFileDialog.SupportMultiDottedExtensions = True

        ' Commits any cell still being edited, so the export reads the value the user typed.
        dgvHoldsWorkSheet.EndEdit()

        Try

            Select Case format
                Case ExportFormat.MARC
                    saveFileDialog.FileName = "Marc"
                    saveFileDialog.DefaultExt = "mrc"
                    saveFileDialog.Filter = "MARC files|*.mrc"
                Case ExportFormat.MARCXML
                    saveFileDialog.FileName = "Record"
                    saveFileDialog.DefaultExt = "xml"
                    saveFileDialog.Filter = "MARC XML files|*.xml"
                Case ExportFormat.MODS
                    saveFileDialog.FileName = "MODS"
                    saveFileDialog.DefaultExt = "xml"
                    saveFileDialog.Filter = "MODS files|*.xml"
                Case ExportFormat.OAI
                    saveFileDialog.FileName = "OAIDC"
                    saveFileDialog.DefaultExt = "xml"
                    saveFileDialog.Filter = "OAIDC files|*.xml"
                Case ExportFormat.RDF
                    saveFileDialog.FileName = "RDFDC"
                    saveFileDialog.DefaultExt = "xml"
                    saveFileDialog.Filter = "RDFDC files|*.xml"
                Case ExportFormat.SRW
                    saveFileDialog.FileName = "SRWDC"
                    saveFileDialog.DefaultExt = "xml"
                    saveFileDialog.Filter = "SRWDC files|*.xml"
                Case ExportFormat.DTD
                    saveFileDialog.FileName = "DTD"
                    saveFileDialog.DefaultExt = "xml"
                    saveFileDialog.Filter = "DTD files|*.xml"
            End Select

            If saveFileDialog.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            End If

            ' The grid is turned into one MARC string, which every format below starts from.
            Dim marc As String = SrlGlobalFuction.ExportWorksheet2Marc(txtLeader.Text, dgvHoldsWorkSheet, tagid, I1, I2, Data, Nothing)

            If format = ExportFormat.MARC Then
                Dim myFile As New StreamWriter(saveFileDialog.FileName, False, Encoding.UTF8)
                myFile.WriteLine(marc)
                myFile.Close()
            Else

                Dim tempFormat As String = ""
                Dim tempFilename As String = saveFileDialog.FileName
                ' Only the MARCXML format is serialized straight to the chosen file. The other XML
                ' formats are first written to _tmp_ in the application folder, which is the input
                ' the XSLT step reads.
                If format <> ExportFormat.MARCXML Then
                    tempFilename = My.Application.Info.DirectoryPath & "/_tmp_"
                End If

                Select Case format
                    Case ExportFormat.MODS
                        tempFormat = "MARC21slim2MODS3-4.xsl"
                    Case ExportFormat.OAI
                        tempFormat = "MARC21slim2OAIDC.xsl"
                    Case ExportFormat.RDF
                        tempFormat = "MARC21slim2RDFDC.xsl"
                    Case ExportFormat.SRW
                        tempFormat = "MARC21slim2SRWDC.xsl"
                    Case ExportFormat.DTD
                        tempFormat = "MARC21slim2MARCBIG.xsl"
                End Select

                'Create Collection
                Dim Coll As collectionType
                ' The MARC string is parsed into a MARCXML collection and serialized with the
                ' MARC21 slim namespace as the default namespace.
                Coll = MARCConverter.MARC2XML(marc, recordTypeType.Bibliographic)

                'Define the XmlSerializer options
                Dim xmlSettings As New XmlWriterSettings
                xmlSettings.Encoding = Encoding.UTF8  'Set the Output Encoding
                xmlSettings.Indent = True               'Make more readable by adding indents

                'Define XML Namespaces
                Dim xmlNamespaces As New XmlSerializerNamespaces
                xmlNamespaces.Add("", "http://www.loc.gov/MARC21/slim")

                'Create XMLSerializer
                Dim xmlSerializer As New XmlSerializer(Coll.GetType)
                Dim xmlTextWriter As XmlWriter = XmlWriter.Create(tempFilename, xmlSettings)

                'Serialize the Object
                xmlSerializer.Serialize(xmlTextWriter, Coll, xmlNamespaces)
                xmlTextWriter.Flush()
                xmlTextWriter.Close()

                ' tempFormat is empty only for MARCXML, so that format skips the transform. The
                ' other formats are transformed from _tmp_ into the chosen file with a stylesheet
                ' from Cataloging/XSL, and then _tmp_ is removed.
                If tempFormat <> "" Then
                    Dim xslt As New XslCompiledTransform
                    xslt.Load(My.Application.Info.DirectoryPath & "/Cataloging/XSL/" & tempFormat)
                    xslt.Transform(My.Application.Info.DirectoryPath & "/_tmp_", saveFileDialog.FileName)

                    If File.Exists(My.Application.Info.DirectoryPath & "/_tmp_") Then
                        File.Delete(My.Application.Info.DirectoryPath & "/_tmp_")
                    End If
                End If

                ' The success message is shown only for the XML formats; the plain MARC branch
                ' writes its file without a message.
                MessageBox.Show(getMessage("บันทึกข้อมูลเรียบร้อยแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)

            End If


        Catch ex As Exception
            ' Any failure in the dialog setup, conversion, serialization or transform ends here
            ' with one generic warning.
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "02", formID, 27, "1") & vbCrLf & getMessage("ไม่สามารถบันทึกระเบียนเป็นแฟ้มข้อมูลได้"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try

    End Sub

    Private Sub dgvHoldsWorkSheet_CellBeginEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs)
        If _mode = SerialMode.ViewMode Then Exit Sub

        ' Keeps the tag value from before the edit, so later code can compare the old tag with the
        ' new one.
        If e.ColumnIndex = 0 Then
            oldTag = dgvHoldsWorkSheet.Rows(e.RowIndex).Cells(e.ColumnIndex).Value.ToString
        End If

    End Sub

    Private Sub txtLeader_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLeader.Click

        Dim myform As FrmHdLeader
        Dim row1 As DataGridViewRow
        Dim str As String = ""
        Dim newEnu() As String
        Dim point As Integer

        ' In view mode the leader cannot be changed.
        If _mode = SerialMode.ViewMode Then Exit Sub

        myform = New FrmHdLeader(txtLeader.Text)


        If myform.ShowDialog = Windows.Forms.DialogResult.OK Then
            txtLeader.Text = myform.getLeader
            _ldr = txtLeader.Text
            ' tmpWorkSheet is rebuilt from the grid, so it matches what is on screen before the
            ' 853 rows are handled.
            DS.Tables("tmpWorkSheet").Rows.Clear()

            For Each row1 In dgvHoldsWorkSheet.Rows
                DS.Tables("tmpWorkSheet").Rows.Add(CStr(row1.Cells(0).Value), CStr(row1.Cells(1).Value), CStr(row1.Cells(2).Value),
                                              CStr(row1.Cells(3).Value), CInt(row1.Cells(4).Value))

                If CStr(row1.Cells(0).Value) = "853" Then
                    ' The line number of each 853 row is collected into a comma list. The trailing
                    ' comma leaves an empty last element after the split, which is why the loop
                    ' stops at Length - 2.
                    str &= DS.Tables("tmpWorkSheet").Rows(DS.Tables("tmpWorkSheet").Rows.Count - 1).Item("Line").ToString & ","
                End If
            Next

            newEnu = str.Split(","c)
            For point = 0 To newEnu.Length - 2

                UpTag(_holdingID, CInt(newEnu(point)))

            Next


            ' The grid is then redrawn from tmpWorkSheet, so it shows whatever the table holds
            ' after the UpTag calls, and the leader length and base address are recomputed for
            ' those rows.
            loadData2()

            genLeader()

        End If

    End Sub

    Private Sub tbBtSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbBtSave.Click
        ' Saving is handed over entirely to saveHold.
        saveHold()
    End Sub

End Class
