Imports BelsaVik
Imports BelsaVik.Member
Imports BelsaVik.Database
Imports BelsaVik.Dates
Imports System.Data.SqlClient
Imports System.Windows.Forms.DataGridViewCellStyle
Imports System.Data.OleDb
Imports Acquisition.API
Imports ExcelDataReader
Imports System.Linq

Partial Public Class DlgImportFile
    Inherits BelsaVik._inheritForm

#Region "CreateRecord"
    Private Function CreateRecord() As ArrayList
        Dim pStrUserID As String = Users.UserID
        Dim pStrErrorInfo As String = ""
        Dim InsertError As String = ""
        Dim pStrSysDate As String = DateTime.GetServerDateTime("yyyyMMdd", True).ToString()
        Dim pStrSysTime As String = objClass.GetServerTime()
        Dim DBx As New DbExecute
        Dim pStrSqlInsert As String = ""
        Dim pStrYear As String = DateTime.GetServerDateTime("yy", True).ToString()
        Dim AcqCode As String = acqRecord.GetACQCode(pStrYear)
        Dim NewAcqCode As String
        If AcqCode.Length = 0 Then AcqCode = "0"
        Dim ACQnumber As Integer = CInt(AcqCode)
        Dim Neccessary As Boolean = False
        Dim ckIsExecute As Boolean = False
        Dim RejectList As New ArrayList
        pStrSqlInsert = "INSERT ALL "
        For Each dgrRow As DataGridViewRow In dgvResource.Rows
            If dgrRow.Cells("ColCheckBox").Value.ToString = "True" Then
                ckIsExecute = True
                RejectList.Add(dgrRow.Cells("ACQCODE").Value.ToString)
                pStrSqlInsert &= "INTO LIB_ACQRECORD(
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
                    Dim amtCode As String = ""
                    ACQnumber += 1
                    NewAcqCode = ACQnumber.ToString()
                    Dim x As Integer = NewAcqCode.Length + 1
                    For i = x To 5
                        amtCode &= "0"
                    Next
                    NewAcqCode = String.Format("ACQ{0}{1}{2}", pStrYear, amtCode, NewAcqCode)
                    .CREATEDATE = pStrSysDate
                    .CREATETIME = Replace(pStrSysTime, "'", "''")
                    .TITLE = ckDGVnull(dgrRow.Cells(ColTitle.Name).Value.ToString().Replace("'", "''").Trim())
                    .AUTHOR = ckDGVnull(dgrRow.Cells(ColAuthor.Name).Value.ToString().Replace("'", "''").Trim())
                    .ISN = Replace(ckDGVnull(dgrRow.Cells(ColISN.Name).Value), "'", "''")
                    .QUANTITY = CInt(dgrRow.Cells(ColQuantity.Name).Value)
                    .COVERPRICE = CDec(dgrRow.Cells(ColCoverPrice.Name).Value)
                    .NETPRICE = CDec(dgrRow.Cells(ColNetPrice.Name).Value)
                    .BUDGETID = dgrRow.Cells("ColBudgetID").Value.ToString().Replace("'", "''")
                    .UNIT = Replace(ckDGVnull(dgrRow.Cells(ColUnit.Name).Value), "'", "''")
                    .PRIOID = 1
                    .CLOSEDATE = pStrSysDate
                    .CLOSETIME = pStrSysTime
                    .CREATEOFFICER = pStrUserID
                    .CLOSEOFFICER = pStrUserID
                    .ORDERNUMBER = ""
                    .ORDEREVDPATH = ""
                    .INVOICENUMBER = ""
                    .INVOICEEVDPATH = ""
                    .ACQRECCODE = NewAcqCode
                    .UNITID = dgrRow.Cells(ColUnitID.Name).Value.ToString().Replace("'", "''")
                    .Copy = CInt(dgrRow.Cells("ColCopy").Value)
                    .ACQRECSTATUS = "1"
                    .PUBLISHERID = "0"
                    .VDID = Replace(acqRecord.GetVendorByvdname(ckDGVnull(dgrRow.Cells(ColVendor.Name).Value)), "'", "''")
                    .ACQRECSOURCEID = "2"
                    .LANGCODE = dgrRow.Cells("ColLangCode").Value.ToString().Replace("'", "''")

                    If dgrRow.Cells("ColExpireDate").Value.ToString.Length <> 0 Then
                        Dim date_timeColEX As String = dgrRow.Cells(ColExpireDate.Name).Value.ToString()
                        .EXPIREDATE = Replace(acqRecord.ReDate(date_timeColEX, "Month", Lang, ""), "'", "''")
                    Else
                        .EXPIREDATE = ""
                    End If

                    .ACQRECTYPEID = dgrRow.Cells("ColSetType").Value.ToString().Replace("'", "''")
                    .NOTE = ckDGVnull(dgrRow.Cells(ColNote.Name).Value.ToString().Replace("'", "''"))
                    .YEAR = ckDGVnull(dgrRow.Cells(ColYear.Name).Value.ToString().Replace("'", "''"))
                    .EDITION = ckDGVnull(dgrRow.Cells(ColEdition.Name).Value.ToString().Replace("'", "''"))
                    .LOCATIONID = dgrRow.Cells(ColLocationID.Name).Value.ToString().Replace("'", "''")
                    .REASON = ckDGVnull(dgrRow.Cells(ColReason.Name).Value.ToString().Replace("'", "''"))

                    Dim amtNeccessaryList As New ArrayList
                    amtNeccessaryList = acqRecord.NecessaryField(.AUTHOR, .BUDGETID, .Copy.ToString(),
                                                              .COVERPRICE.ToString(), .EDITION, .EXPIREDATE,
                                                              .INVOICEEVDPATH, .INVOICENUMBER, .ISN, .LANGCODE,
                                                              .LOCATIONID, .NETPRICE.ToString(), .NOTE, .ORDEREVDPATH,
                                                              .ORDERNUMBER, .PRIOID.ToString(), .PUBLISHERID, .QUANTITY.ToString(),
                                                              .REASON, .TITLE, .UNIT, .UNITID, .VDID, .YEAR, _Neccessary)
                    If Not amtNeccessaryList.Count = 0 Then
                        .COMPLETEFLAG = 0
                    Else
                        .COMPLETEFLAG = 1
                    End If
                    pStrSqlInsert &= String.Format("VALUES('{0}',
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
                                        .CREATEDATE, .CREATETIME, .TITLE, .AUTHOR, .ISN, .QUANTITY,
                                        .COVERPRICE, .NETPRICE, .COMPLETEFLAG, .BUDGETID, .UNIT, .PRIOID,
                                        .CREATEOFFICER, .ORDERNUMBER, .ORDEREVDPATH, .INVOICENUMBER, .INVOICEEVDPATH,
                                        .ACQRECCODE, .UNITID, .Copy, .ACQRECSTATUS, .PUBLISHERID, .VDID,
                                        .ACQRECSOURCEID, .LANGCODE, .EXPIREDATE, .ACQRECTYPEID, .NOTE, .YEAR,
                                        .EDITION, .LOCATIONID, .REASON)
                End With
                pStrSqlInsert &= Environment.NewLine
            End If
        Next
        pStrSqlInsert &= "SELECT * FROM dual"
        If ckIsExecute Then
            Try
                DBx.Execute(pStrSqlInsert)
                pStrErrorInfo = DBx.GetError
                If pStrErrorInfo <> "" Then '// 06.0502.01
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3} ", "06", formID, 2, 1) & pStrErrorInfo, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    RejectList.Clear()
                    Return RejectList
                Else
                    Return RejectList
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 2, 1) & vbNewLine & pStrErrorInfo & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                RejectList.Clear()
                Return RejectList
            End Try

        Else
            MessageBox.Show("Don't Insert")
            Return RejectList
        End If
    End Function
