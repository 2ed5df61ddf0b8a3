' Handles the worksheet form's record actions: saving 915 language links to LIB_AUTHLINKLANG,
' soft-deleting an authority and its links, adding, removing and repeating worksheet tags, and
' exporting the worksheet as a MARC 21 record. Most actions read the rows of dgvWorkSheet, whose
' TagID, Indc1, Indc2, Content and RealContent cells hold one field each, then resort and renumber
' the grid through TagCompare and Reload_LineNumber. SQL is built as text with single quotes
' doubled and run through Database.DbExecute. The shared strSQL field is overwritten by every
' step, so each statement is built and run before the next one begins. OrganizeScreen decides
' which buttons are usable from AuthorityMode, AuthorityTypeID and the link grids.
Imports System.IO
Imports System
Imports System.Text
Imports BelsaVik


Partial Public Class FrmWorksheet
    Inherits BelsaVik._inheritForm
    Implements ItfAuthority

#Region " Link Language "
    ''' <summary>
    ''' Saves the 915 rows of a type 2 authority as language links. Each 915 is split into
    ''' subfields. Subfields 0, 1 and 2, plus the joined rest, become one LIB_AUTHLINKLANG row
    ''' through InsertLinkLang, and then CompleteLanguageLink is called with the subfield 0 value.
    ''' Other authority types return at once.
    ''' </summary>
    Private Sub LinkLanguage()
        If AuthorityTypeID <> "2" Then Exit Sub

        Dim arrData() As String = {}
        Dim LangShort As String = ""
        Dim LangCode As String = ""
        Dim LinkID As String = ""
        Dim SbFt As String = ""
        Dim Flag_915 As Boolean = False

        ' Rows are read in grid order. For content made of subfields 0 th, 1 tha, 2 A1, a War and
        ' x History, LangShort is th, LangCode tha, LinkID A1, and SbFt ends as War -- History.
        For Each row As DataGridViewRow In dgvWorkSheet.Rows
            Dim strTagID As String = row.Cells("TagID").Value.ToString
            Select Case strTagID
                Case "915"
                    SbFt = ""
                    LangShort = ""
                    LangCode = ""
                    LinkID = ""
                    ' The old link rows for this authority are deleted once, on the first 915 row.
                    ' If the delete fails, no links are inserted and the language link save stops.
                    ' With no 915 rows, the stored links are left as they are.
                    If Flag_915 = False Then Flag_915 = Delete_915(AuthorityID)
                    If Flag_915 = False Then Exit Sub

                    ' Content is split on the first character of SubfieldCode, so each element
                    ' after the first begins with its one-character subfield code followed by the
                    ' value.
                    arrData = row.Cells("Content").Value.ToString.Split(CChar(SubfieldCode))
                    ' Element 0 is the text before the first subfield code and is skipped, and so
                    ' is an empty element, from two codes in a row or a code at the end.
                    For SbF As Integer = 1 To arrData.Length - 1
                        If arrData(SbF) = "" Then Continue For
                        Select Case arrData(SbF).Substring(0, 1)
                            ' LangShort, LangCode and LinkID are reset per row, so a 915
                            ' missing one of these subfields inserts an empty value.
                            Case "0"
                                LangShort = arrData(SbF).Substring(1).ToString
                            Case "1"
                                LangCode = arrData(SbF).Substring(1).ToString
                            Case "2"
                                LinkID = arrData(SbF).Substring(1).ToString
                            Case Else
                                ' Codes other than 0, 1 and 2 lose their code letter, so only
                                ' their values, in content order, reach LINKSUBJECT.
                                SbFt = SbFt & " -- " & arrData(SbF).Substring(1).ToString
                        End Select
                    Next
                    ' Substring(4) drops the leading " -- ". A 915 with no subfield other than 0,
                    ' 1 and 2 leaves SbFt empty, and it stays empty.
                    If SbFt.Length >= 4 Then SbFt = Trim(SbFt.Substring(4).ToString)

                    ' There is one insert per 915 row. An insert error is shown by InsertLinkLang,
                    ' but the loop still goes on to the next row.
                    InsertLinkLang(AuthorityID, LangShort, LangCode, LinkID, SbFt)

                    CompleteLanguageLink(LangShort)
            End Select
        Next
    End Sub

    ''' <summary>
    ''' Values are stored by position, not by parameter name: the second argument goes to LINKID,
    ''' the third to LANGSYMBOL, the fourth to LANGNAME and the fifth to LINKSUBJECT. So
    ''' LinkLanguage's LangShort lands in LINKID and its LinkID in LANGNAME. Errors, whether
    ''' reported by DbExecute or thrown, are shown in a message box and are not returned to the
    ''' caller.
    ''' </summary>
    Private Sub InsertLinkLang(ByVal auth_id As String, ByVal auth_control_num As String, ByVal lang_code As String, ByVal lang_name As String, ByVal subject_heading As String)
        Try
            strSQL = "insert into LIB_AUTHLINKLANG (AUTHID, LINKID, LANGSYMBOL, LANGNAME, LINKSUBJECT)"
            strSQL &= " values ('" & Replace(auth_id, "'", "''") & "', "
            strSQL &= " '" & Replace(auth_control_num, "'", "''") & "', "
            strSQL &= " '" & Replace(lang_code, "'", "''") & "', "
            strSQL &= " '" & Replace(lang_name, "'", "''") & "', "
            ' Doubling each single quote keeps a value such as l'art inside its SQL string literal
            ' as l''art.
            strSQL &= " '" & subject_heading.Replace("'", "''").ToString & "')"

            Dim DB As New Database.DbExecute
            DB.Execute(strSQL)
            If DB.GetError <> "" Then MessageBox.Show(DB.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Clears every language link stored for the authority, so LinkLanguage can write the
    ''' worksheet's current 915 rows afresh.
    ''' </summary>
    Private Function Delete_915(ByVal auth_id As String) As Boolean
        ' Returns True only when the delete ran without an error.
        Delete_915 = False
        Try
            strSQL = "delete from LIB_AUTHLINKLANG"
            strSQL &= " where AUTHID = '" & Replace(auth_id, "'", "''") & "'"

            Dim DB As New Database.DbExecute
            DB.Execute(strSQL)
            If DB.GetError <> "" Then
                MessageBox.Show(DB.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Function
            End If
            Delete_915 = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Function

#End Region

#Region " Button for Delete Record "
    ''' <summary>
    ''' Asks for confirmation and then soft-deletes the current authority. Type 4 records are
    ''' refused outright. The prompt counts the linked authorities, bibliographic records and
    ''' articles from the three link grids. A grid with no rows adds no text and instead disables
    ''' its control button.
    ''' </summary>
    Private Sub btnDeleteRecord_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeleteRecord.Click
        Select Case AuthorityTypeID
            Case "4"
                MessageBox.Show(Alert_Not_Allow_Delete_Subdv, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            Case Else

        End Select

        Dim strSay As String = ""

        ' Thai text is joined without a space before the localized pieces, and English text with
        ' one.
        If Word_Lang = "th" Then
            strSay = Alert_Delete_Rec1 & tscType.Text & " " & Alert_Delete_Rec2
        Else
            strSay = Alert_Delete_Rec1 & " " & tscType.Text & " " & Alert_Delete_Rec2
        End If

        ' For English, a count of two or more adds an s to Alert_Delete_Rec4. The separator after
        ' each clause varies by grid and count, and the trailing-comma step below tidies the end.
        If dgvLinkAuth.Rows.Count = 0 Then
            btnAuthControl.Enabled = False
        ElseIf dgvLinkAuth.Rows.Count = 1 Then
            If Word_Lang = "th" Then
                strSay = strSay & Alert_Delete_Rec3 & " " & dgvLinkAuth.Rows.Count.ToString & " " & Alert_Delete_Rec4 & ", "
            Else
                strSay = strSay & " " & Alert_Delete_Rec3 & " " & dgvLinkAuth.Rows.Count.ToString & " " & Alert_Delete_Rec4 & ", "
            End If
        Else
            If Word_Lang = "th" Then
                strSay = strSay & Alert_Delete_Rec3 & " " & dgvLinkAuth.Rows.Count.ToString & " " & Alert_Delete_Rec4 & ", "
            Else
                strSay = strSay & " " & Alert_Delete_Rec3 & " " & dgvLinkAuth.Rows.Count.ToString & " " & Alert_Delete_Rec4 & "s "
            End If
        End If

        If dgvLinkBIB.Rows.Count = 0 Then
            btnBibControl.Enabled = False
        ElseIf dgvLinkBIB.Rows.Count = 1 Then
            If Word_Lang = "th" Then
                strSay = strSay & Alert_Delete_Rec5 & " " & dgvLinkBIB.Rows.Count.ToString & " " & Alert_Delete_Rec4 & ", "
            Else
                strSay = strSay & " " & Alert_Delete_Rec5 & " " & dgvLinkBIB.Rows.Count.ToString & " " & Alert_Delete_Rec4 & ", "
            End If
        Else
            If Word_Lang = "th" Then
                strSay = strSay & " " & Alert_Delete_Rec5 & " " & dgvLinkBIB.Rows.Count.ToString & " " & Alert_Delete_Rec4 & ", "
            Else
                strSay = strSay & " " & Alert_Delete_Rec5 & " " & dgvLinkBIB.Rows.Count.ToString & " " & Alert_Delete_Rec4 & "s, "
            End If
        End If

        If dgvLinkArticle.Rows.Count = 0 Then
            btnArticleControl.Enabled = False
        ElseIf dgvLinkArticle.Rows.Count = 1 Then
            strSay = strSay & " " & Alert_Delete_Rec6 & " " & dgvLinkArticle.Rows.Count.ToString & " " & Alert_Delete_Rec4 & ". "
        Else
            If Word_Lang = "th" Then
                strSay = strSay & " " & Alert_Delete_Rec6 & " " & dgvLinkArticle.Rows.Count.ToString & " " & Alert_Delete_Rec4 & " "
            Else
                strSay = strSay & " " & Alert_Delete_Rec6 & " " & dgvLinkArticle.Rows.Count.ToString & " " & Alert_Delete_Rec4 & "s. "
            End If
        End If


        ' When the prompt's last non-space character is a comma, the text is trimmed and that
        ' comma becomes a period. For example, an English prompt with one bib link and no articles
        ' ends in a comma, which turns into a period before Alert_Delete_Rec7 is added.
        If Trim(strSay.Substring(Trim(strSay).Length - 1).ToString) = "," Then
            strSay = Trim(strSay)
            strSay = strSay.Substring(0, strSay.Length - 1).ToString & "."
        End If

        strSay = strSay & " " & Alert_Delete_Rec7
        Dim sgResult As DialogResult = MessageBox.Show(strSay, "", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        Select Case sgResult
            Case Windows.Forms.DialogResult.Yes
                ' A history entry is opened before any change and closed with UpdateAuthHistory
                ' after all five statements have run. The code 14 is passed as given.
                Dim histID As String = FCP.HoldAuthHistory(AuthorityID, Member.Users.UserID, "14")

                ' The authority row is kept and only flagged inactive, with its see-also status
                ' cleared as well.
                strSQL = "update LIB_AUTHMAIN"
                strSQL &= " set AUTHSTATUS = '0'"
                strSQL &= " , SEEALSOSTATUS = '0'"
                strSQL &= " where AUTHID = '" & Replace(AuthorityID, "'", "''") & "'"

                Dim DB1 As New Database.DbExecute
                DB1.Execute(strSQL)

                ' Bibliographic and serial tag rows that point at this authority through AUTHLINK
                ' are removed.
                strSQL = "delete from LIB_BIBDIRDF"
                strSQL &= " where AUTHLINK = '" & Replace(AuthorityID, "'", "''") & "'"

                Dim DB2 As New Database.DbExecute
                DB2.Execute(strSQL)

                strSQL = "delete from LIB_SRLJTAGLIST"
                strSQL &= " where AUTHLINK = '" & Replace(AuthorityID, "'", "''") & "'"

                Dim DB3 As New Database.DbExecute
                DB3.Execute(strSQL)

                ' See-also links are removed in both directions: rows owned by this authority and
                ' rows in other authorities that refer to it through REFID.
                strSQL = "delete from LIB_AUTHSEEALSO"
                strSQL &= " where AUTHID = '" & Replace(AuthorityID, "'", "''") & "'"

                Dim DB4 As New Database.DbExecute
                DB4.Execute(strSQL)

                strSQL = "delete from LIB_AUTHSEEALSO"
                strSQL &= " where REFID = '" & Replace(AuthorityID, "'", "''") & "'"

                Dim DB5 As New Database.DbExecute
                DB5.Execute(strSQL)

                FCP.UpdateAuthHistory(histID, "")
                MessageBox.Show(Alert_Delete_Complete, "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                ' After deletion the tabs and the worksheet are locked, and DeletedStatus records
                ' the deletion on the form.
                tcMainControl.Enabled = False
                dgvWorkSheet.Enabled = False

                DeletedStatus = True
        End Select

    End Sub

#End Region


#Region " Button for Worksheet Control "

    ''' <summary>
    ''' Opens AuthFrmAddTag with the tags already on the worksheet and, if it returns OK, appends
    ''' the chosen tag as a new row. Nothing happens until an authority tag has been chosen. The
    ''' dialog's first returned row supplies the tag in column 0, the indicators in columns 1 and 2,
    ''' the content in column 3, and a REPEAT flag.
    ''' </summary>
    Private Sub AddTag()
        If AuthorityTag = "" Then
            MessageBox.Show(Alert_Choose_Type, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        Dim dtAuthTag As New DataTable("Relation")

        dtAuthTag.Columns.Add("TagID", GetType(String))


        For Each row As DataGridViewRow In dgvWorkSheet.Rows
            ' Cells(0) is read as the tag, so the TagID column has to stay first in the grid.
            dtAuthTag.Rows.Add(row.Cells(0).Value.ToString)
        Next

        Dim FnumTag As New AuthFrmAddTag(AuthorityTag, dtAuthTag)
        If FnumTag.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim dtAuthReturn As DataTable = FnumTag.ReturnTag
            Dim NewTagID As String = dtAuthReturn.Rows(0)(0).ToString

            Dim Repeat As String = dtAuthReturn.Rows(0)("REPEAT").ToString

            ' A REPEAT value of 0 rejects a tag that is already on the worksheet. Any other value
            ' allows a duplicate.
            If Repeat = "0" Then
                For Each row As DataGridViewRow In Me.dgvWorkSheet.Rows
                    If row.Cells("TagID").Value.ToString = NewTagID Then
                        MessageBox.Show(Alert_Repeat_Tag, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    End If
                Next
            End If

            ' Blank indicators are stored as #, and spaces in indicators also become #. This
            ' matches worksheet2Marc, which turns # back into a space on export.
            If dtAuthReturn.Rows(0)(1).ToString = "" Then : dtAuthReturn.Rows(0)(1) = "#" : End If
            If dtAuthReturn.Rows(0)(2).ToString = "" Then : dtAuthReturn.Rows(0)(2) = "#" : End If

            ' RealContent starts empty for a newly added tag.
            Me.dgvWorkSheet.Rows.Add(dtAuthReturn.Rows(0)(0).ToString, dtAuthReturn.Rows(0)(1).ToString.Replace(" ", "#").ToString, dtAuthReturn.Rows(0)(2).ToString.Replace(" ", "#").ToString, dtAuthReturn.Rows(0)(3).ToString, "")
        End If

        ' The grid is resorted into tag order and renumbered even when the dialog was cancelled.
        dgvWorkSheet.Sort(New TagCompare(RecordType.marc21))

        Me.Reload_LineNumber()
    End Sub

    ''' <summary>
    ''' Convert_Heading_View is called after the row change, so it runs against the grid with the
    ''' new row in place.
    ''' </summary>
    Private Sub btnInsertTag_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInsertTag.Click
        AddTag()
        Reload_LineNumber()
        Convert_Heading_View()
        Application.DoEvents()
    End Sub


    ''' <summary>
    ''' Removes the selected row, so a row must be selected. The 400 to 499 test is a string
    ''' comparison, which works because tag IDs are three digits: 450 falls inside the range, while
    ''' 500 or 399 do not.
    ''' </summary>
    Private Sub btnRemoveTag_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemoveTag.Click
        Dim current_tag_id As String = dgvWorkSheet.CurrentRow.Cells("TagID").Value.ToString()
        If current_tag_id >= "400" AndAlso current_tag_id <= "499" Then
            ' For those tags, RealContent is taken as the ID of another authority. That
            ' authority's SEESTATUS and SEEID are cleared in the database on this click.
            Dim current_auth_id As String = dgvWorkSheet.CurrentRow.Cells("RealContent").Value.ToString()
            strSQL = "UPDATE LIB_AUTHMAIN SET SEESTATUS = '0', SEEID = '' WHERE AUTHID = '" & Replace(current_auth_id, "'", "''") & "'"
            Dim DB As Database.DbExecute = New Database.DbExecute()
            DB.Execute(strSQL)
        End If

        ' The row's index comes from CurrentRow. The row is removed from the grid only, and line
        ' numbers are reloaded afterwards.
        dgvWorkSheet.Rows.RemoveAt(dgvWorkSheet.CurrentRow.Index)
        Me.Reload_LineNumber()
        Convert_Heading_View()
        dgvWorkSheet.EndEdit()
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' When FCC.Check_Repeat_Tag returns True, duplicates the selected row with all five cells,
    ''' RealContent included. Otherwise it shows a plain English message.
    ''' </summary>
    Private Sub btnRepeatTag_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRepeatTag.Click
        Dim strTagID As String = dgvWorkSheet.CurrentRow.Cells("TagID").Value.ToString

        If FCC.Check_Repeat_Tag(strTagID) = True Then
            Dim strInd1 As String = dgvWorkSheet.CurrentRow.Cells("Indc1").Value.ToString
            Dim strInd2 As String = dgvWorkSheet.CurrentRow.Cells("Indc2").Value.ToString
            Dim strContent As String = dgvWorkSheet.CurrentRow.Cells("Content").Value.ToString
            Dim strRealContent As String = dgvWorkSheet.CurrentRow.Cells("RealContent").Value.ToString
            dgvWorkSheet.Rows.Add(strTagID, strInd1, strInd2, strContent, strRealContent)
            ' Sorting with TagCompare puts the copy into tag order, and then the line numbers are
            ' reloaded.
            dgvWorkSheet.Sort(New TagCompare(RecordType.marc21))
            Me.Reload_LineNumber()
            Convert_Heading_View()
            Application.DoEvents()
        Else
            MessageBox.Show("Current tag doesn't repeat")
        End If
    End Sub


