' Records a purchase history for the acquisition items shown in the grid. The constructor fills
' the vendor combo and loads the grid for one acquisition item id. Save checks the PO and invoice
' fields, then calls InsertData, which may upload an invoice file and then, in one Oracle
' transaction, writes the invoice, updates each matched item and adds its examine row and budget
' entries. The item ids touched by the save are gathered in rList, which GetCutDetail turns into a
' per-policy summary for DlgBudgetDetailForCut, so GetCutDetail relies on InsertData having run
' first.
Option Explicit On

Imports System.Net
Imports System.IO

Public Class DlgAddAcqHistory
    Inherits BelsaVik._inheritForm

    Dim formID As Integer = GlobalVar._DlgAddAcqHistory
    Dim objResource As Resource = New Resource()
    ''' <summary>
    ''' Passed as the first argument to both QueryAcqItembyAcqitemid and QueryAcqItemIDFromAcqBibID,
    ''' so the rows loaded into the grid and the rows updated on save are filtered by the same
    ''' value.
    ''' </summary>
    Dim status As String = "2"

    Dim strSQL As String = ""
    Dim objClass As New AcqClass
    Dim objPolicy As New Policy
    ''' <summary>
    ''' Filled by GetCutDetail with the same query as beforeCut; the copy of this table becomes the
    ''' summary returned to the caller.
    ''' </summary>
    Dim afterCut As New DataTable
    Dim beforeCut As New DataTable
    ''' <summary>
    ''' Passed unchanged to DlgBudgetDetailForCut as its third argument.
    ''' </summary>
    Dim sumAdd As Double = 0

