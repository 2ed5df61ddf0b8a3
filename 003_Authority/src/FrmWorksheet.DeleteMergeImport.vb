' Runs the worksheet grid of one authority record. Double-clicks on the side grids select matching
' worksheet rows or open a linked record in FrmShowControlRec. The delete handler builds a
' confirmation that counts linked records, then changes several tables. MergeRecNotSubdv moves the
' links of one record onto another. Import runs from btnOpenMarcFile_Click, which stores the
' chosen paths in allFile. ImportMarc then parses them into DT_TEMP_AUTHORITY, and
' LoadFileToWorksheet, ReplaceFileToWorksheet or MergeFiletoWorksheet copy that table into
' dgvWorkSheet, chosen by AuthorityMode and the user's answer.
Imports System.IO
Imports BelsaVik.Database

Partial Public Class FrmWorksheet
    Inherits BelsaVik._inheritForm
    Implements BelsaVik.ItfAuthority



#Region "ParameterString"

#End Region


#Region "Control Event"

    ''' <summary>
    ''' Takes the text in the fourth cell (index 3) of the clicked heading row and marks as selected
    ''' each worksheet row whose Content equals it exactly. Rows that do not match are not touched
    ''' here.
    ''' </summary>
    Private Sub dgvHeadingView_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvHeadingView.CellDoubleClick
        Dim find_string As String
        find_string = dgvHeadingView.CurrentRow.Cells(3).Value.ToString

        For Each a_row As DataGridViewRow In dgvWorkSheet.Rows
            If a_row.Cells("Content").Value.ToString = find_string Then
                a_row.Selected = True
            End If
        Next
    End Sub

    ''' <summary>
    ''' Same search as the heading view handler, but it matches against AuthorityHeadingData instead
    ''' of a cell of the clicked row.
    ''' </summary>
    Private Sub dgvHeadingMain_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
        Dim find_string As String
        find_string = AuthorityHeadingData

        For Each a_row As DataGridViewRow In dgvWorkSheet.Rows
            If a_row.Cells("Content").Value.ToString = find_string Then
                a_row.Selected = True
            End If
        Next
    End Sub

    ''' <summary>
    ''' Opens the linked bibliographic record, whose ID is in the first cell, as a modal dialog of
    ''' kind "bib" along with this authority's ID. Neither dialog result changes anything on this
    ''' form.
    ''' </summary>
    Private Sub dgvLinkBIB_CellDoubleClick1(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvLinkBIB.CellDoubleClick
        Dim ShowCtrlRecForm As New FrmShowControlRec("bib", dgvLinkBIB.CurrentRow.Cells(0).Value.ToString, Me.AuthorityID)
        If ShowCtrlRecForm.ShowDialog = Windows.Forms.DialogResult.OK Then
        End If
    End Sub

    ''' <summary>
    ''' Same as the bibliographic handler, but opens the record as kind "article".
    ''' </summary>
    Private Sub dgvLinkArticle_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvLinkArticle.CellDoubleClick
        Dim ShowCtrlRecForm As New FrmShowControlRec("article", dgvLinkArticle.CurrentRow.Cells(0).Value.ToString, Me.AuthorityID)
        If ShowCtrlRecForm.ShowDialog = Windows.Forms.DialogResult.OK Then
        End If
    End Sub

    ''' <summary>
    ''' Same as the bibliographic handler, but opens the linked authority record as kind "auth".
    ''' </summary>
    Private Sub dgvLinkAuth_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvLinkAuth.CellDoubleClick
        Dim ShowCtrlRecForm As New FrmShowControlRec("auth", dgvLinkAuth.CurrentRow.Cells(0).Value.ToString, Me.AuthorityID)
        If ShowCtrlRecForm.ShowDialog = Windows.Forms.DialogResult.OK Then
        End If
    End Sub

    ''' <summary>
    ''' Rows with ErrorStatus "0" point at a worksheet line, so the worksheet rows whose LineNumber
    ''' equals the error's Line get selected. Any other status opens an "auth" record dialog, with
    ''' ErrorID passed as both the record ID and the third argument.
    ''' </summary>
    Private Sub dgvErrorList_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvErrorList.CellDoubleClick
        Dim find_string As String = ""
        If dgvErrorList.CurrentRow.Cells("ErrorStatus").Value.ToString = "0" Then
            find_string = dgvErrorList.CurrentRow.Cells("Line").Value.ToString
            For Each a_row As DataGridViewRow In dgvWorkSheet.Rows
                If a_row.Cells("LineNumber").Value.ToString = find_string Then
                    a_row.Selected = True
                End If
            Next
        Else
            Dim ShowCtrlRecForm As New FrmShowControlRec("auth", dgvErrorList.CurrentRow.Cells("ErrorID").Value.ToString, dgvErrorList.CurrentRow.Cells("ErrorID").Value.ToString)
            If ShowCtrlRecForm.ShowDialog = Windows.Forms.DialogResult.OK Then
            End If
        End If
    End Sub


#End Region

#Region "Worksheet Menu Event"
    ''' <summary>
    ''' Refuses to delete when AuthorityTypeID is "4". Otherwise it builds a confirmation text and,
    ''' only on Yes, changes the database and locks the form.
    ''' </summary>
    Private Sub tbBtDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Alert_Delete As String
        Dim Users_Check As DialogResult

        Select Case AuthorityTypeID
            Case "4"
                MessageBox.Show(Alert_Not_Allow_Delete_Subdv, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
        End Select

        Alert_Delete = ""
        ' The Thai variants join the message parts without a separating space and the other
        ' variants insert one. This pattern repeats for each count below.
        If Word_Lang = "th" Then
            Alert_Delete = Alert_Delete_Rec1 & tscType.Text & " " & Alert_Delete_Rec2
        Else
            Alert_Delete = Alert_Delete_Rec1 & " " & tscType.Text & " " & Alert_Delete_Rec2
        End If
        ' Each linked grid adds its row count to the message, and a grid with no rows adds
        ' nothing. In the non-Thai text a count above one adds a plural "s".
        If dgvLinkAuth.Rows.Count = 0 Then
            'Do Nothing
        ElseIf dgvLinkAuth.Rows.Count = 1 Then

            If Word_Lang = "th" Then
                Alert_Delete = Alert_Delete & Alert_Delete_Rec3 & " " & dgvLinkAuth.Rows.Count.ToString + " " + Alert_Delete_Rec4 + ", "
            Else
                Alert_Delete = Alert_Delete & " " & Alert_Delete_Rec3 & " " & dgvLinkAuth.Rows.Count.ToString + " " + Alert_Delete_Rec4 + ", "
            End If

        Else
            If Word_Lang = "th" Then
                Alert_Delete = Alert_Delete & Alert_Delete_Rec3 & " " & dgvLinkAuth.Rows.Count.ToString + " " + Alert_Delete_Rec4 + ", "
            Else
                Alert_Delete = Alert_Delete & " " & Alert_Delete_Rec3 & " " & dgvLinkAuth.Rows.Count.ToString + " " + Alert_Delete_Rec4 + "s "
            End If
        End If

        If dgvLinkBIB.Rows.Count = 0 Then
            'Do Nothing
        ElseIf dgvLinkBIB.Rows.Count = 1 Then
            If Word_Lang = "th" Then
                Alert_Delete = Alert_Delete & Alert_Delete_Rec5 & " " & dgvLinkBIB.Rows.Count.ToString + " " + Alert_Delete_Rec4 + ", "
            Else
                Alert_Delete = Alert_Delete & " " & Alert_Delete_Rec5 & " " & dgvLinkBIB.Rows.Count.ToString + " " + Alert_Delete_Rec4 + ", "
            End If

        Else
            If Word_Lang = "th" Then
                Alert_Delete = Alert_Delete & " " & Alert_Delete_Rec5 & " " & dgvLinkBIB.Rows.Count.ToString + " " + Alert_Delete_Rec4 + ", "
            Else
                Alert_Delete = Alert_Delete & " " & Alert_Delete_Rec5 & " " & dgvLinkBIB.Rows.Count.ToString + " " + Alert_Delete_Rec4 + "s, "
            End If

        End If

        ' The article part ends with ". " when there is one article and ". " or " " when there are
        ' more. When articles are listed, the trailing-comma step below therefore finds no comma.
        If dgvLinkArticle.Rows.Count = 0 Then
            'Do Nothing
        ElseIf dgvLinkArticle.Rows.Count = 1 Then
            Alert_Delete = Alert_Delete & " " & Alert_Delete_Rec6 & " " & dgvLinkArticle.Rows.Count.ToString + " " + Alert_Delete_Rec4 + ". "
        Else
            If Word_Lang = "th" Then
                Alert_Delete = Alert_Delete & " " & Alert_Delete_Rec6 & " " & dgvLinkArticle.Rows.Count.ToString + " " + Alert_Delete_Rec4 + " "
            Else
                Alert_Delete = Alert_Delete & " " & Alert_Delete_Rec6 & " " & dgvLinkArticle.Rows.Count.ToString + " " + Alert_Delete_Rec4 + "s. "
            End If
        End If

        'Check Last word that is "," change to "."
        If Trim(Alert_Delete.Substring(Trim(Alert_Delete).Length - 1).ToString) = "," Then
            ' Example: with only one linked bib record the text ends in ", ". Trim length minus
            ' one points at the comma in the untrimmed string, so the trimmed text gets its last
            ' character swapped for ".".
            Alert_Delete = Trim(Alert_Delete)
            Alert_Delete = Alert_Delete.Substring(0, Alert_Delete.Length - 1).ToString + "."
        End If

        ' Rec7 is appended last and the Yes/No answer decides whether any database change happens.
        Alert_Delete = Alert_Delete & " " & Alert_Delete_Rec7
        Users_Check = MessageBox.Show(Alert_Delete, "", MessageBoxButtons.YesNo, MessageBoxIcon.Question)

        If Users_Check = Windows.Forms.DialogResult.Yes Then
            ' Opens a history entry for this record with code "11" before any change. The returned
            ' ID is closed by UpdateAuthHistory after all five statements.
            Dim HisID As String = FCP.HoldAuthHistory(Me.AuthorityID, BelsaVik.Member.Users.UserID, "11")
            Dim ExcQuery As DbExecute

            'ลบควบคุม
            strSQL = "update LIB_AUTHMAIN"
            ' The authority row itself is kept. Only its AUTHSTATUS and SEEALSOSTATUS columns are
            ' set to '0'.
            strSQL &= " set AUTHSTATUS = '0'"
            strSQL &= " , SEEALSOSTATUS = '0'"
            ' Doubling single quotes keeps an ID containing an apostrophe inside the SQL string
            ' literal. Every statement in this file builds its values the same way.
            strSQL &= " where AUTHID = '" + Me.AuthorityID.Replace("'", "''") + "'"
            ExcQuery = New DbExecute
            ExcQuery.Execute(strSQL)

            'ลบความสัมพันธ์
            'ความสัมพันธ์ bib
            strSQL = "delete from LIB_BIBDIRDF"
            ' Link rows in the bibliographic and article tables are deleted outright, not flagged.
            strSQL &= " where AUTHLINK = '" + Me.AuthorityID.Replace("'", "''") + "'"
            ExcQuery = New DbExecute
            ExcQuery.Execute(strSQL)

            'ความสัมพันธ์บทความ
            strSQL = "delete from LIB_SRLJTAGLIST"
            strSQL &= " where AUTHLINK = '" + Me.AuthorityID.Replace("'", "''") + "'"
            ExcQuery = New DbExecute
            ExcQuery.Execute(strSQL)

            'ความสัมพันธ์ seealso
            'กรณีเลือกเลือกลบ seealso หลัก
            strSQL = "delete from LIB_AUTHSEEALSO"
            ' See-also rows are removed in both directions: here where this record is the owner,
            ' and below where it is the referenced record.
            strSQL &= " where AUTHID = '" + Me.AuthorityID.Replace("'", "''") + "'"
            ExcQuery = New DbExecute
            ExcQuery.Execute(strSQL)

            'กรณีเลือกลบ seealso รอง
            strSQL = "delete from LIB_AUTHSEEALSO"
            strSQL &= " where REFID = '" + Me.AuthorityID.Replace("'", "''") + "'"
            ExcQuery = New DbExecute
            ExcQuery.Execute(strSQL)


            ' Each statement runs through its own DbExecute object, in the order written, before
            ' the history entry is closed.
            Call FCP.UpdateAuthHistory(HisID, "")

            MessageBox.Show(Alert_Delete_Complete, "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            ' Disabling the tabs and the grid, and setting DeletedStatus, stop further edits of
            ' the record in this form.
            tcMainControl.Enabled = False
            dgvWorkSheet.Enabled = False
            DeletedStatus = True
        End If
    End Sub

    Private Sub btnMerge_Click(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Repoints every bib and article link from merge_id to main_id, then sets AUTHSTATUS of
    ''' merge_id to '3'. The history entry is held on merge_id with code "9".
    ''' </summary>
    Private Sub MergeRecNotSubdv(ByVal main_id As String, ByVal merge_id As String, ByVal main_content As String)
        Dim HisID As String = FCP.HoldAuthHistory(merge_id, BelsaVik.Member.Users.UserID, "9")

        'Update BIB Link

        strSQL = "update LIB_BIBDIRDF "
        ' SUBFIELD is overwritten as a whole, so every moved link takes main_content as its text,
        ' not its previous text.
        strSQL &= " set AUTHLINK = '" + main_id.Replace("'", "''") + "', "
        strSQL &= " SUBFIELD = '" + main_content.Replace("'", "''") + "' "
        strSQL &= " where AUTHLINK = '" + merge_id.Replace("'", "''") + "'"

        Dim ExcQueryBib As New DbExecute
        ExcQueryBib.Execute(strSQL)

        'Update article link
        strSQL = " update LIB_SRLJTAGLIST"
        strSQL &= " set AUTHLINK = '" + main_id.Replace("'", "''") + "',"
        strSQL &= " SUBFIELD = '" + main_content.Replace("'", "''") + "' "
        strSQL &= " where AUTHLINK = '" + merge_id.Replace("'", "''") + "'"

        Dim ExcQueryArticle As New DbExecute
        ExcQueryArticle.Execute(strSQL)

        'Del rec Control
        strSQL = " update LIB_AUTHMAIN"
        strSQL &= " set AUTHSTATUS = '3'"
        strSQL &= " where AUTHID = '" + merge_id.Replace("'", "''") + "'"

        Dim ExcQueryAuth_main As New DbExecute
        ExcQueryAuth_main.Execute(strSQL)

        Call FCP.UpdateAuthHistory(HisID, "")

        ' Logs the merge against the form's AuthorityID, not the main_id parameter, together with
        ' merge_id.
        Call FCP.FillMergeHistory(AuthorityID, merge_id, "auth")
    End Sub

    Private Sub btnMergeRecord1_Click(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    ''' <summary>
    ''' Import needs both AuthorityTypeID and AuthorityTag set to something other than "0". Either
    ''' one left at "0" shows a message and stops before the file dialog opens.
    ''' </summary>
    Private Sub btnOpenMarcFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpenMarcFile.Click
        Select Case AuthorityTypeID
            Case "0"
                MessageBox.Show("โปรดกำหนดประเภทและรูปแบบข้อมูลของระเบียนก่อนเปิดไฟล์")
                Return
        End Select

        Select Case AuthorityTag
            Case "0"
                MessageBox.Show("โปรดกำหนดประเภทและรูปแบบข้อมูลของระเบียนก่อนเปิดไฟล์")
                Return
        End Select

        Dim All_Str As String = ""

        Dim FnO As New OpenFileDialog
        ' Multiselect is left at its default of false, so FileNames holds one path when the dialog
        ' returns OK.
        FnO.Filter = "ISO2709 Files (.txt/.mrc/.out)|*.txt;*.mrc;*.out"

        If FnO.ShowDialog() = Windows.Forms.DialogResult.OK Then
            allFile = FnO.FileNames()

            For Each a_file As String In allFile
                ' Example: names a.mrc and b.mrc give ", a.mrc, b.mrc", and Substring(2) removes
                ' the leading ", ".
                All_Str = All_Str + ", " + New FileInfo(a_file).Name
            Next
            All_Str = All_Str.Substring(2)

            ' ImportMarc fills the grid first, so the heading view and line numbers are rebuilt
            ' from the imported rows.
            Call ImportMarc()
            Call Convert_Heading_View()
            Call Reload_LineNumber()
        End If

        ' Runs even when the dialog was cancelled, so a new record still gets its default control
        ' fields.
        Call RecheckDefaultData()

    End Sub

    ''' <summary>
    ''' Acts only in "new" mode. It scans the TagID column for 001, 003, 005 and 008 and adds each
    ''' missing one with a default value and a sort position from "1" to "4". It then sorts by
    ''' TagCompare and renumbers the lines.
    ''' </summary>
    Private Sub RecheckDefaultData()
        If AuthorityMode = "new" Then
            Dim Flag001, Flag003, Flag005, Flag008 As Boolean
            Flag001 = False
            Flag003 = False
            Flag005 = False
            Flag008 = False

            For Each a_row As DataGridViewRow In dgvWorkSheet.Rows
                Select Case a_row.Cells("TagID").Value.ToString
                    Case "001"
                        Flag001 = True
                    Case "003"
                        Flag003 = True
                    Case "005"
                        Flag005 = True
                    Case "008"
                        Flag008 = True
                End Select
            Next

            If Flag001 = False Then
                dgvWorkSheet.Rows.Add("001", "", "", "a########", "", "1", "")
            End If
            If Flag003 = False Then
                dgvWorkSheet.Rows.Add("003", "", "", OrgCode, "", "2", "")
            End If
            If Flag005 = False Then
                ' The 005 default is the current time down to tenths of a second. The 008 default
                ' starts with the current six-digit yyMMdd date followed by a fixed pattern.
                dgvWorkSheet.Rows.Add("005", "", "", Format(Now, "yyyyMMddHHmmss.f"), "", "3", "")
            End If
            If Flag008 = False Then
                dgvWorkSheet.Rows.Add("008", "", "", Format(Now, "yyMMdd") + "|||a||||||||##########||#|||####||", "", "4", "")
            End If

            dgvWorkSheet.Sort(New BelsaVik.TagCompare(BelsaVik.RecordType.Authority))
            Call Reload_LineNumber()

        End If
    End Sub

    ''' <summary>
    ''' Clears the grid and copies DT_TEMP_AUTHORITY into it. A single-space indicator is shown as
    ''' "#", and the empty indicators of control fields stay empty.
    ''' </summary>
    Private Sub LoadFileToWorksheet()
        dgvWorkSheet.Rows.Clear()

        Dim Flag001, Flag003, Flag005, Flag008 As Boolean
        Flag001 = False
        Flag003 = False
        Flag005 = False
        Flag008 = False

        For Each a_row As DataRow In DT_TEMP_AUTHORITY.Rows
            Dim indc1 As String = a_row("INDC1").ToString
            Dim indc2 As String = a_row("INDC2").ToString

            If indc1 = " " Then
                indc1 = "#"
            End If

            If indc2 = " " Then
                indc2 = "#"
            End If

            Select Case a_row("TAGID").ToString
                Case "001"
                    Flag001 = True
                    ' The file's own 001, 003, 005 and 008 values are never copied. In "edit" mode
                    ' the tag is skipped, and in other modes a fresh default row is added in its
                    ' place.
                    If AuthorityMode = "edit" Then
                        'Do Nothing
                    Else
                        dgvWorkSheet.Rows.Add(a_row("TAGID").ToString, indc1, indc2, "a########", "")
                    End If

                Case "003"
                    Flag003 = True
                    If AuthorityMode = "edit" Then
                        'Do Nothing
                    Else
                        dgvWorkSheet.Rows.Add(a_row("TAGID").ToString, indc1, indc2, BelsaVik.Library.LibConfig.OrgCode, "")
                    End If

                Case "005"
                    Flag005 = True
                    If AuthorityMode = "edit" Then
                        'Do Nothing
                    Else
                        dgvWorkSheet.Rows.Add(a_row("TAGID").ToString, indc1, indc2, Format(Now, "yyyyMMddHHmmss.f"), "")
                    End If
                Case "008"
                    Flag008 = True
                    If AuthorityMode = "edit" Then
                        'Do Nothing
                    Else
                        dgvWorkSheet.Rows.Add(a_row("TAGID").ToString, indc1, indc2, Format(Now, "yyMMdd") + "|||a||||||||##########||#|||####||", "")
                    End If
                Case Else
                    dgvWorkSheet.Rows.Add(a_row("TAGID").ToString, indc1, indc2, a_row("SUBFIELD").ToString, "")
            End Select
        Next
    End Sub

    ''' <summary>
    ''' Returns True when an exact tag-and-content match exists. It also returns True when the
    ''' worksheet holds any 1XX row and search_tag is numerically 100 to 199. Example: searching
    ''' "150" with any data finds a "100" row and returns True. CInt raises an exception for a
    ''' non-numeric search_tag, but only once a 1XX row is reached.
    ''' </summary>
    Public Function SearchWithInWorksheet(ByVal search_tag As String, ByVal search_data As String) As Boolean
        SearchWithInWorksheet = False

        For Each a_row As DataGridViewRow In dgvWorkSheet.Rows
            Select Case a_row.Cells("TagID").Value.ToString
                Case "100" To "199"
                    If (CInt(search_tag) >= 100) And (CInt(search_tag) <= 199) Then
                        SearchWithInWorksheet = True
                        Exit For
                    End If
                Case Else
                    If (a_row.Cells("TagID").Value.ToString = search_tag) And (a_row.Cells("Content").Value.ToString = search_data) Then
                        SearchWithInWorksheet = True
                        Exit For
                    End If
            End Select

        Next

    End Function

    ''' <summary>
    ''' Replaces all imported content while keeping the worksheet's control rows.
    ''' </summary>
    Private Sub ReplaceFileToWorksheet()

        Dim i As Integer
        ' Walks the rows backwards so that RemoveAt does not shift rows that have not been visited
        ' yet. The kept string range "001" To "005" also keeps 002 and 004.
        For i = dgvWorkSheet.Rows.Count - 1 To 0 Step -1
            Dim rd_tag As String = dgvWorkSheet.Rows.Item(i).Cells(0).Value.ToString
            'Do not clear leader,001,003,005 field
            Select Case rd_tag
                Case "001" To "005"
                Case Else
                    dgvWorkSheet.Rows.RemoveAt(i)
            End Select
        Next i

        Dim tag, indc1, indc2, main_str As String

        tag = ""
        indc1 = ""
        indc2 = ""
        main_str = ""

        For Each a_row As DataRow In DT_TEMP_AUTHORITY.Rows
            tag = a_row("TAGID").ToString

            Select Case tag
                ' Only file tags from "008" to "999" are added, so the file's 001 to 007 are not
                ' imported. Every space in an indicator becomes "#".
                Case "008" To "999"
                    indc1 = a_row("INDC1").ToString.Replace(" ", "#").ToString
                    indc2 = a_row("INDC2").ToString.Replace(" ", "#").ToString
                    main_str = a_row("SUBFIELD").ToString
                    dgvWorkSheet.Rows.Add(tag, indc1, indc2, main_str, "")
            End Select
        Next

    End Sub

    ''' <summary>
    ''' Adds file fields from 010 upward when SearchWithInWorksheet finds no match. So a file 1XX is
    ''' dropped whenever the worksheet already has a 1XX, and exact duplicates are skipped. No sort
    ''' happens here.
    ''' </summary>
    Private Sub MergeFiletoWorksheet()
        Dim tag, indc1, indc2, main_str As String
        tag = ""
        indc1 = ""
        indc2 = ""
        main_str = ""

        For Each a_row As DataRow In DT_TEMP_AUTHORITY.Rows
            tag = a_row("TAGID").ToString
            indc1 = a_row("INDC1").ToString.Replace(" ", "#").ToString
            indc2 = a_row("INDC2").ToString.Replace(" ", "#").ToString
            main_str = a_row("SUBFIELD").ToString

            Select Case tag
                Case "001" To "009"
                Case Else
                    If SearchWithInWorksheet(tag, main_str) = False Then
                        dgvWorkSheet.Rows.Add(tag, indc1, indc2, main_str, "")
                    End If
            End Select
        Next
    End Sub

    ''' <summary>
    ''' Parses each file from allFile as ISO 2709 text.
    ''' </summary>
    Private Sub ImportMarc()
        Dim rowRecord As String() = {}
        Dim rowFields As String() = {}
        Dim Leader As String = ""
        Dim Tag As String = ""
        Dim IND1 As String = ""
        Dim IND2 As String = ""
        Dim Sub_Str As String = ""
        Dim Main_Str As String = ""
        Dim AddField As Boolean = False

        Dim Alert_Str_Import As String = ""
        Dim Alert_Str_New As String = ""

        Dim TextFileName As String = ""
        Dim MainStr As String = ""

        Dim Auth_FrmOpenMARC As AuthFrmOpenMARC
        Dim Tmp_Leader1 As String
        Dim Tmp_DT_TEMP As DataTable
        Dim ActionStr As String

        If allFile Is Nothing Then
            Exit Sub
        End If

        For Each a_file As String In allFile
            Dim ReadFile As StreamReader
            ReadFile = New StreamReader(a_file)
            Dim StrAll As String
            StrAll = ReadFile.ReadToEnd
            ReadFile.Close()

            ' Splitting on the record terminator U+001D. Two parts mean one record followed by its
            ' terminator; any other count goes to AuthFrmOpenMARC instead.
            rowRecord = StrAll.Split(ChrW(&H1D))

            If rowRecord.Length = 2 Then

                DT_TEMP_AUTHORITY.Rows.Clear()
                Dim fieldCount As Integer

                Dim intMarc As Integer = 0
                ' Fields split on the field terminator U+001E. Part 0 is the 24-character leader
                ' followed by the directory of 12-character entries, and each entry starts with
                ' its three-character tag.
                rowFields = rowRecord(intMarc).Split(ChrW(&H1E))

                TextFileName = rowFields(0).Substring(0, 24).ToString
                MainStr = rowFields(0).Substring(24).ToString

                ' Fields are paired with directory entries by position, not by the stored length
                ' or offset. The last part, the empty text before the record terminator, is
                ' excluded. Example: three fields give five parts and a loop from 1 to 3.
                For fieldCount = 1 To rowFields.Length - 2
                    Tag = MainStr.Substring(0, 3)
                    Select Case Tag
                        ' Tags are three-digit strings, so this string range sorts as the numbers
                        ' would. Tags 001 through 009 are stored whole, with empty indicators.
                        Case "001" To "009"
                            DT_TEMP_AUTHORITY.Rows.Add(Tag, "", "", rowFields(fieldCount).ToString, "")
                        Case Else
                            ' A data field begins with its two indicator characters. The rest has
                            ' each subfield delimiter U+001F replaced by SubfieldCode.
                            Main_Str = rowFields(fieldCount).Substring(2).ToString
                            Main_Str = Main_Str.Replace(ChrW(&H1F), SubfieldCode)

                            IND1 = rowFields(fieldCount).Substring(0, 1).ToString
                            IND2 = rowFields(fieldCount).Substring(1, 1).ToString

                            DT_TEMP_AUTHORITY.Rows.Add(Tag, IND1, IND2, Main_Str, "")
                    End Select

                    ' Drops the current 12-character directory entry so that the next tag sits at
                    ' position 0.
                    MainStr = MainStr.Substring(12).ToString

                Next

                ' In "edit" mode DialogImport decides the action: Yes replaces the content, No
                ' merges it, and any other result exits ImportMarc without touching the grid.
                If AuthorityMode = "edit" Then

                    Dim Title As String = "Alert import"

                    Dim FrmShowAlert As DialogImport
                    Dim Action As DialogResult

                    FrmShowAlert = New DialogImport()

                    Action = FrmShowAlert.ShowDialog

                    Select Case Action
                        Case Windows.Forms.DialogResult.Yes
                            Call ReplaceFileToWorksheet()
                        Case Windows.Forms.DialogResult.No
                            Call MergeFiletoWorksheet()
                        Case Else
                            Exit Sub
                    End Select
                Else
                    Call LoadFileToWorksheet()
                End If
            Else
                ' The dialog receives the whole allFile array and the mode. On OK it supplies the
                ' leader for tstLeader, a new DT_TEMP_AUTHORITY table and an import flag.
                Auth_FrmOpenMARC = New AuthFrmOpenMARC(allFile, AuthorityMode)
                If Auth_FrmOpenMARC.ShowDialog = Windows.Forms.DialogResult.OK Then
                    Tmp_Leader1 = Auth_FrmOpenMARC.ReturnLeader1
                    tstLeader.Text = Tmp_Leader1
                    Tmp_DT_TEMP = Auth_FrmOpenMARC.ReturnMARC

                    DT_TEMP_AUTHORITY = Tmp_DT_TEMP

                    ActionStr = Auth_FrmOpenMARC.ReturnImportFlag
                    ' An unrecognised flag leaves the grid content as it was, but the sort and
                    ' renumbering below still run.
                    Select Case ActionStr
                        Case "replace"
                            Call ReplaceFileToWorksheet()

                        Case "merge"
                            Call MergeFiletoWorksheet()
                        Case "new"
                            Call LoadFileToWorksheet()
                        Case Else

                    End Select

                    dgvWorkSheet.Sort(New BelsaVik.TagCompare(BelsaVik.RecordType.Authority))

                    Call Reload_LineNumber()
                End If
            End If

        Next

    End Sub

    ''' <summary>
    ''' Builds a 915 field whose subfields 0, 1 and 2 hold this authority's ID, language code and
    ''' language name, followed by AuthorityMainContent. It adds the field to record_id only when no
    ''' existing 915 of that record matches it case-insensitively.
    ''' </summary>
    Private Sub CompleteLanguageLink(ByVal record_id As String)

        Dim data_content As String
        Dim Row_num As Integer

        data_content = SubfieldCode + "0" + AuthorityID + _
                            SubfieldCode + "1" + AuthorityLangCode + _
                            SubfieldCode + "2" + AuthorityLangName + _
                            AuthorityMainContent

        strSQL = "select AUTHID"
        strSQL &= " from LIB_AUTHACCESSORY"
        strSQL &= " where  AUTHID = '" + record_id.Replace("'", "''") + "'"
        strSQL &= " and ACCTAG = '915'"
        strSQL &= " and lower(ACCCONTENT) = '" + data_content.ToLower.Replace("'", "''") + "'"

        Dim Query As New DbExecute
        dt = Query.GetRows(strSQL)

        If dt.Rows.Count = 0 Then
            Row_num = 0

            ' The new line number is the record's highest ACCLINENUM plus one. Example: a highest
            ' line of 7 gives 8.
            strSQL = "select max(ACCLINENUM) as a from LIB_AUTHACCESSORY"
            strSQL &= " where AUTHID = '" + record_id.Replace("'", "''") + "'"
            Dim Query_BIB_ACCESSORY As New DbExecute
            Row_num = CInt(Query_BIB_ACCESSORY.GetResult(strSQL)) + 1

            strSQL = "insert into LIB_AUTHACCESSORY(ACCTAG, ACCINDC1, ACCINDC2, ACCCONTENT, ACCLINENUM, AUTHID)"
            strSQL &= " values ('915', "
            ' Both indicators are stored as a single space here, not as "#".
            strSQL &= " '" + " " + "', "
            strSQL &= " '" + " " + "', "
            strSQL &= " '" + data_content.Replace("'", "''").ToString + "', "
            strSQL &= " '" + Row_num.ToString + "', "
            strSQL &= " '" + record_id.Replace("'", "''") + "')"

            Dim Query_Insert_ACCESSORY As New DbExecute
            Query_Insert_ACCESSORY.Execute(strSQL)

            ' InsertLinkLang runs only together with the new 915 row. When a matching field
            ' already exists, nothing is written.
            Call InsertLinkLang(record_id, Me.AuthorityID, Me.AuthorityLangCode, Me.AuthorityLangName, Me.AuthorityHeading)
        End If
    End Sub

#End Region


End Class
