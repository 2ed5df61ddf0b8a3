' Hosts the book-fair acquisition screens in nested tab controls. Each time a tab is selected, the
' user control previously hosted on that page is disposed and a fresh instance is docked to fill
' it, so every visit starts with newly loaded data. InsertTransaction reads unit, budget and
' amount values from objImport and writes two transaction rows and two balance updates inside one
' Oracle transaction. QueryAcqItemByACQITEMIDCount builds culture-dependent SQL that counts
' book-fair items per bibliographic record. Both methods write their SQL into the shared strSQL
' field.
Imports Oracle.ManagedDataAccess.Client
Imports System.Data.SqlClient
Public Class FrmBookFair
    ''' <summary>
    ''' Used as the second segment of the error codes shown in message boxes, in the form
    ''' "06.&lt;formId&gt;.&lt;method&gt;.1".
    ''' </summary>
    Dim formId As Integer = GlobalVar._FrmBookFair

    Dim objBookfair As UserControl
    Dim objResource As New Resource
    Dim objPolicy As New Policy

    Dim objClass As New AcqClass

    ''' <summary>
    ''' Shared by both SQL-building methods; each one starts with a plain assignment, so text from
    ''' an earlier call never leaks into a new statement.
    ''' </summary>
    Dim strSQL As String = ""
    Dim pageRow As Integer
    Dim pageCount As Integer
    Dim rowCount As Integer
    Dim pageNo As Integer
    Dim BFDT As New DataTable

    ''' <summary>
    ''' InsertTransaction reads unitname, unitid, budgetid, amount and upid from this dialog
    ''' instance, so those values must be set before it runs.
    ''' </summary>
    Private objImport As New DlgImportBookFair
    ''' <summary>
    ''' Each of these fields holds the control currently shown on one tab page; when the tab is
    ''' selected again, the tab handlers dispose it and replace it.
    ''' </summary>
    Dim objBF As UserControl
    Dim objOrder As UserControl
    Dim objOrderDoc As UserControl
    Dim objReceipt As UserControl
    Dim objReceiptHistory As UserControl

    Public Sub New()
        InitializeComponent()
        Try

            ' Follows the same dispose-and-recreate pattern as the tab handlers; during
            ' construction the field has not been assigned yet, so only the create branch runs.
            If Not objBF Is Nothing Then
                TabPage1.Controls.Clear()
                objBF.Dispose()
            End If
            objBF = New UcBookFairResourceGroup
            TabPage1.Controls.Add(objBF)
            objBF.Dock = DockStyle.Fill
        Catch ex As Exception
            MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' เลือกงบประมาณและทำข้อมูล ยืนยันการใช้งบประมาณ หรือ สงวนสิทธิ์ โดยใช้ ธุรกรรม Book Fair  ธุรกรรมที่ 5
    ''' </summary>
    ''' <remarks>
    ''' เทียบเท่า ERMS 03-01-1
    ''' </remarks>
    Private Function InsertTransaction() As Boolean
        ' Stays False unless all four statements have run and the commit succeeded; a failed
        ' OpenConn or a No answer also returns False.
        Dim result As Boolean
        Dim conn As New OracleConnection
        Dim DB As New BelsaVik.Database.DbExecute
        If DB.OpenConn(conn) Then
            Dim cmd As OracleCommand = conn.CreateCommand
            ' The transaction begins before the confirmation dialog, so if the user answers No, no
            ' statement is executed and the Finally block only closes the connection.
            Dim tx As OracleTransaction = conn.BeginTransaction()
            cmd.Transaction = tx
            Try
                If MessageBox.Show(getMessage("ยืนยันการใช้งบประมาณ {0} สำหรับการจัดซื้อแบบ Book Fair จำนวน {1} บาท หรือไม่", objImport.unitname, objImport.amount), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                    ' Transaction code "9" is paired with a "temp" balance update and code "10"
                    ' with a "real" one. All four statements run on the same command under tx, so
                    ' they commit together or are rolled back together. INSERT_TRANSACTION also
                    ' receives cmd when it builds its SQL.
                    strSQL = objPolicy.INSERT_TRANSACTION("", objImport.unitid, objImport.budgetid, objImport.amount, "9", "", "book fair", cmd, objImport.upid, False)
                    cmd.CommandText = strSQL
                    cmd.ExecuteNonQuery()
                    strSQL = objPolicy.UpdateBalance(objImport.upid, objImport.amount, "temp", cmd)
                    cmd.CommandText = strSQL
                    cmd.ExecuteNonQuery()
                    strSQL = objPolicy.INSERT_TRANSACTION("", objImport.unitid, objImport.budgetid, objImport.amount, "10", "", "book fair", cmd, objImport.upid, False)
                    cmd.CommandText = strSQL
                    cmd.ExecuteNonQuery()
                    strSQL = objPolicy.UpdateBalance(objImport.upid, objImport.amount, "real", cmd)
                    cmd.CommandText = strSQL
                    cmd.ExecuteNonQuery()
                    tx.Commit()
                    result = True
                    ' The connection is closed before the success dialog so it is not held open
                    ' while the dialog waits; the Finally block calls CloseConn again.
                    DB.CloseConn(conn)
                    MessageBox.Show(getMessage("บันทึกข้อมูลเรียบร้อยแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            Catch ex As Exception
                ' Undoes any of the four statements that already ran; the error code shown has the
                ' form "06.<formId>.5.1".
                tx.Rollback()
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 5, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Finally
                DB.CloseConn(conn)
            End Try
        End If
        Return result
    End Function


    ''' <summary>
    ''' เรียกดูรายการหนังสือใน BookFair โดยแยกเป็น แบบ object ACQItem
    ''' </summary>
    Public Function QueryAcqItemByACQITEMIDCount(ByVal bfid As String) As DataTable
        ' Returned unchanged, as an empty table named "AcqItem", when an exception occurs before
        ' GetRows assigns dt. Callers must therefore handle three outcomes: rows, an empty table,
        ' or Nothing.
        Dim dt As New DataTable("AcqItem")
        Try
            ' The "en" culture selects English columns with Thai fallbacks through NVL. Otherwise
            ' the vendor name prefers Thai and falls back to English, while the status and the
            ' suggesting member use only the Thai columns.
            If BelsaVik.LocalSettings.Default.SysCulture.ToString = "en" Then
                ' Rows are grouped by record and also by price, net price and discount, so one
                ' title bought at different prices yields several rows. Example: three items of
                ' one record, two at 250 and one at 300, give two rows with qty 2 and qty 1.
                strSQL = "SELECT bib.acqbibid,count(i.acqitemid) as qty,"
                strSQL &= "  bib.title"
                strSQL &= " ||' / '"
                strSQL &= " || bib.author AS itemTitle,"
                strSQL &= " NVL(v.VDNAMEENG,v.VDNAMETH) AS VDNAME,"
                strSQL &= " nvl(p.pcsdetaileng,p.pcsdetailthai) as pcsdetailthai,"
                strSQL &= " PT.FNAMEENG"
                strSQL &= " || ' '"
                strSQL &= " || pt.LNAMEENG AS USERSUGGEST "

                'Add more filed 
                strSQL &= " ,i.price,bib.year,bib.edition,bib.isbn,i.netprice,i.discount"

                ' The tables are joined with comma-style inner joins, so an item whose record has
                ' no matching vendor, status or member row is dropped from the count.
                strSQL &= " FROM lib_acqitem i,"
                strSQL &= " lib_acqbib bib,"
                strSQL &= " lib_acqvendor v,"
                strSQL &= " lib_acqprocessstatus p,"
                strSQL &= " lib_ptmember pt"

                'เพิ่มตารางเก็บข้อมูลใน BookFair 
                strSQL &= " ,lib_acqbookfair bf,lib_acqbookfairitem bfi"
                strSQL &= " WHERE bib.publisherid = v.vdid"
                strSQL &= " AND i.processid       = p.pcsid"
                strSQL &= " And bib.patronid = PT.MEMBERID"
                strSQL &= " AND i.ACQBIBID        = bib.ACQBIBID"

                'เพิ่มเงือนไข ตามข้อมูลใน BookFair
                strSQL &= " and bf.bfid=bfi.bfid"
                strSQL &= " and i.acqitemid=bfi.acqitemid"
                ' Doubling single quotes keeps the value inside the SQL literal; an id such as A'B
                ' is sent as 'A''B'.
                strSQL &= " and bf.bfid='" & Replace(bfid, "'", "''") & "'"

                ' The GROUP BY list repeats each SELECT expression exactly, because Oracle
                ' requires every non-aggregated select expression to appear there.
                strSQL &= " group by bib.acqbibid,"
                strSQL &= "  bib.title"
                strSQL &= "  ||' / '"
                strSQL &= " || bib.author,"
                strSQL &= " NVL(v.VDNAMEENG,v.VDNAMETH),"
                strSQL &= "  nvl(p.pcsdetaileng,p.pcsdetailthai),"
                strSQL &= "  PT.FNAMEENG"
                strSQL &= " || ' '"
                strSQL &= " || pt.LNAMEENG  "
                strSQL &= " ,i.price,bib.year,bib.edition,bib.isbn,i.netprice,i.discount"
                strSQL &= " order by "
                strSQL &= "  bib.title"
                strSQL &= "  ||' / '"
                strSQL &= " || bib.author"

            Else
                ' This Thai branch selects and groups the same item fields as the English branch,
                ' so callers see identical column names in either culture.
                strSQL = "SELECT bib.acqbibid,count(i.acqitemid) as qty,"
                strSQL &= "  bib.title"
                strSQL &= " ||' / '"
                strSQL &= " || bib.author AS itemTitle,"
                strSQL &= " NVL(v.VDNAMETH,v.VDNAMEENG) AS VDNAME,"
                strSQL &= " p.pcsdetailthai,"
                strSQL &= " PT.FNAMETHAI"
                strSQL &= " || ' '"
                strSQL &= " || pt.LNAMETHAI AS USERSUGGEST "

                'Add more filed 
                strSQL &= " ,i.price,bib.year,bib.edition,bib.isbn,i.netprice,i.discount"

                strSQL &= " FROM lib_acqitem i,"
                strSQL &= " lib_acqbib bib,"
                strSQL &= " lib_acqvendor v,"
                strSQL &= " lib_acqprocessstatus p,"
                strSQL &= " lib_ptmember pt"
                'เพิ่มตารางเก็บข้อมูลใน BookFair 
                strSQL &= " ,lib_acqbookfair bf,lib_acqbookfairitem bfi"
                strSQL &= " WHERE bib.publisherid = v.vdid"
                strSQL &= " AND i.processid       = p.pcsid"
                strSQL &= " And bib.patronid = PT.MEMBERID"
                strSQL &= " AND i.ACQBIBID        = bib.ACQBIBID"
                'เพิ่มเงือนไข ตามข้อมูลใน BookFair
                strSQL &= " and bf.bfid=bfi.bfid"
                strSQL &= " and i.acqitemid=bfi.acqitemid"
                strSQL &= " and bf.bfid='" & Replace(bfid, "'", "''") & "'"
                strSQL &= " group by bib.acqbibid,"
                strSQL &= "  bib.title"
                strSQL &= "  ||' / '"
                strSQL &= " || bib.author,"
                strSQL &= " NVL(v.VDNAMETH, v.VDNAMEENG),"
                strSQL &= " p.pcsdetailthai,"
                strSQL &= "  PT.FNAMETHAI"
                strSQL &= " || ' '"
                strSQL &= " || pt.LNAMETHAI  "

                'Add more filed 
                strSQL &= " ,i.price,bib.year,bib.edition,bib.isbn,i.netprice,i.discount"
                strSQL &= " order by "
                strSQL &= "  bib.title"
                strSQL &= "  ||' / '"
                strSQL &= " || bib.author"
            End If

            Dim DB As New BelsaVik.Database.DbExecute
            dt = DB.GetRows(strSQL)
            ' A database error reported through GetError returns Nothing instead of a partial
            ' table.
            If DB.GetError = "" Then
                Return dt
            Else
                Return Nothing
            End If
        Catch ex As Exception
            ' Uses error code "06.<formId>.6.1"; after the message, execution falls through to
            ' return dt.
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 6, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
        Return dt
    End Function

    ''' <summary>
    ''' Accepts control characters 0–31 (such as backspace), the digits 48–57 and DEL 127; every
    ''' other key is marked handled and dropped. Example: '7' (55) is accepted and '-' (45) is
    ''' rejected.
    ''' </summary>
    Private Sub txtPage_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs)
        Dim KeyAscii As Integer = Asc(e.KeyChar)
        If KeyAscii >= 0 AndAlso KeyAscii <= 31 Then
            Return
        End If
        If KeyAscii >= 48 AndAlso KeyAscii <= 57 Then
            Return
        End If
        If KeyAscii = 127 Then
            Return
        End If
        e.Handled = True
    End Sub

    Private Sub TabControl1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TabControl1.SelectedIndexChanged
        ' Top-level tabs: index 0 rebuilds the resource-group control on TabPage1, 1 rebuilds the
        ' order control on TabPage4, and 2 rebuilds the receipt control on TabPage7.
        Select Case TabControl1.SelectedIndex
            Case 0
                Try

                    If Not objBF Is Nothing Then
                        ' The page is cleared before the old control is disposed, so the disposed
                        ' instance is never left attached to the page.
                        TabPage1.Controls.Clear()
                        objBF.Dispose()
                    End If
                    objBF = New UcBookFairResourceGroup
                    TabPage1.Controls.Add(objBF)
                    objBF.Dock = DockStyle.Fill
                Catch ex As Exception
                    MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End Try
            Case 1

                Try

                    ' TabControl2 index 0 uses this same field and page, so either path replaces
                    ' the single shared order-control instance.
                    If Not objOrder Is Nothing Then
                        TabPage4.Controls.Clear()
                        objOrder.Dispose()
                    End If
                    objOrder = New UcOrderBookFair
                    TabPage4.Controls.Add(objOrder)
                    objOrder.Dock = DockStyle.Fill
                Catch ex As Exception
                    MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End Try
            Case 2

                Try

                    ' TabControl3 index 0 uses this same field and page, so either path replaces
                    ' the single shared receipt-control instance.
                    If Not objReceipt Is Nothing Then
                        TabPage7.Controls.Clear()
                        objReceipt.Dispose()
                    End If
                    objReceipt = New UcBookfairReceipt
                    TabPage7.Controls.Add(objReceipt)
                    objReceipt.Dock = DockStyle.Fill
                Catch ex As Exception
                    MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End Try
        End Select
    End Sub

 
    Private Sub TabControl2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TabControl2.SelectedIndexChanged
        ' Index 0 rebuilds the order entry control on TabPage4; index 1 rebuilds the order history
        ' control on TabPage5.
        Select Case TabControl2.SelectedIndex
            Case 0

                Try

                    If Not objOrder Is Nothing Then
                        TabPage4.Controls.Clear()
                        objOrder.Dispose()
                    End If
                    objOrder = New UcOrderBookFair
                    TabPage4.Controls.Add(objOrder)
                    objOrder.Dock = DockStyle.Fill
                Catch ex As Exception
                    MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End Try
            Case 1
                Try

                    If Not objOrderDoc Is Nothing Then
                        TabPage5.Controls.Clear()
                        objOrderDoc.Dispose()
                    End If
                    objOrderDoc = New UcOrderBookFairHistory
                    TabPage5.Controls.Add(objOrderDoc)
                    objOrderDoc.Dock = DockStyle.Fill
                Catch ex As Exception
                    MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End Try
        End Select
    End Sub
    Private Sub TabControl3_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TabControl3.SelectedIndexChanged

        ' Index 0 rebuilds the receipt control on TabPage7; index 1 rebuilds the receipt history
        ' control on TabPage8.
        Select Case TabControl3.SelectedIndex
            Case 0
                Try

                    If Not objReceipt Is Nothing Then
                        TabPage7.Controls.Clear()
                        objReceipt.Dispose()
                    End If
                    objReceipt = New UcBookfairReceipt
                    TabPage7.Controls.Add(objReceipt)
                    objReceipt.Dock = DockStyle.Fill
                Catch ex As Exception
                    MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End Try
            Case 1
                Try

                    If Not objReceiptHistory Is Nothing Then
                        TabPage8.Controls.Clear()
                        objReceiptHistory.Dispose()
                    End If
                    objReceiptHistory = New UcBookfairReceiptHistory
                    TabPage8.Controls.Add(objReceiptHistory)
                    objReceiptHistory.Dock = DockStyle.Fill
                Catch ex As Exception
                    MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End Try
        End Select
    End Sub
End Class
