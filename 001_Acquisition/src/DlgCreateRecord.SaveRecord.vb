' Saves an acquisition record from the dialog, inserting a new row when FlagForm is 1 and
' otherwise updating the row identified by ACQRECID. CreateRecord copies the form fields into the
' shared _DataTosql object and builds parameterized SQL. It runs that SQL, plus any edit-history
' inserts, in one Oracle transaction, binding values through SetCommand. The transaction commits
' only after EditUpdateDT and EditupdateDGV both return True, and EditupdateDGV fills htNew from
' the same _DataTosql values. For an edit, the stored row before the change and the values being
' saved are each flattened into a pipe-separated string, and history rows are written only when
' the two strings differ. After the commit, the evidence files chosen in tbxOEvi and tbxIEvi are
' uploaded under the timestamped names already stored in the record.
Imports BelsaVik
Imports BelsaVik.Database
Imports System.IO
Partial Public Class DlgCreateRecord
    Inherits _inheritForm
#Region "Method"
    ''' <summary>
    ''' Either inserts or updates, depending on FlagForm. Any exception after the transaction starts
    ''' rolls everything back, and an exception thrown before that, while reading the form controls,
    ''' passes out of this method.
    ''' </summary>
    Private Sub CreateRecord()
        Dim index As Integer = 1
        Dim strSQL As String = ""
        Dim sqlValues As Object() = Nothing
        Dim UserID As String = Member.Users.UserID
        ' Two-digit server year. It selects the code sequence in GetACQCode and becomes part of
        ' the prefix of a new ACQ code.
        Dim strDate As String = Dates.DateTime.GetServerDateTime("yy", True).ToString
        Dim yyyy As String = Dates.DateTime.GetServerDateTime("yyyy", True).ToString
        ' An empty result becomes "0" so that CInt below gets a number and the first new code of
        ' the period counts from 1.
        Dim acqcode As String = acqRecord.GetACQCode(strDate)
        If acqcode.Length = 0 Then
            acqcode = "0"
        End If
        Dim setacq As Integer = CInt(acqcode)
        Dim Createdate As String = Dates.DateTime.GetServerDateTime("yyyyMMdd", True).ToString()
        Dim Createtime As String = objClass.GetServerTime
        Dim db As New DbExecute
        Dim Title As String = ""
        Dim Author As String = ""
        Dim UploadEvidence As String = ""
        Dim InsertEvidence As String = ""
#Region "Evidence"
        Dim SelectCreateDate As String = ""
        Dim SelectCreateTime As String = ""
#End Region
        Dim SelectOrderEvi As String = ""
        Dim SelectInvoiveEvi As String = ""
        Dim InsertProcessID As String = ""

        ' Any FlagForm other than 1 is an edit. The stored row is read first so it can serve as
        ' the "before" snapshot. dt.Rows(0) requires the record to exist, otherwise an exception
        ' is raised here, outside any Try.
        If FlagForm <> 1 Then
            Dim dt As New DataTable
            Dim FirstColumn As Boolean = False
            Dim FirstValue As Boolean = False
            dt = acqRecord.GetDataACQRECORD(ACQRECID)

            ' Values are joined in the query's column order with "|" between them. FirstColumn
            ' suppresses the leading separator, so three columns holding a, b and c give "a|b|c".
            For Each col As DataColumn In dt.Columns
                If FirstColumn Then
                    UploadEvidence &= "|"
                Else
                    FirstColumn = True
                End If
                ' Some old values are also kept in variables so that the "after" snapshot can
                ' reuse them. Because of that, those fields never show up as differences.
                Select Case col.ToString
                    Case "CREATEDATE"
                        SelectCreateDate = dt.Rows(0)(col.ToString).ToString
                        UploadEvidence &= String.Format("{0}", dt.Rows(0)(col.ToString))
                    Case "CREATETIME"
                        SelectCreateTime = dt.Rows(0)(col.ToString).ToString
                        UploadEvidence &= String.Format("{0}", dt.Rows(0)(col.ToString))
                    Case "COVERPRICE"
                        ' Prices are rendered with two decimals, so a stored 1500 becomes
                        ' "1500.00".
                        UploadEvidence &= String.Format("{0}", Format(CDec(dt.Rows(0)(col.ToString)), "##0.00"))
                    Case "NETPRICE"
                        UploadEvidence &= String.Format("{0}", Format(CDec(dt.Rows(0)(col.ToString)), "##0.00"))
                    Case "ACQRECCODE"
                        SelectOrderEvi = dt.Rows(0)(col.ToString).ToString
                        UploadEvidence &= String.Format("{0}", dt.Rows(0)(col.ToString))
                    Case "ACQRECSOURCEID"
                        SelectInvoiveEvi = dt.Rows(0)(col.ToString).ToString
                        UploadEvidence &= String.Format("{0}", dt.Rows(0)(col.ToString))
                    Case "CREATEOFFICER"
                        ' The original creating officer fills the snapshot slot that follows
                        ' PRIOID in InsertEvidence.
                        InsertProcessID = dt.Rows(0)(col.ToString).ToString
                        UploadEvidence &= String.Format("{0}", dt.Rows(0)(col.ToString))
                    Case Else
                        UploadEvidence &= String.Format("{0}", dt.Rows(0)(col.ToString))
                End Select
            Next
        End If

        ' Every field is written to the shared _DataTosql object. EditupdateDGV reads the same
        ' object later, so all assignments must be finished before that call.
        With _DataTosql
            Dim strquery As String = ""

            ' A new code is the counter plus one, left-padded with zeros to five digits and
            ' prefixed with "ACQ" and the two-digit year. For example, a counter of 41 gives 42,
            ' the loop runs for n = 3 to 5 and adds "000", and the result is "ACQ" & yy & "00042".
            ' A counter that reaches five or more digits gets no padding.
            If FlagForm = 1 Then
                setacq = setacq + 1
                acqcode = setacq.ToString
                For n = acqcode.Length + 1 To 5
                    strquery += "0"
                Next
                acqcode = String.Format("ACQ{0}{1}{2}", strDate, strquery, acqcode)
            Else
                ' An edit keeps its existing code and targets the existing id.
                acqcode = Me.ACQRECCODE
                .ACQID = CInt(ACQRECID)
            End If
            ' Set for both modes. In an edit, the UPDATE does not write them, but they still
            ' time-stamp the evidence file names and the edit-history row.
            .CREATEDATE = Createdate
            .CREATETIME = Createtime

            '----------- title ---------------
            If (tbxname.TextLength <> 0) Then
                Title = tbxname.Text
                .TITLE = Title
            End If

            '--------- author ------------------
            If (tbxauthor.TextLength <> 0) Then
                Author = tbxauthor.Text
                .AUTHOR = Author
            End If

            '--------isn -----------------
            .ISN = tbxisn.Text
            '--------quantity  --------------
            If CInt(tbxquantity.Text) > 0 Then
                .QUANTITY = CInt(tbxquantity.Text)
            Else
                MessageBox.Show(getMessage("โปรดระบุจำนวน"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
            '------------ coverprice -----------------------
            If (tbxprice.TextLength <> 0) Then
                ' Thousands separators are stripped before conversion, so "1,250.50" becomes
                ' 1250.50. An empty box gives 0.
                .COVERPRICE = CDec(tbxprice.Text.Replace(",", ""))
            Else
                .COVERPRICE = 0
            End If
            '------------- netprice --------------------
            If (tbxnetprice.TextLength <> 0) Then
                .NETPRICE = CDec(tbxnetprice.Text.Replace(",", ""))
            Else
                .NETPRICE = 0
            End If
            '----------------- completeflag -------------------
            .COMPLETEFLAG = 1
            '---------------budget ------------------------
            If _SBudget = "1" Then
                .BUDGETID = BudgetID
                .BUDGETNAME = BudgetNAME
                .UNITID = UnitID
                .UNITIDNAME = tbxbudgetunit.Text
            Else
                .BUDGETID = ""
                .BUDGETNAME = ""
                .UNITID = ""
                .UNITIDNAME = ""
            End If
            '-------------unit -------------------------
            .UNIT = tbxunit.Text

            '------------ prioid -------------------------
            .PRIOID = CInt(cbbPrio.SelectedValue.ToString)
            .PRIONAME = cbbPrio.Text

            '-------Createofficer --------------------
            .CREATEOFFICER = UserID
            ' The officer lookup must return at least one row. The display name is Prefix and
            ' Fname run together, then two spaces, then Lname.
            Dim offi As DataTable = acqRecord.GetOFFICEPerson(UserID)
            .CREATEOFFICERNAME = String.Format("{0}{1}  {2}", offi(0)("Prefix").ToString, offi(0)("Fname").ToString, offi(0)("Lname").ToString)
            ' In an edit, a changed evidence file gets a new stored name: the base name, "_",
            ' Createdate, Createtime and then the extension. For example, "order.pdf" becomes
            ' "order_" & Createdate & Createtime & ".pdf". An unchanged file keeps the box text as
            ' it is. A changed flag with an empty box leaves the path unassigned.
            If FlagForm = 0 Then
                '---------- EVI --------------------
                If OEviupdate = True Then
                    If tbxOEvi.Text.Length <> 0 Then
                        .ORDEREVDPATH = String.Format("{0}_{1}{2}{3}", Path.GetFileNameWithoutExtension(tbxOEvi.Text), Createdate, Createtime, New FileInfo(tbxOEvi.Text).Extension)
                    End If
                Else
                    .ORDEREVDPATH = tbxOEvi.Text
                End If
                If IEviupdate = True Then
                    If tbxIEvi.Text.Length <> 0 Then
                        .INVOICEEVDPATH = String.Format("{0}_{1}{2}{3}", Path.GetFileNameWithoutExtension(tbxIEvi.Text), Createdate, Createtime, New FileInfo(tbxIEvi.Text).Extension)
                    End If
                Else
                    .INVOICEEVDPATH = tbxIEvi.Text
                End If
            Else

                ' Any other FlagForm always derives timestamped names from non-empty boxes and
                ' stores "" for empty ones.
                If tbxOEvi.Text.Length <> 0 Then
                    .ORDEREVDPATH = String.Format("{0}_{1}{2}{3}", Path.GetFileNameWithoutExtension(tbxOEvi.Text), Createdate, Createtime, New FileInfo(tbxOEvi.Text).Extension)
                Else
                    .ORDEREVDPATH = ""
                End If

                If tbxIEvi.Text.Length <> 0 Then
                    .INVOICEEVDPATH = String.Format("{0}_{1}{2}{3}", Path.GetFileNameWithoutExtension(tbxIEvi.Text), Createdate, Createtime, New FileInfo(tbxIEvi.Text).Extension)
                Else
                    .INVOICEEVDPATH = ""
                End If

            End If

            '--------- ordernumber ------------------
            .ORDERNUMBER = tbxOnum.Text
            '------------- invoicenumber ------------
            .INVOICENUMBER = tbxInum.Text

            .ACQRECCODE = acqcode

            ' Copy is written only by the UPDATE statement, and EditupdateDGV shows it as "0".
            .Copy = 0

            ' The status and source id are written only by the INSERT statement.
            .ACQRECSTATUS = "1"
            '------------ publisherID -------------------
            .PUBLISHERID = Publisherid
            .PUBLISHERIDNAME = tbxpublisher.Text

            '-------------- vendor ------------------
            If Vendorid IsNot Nothing Then
                .VDID = Vendorid
            Else
                .VDID = ""
            End If
            .VDIDNAME = tbxvendor.Text

            ''----------------resource ------------------
            .ACQRECSOURCEID = "3"
            .ACQRECSOURCEIDNAME = acqRecord.GetResourceName(.ACQRECSOURCEID)

            '-------------- langcode -------------------
            Try
                ' "-1" is the combo's no-selection value and maps to an empty code. Any exception
                ' is swallowed, which leaves LANGCODE as it was.
                If Not cbbLanguage.SelectedValue.ToString = "-1" Then
                    .LANGCODE = cbbLanguage.SelectedValue.ToString
                    .LANGCODENAME = cbbLanguage.Text
                Else
                    .LANGCODE = ""
                End If
            Catch ex As Exception

            End Try

            ' The expiry date is stored as yyyyMMdd text only while _Expirestate is set.
            If _Expirestate Then
                .EXPIREDATE = CDate(cbbExpire.Value).ToString("yyyyMMdd")
            Else
                .EXPIREDATE = ""
            End If
            '------------- acqrectypeid ------------------
            .ACQRECTYPEID = cbbType.SelectedValue.ToString
            .ACQRECTYPENAME = cbbType.Text
            '------------ note -------------------------
            .NOTE = tbxnote.Text
            '------------ year --------------------
            .YEAR = tbxyear.Text
            '------- edition -------------------------
            .EDITION = tbxedition.Text
            '---------------- locationid --------------
            If Not cbbLocation.SelectedValue.ToString = "-1" Then
                .LOCATIONID = cbbLocation.SelectedValue.ToString
                .LOCATIONNAME = cbbLocation.Text
            Else
                .LOCATIONID = ""
            End If
            '--------- reason ------------------
            .REASON = tbxreason.Text

            '-------------- processID ------------------------
            Try
                ' A "-1" selection assigns nothing, and an exception clears PROCESSID.
                If Not cbbProcess.SelectedValue.ToString = "-1" Then
                    .PROCESSID = cbbProcess.SelectedValue.ToString
                    .PROCESSNAME = cbbProcess.Text
                End If
            Catch ex As Exception
                .PROCESSID = ""
            End Try

            '-------------- userid --------------------
            If _UserID IsNot Nothing Then
                .USERID = _UserID
            Else
                .USERID = ""
            End If
            .USERNAME = tbxSugPer.Text


#Region "Evidence"

            ' This is the "after" snapshot. It can equal UploadEvidence only if its field order
            ' and formatting line up with the columns returned by GetDataACQRECORD. For a new
            ' record, the Select... and InsertProcessID values are empty, and the string is not
            ' used.
            InsertEvidence = String.Format("{0}|{1}|{2}|{3}", SelectCreateDate, SelectCreateTime, .TITLE, .AUTHOR)
            InsertEvidence &= String.Format("|{0}|{1}|{2}|{3}", .ISN, .QUANTITY, .COVERPRICE, .NETPRICE)
            InsertEvidence &= String.Format("|{0}|{1}|{2}|{3}", .COMPLETEFLAG, .BUDGETID, .UNIT, .PRIOID)
            InsertEvidence &= String.Format("|{0}|{1}|{2}", InsertProcessID, .ORDERNUMBER, .ORDEREVDPATH)
            InsertEvidence &= String.Format("|{0}|{1}|{2}", .INVOICENUMBER, .INVOICEEVDPATH, SelectOrderEvi)
            InsertEvidence &= String.Format("|{0}|{1}|{2}|{3}", .UNITID, .ACQRECSTATUS, .PUBLISHERID, .VDID)
            InsertEvidence &= String.Format("|{0}|{1}|{2}|{3}", SelectInvoiveEvi, .LANGCODE, .EXPIREDATE, .ACQRECTYPEID)
            InsertEvidence &= String.Format("|{0}|{1}|{2}|{3}|{4}", .NOTE, .YEAR, .EDITION, .LOCATIONID, .REASON)
            InsertEvidence &= String.Format("|{0}|{1}", .PROCESSID, .USERID)

#End Region
            If FlagForm = 1 Then
                ' 33 columns, matched one-for-one to :p0 through :p32.
                strSQL = "INSERT INTO lib_acqrecord (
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
                        reason,
                        processid,
                        userid
                    )"
                strSQL &= "VALUES(:p0,
                                :p1,
                                :p2,
                                :p3,
                                :p4,
                                :p5,
                                :p6,
                                :p7,
                                :p8,
                                :p9,
                                :p10,
                                :p11,
                                :p12,
                                :p13,
                                :p14,
                                :p15,
                                :p16,
                                :p17,
                                :p18,
                                :p19,
                                :p20,
                                :p21,
                                :p22,
                                :p23,
                                :p24,
                                :p25,
                                :p26,
                                :p27,
                                :p28,
                                :p29,
                                :p30,
                                :p31,
                                :p32)"
                ' Array position i is bound to :p{i} by SetCommand, so this order must follow the
                ' column list above exactly.
                sqlValues = New Object() {.CREATEDATE, .CREATETIME, .TITLE, .AUTHOR _
                , .ISN, .QUANTITY, .COVERPRICE, .NETPRICE, .COMPLETEFLAG _
                , .BUDGETID, .UNIT, .PRIOID, .CREATEOFFICER, .ORDERNUMBER _
                , .ORDEREVDPATH, .INVOICENUMBER, .INVOICEEVDPATH, .ACQRECCODE, .UNITID _
                , .ACQRECSTATUS, .PUBLISHERID, .VDID, .ACQRECSOURCEID, .LANGCODE _
                , .EXPIREDATE, .ACQRECTYPEID, .NOTE, .YEAR _
                , .EDITION, .LOCATIONID, .REASON, .PROCESSID, .USERID}
            Else
                ' The creation date, time, officer, code, status and source are left unchanged,
                ' and completeflag is set as a literal.
                strSQL = "Update lib_acqrecord SET "
                '--------------EDIT ------------------------------------------
                strSQL &= "
                                title = :p0,
                                author = :p1,
                                isbnissn = :p2,
                                quantity = :p3,
                                coverprice = :p4,
                                netprice = :p5,
                                completeflag = '1',
                                budgetid = :p6,
                                unit = :p7,
                                prioid = :p8,
                                ordernumber = :p9,
                                orderevdpath = :p10,
                                invoicenumber = :p11,
                                invoiceevdpath = :p12,
                                unitid = :p13,
                                copy = :p14,
                                publisherid = :p15,
                                vdid = :p16,
                                langcode = :p17,
                                expiredate = :p18,
                                acqrectypeid = :p19,
                                note = :p20,
                                year = :p21,
                                edition = :p22,
                                locationid = :p23,
                                reason = :p24,
                                processid = :p25,
                                userid = :p26
                            WHERE
                                ACQRECID = :p27"
                ' 28 values. The last one, ACQRECID, fills :p27 in the WHERE clause.
                sqlValues = New Object() {.TITLE, .AUTHOR _
                , .ISN, .QUANTITY, .COVERPRICE, .NETPRICE, .BUDGETID _
                , .UNIT, .PRIOID, .ORDERNUMBER _
                , .ORDEREVDPATH, .INVOICENUMBER, .INVOICEEVDPATH, .UNITID, .Copy _
                , .PUBLISHERID, .VDID, .LANGCODE _
                , .EXPIREDATE, .ACQRECTYPEID, .NOTE, .YEAR _
                , .EDITION, .LOCATIONID, .REASON, .PROCESSID, .USERID _
                , ACQRECID}
            End If


            Dim mySQLConn As Oracle.ManagedDataAccess.Client.OracleConnection = Nothing
            ' If the connection does not open, nothing is saved and no message is shown.
            If db.OpenConn(mySQLConn) = True Then
                ' One command object is reused for every statement in the transaction, so
                ' SetCommand resets its parameters before each use.
                Dim cmd As Oracle.ManagedDataAccess.Client.OracleCommand = db.Conn.CreateCommand()
                Dim tran As Oracle.ManagedDataAccess.Client.OracleTransaction
                ' Start a local transaction
                tran = db.Conn.BeginTransaction()
                ' Assign transaction object for a pending local transaction
                cmd.Transaction = tran

                Try
                    Dim reader As Oracle.ManagedDataAccess.Client.OracleDataReader

                    SetCommand(cmd, strSQL, sqlValues)
                    cmd.ExecuteNonQuery()

                    ' Inside the same transaction, the largest ACQRECID is taken as the record's
                    ' id and stored in ACQID. For a new record, EditupdateDGV shows it in
                    ' ColACQID.
                    strSQL = "Select Max(ACQRECID) as ACQRECID  from LIB_ACQRECORD"
                    SetCommand(cmd, strSQL)
                    reader = cmd.ExecuteReader()
                    If reader.HasRows Then
                        reader.Read()
                        '------------- get ID --------------------
                        .ACQID = CInt(DirectCast(reader("ACQRECID"), Object).ToString)
                    End If

                    '-------------------------------edit history -----------------------------------------

                    If FlagForm <> 1 Then
                        ' History is written only when the before and after strings differ. One
                        ' editid links the header row to its transaction row.
                        If UploadEvidence <> InsertEvidence Then
                            Dim editid As String = acqRecord.GetEditIDMax()
                            strSQL = "INSERT INTO LIB_ACQRECEDITHISTORY (
                                    editid,
                                    editdate,
                                    edittime,
                                    editformat,
                                    editflag,
                                    officerid
                                ) VALUES (
                                    :p0,
                                    :p1,
                                    :p2,
                                    '1',
                                    '1',
                                    :p3
                                )"
                            ' Binds :p0 to :p3 in the order editid, date, time, officer.
                            SetCommand(cmd, strSQL, editid, .CREATEDATE, .CREATETIME, .CREATEOFFICER)
                            cmd.ExecuteNonQuery()

                            strSQL = "INSERT INTO LIB_ACQRECEDITTRANSAC (
                                    edittransacid,
                                    predata,
                                    postdata,
                                    acqrecid,
                                    editid
                                ) VALUES (
                                    '1',
                                    :p0,
                                    :p1,
                                    :p2,
                                    :p3
                                )"
                            ' predata receives the old snapshot and postdata the new one.
                            SetCommand(cmd, strSQL, UploadEvidence, InsertEvidence, ACQRECID, editid)
                            cmd.ExecuteNonQuery()
                        End If
                    End If

                    '-------------------- edit datatable --------------------------
                    If EditUpdateDT() = True Then
                        If EditupdateDGV() = True Then
                            ' CloseCreateRecord is created before the upload so that its
                            ' blUploadFileCompleted handler can be attached. blupload starts as
                            ' True.
                            CloseCreateRecord = New CloseLoading
                            ' The commit happens before any file upload, so a failed upload does
                            ' not undo the database changes.
                            tran.Commit()
                            ''========================upload file path ===============getfile path=========='
                            Dim lstUploadPath As New List(Of BelsaVik.FileUploader.UploadTarget)
                            ' Only the part of the file URL before the first "|" is used as the
                            ' upload destination.
                            Dim fileUrl As String = acqRecord.Getfileurl
                            CloseCreateRecord.blupload = True
                            If FlagForm = 0 Then
                                If OEviupdate = True Then
                                    If tbxOEvi.Text.Length <> 0 Then
                                        Dim oldpath As String = .ORDEREVDPATH
                                        ' Each target pairs the chosen local file with the
                                        ' timestamped name already stored in the record, so the
                                        ' uploaded file matches the saved path.
                                        lstUploadPath.Add(New BelsaVik.FileUploader.UploadTarget(fileUrl.Split("|")(0), tbxOEvi.Text, "invoice", oldpath))
                                    End If
                                End If
                                If IEviupdate = True Then
                                    If tbxIEvi.Text.Length <> 0 Then
                                        Dim oldpath As String = .INVOICEEVDPATH
                                        lstUploadPath.Add(New BelsaVik.FileUploader.UploadTarget(fileUrl.Split("|")(0), tbxIEvi.Text, "invoice", oldpath))
                                    End If
                                End If
                            Else
                                If tbxOEvi.Text.Length <> 0 Then
                                    Dim oldpath As String = .ORDEREVDPATH
                                    lstUploadPath.Add(New BelsaVik.FileUploader.UploadTarget(fileUrl.Split("|")(0), tbxOEvi.Text, "invoice", oldpath))
                                End If
                                If tbxIEvi.Text.Length <> 0 Then
                                    Dim oldpath As String = .INVOICEEVDPATH
                                    lstUploadPath.Add(New BelsaVik.FileUploader.UploadTarget(fileUrl.Split("|")(0), tbxIEvi.Text, "invoice", oldpath))
                                End If
                            End If

                            Dim iuploader As New BelsaVik.FileUploader()
                            AddHandler iuploader.UploadFileCompleted, AddressOf CloseCreateRecord.blUploadFileCompleted
                            ' In an edit, the upload starts only when at least one evidence file
                            ' changed. A new record always starts it, even with an empty list.
                            If FlagForm = 0 Then
                                If OEviupdate = True Or IEviupdate Then
                                    iuploader.StartUpload(lstUploadPath.ToArray)
                                End If
                            Else
                                iuploader.StartUpload(lstUploadPath.ToArray)
                            End If
                            ' The success message appears only if blupload is still True when
                            ' StartUpload returns.
                            If CloseCreateRecord.blupload = True Then
                                MessageBox.Show("บันทึกข้อมูลเรียบร้อย")
                            End If
                            CompltetFlagSave = 1
                            ' Sets the completion flag and returns OK to the code that opened the
                            ' dialog.
                            Me.DialogResult = Windows.Forms.DialogResult.OK
                        Else
                            Throw New Exception("บันทึกข้อมูลไม่สำเร็จ")
                        End If
                    Else
                        Throw New Exception("บันทึกข้อมูลไม่สำเร็จ")
                    End If
                Catch ex As Exception
                    ' Rolls back every statement run on this command, including the history rows.
                    ' The shown error code combines "06", the form id, the function id and 1,
                    ' followed by the exception text.
                    tran.Rollback()
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, FunctionFormID.Fu_CreateRecord, 1) & ControlChars.NewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Finally
                    mySQLConn = Nothing
                    ' Runs whether the save committed or rolled back.
                    db.CloseConn(mySQLConn)
                End Try

            End If
        End With
    End Sub

    ''' <summary>
    ''' This fills htNew with the saved values, keyed by grid column name. It returns False on any
    ''' exception, and then the caller rolls the save back.
    ''' </summary>
    Private Function EditupdateDGV() As Boolean
        Dim Rowdatadgv As Integer = dtRecord.Rows.Count
        ' Clearing first lets a repeated save add the same keys again without colliding with the
        ' previous run's entries.
        htNew.Clear()
        Dim Checking As Boolean
        Try
            With _DataTosql
                '----------- type --------------
                htNew.Add("RecTypeID", .ACQRECTYPEID)
                ' Each id is paired with its display name so that the grid gets both a code column
                ' and a text column.
                htNew.Add("ColRecTypeName", .ACQRECTYPENAME)
                '------------- acqcode ----------------
                htNew.Add("ColAcqCode", .ACQRECCODE)
                '------------- prioid ------------------
                htNew.Add("ColPrio_ID", .PRIOID)
                htNew.Add("ColPrio", .PRIONAME)
                '-------------- title ------------------
                htNew.Add("ColTitle", tbxname.Text)
                '------------- author -----------------
                htNew.Add("ColAuthor", tbxauthor.Text)
                '------------ isn -------------------
                htNew.Add("ColISN", tbxisn.Text)
                '------- langcode -------------------
                htNew.Add("ColLangcode_ID", .LANGCODE)
                htNew.Add("ColLanguage", .LANGCODENAME)
                '--------- publisher -------------------
                htNew.Add("ColPublisher_ID", .PUBLISHERID)
                htNew.Add("ColPublisher", .PUBLISHERIDNAME)

                '-------------- year -------------
                htNew.Add("ColYear", .YEAR)

                '-------------- edition --------------
                htNew.Add("ColEdition", .EDITION)
                '------------ unit -----------------
                Try

                    ' Unit text is reformatted with thousands separators, so "1200" becomes
                    ' "1,200". Empty or non-numeric text makes CDec throw, and the cell is blank.
                    htNew.Add("ColUnit", Format(CDec(.UNIT), "#,##0"))
                Catch ex As Exception
                    htNew.Add("ColUnit", "")
                End Try

                Try
                    htNew.Add("ColCopy", Format(CDec(.Copy), "#,##0"))
                Catch ex As Exception
                    htNew.Add("ColCopy", "0")
                End Try

                '--------------- expiredate ------------------
                htNew.Add("ColExpiredate", .EXPIREDATE)

                '---------------- Location ------------------
                htNew.Add("ColLocation_ID", .LOCATIONID)
                htNew.Add("ColLocation", .LOCATIONNAME)
                '-------------- reason -------------------
                htNew.Add("ColReason", .REASON)

                '------------- vendor -------------------
                htNew.Add("ColVendor_ID", .VDID)
                htNew.Add("ColVendor", .VDIDNAME)
                ''===================Price==============
                '--------------- coverprice --------------
                htNew.Add("ColCoverPrice", Format(.COVERPRICE, "#,##0.00"))

                '-------------------- netprice ----------
                htNew.Add("ColNetPrice", Format(.NETPRICE, "#,##0.00"))

                ''-------------------- quantity -------------
                htNew.Add("ColQuantity", Format(CDec(.QUANTITY), "#,##0"))
                ''=================Budget=============
                '--------------------- budget ------------------
                htNew.Add("ColBudget_ID", .BUDGETID)
                htNew.Add("ColBudget", .BUDGETNAME)
                htNew.Add("ColUnitID_ID", .UNITID)
                htNew.Add("ColUnitName", .UNITIDNAME)
                ''---------------------note ---------------------
                htNew.Add("ColNote", .NOTE)
                '-------------------suggestion-------------------
                htNew.Add("ColUserID", .USERID)
                htNew.Add("ColSuggestionPerson", .USERNAME)
                '-------------------Ordernumber-------------------
                htNew.Add("ColOnum", .ORDERNUMBER)
                '-------------------ORDEREVIDENCE-------------------
                htNew.Add("ColOEvi", .ORDEREVDPATH)
                '-------------------INVOICENUMBER-------------------
                htNew.Add("ColINum", .INVOICENUMBER)
                '-------------------INVOICEEVIDENCE-------------------
                htNew.Add("ColIEvi", .INVOICEEVDPATH)
                '-------------------processid--------------------
                htNew.Add("ColProcessID", .PROCESSID)
                htNew.Add("ColProcess", .PROCESSNAME)
                ' Duplicate checks are stored as "1" or "0" text.
                If DupACQ = True Then
                    htNew.Add("ColDuplicateFlagACQ", "1")
                Else
                    htNew.Add("ColDuplicateFlagACQ", "0")
                End If
                If DupDB = True Then
                    htNew.Add("ColDuplicateFlagDB", "1")
                Else
                    htNew.Add("ColDuplicateFlagDB", "0")
                End If

                ' A new row also needs its id, creation fields, officer and source. An edit
                ' supplies only the existing id, because the grid row already holds the rest.
                If FlagForm = 1 Then
                    '--------------------- id -------------------
                    htNew.Add("ColACQID", .ACQID)
                    '---------------- completeflag --------------
                    htNew.Add("ColCompleteFlag", "1")
                    '-------------------- create date ------------------
                    htNew.Add("ColCreateDate", .CREATEDATE)
                    '-------------------- create time -------------------
                    htNew.Add("ColCreateTime", .CREATETIME)
                    '------------------- create officer -----------------
                    htNew.Add("ColCreateOfficer_ID", FunctionFormID.P_UserID)
                    htNew.Add("ColCreateOfficer", .CREATEOFFICERNAME)
                    '------------------- recsource ---------------------
                    htNew.Add("ColReSourceID", .ACQRECSOURCEID)
                    htNew.Add("ColReSource", .ACQRECSOURCEIDNAME)
                Else
                    '-------- Edit Only -----------
                    '-------------------- id --------------------------
                    htNew.Add("ColACQID", ACQRECID)
                End If
            End With
            ' Becomes True only after every Add has succeeded.
            Checking = True
        Catch ex As Exception
            Checking = False
        End Try
        Return Checking
    End Function

    '------------- set command text and bind values -------------
    Private Sub SetCommand(ByVal cmd As Oracle.ManagedDataAccess.Client.OracleCommand, ByVal sql As String, ByVal ParamArray values() As Object)
        ' The command is shared across statements, so parameters from the previous statement must
        ' be removed first.
        cmd.Parameters.Clear()
        ' Binding by name matches each :pN in the SQL to the parameter called "pN", rather than
        ' relying on position.
        cmd.BindByName = True
        cmd.CommandText = sql
        ' With no values, as in the MAX(ACQRECID) query, nothing is bound.
        For i As Integer = 0 To values.Length - 1
            ' Every value is sent as Varchar2 text. Nothing becomes "", and numbers use their
            ' ToString form, so a decimal 1250.5 is sent as "1250.5".
            Dim text As String = If(values(i) Is Nothing, "", values(i).ToString)
            cmd.Parameters.Add("p" & i.ToString, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2).Value = text
        Next
    End Sub

#End Region
End Class
