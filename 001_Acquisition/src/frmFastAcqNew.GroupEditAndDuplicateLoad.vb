' Applies one bulk edit (process, language, budget unit, order and invoice details, or rejection)
' to every checked row of the procurement grid, and runs duplicate loading on a background worker
' behind a modal progress dialog. The click handler reads the type policy into lookup lists,
' collects the new value through a dialog picked by the clicked button's name, then walks the
' checked rows calling acqRecord.UpdateGroblesACQ and copies each success into both the grid and
' the form's DataTable dt. DupLoadProcess starts BgDupLoad and then shows DlgProcessAnalysis; the
' worker's events drive and finally close that dialog, and its Stop button cancels the worker.
Imports System.IO

Partial Public Class frmFastAcqNew
    Inherits BelsaVik._inheritForm



    ''' <summary>
    ''' Shared handler for six toolbar buttons, told apart only by the button's Name, so renaming a
    ''' button in the designer silently drops it out of every Select Case below. It runs in two
    ''' phases: a per-button phase that validates the checked rows and gathers input through a
    ''' dialog (any Cancel or a "-1" choice leaves before anything is written), and a write phase
    ''' over the checked rows that every button except tsCalculateAva goes through.
    ''' </summary>
    Private Sub tsbGroble_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsCalculateAva.Click, tsbBudget.Click, tsbLanguage.Click, tsbOrder.Click, tsReject.Click, tsbProcess.Click
        Dim dlg As New DlgSelectType
        Dim AcqID As String = ""
        Dim ProcessID As String = ""
        Dim BudgetID As String = ""
        Dim Budgetname As String = ""
        Dim UnitID As String = ""
        Dim UnitName As String = ""
        Dim LanguageID As String = ""
        Dim OEviPath As String = ""
        Dim OrderNum As String = ""
        Dim IEviPath As String = ""
        Dim InvoiceNum As String = ""
        Dim CheckChange As Boolean = False
        Dim dtGroupStatus As New DataTable
        Dim SDIValue As String = ""
        Dim completeflag As String = ""
        Dim UserID As String = BelsaVik.Member.Users.UserID
        ' Date and time come from the server rather than the local clock, so every row in one
        ' batch carries the same edit stamp; the order branch also reuses them to build stored
        ' evidence file names.
        Dim Editdate As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd", True).ToString()
        Dim Edittime As String = objClass.GetServerTime()
        Dim RejectID As New ArrayList

        ' Leaves at once when CheckSelectRecord returns False, before any dialog is shown or
        ' anything is written.
        If CheckSelectRecord() = False Then
            Exit Sub
        End If

        ' Fetched once, so every row updated in this batch is sent the same SDIValue.
        SDIValue = acqRecord.GetEditIDMax()

        Dim Process As New ArrayList
        Dim Language As New ArrayList
        Dim BudgetUnit As New ArrayList
        Dim Neccessary As New Hashtable

        ' Each policy row gives one record type: types with PRECATFLAG "0" go to Process, types
        ' with SLASHBUDGETFLAG "0" go to BudgetUnit, and every type's NECESSARYFIELD text is
        ' stored under its id. Hashtable.Add throws on a repeated type id, so the policy table
        ' must hold each id once.
        For Each dr As DataRow In acqRecord.GetTypePolicy.Rows
            If dr("PRECATFLAG").ToString = "0" Then Process.Add(dr("ACQRECTYPEID").ToString)

            If dr("SLASHBUDGETFLAG").ToString = "0" Then BudgetUnit.Add(dr("ACQRECTYPEID").ToString)

            Neccessary.Add(dr("ACQRECTYPEID").ToString, dr("NECESSARYFIELD").ToString)

        Next
        ' The lists become pipe-wrapped strings such as "|3|7|" so a type can be tested with InStr
        ' on "|id|"; the wrapping stops id 3 from matching inside 13 or 31. With an empty list the
        ' filter stays "|" and nothing matches.
        Dim fillterProcess As String = "|"
        Dim fillterBudget As String = "|"
        If Process.Count <> 0 Then

            For Each item As String In Process
                fillterProcess = fillterProcess & item.ToString & "|"
            Next
        End If

        If BudgetUnit.Count <> 0 Then
            For Each item As String In BudgetUnit
                fillterBudget = fillterBudget & item.ToString & "|"
            Next

        End If

        ' DirectCast assumes every event source is a ToolStripButton; a sender of any other type
        ' would throw here.
        Dim tsbutton As ToolStripButton = DirectCast(sender, ToolStripButton)
        Select Case tsbutton.Name
            Case "tsbProcess"

                ' The policy result is compared as text, so only the exact string "False" blocks
                ' the dialog.
                Dim PSpolicy As String = acqRecord.GetProcessStatus()
                If PSpolicy = "False" Then
                    MessageBox.Show("Process Policy is closed. Please check again.")
                    Exit Sub
                End If
                dlg.dbType = acqRecord.GetProcessActive()
                dlg.TypeButton = "SetProcess"
                If dlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    ProcessID = dlg.SelectProcessID

                    ' The dialog returns "-1" when no real process was chosen, and that is treated
                    ' like Cancel.
                    If Not ProcessID Is Nothing AndAlso ProcessID = "-1" Then
                        Exit Sub
                    End If
                Else
                    Exit Sub
                End If


            Case "tsbLanguage"

                Dim dgvdupAcq As New ArrayList
                For Each dgr As DataGridViewRow In dgvProcurement.Rows
                    If dgr.Cells(ColCheck.Name).Value.ToString = "True" Then
                        If InStr(fillterProcess, String.Format("|{0}|", dgr.Cells(RecTypeID.Name).Value.ToString)) > 0 Then
                            dgvdupAcq.Add(dgr.Cells(ColAcqCode.Name).Value.ToString)
                        End If

                    End If
                Next

                dlg.dbType = acqRecord.GetLanguage
                dlg.TypeButton = "SetLanguage"
                If dlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    LanguageID = dlg.SelectLangCode
                    If Not LanguageID Is Nothing AndAlso LanguageID = "-1" Then
                        Exit Sub
                    End If
                Else
                    Exit Sub
                End If


            Case "tsbBudget"
                Dim dgvdupAcq As New ArrayList
                For Each dgr As DataGridViewRow In dgvProcurement.Rows
                    If dgr.Cells(ColCheck.Name).Value.ToString = "True" Then
                        ' Rows whose type has SLASHBUDGETFLAG "0" may not take a budget, so if any
                        ' checked row is of such a type the whole batch is refused and nothing is
                        ' written.
                        If InStr(fillterBudget, String.Format("|{0}|", dgr.Cells(RecTypeID.Name).Value.ToString)) > 0 Then
                            dgvdupAcq.Add(dgr.Cells(ColAcqCode.Name).Value.ToString)
                        End If

                    End If
                Next

                If dgvdupAcq.Count <> 0 Then
                    Dim strpro As String = ""
                    For Each item As String In dgvdupAcq
                        strpro = strpro & item.ToString & ","
                    Next
                    strpro = Mid(strpro, 1, strpro.Length - 1)
                    MessageBox.Show("Some record can't set Budget")
                    Exit Sub
                End If

                Dim decNetprice As Decimal
                For Each dgr As DataGridViewRow In dgvProcurement.Rows
                    If dgr.Cells(ColCheck.Name).Value.ToString = "True" Then
                        Dim quan As Decimal
                        ' Line amount is net price with thousands commas removed times quantity;
                        ' for example a price of "1,200.50" and quantity 2 give 2401.00, summed
                        ' over every checked row.
                        quan = acqRecord.CStoDec(String.Format("{0}", dgr.Cells(ColNetPrice.Name).Value.ToString.Replace(",", ""))) * acqRecord.CStoDec(String.Format("{0}", dgr.Cells(ColQuantity.Name).Value.ToString))
                        decNetprice = decNetprice + quan
                    End If
                Next
                Dim dlgBudget As New DlgSelectBudgetUnit
                ' The budget dialog receives the batch total as a single line with quantity "1",
                ' so it checks the whole amount at once rather than per row.
                dlgBudget.Netprice = String.Format("{0}", CStr(decNetprice))
                dlgBudget.Quantity = "1"
                If dlgBudget.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    BudgetID = dlgBudget.budgetid
                    Budgetname = dlgBudget.BudgetNAME
                    UnitID = dlgBudget.unitid
                    UnitName = dlgBudget.UnitName
                Else
                    Exit Sub
                End If

            Case "tsReject"
                Dim dgvdupAcq As New ArrayList
                For Each dgr As DataGridViewRow In dgvProcurement.Rows
                    If dgr.Cells(ColCheck.Name).Value.ToString = "True" Then

                        dgvdupAcq.Add(dgr.Cells(ColACQID.Name).Value.ToString)

                    End If
                Next

                If dgvdupAcq.Count <> 0 Then
                    Dim strRe As String = ""
                    For Each item As String In dgvdupAcq

                        strRe = strRe & item.ToString & ","
                    Next
                    strRe = Mid(strRe, 1, strRe.Length - 1)
                    ' Confirmation is asked only when at least one row is checked; answering No
                    ' leaves before any write.
                    Dim dr As DialogResult = MessageBox.Show("Confirm Reject?", "", MessageBoxButtons.YesNo)
                    If dr = DialogResult.Yes Then
                    Else
                        Exit Sub
                    End If

                End If
            Case "tsbOrder"
                Dim dgvListOrder As New ArrayList
                For Each dgr As DataGridViewRow In dgvProcurement.Rows
                    If dgr.Cells(ColCheck.Name).Value.ToString = "True" Then
                        dgvListOrder.Add(dgr.Cells(ColACQID.Name).Value.ToString)
                    End If
                Next
                If dgvListOrder.Count <> 0 Then
                    Dim strOrder As String = ""
                    For Each item As String In dgvListOrder
                        strOrder = strOrder & item.ToString & ","
                    Next
                    strOrder = Mid(strOrder, 1, strOrder.Length - 1)
                End If


                ' The order dialog yields an order number, an invoice number and two evidence file
                ' paths; any of them may come back empty, and the write phase skips the empty ones
                ' when updating the display.
                Dim dlgOrderInvoid As New DlgOrderInvoid
                If dlgOrderInvoid.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    OEviPath = dlgOrderInvoid.sOEvi
                    OrderNum = dlgOrderInvoid.sOnum
                    IEviPath = dlgOrderInvoid.sIEvi
                    InvoiceNum = dlgOrderInvoid.sINum

                Else
                    Exit Sub
                End If

            Case "tsCalculateAva"

                ' Available balance is calculated only when ListUnit holds exactly one entry;
                ' otherwise the user is asked to narrow the selection and nothing is calculated.
                If ListUnit.Count = 1 Then

                    Dim NecAmount As Decimal
                    NecAmount = 0
                    Dim budgetUnitID As String = ""
                    For Each dgr As DataGridViewRow In dgvProcurement.Rows
                        If dgr.Cells(ColCheck.Name).Value.ToString = "True" Then
                            ' The unit id is overwritten for each checked row, so the balance
                            ' lookup uses the last checked row's unit.
                            budgetUnitID = dgr.Cells(ColUnitID_ID.Name).Value.ToString
                            Dim subnec As Decimal
                            subnec = 0
                            subnec = acqRecord.CStoDec(String.Format("{0}", dgr.Cells(ColNetPrice.Name).Value.ToString.Replace(",", ""))) * acqRecord.CStoDec(String.Format("{0}", dgr.Cells(ColQuantity.Name).Value.ToString))
                            NecAmount = NecAmount + subnec
                        End If
                    Next
                    Dim dtBal As DataTable = acqRecord.GetUnitCalcuate(budgetUnitID)
                    Dim budgetUnitName As String = dtBal.Rows(0)("unitname").ToString
                    Dim actualbalance As String = dtBal.Rows(0)("actualbalance").ToString
                    Dim Available As Decimal
                    ' Available is the unit's actual balance minus the batch need; a balance of
                    ' 10000 and a need of 2401 give 7599, and the dialog shows the need as -2401.
                    Available = acqRecord.CStoDec(actualbalance) - NecAmount
                    Dim frm As New DlgCalculatAva(budgetUnitName, actualbalance, CStr(-NecAmount), CStr(Available))
                    frm.ShowDialog()

                Else
                    MessageBox.Show("Please select the same BudgetUnit")
                End If

        End Select

        ' The calculation button only displays figures, so it skips the write loop, but still
        ' reaches the cbAll reset at the end.
        If tsbutton.Name <> "tsCalculateAva" Then
            Try


                For Each dgr As DataGridViewRow In dgvProcurement.Rows

                    ' Only rows whose check cell reads "True" are written; the row is selected and
                    ' scrolled into view while it is processed, and the selection is cleared again
                    ' below.
                    If dgr.Cells(ColCheck.Name).Value.ToString = "True" Then
                        AcqID = dgr.Cells(ColACQID.Name).Value.ToString
                        Debug.WriteLine(dgr.Cells(ColAcqCode.Name).Value.ToString)
                        dgvProcurement.Rows(dgr.Index).Cells(ColAcqCode.Name).Selected = True
                        Me.dgvProcurement.FirstDisplayedScrollingRowIndex = dgr.Index
                        ' The completeness flag is recomputed for each row from its type's
                        ' necessary-field list. A type id missing from the policy table makes the
                        ' lookup return Nothing, so ToString throws and control lands in the Catch
                        ' block.
                        completeflag = NeccessaryRecord(dgr.Index, Neccessary(dgr.Cells(RecTypeID.Name).Value.ToString).ToString)

                        Select Case tsbutton.Name
                            Case "tsbProcess"
                                ' Grid cells and the matching dt row are changed only when the
                                ' update returns exactly "Success", so a failed row keeps its old
                                ' values on screen.
                                If acqRecord.UpdateGroblesACQ(AcqID, ProcessID, CheckChange, SDIValue, Editdate, Edittime, UserID, "GroProcess", completeflag) = "Success" Then

                                    dgvProcurement.Rows(dgr.Index).Cells(ColProcessID.Name).Value = ProcessID
                                    dgvProcurement.Rows(dgr.Index).Cells(ColProcess.Name).Value = dlg.SelectProcess

                                    For Each dr As DataRow In dt.Rows
                                        If dr("ACQRECID").ToString = dgr.Cells(ColACQID.Name).Value.ToString Then
                                            dr("processid") = ProcessID
                                            dr("processname") = dlg.SelectProcess
                                            dr("completeflag") = completeflag
                                        End If
                                    Next

                                End If
                            Case "tsbLanguage"
                                If acqRecord.UpdateGroblesACQ(AcqID, LanguageID, CheckChange, SDIValue, Editdate, Edittime, UserID, "GroLanguage", completeflag) = "Success" Then
                                    dgvProcurement.Rows(dgr.Index).Cells(ColLangcode_ID.Name).Value = LanguageID
                                    dgvProcurement.Rows(dgr.Index).Cells(ColLanguage.Name).Value = dlg.SelectLanguage
                                    For Each dr As DataRow In dt.Rows
                                        If dr("ACQRECID").ToString = dgr.Cells(ColACQID.Name).Value.ToString Then
                                            dr("langcode") = LanguageID
                                            dr("language") = dlg.SelectLanguage
                                            dr("completeflag") = completeflag
                                        End If
                                    Next

                                End If
                            Case "tsbBudget"
                                ' Budget and unit travel to the update as one "BudgetID|UnitID"
                                ' string.
                                If acqRecord.UpdateGroblesACQ(AcqID, String.Format("{0}|{1}", BudgetID, UnitID), CheckChange, SDIValue, Editdate, Edittime, UserID, "GroBudget", completeflag) = "Success" Then
                                    dgvProcurement.Rows(dgr.Index).Cells(ColBudget_ID.Name).Value = BudgetID
                                    dgvProcurement.Rows(dgr.Index).Cells(ColBudget.Name).Value = Budgetname
                                    dgvProcurement.Rows(dgr.Index).Cells(ColUnitID_ID.Name).Value = UnitID
                                    dgvProcurement.Rows(dgr.Index).Cells(ColUnitName.Name).Value = UnitName
                                    For Each dr As DataRow In dt.Rows
                                        If dr("ACQRECID").ToString = dgr.Cells(ColACQID.Name).Value.ToString Then
                                            dr("budgetid") = BudgetID
                                            dr("budgetname") = Budgetname
                                            dr("unitid") = UnitID
                                            dr("unitname") = UnitName
                                            dr("completeflag") = completeflag
                                        End If
                                    Next

                                End If
                            Case "tsReject"
                                ' A row counts as rejected only when both the reject update and
                                ' the suggestion update succeed; only those ids are removed from
                                ' the views afterwards.
                                If acqRecord.UpdateGroblesACQ(AcqID, LanguageID, CheckChange, SDIValue, Editdate, Edittime, UserID, "Reject", completeflag) = "Success" Then

                                    Dim sgid As String = acqRecord.GetSGIDFROMACQREC(dgr.Cells(ColAcqCode.Name).Value.ToString)
                                    If acqRecord.UpdateSuggestion(0, sgid) = True Then
                                        RejectID.Add(AcqID)
                                    End If
                                End If
                            Case "tsbOrder"

                                ' Order fields are packed as
                                ' "OrderNum|OEviPath|InvoiceNum|IEviPath", so after the split
                                ' index 1 is the order evidence path and index 3 the invoice
                                ' evidence path.
                                Dim linesplitpath As String = String.Format("{0}|{1}|{2}|{3}", OrderNum, OEviPath, InvoiceNum, IEviPath)
                                If acqRecord.UpdateGroblesACQ(AcqID, linesplitpath, CheckChange, SDIValue, Editdate, Edittime, UserID, "GroOrder", completeflag) = "Success" Then
                                    Dim s() As String = linesplitpath.Split(Nothing, "|"c)
                                    If OEviPath.Length <> 0 Then

                                        ' Shown evidence name is the file's base name, an
                                        ' underscore, the edit date and time, then the extension;
                                        ' "quote.pdf" becomes "quote_" followed by the stamp and
                                        ' ".pdf". The dt row below gets the same name.
                                        dgvProcurement.Rows(dgr.Index).Cells(ColOEvi.Name).Value = String.Format("{0}_{1}{2}{3}", Path.GetFileNameWithoutExtension(s(1)), Editdate, Edittime, New FileInfo(s(1)).Extension)
                                    End If
                                    If OrderNum.Length <> 0 Then

                                        dgvProcurement.Rows(dgr.Index).Cells(ColOnum.Name).Value = OrderNum
                                    End If
                                    If IEviPath.Length <> 0 Then
                                        dgvProcurement.Rows(dgr.Index).Cells(ColIEvi.Name).Value = String.Format("{0}_{1}{2}{3}", Path.GetFileNameWithoutExtension(s(3)), Editdate, Edittime, New FileInfo(s(3)).Extension)
                                    End If
                                    If InvoiceNum.Length <> 0 Then
                                        dgvProcurement.Rows(dgr.Index).Cells(ColINum.Name).Value = InvoiceNum
                                    End If

                                    For Each dr As DataRow In dt.Rows
                                        If dr("ACQRECID").ToString = dgr.Cells(ColACQID.Name).Value.ToString Then
                                            If OrderNum.Length <> 0 Then
                                                dr("ordernumber") = OrderNum
                                            End If
                                            If OEviPath.Length <> 0 Then
                                                dr("orderevdpath") = String.Format("{0}_{1}{2}{3}", Path.GetFileNameWithoutExtension(s(1)), Editdate, Edittime, New FileInfo(s(1)).Extension)
                                            End If
                                            If InvoiceNum.Length <> 0 Then
                                                dr("invoicenumber") = InvoiceNum
                                            End If
                                            If IEviPath.Length <> 0 Then
                                                dr("invoiceevdpath") = String.Format("{0}_{1}{2}{3}", Path.GetFileNameWithoutExtension(s(3)), Editdate, Edittime, New FileInfo(s(3)).Extension)
                                            End If

                                            dr("completeflag") = completeflag

                                        End If
                                    Next
                                End If


                        End Select
                        ' Clears the selection set at the start of this row so the next row starts
                        ' with a clean highlight.
                        If dgr.Index <> -1 Then
                            dgvProcurement.Rows(dgr.Index).Selected = False
                        End If
                        ' CheckChange is False only for the first checked row handled in the batch
                        ' and True for every later one.
                        CheckChange = True
                    End If
                Next

                Select Case tsbutton.Name
                    Case "tsbProcess"
                        MessageBox.Show("อัพเดท Process เรียบร้อย")
                    Case "tsbLanguage"
                        MessageBox.Show("อัพเดท Language เรียบร้อย")
                    Case "tsbBudget"
                        MessageBox.Show("อัพเดท BudgetUnit เรียบร้อย")
                    Case "tsReject"
                        ' Removal waits until the loop ends so rows are not taken out of the grid
                        ' while it is still being enumerated; each inner search exits straight
                        ' after removing so the For Each does not continue over a changed
                        ' collection.
                        For Each barr As String In RejectID

                            For Each dgr As DataGridViewRow In dgvProcurement.Rows
                                If dgr.Cells(ColACQID.Name).Value.ToString.Equals(barr) Then
                                    dgvProcurement.Rows.RemoveAt(dgr.Index)
                                    Exit For
                                End If
                            Next
                            For Each dr As DataRow In dt.Rows
                                If dr("ACQRECID").ToString = barr Then
                                    ' Delete only marks the row; AcceptChanges then removes it
                                    ' from dt for good.
                                    dr.Delete()
                                    Exit For
                                End If
                            Next
                            dt.AcceptChanges()
                            ' Rows.Find searches by primary key, so CodeDupReport must have one
                            ' keyed on the record id; a row that is not there is skipped.
                            Dim drf As DataRow = CodeDupReport.Rows.Find(barr)
                            If Not drf Is Nothing Then
                                drf.Delete()
                            End If
                            CodeDupReport.AcceptChanges()
                            ' Runs once for each rejected id, after that id is gone from the grid,
                            ' dt and CodeDupReport.
                            ErrorWarningClick()
                        Next

                        MessageBox.Show("Reject เรียบร้อย")
                    Case "tsbOrder"
                        MessageBox.Show("Order and Invoice เรียบร้อย")
                End Select


            Catch ex As Exception
                Select Case tsbutton.Name
                    Case "tsbProcess"
                        MessageBox.Show("อัพเดท Process ผิดพลาด")
                    Case "tsbLanguage"
                        MessageBox.Show("อัพเดท Language ผิดพลาด")
                    Case "tsbBudget"
                        MessageBox.Show("อัพเดท BudgetUnit ผิดพลาด")
                    Case "tsReject"
                        ' Rows already rejected before the exception are still removed here, so
                        ' the screen matches what was written even when the batch stops part way.
                        For Each barr As String In RejectID
                            For Each dgr As DataGridViewRow In dgvProcurement.Rows
                                If dgr.Cells(ColACQID.Name).Value.ToString.Equals(barr) Then
                                    dgvProcurement.Rows.RemoveAt(dgr.Index)
                                    Exit For
                                End If
                            Next
                            For Each dr As DataRow In dt.Rows
                                If dr("ACQRECID").ToString = barr Then
                                    dr.Delete()
                                    Exit For
                                End If
                            Next
                            dt.AcceptChanges()
                            Dim drf As DataRow = CodeDupReport.Rows.Find(barr)
                            If Not drf Is Nothing Then
                                drf.Delete()
                            End If
                            CodeDupReport.AcceptChanges()
                            ErrorWarningClick()
                        Next
                        MessageBox.Show("Reject ผิดพลาด")
                    Case "tsbOrder"
                        MessageBox.Show("Order and Invoice ผิดพลาด")
                End Select
            End Try


        End If
        ' Unchecks the select-all box after every path that gets this far, including the
        ' calculation button and a caught error; the early Exit Sub paths do not reach it.
        cbAll.Checked = False
    End Sub

#Region "DuplicateLoad"
    ''' <summary>
    ''' Wired to both the Stop button and FormClosed of the progress dialog; it acts only when the
    ''' dialog's result is Cancel, asking the worker to stop and closing the dialog.
    ''' </summary>
    Private Sub stopProgress(sender As Object, e As EventArgs)

        Select Case Me.DPA.DialogResult
            Case Windows.Forms.DialogResult.Cancel

                ' CancelAsync only raises CancellationPending; the work ends early only if
                ' DuplicateDB checks it through the event args it receives.
                Me.BgDupLoad.CancelAsync()
                Me.DPA.Close()
            Case Else
        End Select

    End Sub

    Private Sub DupLoadProcess()

        ' Progress and cancellation must be enabled before RunWorkerAsync, otherwise
        ' ReportProgress and CancelAsync throw.
        Me.BgDupLoad.WorkerReportsProgress = True
        Me.BgDupLoad.WorkerSupportsCancellation = True

        ' The worker starts before DPA is created, yet its ProgressChanged and RunWorkerCompleted
        ' events are posted to this UI thread, which cannot run them until ShowDialog below starts
        ' pumping messages, so DPA is set by then.
        Me.BgDupLoad.RunWorkerAsync()

        DPA = New DlgProcessAnalysis()

        AddHandler DPA.btnStop.Click, AddressOf stopProgress
        AddHandler DPA.FormClosed, AddressOf stopProgress

        ' The bar's maximum is the row count of dt, matching the per-row count the worker reports
        ' as its progress value.
        DPA.progressStatus.Maximum = dt.Rows.Count

        ' Blocks here until RunWorkerCompleted or a cancel closes the dialog.
        DPA.ShowDialog()


    End Sub

    Private Sub BgDupLoad_DoWork(sender As System.Object, e As System.ComponentModel.DoWorkEventArgs) Handles BgDupLoad.DoWork
        ' Runs on the worker thread and replaces the form's dt with the table DuplicateDB returns;
        ' sender and e are handed on so it can report progress and see a cancel request.
        dt = DuplicateDB(dt, sender, e)

    End Sub

    Private Sub BgDupLoad_ProgressChanged(sender As System.Object, e As System.ComponentModel.ProgressChangedEventArgs) Handles BgDupLoad.ProgressChanged

        Dim ValueCount As Integer = dt.Rows.Count
        ' ProgressPercentage carries a processed-row count rather than a percentage; 37 rows of
        ' 120 shows as "37/120".
        DPA.ProgressValue = e.ProgressPercentage
        DPA.Message = String.Format("{0}/{1}", e.ProgressPercentage, ValueCount)

    End Sub


    Private Sub BgDupLoad_RunWorkerCompleted(sender As System.Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BgDupLoad.RunWorkerCompleted

        ' A cancelled run shows nothing, a failed one shows the full exception text, and in every
        ' case the dialog is closed, which releases the ShowDialog call in DupLoadProcess.
        If e.Cancelled = True Then
        ElseIf e.Error IsNot Nothing Then
            MessageBox.Show(e.Error.ToString())
        Else

        End If
        Me.DPA.Close()

    End Sub

#End Region
End Class
