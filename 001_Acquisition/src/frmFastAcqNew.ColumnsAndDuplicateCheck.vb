' Decides which procurement grid columns are visible for an officer, copies lookup lists from
' acqRecord into the form, checks acquisition records for duplicates and shows a record's history.
' Column visibility and duplicate rules both use slash-delimited token strings such as
' "/Title/Author/", tested with InStr. Duplicates are checked two ways. DuplicateResult runs
' inside a Loading window, passes each checked row to CheckRecord with a policy table and merge
' hashtable it fetches once, and scrolls the grid through Invoke. DeplicateCheck walks every grid
' row, matches each record against other loaded records in dt and, when the record type allows it,
' against the bibliographic database. It writes flags into the grid cells, dt, dgvMessageError and
' CodeDupReport.
Imports BelsaVik
Imports Acquisition.ValueType
Imports Acquisition.ACQ_RECORD
Imports ExcelDataReader
Imports System.Data.OleDb
Imports Acquisition.FunctionFormID


Partial Public Class frmFastAcqNew
    Inherits BelsaVik._inheritForm

#Region " Variable "

#End Region


#Region " SetSHowColumn "
    ''' <summary>
    ''' Loads the officer's saved column list, or uses the default list when there is none, then
    ''' shows or hides each grid column by its token. The Finally block applies visibility even
    ''' after an exception, using whatever ListColumn holds at that point. For example, the default
    ''' list shows ColAcqCode and ColTitle but hides ColCreateDate and ColVendor.
    ''' </summary>
    Private Sub SetSHowColumn(ByVal OfficerID As String)
        Try
            Dim officerNumber As Long
            ' Only an OfficerID that parses as a Long reaches the query, so the SQL is built from
            ' a number. A non-numeric ID skips the database and falls through to the default list.
            If Long.TryParse(OfficerID, officerNumber) Then
                strSQL = String.Format("Select LISTCOLUMN From LIB_ACQSHOWCOL Where OFFICERID = {0}", officerNumber)
                ListColumn = db.GetResult(strSQL)
            Else
                ListColumn = ""
            End If

            ' Both an unparsable ID and an officer with no saved row end up with the default
            ' column list.
            If ListColumn = "" Then
                ListColumn = "/AcqCode/Title/Author/ISN/Quantity/CoverPrice/NetPrice/Unit/Publisher/Expiredate/Note/Year/Edition/"
            End If

        Catch ex As Exception
            ' The message joins "06", formID, Fu_SetSHowColumn and 1 with dots, then appends the
            ' errors text. The column settings in Finally still run afterwards.
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, Fu_SetSHowColumn, 1) & vbCrLf & errors, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally

            ' InStr returns a 1-based position, or 0 when the token is absent. The surrounding
            ' slashes make a token match whole names only, so "/Note/" cannot match inside a
            ' longer name.
            If InStr(ListColumn, "/AcqCode/") > 0 Then
                dgvProcurement.Columns("ColAcqCode").Visible = True
            Else
                dgvProcurement.Columns("ColAcqCode").Visible = False
            End If

            If InStr(ListColumn, "/CreateDate/") > 0 Then
                dgvProcurement.Columns("ColCreateDate").Visible = True
            Else
                dgvProcurement.Columns("ColCreateDate").Visible = False
            End If

            If InStr(ListColumn, "/CreateTime/") > 0 Then
                dgvProcurement.Columns("ColCreateTime").Visible = True
            Else
                dgvProcurement.Columns("ColCreateTime").Visible = False
            End If

            If InStr(ListColumn, "/Title/") > 0 Then
                dgvProcurement.Columns("ColTitle").Visible = True
            Else
                dgvProcurement.Columns("ColTitle").Visible = False
            End If

            If InStr(ListColumn, "/Author/") > 0 Then
                dgvProcurement.Columns("ColAuthor").Visible = True
            Else
                dgvProcurement.Columns("ColAuthor").Visible = False
            End If

            If InStr(ListColumn, "/ISN/") > 0 Then
                dgvProcurement.Columns("ColISN").Visible = True
            Else
                dgvProcurement.Columns("ColISN").Visible = False
            End If

            If InStr(ListColumn, "/Quantity/") > 0 Then
                dgvProcurement.Columns("ColQuantity").Visible = True
            Else
                dgvProcurement.Columns("ColQuantity").Visible = False
            End If

            If InStr(ListColumn, "/CoverPrice/") > 0 Then
                dgvProcurement.Columns("ColCoverPrice").Visible = True
            Else
                dgvProcurement.Columns("ColCoverPrice").Visible = False
            End If

            If InStr(ListColumn, "/NetPrice/") > 0 Then
                dgvProcurement.Columns("ColNetPrice").Visible = True
            Else
                dgvProcurement.Columns("ColNetPrice").Visible = False
            End If

            If InStr(ListColumn, "/Unit/") > 0 Then
                dgvProcurement.Columns("ColUnit").Visible = True
            Else
                dgvProcurement.Columns("ColUnit").Visible = False
            End If

            If InStr(ListColumn, "/Copy/") > 0 Then
                dgvProcurement.Columns("ColCopy").Visible = True
            Else
                dgvProcurement.Columns("ColCopy").Visible = False
            End If

            If InStr(ListColumn, "/Budget/") > 0 Then
                dgvProcurement.Columns("ColBudget").Visible = True
            Else
                dgvProcurement.Columns("ColBudget").Visible = False
            End If

            ' Some tokens differ from the column they control: "/UnitID/" drives ColUnitName,
            ' "/Type/" drives ColRecTypeName and "/UserSugget/" drives ColSuggestionPerson. Saved
            ' lists must use the token spellings, not the column names.
            If InStr(ListColumn, "/UnitID/") > 0 Then
                dgvProcurement.Columns("ColUnitName").Visible = True
            Else
                dgvProcurement.Columns("ColUnitName").Visible = False
            End If

            If InStr(ListColumn, "/Prio/") > 0 Then
                dgvProcurement.Columns("ColPrio").Visible = True
            Else
                dgvProcurement.Columns("ColPrio").Visible = False
            End If

            If InStr(ListColumn, "/Publisher/") > 0 Then
                dgvProcurement.Columns("ColPublisher").Visible = True
            Else
                dgvProcurement.Columns("ColPublisher").Visible = False
            End If

            If InStr(ListColumn, "/Vendor/") > 0 Then
                dgvProcurement.Columns("ColVendor").Visible = True
            Else
                dgvProcurement.Columns("ColVendor").Visible = False
            End If

            If InStr(ListColumn, "/Language/") > 0 Then
                dgvProcurement.Columns("ColLanguage").Visible = True
            Else
                dgvProcurement.Columns("ColLanguage").Visible = False
            End If

            If InStr(ListColumn, "/CreateOfficer/") > 0 Then
                dgvProcurement.Columns("ColCreateOfficer").Visible = True
            Else
                dgvProcurement.Columns("ColCreateOfficer").Visible = False
            End If

            If InStr(ListColumn, "/ONum/") > 0 Then
                dgvProcurement.Columns("ColOnum").Visible = True
            Else
                dgvProcurement.Columns("ColOnum").Visible = False
            End If

            If InStr(ListColumn, "/OEvi/") > 0 Then
                dgvProcurement.Columns("ColOEvi").Visible = True
            Else
                dgvProcurement.Columns("ColOEvi").Visible = False
            End If

            If InStr(ListColumn, "/INum/") > 0 Then
                dgvProcurement.Columns("ColINum").Visible = True
            Else
                dgvProcurement.Columns("ColINum").Visible = False
            End If

            If InStr(ListColumn, "/IEvi/") > 0 Then
                dgvProcurement.Columns("ColIEvi").Visible = True
            Else
                dgvProcurement.Columns("ColIEvi").Visible = False
            End If

            If InStr(ListColumn, "/Expiredate/") > 0 Then
                dgvProcurement.Columns("ColExpiredate").Visible = True
            Else
                dgvProcurement.Columns("ColExpiredate").Visible = False
            End If

            If InStr(ListColumn, "/Note/") > 0 Then
                dgvProcurement.Columns("ColNote").Visible = True
            Else
                dgvProcurement.Columns("ColNote").Visible = False
            End If

            If InStr(ListColumn, "/Type/") > 0 Then
                dgvProcurement.Columns("ColRecTypeName").Visible = True
            Else
                dgvProcurement.Columns("ColRecTypeName").Visible = False
            End If

            If InStr(ListColumn, "/Year/") > 0 Then
                dgvProcurement.Columns("ColYear").Visible = True
            Else
                dgvProcurement.Columns("ColYear").Visible = False
            End If

            If InStr(ListColumn, "/UserSugget/") > 0 Then
                dgvProcurement.Columns("ColSuggestionPerson").Visible = True
            Else
                dgvProcurement.Columns("ColSuggestionPerson").Visible = False
            End If

            If InStr(ListColumn, "/Edition/") > 0 Then
                dgvProcurement.Columns("ColEdition").Visible = True
            Else
                dgvProcurement.Columns("ColEdition").Visible = False
            End If

            If InStr(ListColumn, "/Location/") > 0 Then
                dgvProcurement.Columns("ColLocation").Visible = True
            Else
                dgvProcurement.Columns("ColLocation").Visible = False
            End If

            If InStr(ListColumn, "/Reason/") > 0 Then
                dgvProcurement.Columns("ColReason").Visible = True
            Else
                dgvProcurement.Columns("ColReason").Visible = False
            End If

            If InStr(ListColumn, "/ReSource/") > 0 Then
                dgvProcurement.Columns("ColReSource").Visible = True
            Else
                dgvProcurement.Columns("ColReSource").Visible = False
            End If

            If InStr(ListColumn, "/Process/") > 0 Then
                dgvProcurement.Columns("ColProcess").Visible = True
            Else
                dgvProcurement.Columns("ColProcess").Visible = False
            End If

        End Try
    End Sub
