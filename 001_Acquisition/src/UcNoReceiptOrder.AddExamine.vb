' Saves an inspection of received purchase items. An optional invoice file is uploaded by FTP
' first. Then one Oracle transaction inserts the invoice, rewrites the examine rows for the items
' of each ticked title, moves budget balances through objPolicy, and records the inspection team.
' Add_Examine runs the whole flow from the grids DgvReceipt and dgvInteam and from form state such
' as txtReceiptNo, BRCFLAG, cmbBRC and ExaTeam. Every statement goes through one shared
' OracleCommand. ExecuteBound binds values to it by position and then clears them, so the raw-SQL
' steps after it run with no leftover parameters.
Imports BelsaVik
Imports BelsaVik.Database
Imports Oracle.ManagedDataAccess.Client
Imports System.Net

Partial Public Class UcNoReceiptOrder
    Inherits System.Windows.Forms.UserControl

#Region "Function/Sub"
    ''' <summary>
    ''' Returns True once the transaction is committed. Returns False when the connection cannot
    ''' open, when a budget check fails, or when an error occurs before the commit.
    ''' </summary>
    Private Function Add_Examine() As Boolean 'เพิ่มใบตรวจรับ
        ' The date and time are read once from the server, so every examine and team row written
        ' in one call shares the same EXCDATE and EXCTIME.
        Dim pubdate As String = Dates.DateTime.GetServerDateTime("yyyyMMdd", True)
        Dim servertime As String = objClass.GetServerTime()
        Dim newinvoiceid As String = objResource.Gen_INVOICEID
        Dim pathDT As New DataTable
        ' The first row of pathDT supplies the FTP base ("Full") and the user name and password.
        ' It is read only when a file is actually uploaded.
        pathDT = objClass.loadFtpPath()
        'upload invoice file
        Dim pathname As String = txtPath.Text
        Dim hasPicture As Boolean = False
        ' A blank path, or a path to a file that does not exist, skips the upload without a
        ' message. hasPicture then stays False and PICTUREPATH is left out of the invoice insert.
        If pathname.Trim <> "" Then
            If System.IO.File.Exists(pathname.Trim) Then
                ' fi is a class-level field. Its Extension is reused in the insert so the stored
                ' picture name matches the uploaded one. For example, invoice ID 1234 and a file
                ' "scan.pdf" give "1234.pdf" under the "/invoice/" folder.
                fi = New System.IO.FileInfo(pathname)
                Dim webClientexam As WebClient = New WebClient
                webClientexam.Credentials = New NetworkCredential(pathDT.Rows(0)("picusername").ToString(), pathDT.Rows(0)("picpassword").ToString())
                ' The upload runs before the transaction opens, so a later rollback does not
                ' remove the file from the server.
                webClientexam.UploadFile(pathDT.Rows(0)("Full").ToString() & "/invoice/" & newinvoiceid & fi.Extension, pathname)
                hasPicture = True
            End If
        End If
        Dim db As New DbExecute
        ' When the connection cannot open, no database row is written and the function returns
        ' False, even if a file was uploaded above.
        If db.OpenConn Then
            Dim cmd As OracleCommand = db.Conn.CreateCommand
            Dim trans As OracleTransaction = db.Conn.BeginTransaction 'open transactions
            'transaction
            cmd.Transaction = trans 'assign transaction
            ' committed separates failures before and after trans.Commit. The Catch rolls back
            ' only while it is False and then returns it, so an error in the mail step after the
            ' commit still reports success.
            Dim committed As Boolean = False
            Try
                'insert invoice
                strSQL = "insert into lib_acqinvoice(INVID,INVCODE,INVDATE"
                If hasPicture Then
                    strSQL &= ",PICTUREPATH"
                End If
                strSQL &= ",VDID)" & _
                " values(" & newinvoiceid & ",:invcode,:invdate"
                If hasPicture Then
                    strSQL &= ",:picturepath"
                End If
                strSQL &= ",:vdid"
                strSQL &= ")"
                ' ExecuteBound binds by position, so the arguments must follow placeholder order:
                ' invoice code, date, optional picture file name, vendor. The "yyy" in the format
                ' still prints every digit of a four-digit year.
                If hasPicture Then
                    ExecuteBound(cmd, strSQL, txtINVCode.Text, dtpINVDate.Value.ToString("yyyMMdd"), newinvoiceid & fi.Extension, cmbVendor.SelectedValue.ToString)
                Else
                    ExecuteBound(cmd, strSQL, txtINVCode.Text, dtpINVDate.Value.ToString("yyyMMdd"), cmbVendor.SelectedValue.ToString)
                End If
                ' The examine rows below reference the invoice just inserted.
                Dim newid As String = newinvoiceid
                Dim dr As OracleDataReader
                '---------จบการเพิ่ม invoice------------------------------------------------------------------
                For Each drow As DataGridViewRow In DgvReceipt.Rows 'วน gird ละ 1 title(bib)
                    ' Only rows ticked in Colcheck1 are processed. Each row is one title whose
                    ' acquisition items are examined together.
                    If drow.Cells("Colcheck1").Value Then
                        Dim acqbibFilter As String = "acqbibid = " & drow.Cells("Colacqbibid").Value.ToString & "" ' ID Bib
                        Dim bibid As String = ""
                        strSQL = "select bibid from lib_acqbib where acqbibid=:acqbibid"
                        cmd.CommandText = strSQL
                        ' The parameter list is cleared before the bind and after the reader, so
                        ' the raw-SQL statements that follow run without it.
                        cmd.Parameters.Clear()
                        cmd.Parameters.Add(New OracleParameter("acqbibid", drow.Cells("Colacqbibid").Value.ToString))
                        dr = cmd.ExecuteReader
                        If dr.HasRows Then
                            dr.Read()
                            bibid = dr("bibid").ToString
                        End If
                        dr.Close()
                        cmd.Parameters.Clear()
                        Dim dtItem As New DataTable ' รายการ item ทั้งหมด
                        Dim itemList As New ArrayList ' ArrayList item
                        ' REQQty is the ordered quantity and REALQty the received quantity. CInt
                        ' throws on a blank or non-numeric cell, which lands in the Catch and
                        ' rolls back the save.
                        Dim REQQty As Integer = CInt(drow.Cells("ColreqQty").Value.ToString)  ' จำนวนที่ต้องการ
                        Dim REALQty As Integer = CInt(drow.Cells("ColrecpQty").Value.ToString) ' จำนวนที่ได้รับ
                        Dim checkQTY As Integer = 0 'จำนวนที่ตรวจรับทั้งหมด
                        '-----ค้าหารายการ item ทั้งหมด---------------------------------------------------------
                        Dim dr1() As DataRow = ResourceDT.Select(acqbibFilter)
                        dtItem = objResource.QueryBIBandITEMRecepit(603, dr1(0).Item("acqbibid").ToString, cmd) 'BIB items
                        '--------เก็บรายการทั้งหมดลง arraylist-----------------------------------------------------
                        For row As Integer = 0 To dtItem.Rows.Count - 1
                            itemList.Add(dtItem.Rows(row).Item("acqitemid").ToString) 'เก็บรายการ item ทั้งหมดของ bib นั้น 
                        Next
                        acqitemidlist = ""
                        For Each itemid As String In itemList  'วน item ละ1 regis
                            acqitemidlist &= itemid.ToString & ","
                        Next
                        ' Mid drops the trailing comma, so items 11 and 12 give "11,12," and then
                        ' "11,12". With no items Len is 0, Mid gets a length of -1 and throws
                        ' ArgumentException, and the whole save rolls back.
                        acqitemidlist = Mid(acqitemidlist, 1, Len(acqitemidlist) - 1)
                        ' Yields one row per distinct combination of budget policy (upid), budget
                        ' and unit behind these items. The GROUP BY over every selected column
                        ' acts as a DISTINCT.
                        strSQL = "select i.upid ,b.budgetid,uc.unitid,uc.balancetemp,uc.balance,b.status"
                        strSQL &= " ,b.startdate,b.enddate,b.LASTTRANSACDATE,b.LASTUSEDATE,b.usenewflag "
                        strSQL &= " from lib_acqitem i,lib_acqbudget b,lib_acqunit u,lib_acqunitpolicy uc "
                        strSQL &= " where i.acqitemid in (" & acqitemidlist & ")"
                        strSQL &= " and i.upid = uc.upid"
                        strSQL &= " and uc.budgetid = b.budgetid"
                        strSQL &= " and uc.unitid = u.unitid"
                        strSQL &= " group by  i.upid ,b.budgetid,uc.unitid, uc.balancetemp,uc.balance,b.status"
                        strSQL &= " ,b.startdate,b.enddate,b.LASTTRANSACDATE,b.LASTUSEDATE,b.usenewflag "
                        Dim dtbudget As New DataTable
                        Dim adpbudget As New OracleDataAdapter(strSQL, db.Conn)
                        ' dtbudget is an in-memory copy rebuilt for each title. If it comes back
                        ' empty, Rows(0) on the next line throws and the save rolls back.
                        adpbudget.Fill(dtbudget)
                        Dim budgetstatus As String = dtbudget.Rows(0).Item("status").ToString

                        Dim minuspriceperitem As Double = 0
                        Dim excno As String = ""
                        Dim count As Integer = 0
                        ' Items are walked in the order the query returned them, and the first
                        ' REALQty of them count as received. With 5 items and REALQty 3, items 1–3
                        ' get status 1, PROCESSID 602 and EXAMINEFLAG 2. Items 4–5 get status 0,
                        ' PROCESSID 603 and EXAMINEFLAG 0.
                        For Each regisitem As String In itemList  ' วน regis
                            If REALQty <> 0 Then
                                'กรณีได้รับไม่ครบ
                                If checkQTY < REALQty Then
                                    'delete เอกสารตรวจรับที่มี status=0 ของ regis นี้ก่อน
                                    strSQL = "delete from lib_acqexamine where acqitemid=" & regisitem.ToString & ""
                                    strSQL &= " and status=0"
                                    cmd.CommandText = strSQL
                                    cmd.ExecuteNonQuery()
                                    ' A received item gets a status 1 row that also carries
                                    ' ExaTeam as EXCTEAMID. PRICE is the invoice unit price, and
                                    ' EXCNO is bound from txtReceiptNo.
                                    strSQL = "insert into lib_acqexamine(EXCDATE,EXCTIME,STATUS,INVID,ACQITEMID,NOTE,PRICE,EXCNO,EXCTEAMID)"
                                    strSQL &= " values("
                                    strSQL &= "'" & pubdate & "','" & servertime & "',1"       'EXCDATE,EXCTIME,STATUS
                                    strSQL &= "," & newid                                      'INVID
                                    strSQL &= "," & regisitem.ToString                         'ACQITEMID
                                    strSQL &= ",''"                                           'NOTE
                                    strSQL &= "," & CDbl(drow.Cells("ColInvoicePrice1").Value.ToString).ToString         'PRICE
                                    strSQL &= ",:excno"     'EXCNO
                                    strSQL &= "," & ExaTeam
                                    strSQL &= ")"
                                    ExecuteBound(cmd, strSQL, txtReceiptNo.Text)
                                    strSQL = "update lib_acqitem set"
                                    strSQL &= " PROCESSID=602"
                                    strSQL &= ",EXAMINEFLAG=2"
                                    strSQL &= " where acqitemid = " & regisitem.ToString
                                    cmd.CommandText = strSQL
                                    cmd.ExecuteNonQuery()

                                    ' rList gathers the received items for the mail sent after the
                                    ' commit. This method only appends to it.
                                    rList.Add(regisitem.ToString)

                                    ' Gets the shared cmd, which carries the open transaction.
                                    objResource.UpdateAcqItemStatusWithComm(regisitem.ToString, 15, cmd)
                                    ' BRCFLAG marks the selected borrowing-cash record: status 1
                                    ' for a received item, 3 otherwise. This runs once per item,
                                    ' so the last item processed sets the final value. With 5
                                    ' items and REALQty 3, it ends at 3.
                                    If BRCFLAG = True Then
                                        strSQL = "update lib_acqborrowingcash set BRCSUBMITSTATUS=1"
                                        strSQL &= " where brcid=:brcid"
                                        ExecuteBound(cmd, strSQL, cmbBRC.SelectedValue.ToString)
                                    End If
                                Else
                                    'delete เอกสารตรวจรับที่มี status=0 ของ regis นี้ก่อน
                                    strSQL = "delete from lib_acqexamine where acqitemid=" & regisitem.ToString & ""
                                    strSQL &= " and status=0"
                                    cmd.CommandText = strSQL
                                    cmd.ExecuteNonQuery()
                                    ' An item beyond the received count gets a status 0 row with
                                    ' no EXCTEAMID.
                                    strSQL = "insert into lib_acqexamine(EXCDATE,EXCTIME,STATUS,INVID,ACQITEMID,NOTE,PRICE,EXCNO)"
                                    strSQL &= " values("
                                    strSQL &= "'" & pubdate & "','" & servertime & "',0"       'EXCDATE,EXCTIME,STATUS
                                    strSQL &= "," & newid                                      'INVID
                                    strSQL &= "," & regisitem.ToString                         'ACQITEMID
                                    strSQL &= ",''"                                           'NOTE
                                    strSQL &= "," & CDbl(drow.Cells("ColInvoicePrice1").Value.ToString).ToString         'PRICE
                                    strSQL &= ",:excno"     'EXCNO
                                    strSQL &= ")"
                                    ExecuteBound(cmd, strSQL, txtReceiptNo.Text)
                                    strSQL = "update lib_acqitem set"
                                    strSQL &= " PROCESSID=603"
                                    strSQL &= ",EXAMINEFLAG=0"
                                    strSQL &= " where acqitemid = " & regisitem.ToString
                                    cmd.CommandText = strSQL
                                    cmd.ExecuteNonQuery()
                                    If BRCFLAG = True Then
                                        strSQL = "update lib_acqborrowingcash set BRCSUBMITSTATUS=3"
                                        strSQL &= " where brcid=:brcid"
                                        ExecuteBound(cmd, strSQL, cmbBRC.SelectedValue.ToString)
                                    End If
                                End If
                            ElseIf REALQty = 0 Then
                                strSQL = "delete from lib_acqexamine where acqitemid=" & regisitem.ToString & ""
                                strSQL &= " and status=0"
                                cmd.CommandText = strSQL
                                cmd.ExecuteNonQuery()
                                strSQL = "insert into lib_acqexamine(EXCDATE,EXCTIME,STATUS,INVID,ACQITEMID,NOTE,PRICE,EXCNO)"
                                strSQL &= " values("
                                strSQL &= "'" & pubdate & "','" & servertime & "',0"   'EXCDATE,EXCTIME,STATUS
                                strSQL &= "," & newid                                      'INVID
                                strSQL &= "," & regisitem.ToString                         'ACQITEMID
                                strSQL &= ",''"                                           'NOTE
                                strSQL &= "," & CDbl(drow.Cells("ColInvoicePrice1").Value.ToString).ToString   'PRICE
                                strSQL &= ",:excno"     'EXCNO
                                strSQL &= ")"
                                ExecuteBound(cmd, strSQL, txtReceiptNo.Text)
                                strSQL = "update lib_acqitem set"
                                strSQL &= " PROCESSID=603"
                                strSQL &= ",EXAMINEFLAG=0"
                                strSQL &= " where acqitemid = " & regisitem.ToString
                                cmd.CommandText = strSQL
                                cmd.ExecuteNonQuery()
                                If BRCFLAG = True Then
                                    strSQL = "update lib_acqborrowingcash set BRCSUBMITSTATUS=3"
                                    strSQL &= " where brcid=:brcid"
                                    ExecuteBound(cmd, strSQL, cmbBRC.SelectedValue.ToString)
                                End If
                            End If
                            'เก็บ log
                            checkQTY = checkQTY + 1
                            ' Reads back the EXCNO for the item. If rows with other statuses are
                            ' still stored for it, the value comes from whichever row the reader
                            ' returns first.
                            strSQL = "select excno from lib_acqexamine where acqitemid=" & regisitem.ToString & ""
                            cmd.CommandText = strSQL
                            dr = cmd.ExecuteReader
                            If dr.HasRows Then
                                dr.Read()
                                excno = dr("excno").ToString
                            End If
                            dr.Close()
                            'update งบประมาณ
                            If REALQty <> 0 Then
                                If count < REALQty Then
                                    Dim rowcount As Integer = dtbudget.Rows.Count
                                    Dim netpriceperitem As Double = CDbl(drow.Cells("ColInvoicePrice1").Value.ToString) * CDbl(drow.Cells("ColrecpQty").Value.ToString)
                                    ' One unit's invoice price, converted from the cell text. It
                                    ' is the amount charged for each received item.
                                    Dim netincaseexceed As Double = drow.Cells("ColInvoicePrice1").Value.ToString
                                    ' The item's own upid picks its budget row. Rows for other
                                    ' policies are skipped by Continue For, and if none match,
                                    ' nothing is charged for the item.
                                    cmd.CommandText = "select upid from lib_acqitem where acqitemid=:pacqitemid"
                                    cmd.Parameters.Add("pacqitemid", regisitem)
                                    Dim itemupid As String = Convert.ToString(cmd.ExecuteScalar())
                                    cmd.Parameters.Clear()
                                    For count1 As Integer = 0 To dtbudget.Rows.Count - 1
                                        If dtbudget.Rows(count1).Item("upid").ToString <> itemupid Then Continue For
                                        Dim startdate As String = dtbudget.Rows(count1).Item("startdate").ToString
                                        Dim enddate As String = dtbudget.Rows(count1).Item("enddate").ToString
                                        Dim lastusedate As String = dtbudget.Rows(count1).Item("lastusedate").ToString
                                        Dim lasttranusedate As String = dtbudget.Rows(count1).Item("LASTTRANSACDATE").ToString
                                        ' On the item's budget row, a balance of zero or below, or a
                                        ' balance below one unit's invoice price, stops the whole
                                        ' save. False is returned before the commit, so nothing
                                        ' written so far in this call is committed.
                                        If CDbl(dtbudget.Rows(count1).Item("balance").ToString) <= 0 Then
                                            MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "รายการที่ {0} มีงบประมาณไม่เพียงพอในการตรวจรับการสั่งซื้อ", drow.Cells("ColNO1").Value.ToString), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                            Return False
                                        ElseIf CDbl(dtbudget.Rows(count1).Item("balance").ToString) < CDbl(drow.Cells("ColInvoicePrice1").Value.ToString) Then
                                            MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "รายการที่ {0} มีงบประมาณไม่เพียงพอในการตรวจรับการสั่งซื้อ", drow.Cells("ColNO1").Value.ToString), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                            Return False
                                        Else
                                            ' The balance is reduced only in the in-memory copy,
                                            ' so the next received item of the same title is
                                            ' checked against what remains. A balance of 1000 with
                                            ' an invoice price of 400 goes to 600, then 200, and
                                            ' the third item fails because 200 < 400.
                                            dtbudget.Rows(count1).Item("balance") = CDbl(dtbudget.Rows(count1).Item("balance").ToString) - netincaseexceed
                                            ' ColPrice1 is the ordered unit price. Every branch
                                            ' writes a type "10" transaction for the invoice price
                                            ' with a "real" balance update, and any difference
                                            ' adds a second pair. Ordered 500 and invoiced 450
                                            ' adds type "15" for 50 with "plus".
                                            If CDbl(drow.Cells("ColPrice1").Value.ToString) > CDbl(drow.Cells("ColInvoicePrice1").Value.ToString) Then
                                                minuspriceperitem = CDbl(drow.Cells("ColPrice1").Value.ToString) - CDbl(drow.Cells("ColInvoicePrice1").Value.ToString)
                                                ' objPolicy returns SQL text that is run at once on
                                                ' the shared cmd. The transaction row always goes in
                                                ' before its balance update.
                                                strSQL = objPolicy.INSERT_TRANSACTION(regisitem.ToString, dtbudget.Rows(count1).Item("unitid").ToString, dtbudget.Rows(count1).Item("budgetid").ToString, _
                                                                                       netincaseexceed, "10", excno, "ตรวจรับ", cmd, dtbudget.Rows(count1).Item("upid").ToString, False) 'บวกงบ balance ที่มีสถานะ real
                                                cmd.CommandText = strSQL
                                                cmd.ExecuteNonQuery()
                                                strSQL = objPolicy.UpdateBalance(dtbudget.Rows(count1).Item("upid").ToString, netincaseexceed, "real", cmd)
                                                cmd.CommandText = strSQL
                                                cmd.ExecuteNonQuery()

                                                strSQL = objPolicy.INSERT_TRANSACTION(regisitem.ToString, dtbudget.Rows(count1).Item("unitid").ToString, dtbudget.Rows(count1).Item("budgetid").ToString, _
                                                                                      minuspriceperitem, "15", excno, "สั่งซื้อเกิน", cmd, dtbudget.Rows(count1).Item("upid").ToString, False) 'บวกงบ balance ที่มีสถานะ real
                                                cmd.CommandText = strSQL
                                                cmd.ExecuteNonQuery()
                                                strSQL = objPolicy.UpdateBalance(dtbudget.Rows(count1).Item("upid").ToString, minuspriceperitem, "plus", cmd)
                                                cmd.CommandText = strSQL
                                                cmd.ExecuteNonQuery()
                                            ElseIf CDbl(drow.Cells("ColPrice1").Value.ToString) < CDbl(drow.Cells("ColInvoicePrice1").Value.ToString) Then
                                                minuspriceperitem = CDbl(drow.Cells("ColInvoicePrice1").Value.ToString) - CDbl(drow.Cells("ColPrice1").Value.ToString)
                                                strSQL = objPolicy.INSERT_TRANSACTION(regisitem.ToString, dtbudget.Rows(count1).Item("unitid").ToString, dtbudget.Rows(count1).Item("budgetid").ToString, _
                                                                                       netincaseexceed, "10", excno, "ตรวจรับ", cmd, dtbudget.Rows(count1).Item("upid").ToString, False) 'บวกงบ balance ที่มีสถานะ real
                                                cmd.CommandText = strSQL
                                                cmd.ExecuteNonQuery()
                                                strSQL = objPolicy.UpdateBalance(dtbudget.Rows(count1).Item("upid").ToString, netincaseexceed, "real", cmd)
                                                cmd.CommandText = strSQL
                                                cmd.ExecuteNonQuery()

                                                strSQL = objPolicy.INSERT_TRANSACTION(regisitem.ToString, dtbudget.Rows(count1).Item("unitid").ToString, dtbudget.Rows(count1).Item("budgetid").ToString, _
                                                                                      minuspriceperitem, "16", excno, "ตัดงบเพิ่ม", cmd, dtbudget.Rows(count1).Item("upid").ToString, False) 'บวกงบ balance ที่มีสถานะ real
                                                cmd.CommandText = strSQL
                                                cmd.ExecuteNonQuery()
                                                strSQL = objPolicy.UpdateBalance(dtbudget.Rows(count1).Item("upid").ToString, minuspriceperitem, "minus", cmd)
                                                cmd.CommandText = strSQL
                                                cmd.ExecuteNonQuery()

                                            Else
                                                strSQL = objPolicy.INSERT_TRANSACTION(regisitem.ToString, dtbudget.Rows(count1).Item("unitid").ToString, dtbudget.Rows(count1).Item("budgetid").ToString, _
                                                                                      netincaseexceed, "10", excno, "ตรวจรับ", cmd, dtbudget.Rows(count1).Item("upid").ToString, False) 'บวกงบ balance ที่มีสถานะ real
                                                cmd.CommandText = strSQL
                                                cmd.ExecuteNonQuery()
                                                strSQL = objPolicy.UpdateBalance(dtbudget.Rows(count1).Item("upid").ToString, netincaseexceed, "real", cmd)
                                                cmd.CommandText = strSQL
                                                cmd.ExecuteNonQuery()

                                            End If


                                        End If
                                    Next
                                ElseIf REALQty < REQQty Then
                                    ' Reached for items beyond a non-zero REALQty when fewer
                                    ' arrived than were ordered. The ordered price is refunded as
                                    ' type "15" with "plus" on the first budget row, not on the
                                    ' row matching the item's upid. When REALQty is at least
                                    ' REQQty, no budget entry is made for these items.
                                    strSQL = objPolicy.INSERT_TRANSACTION(regisitem.ToString, dtbudget.Rows(0).Item("unitid").ToString, dtbudget.Rows(0).Item("budgetid").ToString, _
                                                                                 (CDbl(drow.Cells("ColPrice1").Value.ToString)), "15", excno, "ไม่ได้รับ", cmd, dtbudget.Rows(0).Item("upid").ToString, False) 'บวกงบ balance ที่มีสถานะ real
                                    cmd.CommandText = strSQL
                                    cmd.ExecuteNonQuery()
                                    strSQL = objPolicy.UpdateBalance(dtbudget.Rows(0).Item("upid").ToString, drow.Cells("ColPrice1").Value.ToString, "plus", cmd)
                                    cmd.CommandText = strSQL
                                    cmd.ExecuteNonQuery()
                                End If
                            Else
                                ' When REALQty is zero, every item is refunded at its ordered
                                ' price in the same way, again on the first budget row.
                                strSQL = objPolicy.INSERT_TRANSACTION(regisitem.ToString, dtbudget.Rows(0).Item("unitid").ToString, dtbudget.Rows(0).Item("budgetid").ToString, _
                                                                             (CDbl(drow.Cells("ColPrice1").Value.ToString)), "15", excno, "ไม่ได้รับ", cmd, dtbudget.Rows(0).Item("upid").ToString, False) 'บวกงบ balance ที่มีสถานะ real
                                cmd.CommandText = strSQL
                                cmd.ExecuteNonQuery()
                                strSQL = objPolicy.UpdateBalance(dtbudget.Rows(0).Item("upid").ToString, drow.Cells("ColPrice1").Value.ToString, "plus", cmd)
                                cmd.CommandText = strSQL
                                cmd.ExecuteNonQuery()
                            End If
                            count = count + 1
                        Next regisitem
                        '-------------------------------------------------------------------------------------------------------------------
                    End If
                Next
                '------เพิ่มผู้ตรวจรับ---------------------
                For Each drowIn As DataGridViewRow In dgvInteam.Rows
                    ' One history row per member in dgvInteam, with ExaTeam, the receipt number as
                    ' EXCNO and the server date. Values are bound in the order officer, position,
                    ' receipt number.
                    strSQL = "INSERT INTO LIB_ACQINTEAMHISTORY(EXCTEAMID,OFFICERID,POSITION,EXCNO,EXCDATE)"
                    strSQL &= " values(" & ExaTeam & ",:officerid"
                    strSQL &= ",:position"
                    strSQL &= ",:excno"
                    strSQL &= ",'" & pubdate & "'"
                    strSQL &= " )"
                    ExecuteBound(cmd, strSQL, drowIn.Cells("Colmemberid").Value.ToString, drowIn.Cells("Colpositionid").Value.ToString, txtReceiptNo.Text)
                Next
                '-----------------------------------------------------
                trans.Commit()  'commit
                committed = True
                ' The connection is closed here and again in the Finally.
                db.CloseConn()
                ' Mail is sent only when some item was saved as received. The IDs are joined with
                ' the same comma trim as above, and the result of SendMailProcess changes nothing
                ' here.
                If rList.Count <> 0 Then
                    acqitemReceived = ""
                    For Each id As String In rList
                        acqitemReceived &= id.ToString & ","
                    Next
                    acqitemReceived = Mid(acqitemReceived, 1, Len(acqitemReceived) - 1)
                    If objPolicy.SendMailProcess(602, acqitemReceived, Policy.mailType.user, 1) = True Then

                    End If
                End If

                Return True
            Catch ex As Exception
                If Not committed Then trans.Rollback()  'rollback เมื่อ error
                ' Shows the code 06.formID.9.1 followed by the exception message.
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 9, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                ' Returns False for a failure before the commit, and True when the failure came
                ' after it, such as in the mail step.
                Return committed
            Finally
                db.CloseConn()
            End Try
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' The parameters are named p0, p1 and so on, which do not match the SQL placeholder names.
    ''' ODP.NET binds by position unless BindByName is set on the command, so values must come in
    ''' placeholder order and in matching number.
    ''' </summary>
    Private Shared Sub ExecuteBound(ByVal cmd As OracleCommand, ByVal sql As String, ByVal ParamArray values() As Object)
        cmd.CommandText = sql
        cmd.Parameters.Clear()
        For i As Integer = 0 To values.Length - 1
            cmd.Parameters.Add(New OracleParameter("p" & i.ToString(), values(i)))
        Next
        Try
            cmd.ExecuteNonQuery()
        Finally
            cmd.Parameters.Clear()
        End Try
    End Sub
#End Region

End Class
