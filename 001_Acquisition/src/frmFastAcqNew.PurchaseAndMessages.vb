' Partial form code that checks acquisition rows in dgvProcurement for completeness and
' duplicates, shows the duplicate report, and runs the purchase step. The DataTable CodeDupReport
' is shared state: GetReportDup, tbsPurchase_Click, DisplayReport, ErrorWarningClick and
' RecheckBibReport all filter it on BIBAmount and SETMASTERFLAG to split rows into errors
' (duplicate bibliographic matches with no master chosen) and warnings. CheckRecord must run
' before DetailDuplicate opens the dialog, because it sets the form-level _TypeDup, _TypeNec and
' _TypePre from the record-type policy, and DetailDuplicate passes _TypeDup and _TypePre on. After
' any change to CodeDupReport, ErrorWarningClick is called to recount the Error and Warning
' buttons and redraw the message grid through ChangeColor and DisplayReport.
Partial Public Class frmFastAcqNew
    Inherits BelsaVik._inheritForm

#Region "Method frmAcqAccess"

    ''' <summary>
    ''' Works out the completeness flag for one grid row. Every listed cell plus the policy's
    ''' necessary-field spec goes to acqRecord.NecessaryField, and the flag is "1" only when the
    ''' returned list is empty. The flag is written to the grid, to its icon cell and to the
    ''' matching row of dt, and then returned so CheckRecord can store it.
    ''' </summary>
    Private Function NeccessaryRecord(ByVal indexrecord As Integer, _NECESSARYFIELD As String) As String
        Try
            Dim dgvrow As DataGridViewRow = dgvProcurement.Rows(indexrecord)
            Dim alNull As New ArrayList
            ' Each cell is read with Value.ToString, so every one of these columns must hold a
            ' non-Nothing value. An empty cell otherwise raises an exception, which the Catch
            ' turns into an incomplete result.
            alNull = acqRecord.NecessaryField(dgvrow.Cells(ColAuthor.Name).Value.ToString(),
                            dgvrow.Cells(ColBudget_ID.Name).Value.ToString(),
                            dgvrow.Cells(ColCopy.Name).Value.ToString(),
                            dgvrow.Cells(ColCoverPrice.Name).Value.ToString(),
                            dgvrow.Cells(ColEdition.Name).Value.ToString(),
                            dgvrow.Cells(ColExpiredate.Name).Value.ToString(),
                            dgvrow.Cells(ColIEvi.Name).Value.ToString(),
                            dgvrow.Cells(ColINum.Name).Value.ToString(),
                            dgvrow.Cells(ColISN.Name).Value.ToString(),
                            dgvrow.Cells(ColLangcode_ID.Name).Value.ToString(),
                            dgvrow.Cells(ColLocation_ID.Name).Value.ToString(),
                            dgvrow.Cells(ColNetPrice.Name).Value.ToString(),
                            dgvrow.Cells(ColNote.Name).Value.ToString(),
                            dgvrow.Cells(ColOEvi.Name).Value.ToString(),
                            dgvrow.Cells(ColOnum.Name).Value.ToString(),
                            dgvrow.Cells(ColPrio_ID.Name).Value.ToString(),
                            dgvrow.Cells(ColPublisher_ID.Name).Value.ToString(),
                            dgvrow.Cells(ColQuantity.Name).Value.ToString(),
                            dgvrow.Cells(ColReason.Name).Value.ToString(),
                            dgvrow.Cells(ColTitle.Name).Value.ToString(),
                            dgvrow.Cells(ColUnit.Name).Value.ToString(),
                            dgvrow.Cells(ColUnitID_ID.Name).Value.ToString(),
                            dgvrow.Cells(ColVendor_ID.Name).Value.ToString(),
                            dgvrow.Cells(ColYear.Name).Value.ToString(),
                            _NECESSARYFIELD)
            Dim com_flag As String
            ' Nothing compared with an Integer means 0, so any entry at all in the returned list
            ' marks the row incomplete ("0", warning icon).
            If alNull.Count <> Nothing Then
                dgvrow.Cells(ColCompleteFlag.Name).Value = 0
                com_flag = "0"
                dgvrow.Cells(ColCompleteFlagPic.Name).Value = New System.Drawing.Bitmap(My.Resources.warning_circle)

            Else
                dgvrow.Cells(ColCompleteFlag.Name).Value = 1
                com_flag = "1"
                dgvrow.Cells(ColCompleteFlagPic.Name).Value = New System.Drawing.Bitmap(My.Resources.Complete16)
            End If
            ' Copies the flag into the backing table row with the same ACQRECID, so dt and the
            ' grid agree. Every matching row is updated.
            For Each row As DataRow In dt.Rows
                If row.Item("ACQRECID").ToString = dgvrow.Cells(ColACQID.Name).Value.ToString Then
                    row.Item("completeflag") = com_flag
                End If
            Next
            dgvrow = Nothing
            Return com_flag
        Catch ex As Exception
            ' On any failure the row is reported as incomplete ("0"), so an exception here never
            ' lets a row pass the purchase check.
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, "Not se", 1) & vbCrLf & errors _
                      , "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return "0"
        End Try
    End Function


