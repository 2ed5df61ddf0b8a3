' Lets staff cancel a loss report for a checked-out item and reverse its effects in the database.
' Clicking the delete cell of dgvlost asks for confirmation and a reason. It then calls
' LoadCurrentrow, stores the reason in Processlost.Note and calls CancelInformLost; on success it
' resets the detail labels and refreshes the list and form. TransacCancelInformLost runs four
' updates in one serializable transaction: it closes the open report, resets the circulation row,
' rewrites the lost-fine transaction as fully credited and sets the item status. Any exception
' rolls all four back.
Partial Public Class FrmCirLostItem
    Inherits BelsaVik._inheritForm
    Implements BelsaVik.ItfCirculation

#Region "Member"

    ''' <summary>
    ''' Row data for a loss report as shown on the form; prices and fines are Doubles, while dates
    ''' and times stay strings.
    ''' </summary>
    Public Structure sInfLost
        Public NoFine As Boolean
        Public userid As String
        Public cirid As String
        Public barcode As String
        Public itemid As String
        Public callno As String
        Public itemname As String
        Public itemclassname As String
        Public collectionname As String
        Public checkoutdate As String
        Public checkouttime As String
        Public duedate As String
        Public itemidPriceItem As String
        Public ItemPrice As Double
        Public ItemFine As Double
    End Structure

    ''' <summary>
    ''' Holds the report being processed; it adds lostid, multiply, lostfee and Note to the sInfLost
    ''' fields, and lostid, cirid, itemid, ItemFine and Note decide which rows the cancel
    ''' transaction touches and what it writes.
    ''' </summary>
    Public Structure sProcsLost
        Public NoFine As Boolean
        Public lostid As String
        Public userid As String
        Public cirid As String
        Public barcode As String
        Public itemid As String
        Public callno As String
        Public itemname As String
        Public itemclassname As String
        Public Collectionname As String
        Public checkoutdate As String
        Public checkouttime As String
        Public duedate As String
        Public itemidPriceItem As String
        Public ItemPrice As Double
        Public ItemFine As Double
        Public multiply As Integer
        Public lostfee As Integer
        Public Note As String
    End Structure
#End Region

    Private Sub dgvlost_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvlost.CellContentClick
        ' Clicks on the column header row (index -1) or the row header column (index -1) are
        ' ignored.
        If e.RowIndex = -1 OrElse e.ColumnIndex = -1 Then Return
        Select Case dgvlost.Columns(e.ColumnIndex).Name
            Case dgvlost.Columns("collostDel").Name
                Dim strtmp As String = ""
                ' Each click cancels a single row, so the count passed to the message is "1".
                strtmp &= getMessage("ท่านต้องการยกเลิกการแจ้งหาย {0} รายการ ใช่หรือไม่", "1")
                If MessageBox.Show(strtmp, "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    Dim cancelReason As String = InputBox("", getMessage("โปรดระบุสาเหตุการยกเลิกแจ้งหาย"))
                    ' InputBox returns an empty string both for a blank entry and for Cancel, so
                    ' either one stops here before anything is loaded or written.
                    If cancelReason = "" Then
                        MessageBox.Show(getMessage("โปรดระบุสาเหตุการยกเลิกแจ้งหาย"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Return
                    End If
                    LoadCurrentrow()
                    ' Note is set after LoadCurrentrow, so the reason is the last value written to
                    ' Processlost before CancelInformLost runs.
                    Processlost.Note = cancelReason
                    Dim bretval As Boolean = CancelInformLost()
                    If bretval Then
                        ' Only on success do the detail fields go back to empty or zero and
                        ' btnRefresh reload the list, so a failed cancel leaves the shown values
                        ' as they were.
                        txtlostbarcode.Text = ""
                        txtlostTitle.Text = ""
                        lblostcallno.Text = ""
                        lblostitemclass.Text = ""
                        lblostcollection.Text = ""
                        lbFine.Text = "0.00"
                        lbfee.Text = "0.00"
                        lbMulNotFind.Text = "0.00"
                        lbMultiply.Text = ""
                        lbshowprice.Text = ""
                        lbFineSum.Text = "0.00"
                        btnRefresh.PerformClick()
                    End If
                    If bretval Then CirFormRefresh(Me)
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Runs cmd, the update that closes the current loss report "where ... and closedate is null".
    ''' A report already closed updates no row and throws, so the caller's transaction rolls back.
    ''' </summary>
    Private Sub CloseOpenReport(ByVal cmd As Oracle.ManagedDataAccess.Client.OracleCommand)
        If cmd.ExecuteNonQuery() = 0 Then
            Throw New InvalidOperationException("lib_cirinformlost " & Processlost.cirid & " is already closed")
        End If
    End Sub

    Public Function TransacCancelInformLost() As Boolean
        Dim bretval As Boolean = True
        ' The server clock is used, not the local one. The format puts a single space between date
        ' and time, so index 0 is the eight-digit date and index 1 the six-digit 24-hour time.
        Dim todaydate() As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd hh24miss", True).Split(New Char() {" "c})
        Dim sums As Double = Processlost.lostfee + (Processlost.ItemPrice * Processlost.multiply)
        Dim db As New BelsaVik.Database.DbExecute
        With db
            If .OpenConn Then
                Dim comm As Oracle.ManagedDataAccess.Client.OracleCommand = .Conn.CreateCommand
                ' All four updates share this transaction, so they commit or roll back together.
                Dim tran As Oracle.ManagedDataAccess.Client.OracleTransaction = .Conn.BeginTransaction(IsolationLevel.Serializable)
                comm.Transaction = tran
                Try
                    strSQL = "update lib_cirinformlost set "
                    strSQL &= " closedate = :closedate "
                    strSQL &= " ,closetime = :closetime "
                    strSQL &= " ,closeofficer = :closeofficer "
                    strSQL &= " ,closetype = :closetype "
                    strSQL &= " ,lostitemprice = :lostitemprice "
                    strSQL &= " ,lostfine = :lostfine "
                    strSQL &= " ,lostfee = :lostfee "
                    strSQL &= " ,vtcid = :vtcid "
                    strSQL &= " ,note = :note "
                    strSQL &= " where cirid = :cirid "
                    ' Only a report that is still open is closed. If no row matches, the whole
                    ' transaction is rolled back.
                    strSQL &= " and closedate is null"
                    With comm
                        ' Parameters are added in the same order as the placeholders appear in the
                        ' SQL, because ODP.NET binds by position unless BindByName is set; keep
                        ' both in step when editing.
                        .Parameters.Clear()
                        .Parameters.Add(":closedate", todaydate(0))
                        .Parameters.Add(":closetime", todaydate(1))
                        .Parameters.Add(":closeofficer", UserOfficer)
                        ' The report is closed with its item price, fine and fee written as zero
                        ' and the cancel reason stored as its note.
                        .Parameters.Add(":closetype", "8")
                        .Parameters.Add(":lostitemprice", "0")
                        .Parameters.Add(":lostfine", "0")
                        .Parameters.Add(":lostfee", "0")
                        .Parameters.Add(":vtcid", BelsaVik.PublicVar.VirtualID)
                        .Parameters.Add(":note", Processlost.Note)
                        .Parameters.Add(":cirid", Processlost.cirid)
                        .CommandText = strSQL
                        CloseOpenReport(comm)
                    End With

                    strSQL = "update lib_circulation set "
                    strSQL &= " cirflag = :cirflag "
                    strSQL &= " ,recofficer = :recofficer "
                    strSQL &= " ,returntype = :returntype "
                    strSQL &= " ,returndate = :returndate "
                    strSQL &= " ,returntime = :returntime "
                    strSQL &= " ,itemfine = :itemfine "
                    strSQL &= " where cirid = :cirid"
                    With comm
                        .Parameters.Clear()
                        ' The circulation row gets cirflag "0", and its return type, date, time
                        ' and fine are set to empty strings. Unlike the first update, a zero row
                        ' count here does not stop the transaction.
                        .Parameters.Add(":cirflag", "0")
                        .Parameters.Add(":recofficer", UserOfficer)
                        .Parameters.Add(":returntype", "")
                        .Parameters.Add(":returndate", "")
                        .Parameters.Add(":returntime", "")
                        .Parameters.Add(":itemfine", "")
                        .Parameters.Add(":cirid", Processlost.cirid)
                        .CommandText = strSQL
                        .ExecuteNonQuery()
                    End With
                    'ชำระค่าปรับ
                    strSQL = "update lib_cirtransac set "
                    strSQL &= " startmoney = :startmoney "
                    strSQL &= " ,paymoney = :paymoney "
                    strSQL &= " ,realpaymoney = :realpaymoney "
                    strSQL &= " ,totalmoney = :totalmoney "
                    strSQL &= " ,invoiceid = :invoiceid "
                    strSQL &= " ,cirtransactypeid = :cirtransactypeid "
                    strSQL &= " ,transacofficer = :transacofficer "
                    strSQL &= " ,vtcid = :vtcid "
                    ' The fine row is matched by lostid and by startmoney equal to ItemFine. If
                    ' the stored amount differs, no row changes and the transaction still commits.
                    ' For an ItemFine of 120, the row gets startmoney "120", paymoney and
                    ' realpaymoney "-120" and totalmoney "0".
                    strSQL &= " where lostid = :lostid"
                    strSQL &= " and startmoney = :startmoneybef"
                    With comm
                        .Parameters.Clear()
                        .Parameters.Add(":startmoney", Processlost.ItemFine.ToString)
                        .Parameters.Add(":paymoney", "-" & Processlost.ItemFine.ToString)
                        .Parameters.Add(":realpaymoney", "-" & Processlost.ItemFine.ToString)
                        .Parameters.Add(":totalmoney", "0") 'ค่าปรับคงเหลือ
                        .Parameters.Add(":invoiceid", "-")
                        .Parameters.Add(":cirtransactypeid", "6")
                        .Parameters.Add(":transacofficer", UserOfficer)
                        .Parameters.Add(":vtcid", BelsaVik.PublicVar.VirtualID)
                        .Parameters.Add(":lostid", Processlost.lostid)
                        .Parameters.Add(":startmoneybef", Processlost.ItemFine.ToString)
                        .CommandText = strSQL
                        .ExecuteNonQuery()
                    End With

                    strSQL = " update lib_item"
                    strSQL &= " set itemstatusid= :itemstatusid"
                    strSQL &= " where itemid = :itemid"
                    With comm
                        .Parameters.Clear()
                        ' The item identified by Processlost.itemid is given status "2".
                        .Parameters.Add(":itemstatusid", "2")
                        .Parameters.Add(":itemid", Processlost.itemid)
                        .CommandText = strSQL
                        .ExecuteNonQuery()
                    End With

                    ' Commit is reached only when no statement above has thrown, including the
                    ' already-closed check.
                    tran.Commit()
                Catch ex As Exception
                    tran.Rollback()
                    ' The error code is "03", then formid, then 21, then "1" for a failed
                    ' statement; a failed connection uses "2" in the last slot instead.
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", formid, 21, "1") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    bretval = False
                Finally
                    ' The connection is closed after either commit or rollback.
                    .CloseConn()
                End Try
            Else
                ' When the connection cannot be opened, no transaction starts, and the text from
                ' GetError is shown.
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", formid, 21, "2") & vbNewLine & .GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                bretval = False
            End If
        End With
        Return bretval
    End Function

End Class
