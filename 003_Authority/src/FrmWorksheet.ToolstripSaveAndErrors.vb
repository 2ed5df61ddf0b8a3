' Saves an authority record from the worksheet grid and summarises the validation error list for
' the same form. The save handler checks the form's guard flags, then branches on AuthorityMode.
' In "edit" mode it rebuilds the accessory and see-also rows from the grid, updates the main row
' and, when the catalog view text changed, pushes the new text to linked records. In "new" mode it
' creates the authority, stores its grid rows and switches the form to "edit" so the next save
' takes the rebuild path. RefreshError expands the coded error text in dgvErrorList and sets the
' counts on the error toolbar buttons.
Imports BelsaVik.Database
Imports BelsaVik.Member
Imports BelsaVik.Dialog

Partial Public Class FrmWorksheet
    Inherits BelsaVik._inheritForm

#Region " Toolstrip Button "

    Private Sub tbBtSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Pending UI messages are handled and the grid's open edit is committed first, so the
        ' value in a cell still being typed is read by the loops below.
        System.Windows.Forms.Application.DoEvents()
        dgvWorkSheet.EndEdit()

        ' For a deleted record nothing is written, but the user still sees the completion message.
        If DeletedStatus Then
            MessageBox.Show(Alert_Save_Complete, "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        If AuthorityTag = "" Then
            MessageBox.Show(Alert_Choose_Type, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        ' CheckError and Break_Save can each stop the save before any SQL runs; no table has been
        ' touched at this point.
        If CheckError() Then Exit Sub
        If Break_Save Then Exit Sub

        ' check_SubdivisionLoad becomes True once any 5xx row is saved and drives SEEALSOSTATUS;
        ' check_SeeAlso becomes True once any 4xx row is saved and drives SEESTATUS.
        Dim check_SubdivisionLoad As Boolean = False
        Dim check_SeeAlso As Boolean = False

        Select Case AuthorityMode
            Case "edit"
                ' History is opened before the deletes below and closed with UpdateAuthHistory
                ' only at the end of this branch.
                Dim HistoryID As String = FCP.HoldAuthHistory(AuthorityID, Users.UserID, "7") '---- เก็บ History ---
                ' All accessory and see-also rows of this authority are deleted and then rebuilt
                ' from the grid, so the grid alone defines their final content and order.
                strSQL = "delete from LIB_AUTHACCESSORY"
                strSQL &= " where authid = '" & EscapeSqlText(AuthorityID) & "'"
                Dim work As New DbExecute
                work.Execute(strSQL)

                strSQL = "delete from LIB_AUTHSEEALSO"
                strSQL &= " where authid = '" & EscapeSqlText(AuthorityID) & "'"
                work = New DbExecute
                work.Execute(strSQL)
                Dim SeeAlsoStatus As String

                For Each row As DataGridViewRow In dgvWorkSheet.Rows
                    ' The Case ranges compare tag text by character order, so "450" falls in "400"
                    ' To "499". Tags 100-199 are skipped here because the heading is written to
                    ' LIB_AUTHMAIN below.
                    Select Case row.Cells("TagID").Value.ToString
                        Case "100" To "199"
                        Case "400" To "499"
                            ' For a 4xx row, RealContent holds the id of another authority, and
                            ' that record's seeid is pointed at this one.
                            strSQL = "update lib_authmain"
                            strSQL &= " set seeid = '" & EscapeSqlText(AuthorityID) & "'"
                            strSQL &= " where authid = '" & EscapeSqlText(row.Cells("RealContent").Value.ToString) & "'"
                            work = New DbExecute
                            work.Execute(strSQL)
                            check_SeeAlso = True
                        Case "500" To "599"
                            Dim RefSymbol As String = "RT"
                            ' GetSeeAlsoSymbol replaces the "RT" default, which is why the reverse
                            ' mapping below can expect "BT" or "NT".
                            RefSymbol = FCCV.GetSeeAlsoSymbol(row.Cells("Content").Value.ToString)
                            strSQL = "insert into LIB_AUTHSEEALSO(AUTHID,REFID, REFTAG, REFINDC1, REFINDC2, REFCONTENT, LINENUM, REFSYMBOL)"
                            strSQL &= " values('" & EscapeSqlText(AuthorityID) & "',"
                            strSQL &= " '" & EscapeSqlText(row.Cells("RealContent").Value.ToString) & "',"
                            ' REFTAG is always "5" plus the tag's remaining characters, so "550"
                            ' is stored as "550" whatever its first digit.
                            strSQL &= " '5" & EscapeSqlText(row.Cells("TagID").Value.ToString.Substring(1).ToString) & "',"
                            strSQL &= " '" & EscapeSqlText(row.Cells("Indc1").Value.ToString) & "',"
                            strSQL &= " '" & EscapeSqlText(row.Cells("Indc2").Value.ToString) & "',"
                            strSQL &= " '" & EscapeSqlText(row.Cells("Content").Value.ToString) & "',"
                            strSQL &= " '" & EscapeSqlText(row.Cells("LineNumber").Value.ToString) & "',"
                            strSQL &= " '" & EscapeSqlText(RefSymbol) & "')"

                            work = New DbExecute
                            work.Execute(strSQL)

                            check_SubdivisionLoad = True
                            Dim refSymbol_Mini As String = "RT"
                            Dim refContent_Mini As String = ""
                            ' The reciprocal row on the other authority gets the opposite
                            ' relation: BT becomes NT with subfield "wh", NT becomes BT with
                            ' subfield "wg", and any other symbol stays RT with no prefix added.
                            Select Case RefSymbol
                                Case "BT"
                                    refSymbol_Mini = "NT"
                                    refContent_Mini = SubfieldCode & "wh"
                                Case "NT"
                                    refSymbol_Mini = "BT"
                                    refContent_Mini = SubfieldCode & "wg"
                            End Select

                            ' Any earlier reciprocal row from the other authority back to this one
                            ' is removed first, so repeated saves don't pile up duplicates.
                            strSQL = "delete from LIB_AUTHSEEALSO"
                            strSQL &= " where AUTHID = '" & EscapeSqlText(row.Cells("RealContent").Value.ToString) & "'"
                            strSQL &= " and REFID = '" & EscapeSqlText(AuthorityID) & "'"

                            work = New DbExecute
                            work.Execute(strSQL)

                            Dim RankNumber As Integer = 0

                            strSQL = "select max(ACCLINENUM) as a from LIB_AUTHACCESSORY"
                            strSQL &= " where AUTHID = '" & EscapeSqlText(row.Cells("RealContent").Value.ToString) & "'"
                            Dim work_rank As New DbExecute
                            RankNumber = CInt(work_rank.GetResult(strSQL)) + 1

                            strSQL = "insert into LIB_AUTHSEEALSO(AUTHID,REFID, REFTAG, REFINDC1, REFINDC2, REFCONTENT, LINENUM, REFSYMBOL)"
                            strSQL &= " values('" & EscapeSqlText(row.Cells("RealContent").Value.ToString) & "',"
                            strSQL &= " '" & EscapeSqlText(AuthorityID) & "',"
                            strSQL &= " '5" & EscapeSqlText(row.Cells("TagID").Value.ToString.Substring(1).ToString) & "',"
                            strSQL &= " ' ',"
                            strSQL &= " ' ',"
                            ' The reciprocal content is the relation subfield prefix followed by
                            ' this authority's main heading content.
                            strSQL &= " '" & EscapeSqlText(refContent_Mini & AuthorityMainContent) & "',"
                            strSQL &= " '" & CStr(RankNumber) & "',"
                            strSQL &= " '" & EscapeSqlText(refSymbol_Mini) & "')"

                            work = New DbExecute
                            work.Execute(strSQL)

                            ' The other authority is marked as having see-also references, so its
                            ' own SEEALSOSTATUS matches the row just added.
                            strSQL = "update LIB_AUTHMAIN "
                            strSQL &= " set SEEALSOSTATUS = '1'"
                            strSQL &= " where AUTHID = '" & EscapeSqlText(row.Cells("RealContent").Value.ToString) & "'"

                            work = New DbExecute
                            work.Execute(strSQL)

                        Case Else
                            ' Every other tag, including control fields, goes to LIB_AUTHACCESSORY
                            ' as entered in the grid.
                            strSQL = "insert into LIB_AUTHACCESSORY(ACCTAG, ACCINDC1, ACCINDC2, ACCCONTENT, ACCLINENUM, AUTHID)"
                            strSQL &= " values ('" & EscapeSqlText(row.Cells("TagID").Value.ToString) & "', "
                            strSQL &= " '" & EscapeSqlText(row.Cells("Indc1").Value.ToString) & "', "
                            strSQL &= " '" & EscapeSqlText(row.Cells("Indc2").Value.ToString) & "', "
                            strSQL &= " '" & EscapeSqlText(row.Cells("Content").Value.ToString) & "', "
                            strSQL &= " '" & EscapeSqlText(row.Cells("LineNumber").Value.ToString) & "', "
                            strSQL &= " '" & EscapeSqlText(AuthorityID) & "')"

                            work = New DbExecute
                            work.Execute(strSQL)
                    End Select
                Next

                SeeAlsoStatus = "0"
                If check_SubdivisionLoad Then SeeAlsoStatus = "1"

                ' genLeader must run before the UPDATE is built, because the leader text is read
                ' from tstLeader right after.
                genLeader()

                ' Type "4" stores the main content as its index view unchanged. Other types derive
                ' the index with Get_View_Index, and that value is also what
                ' Insert_Subdivision_Control receives for type "2".
                If AuthorityTypeID = "4" Then
                    strSQL = "update LIB_AUTHMAIN"
                    strSQL &= " set authviewopac = '" & EscapeSqlText(AuthorityHeading) & "'"
                    strSQL &= " , authviewcatalog = '" & EscapeSqlText(AuthorityMainContent) & "'"
                    strSQL &= " , authviewindex = '" & EscapeSqlText(AuthorityMainContent) & "'"
                    strSQL &= " , authlang = '" & EscapeSqlText(AuthorityLang) & "'"
                    strSQL &= " , leader = '" & EscapeSqlText(CType(tstLeader, ToolStripTextBox).Text) & "'"
                    strSQL &= " , seealsostatus = '" & SeeAlsoStatus & "'"
                    ' Saving always sets authstatus to '2'. seestatus is set to '2' only when a
                    ' 4xx row was saved in this pass and is otherwise left as it was.
                    strSQL &= " , authstatus = '2' "
                    If check_SeeAlso Then
                        strSQL &= " , seestatus = '2'"
                    End If
                    strSQL &= " where authid = '" & EscapeSqlText(AuthorityID) & "'"
                Else
                    AuthorityIndex = FCGAR.Get_View_Index(AuthorityMainContent)

                    strSQL = "update LIB_AUTHMAIN"
                    strSQL &= " set authviewopac = '" & EscapeSqlText(AuthorityHeading) & "'"
                    strSQL &= " , authviewcatalog = '" & EscapeSqlText(AuthorityMainContent) & "'"
                    strSQL &= " , authviewindex = '" & EscapeSqlText(AuthorityIndex) & "'"
                    strSQL &= " , authlang = '" & EscapeSqlText(AuthorityLang) & "'"
                    strSQL &= " , leader = '" & EscapeSqlText(CType(tstLeader, ToolStripTextBox).Text) & "'"
                    strSQL &= " , seealsostatus = '" & SeeAlsoStatus & "'"
                    strSQL &= " , authstatus = '2' "
                    If check_SeeAlso Then
                        strSQL &= " , seestatus = '2'"
                    End If
                    strSQL &= " where authid = '" & EscapeSqlText(AuthorityID) & "'"
                End If

                work = New DbExecute
                work.Execute(strSQL)

                If AuthorityTypeID = "2" Then
                    FCGAR.Insert_Subdivision_Control(AuthorityIndex, AuthorityID)
                End If

                ' Linked records are rewritten only when the catalog view text changed during this
                ' edit.
                If ViewCatalogBefore <> ViewCatalogAfter Then
                    If AuthorityTypeID = "4" Then
                        'แยกกลุ่ม Subdivision

                        Dim sepStr() As String = {}
                        Dim temp_ViewCatalog As String = ""
                        Dim temp_ViewOPAC As String = ""
                        For Each row As DataGridViewRow In dgvLinkAuth.Rows
                            temp_ViewCatalog = ""
                            ' Splitting on SubfieldCode leaves any text before the first code in
                            ' element 0, and the loop starts at 1, so that text is dropped. Each
                            ' later segment gets its code back, and a segment equal to
                            ' ViewCatalogBefore is replaced by ViewCatalogAfter. For example,
                            ' segments "aX" and "yB", with Before set to the code plus "yB",
                            ' rebuild as the code plus "aX" followed by After.
                            sepStr = row.Cells("LinkAuthCatalog").Value.ToString.Split(SubfieldCode)
                            For i As Integer = 1 To sepStr.Length - 1
                                If SubfieldCode & sepStr(i).ToString = ViewCatalogBefore Then
                                    temp_ViewCatalog &= ViewCatalogAfter
                                Else
                                    temp_ViewCatalog &= SubfieldCode & sepStr(i).ToString
                                End If
                            Next
                            ' The OPAC view of the linked authority is regenerated from the
                            ' rebuilt catalog text with that row's link tag.
                            temp_ViewOPAC = FCCV.ConvertToAuthHeading(temp_ViewCatalog, "2", row.Cells("LinkAuthTag").Value.ToString)

                            strSQL = "update LIB_AUTHMAIN"
                            strSQL &= " set authviewopac = '" & EscapeSqlText(temp_ViewOPAC) & "'"
                            strSQL &= " , authviewcatalog = '" & EscapeSqlText(temp_ViewCatalog) & "'"
                            strSQL &= " where authid = '" & EscapeSqlText(row.Cells("LinkAuthID").Value.ToString) & "'"
                            work = New DbExecute
                            work.Execute(strSQL)

                            ' Only the accessory row whose tag matches the link tag is updated, so
                            ' other fields of the linked authority keep their content.
                            strSQL = "update LIB_AUTHACCESSORY "
                            strSQL &= " set ACCCONTENT = '" & EscapeSqlText(temp_ViewCatalog) & "'"
                            strSQL &= " where AUTHID = '" & EscapeSqlText(row.Cells("LinkAuthID").Value.ToString) & "'"
                            strSQL &= " and ACCTAG = '" & EscapeSqlText(row.Cells("LinkAuthTag").Value.ToString) & "'"

                            work = New DbExecute
                            work.Execute(strSQL)

                            strSQL = "update LIB_BIBDIRDF "
                            ' Bibliographic and serial tag rows store the subfield string in ISO
                            ' 2709 form: each SubfieldCode becomes unit separator 31 and the field
                            ' ends with record separator 30.
                            strSQL &= " set subfield = '" & EscapeSqlText(temp_ViewCatalog.Replace(SubfieldCode, ChrW(31))) & ChrW(30) & "' "
                            strSQL &= " where authlink = '" & EscapeSqlText(row.Cells("LinkAuthID").Value.ToString) & "'"

                            work = New DbExecute
                            work.Execute(strSQL)

                            strSQL = "update LIB_SRLJTAGLIST "
                            strSQL &= " set subfield = '" & EscapeSqlText(temp_ViewCatalog.Replace(SubfieldCode, ChrW(31))) & ChrW(30) & "' "
                            strSQL &= " where authlink = '" & EscapeSqlText(row.Cells("LinkAuthID").Value.ToString) & "'"

                            work = New DbExecute
                            work.Execute(strSQL)
                        Next
                        ' The subdivision grid is reloaded so it shows the rewritten headings.
                        LoadSubdivision(AuthorityID, "edit")
                    Else
                        ' For types other than "4", only rows linked directly to this authority
                        ' are rewritten, and then both link grids are reloaded.
                        strSQL = "update LIB_BIBDIRDF "
                        strSQL &= " set subfield = '" & EscapeSqlText(ViewCatalogAfter.Replace(SubfieldCode, ChrW(31))) & ChrW(30) & "' "
                        strSQL &= " where authlink = '" & EscapeSqlText(AuthorityID) & "'"

                        work = New DbExecute
                        work.Execute(strSQL)

                        strSQL = "update LIB_SRLJTAGLIST "
                        strSQL &= " set subfield = '" & EscapeSqlText(ViewCatalogAfter.Replace(SubfieldCode, ChrW(31))) & ChrW(30) & "' "
                        strSQL &= " where authlink = '" & EscapeSqlText(AuthorityID) & "'"

                        work = New DbExecute
                        work.Execute(strSQL)

                        LoadLinkBib(AuthorityID)
                        LoadLinkArticle(AuthorityID)
                    End If
                    ' Before takes After's value and After is cleared, so the next save rewrites
                    ' linked records only after a further change.
                    ViewCatalogBefore = ViewCatalogAfter
                    ViewCatalogAfter = ""
                End If
                AuthorityStatus = "2"
                FCP.UpdateAuthHistory(HistoryID, "") '----Update History---

            Case "new"
                ' Generate_Authority creates the main row and returns the new id. AuthorityID must
                ' be assigned before the history call and the inserts below, because they all key
                ' on it.
                Dim TempAuthID As String = FCGAR.Generate_Authority(AuthorityTypeID, AuthorityTag, AuthorityIndc1, AuthorityIndc2, AuthorityMainContent, "0", CType(tstLeader, ToolStripTextBox).Text, Authority_008, True, "2")
                AuthorityID = TempAuthID
                AuthorityStatus = "2"
                Dim HistoryID As String = FCP.HoldAuthHistory(AuthorityID, Users.UserID, "4") '---- เก็บ History ---

                For Each row As DataGridViewRow In dgvWorkSheet.Rows
                    Select Case row.Cells("TagID").Value.ToString
                        Case "001"
                            ' The 001 control field gets the generated id written into the grid
                            ' before it is stored, so the grid shows the real id.
                            row.Cells("Content").Value = TempAuthID
                            strSQL = "insert into LIB_AUTHACCESSORY(ACCTAG, ACCINDC1, ACCINDC2, ACCCONTENT, ACCLINENUM, AUTHID)"
                            strSQL &= " values ('" & EscapeSqlText(row.Cells("TagID").Value.ToString) & "', "
                            strSQL &= " '" & EscapeSqlText(row.Cells("Indc1").Value.ToString) & "', "
                            strSQL &= " '" & EscapeSqlText(row.Cells("Indc2").Value.ToString) & "', "
                            strSQL &= " '" & EscapeSqlText(row.Cells("Content").Value.ToString) & "', "
                            strSQL &= " '" & EscapeSqlText(row.Cells("LineNumber").Value.ToString) & "', "
                            strSQL &= " '" & EscapeSqlText(TempAuthID) & "')"

                            Dim work As New DbExecute
                            work.Execute(strSQL)
                        ' Tags 002 to 010 go through the same insert as Case Else, but they are
                        ' listed separately so they don't fall into a later range.
                        Case "002" To "010"

                            strSQL = "insert into LIB_AUTHACCESSORY(ACCTAG, ACCINDC1, ACCINDC2, ACCCONTENT, ACCLINENUM, AUTHID)"
                            strSQL &= " values ('" & EscapeSqlText(row.Cells("TagID").Value.ToString) & "', "
                            strSQL &= " '" & EscapeSqlText(row.Cells("Indc1").Value.ToString) & "', "
                            strSQL &= " '" & EscapeSqlText(row.Cells("Indc2").Value.ToString) & "', "
                            strSQL &= " '" & EscapeSqlText(row.Cells("Content").Value.ToString) & "', "
                            strSQL &= " '" & EscapeSqlText(row.Cells("LineNumber").Value.ToString) & "', "
                            strSQL &= " '" & EscapeSqlText(TempAuthID) & "')"

                            Dim work As New DbExecute
                            work.Execute(strSQL)

                        Case "100" To "199"
                        ' In new mode, 4xx rows link both ways: the referenced record's seeid
                        ' points here, and this record's seeid points to it with seestatus '2'.
                        ' Only tags up to "490" match, and tags "500" To "590" are skipped in this
                        ' mode.
                        Case "400" To "490"
                            strSQL = "update lib_authmain"
                            strSQL &= " set seeid = '" & EscapeSqlText(AuthorityID) & "'"
                            strSQL &= " where authid = '" & EscapeSqlText(row.Cells("RealContent").Value.ToString) & "'"
                            Dim work As New DbExecute
                            work.Execute(strSQL)

                            strSQL = "update lib_authmain"
                            strSQL &= " set seeid = '" & EscapeSqlText(row.Cells("RealContent").Value.ToString) & "'"
                            strSQL &= " , seestatus = '2' "
                            strSQL &= " where authid = '" & EscapeSqlText(AuthorityID) & "'"

                            work = New DbExecute
                            work.Execute(strSQL)
                            check_SeeAlso = True
                        Case "500" To "590"
                        Case Else
                            strSQL = "insert into LIB_AUTHACCESSORY(ACCTAG, ACCINDC1, ACCINDC2, ACCCONTENT, ACCLINENUM, AUTHID)"
                            strSQL &= " values ('" & EscapeSqlText(row.Cells("TagID").Value.ToString) & "', "
                            strSQL &= " '" & EscapeSqlText(row.Cells("Indc1").Value.ToString) & "', "
                            strSQL &= " '" & EscapeSqlText(row.Cells("Indc2").Value.ToString) & "', "
                            strSQL &= " '" & EscapeSqlText(row.Cells("Content").Value.ToString) & "', "
                            strSQL &= " '" & EscapeSqlText(row.Cells("LineNumber").Value.ToString) & "', "
                            strSQL &= " '" & EscapeSqlText(TempAuthID) & "')"

                            Dim work As New DbExecute
                            work.Execute(strSQL)
                    End Select
                Next

                ' Convert_Heading_View runs after all grid rows are stored.
                Convert_Heading_View()

                FCP.UpdateAuthHistory(HistoryID, "") '---- Update History ----
                ' Switching to "edit" makes a second save on this form delete and rebuild rows
                ' instead of generating another authority.
                AuthorityMode = "edit"
        End Select
        ' A mode other than "edit" or "new" writes nothing but still reaches the refresh and the
        ' completion message.
        Refresh()
        MessageBox.Show(Alert_Save_Complete, "", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

#End Region

    ''' <summary>
    ''' Rebuilds the Detail text of each error row and counts warnings and errors for the toolbar
    ''' buttons.
    ''' </summary>
    Public Sub RefreshError()
        Dim ErrorName As String = ""
        Dim ErrorCode() As String = {}
        Dim ErrorType As String = ""
        Dim ErrorCodeTemp As String = ""
        Dim ErrorDetail As String = ""

        Dim AllError_num As Integer = 0
        Dim Warning_num As Integer = 0
        Dim Error_num As Integer = 0

        For Each row As DataGridViewRow In dgvErrorList.Rows
            ErrorName = row.Cells("ErrorCode").Value.ToString
            ' ErrorCode holds parts separated by "%", and the first character of each part gives
            ' its type. Type "1" means the rest is a key for getMessage, and any other type is
            ' appended as literal text. For example, "1E01%2 x" gives getMessage("E01") followed
            ' by " x". Each part needs at least one character for Substring(0, 1).
            ErrorCode = ErrorName.Split("%")
            For i As Integer = 0 To ErrorCode.Length - 1
                ErrorType = ErrorCode(i).Substring(0, 1).ToString
                ErrorCodeTemp = ErrorCode(i).Substring(1).ToString
                If ErrorType = "1" Then
                    ErrorDetail &= getMessage(ErrorCodeTemp)
                Else
                    ErrorDetail &= ErrorCodeTemp
                End If
            Next
            row.Cells("Detail").Value = Trim(ErrorDetail)
            ' The detail buffer is cleared so the next row doesn't carry this row's text.
            ErrorDetail = ""
            ' ErrorStatus "1" counts as a warning, and any other value counts as an error.
            If row.Cells("ErrorStatus").Value.ToString = "1" Then
                Warning_num += 1
            Else
                Error_num += 1
            End If
            AllError_num += 1
        Next
        ' The All button's text changes only when there is at least one row; with zero rows it
        ' keeps its previous text. The Error and Warning buttons are hidden instead when their
        ' count is zero.
        If AllError_num > 0 Then tsbAllError.Text = "All (" & AllError_num.ToString & ")"
        If Error_num > 0 Then
            tsbShowError.Visible = True
            tsbShowError.Text = "Error (" & Error_num.ToString & ")"
        Else
            tsbShowError.Visible = False
        End If
        If Warning_num > 0 Then
            tsbShowWarining.Visible = True
            tsbShowWarining.Text = "Warning (" & Warning_num.ToString & ")"
        Else
            tsbShowWarining.Visible = False
        End If
        ' DoEvents lets the new button texts and visibility paint before the caller continues.
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Each single quote is doubled so a value can sit inside a quoted SQL literal; for example,
    ''' "it's" becomes "it''s". Nothing becomes an empty string, so the concatenations above never
    ''' fail on a missing value.
    ''' </summary>
    Private Shared Function EscapeSqlText(ByVal value As String) As String
        If value Is Nothing Then Return ""
        Return value.Replace("'", "''")
    End Function
End Class