#End Region

#Region " Menu Dialog Acq record"
    ''' <summary>
    ''' With no duplicate report (Nothing or zero rows), the dialog opens straight from the
    ''' form-level ACQID. Otherwise GetReportDup first looks up the current row's report entry. The
    ''' DB and All handlers below follow the same pattern with ACQBIB or both IDs.
    ''' </summary>
    Private Sub DupRecTSM_Click(sender As Object, e As EventArgs) Handles SeeRecTSM.Click
        If CodeDupReport Is Nothing OrElse CodeDupReport.Rows.Count = Nothing Then
            DetailDuplicate(ACQID, "")
        Else
            GetReportDup("REC")
        End If


    End Sub
    Private Sub DupDBTSM_Click(sender As Object, e As EventArgs) Handles SeeDBTSM.Click
        If CodeDupReport Is Nothing OrElse CodeDupReport.Rows.Count = Nothing Then
            DetailDuplicate("", ACQBIB)
        Else
            GetReportDup("DB")
        End If
    End Sub

    Private Sub SeeALLTSM_Click(sender As Object, e As EventArgs) Handles SeeALLTSM.Click
        If CodeDupReport Is Nothing OrElse CodeDupReport.Rows.Count = Nothing Then
            DetailDuplicate(ACQID, ACQBIB)
        Else
            GetReportDup("All")
        End If

    End Sub

    ''' <summary>
    ''' Finds the current grid row's entry in CodeDupReport by ACQRECORD. If there is none, it
    ''' re-runs CheckRecord for that row and recounts with ErrorWarningClick to rebuild the report,
    ''' then filters again. Exceptions in this rebuild are swallowed.
    ''' </summary>
    Private Sub GetReportDup(ByVal type As String)
        Dim indexrow As Integer = dgvProcurement.CurrentRow.Index
        Dim dtACQID As String = dgvProcurement.Rows(indexrow).Cells(ColACQID.Name).Value.ToString
        Dim fillterACQ As String = String.Format(" ACQRECORD = '{0}'", dtACQID)
        Dim dvRowIndex As DataView = New DataView(CodeDupReport, fillterACQ, "", DataViewRowState.CurrentRows)
        If dvRowIndex.Count = Nothing Then
            Try
                'Get Dataset Type
                Dim dtTypePolicy As DataTable = acqRecord.GetTypePolicy
                Dim htMerge As Hashtable = acqRecord.GetMERGEMASTER
                Dim TypeID As String = dgvProcurement.Rows(indexrow).Cells(RecTypeID.Name).Value.ToString
                CheckRecord(TypeID, indexrow, dtTypePolicy, htMerge)
                ErrorWarningClick()
                dvRowIndex = New DataView(CodeDupReport, fillterACQ, "", DataViewRowState.CurrentRows)
            Catch ex As Exception

            End Try
        End If
        ' Item(Nothing) is Item(0): the first matching report row supplies the form-level ACQID
        ' and ACQBIB that the chosen view then passes to DetailDuplicate.
        ACQID = dvRowIndex.Item(Nothing).Item("ACQID").ToString
        ACQBIB = dvRowIndex.Item(Nothing).Item("BIB").ToString
        Select Case type
            Case "REC"
                DetailDuplicate(ACQID, "")
            Case "DB"
                DetailDuplicate("", ACQBIB)
            Case "All"
                DetailDuplicate(ACQID, ACQBIB)
        End Select
    End Sub

    ''' <summary>
    ''' Builds and shows the duplicate-detail dialog. A non-empty ACQIDs fills the
    ''' acquisition-record tab and a non-empty BIBIDs fills the bibliographic tab. A tab whose
    ''' argument is empty is removed, and the file-record tab is always removed.
    ''' </summary>
    Private Sub DetailDuplicate(ByVal ACQIDs As String, ByVal BIBIDs As String)
        Dim dlggetcode As New DlgDupDetail(ACQREC_Select)
        Dim dtCompare As New DataTable
        Dim dtCompareBIB As New DataTable

        Dim Countrec As Integer = 0
        Dim CountBIB As Integer = 0
        ' Length compared with Nothing means Length <> 0, so an empty string removes the tab
        ' instead of querying.
        If ACQIDs.Length <> Nothing Then
            dtCompare = acqRecord.Getinfomation(ACQIDs)
            For Each DR As DataRow In dtCompare.Rows
                Countrec += 1
                dlggetcode.dgvDetailACQRecord.Rows.Add(Countrec, String.Format("{0}", DR("acqreccode")), DR("acqrecid"))
            Next
            ' The record tab is filled first, so "Rec" wins as the default type when both IDs are
            ' given. "Bib" is used only when the record tab set nothing.
            If dlggetcode.DufualtType = "" Then
                dlggetcode.DufualtType = "Rec"
            End If
        Else
            dlggetcode.TCL.TabPages.RemoveByKey("ACQRecord")
        End If

        If BIBIDs.Length <> Nothing Then
            dtCompareBIB = acqRecord.GetinfomationBIBID(BIBIDs)
            For Each dr As DataRow In dtCompareBIB.Rows
                Dim SetMaster As Boolean
                CountBIB += 1
                ' Marks the row whose bibid equals the form's current BIBMASTER. The flag goes
                ' into the grid as the text "True" or "False" through CStr.
                If dr("bibid").ToString = BIBMASTER Then
                    SetMaster = True
                Else
                    SetMaster = False
                End If

                ' Columns are: master flag, running number starting at 1, bibid as text, and bibid
                ' again.
                dlggetcode.dgvSHowDetailDB.Rows.Add(CStr(SetMaster), CountBIB, String.Format("{0}", dr("bibid")), dr("bibid"))
            Next
            If dlggetcode.DufualtType = "" Then
                dlggetcode.DufualtType = "Bib"
            End If
        Else
            dlggetcode.TCL.TabPages.RemoveByKey("Bib")
        End If
        dlggetcode.BIBMASTER = BIBMASTER

        dlggetcode.NewBIBorError = NewBIBorError
        ' The tab captions show how many rows were added, e.g. three records give "Acquisition
        ' Record (3)".
        dlggetcode.ACQRecord.Text = String.Format("Acquisition Record ({0})", Countrec)
        dlggetcode.Bib.Text = String.Format("Bibliographic ({0})", CountBIB)

        dlggetcode.TCL.TabPages.RemoveByKey("FileRecord")

        dlggetcode.DupFieldMark = _TypeDup
        dlggetcode.PrecatFlag = _TypePre
        dlggetcode.dtAllID = dtCompare
        dlggetcode.dtAllBIB = dtCompareBIB
        dlggetcode.ShowDialog()
        ' When the dialog reports a merge choice, the master the dialog now holds is written back
        ' to the selected record's report row through RecheckBibReport.
        If dlggetcode.SetMerge <> Nothing Then
            RecheckBibReport(ACQREC_Select, "Update", dlggetcode.BIBMASTER)
        End If

    End Sub
#End Region

#Region "Purchase"
    ''' <summary>
    ''' Validates every checked row before purchase. Quantity must be above 0; types whose
    ''' SLASHBUDGETFLAG is "1" must have a budget unit and no unresolved bibliographic duplicate;
    ''' and the completeness flag must not be "0". The first failure shows a message and stops. The
    ''' budget units are then probed, the records' status is checked, the units are locked, and
    ''' DlgPurchaseDetail runs.
    ''' </summary>
    Private Sub tbsPurchase_Click(sender As Object, e As EventArgs) Handles tbsPurchase.Click

        Dim CountRecord As Integer
        Dim indexrecord As Integer
        Dim strIndex As String = ""
        Dim strACQID As String = ""
        Dim ArraylistIndex As New ArrayList
        Dim ArraylistACQID As New ArrayList
        Dim ArraylistUNITID_ID As New ArrayList
        Dim Arraylist As New ArrayList

        'check select
        If CheckSelectRecord() = False Then
            Exit Sub
        End If

        ' CheckRecordComplete 
        Try
            'Get arraylist All unitid
            Dim TypeMerge As Hashtable = acqRecord.GetMERGEMASTER
            Dim dtType As DataTable = acqRecord.GetTypePolicy

            ' Maps each ACQRECTYPEID to its SLASHBUDGETFLAG. Add would throw on a repeated type
            ' ID, and the Catch would then end the purchase.
            Dim htbudget As New Hashtable
            For Each drRadu As DataRow In dtType.Rows
                htbudget.Add(drRadu("ACQRECTYPEID").ToString, drRadu("SLASHBUDGETFLAG").ToString)
            Next
            For Each dgvrow As DataGridViewRow In dgvProcurement.Rows
                'Check Select
                If dgvrow.Cells(ColCheck.Name).Value.ToString = "True" Then
                    ' chack quantit
                    If CInt(dgvrow.Cells(ColQuantity.Name).Value.ToString) <= 0 Then
                        MessageBox.Show(String.Format("รายการ {0} ไม่มีการกำหนด Quantity", dgvrow.Cells(ColAcqCode.Name).Value.ToString))
                        Exit Sub
                    End If

                    'check budget
                    If htbudget(dgvrow.Cells(RecTypeID.Name).Value.ToString).ToString = "1" Then
                        If dgvrow.Cells(ColUnitID_ID.Name).Value.ToString.Length = Nothing Then
                            MessageBox.Show(String.Format("รายการ {0} ไม่มีข้อมูลงบประมาณ", dgvrow.Cells(ColAcqCode.Name).Value.ToString))
                            Exit Sub
                        End If

                        Dim unitID As String = dgvrow.Cells(ColUnitID_ID.Name).Value.ToString
                        ' Keeps each budget unit ID once, so the probe below queries a distinct
                        ' comma-separated list.
                        If Not Arraylist.Contains(unitID) Then
                            Arraylist.Add(unitID)
                        End If

                        Dim _ACQRECTYPEID = dgvrow.Cells(RecTypeID.Name).Value.ToString
                        CheckRecord(_ACQRECTYPEID, dgvrow.Index, dtType, TypeMerge)

                        ' A report row for this record with more than one bibliographic match and
                        ' no master set is the same condition DisplayReport lists as an error, and
                        ' it blocks the purchase.
                        Dim fillterACQ As String = String.Format("ACQRECORD = '{0}' AND BIBAmount > '1' AND SETMASTERFLAG = '0'", dgvrow.Cells(ColACQID.Name).Value.ToString)
                        Dim dvTypeMerge As DataView = New DataView(CodeDupReport, fillterACQ, "", DataViewRowState.CurrentRows)
                        If dvTypeMerge.Count <> Nothing Then
                            MessageBox.Show(String.Format("รายการ {0} ไม่มีการกำหนด Merge Master", dgvrow.Cells(ColAcqCode.Name).Value.ToString))
                            Exit Sub
                        End If
                    End If

                    'check compleatflag
                    If dgvrow.Cells(ColCompleteFlag.Name).Value.ToString = "0" Then
                        MessageBox.Show(String.Format("รายการ {0} ข้อมูลไม่ครบถ้วน", dgvrow.Cells(ColAcqCode.Name).Value.ToString))
                        Exit Sub
                    End If

                    CountRecord += 1
                    indexrecord = dgvrow.Index
                    ArraylistIndex.Add(indexrecord)
                    ArraylistACQID.Add(dgvProcurement.Rows(indexrecord).Cells(ColACQID.Name).Value)

                End If
            Next


            If Arraylist.Count <> Nothing Then
                Dim _random As New Random
                ' Random.Next(1, 3) returns 1 or 2, so the loop from 0 runs two or three probes.
                Dim iteartor As Integer = _random.Next(1, 3)
                Dim IsOpenB As String = ""
                Dim ExpiredateB As String = ""
                Dim unitidListB As String = ""
                For Each unitid As String In Arraylist
                    unitidListB += unitid.ToString & ","
                Next
                ' Mid strips the trailing comma, e.g. "U1,U2," becomes "U1,U2". The list is never
                ' empty here because Arraylist.Count is non-zero.
                unitidListB = Mid(unitidListB, 1, unitidListB.Length - 1)

                For i = 0 To iteartor
                    ' Each probe records "1" if the lock state string contains any "1". Probes are
                    ' spaced by a random sleep of 1 to 999 ms, so a lock seen in any probe blocks
                    ' the purchase.
                    If InStr(acqRecord.GetLockUnit(unitidListB), "1") > 0 Then
                        IsOpenB += "1"
                    Else
                        IsOpenB += "0"
                    End If
                    Dim s As Integer = _random.Next(1, 1000)
                    Threading.Thread.Sleep(s)

                    Dim BUD_BGYEAR As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd", True).ToString

                    Dim BUD_BGMOY As String = objClass.GetServerTime()

                    ' The server date in yyyyMMdd form, joined with objClass.GetServerTime(), is
                    ' the moment passed to the expiry check.
                    Dim CURRENTD As String = String.Format("{0}{1}", BUD_BGYEAR, BUD_BGMOY)

                    ' A True result from GetExpiredate records "0" and False records "1". One "1"
                    ' in any probe is enough to stop below.
                    If acqRecord.GetExpiredate(unitidListB, CURRENTD, Arraylist.Count) Then
                        ExpiredateB += "0"
                    Else
                        ExpiredateB += "1"
                    End If
                Next

                ' InStr returns 0 when absent, so "> Nothing" means "contains". For example,
                ' IsOpenB "001" stops the purchase.
                If InStr(IsOpenB, "1") > Nothing Then
                    MessageBox.Show("หน่วยงบประมาณไม่พร้อมใช้งาน กรุณาลองใหม่ภายหลัง")
                    Exit Sub
                End If

                If InStr(ExpiredateB, "1") > Nothing Then
                    MessageBox.Show("งบประมาณหมดอายุการใช้งาน กรุณาลองใหม่ภายหลัง")
                    Exit Sub
                End If
            End If

            ' Stops without a message if no checked row was counted.
            If CountRecord = Nothing Then
                Exit Sub
            End If

            ' ArraylistIndex holds Integers, and the loop variable typed As String converts each
            ' one. Both lists are joined with commas and their trailing comma is removed below.
            For Each index As String In ArraylistIndex
                strIndex += index.ToString & ","
            Next

            For Each index As String In ArraylistACQID
                strACQID += index.ToString & ","
            Next

            strIndex = Mid(strIndex, 1, strIndex.Length - 1)
            strACQID = Mid(strACQID, 1, strACQID.Length - 1)

            Dim BillStatusACQ As Boolean
            Dim ACQRecStatus As String = acqRecord.GetACQRecStatus(strACQID)

            ' Any "0" or "2" in the combined status string for the selected records blocks the
            ' purchase with the "budget already deducted" message.
            If InStr(ACQRecStatus, "0") > Nothing Or InStr(ACQRecStatus, "2") > Nothing Then
                BillStatusACQ = False
            Else
                BillStatusACQ = True
            End If

            If BillStatusACQ = False Then
                MessageBox.Show("รายการมีการตัดงบประมาณแล้ว กรุณาลองใหม่ภายหลัง")
                Exit Sub
            End If

            'get uintMerge
            Dim dtUnit As New DataTable
            ' Every unit the selected records draw on is locked with "1" before the detail dialog
            ' opens.
            dtUnit = acqRecord.GetUnitPurchase(strACQID)
            For Each dr As DataRow In dtUnit.Rows
                Dim unitid As String = dr("UNITID").ToString
                acqRecord.LockUnit(unitid, "1")
            Next

            'call dlg
            Dim dgDetail As New DlgPurchaseDetail(strACQID, CodeDupReport)
            Dim getDlg As DialogResult = dgDetail.ShowDialog
            ' On OK, each rejected ACQ ID is removed from dt, from the grid and from
            ' CodeDupReport. Any other result leaves all three unchanged.
            If getDlg = System.Windows.Forms.DialogResult.OK Then
                Dim dtDlg As ArrayList = dgDetail.Rejectlist
                For Each item As String In dtDlg
                    For Each dr As DataRow In dt.Rows
                        If dr.Item("ACQRECID").ToString = item Then
                            dr.Delete()
                            ' Leaves the loop right after deleting, since the rows being
                            ' enumerated have just changed. The same applies to the grid loop
                            ' below.
                            Exit For
                        End If
                    Next
                    dt.AcceptChanges()
                    For Each dgvrow As DataGridViewRow In dgvProcurement.Rows
                        If dgvrow.Cells(ColACQID.Name).Value.ToString.Equals(item) Then
                            dgvProcurement.Rows.RemoveAt(dgvrow.Index)
                            Exit For
                        End If
                    Next
                    ' Rows.Find looks up by primary key, so CodeDupReport must have one set on the
                    ' ACQ record column.
                    Dim drDup As DataRow = CodeDupReport.Rows.Find(item)
                    If drDup IsNot Nothing Then
                        drDup.Delete()
                    End If
                    CodeDupReport.AcceptChanges()
                Next

                ' Recounts errors and warnings now that rejected records are gone from the report.
                ErrorWarningClick()


            Else
                Exit Sub
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try




    End Sub

