' Records a transfer of budget money from one unit-policy row to another. The constructor stores
' and shows the source side from the caller's values, along with a generated transfer number and
' the current officer's name. TranferBudgetTransaction combines those values with the target-side
' fields and reads both rows' running transfer totals. It can upload an attachment over FTP, then
' writes everything in one Oracle transaction: a transfer record, updates to both rows, and two
' transaction log entries. If that fails, it rolls back, deletes the uploaded file and shows an
' error code.
Imports Oracle.ManagedDataAccess.Client

Public Class DlgBudgetTransferDialog
#Region "Variable "
    Private Const FormID As Integer = 151
    Private Enum functionID As Integer
        fn_TranferBudgetTransaction = 1

    End Enum

    Private objClass As New AcqClass
    Private objPolicy As New AcqPolicy

    Private _parentPanel As Panel
    ''' <summary>
    ''' Balances are kept as text and turned into numbers only at use, by CDbl or by implicit
    ''' conversion, so they must hold numeric text.
    ''' </summary>
    Private _FromBalanceTemp As String = ""
    Private _FromBalance As String = ""
    Private _FromNameTH As String = ""
    Private _FromNameENG As String = ""
    Private _FromCode As String = ""
    Private _FromYear As String = ""

    ''' <summary>
    ''' The constructor's frombudget string is converted implicitly into this Integer; non-numeric
    ''' text throws an InvalidCastException while the dialog is being built.
    ''' </summary>
    Private _FromBudgetID As Integer
    Private strSQL As String = ""
    ''' <summary>
    ''' Target-side values that TranferBudgetTransaction reads for the receiving row; _TOUNITID is
    ''' converted to Integer there.
    ''' </summary>
    Private _ToBudgetID As String = ""
    Private _TOUNITID As String = ""
    Private _ToLendFlag As Integer = 0
    Private _ToTransferFlag As Integer = 0
    Private _ToStatusFlag As Integer = 0
    Private _ToBalance As String = ""
    Private _ToBalanceTemp As String = ""
    Private filename As String = ""
    Private _YEAR As String = ""
    Private _FROMUNIT As String = ""
    Private _TOCode As String = ""
    Private _FromUPID As String = ""
    Private _ToUPID As String = ""
    ''' <summary>
    ''' Holds the chosen attachment; its Extension becomes part of the uploaded file name.
    ''' </summary>
    Private fi As System.IO.FileInfo
    ''' <summary>
    ''' Filled by reference in loadFtpPath and reused by DeleteUploadedFile for the same FTP login.
    ''' </summary>
    Private picPath As String = ""
    Private picUsername As String = ""
    Private picPwd As String = ""
