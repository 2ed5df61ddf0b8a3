' Loads circulation records saved while offline from an XML file and lists them in the pending
' grid. On import, each listed row is written to the database as a new checkout, or as a renewal
' if the item is already on loan. The due date is kept from the file, set to one fixed date, or
' recalculated from the item and patron policy. Rows that import are removed from the XML file and
' logged, and the rows left in the file are then renamed to a failed file that can be reloaded.
' The per-row results can be exported to Excel or to a delimited text file.
Imports Oracle.ManagedDataAccess.Client
Imports Microsoft.Reporting.WinForms
Imports System.IO
Imports System.Text
Imports BelsaVik.Dates.DateTime
Public Class FrmCirOffLineImport
    Const formID As Integer = 23
    ''' <summary>
    ''' Source file of pending offline checkouts. LoadOffLineData reads it, delBorrow rewrites it
    ''' after each successful row, and ImportData renames it to cirFailedFilePath once the run ends.
    ''' </summary>
    Dim cirFilePath As String = My.Application.Info.DirectoryPath & "/DbOffline/Borrow.xml"
    ''' <summary>
    ''' Holds the rows still in the source file after an import. tsbreload_Click renames it back to
    ''' Borrow.xml so those rows can be retried.
    ''' </summary>
    Dim cirFailedFilePath As String = My.Application.Info.DirectoryPath & "/DbOffline/CirOfflineImpFailed.xml"
    ''' <summary>
    ''' Excel objects are shared by ExportEXCELFile, which creates and fills them, and ExportResult,
    ''' which saves the workbook and quits Excel.
    ''' </summary>
    Dim excel As Microsoft.Office.Interop.Excel.Application
    Dim wBook As Microsoft.Office.Interop.Excel.Workbook
    Dim wSheet As Microsoft.Office.Interop.Excel.Worksheet
    ''' <summary>
    ''' Starts as today in yyyyMMdd form, and LoadOffLineData lowers it to the earliest checkout
    ''' date it reads. Since both sides are yyyyMMdd strings, plain string comparison gives date
    ''' order. ImportData uses it to reject a fixed due date earlier than any checkout.
    ''' </summary>
    Dim minCheckoutdate As String = Now.Date.ToString("yyyyMMdd")
    ''' <summary>
    ''' Fixed due date in yyyyMMdd form, set in ImportData only when the fixed-date option is
    ''' checked.
    ''' </summary>
    Dim fixDuedate As String
    Dim actdt() As String
    ''' <summary>
    ''' Export table rebuilt by ExportResult from the result grid, then read by ExportEXCELFile and
    ''' ExportCSVFile.
    ''' </summary>
    Dim dtresult As DataTable
    Dim totalimport As Integer
    ''' <summary>
    ''' Field separator chosen in the delimiter dialog just before a CSV export. ExportCSVFile
    ''' appends it after every value.
    ''' </summary>
    Dim DelimitChar As String

    Public Sub unloadMe()
        Me.Close()
    End Sub

    Private Sub FrmCirOffLineImport_Load(sender As Object, e As System.EventArgs) Handles Me.Load

        If BelsaVik.Member.UserPrivilege.Permission("CIRPRIVFLAG") = False Then
            MessageBox.Show(getMessage("คุณไม่มีสิทธิทำรายการ"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ' The close is queued instead of done inside Load, so the form is shut down after the
            ' Load handler returns.
            Me.BeginInvoke(New MethodInvoker(AddressOf Me.unloadMe))
        End If
    End Sub


    Public Overrides Sub Refresh()
        MyBase.Refresh()

        ' Each Refresh reloads the pending grid from the offline XML file.
        LoadOffLineData()
    End Sub

    Public Function LoadOffLineData() As Boolean
        ' The pending grid and export table are emptied first, so a reload never appends to stale
        ' rows.
        dgvBorrow.Rows.Clear()
        dtresult = New DataTable

        Try
            ' Returns False only when the file is missing or has no table. After an exception the
            ' method still reaches Return True, having shown code 03.23.1.1.
            If File.Exists(cirFilePath) = False Then Return False

            Dim ds As New DataSet()

            ds.ReadXml(cirFilePath)
            If ds Is Nothing OrElse ds.Tables.Count = 0 Then
                ds.Dispose()
                Return False
            End If

            For Each dr As DataRow In ds.Tables(0).Rows
                ' Lowers minCheckoutdate whenever a row's checkout date string sorts before it.
                If minCheckoutdate > dr("bordate").ToString Then minCheckoutdate = dr("bordate").ToString
                ' Cells are: unchecked box, row number (filled by RowPrePaint), member code,
                ' barcode, formatted checkout date and time, formatted due date, officer, then the
                ' raw bordate, bortime and duedate strings. ImportData reads those raw strings
                ' back.
                dgvBorrow.Rows.Add(False, "", dr("memberid").ToString, _
                                   dr("barcode").ToString, _
                                   CDate(to_ShortDate(dr("bordate").ToString)).ToString("dd MMM yyyy", System.Threading.Thread.CurrentThread.CurrentUICulture) & " " & to_LongTime(dr("bortime").ToString), _
                                   CDate(to_ShortDate(dr("duedate").ToString)).ToString("dd MMM yyyy", System.Threading.Thread.CurrentThread.CurrentUICulture), _
                                   dr("officerid").ToString, dr("bordate").ToString, _
                                   dr("bortime").ToString, dr("duedate").ToString)
            Next
            ds.Dispose()
            ' Shows the row count with thousands separators, for example 1,250.
            lbltotal.Text = dgvBorrow.Rows.Count.ToString("n0")
            If dgvBorrow.RowCount > 0 Then tsbImport.Enabled = True
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", formID, 1, "1") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try

        Return True
    End Function

    ''' <summary>
    ''' Processes every pending row in order and returns False only when the user declines or the
    ''' fixed due date fails the check. All other outcomes, including errors shown from the catch
    ''' block, return True.
    ''' </summary>
    Public Function ImportData() As Boolean
        TimeServer()
        If MessageBox.Show(getMessage("คุณต้องการนำข้อมูลเข้า {0} รายการ ใช่หรือไม่?", dgvBorrow.RowCount), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
        Else
            Return False
        End If

        Try
            If rbtfixDuedate.Checked = True Then
                Me.fixDuedate = dtpNewduedate.Value.Date.ToString("yyyyMMdd")
                ' Rejects the whole run when the fixed date sorts before the earliest loaded
                ' checkout. For example, a fixed date a day earlier than the oldest bordate stops
                ' the run before any row is written.
                If minCheckoutdate > fixDuedate Then
                    MessageBox.Show(getMessage("โปรดตรวจสอบกำหนดส่ง กำหนดส่งน้อยกว่าวันที่ยืม"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Return False
                End If
            End If

            Dim msgErr As String = ""
            Dim sErr As Integer = 0
            Dim sSuccess As Integer = 0
            Dim impsuccess As Boolean = False

            ' For each row: resolve item and patron, work out the due date, write a checkout or
            ' renewal, then record the outcome in the result grid.
            For Each itemRow As DataGridViewRow In dgvBorrow.Rows
                impsuccess = False
                msgErr = ""
                Dim Warning As String = ""
                Dim newduedate As String = ""
                Dim duedatetime As String = ""

                ' Barcode and member code are turned into internal ids. The NotFound flags on the
                ' constructed objects decide which error message the row gets.
                Dim itemid As String = CirItem.GetItemID(itemRow.Cells("colbarcode").Value.ToString)
                Dim itm As New CirItem(itemid, False)
                Dim patid As String = CirPatron.GetpatronID(itemRow.Cells("colpatroncode").Value.ToString)
                Dim pat As New CirPatron(patid, False)

                Dim duedatetmp As String = itemRow.Cells("colduedate").Value.ToString
                Dim duetimetmp As String = ""
                Dim cirdate As String = itemRow.Cells("colcheckoutdate").Value.ToString
                Dim cirtime As String = itemRow.Cells("colCheckouttime").Value.ToString
                Dim newcirdata As New sCheckout
                newcirdata.itemid = itemid
                newcirdata.userid = patid
                newcirdata.Checkoutdate = itemRow.Cells("colcheckoutdate").Value.ToString
                newcirdata.CheckoutTime = itemRow.Cells("colcheckouttime").Value.ToString
                newcirdata.Duedate = itemRow.Cells("colduedate").Value.ToString
                newcirdata.DueTime = ""
                newcirdata.borOfficerid = itemRow.Cells("colofficerid").Value.ToString
                ' Sets an early due date for rows that fail lookup. For found rows it is
                ' overwritten at the end of the due-date logic.
                If rbtfixDuedate.Checked = True Then
                    newcirdata.Duedate = Me.fixDuedate
                ElseIf rbtNewduedate.Checked = True Then
                    newcirdata.Duedate = ""
                End If

                If itm.itemNotFound And pat.PatronNotFound Then
                    msgErr = "ไม่พบรหัสสมาชิกและบาร์โค้ดทรัพยากร"
                    sErr += 1

                ElseIf itm.itemNotFound Then
                    msgErr = "ไม่พบบาร์โค้ดทรัพยากร"
                    sErr += 1
                ElseIf pat.PatronNotFound Then
                    msgErr = "ไม่พบรหัสสมาชิก"
                    sErr += 1
                Else
                    ' An expired patron does not block the import. The row only gets a warning
                    ' added to its note.
                    If pat.ISExpired = True Then
                        Warning = "สมาชิกหมดอายุแล้ว"
                    End If
                    Dim t As CheckoutPolicy
                    ' The checkout policy is only built for the recalculated due-date mode, and t
                    ' is only read inside that mode's branches.
                    If rbtNewduedate.Checked = True Then
                        t = New CheckoutPolicy(pat.PatrontypeID, itm.locationID, itm.itemclassID, False)
                    End If

                    ' A non-empty main item id marks this item as attached to a main item. A
                    ' non-empty value from IsMainItemIncir becomes the due date directly, so it
                    ' takes priority over all three due-date modes.
                    Dim mainitemid As String = itm.FindMainItem()
                    If mainitemid <> "" Then
                        Dim mainIteminCir As String = itm.IsMainItemIncir()
                        If mainIteminCir <> "" Then
                            newduedate = mainIteminCir
                        Else
                            If rbtNewduedate.Checked = True Then
                                ' In this branch, daily periods count from the full checkout date
                                ' and time. For example, 7 days from a 10:30:00 checkout gives a
                                ' due time of 103000 on the seventh day after, before the holiday
                                ' and cap steps.
                                Dim newdt As Date = Date.ParseExact(cirdate & " " & cirtime, "yyyyMMdd HHmmss", System.Globalization.CultureInfo.CurrentCulture)
                                Dim duedate As Date
                                Dim i As Integer = 0
                                If itm.cirPeriodFlag = "1" Then '1:ใช้ตามหนังสือปกของทรัพยากร
                                    i = itm.ItemCirPeriod() 'ระยะเวลายืม(ตามหน่วย)
                                Else
                                    i = t.cirperiod
                                End If
                                ' A zero period means no loan-length rule was found. The row then
                                ' keeps the due date from the offline file, and a message box
                                ' appears for every such row.
                                If i = 0 Then
                                    MessageBox.Show("ไม่พบกฏจำนวนวันให้ยืม ระบบจะใช้วันกำหนดส่งตามระบบ Offline")
                                    newduedate = duedatetmp
                                    duedatetime = ""

                                Else
                                    ' Period type 1 counts the period in hours through getDueHour.
                                    ' Any other type counts it in days.
                                    If t.cirperiodtype = 1 Then
                                        duedate = getDueHour(i, newdt)
                                    Else
                                        duedate = newdt.AddDays(i)
                                    End If


                                    Dim hld As New Holiday(itm.locationID)
                                    ' The computed date goes through the item location's holiday
                                    ' check.
                                    duedate = hld.CirCheckHoliday(duedate)
                                    ' A policy default due date caps the result unless it is
                                    ' empty, "0" or "-". For example, a computed date past the
                                    ' default is replaced by the default.
                                    If t.Defaultduedate <> "" And t.Defaultduedate <> "0" And t.Defaultduedate <> "-" Then
                                        If duedate > CDate(to_ShortDate(t.Defaultduedate)) Then
                                            duedate = CDate(to_ShortDate(t.Defaultduedate))
                                        End If
                                    End If
                                    ' The due date and due time are stored separately as yyyyMMdd
                                    ' and HHmmss strings.
                                    newduedate = duedate.ToString("yyyyMMdd")
                                    duedatetime = duedate.ToString("HHmmss")
                                End If
                            ElseIf rbtfixDuedate.Checked = True Then
                                newduedate = Me.fixDuedate
                            Else
                                newduedate = duedatetmp
                            End If
                        End If

                    Else
                        If rbtNewduedate.Checked = True Then
                            ' Daily periods start from the checkout date at midnight. For example,
                            ' a period of 14 gives the checkout date plus 14 days at midnight
                            ' before the holiday check. Hourly periods start from the checkout time.
                            Dim newdt As Date = CDate(to_ShortDate(cirdate))
                            ' The item's own period overrides the policy period when cirPeriodFlag
                            ' is "1".
                            Dim i As Integer = t.cirperiod
                            If itm.cirPeriodFlag = "1" Then i = itm.ItemCirPeriod()
                            If i = 0 Then
                                MessageBox.Show("ไม่พบกฏจำนวนวันให้ยืม ระบบจะใช้วันกำหนดส่งตามระบบ Offline")
                                newduedate = duedatetmp
                                duedatetime = ""

                            Else
                                Dim duedate As Date = newdt.AddDays(i)
                                If t.cirperiodtype = 1 Then duedate = getDueHour(i, Date.ParseExact(cirdate & " " & cirtime, "yyyyMMdd HHmmss", System.Globalization.CultureInfo.CurrentCulture))
                                Dim hld As New Holiday(itm.locationID)
                                duedate = hld.CirCheckHoliday(duedate)
                                If t.Defaultduedate <> "" And t.Defaultduedate <> "0" And t.Defaultduedate <> "-" Then
                                    If duedate > CDate(to_ShortDate(t.Defaultduedate)) Then
                                        duedate = CDate(to_ShortDate(t.Defaultduedate))
                                    End If
                                End If
                                newduedate = duedate.ToString("yyyyMMdd")
                                duedatetime = duedate.ToString("HHmmss")
                            End If
                        ElseIf rbtfixDuedate.Checked = True Then
                            newduedate = fixDuedate
                            duedatetime = ""
                        Else
                            newduedate = duedatetmp
                            duedatetime = ""
                        End If
                    End If
                    ' Only found item and patron pairs reach this point, so the write below always
                    ' uses the due date and time worked out above.
                    newcirdata.Duedate = newduedate
                    newcirdata.DueTime = duedatetime

                    If itm.itemstatusID = "2" Then 'ถ้าทรัพยากรบรรณสารถูกยืมอยู่ใน borrowlog ก็จะเป็นต่ออายุ
                        ' If the item has no current checkout row, the item is imported as a plain
                        ' checkout.
                        Dim dtcur As DataTable = CurrentCheckout(itemid, "", True)

                        If dtcur.Rows.Count = 0 Then
                            msgErr = TransImpAddCirculation(newcirdata, False)
                        Else
                            Dim borsess As sCheckout = readCirData(dtcur.Rows(0)("cirid").ToString, True)
                            Dim patbo As New CirPatron(borsess.userid, False)
                            Dim finepo As New FinePolicy(patbo.PatrontypeID, itm.locationID, itm.itemclassID)
                            ' The open loan is fined only when its stored due date string sorts
                            ' before Todate.
                            If dtcur.Rows(0)("duedate").ToString < Todate Then
                                borsess.itemfine = Fine.CalFine(borsess, finepo, True)
                            End If
                            ' The open loan is closed at the offline checkout date, time and
                            ' officer, so the renewal starts where the offline loan began.
                            borsess.returndate = itemRow.Cells("colCheckoutdate").Value.ToString
                            borsess.returntime = itemRow.Cells("colCheckoutTime").Value.ToString
                            borsess.recOfficerid = itemRow.Cells("colofficerid").Value.ToString
                            msgErr = TransImpRenew(borsess, newcirdata, False)  'ต่ออายุ
                        End If
                    Else
                        msgErr = TransImpAddCirculation(newcirdata, False)
                    End If

                    ' An empty message from the transaction call counts as success.
                    If msgErr = "" Then
                        sSuccess += 1
                        impsuccess = True
                        ' Success removes the row from the XML file at once, so a failure later in
                        ' the run leaves only unimported rows in the file.
                        delBorrow(itemRow.Cells("colpatroncode").Value.ToString, itemRow.Cells("colbarcode").Value.ToString)
                        UpCirOfflineReport(newcirdata.userid, newcirdata.itemid, newcirdata.Checkoutdate, newcirdata.CheckoutTime, newcirdata.borOfficerid, 1)

                    Else
                        sErr += 1
                    End If

                    ' Lets the form repaint between rows during a long import.
                    Application.DoEvents()
                End If

                ' Merges error and warning into one note. For example, an expired patron whose
                ' write failed gets "error text, Warning: warning text".
                If msgErr = "" And Warning = "" Then
                    msgErr = ""
                ElseIf msgErr <> "" And Warning <> "" Then
                    msgErr = msgErr & ", Warning: " & Warning
                ElseIf msgErr = "" And Warning <> "" Then
                    msgErr = "Warning: " & Warning
                Else
                    msgErr = msgErr
                End If

                ' Unknown patrons and items show "-" in place of name and title. The due date cell
                ' stays empty when no due date was set.
                Me.dgvImportresult.Rows.Add(False, "", _
                                    itemRow.Cells("colpatroncode").Value.ToString, _
                                    If(pat.PatronNotFound = True, "-", pat.Patronname), _
                          itemRow.Cells("colbarcode").Value.ToString, _
                          If(itm.itemNotFound = True, "-", itm.title), _
                          to_ShortDate(newcirdata.Checkoutdate) & " " & to_LongTime(newcirdata.CheckoutTime), _
                          If(newcirdata.Duedate <> "", to_ShortDate(newcirdata.Duedate), ""), _
                          newcirdata.borOfficerid, If(impsuccess = True, "นำเข้าสำเร็จ", "นำเข้าไม่สำเร็จ"), msgErr)

                If impsuccess Then

                    Me.dgvImportresult.Rows(dgvImportresult.Rows.Count - 1).Cells("colimpresult").Style.ForeColor = Color.Green
                Else
                    Me.dgvImportresult.Rows(dgvImportresult.Rows.Count - 1).Cells("colimpresult").Style.ForeColor = Color.Red
                End If

            Next
            lblcountSuccess.Text = sSuccess.ToString("n0")
            lblCountFail.Text = sErr.ToString("n0")
            ' The file now holds only rows not deleted by delBorrow, which are the failed rows. It
            ' is renamed so a later load does not pick them up as new.
            dgvBorrow.Rows.Clear()
            If File.Exists(cirFilePath) Then
                If File.Exists(cirFailedFilePath) Then
                    ' Any earlier failed file is deleted because RenameFile raises an exception
                    ' when the target name already exists.
                    My.Computer.FileSystem.DeleteFile(cirFailedFilePath)
                End If
                My.Computer.FileSystem.RenameFile(cirFilePath, "CirOfflineImpFailed.xml")
            End If

            If dgvImportresult.RowCount > 0 Then tsbSaveImportResult.Enabled = True
            ' Reload is offered only when at least one row failed.
            If sErr > 0 Then tsbreload.Enabled = True
            tsbClear.Enabled = True

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", formID, 2, "1") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try



        Return True
    End Function

    ''' <summary>
    ''' Adds periodHour hours to the checkout time, then caps the result at the closing time on the
    ''' checkout date. For example, a 14:00:00 checkout with 5 hours gives 19:00:00, which becomes
    ''' 18:00:00 if closing is 180000.
    ''' </summary>
    Private Function getDueHour(ByVal periodHour As Integer, ByVal datecheckout As Date) As Date
        Dim duedate As Date = datecheckout.AddHours(periodHour)
        ' Opening hours come from the configured location and CirMod.dayofweek, not from the
        ' item's location or the checkout's weekday.
        Dim lctp As LocationPolicy.sLocationOpenHour = LocationPolicy.getLocationPolicy(BelsaVik.Library.LibConfig.LocationID, CirMod.dayofweek)
        ' TimeClose must be a six-digit HHmmss string, or ParseExact throws and the row fails in
        ' ImportData's catch.
        Dim dtlct As Date = Date.ParseExact(datecheckout.ToString("yyyyMMdd") & " " & lctp.TimeClose, "yyyyMMdd HHmmss", System.Globalization.CultureInfo.CurrentCulture)

        ' DateDiff by second, so any due time past closing is clamped.
        Dim hourDiff As Long = DateDiff(DateInterval.Second, dtlct, duedate)
        If hourDiff > 0 Then
            duedate = dtlct 'ถ้าเลยเวลา close จะใช้เวลา close แทน
        End If
        MessageBox.Show("ยืมรายชั่วโมง กำหนดส่ง: " & duedate.ToLongDateString & " " & duedate.ToLongTimeString)

        Return duedate
    End Function

    ''' <summary>
    ''' Writes one audit row per successful import, with the import date and time taken from Todate
    ''' and Totime. Errors are shown, not thrown, so the import loop continues.
    ''' </summary>
    Private Sub UpCirOfflineReport(ByRef USERID As String, ByRef ITEMID As String, ByRef CHECKOUTDATE As String, ByRef CHECKOUTTIME As String, ByRef borofficer As String, ByVal flag As Integer)
        Try
            ' Values are passed as bound parameters, and every column is sent as Varchar2,
            ' including the numeric flag.
            Dim sqlStr As String = " insert into lib_ciroffline(userid,itemid,checkoutdate,checkouttime, "
            sqlStr &= " officeridcheckout,importdate,importtime,flag)"
            sqlStr &= " values(:userid, :itemid, :checkoutdate, :checkouttime, "
            sqlStr &= " :officeridcheckout, :importdate, :importtime, :flag)"

            Dim param() As BelsaVik.Database.SQLParam = {New BelsaVik.Database.SQLParam(":userid", USERID, OracleDbType.Varchar2, 100), _
                                                New BelsaVik.Database.SQLParam(":itemid", ITEMID, OracleDbType.Varchar2, 100), _
                                                New BelsaVik.Database.SQLParam(":checkoutdate", CHECKOUTDATE, OracleDbType.Varchar2, 100), _
                                                New BelsaVik.Database.SQLParam(":checkouttime", CHECKOUTTIME, OracleDbType.Varchar2, 100), _
                                                New BelsaVik.Database.SQLParam(":officeridcheckout", borofficer, OracleDbType.Varchar2, 100), _
                                                New BelsaVik.Database.SQLParam(":importdate", Todate, OracleDbType.Varchar2, 100), _
                                                New BelsaVik.Database.SQLParam(":importtime", Totime, OracleDbType.Varchar2, 100), _
                                                New BelsaVik.Database.SQLParam(":flag", flag.ToString, OracleDbType.Varchar2, 100)}

            Dim db As New BelsaVik.Database.DbExecute
            db.Execute(sqlStr, param)
            If db.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", formID, 3, "1") & vbNewLine & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", formID, 3, "2") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Removes every row whose member code and barcode both match, so duplicate pairs in the file
    ''' all go together. It then writes the table back to the same path.
    ''' </summary>
    Private Function delBorrow(ByVal Patroncode As String, ByVal itemBarcode As String) As Boolean
        Try

            If File.Exists(cirFilePath) = False Then Return False

            Dim ds As New DataSet()

            ds.ReadXml(cirFilePath)
            If ds Is Nothing OrElse ds.Tables.Count = 0 Then
                ds.Dispose()
                Return False
            End If

            ' Walking from the last index down means RemoveAt never shifts a row that has not yet
            ' been checked.
            For i As Integer = ds.Tables(0).Rows.Count - 1 To 0 Step -1
                Dim dr As DataRow = ds.Tables(0).Rows(i)
                If dr("memberid").ToString = Patroncode Then
                    If itemBarcode = dr("barcode").ToString Then
                        ds.Tables(0).Rows.RemoveAt(i)
                    End If
                End If
                dr = Nothing
            Next

            ds.Tables(0).WriteXml(cirFilePath)
            ds.Dispose()
            Return True
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", formID, 4, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Copies the result grid into dtresult, asks for a target file, and runs the chosen exporter
    ''' under a loading window with the path as its only argument. The Excel workbook is saved here
    ''' after the exporter has filled it.
    ''' </summary>
    Private Function ExportResult() As Boolean
        Dim res As Object = Nothing
        Dim fdl As New SaveFileDialog

        ' FilterIndex is 1-based, so 1 selects Excel and 2 selects CSV in the Select Case below.
        fdl.Filter = "Excel 97-2003 workbook|*.xls|CSV|*.csv"
        fdl.Title = "Export"
        Dim filterindex As Integer
        Dim filepath As String = ""

        'สร้าง header column
        Dim columns As New List(Of String)
        Dim datarext As New List(Of String)
        dtresult = New DataTable
        dtresult.Columns.Add("patroncode")
        dtresult.Columns.Add("patronname")
        dtresult.Columns.Add("barcode")
        dtresult.Columns.Add("title")
        dtresult.Columns.Add("checkoutdate")
        dtresult.Columns.Add("duedate")
        dtresult.Columns.Add("officer")
        dtresult.Columns.Add("importresult")
        dtresult.Columns.Add("note")

        For Each row As DataGridViewRow In dgvImportresult.Rows
            dtresult.Rows.Add(row.Cells("colrpatroncode").Value.ToString, row.Cells("colrpatronname").Value.ToString, _
                              row.Cells("colrbarcode").Value.ToString, row.Cells("colrtitle").Value.ToString, _
                              row.Cells("colrcheckoutdate").Value.ToString, row.Cells("colrduedate").Value.ToString, _
                              row.Cells("colrofficer").Value.ToString, row.Cells("colimpresult").Value.ToString, row.Cells("colnote").Value.ToString)
        Next

        ' An empty result grid shows a message and returns before the save dialog opens.
        If dtresult.Rows.Count <= 0 Then
            MessageBox.Show(getMessage("ไม่มีข้อมูล"))
            Return False
        End If
        For i As Integer = 0 To dtresult.Columns.Count - 1
            columns.Add(dtresult.Columns(i).ColumnName.ToString)
        Next

        If fdl.ShowDialog = Windows.Forms.DialogResult.OK Then
            filepath = fdl.FileName
            filterindex = fdl.FilterIndex

            Select Case filterindex
                Case 1  'excel
                    res = BelsaVik.Loading.Show(AddressOf Me.ExportEXCEL, "Export to Excel File ...", filepath)

                Case 2
                    Dim setChar As New FrmCirSetCharExp()

                    If setChar.ShowDialog = Windows.Forms.DialogResult.OK Then
                        ' Cancelling this dialog stops the export.
                        DelimitChar = setChar.DelimitChar
                    Else
                        Return False
                    End If


                    res = BelsaVik.Loading.Show(AddressOf Me.ExportCSV, "Export to CSV File ...", filepath)
            End Select

        End If

        ' res stays Nothing if the save dialog is cancelled, and CBool(Nothing) is False, so
        ' nothing is saved or reported.
        If CBool(res) = True Then

            Select Case filterindex
                Case 1
                    If wBook IsNot Nothing Then
                        Dim fl As Boolean = False
                        Dim fs As IO.FileStream
                        Try
                            fs = IO.File.OpenWrite(filepath)
                            fs.Close()

                        Catch ex As Exception
                            fl = False
                        End Try

                        Cursor = Cursors.Arrow
                        Try
                            If IO.File.Exists(filepath) Then

                                ' Deletes any existing file first, so SaveAs writes to a free
                                ' path.
                                IO.File.Delete(filepath)

                            End If

                            wBook.SaveAs(filepath)

                            MsgBox("ส่งออกไฟล์ Excel เสร็จสมบูรณ์", MsgBoxStyle.Information)

                        Catch ex As Exception
                            MessageBox.Show(ex.Message)

                        Finally
                            ' Excel is quit whether or not the save succeeds.
                            excel.Quit()

                        End Try

                    End If
                Case 2
                    MsgBox("ส่งออกไฟล์ CSV เสร็จสมบูรณ์", MsgBoxStyle.Information)
            End Select
        End If
        Return True

    End Function

    ''' <summary>
    ''' Runs under the loading window. Result stays False unless ExportEXCELFile returns normally.
    ''' </summary>
    Private Sub ExportEXCEL(ByVal sender As Object, ByVal e As BelsaVik.LoadingEventArgs)
        e.Result = False
        e.Window.ProgressStyle = ProgressBarStyle.Marquee

        Dim param As List(Of Object) = e.Arguments

        ExportEXCELFile(param(0).ToString)
        e.Result = True
    End Sub

    Private Sub ExportCSV(ByVal sender As Object, ByVal e As BelsaVik.LoadingEventArgs)

        e.Result = False
        e.Window.ProgressStyle = ProgressBarStyle.Marquee

        Dim param As List(Of Object) = e.Arguments

        ExportCSVFile(param(0).ToString())

        e.Result = True

    End Sub

    Public Sub ExportEXCELFile(ByVal expFilename As String)

        excel = New Microsoft.Office.Interop.Excel.Application()

        wBook = excel.Workbooks.Add()
        wSheet = wBook.ActiveSheet()

        Dim dt As DataTable = dtresult
        Dim dr As DataRow
        Dim colI As Integer = 0
        Dim I As Integer = 4

        ' Sets the title font on column A of rows 1 to 5.
        For index = 1 To 5
            With wSheet.Range(excel.Cells(index, 1), excel.Cells(index, 1))
                .Font.Name = "Angsana New"
                .Font.Size = 20

            End With
        Next
        excel.Cells(1, 1) = "ผลการนำเข้าข้อมูลยืมออฟไลน์"
        excel.Cells(2, 1) = ("วันที่พิมพ์:" & CDate(to_ShortDate(GetServerDateTime("yyyymmdd", True))).ToString("dd MMM yyyy")) & ""
        excel.Cells(3, 1) = ("รวมทั้งหมด : " & dt.Rows.Count & " รายการ ")

        Dim col As DataColumn
        For Each col In dt.Columns


            colI = colI + 1
            excel.Cells(5, colI) = col.ColumnName


            With wSheet.Range(CType(excel.ActiveSheet, Microsoft.Office.Interop.Excel.Worksheet).Cells(5, colI), CType(excel.ActiveSheet, Microsoft.Office.Interop.Excel.Worksheet).Cells(5, colI))
                .Interior.ColorIndex = 37
                .Font.Name = "Angsana New"
                .Font.Size = 18
                .Borders.Color = 43
                .Borders.Weight = 2
            End With
        Next
        Dim itemRA As Integer = 0
        For Each dr In dt.Rows
            itemRA = itemRA + 1
            I = I + 1

            colI = 0


            For Each col In dt.Columns
                colI = colI + 1

                ' The leading apostrophe makes Excel store each value as text, so codes keep
                ' leading zeros and dates are not reformatted.
                excel.Cells(I + 1, colI) = "'" & dr.Item(col.ColumnName).ToString()
                With wSheet.Range(CType(excel.ActiveSheet, Microsoft.Office.Interop.Excel.Worksheet).Cells(I + 1, colI), CType(excel.ActiveSheet, Microsoft.Office.Interop.Excel.Worksheet).Cells(I + 1, colI))
                    .Borders.Color = 43
                    .Borders.Weight = 2
                    .Font.Name = "Angsana New"
                    .Font.Size = 16

                End With
            Next

        Next

        wSheet.Columns.WrapText = False

    End Sub
    ''' <summary>
    ''' Writes three heading lines, a header row, then one line per result row. The file is UTF-16
    ''' because the writer uses Encoding.Unicode.
    ''' </summary>
    Public Sub ExportCSVFile(ByVal expFilename As String)
        Dim dt As DataTable = dtresult
        Dim i As Integer
        Dim iRow As Integer
        Dim dr As DataRow

        Try
            'open file
            Using csvWriter As New StreamWriter(expFilename, False, System.Text.Encoding.Unicode)

                Dim enc As Encoding = Encoding.GetEncoding("Windows-1252")
                csvWriter.WriteLine("ผลการนำเข้าข้อมูลยืมออฟไลน์" & vbNewLine & "วันที่พิมพ์:" & CDate(to_ShortDate(GetServerDateTime("yyyymmdd", True))).ToString("dd MMM yyyy") & _
                                    vbNewLine & " รวมทั้งหมด : " & dt.Rows.Count & " รายการ ")

                'write header
                For i = 0 To dt.Columns.Count - 1
                    ' The header row keeps a delimiter after its last column name.
                    csvWriter.Write(dt.Columns(i).ColumnName.ToString + Me.DelimitChar)
                Next
                csvWriter.WriteLine()


                iRow = 0
                For Each dr In dt.Rows

                    iRow = iRow + 1
                    If dr Is dt.NewRow() Then Continue For

                    'write detail
                    Dim strLine As String = String.Empty
                    For i = 0 To dt.Columns.Count - 1
                        strLine = strLine + dr.Item(i).ToString + Me.DelimitChar
                    Next
                    ' Drops one trailing character, which removes the last delimiter when the
                    ' delimiter is a single character.
                    csvWriter.WriteLine(strLine.Remove(strLine.Length - 1, 1))
                Next

                Try
                    csvWriter.Flush()


                Catch ex As Exception
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", formID, 13, "2") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)


                Finally

                End Try

            End Using



        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", formID, 13, "1") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)

        End Try

    End Sub

    Private Sub tsbImport_Click(sender As Object, e As System.EventArgs) Handles tsbImport.Click
        Me.ImportData()
    End Sub


    Private Sub tsbSaveImportResult_Click(sender As Object, e As System.EventArgs) Handles tsbSaveImportResult.Click
        If ExportResult() Then

        End If
    End Sub

    ''' <summary>
    ''' Numbers the rows of both grids from 1 in cell 1. The Equals check writes the value only when
    ''' it differs, so each repaint does not set the cell again.
    ''' </summary>
    Private Sub datagridview_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles dgvImportresult.RowPrePaint, dgvBorrow.RowPrePaint
        Dim datagridview As DataGridView = DirectCast(sender, DataGridView)

        If Not Equals(datagridview.Rows(e.RowIndex).Cells(1).Value, e.RowIndex + 1) Then datagridview.Rows(e.RowIndex).Cells(1).Value = e.RowIndex + 1
    End Sub


    ''' <summary>
    ''' Clears the results and counters. Import stays enabled only if pending rows remain.
    ''' </summary>
    Private Sub tsbClear_Click(sender As Object, e As EventArgs) Handles tsbClear.Click
        dgvImportresult.Rows.Clear()

        lbltotal.Text = "0"
        lblcountSuccess.Text = "0"
        lblCountFail.Text = "0"
        If dgvBorrow.RowCount = 0 Then tsbImport.Enabled = False
        tsbClear.Enabled = False
        tsbreload.Enabled = False
        tsbSaveImportResult.Enabled = False
    End Sub

    Private Sub tsbreload_Click(sender As Object, e As EventArgs) Handles tsbreload.Click
        If MessageBox.Show("ต้องการรีโหลดข้อมูลที่นำเข้าไม่สำเร็จ เพื่อนำเข้าอีกครั้งใช่หรือไม่", "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        ' Puts the failed rows back as the source file, then clears the results and reloads.
        ' RenameFile needs Borrow.xml to be absent, which holds after an import renamed it.
        If File.Exists(cirFailedFilePath) Then
            My.Computer.FileSystem.RenameFile(cirFailedFilePath, "Borrow.xml")
        Else
            MessageBox.Show("ไม่พบข้อมูล")
            Exit Sub
        End If
        tsbClear.PerformClick()
        LoadOffLineData()
    End Sub

End Class