#End Region

#Region "Web Suggestion"
    Private Sub tbsWebSuggestion_Click(sender As Object, e As EventArgs) Handles tbsWebSuggestion.Click
        Dim dlgWeb As New DlgWebSuggestion
        If dlgWeb.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' After the web-suggestion dialog returns OK, flagid is reset to 0 and both
            ' acquisition loads run again.
            flagid = 0
            LoadQueryACQ()
            LoadFastACQ()
        End If
    End Sub
#End Region

#Region " Selected Row"
    ''' <summary>
    ''' Counts rows whose check cell reads "True". With none it shows a prompt and returns False, so
    ''' callers stop before doing any work.
    ''' </summary>
    Private Function CheckSelectRecord() As Boolean
        Dim count As Integer
        For Each dgvrow As DataGridViewRow In dgvProcurement.Rows
            If dgvrow.Cells(ColCheck.Name).Value.ToString = "True" Then
                count += 1
            End If
        Next

        If count = Nothing Then
            MessageBox.Show("Please Select Row in Table")
            Return False
        Else
            Return True
        End If
    End Function
#End Region

    ''' <summary>
    ''' Looks up the policy row for the record type and stores its duplicate-check, necessary-field
    ''' and pre-cat settings in the form-level fields. It then computes and saves the row's
    ''' completeness flag and returns DuplicateRecord's result.
    ''' </summary>
    Private Function CheckRecord(ByVal _ACQRECTYPEID As String, ByVal Index As Integer, ByVal dtType As DataTable, Optional ByVal MergeMaster As Hashtable = Nothing) As Boolean
        Try
            Dim fillterType As String = String.Format(" ACQRECTYPEID = '{0}'", _ACQRECTYPEID)
            Dim dvType As DataView = New DataView(dtType, fillterType, "", DataViewRowState.CurrentRows)
            Dim sumDup As String = ""
            Dim ACQID As String = ""
            ' Item(0) throws when the type has no policy row. The Catch then returns False before
            ' any field is set or status saved.
            With dvType.Item(0)
                _TypeDup = .Item("DUPCHECKFIELD").ToString
                _TypeNec = .Item("NECESSARYFIELD").ToString
                _TypePre = .Item("PRECATFLAG").ToString
            End With
            sumDup = NeccessaryRecord(Index, _TypeNec)

            ACQID = dgvProcurement.Rows(Index).Cells(ColACQID.Name).Value.ToString
            ' Saves the "0"/"1" completeness flag for this record through acqRecord.
            acqRecord.CompleteStatus(ACQID, sumDup)

            If DuplicateRecord(Index, _TypeDup, _TypePre, MergeMaster) = True Then
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            Return False
        End Try


    End Function

#Region " Message Dgv "
    ''' <summary>
    ''' Fills dgvMessageError from CodeDupReport. "Error" selects rows with more than one
    ''' bibliographic match and no master set. Any other value selects the complementary warning
    ''' rows. The panels stay visible whenever the report has any rows at all, whatever the filter
    ''' matches.
    ''' </summary>
    Private Function DisplayReport(Optional ByVal TypeFilter As String = "") As Boolean
        Try
            dgvMessageError.Rows.Clear()
            Dim Message As String = ""
            Dim fillter As String = ""
            Dim CountRe As Integer = 1
            Dim Icon As System.Drawing.Bitmap
            If TypeFilter = "Error" Then
                fillter = " BIBAmount > '1' AND SETMASTERFLAG = '0'"
                Icon = ImgBlock
            Else
                fillter = " BIBAmount <='1' OR SETMASTERFLAG='1'"
                Icon = ImgWarning
            End If

            Dim dvBrowse As DataView = New DataView(CodeDupReport, fillter, "", DataViewRowState.CurrentRows)
            If dvBrowse.Count <> Nothing Then
                Dim dt As DataTable = dvBrowse.ToTable
                For Each dr As DataRow In dt.Rows
                    ' A report row can add up to two lines, one for acquisition duplicates and one
                    ' for bibliographic duplicates, numbered in sequence from 1.
                    If dr("ACQAmount").ToString <> "0" Then
                        Message = String.Format("ซ๊ำ Acquisition Record {0}", dr("ACQCODEs").ToString)
                        dgvMessageError.Rows.Add(CountRe, dr("ACQRECODE").ToString, Message, dr("ACQAmount").ToString)
                        CountRe += 1
                    End If
                    If dr("BIBAmount").ToString <> "0" Then
                        Message = String.Format("ซ๊ำ Bibliographic {0}", dr("BIB").ToString)
                        dgvMessageError.Rows.Add(CountRe, dr("ACQRECODE").ToString, Message, dr("BIBAmount").ToString)
                        CountRe += 1
                    End If
                Next
            End If

            If CodeDupReport.Rows.Count <> Nothing Then
                SplitPE.BackColor = Color.Black
                showMessageError(True)
                Timer1.Start()
                ToolStrip1.Visible = True
                plMessagedgv.Visible = True
                pldgvMessage.Visible = True
                dgvMessageError.Visible = True
                Timer1.Stop()
            Else
                Timer1.Start()
                ToolStrip1.Visible = False
                plMessagedgv.Visible = False
                pldgvMessage.Visible = False
                dgvMessageError.Visible = False
                Timer1.Stop()
            End If
            Return True
        Catch ex As Exception
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Highlights the chosen button and redraws the grid. A value other than "Warning" or "Error"
    ''' leaves the colours unchanged but still shows the warning filter.
    ''' </summary>
    Private Sub ChangeColor(ByVal TypeFilter As String)
        Dim OnColor As Color = Drawing.Color.FromArgb(174, 205, 220)
        Dim OffColor As Color = Drawing.Color.FromArgb(224, 224, 224)
        Select Case TypeFilter
            Case "Warning"
                CWorning.BackColor = OnColor
                CError.BackColor = OffColor
            Case "Error"
                CWorning.BackColor = OffColor
                CError.BackColor = OnColor
        End Select
        DisplayReport(TypeFilter)
    End Sub

#End Region

#Region " CError/CWorning "
    ''' <summary>
    ''' Counts lines per button the same way DisplayReport adds them. For example, a row with
    ''' ACQAmount "2" and BIBAmount "3" adds 2. It then shows the Error view if any error row
    ''' exists, otherwise the Warning view. Exceptions are swallowed.
    ''' </summary>
    Private Function ErrorWarningClick() As String
        Try
            Dim Message As String = ""
            Dim fillter As String = ""

            fillter = " BIBAmount > '1' AND SETMASTERFLAG = '0'"
            Dim dvBError As DataView = New DataView(CodeDupReport, fillter, "", DataViewRowState.CurrentRows)

            Dim dt As DataTable
            Dim countError As Integer = 0
            dt = dvBError.ToTable
            For Each dr As DataRow In dt.Rows
                If dr("ACQAmount").ToString <> "0" Then
                    countError += 1
                End If
                If dr("BIBAmount").ToString <> "0" Then
                    countError += 1
                End If
            Next
            ' The count is per message line, not per report row, so it matches the number of grid
            ' lines that view displays.
            CError.Text = String.Format("Error ({0})", countError)
            'Warning
            fillter = "BIBAmount <='1' OR SETMASTERFLAG='1'"
            Dim dvBWorning As DataView = New DataView(CodeDupReport, fillter, "", DataViewRowState.CurrentRows)
            Dim dtWarning As DataTable
            Dim countWorning As Integer = 0
            dtWarning = dvBWorning.ToTable
            For Each dr As DataRow In dtWarning.Rows
                If dr("ACQAmount").ToString <> "0" Then
                    countWorning += 1
                End If
                If dr("BIBAmount").ToString <> "0" Then
                    countWorning += 1
                End If
            Next
            CWorning.Text = String.Format("Worning ({0})", countWorning)

            If dvBError.Count <> Nothing Then
                ChangeColor("Error")
            Else
                ChangeColor("Warning")
            End If

        Catch ex As Exception

        End Try

    End Function
    Private Sub CError_Click(sender As Object, e As EventArgs) Handles CError.Click
        ChangeColor("Error")
    End Sub
    Private Sub CWorning_Click(sender As Object, e As EventArgs) Handles CWorning.Click
        ChangeColor("Warning")
    End Sub
