Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.IO
Imports Oracle.ManagedDataAccess.Client

Partial Public Class UcNoReceiptOrder
    Inherits System.Windows.Forms.UserControl

    Private Function Insert_Examine() As Boolean
        Dim serverdate As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd", True)
        Dim servertime As String = objClass.GetServerTime
        Dim invoiceid As String = objResource.Gen_INVOICEID
        Dim db As New BelsaVik.Database.DbExecute
        If db.OpenConn(Nothing) Then
            Dim cmd As OracleCommand = db.Conn.CreateCommand
            Dim trans As OracleTransaction = db.Conn.BeginTransaction
            cmd.Transaction = trans
            Dim committed As Boolean = False
            Try
                strSQL = "insert into lib_acqinvoice(INVID,INVCODE,INVDATE,PICTUREPATH,VDID)"
                strSQL &= " values("
                strSQL &= invoiceid
                strSQL &= ",'" & objClass.ReTextToInsert(txtINVCode.Text) & "'"
                strSQL &= ",'" & dtpINVDate.Value.ToString("yyyMMdd") & "'"
                strSQL &= ",:PICTUREPATH"
                strSQL &= ",:VDID"
                strSQL &= ")"
                cmd.CommandText = strSQL
                cmd.Parameters.Add(New OracleParameter("PICTUREPATH", txtPath.Text))
                cmd.Parameters.Add(New OracleParameter("VDID", cmbVendor.SelectedValue.ToString))
                cmd.ExecuteNonQuery()
                cmd.Parameters.Clear()
                Dim INVID As String = invoiceid
                Dim dr As OracleDataReader
                For Each dgvRow As DataGridViewRow In DgvReceipt.Rows
                    If CBool(dgvRow.Cells("Colcheck1").Value) Then
                        Dim Filter1 As String = ""
                        Filter1 = "acqbibid = " & dgvRow.Cells("Colacqbibid").Value.ToString & ""
                        Dim DTbib As New DataTable
                        Dim ArrItemID As New ArrayList
                        Dim ReqNo As Integer = dgvRow.Cells("ColreqQty").Value.ToString
                        Dim RecepitQTY As Integer = dgvRow.Cells("ColrecpQty").Value.ToString
                        Dim ReceiptCount As Integer = 0
                        Dim dr1() As DataRow = ResourceDT.Select(Filter1)
                        DTbib = objResource.QueryBIBandITEMRecepit(dr1(0).Item("processid").ToString(), dr1(0).Item("acqbibid").ToString(), cmd)
                        For i As Integer = 0 To DTbib.Rows.Count - 1
                            ArrItemID.Add(DTbib.Rows(i).Item("acqitemid").ToString())
                        Next
                        Dim ItemID As String = ""
                        For Each it As String In ArrItemID
                            ItemID = ItemID + it.ToString() + ","
                        Next
                        ItemID = Mid(ItemID, 1, (Len(ItemID) - 1))
                        ' The extra costs of the receipt (DlgAddReceipt) are shared over these copies,
                        ' as Add_Examine leaves them in acqitemidlist.
                        acqitemidlist = ItemID
                        For Each it As String In ArrItemID
                            If RecepitQTY = 0 Then Continue For
                            If ReceiptCount < RecepitQTY Then
                                strSQL = "insert into lib_acqexamine(EXCDATE,EXCTIME,STATUS,INVID,ACQITEMID,NOTE,PRICE,EXCNO,EXCTEAMID)"
                                strSQL &= " values("
                                strSQL &= "'" & serverdate & "','" & servertime & "',1"
                                strSQL &= "," & INVID & ""
                                strSQL &= "," & it.ToString & ""
                                strSQL &= ",''"
                                strSQL &= ",:PRICE"
                                strSQL &= ",'" & objClass.ReTextToInsert(txtReceiptNo.Text) & "'"
                                strSQL &= "," & ExaTeam & ")"
                                cmd.CommandText = strSQL
                                cmd.Parameters.Add(New OracleParameter("PRICE", CDbl(dgvRow.Cells("ColInvoicePrice1").Value.ToString)))
                                cmd.ExecuteNonQuery()
                                cmd.Parameters.Clear()
                                strSQL = "update lib_acqitem set"
                                strSQL &= " PROCESSID=602"
                                strSQL &= ",EXAMINEFLAG=2"
                                strSQL &= " where acqitemid = " & it.ToString & ""
                                cmd.CommandText = strSQL
                                cmd.ExecuteNonQuery()
                                ' The received copies, whose budget the cut detail shows after the save.
                                rList.Add(it.ToString)
                            Else
                                strSQL = "insert into lib_acqexamine(EXCDATE,EXCTIME,STATUS,INVID,ACQITEMID,NOTE,PRICE,EXCNO,EXCTEAMID)"
                                strSQL &= " values("
                                strSQL &= "'" & serverdate & "','" & servertime & "',0"
                                strSQL &= "," & INVID & ""
                                strSQL &= "," & it.ToString & ""
                                strSQL &= ",''"
                                strSQL &= ",:PRICE"
                                strSQL &= ",'" & objClass.ReTextToInsert(txtReceiptNo.Text) & "'"
                                strSQL &= "," & ExaTeam & ")"
                                cmd.CommandText = strSQL
                                cmd.Parameters.Add(New OracleParameter("PRICE", CDbl(dgvRow.Cells("ColInvoicePrice1").Value.ToString)))
                                cmd.ExecuteNonQuery()
                                cmd.Parameters.Clear()
                                strSQL = "update lib_acqitem set"
                                strSQL &= " PROCESSID=603"
                                strSQL &= ",EXAMINEFLAG=0"
                                strSQL &= " where acqitemid = " & it.ToString & ""
                                cmd.CommandText = strSQL
                                cmd.ExecuteNonQuery()
                            End If
                            ReceiptCount += 1
                        Next

                        'ตัดงบ
                        strSQL = "select i.upid ,b.budgetid,uc.unitid,b.status,uc.balance"
                        strSQL &= " ,b.startdate,b.enddate,b.LASTTRANSACDATE,b.LASTUSEDATE,b.usenewflag"
                        strSQL &= " from lib_acqitem i,lib_acqbudget b,lib_acqunit u,lib_acqunitpolicy uc "
                        strSQL &= " where i.acqitemid in (" & ItemID & ")"
                        strSQL &= " and i.upid = uc.upid"
                        strSQL &= " and uc.budgetid = b.budgetid"
                        strSQL &= " and uc.unitid = u.unitid"
                        strSQL &= " group by  i.upid ,b.budgetid,uc.unitid,b.status,uc.balance"
                        strSQL &= " ,b.startdate,b.enddate,b.LASTTRANSACDATE,b.LASTUSEDATE,b.usenewflag "

                        Dim dt_UPID As New DataTable
                        Dim dp_UPID As New OracleDataAdapter(strSQL, db.Conn)
                        dp_UPID.Fill(dt_UPID)
                        Dim DiffMoneychk As Double = 0
                        Dim excno As String = ""
                        Dim Tashow As Integer = 0
                        For Each itId As String In ArrItemID
                            strSQL = "select excno from lib_acqexamine where acqitemid=" & itId.ToString() & ""
                            cmd.CommandText = strSQL
                            dr = cmd.ExecuteReader
                            If dr.HasRows Then
                                dr.Read()
                                excno = dr("excno").ToString()
                            End If
                            dr.Close()
                            If RecepitQTY = 0 Then Continue For
                            If Tashow < RecepitQTY Then
                                If dt_UPID.Rows.Count = 1 Then
                                    If dt_UPID.Rows.Count > 0 Then
                                        Dim upid As String = dt_UPID.Rows(0).Item("upid").ToString()
                                        Dim BudgetStatus As String = dt_UPID.Rows(0).Item("status").ToString()
                                        Dim StartDate As String = dt_UPID.Rows(0).Item("startdate").ToString()
                                        Dim EndDate As String = dt_UPID.Rows(0).Item("enddate").ToString()
                                        Dim LastUseDate As String = dt_UPID.Rows(0).Item("lastusedate").ToString()
                                        Dim LastTransacDate As String = dt_UPID.Rows(0).Item("LASTTRANSACDATE").ToString()
                                        If BudgetStatus <> "1" Then
                                            If BudgetStatus = "3" Then
                                                If MessageBox.Show("รายการที่ " & dgvRow.Cells("ColNO1").Value.ToString() & " เป็นงบประมาณที่เปิดให้ใช้งานล่วงหน้า" & vbCrLf & "ต้องการใช้งบประมาณนี้หรือไม่", "", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.No Then
                                                    Insert_Examine = False
                                                    Exit Function
                                                End If
                                            Else
                                                MessageBox.Show(BelsaVik.MessageLanguage.getMessage(Me.GetType, "รายการที่ {0} งบประมาณไม่อยู่ในสถานะให้ใช้งานได้", New Object() {dgvRow.Cells("ColNO1").Value.ToString()}), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                                Insert_Examine = False
                                                Exit Function
                                            End If
                                        End If
                                        If serverdate > LastUseDate Then
                                            MessageBox.Show(BelsaVik.MessageLanguage.getMessage(Me.GetType, "รายการที่ {0} งบประมาณไม่อยู่ในช่วงเวลาการอนุญาตให้ใช้งบประมาณ", New Object() {dgvRow.Cells("ColNO1").Value.ToString()}), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                            Insert_Examine = False
                                            Exit Function
                                        Else
                                            If serverdate > EndDate Then
                                                MessageBox.Show(BelsaVik.MessageLanguage.getMessage(Me.GetType, "รายการที่ {0} ไม่สามารถตัดงบประมาณได้ เนื่องจากเกินวันสิ้นสุดงบประมาณแล้ว", New Object() {dgvRow.Cells("ColNO1").Value.ToString()}), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                                Insert_Examine = False
                                                Exit Function
                                            Else
                                                If serverdate < StartDate Then
                                                    MessageBox.Show(BelsaVik.MessageLanguage.getMessage(Me.GetType, "รายการที่ {0} ไม่สามารถตัดงบประมาณได้ เนื่องจากยังไม่ถึงวันใช้งบประมาณ", New Object() {dgvRow.Cells("ColNO1").Value.ToString()}), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                                    Insert_Examine = False
                                                    Exit Function
                                                Else
                                                    If BudgetStatus = "3" Then
                                                    Else
                                                        If dt_UPID.Rows(0).Item("balance").ToString() <= 0 Then
                                                            MessageBox.Show(BelsaVik.MessageLanguage.getMessage(Me.GetType, "รายการที่ {0} มีงบประมาณไม่เพียงพอในการตรวจรับการสั่งซื้อ", New Object() {dgvRow.Cells("ColNO1").Value.ToString()}), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                                            Insert_Examine = False
                                                            Exit Function
                                                        Else
                                                            If CDbl(dt_UPID.Rows(0).Item("balance").ToString()) < CDbl(dgvRow.Cells("ColInvoicePrice1").Value.ToString()) Then
                                                                MessageBox.Show(BelsaVik.MessageLanguage.getMessage(Me.GetType, "รายการที่ {0} มีงบประมาณไม่เพียงพอในการตรวจรับการสั่งซื้อ", New Object() {dgvRow.Cells("ColNO1").Value.ToString()}), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                                                Insert_Examine = False
                                                                Exit Function
                                                            End If
                                                        End If
                                                    End If
                                                End If
                                            End If
                                        End If
                                    End If
                                    If CDbl(dgvRow.Cells("ColPrice1").Value.ToString()) > CDbl(dgvRow.Cells("ColInvoicePrice1").Value.ToString()) Then
                                        DiffMoneychk = dgvRow.Cells("ColPrice1").Value.ToString() - dgvRow.Cells("ColInvoicePrice1").Value.ToString()
                                        'เท่ากับตามงบกัน
                                        strSQL = objPolicy.INSERT_TRANSACTION(itId.ToString(), dt_UPID.Rows(0).Item("unitid").ToString(), dt_UPID.Rows(0).Item("budgetid").ToString(), dgvRow.Cells("ColInvoicePrice1").Value.ToString(), 10, excno, "ตรวจรับ", cmd, dt_UPID.Rows(0).Item("upid").ToString(), False)
                                        cmd.CommandText = strSQL
                                        cmd.ExecuteNonQuery()
                                        strSQL = objPolicy.UpdateBalance(dt_UPID.Rows(0).Item("upid").ToString(), dgvRow.Cells("ColInvoicePrice1").Value.ToString(), "real", cmd)
                                        cmd.CommandText = strSQL
                                        cmd.ExecuteNonQuery()
                                        'ตัดเพิ่ม
                                        strSQL = objPolicy.INSERT_TRANSACTION(itId.ToString(), dt_UPID.Rows(0).Item("unitid").ToString(), dt_UPID.Rows(0).Item("budgetid").ToString(), DiffMoneychk, 15, excno, "สั่งซื้อเกิน", cmd, dt_UPID.Rows(0).Item("upid").ToString(), False)
                                        cmd.CommandText = strSQL
                                        cmd.ExecuteNonQuery()
                                        strSQL = objPolicy.UpdateBalance(dt_UPID.Rows(0).Item("upid").ToString(), DiffMoneychk, "plus", cmd)
                                        cmd.CommandText = strSQL
                                        cmd.ExecuteNonQuery()
                                    ElseIf CDbl(dgvRow.Cells("ColPrice1").Value.ToString()) < CDbl(dgvRow.Cells("ColInvoicePrice1").Value.ToString()) Then
                                        DiffMoneychk = dgvRow.Cells("ColInvoicePrice1").Value.ToString() - dgvRow.Cells("ColPrice1").Value.ToString()
                                        'เท่ากับตามงบกัน
                                        strSQL = objPolicy.INSERT_TRANSACTION(itId.ToString(), dt_UPID.Rows(0).Item("unitid").ToString(), dt_UPID.Rows(0).Item("budgetid").ToString(), dgvRow.Cells("ColInvoicePrice1").Value.ToString(), 10, excno, "ตรวจรับ", cmd, dt_UPID.Rows(0).Item("upid").ToString(), False)
                                        cmd.CommandText = strSQL
                                        cmd.ExecuteNonQuery()
                                        strSQL = objPolicy.UpdateBalance(dt_UPID.Rows(0).Item("upid").ToString(), dgvRow.Cells("ColInvoicePrice1").Value.ToString(), "real", cmd)
                                        cmd.CommandText = strSQL
                                        cmd.ExecuteNonQuery()
                                        'ตัดเพิ่ม
                                        strSQL = objPolicy.INSERT_TRANSACTION(itId.ToString(), dt_UPID.Rows(0).Item("unitid").ToString(), dt_UPID.Rows(0).Item("budgetid").ToString(), DiffMoneychk, 16, excno, "ตัดงบเพิ่ม", cmd, dt_UPID.Rows(0).Item("upid").ToString(), False)
                                        cmd.CommandText = strSQL
                                        cmd.ExecuteNonQuery()
                                        strSQL = objPolicy.UpdateBalance(dt_UPID.Rows(0).Item("upid").ToString(), DiffMoneychk, "minus", cmd)
                                        cmd.CommandText = strSQL
                                        cmd.ExecuteNonQuery()
                                    Else
                                        strSQL = objPolicy.INSERT_TRANSACTION(itId.ToString(), dt_UPID.Rows(0).Item("unitid").ToString(), dt_UPID.Rows(0).Item("budgetid").ToString(), dgvRow.Cells("ColInvoicePrice1").Value.ToString(), 10, excno, "ตรวจรับ", cmd, dt_UPID.Rows(0).Item("upid").ToString(), False)
                                        cmd.CommandText = strSQL
                                        cmd.ExecuteNonQuery()
                                        strSQL = objPolicy.UpdateBalance(dt_UPID.Rows(0).Item("upid").ToString(), dgvRow.Cells("ColInvoicePrice1").Value.ToString(), "real", cmd)
                                        cmd.CommandText = strSQL
                                        cmd.ExecuteNonQuery()
                                    End If
                                    dt_UPID.Rows(0).Item("balance") = CDbl(dt_UPID.Rows(0).Item("balance").ToString()) - CDbl(dgvRow.Cells("ColInvoicePrice1").Value.ToString())
                                Else
                                    Dim invoicePrice As Double = CDbl(dgvRow.Cells("ColInvoicePrice1").Value.ToString())
                                    cmd.CommandText = "select upid from lib_acqitem where acqitemid=:pacqitemid"
                                    cmd.Parameters.Add("pacqitemid", itId)
                                    Dim itemupid As String = Convert.ToString(cmd.ExecuteScalar())
                                    cmd.Parameters.Clear()
                                    For idx As Integer = 0 To dt_UPID.Rows.Count - 1
                                        If dt_UPID.Rows(idx).Item("upid").ToString() <> itemupid Then Continue For
                                        If dt_UPID.Rows.Count > 0 Then
                                            Dim upid As String = dt_UPID.Rows(idx).Item("upid").ToString()
                                            Dim BudgetStatus As String = dt_UPID.Rows(idx).Item("status").ToString()
                                            Dim StartDate As String = dt_UPID.Rows(idx).Item("startdate").ToString()
                                            Dim EndDate As String = dt_UPID.Rows(idx).Item("enddate").ToString()
                                            Dim LastUseDate As String = dt_UPID.Rows(idx).Item("lastusedate").ToString()
                                            Dim LastTransacDate As String = dt_UPID.Rows(idx).Item("LASTTRANSACDATE").ToString()
                                            If BudgetStatus <> "1" Then
                                                If BudgetStatus = "3" Then
                                                    If MessageBox.Show("รายการที่ " & dgvRow.Cells("ColNO1").Value.ToString() & " เป็นงบประมาณที่เปิดให้ใช้งานล่วงหน้า" & vbCrLf & "ต้องการใช้งบประมาณนี้หรือไม่", "", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.No Then
                                                        Insert_Examine = False
                                                        Exit Function
                                                    End If
                                                Else
                                                    MessageBox.Show(BelsaVik.MessageLanguage.getMessage(Me.GetType, "รายการที่ {0} งบประมาณไม่อยู่ในสถานะให้ใช้งานได้", New Object() {dgvRow.Cells("ColNO1").Value.ToString()}), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                                    Insert_Examine = False
                                                    Exit Function
                                                End If
                                            End If
                                            If serverdate > LastUseDate Then
                                                MessageBox.Show(BelsaVik.MessageLanguage.getMessage(Me.GetType, "รายการที่ {0} งบประมาณไม่อยู่ในช่วงเวลาการอนุญาตให้ใช้งบประมาณ", New Object() {dgvRow.Cells("ColNO1").Value.ToString()}), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                                Insert_Examine = False
                                                Exit Function
                                            Else
                                                If serverdate > EndDate Then
                                                    MessageBox.Show(BelsaVik.MessageLanguage.getMessage(Me.GetType, "รายการที่ {0} ไม่สามารถตัดงบประมาณได้ เนื่องจากเกินวันสิ้นสุดงบประมาณแล้ว", New Object() {dgvRow.Cells("ColNO1").Value.ToString()}), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                                    Insert_Examine = False
                                                    Exit Function
                                                Else
                                                    If serverdate < StartDate Then
                                                        MessageBox.Show(BelsaVik.MessageLanguage.getMessage(Me.GetType, "รายการที่ {0} ไม่สามารถตัดงบประมาณได้ เนื่องจากยังไม่ถึงวันใช้งบประมาณ", New Object() {dgvRow.Cells("ColNO1").Value.ToString()}), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                                        Insert_Examine = False
                                                        Exit Function
                                                    Else
                                                        If BudgetStatus = "3" Then
                                                        Else
                                                            If dt_UPID.Rows(idx).Item("balance").ToString() <= 0 Then
                                                                MessageBox.Show(BelsaVik.MessageLanguage.getMessage(Me.GetType, "รายการที่ {0} มีงบประมาณไม่เพียงพอในการตรวจรับการสั่งซื้อ", New Object() {dgvRow.Cells("ColNO1").Value.ToString()}), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                                                Insert_Examine = False
                                                                Exit Function
                                                            Else
                                                                If CDbl(dt_UPID.Rows(idx).Item("balance").ToString()) < CDbl(dgvRow.Cells("ColInvoicePrice1").Value.ToString()) Then
                                                                    MessageBox.Show(BelsaVik.MessageLanguage.getMessage(Me.GetType, "รายการที่ {0} มีงบประมาณไม่เพียงพอในการตรวจรับการสั่งซื้อ", New Object() {dgvRow.Cells("ColNO1").Value.ToString()}), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                                                    Insert_Examine = False
                                                                    Exit Function
                                                                End If
                                                            End If
                                                        End If
                                                    End If
                                                End If
                                            End If
                                        End If
                                        If CDbl(dgvRow.Cells("ColPrice1").Value.ToString()) > CDbl(dgvRow.Cells("ColInvoicePrice1").Value.ToString()) Then
                                            DiffMoneychk = dgvRow.Cells("ColPrice1").Value.ToString() - dgvRow.Cells("ColInvoicePrice1").Value.ToString()
                                            'เท่ากับตามงบกัน
                                            strSQL = objPolicy.INSERT_TRANSACTION(itId.ToString(), dt_UPID.Rows(idx).Item("unitid").ToString(), dt_UPID.Rows(idx).Item("budgetid").ToString(), invoicePrice, 10, excno, "ตรวจรับ", cmd, dt_UPID.Rows(idx).Item("upid").ToString(), False)
                                            cmd.CommandText = strSQL
                                            cmd.ExecuteNonQuery()
                                            strSQL = objPolicy.UpdateBalance(dt_UPID.Rows(idx).Item("upid").ToString(), invoicePrice, "real", cmd)
                                            cmd.CommandText = strSQL
                                            cmd.ExecuteNonQuery()
                                            'ตัดเพิ่ม
                                            strSQL = objPolicy.INSERT_TRANSACTION(itId.ToString(), dt_UPID.Rows(idx).Item("unitid").ToString(), dt_UPID.Rows(idx).Item("budgetid").ToString(), DiffMoneychk, 15, excno, "สั่งซื้อเกิน", cmd, dt_UPID.Rows(idx).Item("upid").ToString(), False)
                                            cmd.CommandText = strSQL
                                            cmd.ExecuteNonQuery()
                                            strSQL = objPolicy.UpdateBalance(dt_UPID.Rows(idx).Item("upid").ToString(), DiffMoneychk, "plus", cmd)
                                            cmd.CommandText = strSQL
                                            cmd.ExecuteNonQuery()
                                        ElseIf CDbl(dgvRow.Cells("ColPrice1").Value.ToString()) < CDbl(dgvRow.Cells("ColInvoicePrice1").Value.ToString()) Then
                                            DiffMoneychk = dgvRow.Cells("ColInvoicePrice1").Value.ToString() - dgvRow.Cells("ColPrice1").Value.ToString()
                                            'เท่ากับตามงบกัน
                                            strSQL = objPolicy.INSERT_TRANSACTION(itId.ToString(), dt_UPID.Rows(idx).Item("unitid").ToString(), dt_UPID.Rows(idx).Item("budgetid").ToString(), invoicePrice, 10, excno, "ตรวจรับ", cmd, dt_UPID.Rows(idx).Item("upid").ToString(), False)
                                            cmd.CommandText = strSQL
                                            cmd.ExecuteNonQuery()
                                            strSQL = objPolicy.UpdateBalance(dt_UPID.Rows(idx).Item("upid").ToString(), invoicePrice, "real", cmd)
                                            cmd.CommandText = strSQL
                                            cmd.ExecuteNonQuery()
                                            'ตัดเพิ่ม
                                            strSQL = objPolicy.INSERT_TRANSACTION(itId.ToString(), dt_UPID.Rows(idx).Item("unitid").ToString(), dt_UPID.Rows(idx).Item("budgetid").ToString(), DiffMoneychk, 16, excno, "ตัดงบเพิ่ม", cmd, dt_UPID.Rows(idx).Item("upid").ToString(), False)
                                            cmd.CommandText = strSQL
                                            cmd.ExecuteNonQuery()
                                            strSQL = objPolicy.UpdateBalance(dt_UPID.Rows(idx).Item("upid").ToString(), DiffMoneychk, "minus", cmd)
                                            cmd.CommandText = strSQL
                                            cmd.ExecuteNonQuery()
                                        Else
                                            strSQL = objPolicy.INSERT_TRANSACTION(itId.ToString(), dt_UPID.Rows(idx).Item("unitid").ToString(), dt_UPID.Rows(idx).Item("budgetid").ToString(), invoicePrice, 10, excno, "ตรวจรับ", cmd, dt_UPID.Rows(idx).Item("upid").ToString(), False)
                                            cmd.CommandText = strSQL
                                            cmd.ExecuteNonQuery()
                                            strSQL = objPolicy.UpdateBalance(dt_UPID.Rows(idx).Item("upid").ToString(), invoicePrice, "real", cmd)
                                            cmd.CommandText = strSQL
                                            cmd.ExecuteNonQuery()
                                        End If
                                        dt_UPID.Rows(idx).Item("balance") = CDbl(dt_UPID.Rows(idx).Item("balance").ToString()) - invoicePrice
                                    Next
                                End If
                            End If
                            Tashow += 1
                        Next
                    End If


                Next
                For Each drowIn As DataGridViewRow In dgvInteam.Rows
                    ExecuteBound(cmd, "INSERT INTO LIB_ACQINTEAMHISTORY(EXCTEAMID,OFFICERID,POSITION,EXCNO,EXCDATE) values(" & ExaTeam & ",:officerid,:position,:excno,'" & serverdate & "')", drowIn.Cells("Colmemberid").Value.ToString, drowIn.Cells("Colpositionid").Value.ToString, txtReceiptNo.Text)
                Next
                trans.Commit()
                committed = True
                db.CloseConn(Nothing)
                'upload
                Dim ftpDT As New DataTable
                ftpDT = objClass.loadFtpPath
                Dim Path As String = txtPath.Text
                If Not Path.Trim = "" Then
                    If System.IO.File.Exists(Path.Trim) Then
                        Dim fi As New FileInfo(Path)
                        Dim client As New System.Net.WebClient
                        client.Credentials = New System.Net.NetworkCredential(ftpDT.Rows(0).Item("picusername").ToString(), ftpDT.Rows(0).Item("picpassword").ToString())
                        client.UploadFile(ftpDT.Rows(0).Item("Full").ToString() & "/invoice/" & invoiceid & fi.Extension, Path)
                    End If
                End If
                Return True
            Catch ex As Exception
                If Not committed Then trans.Rollback()
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 8, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return committed
            Finally
                db.CloseConn(Nothing)
            End Try
        End If
    End Function

End Class