#End Region
    Public Sub New(ByVal fromunit As String, ByVal frombudget As String _
                   , ByVal balance As String, ByVal balancetemp As String _
                   , ByVal nameth As String, ByVal nameeng As String, ByVal code As String, ByVal year As String, ByVal fromUPID As String)

        InitializeComponent()
        _FromBalanceTemp = balancetemp
        _FromBalance = balance
        _FromNameTH = nameth
        _FromNameENG = nameeng
        _FromCode = code
        _FromUPID = fromUPID
        _FromYear = year
        txtFromBalanceTemp.Text = _FromBalanceTemp
        txtFromNameENG.Text = _FromNameENG
        txtFromNameTH.Text = _FromNameTH & " " & _FromYear
        txtFromCODE.Text = _FromCode
        _FromBudgetID = frombudget
        _FROMUNIT = fromunit

        ' TranferBudgetTransaction reads this number back from the text box as the transfer code.
        txtTransferNo.Text = objPolicy.GenTransferID()

        _YEAR = year

        txtOfficer.Text = objClass.GetUserNameByOfficerid(BelsaVik.Member.Users.UserID)

    End Sub

    Private Sub btnSelectBudget_Click(sender As Object, e As EventArgs) Handles btnSelectBudget.Click

    End Sub

    Private Sub txtTransferMoney_Leave(sender As Object, e As EventArgs) Handles txtTransferMoney.Leave

    End Sub
    Private Sub txtTransferMoney_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtTransferMoney.KeyPress

    End Sub


    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click


    End Sub


    Private Function TranferBudgetTransaction() As Boolean
        ' userid is concatenated unquoted into the SQL, so it must be numeric text.
        Dim userid As String = BelsaVik.Member.Users.UserID

        Dim datetoday As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd", True)
        Dim timenow As String = objClass.GetServerTime()

        ' This freshly generated id serves as the record key tnfid, the remark text and the
        ' attachment's base file name.
        Dim textgenid As String = objPolicy.GenTransferID()


        Dim textcode As String = objClass.ReTextToInsert(txtTransferNo.Text)


        ' Implicit String-to-Integer conversion; an empty or non-numeric unit id throws here,
        ' before anything is uploaded or written.
        Dim tounit As Integer = _TOUNITID
        Dim fromunit As Integer = _FROMUNIT
        Dim appdate As String = datetoday
        Dim apptime As String = timenow

        ' Thousands separators are stripped so "1,500.00" becomes "1500.00" for CDbl.
        Dim transferamounts As String = Replace(txtTransferMoney.Text, ",", "")
        Dim transferstatus As Integer = 1

        ' New target balance, e.g. _ToBalance "2000" plus transfer "1500" gives "3500".
        Dim balance As String = CDbl(_ToBalance) + CDbl(transferamounts)
        Dim balancetemp As String = CDbl(_ToBalanceTemp) + CDbl(transferamounts)

        ' Both operands are strings that VB converts to Double, e.g. "5000" - "1500" gives "3500".
        Dim balancefrom As String = _FromBalance - transferamounts
        ' The source's temporary balance is taken from the form rather than computed here.
        Dim balancetempfrom As String = Replace(txtFromBalanceTempLast.Text, ",", "")

        Dim datefrom As String = datetoday
        Dim dateto As String = datetoday
        Dim amountfrom As String = transferamounts
        Dim remarktext As String = textgenid

        Dim status As Integer = 1

        Dim db As New BelsaVik.Database.DbExecute



        Dim du As New DataTable
        ' Only the first row is read; if no row matches, Rows(0) throws before any write.
        strSQL = ("select * from lib_acqunitpolicy where upid=" & _FromUPID) & ""
        du = db.GetRows(strSQL)

        ' Running total of money sent out by the source row; the transfer amount is added to it in
        ' the update below.
        Dim fromTransferBudget As String = Replace(du.Rows(0).Item("TRANSFERMONEY").ToString, ",", "")

        If fromTransferBudget Is Nothing Then
            fromTransferBudget = "0"
        End If

        Dim dv As New DataTable
        strSQL = ("select * from lib_acqunitpolicy where upid=" & _ToUPID) & ""
        dv = db.GetRows(strSQL)

        Dim toReceiveTransferBudget As String = Replace(dv.Rows(0).Item("RECTRANSFMONEY").ToString, ",", "")

        If toReceiveTransferBudget Is Nothing Then
            toReceiveTransferBudget = "0"
        End If

        Const funcId As Integer = functionID.fn_TranferBudgetTransaction

        Const moduleId As Integer = 0

        ' Loads the FTP base path and credentials into picPath, picUsername and picPwd.
        BelsaVik.PicParameter.loadFtpPath("3", True, picPath, picUsername, picPwd, "")

        Dim filepath As String = txtPath.Text
        Dim attachname As String = ""
        Dim uploadedUrl As String = ""

        ' The attachment is optional; a blank or nonexistent path leaves attachname empty and
        ' nothing is uploaded.
        If filepath.Trim <> "" Then

            If System.IO.File.Exists(filepath.Trim) Then
                fi = New IO.FileInfo(filepath)

                Using up As New System.Net.WebClient()

                    up.Credentials = New System.Net.NetworkCredential(picUsername, picPwd)
                    ' The file is stored as <transfer id><extension> under /approve/transfer/,
                    ' e.g. id 1024 with a .pdf gives picPath/approve/transfer/1024.pdf.
                    up.UploadFile(picPath & "/approve/transfer/" & textgenid & fi.Extension, filepath)

                End Using
                attachname = textgenid & fi.Extension
                ' Kept so the failure path can remove the upload, which lies outside the database
                ' transaction.
                uploadedUrl = picPath & "/approve/transfer/" & attachname
            End If
        End If


        With db

            Dim oraConn As OracleConnection = Nothing

            ' If the connection fails to open, no branch returns a value, so the function returns
            ' False, the Boolean default.
            If .OpenConn(oraConn) = True Then

                Dim sqlComm As OracleCommand = db.Conn.CreateCommand
                ' All five statements run on this transaction, so they are committed or rolled
                ' back together.
                Dim sqlTrans As OracleTransaction = db.Conn.BeginTransaction
                sqlComm.Transaction = sqlTrans

                Try

                    strSQL = "insert into lib_acqtransfer(tnfid,tnfcode,transferee,transferor,tnfdate,tnftime,tnfamount,tnfstatus,officerid,docno)"
                    strSQL &= " values("
                    strSQL &= textgenid & ""
                    strSQL &= ",'" & textcode & "'"
                    strSQL &= "," & _ToUPID
                    strSQL &= "," & _FromUPID
                    strSQL &= ",'" & datetoday & "'"
                    strSQL &= ",'" & timenow & "'"
                    ' Only the amount and the document number are bound as parameters; the
                    ' parameters are cleared afterwards so later statements on the same command
                    ' carry none.
                    strSQL &= ",:tnfamount"
                    strSQL &= "," & transferstatus
                    strSQL &= "," & userid
                    strSQL &= ",:docno"
                    strSQL &= ")"

                    sqlComm.CommandText = strSQL
                    sqlComm.Parameters.Add("tnfamount", OracleDbType.Varchar2).Value = transferamounts
                    sqlComm.Parameters.Add("docno", OracleDbType.Varchar2).Value = txtDocNo.Text
                    sqlComm.ExecuteNonQuery()
                    sqlComm.Parameters.Clear()


                    strSQL = "update lib_acqunitpolicy set "
                    strSQL &= " userid=" & userid
                    ' Received total grows by the transfer, e.g. 200 already received plus 1500
                    ' gives 1700.
                    strSQL &= ",rectransfmoney=" & CDbl(transferamounts) + CDbl(toReceiveTransferBudget)
                    strSQL &= ",balance=" & balance
                    strSQL &= ",balancetemp=" & balancetemp

                    strSQL &= " where upid=" & _ToUPID

                    sqlComm.CommandText = strSQL
                    sqlComm.ExecuteNonQuery()

                    strSQL = "update lib_acqunitpolicy set "
                    strSQL &= " userid=" & userid
                    ' Sent total grows the same way on the source row.
                    strSQL &= ",transfermoney=" & CDbl(transferamounts) + CDbl(fromTransferBudget)
                    strSQL &= ",balance=" & balancefrom
                    strSQL &= ",balancetemp=" & balancetempfrom
                    strSQL &= " where upid=" & _FromUPID

                    sqlComm.CommandText = strSQL
                    sqlComm.ExecuteNonQuery()

                    ' INSERT_TRANSACTION returns SQL text that runs on the same command; code "5"
                    ' logs the source side with the target's code as reference.
                    strSQL = objPolicy.INSERT_TRANSACTION("", _FromUPID, _FROMUNIT, _FromBudgetID, transferamounts, "5", attachname, _TOCode, "", sqlComm)
                    sqlComm.CommandText = strSQL
                    sqlComm.ExecuteNonQuery()

                    ' Code "6" logs the target side with the source's code as reference.
                    strSQL = objPolicy.INSERT_TRANSACTION("", _ToUPID, _TOUNITID, _ToBudgetID, transferamounts, "6", attachname, _FromCode, "", sqlComm)
                    sqlComm.CommandText = strSQL
                    sqlComm.ExecuteNonQuery()


                    sqlTrans.Commit()

                    db.CloseConn(Nothing)



                    Return True

                Catch ex As Exception
                    ' Rollback undoes only the database writes, so the FTP file is deleted
                    ' separately.
                    sqlTrans.Rollback()
                    If uploadedUrl <> "" Then
                        DeleteUploadedFile(uploadedUrl)
                    End If

                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", moduleId, funcId, FormID) + vbNewLine + ex.Message, "", MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Exclamation)

                    Return False

                Finally
                    ' Runs on both the success and failure paths, closing the connection either
                    ' way.
                    db.CloseConn(Nothing)
                End Try

            End If
        End With

    End Function
    ''' <summary>
    ''' Sends an FTP DELETE for the given URL; any error is swallowed, so the caller's failure
    ''' handling continues to its message box.
    ''' </summary>
    Private Sub DeleteUploadedFile(ByVal url As String)
        Try
            Dim req As System.Net.FtpWebRequest = CType(System.Net.WebRequest.Create(url), System.Net.FtpWebRequest)
            req.Method = System.Net.WebRequestMethods.Ftp.DeleteFile
            req.Credentials = New System.Net.NetworkCredential(picUsername, picPwd)
            Using res As System.Net.WebResponse = req.GetResponse()
            End Using
        Catch
        End Try
    End Sub
    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click

        ' Cancel closes the dialog with DialogResult.Retry as the result seen by the caller.
        Me.DialogResult = Windows.Forms.DialogResult.Retry
        Me.Close()

    End Sub


    Private Sub btnPrint_Click(sender As Object, e As EventArgs) Handles btnPrint.Click


    End Sub


    Private Sub btnPath_Click(sender As Object, e As EventArgs) Handles btnPath.Click

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click


    End Sub
End Class