#End Region
#Region "Recheck Dup Bib"
    ''' <summary>
    ''' The ACQREC_Select and BIBMASTER parameters shadow the form-level members of the same names.
    ''' </summary>
    Private Sub RecheckBibReport(ByVal ACQREC_Select As String, ByVal TypeRecheck As String, Optional ByVal BIBMASTER As String = "")
        If TypeRecheck = "Del" Then

        End If
        ' Setting SETMASTERFLAG to "1" moves the row out of the error filter and into the warning
        ' filter. The recount then updates both buttons and the grid.
        Dim drFind As DataRow = CodeDupReport.Rows.Find(ACQREC_Select)
        If drFind IsNot Nothing Then
            drFind.Item("SETMASTER") = BIBMASTER
            drFind.Item("SETMASTERFLAG") = "1"
            ErrorWarningClick()
        End If

    End Sub
#End Region

#Region "Export Cataloging"
    ''' <summary>
    ''' Needs at least one checked row. FilterIndex is 1 for .xls and 2 for .xlsx, and only the
    ''' chosen path is passed to ExportFileACQ.
    ''' </summary>
    Private Sub tsExport_Click(sender As Object, e As EventArgs) Handles tsExport.Click
        If CheckSelectRecord() = False Then
            Exit Sub
        End If
        Dim saveFile As New SaveFileDialog
        saveFile.Filter = "Excel 97-2003 Workbook|*.xls|Excel Workbook|*.xlsx"
        saveFile.Title = "Save a Export File"
        If saveFile.ShowDialog() = DialogResult.OK Then
            Dim path As String = saveFile.FileName
            Dim index As Integer = saveFile.FilterIndex
            If ExportFileACQ(path) = True Then
                MsgBox("ส่งออกไฟล์ Excel เสร็จสมบูรณ์", vbOKOnly + vbInformation)
            End If
        End If
    End Sub


#End Region

End Class