#Region "Data"
    ''' <summary>
    ''' InitializeComponent must run first because Load_Vendor binds cmbVendor and LoadAcqItem fills
    ''' dgvSuggestion and lblTotal.
    ''' </summary>
    Public Sub New(ByVal acqitemid As String)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        Load_Vendor()

        LoadAcqItem(acqitemid)

    End Sub

    ''' <summary>
    ''' Acquisition item ids updated during the current save; cleared by btnSave_Click, filled by
    ''' InsertData and read by GetCutDetail.
    ''' </summary>
    Private rList As ArrayList = New ArrayList

    ''' <summary>
    ''' Fills dgvSuggestion from the rows for one item id and shows the sum of quantity times net
    ''' price in lblTotal; any exception is reported with code 06.&lt;formID&gt;.1.1 and the grid
    ''' keeps whatever was cleared or added so far.
    ''' </summary>
    Private Sub LoadAcqItem(ByVal acqitemid As String)
        Dim sumNetPrice As Double = 0
        Try
            Dim dt As New DataTable
            dt = objResource.QueryAcqItembyAcqitemid(status, "", acqitemid)
            If dt Is Nothing OrElse dt.Rows.Count = 0 Then
                dgvSuggestion.Rows.Clear()
            Else
                dgvSuggestion.Rows.Clear()
                ' The added repeat column gets text only for repeatflag 0 or 1; any other value
                ' leaves it DBNull, which shows as an empty string.
                dt.Columns.Add("repeat", GetType(String))
                With dt
                    For i As Integer = 0 To .Rows.Count - 1
                        If .Rows(i)("repeatflag").ToString = "0" Then
                            .Rows(i)("repeat") = getMessage("ไม่ซ้ำ")
                        ElseIf .Rows(i)("repeatflag").ToString = "1" Then
                            .Rows(i)("repeat") = getMessage("ซ้ำ")
                        End If
                        ' Blank price, netprice and discount become "0" so the CDbl calls below do
                        ' not throw on an empty string.
                        If .Rows(i)("price").ToString = "" Then
                            .Rows(i)("price") = "0"
                        End If
                        If .Rows(i)("netprice").ToString = "" Then
                            .Rows(i)("netprice") = "0"
                        End If
                        If .Rows(i)("discount").ToString = "" Then
                            .Rows(i)("discount") = "0"
                        End If
                        ' For example quantity 3 with netprice 120.50 adds 361.50 to the running
                        ' total.
                        sumNetPrice += CInt(.Rows(i)("quantity").ToString) * CDbl(.Rows(i)("netprice").ToString)
                        ' The value order must match the grid's column order; InsertData reads
                        ' acqbibid and upid back through the cells named ColACQBIBID and Colupid,
                        ' and the line amount is net price times quantity formatted with thousands
                        ' separators.
                        dgvSuggestion.Rows.Add(
                        CStr(False),
                        (i + 1).ToString,
                        .Rows(i)("PRIONAME").ToString,
                        .Rows(i)("acqbibid").ToString,
                        "",
                        .Rows(i)("complete"),
                        .Rows(i)("repeat").ToString,
                        .Rows(i)("ToolTip").ToString,
                        .Rows(i)("CompleteComment").ToString,
                        .Rows(i)("itemTitle").ToString,
                        .Rows(i)("ISBN").ToString,
                        .Rows(i)("PUBLISHER").ToString,
                        .Rows(i)("year").ToString,
                        .Rows(i)("edition").ToString,
                        .Rows(i)("quantity").ToString,
                        CDbl(.Rows(i)("price").ToString).ToString("#,##0.00"),
                        CDbl(.Rows(i)("discount").ToString).ToString("#,##0.00"),
                        (CDbl(.Rows(i)("netprice").ToString) * CInt(.Rows(i)("quantity").ToString)).ToString("#,##0.00"),
                        .Rows(i)("usersuggest").ToString,
                        .Rows(i)("unitname").ToString & " " & .Rows(i)("budgetyear").ToString,
                        .Rows(i)("upid").ToString,
                        .Rows(i)("locationid").ToString,
                        .Rows(i)("patronid").ToString)
                    Next
                End With
                ' Set only when rows were found, so an empty result leaves the previous total text
                ' in place.
                lblTotal.Text = sumNetPrice.ToString("#,##0.00")
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 1, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try

    End Sub

    ''' <summary>
    ''' Returns True only after the transaction commits; if OpenConn fails nothing is written, no
    ''' message is shown and False is returned.
    ''' </summary>
    Private Function InsertData() As Boolean
        Dim isSuccess As Boolean = False
        Dim invoiceFile As FileInfo = Nothing
        Dim sysdate As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMddhh24miss.ff1", False)
        Dim sysdateYYMMDD As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyMMdd", False)
        Dim tmp() As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd hh24miss", True).Split(" "c)
        ' sysdateser and systimeser become the EXCDATE and EXCTIME strings of every examine row
        ' written in this save.
        Dim sysdateser As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd", True)
        Dim systimeser As String = objClass.GetServerTime()
        ' Generated before any write and used both as the INVID value and as the base of the
        ' uploaded file name, e.g. id 1005 with scan.pdf gives 1005.pdf.
        Dim invoiceID As String = objResource.Gen_INVOICEID()
        Dim dt As New DataTable
        dt = objClass.loadFtpPath()

        Dim fullPath As String = txtPath.Text
        ' The upload runs before the connection is opened, so it is not part of the database
        ' transaction and a later rollback does not affect it.
        If fullPath.Trim <> "" Then
            If File.Exists(fullPath.Trim) Then

                invoiceFile = New FileInfo(fullPath)
                Dim ftp As New WebClient()

                ' Uses the first row of loadFtpPath for the user name, password and base path, so
                ' that table must hold at least one row.
                ftp.Credentials = New NetworkCredential(dt.Rows(0)("picusername").ToString, dt.Rows(0)("picpassword").ToString)
                ' The target is the Full column, then /invoice/, then the invoice id and the
                ' file's extension.
                ftp.UploadFile(dt.Rows(0)("Full").ToString & "/invoice/" & invoiceID & invoiceFile.Extension, fullPath)
            End If
        End If

        Dim objConn As New Oracle.ManagedDataAccess.Client.OracleConnection
        Dim db As New BelsaVik.Database.DbExecute()
        ' All inserts and updates below share objCommand and objTransaction, so a failure in any
        ' of them rolls back the whole save.
        If db.OpenConn(objConn) Then
            Dim objCommand As Oracle.ManagedDataAccess.Client.OracleCommand = objConn.CreateCommand
            Dim objTransaction As Oracle.ManagedDataAccess.Client.OracleTransaction
            objTransaction = objConn.BeginTransaction()
            objCommand.Transaction = objTransaction
            Try
                Dim objReader As Oracle.ManagedDataAccess.Client.OracleDataReader
                Dim sumNetprice As String = ""
                Dim process_id As String = ""
                Dim examteam As String = ""
                ' Only the first row returned is read; its EXCTEAMID is placed in every examine
                ' row inserted below.
                strSQL = "select EXCTEAMID from lib_acqexaminteam where defaultflag=1"
                objCommand.CommandText = strSQL
                objReader = objCommand.ExecuteReader
                If objReader.HasRows Then
                    objReader.Read()
                    examteam = objReader.Item("EXCTEAMID").ToString
                End If
                objReader.Close()

                'บันทึก Invoice
                strSQL = "insert into lib_acqinvoice(INVID,INVCODE,INVDATE"
                ' PICTUREPATH is added to the column list, the value list and the parameters under
                ' the same test on txtPath, so the three stay in step.
                If txtPath.TextLength <> 0 Then
                    strSQL &= ",PICTUREPATH"
                End If
                strSQL &= ",VDID)"
                strSQL &= " values("
                strSQL &= invoiceID & ",:invcode"
                strSQL &= ",:invdate"
                If txtPath.TextLength <> 0 Then
                    strSQL &= ",:picturepath"
                End If
                strSQL &= ",:vdid"
                strSQL &= ")"
                objCommand.CommandText = strSQL
                objCommand.Parameters.Add(New Oracle.ManagedDataAccess.Client.OracleParameter("invcode", txtINVCode.Text))
                ' The yyy specifier writes a four-digit year unchanged, so 5 March 2024 is stored
                ' as 20240305.
                objCommand.Parameters.Add(New Oracle.ManagedDataAccess.Client.OracleParameter("invdate", dtpINVDate.Value.ToString("yyyMMdd")))
                If txtPath.TextLength <> 0 Then
                    objCommand.Parameters.Add(New Oracle.ManagedDataAccess.Client.OracleParameter("picturepath", invoiceID & invoiceFile.Extension))
                End If
                objCommand.Parameters.Add(New Oracle.ManagedDataAccess.Client.OracleParameter("vdid", cmbVendor.SelectedValue.ToString))
                objCommand.ExecuteNonQuery()
                ' The same command is reused for statements with other parameter names, so its
                ' parameters are cleared after each parameterised statement.
                objCommand.Parameters.Clear()

                ' Each grid row is matched back to item ids by its acqbibid and its upid, the
                ' latter passed as an "=" condition fragment; one grid row can yield several
                ' items, and each gets the full set of writes below.
                For Each row As DataGridViewRow In dgvSuggestion.Rows
                    Dim dt2 As New DataTable
                    dt2 = objResource.QueryAcqItemIDFromAcqBibID(status, row.Cells("ColACQBIBID").Value.ToString, "", "=" & row.Cells("Colupid").Value.ToString, "")
                    With dt2
                        For j As Integer = 0 To .Rows.Count - 1

                            'แก้สถานะ Acqitem
                            strSQL = "update lib_acqitem set "
                            strSQL &= " ITEMSTATUS=15"
                            strSQL &= " ,PROCESSID=602"
                            strSQL &= " ,VDID=" & cmbVendor.SelectedValue.ToString
                            strSQL &= " where acqitemid=" & .Rows(j)("acqitemid").ToString
                            objCommand.CommandText = strSQL
                            objCommand.ExecuteNonQuery()
                            ' Records the id so GetCutDetail can total net prices for exactly the
                            ' items changed in this save.
                            rList.Add(.Rows(j)("acqitemid").ToString)

                            Dim invid As String = invoiceID

                            'บันทึก Examine
                            strSQL = "insert into lib_acqexamine(EXCDATE,EXCTIME,STATUS,INVID,ACQITEMID,NOTE,"
                            strSQL &= "PRICE,EXCNO,EXCTEAMID)"
                            strSQL &= " values("
                            strSQL &= "'" & sysdateser & "'"
                            strSQL &= ",'" & systimeser & "'"
                            strSQL &= ",1" 'ตรวจสอบแล้ว
                            strSQL &= "," & invid
                            strSQL &= "," & .Rows(j)("acqitemid").ToString
                            strSQL &= ",'Fast'"
                            ' Thousands separators are removed from the net price, e.g. 1,250.00
                            ' becomes 1250.00, before it is put into the SQL.
                            strSQL &= "," & Replace(.Rows(j)("netprice").ToString, ",", "")
                            strSQL &= ",:excno"
                            strSQL &= "," & examteam
                            strSQL &= ")"
                            objCommand.CommandText = strSQL
                            objCommand.Parameters.Add(New Oracle.ManagedDataAccess.Client.OracleParameter("excno", txtPO.Text))
                            objCommand.ExecuteNonQuery()
                            objCommand.Parameters.Clear()

                            'บันทึกการใช้เงิน ตัดครั้งแรก
                            strSQL = objPolicy.INSERT_TRANSACTION(.Rows(j)("acqitemid").ToString, .Rows(j)("unitid").ToString, .Rows(j)("budgetid").ToString, CDbl(Replace(.Rows(j)("netprice").ToString, ",", "")), "9", "", "acq history",
                                                                  objCommand, .Rows(j)("upid").ToString, False)
                            ' Policy returns the SQL text, which runs here; each item gets two
                            ' transaction rows of the same net price, type 9 followed by the temp
                            ' balance update, then type 10 followed by the real balance update.
                            objCommand.CommandText = strSQL
                            objCommand.ExecuteNonQuery()

                            strSQL = objPolicy.UpdateBalance(.Rows(j)("upid").ToString, CDbl(Replace(.Rows(j)("netprice").ToString, ",", "")), "temp", objCommand)
                            objCommand.CommandText = strSQL
                            objCommand.ExecuteNonQuery()

                            'บันทึกการใช้เงิน ยืนยันการใช้ตังค์
                            strSQL = objPolicy.INSERT_TRANSACTION(.Rows(j)("acqitemid").ToString, .Rows(j)("unitid").ToString, .Rows(j)("budgetid").ToString, CDbl(Replace(.Rows(j)("netprice").ToString, ",", "")), "10", "", "acq history",
                                                                      objCommand, .Rows(j)("upid").ToString, False)
                            objCommand.CommandText = strSQL
                            objCommand.ExecuteNonQuery()

                            strSQL = objPolicy.UpdateBalance(.Rows(j)("upid").ToString, CDbl(Replace(.Rows(j)("netprice").ToString, ",", "")), "real", objCommand)
                            objCommand.CommandText = strSQL
                            objCommand.ExecuteNonQuery()

                        Next
                    End With
                Next

                ' Committed only after every grid row and every matched item has been written.
                objTransaction.Commit()

                db.CloseConn(objConn)
                isSuccess = True
            Catch ex As Exception
                ' Undoes every database write of this save and reports code 06.<formID>.2.1; the
                ' caller then receives False.
                objTransaction.Rollback()
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 2, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                isSuccess = False
            Finally
                ' Runs on both success and failure, so the connection is released whichever path
                ' was taken.
                db.CloseConn(objConn)
            End Try

        End If

        Return isSuccess
    End Function

    ''' <summary>
    ''' Binds cmbVendor to active vendors; the two culture branches build identical SQL, so the
    ''' language setting does not change the list.
    ''' </summary>
    Private Sub Load_Vendor()
        Dim db As New BelsaVik.Database.DbExecute
        Try
            If BelsaVik.LocalSettings.Default.SysCulture.ToString = "en" Then
                strSQL = "SELECT VDID,VDNAMETH,VDNAMEENG, NVL(VDNAMETH,VDNAMEENG) as VDNAME,VDADDRTH as VDADDR,"
                strSQL &= " VDPROVINCE,VDCOUNTRY,VDPOSTCODE,VDTEL,VDFAX,VDUSERNAME,VDPASSWORD,"
                strSQL &= " VDLICENSE,VDMAIL,VDWEBSITE,VDCONTACTLANG,VDBLACKLISTFLAG,VDCODE,"
                strSQL &= " VDCONTECTPERSON,VDREGDATE"
                strSQL &= " FROM LIB_ACQVENDOR"
                ' Rows with VDID 0 are left out, and only vendors with VENDORFLAG 1 are listed.
                strSQL &= " WHERE VDID <> 0 "
                strSQL &= " AND VENDORFLAG=1"
                strSQL &= " ORDER BY VDNAME"
            Else
                strSQL = "SELECT VDID,VDNAMETH,VDNAMEENG, NVL(VDNAMETH,VDNAMEENG) as VDNAME,VDADDRTH as VDADDR,"
                strSQL &= " VDPROVINCE,VDCOUNTRY,VDPOSTCODE,VDTEL,VDFAX,VDUSERNAME,VDPASSWORD,"
                strSQL &= " VDLICENSE,VDMAIL,VDWEBSITE,VDCONTACTLANG,VDBLACKLISTFLAG,VDCODE,"
                strSQL &= " VDCONTECTPERSON,VDREGDATE"
                strSQL &= " FROM LIB_ACQVENDOR"
                strSQL &= " WHERE VDID <> 0 "
                strSQL &= " AND VENDORFLAG=1"
                strSQL &= " ORDER BY VDNAME"
            End If
            Dim dt As New DataTable
            dt = db.GetRows(strSQL)
            ' An empty result leaves the combo's previous binding in place.
            If dt Is Nothing OrElse dt.Rows.Count = 0 Then
            Else

                With cmbVendor
                    .DataSource = dt
                    .DisplayMember = dt.Columns("VDNAME").ToString
                    .ValueMember = dt.Columns("vdid").ToString
                    ' VDNAME is the Thai name, falling back to the English name, and the first
                    ' vendor in name order is preselected.
                    .SelectedIndex = 0
                End With

            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 3, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

#End Region

#Region "Events"

    ''' <summary>
    ''' Checks the PO number and then the invoice code, focusing the first empty field and stopping
    ''' before any upload or database write.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        If txtPO.TextLength = 0 Then
            MessageBox.Show(getMessage("โปรดระบุเลขที่ใบสั่งซื้อ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            txtPO.Select()
            Exit Sub
        End If
        If txtINVCode.TextLength = 0 Then
            MessageBox.Show(getMessage("โปรดระบุเลขที่ใบเสร็จ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            txtINVCode.Select()
            Exit Sub
        End If

        ' Reset before each attempt so ids gathered during an earlier, rolled-back save are not
        ' summarised.
        rList = New ArrayList
        Dim isSuccess As Boolean

        isSuccess = InsertData()

        If isSuccess Then
            MessageBox.Show(getMessage("บันทึกประวัติการจัดซื้อเรียบร้อยแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            ' Opened only after a successful commit; its dialog result is not used, and this form
            ' then closes with OK.
            Dim dlg = New DlgBudgetDetailForCut(GetCutDetail(), txtINVCode.Text, sumAdd)
            If dlg.ShowDialog() = Windows.Forms.DialogResult.OK Then

            End If
            Me.DialogResult = System.Windows.Forms.DialogResult.OK

        End If

    End Sub

    ''' <summary>
    ''' Builds one row per budget policy (upid) for the items in rList, with the summed net price
    ''' and an added before column; on error it reports code 06.&lt;formID&gt;.9.1 and returns
    ''' Nothing.
    ''' </summary>
    Private Function GetCutDetail() As DataTable
        Dim db As New BelsaVik.Database.DbExecute
        Try

            Dim list As String = ""
            For Each o In rList
                list &= o.ToString & ","
            Next
            ' Drops the trailing comma, e.g. 101,102, becomes 101,102; with an empty rList the
            ' length passed to Mid is -1, which throws, so Nothing is returned.
            list = Mid(list, 1, Len(list) - 1)

            ' Net prices are summed per upid together with that policy's budget, unit, balances,
            ' amount and unit name.
            strSQL = "select sum(i.netprice) as netprice,i.upid ,b.budgetid,uc.unitid,uc.balancetemp,uc.balance,uc.amount,u.unitnamethai || ' ' || b.year as unitname"

            strSQL &= " from lib_acqitem i,lib_acqbudget b,lib_acqunit u,lib_acqunitpolicy uc "

            strSQL &= " where i.acqitemid in (" & list & ")"
            strSQL &= " and i.upid = uc.upid"
            strSQL &= " and uc.budgetid = b.budgetid"
            strSQL &= " and uc.unitid = u.unitid"

            strSQL &= " group by  i.upid ,b.budgetid,uc.unitid, uc.balancetemp,uc.balance,uc.amount,u.unitnamethai || ' ' || b.year"

            afterCut = db.GetRows(strSQL)
            ' Both tables run the same query, giving two separate DataTables over the same rows.
            beforeCut = db.GetRows(strSQL)

            Dim sumAll As New DataTable
            sumAll = afterCut.Copy
            ' Keying on upid lets Contains and Find look rows up by policy; setting the key throws
            ' if the result holds the same upid twice.
            sumAll.PrimaryKey = New DataColumn() {sumAll.Columns("upid")}
            sumAll.Columns.Add("before")
            For Each row As DataRow In beforeCut.Rows
                If Not sumAll.Rows.Contains(row("upid")) Then
                    Dim newRow As DataRow = sumAll.NewRow
                    newRow("upid") = row("upid")
                    ' before is balance plus the summed net price, e.g. balance 5000 and netprice
                    ' 1200 give 6200.
                    newRow("before") = row("balance") + row("netprice")
                    sumAll.Rows.Add(newRow)
                Else
                    ' Both tables come from the same query, so every upid is normally found here
                    ' and only its before value is set.
                    sumAll.Rows.Find(row("upid"))("before") = row("balance") + row("netprice")
                End If
            Next
            Return sumAll
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 9, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return Nothing
        End Try
    End Function
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Cancel closes the form with Retry rather than Cancel, so callers see Retry on this path.
        Me.DialogResult = Windows.Forms.DialogResult.Retry
    End Sub

#End Region

    ''' <summary>
    ''' Only stores the chosen path; the file is checked and uploaded when Save runs InsertData.
    ''' </summary>
    Private Sub btnBrowse_Click(sender As System.Object, e As EventArgs) Handles btnBrowse.Click
        If dlgOpen.ShowDialog() = Windows.Forms.DialogResult.OK Then
            txtPath.Text = dlgOpen.FileName
        End If
    End Sub

    Private Sub tsbdel_Click(sender As System.Object, e As EventArgs) Handles tsbdel.Click

    End Sub

    ''' <summary>
    ''' After a vendor is added the combo is rebound, which selects the first vendor again.
    ''' </summary>
    Private Sub btnAddVendor_Click(sender As Object, e As EventArgs) Handles btnAddVendor.Click
        Dim dlg = New FrmAddVendor(True, False, False, False, False, False)
        If dlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Load_Vendor()
        End If
    End Sub
End Class