#End Region

#Region " Export Data "
    ''' <summary>
    ''' Check_Export_Status is cleared first, so the completion message appears only if exportMARC
    ''' actually wrote the file. A cancelled dialog leaves it False.
    ''' </summary>
    Private Sub btnExportMARC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExportMARC.Click
        Check_Export_Status = False

        exportMARC(ExportFormat.MARC)
        If Check_Export_Status = True Then
            MessageBox.Show("Export Complete")
        End If
    End Sub

    ''' <summary>
    ''' Each format sets the suggested file name, default extension and filter of dlgSaveFile before
    ''' the dialog is shown.
    ''' </summary>
    Private Sub exportMARC(ByVal format As ExportFormat)
        Select Case format
            Case ExportFormat.MARC
                dlgSaveFile.FileName = "Marc"
                dlgSaveFile.DefaultExt = "mrc"
                dlgSaveFile.Filter = "MARC files|*.mrc"
            Case ExportFormat.MARCXML
                dlgSaveFile.FileName = "Record"
                dlgSaveFile.DefaultExt = "xml"
                dlgSaveFile.Filter = "MARC XML files|*.xml"
            Case ExportFormat.MODS
                dlgSaveFile.FileName = "MODS"
                dlgSaveFile.DefaultExt = "xml"
                dlgSaveFile.Filter = "MODS files|*.xml"
            Case ExportFormat.OAI
                dlgSaveFile.FileName = "OAIDC"
                dlgSaveFile.DefaultExt = "xml"
                dlgSaveFile.Filter = "OAIDC files|*.xml"
            Case ExportFormat.RDF
                dlgSaveFile.FileName = "RDFDC"
                dlgSaveFile.DefaultExt = "xml"
                dlgSaveFile.Filter = "RDFDC files|*.xml"
            Case ExportFormat.SRW
                dlgSaveFile.FileName = "SRWDC"
                dlgSaveFile.DefaultExt = "xml"
                dlgSaveFile.Filter = "SRWDC files|*.xml"
            Case ExportFormat.DTD
                dlgSaveFile.FileName = "DTD"
                dlgSaveFile.DefaultExt = "xml"
                dlgSaveFile.Filter = "DTD files|*.xml"
        End Select

        ' Cancel writes nothing and leaves Check_Export_Status unchanged.
        If dlgSaveFile.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        End If

        ' The record text is built only after a file name has been chosen.
        Dim strData As String = worksheet2Marc(False)

        If format = ExportFormat.MARC Then
            ' UTF-8 is written without a byte-order mark, and nothing follows the record
            ' terminator.
            Dim file As New StreamWriter(dlgSaveFile.FileName, False, New UTF8Encoding(False))
            file.Write(strData)
            file.Close()
            ' The status is set only after the writer has been closed.
            Check_Export_Status = True
            Exit Sub
        Else

        End If
    End Sub


    ''' <summary>
    ''' Builds one ISO 2709 MARC 21 record as a string from the worksheet. Rows are copied into
    ''' Dt_AuthExp and sorted. Each usable field is then appended to a field buffer while its
    ''' directory entry is built from UTF-8 byte counts. Finally, the leader's record length and
    ''' base address are filled in from those totals. The tstLeader text must be at least 17
    ''' characters, since its characters from positions 5 and 17 are copied.
    ''' </summary>
    Private Function worksheet2Marc(ByVal addAuthority As Boolean) As String
        Dt_AuthExp = New DataTable("Dt_AuthExp")
        Dt_AuthExp.Columns.Add("TagID", GetType(String))
        Dt_AuthExp.Columns.Add("Indc1", GetType(String))
        Dt_AuthExp.Columns.Add("Indc2", GetType(String))
        Dt_AuthExp.Columns.Add("Content", GetType(String))

        Dim tag_id As String = ""
        Dim indicator1 As String = ""
        Dim indicator2 As String = ""
        Dim content As String = ""
        Dim leader As String = Me.tstLeader.Text
        Dim marcString As String = ""
        Dim sumBA As Integer
        Dt_AuthExp = New DataTable("Dt_AuthExp")
        Dt_AuthExp.Columns.Add("TagID", GetType(String))
        Dt_AuthExp.Columns.Add("Indc1", GetType(String))
        Dt_AuthExp.Columns.Add("Indc2", GetType(String))
        Dt_AuthExp.Columns.Add("Content", GetType(String))

        For Each dr As DataGridViewRow In dgvWorkSheet.Rows
            Dim drTemp As DataRow = Dt_AuthExp.NewRow
            With drTemp
                .Item("TagID") = dr.Cells("TagID").Value.ToString
                .Item("Indc1") = dr.Cells("Indc1").Value.ToString
                .Item("Indc2") = dr.Cells("Indc2").Value.ToString
                .Item("Content") = dr.Cells("Content").Value.ToString
            End With
            Dt_AuthExp.Rows.Add(drTemp)
        Next

        Dim AuthExpDV As New DataView(Dt_AuthExp)
        ' The sort is by text, so fields come out in three-digit tag order, and repeated tags are
        ' ordered by their content rather than by grid position.
        AuthExpDV.Sort = " TagID ASC, Content ASC"
        Dim AuthExpDT As DataTable = AuthExpDV.ToTable

        Dim total_directory As Integer = 0
        Dim Directory As StringBuilder = New StringBuilder
        Dim fields As StringBuilder = New StringBuilder
        Dim bfAddressBuilder As StringBuilder = New StringBuilder

        Dim RecordLength As Integer
        Dim Base_Address As Integer

        For Each krow As DataRow In AuthExpDT.Rows
            ' A row is skipped when its tag is not three characters long, when its content is
            ' empty once Chr(30) is removed, or when that content is a subfield code with at most
            ' one more character, such as a code and letter with no value.
            If krow("TagID").ToString.Length = 3 AndAlso krow("Content").ToString.Replace(Chr(30), "").ToString.Length <> 0 AndAlso Not (krow("Content").ToString.Replace(Chr(30), "").ToString.StartsWith(SubfieldCode) AndAlso krow("Content").ToString.Replace(Chr(30), "").ToString.Length < 3) Then
                Try
                    tag_id = krow("TagID").ToString
                    Select Case tag_id
                        ' This range is a string comparison. Tags 001 to 009 are control fields,
                        ' written without indicators and with their subfield codes left as they
                        ' are.
                        Case "001" To "009"
                            content = krow("Content").ToString.Replace(Chr(30), "").ToString
                            fields.Append(content) : fields.Append(Chr(30))
                            ' Lengths and offsets are UTF-8 byte counts of the whole buffer so
                            ' far, so a multi-byte character counts as two or more. Each entry is
                            ' the tag, a four-digit length and a five-digit start: 12 characters
                            ' in all.
                            sumBA = Encoding.UTF8.GetByteCount(fields.ToString)
                            bfAddressBuilder.Append(tag_id & Format(sumBA - total_directory, "0000") & Format(total_directory, "00000"))
                            total_directory = sumBA
                        Case Else
                            ' Data fields get their indicators with # turned back into a space,
                            ' and SubfieldCode replaced by the MARC subfield delimiter Chr(31),
                            ' followed by the field terminator Chr(30).
                            indicator1 = krow("Indc1").ToString.Replace("#", " ")
                            indicator2 = krow("Indc2").ToString.Replace("#", " ")
                            content = krow("Content").ToString.Replace(SubfieldCode, Chr(31))
                            fields.Append(indicator1) : fields.Append(indicator2) : fields.Append(content) : fields.Append(Chr(30))
                            sumBA = Encoding.UTF8.GetByteCount(fields.ToString)
                            bfAddressBuilder.Append(tag_id & Format(sumBA - total_directory, "0000") & Format(total_directory, "00000"))
                            total_directory = sumBA
                    End Select
                Catch ex As Exception

                End Try
            End If
        Next
        ' The directory ends with its own field terminator, and that terminator counts toward the
        ' base address.
        bfAddressBuilder.Append(Chr(30))

        ' The base address is the 24-character leader plus the directory, and the record length
        ' adds the field bytes and the final Chr(29). Example: a 001 of abc and a 100 with
        ' indicators 1 and # and subfield a War take 4 and 8 bytes. Their entries are 001000400000
        ' and 100000800004, the directory is 25 characters, the base address is 49 and the record
        ' length is 62.
        Base_Address = 24 + bfAddressBuilder.Length
        RecordLength = Base_Address + sumBA + 1
        ' Positions 0 to 4 become the record length and positions 12 to 16 the base address, 00062
        ' and 00049 in the example. Positions 5 to 11 and everything from 17 on are copied from
        ' tstLeader.
        leader = Format(RecordLength, "00000") & leader.Substring(5, 7) & Format(Base_Address, "00000") & leader.Substring(17)

        Directory.Append(leader)
        Directory.Append(bfAddressBuilder.ToString())
        Directory.Append(fields.ToString())
        ' Chr(29) is the record terminator that closes the record.
        Directory.Append(Chr(29))
        marcString = marcString & Directory.ToString

        Return marcString.ToString()

    End Function
#End Region

#Region "Organize Screen"

    ''' <summary>
    ''' Enables or disables the action buttons from AuthorityMode, AuthorityTypeID,
    ''' AuthorityMHStatus and the link grids. A new record gets every link, view and delete button
    ''' disabled, with LCSH usable only for types 2 and 4, and the second panel of SplitMain
    ''' collapsed.
    ''' </summary>
    Private Sub OrganizeScreen()
        Select Case AuthorityMode
            Case "new"
                btnAuthControl.Enabled = False
                btnBibControl.Enabled = False
                btnArticleControl.Enabled = False
                btnLinkLang.Enabled = False
                btnViewOPAC.Enabled = False
                btnDeleteRecord.Enabled = False

                Select Case AuthorityTypeID
                    Case "1"
                        btnLCSH.Enabled = False
                    Case "2"
                        btnLCSH.Enabled = True
                    Case "3"
                        btnLCSH.Enabled = False
                    Case "4"
                        btnLCSH.Enabled = True
                    Case Else

                End Select


                SplitMain.Panel2Collapsed = True
                Application.DoEvents()

            ' For an existing record, types 1 to 3 enable authority control only when
            ' AuthorityMHStatus is 1. Type 4 always enables it, but enables bib and article
            ' control only when their grids have rows. btnLinkLang is set only for types 2 and 4,
            ' so for other types it keeps its current state.
            Case Else
                btnDeleteRecord.Enabled = True
                Select Case AuthorityTypeID
                    Case "1"
                        If AuthorityMHStatus = "1" Then
                            btnAuthControl.Enabled = True
                        Else
                            btnAuthControl.Enabled = False
                        End If
                        btnBibControl.Enabled = True
                        btnArticleControl.Enabled = True
                        btnViewOPAC.Enabled = True
                        btnLCSH.Enabled = False
                    Case "2"
                        If AuthorityMHStatus = "1" Then
                            btnAuthControl.Enabled = True
                        Else
                            btnAuthControl.Enabled = False
                        End If
                        btnBibControl.Enabled = True
                        btnArticleControl.Enabled = True
                        btnLinkLang.Enabled = True
                        btnViewOPAC.Enabled = True
                        btnLCSH.Enabled = True

                    Case "3"
                        If AuthorityMHStatus = "1" Then
                            btnAuthControl.Enabled = True
                        Else
                            btnAuthControl.Enabled = False
                        End If
                        btnBibControl.Enabled = True
                        btnArticleControl.Enabled = True
                        btnViewOPAC.Enabled = True
                        btnLCSH.Enabled = False
                    Case "4"
                        btnAuthControl.Enabled = True
                        If dgvLinkBIB.Rows.Count > 0 Then
                            btnBibControl.Enabled = True
                        Else
                            btnBibControl.Enabled = False
                        End If

                        If dgvLinkArticle.Rows.Count > 0 Then
                            btnArticleControl.Enabled = True
                        Else
                            btnArticleControl.Enabled = False
                        End If
                        btnLinkLang.Enabled = True
                        btnViewOPAC.Enabled = True
                        btnLCSH.Enabled = True
                    Case Else

                End Select

        End Select
    End Sub
#End Region

    ''' <summary>
    ''' Gathers the worksheet's 915 rows into a table for AuthFrmMangeLinkLang. On OK, every 915 row
    ''' is replaced with the link strings the dialog returns. Here subfield 0 is read as the link ID
    ''' and subfield 2 as the short language value. FCCV.ConvertToAuthHeading builds the heading
    ''' from the remaining subfields.
    ''' </summary>
    Private Sub btnLinkLang_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLinkLang.Click
        Dim dt As New DataTable("DT_LinkLang")
        dt.Columns.Add("LangName", GetType(String))
        dt.Columns.Add("LangCode", GetType(String))
        dt.Columns.Add("AuthID", GetType(String))
        dt.Columns.Add("AuthHeading", GetType(String))
        dt.Columns.Add("AuthCatalog", GetType(String))

        For Each row As DataGridViewRow In dgvWorkSheet.Rows
            Select Case row.Cells("TagID").Value.ToString
                Case "915"
                    Dim arrData() As String = {}
                    Dim LangShort As String = ""
                    Dim LangCode As String = ""
                    Dim LinkID As String = ""
                    Dim SbFt As String = ""
                    Dim AuthHeading As String = ""

                    arrData = row.Cells("Content").Value.ToString.Split(SubfieldCode)
                    For SbF As Integer = 1 To arrData.Length - 1
                        If arrData(SbF) = "" Then Continue For
                        Select Case arrData(SbF).Substring(0, 1).ToString
                            Case "0"
                                LinkID = arrData(SbF).Substring(1).ToString
                            Case "1"
                                LangCode = arrData(SbF).Substring(1).ToString
                            Case "2"
                                LangShort = arrData(SbF).Substring(1).ToString
                            Case Else
                                ' Unlike LinkLanguage, other subfields keep their SubfieldCode and
                                ' code letter, so SbFt stays in worksheet subfield form.
                                SbFt = SbFt & SubfieldCode & arrData(SbF).ToString
                        End Select
                    Next

                    AuthHeading = FCCV.ConvertToAuthHeading(SbFt, AuthorityTypeID, AuthorityTag)
                    ' Following the column order, LangShort goes to LangName, LinkID to AuthID,
                    ' and the raw subfields to AuthCatalog.
                    dt.Rows.Add(LangShort, LangCode, LinkID, AuthHeading, SbFt)
            End Select
        Next

        Dim FnumTag As New AuthFrmMangeLinkLang(AuthorityID, AuthorityTypeID, tscType.Text, AuthorityTag, tscTag.Text, AuthorityHeading, AuthorityMainContent, AuthorityLang, tscLanguage.Text, dt)
        If FnumTag.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim dt_linklangs As DataTable = FnumTag.GetData

            ' Rows are removed from the last index down, so removing one does not shift the
            ' indexes still to be visited. Cells(0) is read as the tag.
            For i As Integer = dgvWorkSheet.Rows.Count - 1 To 0 Step -1
                Dim tag_id As String = dgvWorkSheet.Rows(i).Cells(0).Value.ToString
                Select Case tag_id
                    Case "915"
                        dgvWorkSheet.Rows.RemoveAt(i)
                End Select
            Next

            For Each drow As DataRow In dt_linklangs.Rows
                ' Each returned LinkLang string becomes a new 915 row with # indicators and an
                ' empty RealContent. No resort follows, only a reload of the line numbers.
                dgvWorkSheet.Rows.Add("915", "#", "#", drow("LinkLang").ToString(), "")
            Next
            Application.DoEvents()
            Reload_LineNumber()
        End If
    End Sub

    ''' <summary>
    ''' Opens AuthFrmBibliographicControl in bib mode for this authority. Nothing further here uses
    ''' the dialog result.
    ''' </summary>
    Private Sub btnBibControl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBibControl.Click
        Dim FmLinkBiblio As New AuthFrmBibliographicControl("bib", AuthorityID, AuthorityTypeID)
        If FmLinkBiblio.ShowDialog() = Windows.Forms.DialogResult.OK Then
        End If

    End Sub

End Class
