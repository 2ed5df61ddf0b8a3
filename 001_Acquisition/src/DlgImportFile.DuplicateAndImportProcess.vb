Imports Acquisition.ValueType
Imports System.ServiceModel
Imports System.Threading
Imports BelsaVik.Constants
Imports System.IO
Imports BelsaVik
Imports System.ComponentModel

Partial Public Class DlgImportFile
    Inherits BelsaVik._inheritForm

    Private Sub DuplicateProcess(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
        Dim worker As BackgroundWorker = CType(sender, BackgroundWorker)
        Dim dtCheck As DataTable = acqRecord.LoadAllReCord()
        Dim tyDup = _Duplicate
        Dim chkDup As New Hashtable
        Dim strTitle As String = ""
        Dim strAuthor As String = ""
        Dim strISBN As String = ""
        Dim strAllText As String = ""
        Dim intSum As Integer = 0
        Try
            CodeDupReport.Columns.Add("ACQRECORD", GetType(String))
            CodeDupReport.Columns.Add("ACQCODE", GetType(String))
            CodeDupReport.Columns.Add("ACQID", GetType(String))
            CodeDupReport.Columns.Add("BIB", GetType(String))
        Catch ex As Exception

        End Try
        CodeDupReport.Rows.Clear()
        For Each R As DataRow In dtCheck.Rows
            strAllText = ""
            If InStr(tyDup, "/Title/") > 0 Then
                If R.Item("TITLE").ToString.Length <> 0 Then
                    strTitle = Replace(R.Item("TITLE").ToString, "'", "''")
                    strTitle = strTitle.Replace("   ", "")
                    strTitle = strTitle.Replace("  ", "")
                    strTitle = strTitle.Replace(" ", "")
                    strAllText += strTitle
                End If
            End If
            If InStr(tyDup, "/Author/") > 0 Then
                If R.Item("AUTHOR").ToString.Length <> 0 Then
                    strAuthor = Replace(R.Item("AUTHOR").ToString, "'", "''")
                    strAuthor = strAuthor.Replace("   ", "")
                    strAuthor = strAuthor.Replace("  ", "")
                    strAuthor = strAuthor.Replace(" ", "")
                    strAllText += strAuthor
                End If
            End If
            If InStr(tyDup, "/ISN/") > 0 Then
                If R.Item("ISN").ToString.Length <> 0 Then
                    strISBN = R.Item("ISN").ToString.Replace("-", "")
                    strAllText += strISBN
                End If
            End If
            strAllText = strAllText.ToLower.Trim
            R.Item("DUPDATA") = strAllText
        Next
        Try
            For Each r As DataRow In dtCheck.Rows
                intSum += 1
                Dim strWhereText As String
                Dim dvDATAfile As DataView
                strAllText = ""
                Dim foundDupRecord As Boolean
                Dim found As Boolean
                Dim foundDB As Boolean
                listDupRecordACQRECID.Clear()
                checkDupDB.Clear()
                listDupFileRecID.Clear()
                ACQRECIDs = ""
                BIBIDs = ""
                FileRECID = ""
                strTitle = ""
                strAuthor = ""
                strISBN = ""
                If InStr(tyDup, "/Title/") > 0 Then
                    If r.Item("TITLE").ToString.Length <> 0 Then
                        strTitle = Replace(r.Item("TITLE").ToString, "'", "''")
                        strTitle = strTitle.Replace("   ", "")
                        strTitle = strTitle.Replace("  ", "")
                        strTitle = strTitle.Replace(" ", "")
                        strAllText += strTitle
                    End If
                End If
                If InStr(tyDup, "/Author/") > 0 Then
                    If r.Item("AUTHOR").ToString.Length <> 0 Then
                        strAuthor = Replace(r.Item("AUTHOR").ToString, "'", "''")
                        strAuthor = strAuthor.Replace("   ", "")
                        strAuthor = strAuthor.Replace("  ", "")
                        strAuthor = strAuthor.Replace(" ", "")
                        strAllText += strAuthor
                    End If
                End If
                If InStr(tyDup, "/ISN/") > 0 Then
                    If r.Item("ISN").ToString.Length <> 0 Then
                        strISBN = r.Item("ISN").ToString.Replace("-", "")
                        strAllText += strISBN
                    End If
                End If
                strAllText = strAllText.ToLower.Trim
                If strAllText <> "" Then
                    strWhereText = acqRecord.RepleceForFilter(strAllText)
                    strWhereText = String.Format("ACQCODE <> '{0}' AND DUPDATA like '%{1}%' ", r.Item("ACQCODE").ToString, strWhereText)
                    dvDATAfile = New DataView(dtCheck, strWhereText, "", DataViewRowState.CurrentRows)
                    If dvDATAfile.Count <> 0 Then
                        For Each dataRow As DataRowView In dvDATAfile
                            listDupFileRecID.Add(dataRow.Row("ACQCODE").ToString)
                        Next
                        r.Item("FileDupFlag") = "1"
                        found = True
                    Else
                        r.Item("FileDupFlag") = "0"
                        found = False
                    End If
                Else
                    r.Item("FileDupFlag") = "0"
                    found = False
                End If
                'CHeckDuplicated with Another DB
                If tyDup <> "" Then checkDupDB = acqRecord.Duplicatecheck(strTitle, strAuthor, strISBN, tyDup)
                If checkDupDB.Count = 0 Then
                    r.Item("DBDupFlag") = "0"
                    foundDB = False
                Else
                    r.Item("DBDupFlag") = "1"
                    foundDB = True
                End If
                'checkDupAcqRecord
                strAllText = acqRecord.RepleceForFilter(strAllText)
                Dim StrWhere As String = String.Format("ACQRECTYPEID = {0} AND DUPDATA like '%{1}%' ", SelectTypeID, strAllText)
                Dim dvDATAsource As New DataView(dtCheck, StrWhere, "", DataViewRowState.CurrentRows)
                If tyDup <> "" AndAlso strAllText <> "" Then
                    If dvDATAsource.Count <> 0 Then
                        For Each dataRow As DataRowView In dvDATAsource
                            listDupRecordACQRECID.Add(dataRow.Row("ACQRECID").ToString)
                        Next
                        r.Item("ACQDupFlag") = "1"
                        foundDupRecord = True
                    Else
                        r.Item("ACQDupFlag") = "0"
                        foundDupRecord = False
                    End If
                Else
                    r.Item("ACQDupFlag") = "0"
                    foundDupRecord = False
                End If
                If foundDupRecord Then
                    For Each ACQRECID As String In listDupRecordACQRECID
                        ACQRECIDs &= ACQRECID.ToString & ","
                    Next
                    If ACQRECIDs.Length <> 0 Then
                        ACQRECIDs = Mid(ACQRECIDs, 1, Len(ACQRECIDs) - 1)
                    End If
                End If
                If foundDB Then
                    For Each BIBID As String In checkDupDB
                        BIBIDs &= BIBID.ToString & ","
                    Next
                    If BIBIDs.Length <> 0 Then
                        BIBIDs = Mid(BIBIDs, 1, Len(BIBIDs) - 1)
                    End If
                End If
                If found Then
                    For Each fileRec As String In listDupFileRecID
                        FileRECID &= fileRec.ToString & ","
                    Next
                    If FileRECID.Length <> 0 Then
                        FileRECID = Mid(FileRECID, 1, Len(FileRECID) - 1)
                    End If
                End If
                CodeDupReport.Rows.Add(r.Item("ACQCODE").ToString, FileRECID, ACQRECIDs, BIBIDs)
                _RowCount += 1
                worker.ReportProgress(_RowCount)
                If worker.CancellationPending Then
                    e.Cancel = True
                    Exit Sub
                End If
            Next

            Thread.Sleep(300)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub ImportProcess(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
        Dim worker As BackgroundWorker = CType(sender, BackgroundWorker)
        Dim userid As String = Member.Users.UserID
        Dim idx As String = ""
        Dim Error_ As String = ""
        worker.ReportProgress(_RowCount)
        Dim ServerdateNow As String = Dates.DateTime.GetServerDateTime("yyyyMMdd", True).ToString
        Dim ServertimeNow As String = objClass.GetServerTime
        Dim dbInsertAcq As New Database.DbExecute
        Dim sqlInsert As String = ""
        Dim y As String = Dates.DateTime.GetServerDateTime("yy", True).ToString
        Dim lastACQ As String = acqRecord.GetACQCode(y)
        If lastACQ.Length = 0 Then lastACQ = "0"
        Dim intac As Integer = CInt(lastACQ)
        Dim changeBtn As Boolean = False
        Dim flagForInsert As Boolean = False
        sqlInsert = "INSERT ALL "
        For Each resourceRow As DataGridViewRow In dgvResource.Rows
            If resourceRow.Cells("ColCheckBox").Value.ToString = "True" Then
                If CInt(resourceRow.Cells("ColQuantity").Value) <= 0 Then
                    MessageBox.Show(String.Format("รายการ {0} ต้องมีจำนวนมากกว่า 1", resourceRow.Cells("ColTitle").Value))
                    e.Cancel = True
                    Exit Sub
                End If
                flagForInsert = True
                sqlInsert += "INTO LIB_ACQRECORD(
                                    createdate,
                                    createtime,
                                    title,
                                    author,
                                    isbnissn,
                                    quantity,
                                    coverprice,
                                    netprice,
                                    completeflag,
                                    budgetid,
                                    unit,
                                    prioid,
                                    createofficer,
                                    ordernumber,
                                    orderevdpath,
                                    invoicenumber,
                                    invoiceevdpath,
                                    acqreccode,
                                    unitid,
                                    copy,
                                    acqrecstatusid,
                                    publisherid,
                                    vdid,
                                    acqrecsourceid,
                                    langcode,
                                    expiredate,
                                    acqrectypeid,
                                    note,
                                    year,
                                    edition,
                                    locationid,
                                    reason) "
                With _DataTosql
                    Dim strACQ As String = ""
                    Dim lenStr As Integer
                    intac += 1
                    lastACQ = intac.ToString
                    lenStr = lastACQ.Length + 1
                    For l As Integer = lenStr To 5
                        strACQ += "0"
                    Next
                    lastACQ = String.Format("ACQ{0}{1}{2}", y, strACQ, lastACQ)
                    .CREATEDATE = ServerdateNow
                    .CREATETIME = ServertimeNow
                    .TITLE = resourceRow.Cells("ColTitle").Value.ToString.Replace("'", "''").Trim

                    .AUTHOR = resourceRow.Cells("ColAuthor").Value.ToString.Replace("'", "''").Trim
                    .ISN = resourceRow.Cells("ColISN").Value.ToString.Replace("'", "''")
                    .QUANTITY = CInt(resourceRow.Cells("ColQuantity").Value)
                    .COVERPRICE = CDec(resourceRow.Cells("ColCoverPrice").Value)
                    .NETPRICE = CDec(resourceRow.Cells("ColNetPrice").Value)
                    .BUDGETID = resourceRow.Cells("ColBudgetID").Value.ToString.Replace("'", "''")
                    .UNIT = resourceRow.Cells("ColUnit").Value.ToString.Replace("'", "''")
                    .PRIOID = 1
                    .CLOSEDATE = ServerdateNow
                    .CLOSETIME = ServertimeNow
                    .CREATEOFFICER = userid
                    .CLOSEOFFICER = userid
                    .ORDERNUMBER = ""
                    .ORDEREVDPATH = ""
                    .INVOICENUMBER = ""
                    .INVOICEEVDPATH = ""
                    .ACQRECCODE = lastACQ
                    .UNITID = resourceRow.Cells(ColUnitID.Name).Value.ToString.Replace("'", "''")
                    .Copy = CInt(resourceRow.Cells("ColCopy").Value)

                    .ACQRECSTATUS = "1"
                    .PUBLISHERID = "0"
                    .VDID = "0"
                    .ACQRECSOURCEID = "2"
                    .LANGCODE = resourceRow.Cells("ColLangCode").Value.ToString.Replace("'", "''")
                    If resourceRow.Cells("ColExpireDate").Value.ToString.Length <> 0 Then
                        Dim T As String = resourceRow.Cells("ColExpireDate").Value.ToString.Replace("'", "''")
                        Dim spittedText As String() = T.Split(New Char() {"/"c})
                        .EXPIREDATE = String.Format("{0}{1}{2}", spittedText(2), spittedText(1), spittedText(0))
                    Else
                        .EXPIREDATE = ""
                    End If
                    .ACQRECTYPEID = resourceRow.Cells("ColSetType").Value.ToString.Replace("'", "''")
                    .NOTE = resourceRow.Cells("ColNote").Value.ToString.Replace("'", "''")
                    .YEAR = resourceRow.Cells("ColYear").Value.ToString.Replace("'", "''")
                    .EDITION = resourceRow.Cells("ColEdition").Value.ToString.Replace("'", "''")
                    .LOCATIONID = resourceRow.Cells("ColLocationID").Value.ToString.Replace("'", "''")
                    .REASON = resourceRow.Cells("ColReason").Value.ToString.Replace("'", "''")
                    Dim Neccessary_List As New ArrayList
                    Neccessary_List = acqRecord.NecessaryField(.AUTHOR, .BUDGETID, .Copy.ToString, .COVERPRICE.ToString, .EDITION,
                                                               .EXPIREDATE, .INVOICEEVDPATH, .INVOICENUMBER, .ISN, .LANGCODE, .LOCATIONID,
                                                               .NETPRICE.ToString, .NOTE, .ORDEREVDPATH, .ORDERNUMBER, .PRIOID.ToString,
                                                               .PUBLISHERID, .QUANTITY.ToString, .REASON, .TITLE, .UNIT, .UNITID,
                                                               .VDID, .YEAR, _Neccessary)
                    If Neccessary_List.Count <> 0 Then
                        .COMPLETEFLAG = 0
                    Else
                        .COMPLETEFLAG = 1
                    End If
                    sqlInsert &= String.Format("VALUES('{0}',
                                        '{1}', 
                                        '{2}', 
                                        '{3}', 
                                        '{4}', 
                                        '{5}', 
                                        '{6}', 
                                        '{7}', 
                                        '{8}', 
                                        '{9}', 
                                        '{10}', 
                                        '{11}',
                                        '{12}',
                                        '{13}',
                                        '{14}',
                                        '{15}',
                                        '{16}',
                                        '{17}',
                                        '{18}',
                                        '{19}',
                                        '{20}',
                                        '{21}',
                                        '{22}',
                                        '{23}',
                                        '{24}',
                                        '{25}',
                                        '{26}',
                                        '{27}',
                                        '{28}',
                                        '{29}',
                                        '{30}',
                                        '{31}')",
                                               .CREATEDATE,
                                               .CREATETIME,
                                               .TITLE,
                                               .AUTHOR,
                                               .ISN,
                                               .QUANTITY,
                                               .COVERPRICE,
                                               .NETPRICE,
                                               .COMPLETEFLAG,
                                               .BUDGETID,
                                               .UNIT,
                                               .PRIOID,
                                               .CREATEOFFICER,
                                               .ORDERNUMBER,
                                               .ORDEREVDPATH,
                                               .INVOICENUMBER,
                                               .INVOICEEVDPATH,
                                               .ACQRECCODE,
                                               .UNITID,
                                               .Copy,
                                               .ACQRECSTATUS,
                                               .PUBLISHERID,
                                               .VDID,
                                               .ACQRECSOURCEID,
                                               .LANGCODE,
                                               .EXPIREDATE,
                                               .ACQRECTYPEID,
                                               .NOTE,
                                               .YEAR,
                                               .EDITION,
                                               .LOCATIONID,
                                               .REASON)
                    sqlInsert &= Environment.NewLine
                    _RowCount += 1
                    worker.ReportProgress(RowCount)
                    If worker.CancellationPending Then
                        e.Cancel = True
                        Exit For
                    End If
                End With
            End If
        Next
        If e.Cancel Then
            ImportComplete = False
            Exit Sub
        End If
        sqlInsert &= "SELECT * FROM dual"
        If flagForInsert Then
            Try
                dbInsertAcq.Execute(sqlInsert)
                Error_ = dbInsertAcq.GetError

                If Error_ <> "" Then
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3} ", "06", formID, 2, 1) & Error_, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ImportComplete = False
                    Exit Sub
                End If
                worker.ReportProgress(RowAll)
                Thread.Sleep(1000)
                ImportComplete = True
            Catch ex As Exception
                ImportComplete = False
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 2, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End Try
        Else
            ImportComplete = False
            MessageBox.Show("Don't Insert")
            Exit Sub
        End If
    End Sub

    Private Sub SeeFileTSM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SeeFileTSM.Click
        GetReportDup("File")
    End Sub

    Private Sub DupRecTSM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SeeRecTSM.Click
        GetReportDup("REC")
    End Sub

    Private Sub DupDBTSM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SeeDBTSM.Click
        GetReportDup("DB")
    End Sub

    Private Sub SeeALLTSM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SeeALLTSM.Click
        GetReportDup("All")
    End Sub

    Private Sub GetReportDup(ByVal type As String)
        Dim index As Integer = dgvResource.CurrentRow.Index
        Dim wh As String = String.Format(" ACQRECORD = '{0}'", dgvResource.Rows(index).Cells(ACQCODE.Name).Value.ToString)
        Dim dv As New DataView(CodeDupReport, wh, "", DataViewRowState.CurrentRows)

        ACQRECIDs = dv.Item(0).Item("ACQID").ToString
        BIBIDs = dv.Item(0).Item("BIB").ToString
        FileRECID = dv.Item(0).Item("ACQCODE").ToString
        Select Case type
            Case "File"
                DetailDuplicate(FileRECID, "", "")
            Case "REC"
                DetailDuplicate("", ACQRECIDs, "")
            Case "DB"
                DetailDuplicate("", "", BIBIDs)
            Case "", "All"
                DetailDuplicate(FileRECID, ACQRECIDs, BIBIDs)
            Case Else
        End Select
    End Sub

    Private Sub DetailDuplicate(ACQFiles As String, ACQIDs As String, BIBIDs As String)
        Dim dlgDupDetaila As New DlgDupDetail("")
        Dim dtFileCode As New DataTable
        Dim dtAcqID As New DataTable
        Dim dtBIB As New DataTable
        Dim idx As Integer = 0
        Dim idrec As Integer = 0
        Dim idddb As Integer = 0
        If ACQFiles.Length <> 0 Then
            Dim strWhere As String = ""
            If InStr(ACQFiles, ",") > 1 Then
                Dim splitFileRec As String() = ACQFiles.Split(New Char() {Nothing, ","c})
                Dim foundFirst As Boolean = False
                For Each FileACQCode As String In splitFileRec
                    If Not foundFirst Then
                        strWhere &= String.Format("ACQCODE = '{0}' ", FileACQCode)
                        foundFirst = True
                    Else
                        strWhere &= String.Format("OR ACQCODE = '{0}' ", FileACQCode)
                    End If
                Next
            Else
                strWhere &= String.Format("ACQCODE = '{0}'", ACQFiles)
            End If
            Dim dv As New DataView(dtRecord, strWhere, "", DataViewRowState.CurrentRows)
            dtFileCode = dv.ToTable
            For Each dtFILErow As DataRow In dtFileCode.Rows
                idx += 1
                dlgDupDetaila.dgvDetailFileRecord.Rows.Add(idx, String.Format("{0}", dtFILErow.Item("ACQCODE")), dtFILErow.Item("ACQCODE"))
            Next
            If dlgDupDetaila.DufualtType = "" Then dlgDupDetaila.DufualtType = "File"
        Else
            dlgDupDetaila.TCL.TabPages.RemoveByKey("FileRecord")
        End If
        If ACQIDs.Length <> 0 Then
            dtAcqID = acqRecord.Getinfomation(ACQIDs)
            For Each dtACQrow As DataRow In dtAcqID.Rows
                idrec += 1
                dlgDupDetaila.dgvDetailACQRecord.Rows.Add(idrec, String.Format("{0}", dtACQrow.Item("acqreccode")), dtACQrow.Item("acqrecid"))
            Next
            If dlgDupDetaila.DufualtType = "" Then dlgDupDetaila.DufualtType = "Rec"
        Else
            dlgDupDetaila.TCL.TabPages.RemoveByKey("ACQRecord")
        End If
        If BIBIDs.Length <> 0 Then
            dtBIB = acqRecord.GetinfomationBIBID(BIBIDs)
            For Each dtBiBrow As DataRow In dtBIB.Rows
                idddb += 1
                dlgDupDetaila.dgvSHowDetailDB.Rows.Add(CStr(False), idddb, String.Format("{0}", dtBiBrow.Item("bibid")), dtBiBrow.Item("bibid"))
            Next
            If dlgDupDetaila.DufualtType = "" Then dlgDupDetaila.DufualtType = "Bib"
        Else
            dlgDupDetaila.TCL.TabPages.RemoveByKey("Bib")
        End If

        dlgDupDetaila.FileRecord.Text = String.Format("File Record ({0})", idx)
        dlgDupDetaila.ACQRecord.Text = String.Format("Acquisition Record ({0})", idrec)
        dlgDupDetaila.Bib.Text = String.Format("Bibliographic ({0})", idddb)

        dlgDupDetaila.btNewBiB.Enabled = False
        dlgDupDetaila.btMergeMaster.Enabled = False
        dlgDupDetaila.BIBMASTER = ""
        dlgDupDetaila.NewBIBorError = "New"
        dlgDupDetaila.DupFieldMark = Duplicate
        dlgDupDetaila.PrecatFlag = Precat
        dlgDupDetaila.dtAllFile = dtFileCode
        dlgDupDetaila.dtAllID = dtAcqID
        dlgDupDetaila.dtAllBIB = dtBIB
        dlgDupDetaila.ShowDialog()
    End Sub

    Private Sub bgWorker_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgWorker.DoWork
        Select Case ModeProcess
            Case "SetLang"
                If RowCount > RowAll Then Exit Sub
                NeccessaryProcess(sender, e)
            Case "SetLocation"
                If RowCount > RowAll Then Exit Sub
                NeccessaryProcess(sender, e)
            Case "SetBudget"
                If RowCount > RowAll Then Exit Sub
                NeccessaryProcess(sender, e)
            Case "ImportToDB"
                If RowCount > RowAll * 2 Then Exit Sub
                ImportProcess(sender, e)
            Case "RecheckNec"
                NeccessaryProcess(sender, e)
            Case Else
                Dim maxRow As Integer = RowAll
                If RowCount > maxRow Then Exit Sub
                NeccessaryProcess(sender, e)
                If RowCount > maxRow Then Exit Sub
                DuplicateProcess(sender, e)
        End Select
    End Sub

End Class