#End Region
    Public Function RemoveRecordByFilterPassedBlockAsync(ByVal XAcqCode As String) As Boolean
        Try
            If FilterMode = ModeDatas.FilterModePassed OrElse FilterMode = ModeDatas.FilterModeBlock Then
                If FilterMode = ModeDatas.FilterModePassed Then
                    Dim dr As DataRow = dtRecord.Rows.Find(XAcqCode)
                    If Not dr Is Nothing Then
                        If Not dr("MarkColWarning").ToString() = "" Then
                            If Me.InvokeRequired Then
                                Me.Invoke(New MethodInvoker(Sub() updateUI(XAcqCode)))
                            Else
                                updateUI(XAcqCode)
                            End If
                        End If
                    End If
                Else
                    Dim dr As DataRow = dtRecord.Rows.Find(XAcqCode)
                    If Not dr Is Nothing Then
                        If dr("MarkColWarning").Equals("") Then
                            If Me.InvokeRequired Then
                                Me.Invoke(New MethodInvoker(Sub() updateUI(XAcqCode)))
                            Else
                                updateUI(XAcqCode)
                            End If
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
        End Try
    End Function

    Private Sub updateUI(XAcqCode As String)
        For Each drv As DataGridViewRow In dgvResource.Rows
            If drv.Cells(ACQCODE.Name).Value.ToString().Equals(XAcqCode) Then
                dgvResource.Rows.RemoveAt(drv.Index)
            End If
        Next
        Dim i As Integer = 1
        For Each drv As DataGridViewRow In dgvResource.Rows
            drv.Cells(ColnCount.Name).Value = i
            i += 1
        Next
    End Sub

    Private Function RemoveDGVanddtRecord(ByVal Rejectlist As ArrayList) As Boolean
        Try
            For Each rejectCode As String In Rejectlist
                ' Both loops walk a copy, because deleting or removing from the collection being
                ' walked ends the walk with an error.
                For Each dr As DataRow In dtRecord.Select()
                    If dr("ACQCODE").ToString() = rejectCode Then
                        dr.Delete()
                    End If
                Next
                dtRecord.AcceptChanges()
                For Each drv As DataGridViewRow In dgvResource.Rows.Cast(Of DataGridViewRow).ToArray()
                    If drv.Cells(ACQCODE.Name).Value.ToString().Equals(rejectCode) Then
                        dgvResource.Rows.RemoveAt(drv.Index)
                    End If
                Next
                Dim dupRow As DataRow = CodeDupReport.Rows.Find(rejectCode)
                If Not dupRow Is Nothing Then
                    dupRow.Delete()
                End If
                CodeDupReport.AcceptChanges()
            Next
            Dim i As Integer = 1
            For Each drv As DataGridViewRow In dgvResource.Rows
                drv.Cells(ColnCount.Name).Value = i
                i += 1
            Next
            Return True
        Catch ex As Exception
            MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End Try
    End Function

    Public Enum ModeDatas
        ImportMode = 0
        EditMode
        GrobalModeLang
        GrobalModeLoca
        GrobalModeBudg
        CreateMode
        FilterModeAll
        FilterModePassed
        FilterModeBlock
    End Enum
    Private Enum TypeData
        DT = 0
        DGV = 1
    End Enum

End Class
