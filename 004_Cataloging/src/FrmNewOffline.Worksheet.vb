' Builds and edits a MARC bibliographic record in a grid worksheet for offline cataloging, then
' writes it to a local .mrc file. getDataOffline must run first, because it loads the ManageFile
' data and the local-ID tag, organization code and display subfield code that every other method
' reads. Records enter the grid either from a material-type template (getInitialTemplate then
' loadTemplate) or from an existing MARC string (loadWorkSheet), and every row passes through
' performAddTag. User additions go through AddTag, which applies repeat and main-entry rules and
' calls Verify first. saveMarc serializes the grid with worksheet2Marc, checks the required tags
' and writes the file.
Imports System.ComponentModel
Imports System.Globalization
Imports System.Text.RegularExpressions
Imports System.Text
Imports BelsaVik
Imports Cataloging.MARCConverter
Imports System.IO

Partial Public Class FrmNewOffline
    Inherits BelsaVik._inheritForm

#Region " Variables and Public Property "
#End Region

    Private Sub getInitialTemplate(ByVal materialType As MatType)
        ' _template is a deferred LINQ query, so it is filtered again each time it is enumerated.
        ' _requireTags is materialized once here and is later read by saveMarc.
        _template = From o In mngFile.Data.InitTemplate Where o.MatType = materialType
        _requireTags = (From o In _template Where o.TagID <> "LDR" AndAlso o.Require).Select(Function(o) o.TagID).ToList
        ' The title suffix is the Description attribute declared on the MatType enum member for
        ' this material type.
        Me.Text = getMessage("สร้างระเบียน Offline Catalog") & " - " & CType(materialType.GetType.GetField(materialType.ToString).GetCustomAttributes(GetType(DescriptionAttribute), False).FirstOrDefault(), DescriptionAttribute).Description
    End Sub

    Private Sub loadTemplate()
        ' Rows are cleared so that loading a template replaces the worksheet rather than appending
        ' to it.
        dgvWorkSheet.Rows.Clear()
        For Each o In _template
            If o.TagID = "LDR" Then
                ' Leader blanks are shown as '#'. Mid is 1-based, so characters 7 and 8 are leader
                ' positions 06 (record type) and 07 (bibliographic level), which select the
                ' matching combo items.
                txtLeader.Text = o.Subfield.Replace(" ", "#")
                cmbLeader06.SelectedIndex = cmbLeader06.FindString(Mid(txtLeader.Text, 7, 1))
                cmbLeader07.SelectedIndex = cmbLeader07.FindString(Mid(txtLeader.Text, 8, 1))
            Else
                ' Template subfield delimiters (Chr 31) are swapped for the configured display
                ' subfield code, which is the form the grid holds.
                performAddTag(o.TagID, o.Indicator1, o.Indicator2, o.Subfield.Replace(Chr(31), _subfieldCode))
            End If
        Next
    End Sub

    Private Sub loadWorkSheet(ByVal marc As String)
        Const scmPunc As String = "[\p{P}\p{S}\s]"
        Dim lineData As String
        Dim listMARCData As Dictionary(Of String, List(Of String))
        Dim strPart2 As String

        Try
            lineData = scmPunc
            ' The dictionary maps "leader" and each tag ID to that tag's list of field strings;
            ' for tags above 009 each string begins with its two indicator characters.
            listMARCData = MARC2Dictionary(marc)
            strPart2 = ""

            '' Leader
            txtLeader.Text = listMARCData("leader")(0).Replace(" ", "#")
            If Mid(txtLeader.Text, 7, 1) <> " " Then
                cmbLeader06.SelectedIndex = cmbLeader06.FindString(Mid(txtLeader.Text, 7, 1))
            End If

            If Mid(txtLeader.Text, 8, 1) <> " " Then
                cmbLeader07.SelectedIndex = cmbLeader07.FindString(Mid(txtLeader.Text, 8, 1))
            End If

            '' Load MARC to DataGridView
            dgvWorkSheet.Rows.Clear()
            ' Tags are added in key order and each tag's fields are sorted, although performAddTag
            ' also re-sorts the grid after every row.
            For Each li In listMARCData.OrderBy(Function(dict) dict.Key)
                If li.Key = "leader" Then Continue For
                li.Value.Sort()
                For Each r In li.Value
                    '' Check BIB Identifier for determine in next time
                    If li.Key = _localtagid Then txtBibID.Text = r
                    ' Tag IDs are compared as strings, so "001" through "009" are treated as
                    ' control fields with no indicators. For example, "245" is above "009" and
                    ' takes the indicator path.
                    If li.Key <= "009" Then
                        performAddTag(li.Key, , , r)
                    Else
                        ' A data field such as "10" followed by the subfield data gives ind1 "1",
                        ' ind2 "0" and the data that follows, with its delimiters turned into the
                        ' display code.
                        strPart2 = r.Substring(0, 2)
                        performAddTag(li.Key, strPart2.Substring(0, 1), strPart2.Substring(1, 1), r.Substring(2).Replace(Chr(31), _subfieldCode))
                    End If
                Next
            Next

            '' Add left tag by initial template
            Dim materialType As MatType = getMatType(Mid(txtLeader.Text, 7, 1), Mid(txtLeader.Text, 8, 1))
            ' This step re-derives the template from leader 06/07 of the loaded record, which also
            ' refreshes _requireTags and the window title for that material type.
            getInitialTemplate(materialType)
            For Each o In _template.Where(Function(t) t.Require)
                If o.TagID = "LDR" Then Continue For
                ' Only required template tags that the record lacks entirely are appended, so
                ' existing fields are never duplicated.
                If Not listMARCData.ContainsKey(o.TagID) Then
                    performAddTag(o.TagID, o.Indicator1, o.Indicator2, o.Subfield.Replace(Chr(31), _subfieldCode))
                End If
            Next
        Catch ex As Exception
            ' On failure, loading stops partway and the grid keeps whatever rows were already
            ' added.
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "02", formID, 3, "1") & ControlChars.NewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

    End Sub

    ''' <summary>
    ''' Every row enters the grid through this method, and some tags get generated content no matter
    ''' what data is passed in.
    ''' </summary>
    Private Sub performAddTag(ByVal tagid As String, Optional ByVal ind1 As String = "", Optional ByVal ind2 As String = "", Optional ByVal data As String = "")
        '' +++ Add Tag Condition +++
        Select Case tagid
            Case "003"
                ' 003 always takes the configured organization code, and 005 always takes the
                ' current time. en-US fixes the Gregorian calendar and digits whatever the thread
                ' culture is.
                data = _orgcode
            Case "005"
                data = Now.ToString("yyyyMMddHHmmss.f", New CultureInfo("en-US"))
            Case "008"
                ' When an 008 field has six characters or fewer, it is replaced by today's yyMMdd
                ' followed by a fixed default body. Blanks are then shown as '#', matching how the
                ' leader is displayed.
                If data.Length <= 6 Then data = Now.ToString("yyMMdd", New CultureInfo("en-US")) & "b        th     ##    #000 0#tha##"
                data = data.Replace(" ", "#")
        End Select

        '' +++ Manage Input Indicator +++
        ind1 = ind1.Trim
        ' Control fields carry no indicators. For data fields, a blank indicator becomes '#', so
        ' an ind1 of " " is stored as "#".
        ind1 = If(tagid <= "009", "", If(ind1 = "", "#", ind1.Replace(" ", "#")))
        ind2 = ind2.Trim
        ind2 = If(tagid <= "009", "", If(ind2 = "", "#", ind2.Replace(" ", "#")))

        '' +++ Build Worksheet +++
        ' Mono begins the edit (EditOnEnter) of a focused grid's first new row before the row holds
        ' its values, and CellBeginEdit found no tag: the row is added unedited.
        Dim editMode As DataGridViewEditMode = dgvWorkSheet.EditMode
        ' EditProgrammatically keeps the grid from entering edit mode on the new row before its
        ' cell values are set.
        dgvWorkSheet.EditMode = DataGridViewEditMode.EditProgrammatically
        ' Field terminators (Chr 30) are removed because worksheet2Marc appends its own after each
        ' field.
        dgvWorkSheet.Rows.Add(tagid, ind1, ind2, data.Replace(Chr(30), ""))
        dgvWorkSheet.EditMode = editMode
        ' Indicator cells are locked once the row is added, so a row's indicators can change only
        ' through this method.
        dgvWorkSheet.Rows(dgvWorkSheet.Rows.Count - 1).Cells("ColInd1").ReadOnly = True
        dgvWorkSheet.Rows(dgvWorkSheet.Rows.Count - 1).Cells("ColInd2").ReadOnly = True

        '' +++ Sort Column Tag Ascending 
        dgvWorkSheet.Sort(New TagCompare(New List(Of TagCompare.ColumnType) From {New TagCompare.ColumnType(ColTag.Name, True)}))
    End Sub

    ''' <summary>
    ''' Checks are applied in a fixed order and the first failure shows a coded message and abandons
    ''' the add. A 130 is subject to both the 1xx check and the 130/240 check.
    ''' </summary>
    Private Sub AddTag(ByVal tagid As String, ByVal ind1 As String, ByVal ind2 As String, ByVal data As String)
        '' Exception Condition
        If Not IsNumeric(tagid) Or Not Len(tagid) = 3 Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "02", formID, 5, "1") & ControlChars.NewLine & "เขตข้อมูลต้องเป็นตัวเลขเท่านั้น", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        '' Repeat Condition
        If Not isRepeatableTag(tagid) Then
            ' Passing -1 excludes no row, so any existing row with this tag blocks the add.
            If isContainTag(tagid, -1) Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "02", formID, 5, "2") & ControlChars.NewLine & getMessage("เขตข้อมูล {0} ไม่สามารถซ้ำได้", tagid), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
        End If

        '' Main Entry Condition
        If Mid(tagid, 1, 1) = "1" Then
            ' Any 1xx already in the grid blocks another one, whatever that tag's repeatable flag
            ' says.
            If isMainEntryRepeat() Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "02", formID, 5, "3") & ControlChars.NewLine & "ไม่อนุญาตให้เขตข้อมูล 1xx มีมากกว่าหนึ่งได้", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
        End If

        '' 130 240 Condition
        If tagid = "130" Or tagid = "240" Then
            If isSeriesRepeat() Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "02", formID, 5, "4") & ControlChars.NewLine & "เขตข้อมูล 130 และ 240 มีได้ อย่างใดอย่างหนึ่ง", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
        End If

        If tagid > "009" Then
            ' Data entered without a leading subfield code is treated as subfield a. If the
            ' display code were "$", "Title" would become "$aTitle".
            If Not data.StartsWith(_subfieldCode) Then data = _subfieldCode & "a" & data
        End If
        '' Verify MARC21 Standard
        If Not Verify(tagid, ind1, ind2, data) Then Exit Sub
        performAddTag(tagid, ind1, ind2, data)

    End Sub

    Private Function isContainTag(ByVal tagid As String, ByVal exceptrowindex As Integer) As Boolean
        ' EndEdit commits any open cell edit so that the query sees current values.
        ' isMainEntryRepeat and isSeriesRepeat do the same.
        dgvWorkSheet.EndEdit()
        ' exceptrowindex lets a caller leave out the row being edited when it checks for
        ' duplicates.
        Return (From o In dgvWorkSheet.Rows.Cast(Of DataGridViewRow)
                Where o.Index <> exceptrowindex AndAlso CStr(o.Cells(ColTag.Name).Value) = tagid).Any
    End Function

    Private Function isMainEntryRepeat() As Boolean
        dgvWorkSheet.EndEdit()
        Return (From o In dgvWorkSheet.Rows.Cast(Of DataGridViewRow)
                Where CStr(o.Cells(ColTag.Name).Value).StartsWith("1")
            ).Any
    End Function

    Private Function isSeriesRepeat() As Boolean
        dgvWorkSheet.EndEdit()
        Return (From o In dgvWorkSheet.Rows.Cast(Of DataGridViewRow)
                Where CStr(o.Cells(ColTag.Name).Value) = "130" OrElse CStr(o.Cells(ColTag.Name).Value) = "240"
            ).Any
    End Function

    Private Function isRepeatableTag(ByVal tagid As String) As Boolean
        Return mngFile.Data.BibTag.Any(Function(o) o.BIB_TAG = tagid AndAlso o.REPEATABLE)
    End Function

    ''' <summary>
    ''' This handler runs under a loading window. e.Result stays "" on success and holds the message
    ''' text on any failure. No file is written when a required tag is missing or workingProcess
    ''' reports an error.
    ''' </summary>
    Private Sub saveMarc(sender As Object, e As BelsaVik.LoadingEventArgs)
        e.Result = ""
        Dim strUpdateSQL As String = ""
        Dim strMARC As String = ""

        dgvWorkSheet.EndEdit()

        '' ==================================== Build MARC ================================================
        strMARC = worksheet2Marc()

        '' Update Progress Bar Value 30% 
        e.Window.Progress = 30

        '' ==================================== Check Require Tag ================================================
        If _requireTags Is Nothing = False Then
            If _requireTags.Count > 0 Then
                Dim missingTags As New List(Of String)(_requireTags)
                ' A row counts as present only if its data still has text once every display code
                ' plus its letter or digit is removed. With code "$", "$a " strips to blank, so
                ' that row does not satisfy its tag.
                For Each o In (From r In dgvWorkSheet.Rows.Cast(Of DataGridViewRow)
                               Where Not Regex.Replace(CStr(r.Cells(ColData.Name).Value), "\" & _subfieldCode & "[0-9a-z]", "").Trim = ""
                               Select CStr(r.Cells(ColTag.Name).Value)).Distinct
                    ' Found tags are removed from a copy, so _requireTags keeps every required tag
                    ' for the next save.
                    If missingTags.Contains(o) Then missingTags.Remove(o)
                Next
                If missingTags.Count > 0 Then
                    e.Result = "ไม่พบข้อมูลในเขตข้อมูล " & String.Join(", ", missingTags)
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", 1, formID, 9, "1") & ControlChars.NewLine & e.Result.ToString, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If
            End If
        End If

        '' Update Progress Bar Value 60%
        e.Window.Progress = 60

        '' ==================================== Update DB =========================================================
        workingProcess(_localtagid, strMARC, strUpdateSQL)
        If strUpdateSQL <> "" Then
            e.Result = strUpdateSQL
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", 1, formID, 9, "2") & ControlChars.NewLine & e.Result.ToString, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Else

            '' Update Progress Bar Value 90%
            e.Window.Progress = 90
            Dim rowPoint245 As DataGridViewRow = dgvWorkSheet.Rows.Cast(Of DataGridViewRow).FirstOrDefault(Function(r) CStr(r.Cells(ColTag.Name).Value) = "245")
            Dim marc245 As String = CStr(rowPoint245.Cells(ColData.Name).Value)
            ' The 245 text with its subfield markers stripped becomes the first line of the file,
            ' serving as a readable title before the MARC record line.
            If marc245 IsNot Nothing Then marc245 = Regex.Replace(marc245, "\" & _subfieldCode & "[0-9a-z]", "").Trim

            '' Save to MARC Folder
            Dim fs As FileStream = New FileStream(My.Application.Info.DirectoryPath & "/Cataloging/Offline/" & txtBibID.Text & ".mrc", FileMode.Create, FileAccess.Write, FileShare.Read)
            Dim sw As StreamWriter = New StreamWriter(fs, System.Text.Encoding.UTF8)
            sw.WriteLine(marc245)
            sw.WriteLine(strMARC)
            sw.Close()
            fs.Close()
        End If

    End Sub

    ''' <summary>
    ''' The leader, directory and field area are assembled as in a MARC 21 transmission record. All
    ''' lengths and offsets are counted in string characters.
    ''' </summary>
    Private Function worksheet2Marc() As String
        Dim tagid As String = ""
        Dim ind1 As String = ""
        Dim ind2 As String = ""
        Dim data As String = ""
        Dim strLeader As String = txtLeader.Text
        Dim builder1 As New StringBuilder '' Store Full MARC Record
        Dim builder2 As New StringBuilder '' Store Field MARC
        Dim builder3 As New StringBuilder '' Store Directory MARC
        Dim leaderByte As Integer = 0
        Dim lastLeaderByte As Integer
        Dim dirLeaderByte As Integer
        Dim baseAddress As Integer

        dgvWorkSheet.EndEdit()

        For Each r As DataGridViewRow In dgvWorkSheet.Rows
            tagid = CStr(r.Cells(ColTag.Name).Value)
            ind1 = CStr(r.Cells(ColInd1.Name).Value)
            ind2 = CStr(r.Cells(ColInd2.Name).Value)
            data = Disp2MarcOffline(tagid, CStr(r.Cells(ColData.Name).Value), _subfieldCode, False)
            ' A row is skipped if its tag is not three characters, its data is empty, or it holds
            ' only a delimiter and subfield code with no content.
            If tagid.Length <> 3 OrElse data.Length = 0 OrElse (data.StartsWith(ChrW(31)) AndAlso data.Length < 3) Then
                Continue For
            Else
                Try
                    Select Case tagid
                        Case "001" To "009"
                            ' 008 is shown with '#' for blanks, so the blanks are restored before
                            ' output.
                            If tagid = "008" Then data = data.Replace("#", " ")
                            builder2.Append(data)
                            builder2.Append(ChrW(30))
                            lastLeaderByte = CInt(builder2.ToString.Length)
                            ' Each directory entry is tag + 4-digit length + 5-digit start. If
                            ' "001" holds "abc", the field area becomes "abc" plus a terminator,
                            ' length 4, giving the entry "001000400000", and the next field starts
                            ' at 4.
                            builder3.Append(tagid & Format(lastLeaderByte - leaderByte, "0000") & Format(leaderByte, "00000"))
                            leaderByte = lastLeaderByte
                        Case Else
                            ' Only the first indicator character is kept, with '#' or a missing
                            ' value becoming a space.
                            ind1 = Mid(ind1 & " ", 1, 1).Replace("#", " ")
                            ind2 = Mid(ind2 & " ", 1, 1).Replace("#", " ")
                            builder2.Append(ind1)
                            builder2.Append(ind2)
                            builder2.Append(data)
                            builder2.Append(ChrW(30))
                            lastLeaderByte = CInt(builder2.ToString.Length)
                            builder3.Append(tagid & Format(lastLeaderByte - leaderByte, "0000") & Format(leaderByte, "00000"))
                            leaderByte = lastLeaderByte
                    End Select
                Catch ex As Exception

                End Try
            End If


        Next

        builder3.Append(ChrW(30))      '' Add last X'1E' to directory

        '' Calculate Record Length & Base Address
        dirLeaderByte = 24 + builder3.Length
        ' Record length equals base offset + field area + the 1D record terminator. With 120
        ' characters of fields after a 49-character base, that is 170.
        baseAddress = dirLeaderByte + lastLeaderByte + 1

        '' Replace Leader 00-04 (Record Length) & 12-16 (Base Address)
        strLeader = strLeader.Replace("#", " ")
        ' Positions 00-04 take the record length and 12-16 take the data offset. Positions 05-11
        ' and 17 onward are kept from the displayed leader, which must be at least 17 characters
        ' long.
        strLeader = Format(baseAddress, "00000") & strLeader.Substring(5, 7) & Format(dirLeaderByte, "00000") & strLeader.Substring(17)

        builder1.Append(strLeader)
        builder1.Append(builder3.ToString)
        builder1.Append(builder2.ToString)
        builder1.Append(ChrW(29))   '' Add X'1D' after end every record

        Return builder1.ToString
    End Function

#Region " Input Validate "
    Private Sub getDataOffline()
        ' When the parameter table is empty, the configuration fields keep their previous values.
        mngFile = New BelsaVik.ManageFile
        If mngFile.Data.Parameter.Rows.Count = 0 Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "02", formID, 11, "1") & ControlChars.NewLine & "ไม่สามารถเปิดเอกสารประกอบการทำงานได้", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        For Each p In mngFile.Data.Parameter
            ' Keys are matched case-insensitively. If a key appears more than once, the later
            ' value wins.
            Select Case p.Key.ToLower
                Case "localidtag"
                    _localtagid = p.Value
                Case "orgcode"
                    _orgcode = p.Value
                Case "subfieldcode"
                    _subfieldCode = p.Value
            End Select
        Next

    End Sub

    Private Function Verify(ByVal tag As String, ByVal ind1 As String, ByVal ind2 As String, ByVal data As String) As Boolean
        '' Check Tag is define in system
        If Not mngFile.Data.BibTag.Any(Function(o) o.BIB_TAG = tag) Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "02", formID, 12, "1") & ControlChars.NewLine & getMessage("เขตข้อมูล {0} ไม่ได้กำหนดให้ใช้ในระบบ", tag), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If

        ' Control fields have no indicators or subfields, so only their tag definition is checked.
        If tag <= "009" Then Return True

        '' Check Indicator is define in system
        If Not ind1.Trim = "" AndAlso Not ind1 = "#" Then
            If Not mngFile.Data.BibIndicator.Any(Function(o) o.BIB_TAG = tag AndAlso o.IND_LOC = 1 AndAlso o.IND_CODE = ind1) Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "02", formID, 12, "2") & ControlChars.NewLine & getMessage("indicator ตำแหน่งที่ 1 ในขตข้อมูล {0} ไม่ถูกต้อง", tag), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            End If
        End If
        If Not ind2.Trim = "" AndAlso Not ind2 = "#" Then
            If Not mngFile.Data.BibIndicator.Any(Function(o) o.BIB_TAG = tag AndAlso o.IND_LOC = 2 AndAlso o.IND_CODE = ind2) Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "02", formID, 12, "3") & ControlChars.NewLine & getMessage("indicator ตำแหน่งที่ 2 ในขตข้อมูล {0} ไม่ถูกต้อง", tag), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            End If
        End If

        '' Check Subfield is define in system
        Dim lstSubfields As New List(Of String)
        Dim strDisp As String = Disp2MarcOffline(tag, data, _subfieldCode, False)
        ' Each piece after a Chr 31 delimiter starts with its one-character subfield code. The
        ' empty piece before a leading delimiter is skipped.
        For Each subf In strDisp.Split(Chr(31))
            If subf.Trim.Length = 0 OrElse subf.StartsWith(_subfieldCode) Then Continue For
            If subf.Substring(0, 1).Trim.Length = 0 Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "02", formID, 12, "5") & ControlChars.NewLine & getMessage("เขตข้อมูลย่อย {0} ในเขตข้อมูล {1} เป็นค่าว่าง", subf.Substring(0, 1), tag), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            End If
            Dim ptr As CatData.BibSubfieldRow = mngFile.Data.BibSubfield.FirstOrDefault(Function(o) o.BIB_TAG = tag AndAlso o.Subfield = subf.Substring(0, 1))
            If ptr Is Nothing Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "02", formID, 12, "6") & ControlChars.NewLine & getMessage("เขตข้อมูลย่อย {0} ในเขตข้อมูล {1} ไม่ได้กำหนดให้ใช้ในระบบ", subf.Substring(0, 1), tag), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            Else
                ' Only non-repeatable subfields are tracked, so a second occurrence of one of them
                ' fails, while repeatable ones may appear any number of times.
                If Not ptr.Repeatable Then
                    If lstSubfields.Contains(ptr.Subfield) Then
                        MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "02", formID, 12, "7") & ControlChars.NewLine & getMessage("เขตข้อมูลย่อย {0} ในเขตข้อมูล {1} ไม่สามารถซ้ำได้", ptr.Subfield, tag), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Return False
                    End If
                    lstSubfields.Add(ptr.Subfield)
                End If
            End If
        Next

        Return True
    End Function

#End Region


End Class