#End Region


#Region " Load ComboBox "
    ''' <summary>
    ''' Copies each lookup list from acqRecord into the form's matching fields, one assignment per
    ''' list.
    ''' </summary>
    Private Sub ComboboxLoading()
        GetComplete = acqRecord.GetComplete
        GetBudget = acqRecord.GetBudget
        GetSetType = acqRecord.GetSetType
        GetLangcode = acqRecord.GetLanguage
        GetCreateOfficer = acqRecord.GetCreateOfficer
        GetLocation = acqRecord.GetLocation
        GetPublisher = acqRecord.GetPublisherFilter
        GetVendor = acqRecord.GetVendorFilter
        GetSuggestionperson = acqRecord.GetSuggestionPersonFilter
    End Sub
#End Region

    ''' <summary>
    ''' Runs the duplicate check only when CheckSelectRecord passes and the user confirms.
    ''' Loading.Show runs DuplicateResult and returns its e.Result. Only when that is True does the
    ''' form show the completion message, set DialogResult to OK and call ErrorWarningClick.
    ''' </summary>
    Private Sub ToolStripButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsDuplicate.Click

        '=== Check Select Record
        If Not CheckSelectRecord() Then Return

        If MessageBox.Show(getMessage("Do you want to Duplicate checked?"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.Yes Then

            If Loading.Show(AddressOf DuplicateResult, "กำลังตรวจซ้ำทรัพยากร...") Then
                MessageBox.Show(getMessage("Duplicate Check Complete"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Me.DialogResult = Windows.Forms.DialogResult.OK
                ErrorWarningClick()
            End If

        End If
    End Sub

    ''' <summary>
    ''' Counts the checked rows first so the progress bar has a total. It then passes each checked
    ''' row to CheckRecord, sharing one TYPEPOLICY table and one MERGEMASTER hashtable fetched
    ''' before the loop, and scrolls the grid to that row. e.Result becomes True only when every
    ''' checked row was processed.
    ''' </summary>
    Public Sub DuplicateResult(sender As Object, e As LoadingEventArgs)
        e.Result = False

        Dim Duplicate As New List(Of String)

        Dim CHECKDupCount As Integer
        For Each row As DataGridViewRow In dgvProcurement.Rows
            ' The checkbox cell is tested by comparing its value's text with "True".
            If row.Cells(ColCheck.Name).Value.ToString() = "True" Then
                CHECKDupCount += 1
            End If
        Next
        e.Window.ProgressStyle = ProgressBarStyle.Blocks
        e.Window.Message = "Duplicate Check 0/" & CHECKDupCount.ToString("#,##0")
        OnResule.TotalRecord = CHECKDupCount

        DoubleBuffer.DoubleBuffered(dgvProcurement, True)

        Dim TYPEPOLICY As DataTable = acqRecord.GetTypePolicy()
        Dim MERGEMASTER As Hashtable = acqRecord.GetMERGEMASTER()

        Dim CTRECORDFIRSTCHECK As Integer = 1
        ' The counter starts at -1, so while a row is checked the display shows the number of rows
        ' already finished. With 4 checked rows it shows 0 to 3 during the loop, and the final
        ' increment makes 4.
        Dim CTRECORDCHECK As Integer = -1

        For Each row As DataGridViewRow In dgvProcurement.Rows
            If row.Cells(ColCheck.Name).Value.ToString() = "True" Then
                ' Cancellation is checked before the counter moves. If the user cancels on the 3rd
                ' of 4 rows, the counter is 1 and the final increment gives 2, so the result is
                ' False.
                If e.Cancel Then Exit For

                CTRECORDCHECK = CTRECORDCHECK + 1
                ' VB "/" is floating-point division and CInt rounds. For example, 1 of 3 rows
                ' gives 33.33, which becomes 33.
                e.Window.Progress = CInt(CTRECORDCHECK / CHECKDupCount * 100)
                e.Window.Message = "Duplicate Check " & CTRECORDCHECK.ToString("#,##0") & "/" & CHECKDupCount.ToString("#,##0")
                Dim TimeRm As TimeSpan = OnResule.TimeRemaining(CTRECORDCHECK)
                ' The estimated remaining time is written to debug output only when its hours,
                ' minutes or seconds are nonzero. Days are not examined.
                If Not (TimeRm.Hours = 0 AndAlso TimeRm.Minutes = 0) OrElse TimeRm.Seconds <> 0 Then
                    Debug.WriteLine(TimeRm)
                End If


                Dim TYPEOFRECORD As String = dgvProcurement.Rows(row.Index).Cells(RecTypeID.Name).Value.ToString()

                Call CheckRecord(TYPEOFRECORD, row.Index, TYPEPOLICY, MERGEMASTER)

                ' Scrolling and selecting change the grid, so when this runs off the UI thread
                ' those calls are marshalled through Invoke.
                If MyBase.InvokeRequired Then
                    Dim method1 As New MethodInvoker(Sub() fristDisplay(row.Index))
                    MyBase.Invoke(method1)
                Else
                    fristDisplay(row.Index)
                End If

            End If
        Next

        CTRECORDCHECK = CTRECORDCHECK + 1

        e.Window.Message = "Duplicate Check " & CTRECORDCHECK.ToString("#,##0") & "/" & CHECKDupCount.ToString("#,##0")

        ' No rows skipped means the counter equals the checked count. Zero checked rows also gives
        ' 0 = 0, which yields True.
        If CTRECORDCHECK = CHECKDupCount Then
            e.Result = True
        Else
            e.Result = False
        End If
    End Sub

    ''' <summary>
    ''' Puts the row at the top of the visible grid and selects it. Refresh repaints immediately, so
    ''' progress shows while the long loop holds the thread.
    ''' </summary>
    Public Sub fristDisplay(index As Integer)
        dgvProcurement.FirstDisplayedScrollingRowIndex = index
        dgvProcurement.Rows(index).Selected = True
        dgvProcurement.Refresh()
    End Sub

    ''' <summary>
    ''' Checks every grid row, not only checked ones, using the type policy. DUPCHECKFIELD chooses
    ''' which of Title, Author and ISN form the match key, and PRECATFLAG decides whether the
    ''' database is searched. Returns True when any warning row was added, and False when there are
    ''' none or an exception occurred.
    ''' </summary>
    Private Function DeplicateCheck() As Boolean
        Dim messageDupDB As String = ""
        Dim messageDupACQ As String = ""

        Dim TypePolicyData As DataTable = acqRecord.GetTypePolicy()
        Dim MasterType As New Hashtable
        Dim MasterPrecat As New Hashtable

        ' Hashtable.Add throws on a repeated key, so a record type listed twice in the policy
        ' table raises an error here. This happens before the Try, so the error reaches the
        ' caller.
        For Each row As DataRow In TypePolicyData.Rows
            MasterType.Add(row("ACQRECTYPEID").ToString, row("DUPCHECKFIELD").ToString)
            MasterPrecat.Add(row("ACQRECTYPEID").ToString, row("PRECATFLAG").ToString)
        Next

        Dim DupCheckField As String = ""
        Dim PreCatField As String = ""
        Dim db As New Database.DbExecute


        Dim sqlPeplicate As String = ""
        Dim sqlPeplicateACQCode As String = ""
        Dim sqlTitleACQ As String = ""

        Dim dv As New DataView
        Dim SaveTitle As String = ""

        Dim CountPeplicate As Integer = 0

        Me.dgvMessageError.Rows.Clear()
        Dim dtDupACQ As ArrayList = New ArrayList
        Dim DupDBFlag As String = ""

        Dim DupDBList As ArrayList = New ArrayList
        Dim DBCODE As ArrayList = New ArrayList
        Dim ACQID As ArrayList = New ArrayList
        Dim FlagDupDBCount As Boolean
        Dim FlagDupACQCount As Boolean
        Dim ACQDupFlagString As String = ""
        Dim DBDupFlagString As String = ""
        Dim DupCheckFlagString As String = ""
        Try
            For Each row As DataGridViewRow In dgvProcurement.Rows

                With _Datasql
                    ' Every row's record type must exist in the policy. A missing key returns
                    ' Nothing, and ToString then throws, which ends the whole check through the
                    ' Catch.
                    DupCheckField = MasterType(row.Cells(RecTypeID.Name).Value.ToString()).ToString()


                    ' A type with no duplicate fields is skipped entirely, leaving that row's
                    ' flags, icons and report entry untouched.
                    If DupCheckField.Length = 0 Then
                        Continue For
                    End If


                    ' Fields not named in the policy are blanked so they drop out of both the
                    ' database search and the match key.
                    If InStr(DupCheckField, "/Title/") > 0 Then
                        .TITLE = row.Cells("ColTitle").Value.ToString()

                    Else
                        .TITLE = ""
                    End If

                    If InStr(DupCheckField, "/Author/") > 0 Then
                        .AUTHOR = row.Cells("ColAuthor").Value.ToString()
                    Else
                        .AUTHOR = ""
                    End If

                    If InStr(DupCheckField, "/ISN/") > 0 Then
                        .ISN = row.Cells("ColISN").Value.ToString()

                    Else
                        .ISN = ""

                    End If

                    .ACQID = CInt(row.Cells(ColACQID.Name).Value)

                    .ACQRECTYPEID = row.Cells(RecTypeID.Name).Value.ToString()

                    ' Makes the row's code cell current and selected so the grid follows the
                    ' check. The selection is cleared again at the end of the iteration.
                    dgvProcurement.CurrentCell = dgvProcurement.Rows(row.Index).Cells(ColAcqCode.Name)
                    dgvProcurement.Rows(row.Index).Cells(ColAcqCode.Name).Selected = True


                    ' Builds the in-batch match key. Title "The Cat", Author "Ann Lee" and ISN ""
                    ' become "the catann lee" after lowering and trimming, then "thecatannlee"
                    ' once spaces are removed. Apostrophes are doubled so the key can sit inside a
                    ' quoted filter literal.
                    sqlTitleACQ = String.Format("{0}{1}{2}", .TITLE, .AUTHOR, .ISN)

                    If sqlTitleACQ.Length <> 0 Then
                        sqlTitleACQ = sqlTitleACQ.ToLower().Trim()
                        sqlTitleACQ = sqlTitleACQ.Replace("'", "''")
                        sqlTitleACQ = sqlTitleACQ.Replace(" ", "")
                    End If

                    PreCatField = MasterPrecat(row.Cells(RecTypeID.Name).Value.ToString()).ToString()

                    ' The database search runs only when PRECATFLAG is exactly "1". Any other
                    ' value marks the row as having no database duplicate.
                    If PreCatField = "1" Then

                        ' The search receives the raw field values and the policy string, not the
                        ' normalized key.
                        DupDBList = acqRecord.Duplicatecheck(.TITLE, .AUTHOR, .ISN, DupCheckField)

                        If DupDBList Is Nothing OrElse DupDBList.Count = 0 Then
                            row.Cells("ColDuplicateFlagDB").Value = "0"
                            FlagDupDBCount = False
                        Else
                            row.Cells("ColDuplicateFlagDB").Value = "1"
                            FlagDupDBCount = True
                        End If
                    Else
                        row.Cells("ColDuplicateFlagDB").Value = "0"
                        FlagDupDBCount = False
                    End If

                    sqlTitleACQ = acqRecord.RepleceForFilter(sqlTitleACQ)
                    ' Matches other records of the same type whose DUPDATA contains the key. For
                    ' example: ACQRECTYPEID = 2 AND ACQRECID <> 15 AND DUPDATA like
                    ' '%thecatannlee%'. The ACQRECID condition keeps a record from matching
                    ' itself.
                    sqlPeplicate = String.Format("ACQRECTYPEID = {0} AND ACQRECID <> {1} AND DUPDATA like '%{2}%' ", row.Cells(RecTypeID.Name).Value, row.Cells(ColACQID.Name).Value, sqlTitleACQ)
                    dv = New DataView(dt, sqlPeplicate, "", DataViewRowState.CurrentRows)

                    ' An empty key would turn the pattern into '%%' and match every row, so an
                    ' empty key counts as no duplicate whatever dv holds.
                    If sqlTitleACQ.Length = 0 OrElse dv.Count = 0 Then
                        row.Cells("ColDuplicateFlagACQ").Value = "0"
                        FlagDupACQCount = False
                    Else
                        For Each iRow As DataRowView In dv
                            DBCODE.Add(iRow.Row("ACQRECCODE").ToString)
                            ACQID.Add(iRow.Row("ACQRECID").ToString)
                        Next
                        row.Cells("ColDuplicateFlagACQ").Value = "1"
                        FlagDupACQCount = True
                    End If

                    ' Copies the row's two flags into the dt row with the same ACQRECID, keeping
                    ' the table in step with the grid.
                    For Each iRow As DataRow In dt.Rows
                        If iRow("ACQRECID").ToString = row.Cells(ColACQID.Name).Value.ToString Then
                            iRow("DupACQFlag") = row.Cells("ColDuplicateFlagACQ").Value.ToString
                            iRow("DupDBFlag") = row.Cells("ColDuplicateFlagDB").Value.ToString
                        End If
                    Next
                    ' The joined strings are reset for every row. DBCODE, ACQID and DupDBList are
                    ' cleared at the end of the row, so nothing carries over between records.
                    ACQDupFlagString = ""
                    DupCheckFlagString = ""
                    DBDupFlagString = ""
                    Dim ArInt As IEnumerator
                    If FlagDupACQCount Then
                        ArInt = DBCODE.GetEnumerator


                        While ArInt.MoveNext
                            ACQDupFlagString += ArInt.Current.ToString & ","
                        End While

                        ArInt = ACQID.GetEnumerator
                        While ArInt.MoveNext
                            DupCheckFlagString += ArInt.Current.ToString & ","
                        End While

                        If ACQDupFlagString.Length <> 0 Then
                            ' Drops the trailing comma left by the join loop, so "A01,A07,"
                            ' becomes "A01,A07".
                            ACQDupFlagString = Mid(ACQDupFlagString, 1, (Len(ACQDupFlagString) - 1))
                            DupCheckFlagString = Mid(DupCheckFlagString, 1, (Len(DupCheckFlagString) - 1))

                            messageDupACQ = String.Format("ซ๊ำ Acquisition Record {0}", ACQDupFlagString)


                            row.Cells(ColDuplicateACQPic.Name).Value = ImgDupWarning

                            ' Each warning row holds the warning image, this record's code, the
                            ' message and the number of matches.
                            dgvMessageError.Rows.Add(ImgWarning, row.Cells(ColAcqCode.Name).Value.ToString, messageDupACQ, dv.Count)
                        End If


                    Else
                        row.Cells(ColDuplicateACQPic.Name).Value = ImgDup

                    End If

                    ' FlagDupDBCount is True only when the database search ran and returned items,
                    ' so DupDBList is populated whenever it is read here.
                    If FlagDupDBCount Then
                        ArInt = DupDBList.GetEnumerator
                        While ArInt.MoveNext
                            DBDupFlagString += ArInt.Current.ToString & ","
                        End While


                        If DBDupFlagString.Length <> 0 Then
                            DBDupFlagString = Mid(DBDupFlagString, 1, (Len(DBDupFlagString) - 1))

                            messageDupDB = String.Format("ซ๊ำ Bibliographic {0}", DBDupFlagString)

                            row.Cells(ColDuplicateDBPic.Name).Value = ImgDupWarning
                            dgvMessageError.Rows.Add(ImgWarning, row.Cells(ColAcqCode.Name).Value.ToString, messageDupDB, DupDBList.Count)


                        End If
                    Else
                        row.Cells(ColDuplicateDBPic.Name).Value = ImgDup

                    End If

                    ' Records this ACQRECID together with the comma lists of matching in-batch
                    ' record IDs and database results. Both lists are empty strings when nothing
                    ' matched.
                    CodeDupReport.Rows.Add(row.Cells(ColACQID.Name).Value.ToString, DupCheckFlagString, DBDupFlagString)


                    dgvProcurement.Rows(row.Index).Cells(ColAcqCode.Name).Selected = False

                    If DupDBList IsNot Nothing Then DupDBList.Clear()
                    DBCODE.Clear()
                    ACQID.Clear()

                End With
            Next
            ' The label shows the total number of warning rows, counting database and in-batch
            ' warnings separately.
            If dgvMessageError.Rows.Count <> 0 Then
                Me.CWorning.Text = String.Format("Worning ({0})", dgvMessageError.Rows.Count)
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

        Return False
    End Function

    ''' <summary>
    ''' Shows or hides the error and warning buttons and their separators together. TSBUp is hidden
    ''' whatever state is passed.
    ''' </summary>
    Public Sub showMessageError(ByVal state As Boolean)
        Me.ToolStripSeparator2.Visible = state
        Me.CError.Visible = state
        Me.ToolStripSeparator3.Visible = state
        Me.TSBDown.Visible = state
        Me.CWorning.Visible = state
        Me.ToolStripSeparator6.Visible = state
        Me.TSBUp.Visible = False

    End Sub

#Region " History Record "
    ''' <summary>
    ''' Fetches history by the row's ColACQID and labels it "Title / Author", or the title alone
    ''' when the author is empty. The dialog opens only when rows exist; otherwise a message says
    ''' the record has no history.
    ''' </summary>
    Private Sub HistoryRecord(ByVal index As Int32)

        Try
            Dim acqRecID As String

            acqRecID = dgvProcurement.Rows(index).Cells("ColACQID").Value.ToString()

            Dim dt As DataTable = acqRecord.GetHistoryRecord(acqRecID)

            Dim Title As String = ""

            If dgvProcurement.Rows(index).Cells(ColAuthor.Name).Value.ToString <> "" Then
                Title = String.Format("{0} / {1}", dgvProcurement.Rows(index).Cells(ColTitle.Name).Value.ToString(), _
                                        dgvProcurement.Rows(index).Cells(ColAuthor.Name).Value.ToString())
            Else
                Title = String.Format("{0}", dgvProcurement.Rows(index).Cells(ColTitle.Name).Value.ToString())

            End If


            If Not dt Is Nothing AndAlso dt.Rows.Count <> 0 Then
                Dim frm As New DlgHistoryRecord
                frm.LoadToDgvHistory(Title, dt)
                frm.ShowDialog()
            Else
                MessageBox.Show(String.Format("{0} Don't Have History", Title))
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

#End Region

End Class
