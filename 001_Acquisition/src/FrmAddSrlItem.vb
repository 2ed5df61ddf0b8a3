' A Windows Forms dialog that registers a serial title for acquisition: the user enters title,
' ISSN, prices, language, publisher, material type, priority, frequency, location, budget and an
' optional requesting member. On save, the form runs a duplicate check through objSuggest and
' branches on its results. It either registers a subscription against an existing acquisition
' item, or writes a new title row, an item row, a resource history row, an item record and a
' serial register row inside one Oracle transaction. The lookup loaders must run before saving,
' because the insert builders read SelectedValue from those combo boxes. Field-level Leave and
' KeyPress handlers keep the price boxes in a "#,##0.00" shape that the insert code strips back to
' plain numbers.
Imports BelsaVik
Imports BelsaVik.Database
''' <summary>
''' Every caught error is reported with a code "06.&lt;formId&gt;.&lt;n&gt;.1". Each method uses its
''' own n (1–8), so a shown code points to one method; keep new numbers distinct.
''' </summary>
Public Class FrmAddSrlItem
    Inherits _inheritForm
    'List Variable
    Private formId As Integer = GlobalVar._FrmAddSrlItem

    Public Enum EditMode
        add
        edit
    End Enum

    'Class
    Private objResource As New Acquisition.Resource
    ''' <summary>
    ''' Supplies the SQL or tables for the language, priority, location, material type and current
    ''' budget year lookups, and the duplicate-purchase policy through MaxRepeat.
    ''' </summary>
    Private objPolicy As New Acquisition.Policy
    Private objVendor As New Acquisition.Vendor
    Private objClass As New AcqClass
    Private objAcqSrl As New AcqSerialClass
    ''' <summary>
    ''' Holds the results of the duplicate check run on save: _BIBID, _ACQBIBID, _isRepeat and
    ''' _RepeatNote, which steer btnSave_Click and feed both insert methods.
    ''' </summary>
    Private objSuggest As New AcqSuggestionClass
    ''' <summary>
    ''' Used inside the save transaction to add the item record (addItem gets the open command), and
    ''' after commit to update the index for the bibid.
    ''' </summary>
    Private objItem As New Acquisition.AcqMgnItem
    Private _mode As EditMode
    ''' <summary>
    ''' Member chosen through the Patron search; while empty, the insert methods fall back to the
    ''' member id of the logged-in officer.
    ''' </summary>
    Private memberid As String = ""
    ''' <summary>
    ''' Budget id chosen in the budget dialog; save refuses to proceed while it is empty, and the
    ''' insert methods write it into the upid column.
    ''' </summary>
    Private BudgetID As String = ""
    ''' <summary>
    ''' Shared scratch buffer for SQL text; the loaders and builders each assign it fresh before
    ''' appending, so any method that builds SQL must start with "=" and not "&amp;=".
    ''' </summary>
    Private strSQL As String = ""
    ''' <summary>
    ''' Process id passed in by the caller and written unchanged into lib_acqitem.processid.
    ''' </summary>
    Private processstatus As Integer = 0

    ''' <summary>
    ''' The mode and process values are stored before the lookups load. The price boxes start at
    ''' "0.00", the exact string the discount check in the insert methods compares against. Approver
    ''' and email default to the logged-in user until a member is picked.
    ''' </summary>
    Public Sub New(ByVal type As Integer, ByVal process As Integer, ByVal mode As EditMode, Optional ByVal acqbibid As String = "")
        InitializeComponent()
        Me._mode = mode
        Me.processstatus = process
        Me.txtReason.Text = getMessage("ใช้เพื่อค้นคว้าเพิ่มเติม")

        Me.txtPrice.Text = "0.00"
        Me.txtNetprice.Text = "0.00"

        ' Each loader binds one combo box and preselects a default. A loader that gets no rows
        ' leaves its box unbound, and later SelectedValue reads on that box then yield Nothing.
        Me.Load_Language()
        Me.Load_BookPublisher()
        Me.Load_MaterialType()
        Me.Load_Priority()
        Me.Load_Freq()
        Me.Load_location()

        Me.txtApprover.Text = Me.objClass.GetUserNameByOfficerid(BelsaVik.Member.Users.UserID)
        Me.txtEmail.Text = BelsaVik.Member.Users.Email
    End Sub

    ''' <summary>
    ''' Binds the frequency list (freqdesc shown, freqid as value) and preselects the entry whose
    ''' value is "x". The save code writes the chosen freqid into lib_acqsrlregister.
    ''' </summary>
    Private Sub Load_Freq()
        Try
            Dim dt As New DataTable
            dt = objAcqSrl.QueryFreq()
            ' A null or empty result is skipped silently; only an exception produces a message.
            If dt Is Nothing OrElse dt.Rows.Count = 0 Then
            Else
                Me.cmbFreq.DataSource = dt
                Me.cmbFreq.DisplayMember = dt.Columns("freqdesc").ToString
                Me.cmbFreq.ValueMember = dt.Columns("freqid").ToString
                SelectValue(Me.cmbFreq, "x")
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", Me.formId, 1, 1) + vbCrLf + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub
    ''' <summary>
    ''' Binds languages by LANGCODE with "tha" preselected; the insert methods also fall back to
    ''' "tha" when nothing is selected.
    ''' </summary>
    Private Sub Load_Language()
        Try
            Dim dbExe As New DbExecute
            Dim dt As New DataTable
            strSQL = objPolicy.Language()
            dt = dbExe.GetRows(strSQL)
            If dt Is Nothing OrElse dt.Rows.Count = 0 Then
            Else
                Me.cmbLanguage.DataSource = dt
                Me.cmbLanguage.DisplayMember = dt.Columns("NAME").ToString
                Me.cmbLanguage.ValueMember = dt.Columns("LANGCODE").ToString
                SelectValue(Me.cmbLanguage, "tha")
            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", Me.formId, 2, 1) + vbCrLf + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' The first serial material type is selected by index rather than by a known value, so the
    ''' default depends on the row order QueryMatTypeSerial returns.
    ''' </summary>
    Private Sub Load_MaterialType()
        Try
            Dim dt As New DataTable
            dt = objPolicy.QueryMatTypeSerial()
            If dt Is Nothing OrElse dt.Rows.Count = 0 Then
            Else
                Me.cmbMatType.DataSource = dt
                Me.cmbMatType.DisplayMember = dt.Columns("MATTYPENAME").ToString
                Me.cmbMatType.ValueMember = dt.Columns("MATTYPEID").ToString
                Me.cmbMatType.SelectedIndex = 0
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", Me.formId, 3, 1) + vbCrLf + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Preselects the priority id returned by objClass.GetPrioID.
    ''' </summary>
    Private Sub Load_Priority()
        Try
            Dim dbExe As New DbExecute
            Dim dt As New DataTable
            strSQL = Me.objPolicy.Priority
            dt = dbExe.GetRows(strSQL)
            If dt Is Nothing OrElse dt.Rows.Count = 0 Then
            Else
                Me.cmbPriority.DataSource = dt
                Me.cmbPriority.DisplayMember = dt.Columns("PRIONAME").ToString
                Me.cmbPriority.ValueMember = dt.Columns("PRIOID").ToString
                SelectValue(Me.cmbPriority, objClass.GetPrioID())
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", Me.formId, 4, 1) + vbCrLf + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Binds publishers with VDID as value and preselects "0". btnAddPublisher_Click calls this
    ''' again, which rebinds the list and resets the selection to "0".
    ''' </summary>
    Private Sub Load_BookPublisher()
        Try
            Dim dbExe As New DbExecute
            Dim dt As New DataTable
            strSQL = Me.objVendor.QueryPublisher("")
            dt = dbExe.GetRows(strSQL)
            If dt Is Nothing OrElse dt.Rows.Count = 0 Then
            Else
                Me.cmbPublisher.DataSource = dt
                Me.cmbPublisher.DisplayMember = dt.Columns("VDNAME").ToString
                Me.cmbPublisher.ValueMember = dt.Columns("VDID").ToString
                SelectValue(Me.cmbPublisher, "0")
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", Me.formId, 5, 1) + vbCrLf + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Creates a new title (unless objSuggest already carries an acqbibid) plus one acquisition
    ''' item, history entry, item record and serial register row. It returns True only after commit.
    ''' It returns False on an exception after rollback, and also when the connection does not open,
    ''' because the function then ends without a Return.
    ''' </summary>
    Private Function Insert_AcqItem() As Boolean
        Dim bibid As String = ""
        Dim tempid As String = ""
        Dim sbudgetid As String = ""
        ' With BudgetID empty, sbudgetid becomes the two-character string '' and never stays
        ' empty, so the upid column and value below are always appended.
        If BudgetID = "" Then
            sbudgetid = "''"
        Else
            sbudgetid = BudgetID
        End If

        Dim processid As Integer = Me.processstatus
        Dim tempid2 As String = ""

        Dim langcode As String = ""
        ' Falls back to "tha" when the language box is unbound or holds an empty value.
        If cmbLanguage.SelectedValue Is Nothing OrElse cmbLanguage.SelectedValue.ToString = "" Then
            langcode = "tha"
        Else
            langcode = cmbLanguage.SelectedValue.ToString
        End If

        Dim ordercreateby As String = ""
        ' Either the member picked through btnSelectUser or the member id mapped from the
        ' logged-in officer; it is written as patronid in both lib_acqbib and lib_acqitem.
        If Me.memberid = "" Then
            ordercreateby = objClass.GetMemberidByOfficerid(BelsaVik.Member.Users.UserID)
        Else
            ordercreateby = Me.memberid
        End If
        Dim Origin As String = "CR"
        Dim invoicekey As Integer = 0
        Dim acqtypeid As Integer = 0
        Dim patronid As Integer = 0
        ' Commas are removed because the value is pasted straight into SQL as a numeric literal;
        ' "1,250.00" becomes "1250.00", where a comma would otherwise split it into two values.
        Dim price As String = Replace(txtPrice.Text, ",", "")  'ราคา
        Dim netprice As String = ""
        ' A net price of zero means "same as cover price". The box is rewritten too, so the form
        ' shows the value that was saved.
        If CDbl(Replace(txtNetprice.Text, ",", "")) = 0 Then
            Me.txtNetprice.Text = price
            netprice = price
        Else
            netprice = Replace(txtNetprice.Text, ",", "")  'ราคา
        End If
        Dim discount As String = ""
        ' The percentage discount is formatted without thousands separators so it stays one SQL
        ' literal. For example, price 1250.00 and net 1000.00 give (1250−1000)/1250×100 = 20 →
        ' "20.00". The "0.00" comparison relies on the Leave handlers having formatted the text
        ' that way.
        If price <> "0.00" And netprice <> "0.00" Then
            discount = ((CDbl(price) - CDbl(netprice)) / CDbl(price) * 100).ToString("###0.00")
        Else
            discount = "0.00"
        End If
        ' Read before the connection opens and outside the Try, so an exception here is not shown
        ' with this method's error code.
        Dim locationid As String = Me.cmbLocation.SelectedValue.ToString
        Dim appvpatronid As Integer = 0
        Dim officerid As String = BelsaVik.Member.Users.UserID
        Dim resourcestatusid As Integer = 2
        ' The three server timestamps differ in format; dttmp is split on the space into date and
        ' time parts, and both parts are passed to addItem.
        Dim currdate As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd", True)
        Dim currtime As String = objClass.GetServerTime()
        Dim newbibflag As Integer = 0
        Dim acqbibid As String = ""
        newbibflag = 1   'ถ้า 0 คือไม่ใช่ New Book
        ' Both ids come from the duplicate check. A non-empty _ACQBIBID makes the item attach to
        ' that existing title instead of creating one.
        bibid = Me.objSuggest._BIBID

        acqbibid = Me.objSuggest._ACQBIBID 'Acqbibid
        Dim resiupdateflag As Boolean = False
        Dim statusdate As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMddhh24miss.ff1", False)
        Dim actualdate As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyMMdd", False)
        Dim dttmp() As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd hh24miss", True).Split(" ")
        Dim dbExe = New DbExecute
        Dim msgtxt As String = ""
        Dim sConn As New Oracle.ManagedDataAccess.Client.OracleConnection
        ' All statements issued through sRef share sTran and are committed or rolled back
        ' together.
        If dbExe.OpenConn(sConn) Then
            Dim sRef As Oracle.ManagedDataAccess.Client.OracleCommand
            Dim sTran As Oracle.ManagedDataAccess.Client.OracleTransaction
            Dim sReader As Oracle.ManagedDataAccess.Client.OracleDataReader

            sRef = sConn.CreateCommand
            sTran = sConn.BeginTransaction
            sRef.Transaction = sTran
            Try
                ' msgtxt ends up holding the acqbibid in both branches, and every later statement
                ' links to the title through it.
                If acqbibid = "" Then
                    ' The id from the sequence the other screens number titles and copies by (the
                    ' highest id + 1 was taken again by the sequence's next title).
                    strSQL = "SELECT lib_acqbib_seq.nextval FROM dual"
                    Dim dbAcqbibid As New DbExecute
                    ' The sequence value is fetched first because it is needed both in this insert
                    ' and in the later item, update and register statements.
                    msgtxt = CInt(dbAcqbibid.GetResult(strSQL))

                    strSQL = "insert into lib_acqbib(acqbibid,title,isbn,mattypeid,publisherid,bibid"
                    strSQL &= ",newbibflag,langcode,prioid,reason,patronid"
                    strSQL &= ",repeatflag,repeatnote) "
                    strSQL &= " Values("
                    strSQL &= " '" & msgtxt & "'"
                    strSQL &= ",'" & Me.objClass.ReTextToInsert(Me.txtBookTitle.Text) & "'"
                    strSQL &= ",'" & Me.objClass.ReTextToInsert(Me.txtISBN.Text) & "'"
                    ' Material type, publisher and priority values go in unquoted, so they must be
                    ' numeric ids from the bound combo boxes.
                    strSQL &= "," & Me.cmbMatType.SelectedValue.ToString
                    strSQL &= "," & Me.cmbPublisher.SelectedValue.ToString
                    strSQL &= ",'" & bibid & "'"
                    ' newbibflag records whether the duplicate check matched an existing bibid: 1
                    ' when bibid is non-empty, otherwise 0.
                    If bibid <> "" Then
                        strSQL &= ",1"
                    Else
                        strSQL &= ",0"
                    End If
                    strSQL &= ",'" & langcode & "'"
                    strSQL &= "," & Me.cmbPriority.SelectedValue.ToString
                    strSQL &= ",'" & Me.objClass.ReTextToInsert(Me.txtReason.Text) & "'"
                    strSQL &= "," & ordercreateby

                    If objSuggest._isRepeat = True Then
                        strSQL &= ",1"
                    Else
                        strSQL &= ",0"
                    End If
                    ' Single quotes in the repeat note are doubled so the text stays one SQL
                    ' string literal; O'Neil becomes O''Neil.
                    strSQL &= ",'" & Replace(objSuggest._RepeatNote, "'", "''") & "'"


                    strSQL &= ")"

                    Dim dbInsertLibAcqbib As New DbExecute
                    ' This insert runs through its own DbExecute rather than through sRef.
                    dbInsertLibAcqbib.Execute(strSQL)
                Else
                    ' Reuses the title found by the duplicate check; no lib_acqbib row is written
                    ' in this case.
                    msgtxt = acqbibid
                End If

                ' The item id is drawn from the sequence in advance so the same value can be
                ' reused by the history entry, addItem and the register row.
                strSQL = "SELECT lib_acqitem_seq.nextval FROM dual"
                Dim dbReadMaxTitleId As New DbExecute
                tempid = CInt(dbReadMaxTitleId.GetResult(strSQL))

                strSQL = "insert into lib_acqitem(acqitemid,acqbibid,price,netprice,discount,locationid,processid,acqtypeid,patronid"
                strSQL &= ",origin"
                If sbudgetid <> "" Then
                    strSQL &= ",upid"
                End If
                strSQL &= ")"
                strSQL &= "values("
                strSQL &= " '" & tempid & "'"
                strSQL &= "," & msgtxt
                If price <> "" Then
                    strSQL &= "," & price
                Else
                    strSQL &= ",0"
                End If

                If netprice <> "" Then
                    strSQL &= "," & netprice
                Else
                    strSQL &= ",0"
                End If
                If discount <> "" Then
                    strSQL &= "," & discount
                Else
                    strSQL &= ",0"
                End If
                strSQL &= "," & locationid
                ' processid comes from the constructor; acqtypeid is always the literal 5 here.
                strSQL &= "," & processid & ",5"
                strSQL &= "," & ordercreateby
                strSQL &= ",'" & Origin & "'"
                If sbudgetid <> "" Then
                    strSQL &= "," & sbudgetid
                End If
                strSQL &= ")"
                Dim dbInsertLibAcqdoc As New DbExecute
                dbInsertLibAcqdoc.Execute(strSQL)

                ' Status id 2 is recorded as the item's first history entry, run inside the
                ' transaction through sRef.
                strSQL = objResource.Insert_ResourceHistory(tempid, resourcestatusid, "")
                sRef.CommandText = strSQL
                sRef.ExecuteNonQuery()

                Dim fieldid As String = ""
                Dim resourceid As String = ""

                ' addItem receives the transaction's command. Only when it returns True is the
                ' title row updated with the bibid value as it stands after the call, together
                ' with the repeat flag and note.
                If objItem.addItem(tempid, bibid, fieldid, resourceid, sRef, resiupdateflag, statusdate, actualdate, dttmp(0), dttmp(1), langcode, "") Then
                    strSQL = "update lib_acqbib set bibid='" & bibid & "'"
                    If objSuggest._isRepeat = True Then
                        strSQL &= " ,repeatflag= 1"
                    Else
                        strSQL &= ",repeatflag=0"
                    End If
                    strSQL &= " ,repeatnote='" & Replace(objSuggest._RepeatNote, "'", "''") & "'"
                    strSQL &= " where acqbibid=" & msgtxt
                    sRef.CommandText = strSQL
                    sRef.ExecuteNonQuery()
                End If

                ' One serial register row per new item links title, frequency, officer, today's
                ' server date, location and item id.
                strSQL = "insert into lib_acqsrlregister(acqbibid,freqid,officerid,lastupdate,locationid,acqitemid)"
                strSQL &= " values("
                strSQL &= msgtxt & " "
                strSQL &= ",'" & Me.cmbFreq.SelectedValue.ToString & "'"
                strSQL &= "," & BelsaVik.Member.Users.UserID
                strSQL &= ",'" & currdate & "'"
                strSQL &= "," & locationid
                strSQL &= ",'" & tempid & "'"
                strSQL &= ")"

                sRef.CommandText = strSQL
                sRef.ExecuteNonQuery()

                ' Add_Index is called only after a successful commit, so a rolled-back save never
                ' touches the index.
                sTran.Commit()
                dbExe.CloseConn(sConn)
                objItem.Add_Index(bibid)
                Return True

            Catch ex As Exception
                ' Undoes the statements run through sRef, shows error code 6 and reports failure
                ' so btnSave_Click leaves the form open.
                sTran.Rollback()
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", Me.formId, 6, 1) + vbCrLf + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            Finally
                ' Runs on both paths; on success CloseConn has already been called once before the
                ' Return.
                dbExe.CloseConn(sConn)
            End Try
        End If

    End Function

    ''' <summary>
    ''' Binds locations and preselects the logged-in officer's location. The chosen value is used in
    ''' the holding duplicate check and in every register row.
    ''' </summary>
    Private Sub Load_location()
        Dim dbExe As New DbExecute
        Try
            Dim dt As New DataTable
            strSQL = Me.objPolicy.Location
            dt = dbExe.GetRows(strSQL)
            If dt Is Nothing OrElse dt.Rows.Count = 0 Then
            Else
                Me.cmbLocation.DataSource = dt
                Me.cmbLocation.DisplayMember = dt.Columns("LOCATIONNAME").ToString
                Me.cmbLocation.ValueMember = dt.Columns("LOCATIONID").ToString
                SelectValue(Me.cmbLocation, objClass.GetOfficerLocation(BelsaVik.Member.Users.UserID))
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", Me.formId, 7, 1) + vbCrLf + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Variant used when the duplicate check found a bibid that already has holdings at this
    ''' location but no acquisition item. It always creates a new title row carrying that bibid, and
    ''' it takes both new ids back through RETURNING instead of fetching sequences first. Its error
    ''' code is 8.
    ''' </summary>
    Private Function Insert_AcqItem_withBIBID(ByVal bibid As String) As Boolean
        Dim tempid As String = ""
        Dim sbudgetid As String = ""
        If BudgetID = "" Then
            sbudgetid = "''"
        Else
            sbudgetid = BudgetID
        End If

        Dim processid As Integer = Me.processstatus
        Dim tempid2 As String = ""

        Dim langcode As String = ""
        If cmbLanguage.SelectedValue Is Nothing OrElse cmbLanguage.SelectedValue.ToString = "" Then
            langcode = "tha"
        Else
            langcode = cmbLanguage.SelectedValue.ToString
        End If

        Dim ordercreateby As String = ""
        If Me.memberid = "" Then
            ordercreateby = objClass.GetMemberidByOfficerid(BelsaVik.Member.Users.UserID)
        Else
            ordercreateby = Me.memberid
        End If
        Dim Origin As String = "CR"
        Dim invoicekey As Integer = 0
        Dim acqtypeid As Integer = 0
        Dim patronid As Integer = 0
        Dim price As String = Replace(txtPrice.Text, ",", "")  'ราคา
        Dim netprice As String = ""
        If CDbl(Replace(txtNetprice.Text, ",", "")) = 0 Then
            Me.txtNetprice.Text = price
            netprice = price
        Else
            netprice = Replace(txtNetprice.Text, ",", "")  'ราคา
        End If
        Dim discount As String = ""
        If price <> "0.00" And netprice <> "0.00" Then
            discount = ((CDbl(price) - CDbl(netprice)) / CDbl(price) * 100).ToString("###0.00")
        Else
            discount = "0.00"
        End If
        Dim locationid As String = Me.cmbLocation.SelectedValue.ToString
        Dim appvpatronid As Integer = 0
        Dim officerid As String = BelsaVik.Member.Users.UserID
        Dim resourcestatusid As Integer = 2
        Dim currdate As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd", True)
        Dim currtime As String = objClass.GetServerTime()
        Dim newbibflag As Integer = 0
        Dim acqbibid As String = ""
        newbibflag = 1   'ถ้า 0 คือไม่ใช่ New Book

        Dim resiupdateflag As Boolean = False
        Dim statusdate As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMddhh24miss.ff1", False)
        Dim actualdate As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyMMdd", False)
        Dim dttmp() As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd hh24miss", True).Split(" ")
        Dim dbExe = New DbExecute
        Dim sConn As New Oracle.ManagedDataAccess.Client.OracleConnection
        If dbExe.OpenConn(sConn) Then
            Dim sRef As Oracle.ManagedDataAccess.Client.OracleCommand
            Dim sTran As Oracle.ManagedDataAccess.Client.OracleTransaction
            Dim sReader As Oracle.ManagedDataAccess.Client.OracleDataReader

            sRef = sConn.CreateCommand
            sTran = sConn.BeginTransaction
            sRef.Transaction = sTran
            Try

                ' The title id comes from lib_acqbib_seq.nextval inside the insert itself; the
                ' generated value is read back through the :tempid parameter.
                strSQL = "insert into lib_acqbib(acqbibid,title,isbn,mattypeid,publisherid,bibid"
                strSQL &= ",newbibflag,langcode,prioid,reason,patronid"
                strSQL &= ",repeatflag,repeatnote) "
                strSQL &= " values("
                strSQL &= "lib_acqbib_seq.nextval"
                strSQL &= ",'" & Me.objClass.ReTextToInsert(Me.txtBookTitle.Text) & "'"
                strSQL &= ",'" & Me.objClass.ReTextToInsert(Me.txtISBN.Text) & "'"
                strSQL &= "," & Me.cmbMatType.SelectedValue.ToString
                strSQL &= "," & Me.cmbPublisher.SelectedValue.ToString
                strSQL &= ",'" & bibid & "'"
                If bibid <> "" Then
                    strSQL &= ",1"
                Else
                    strSQL &= ",0"
                End If
                strSQL &= ",'" & langcode & "'"
                strSQL &= "," & Me.cmbPriority.SelectedValue.ToString
                strSQL &= ",'" & Me.objClass.ReTextToInsert(Me.txtReason.Text) & "'"
                strSQL &= "," & ordercreateby

                If objSuggest._isRepeat = True Then
                    strSQL &= ",1"
                Else
                    strSQL &= ",0"
                End If
                strSQL &= ",'" & Replace(objSuggest._RepeatNote, "'", "''") & "'"
                strSQL &= ")"
                strSQL &= " returning acqbibid into " & ":tempid"
                ' The parameter collection is cleared before each RETURNING statement so the
                ' previous output binding does not carry over to the next command.
                sRef.Parameters.Clear()
                ' Bound as an Int32 return value; after ExecuteNonQuery its Value holds the new
                ' acqbibid, which is converted to text for the following statements.
                sRef.Parameters.Add(":tempid", Oracle.ManagedDataAccess.Client.OracleDbType.Int32).Direction = ParameterDirection.ReturnValue
                sRef.CommandText = strSQL
                sRef.ExecuteNonQuery()
                Dim msgtxt As String = sRef.Parameters(":tempid").Value.ToString

                strSQL = "insert into lib_acqitem(acqitemid,acqbibid,price,netprice,discount,locationid,processid,acqtypeid,patronid"
                strSQL &= ",origin"
                If sbudgetid <> "" Then
                    strSQL &= ",upid"
                End If
                strSQL &= ")"
                strSQL &= " values("
                ' The item id is generated inline as well and returned through :tempid2.
                strSQL &= "lib_acqitem_seq.nextval"
                strSQL &= "," & msgtxt
                If price <> "" Then
                    strSQL &= "," & price
                Else
                    strSQL &= ",0"
                End If

                If netprice <> "" Then
                    strSQL &= "," & netprice
                Else
                    strSQL &= ",0"
                End If
                If discount <> "" Then
                    strSQL &= "," & discount
                Else
                    strSQL &= ",0"
                End If
                strSQL &= "," & locationid
                strSQL &= "," & processid & ",5"
                strSQL &= "," & ordercreateby
                strSQL &= ",'" & Origin & "'"
                If sbudgetid <> "" Then
                    strSQL &= "," & sbudgetid
                End If
                strSQL &= ")"
                strSQL &= " returning acqitemid into " & ":tempid2"
                sRef.Parameters.Clear()
                sRef.Parameters.Add(":tempid2", Oracle.ManagedDataAccess.Client.OracleDbType.Int32).Direction = ParameterDirection.ReturnValue
                sRef.CommandText = strSQL
                sRef.ExecuteNonQuery()
                tempid2 = sRef.Parameters(":tempid2").Value.ToString

                ' Uses the returned item id, so the history entry, addItem and the register row
                ' all point at the row just inserted.
                strSQL = objResource.Insert_ResourceHistory(tempid2, resourcestatusid, "")
                sRef.CommandText = strSQL
                sRef.ExecuteNonQuery()

                Dim fieldid As String = ""
                Dim resourceid As String = ""

                ' Same follow-up as in Insert_AcqItem: the title row is refreshed with bibid and
                ' repeat data only when addItem succeeds.
                If objItem.addItem(tempid2, bibid, fieldid, resourceid, sRef, resiupdateflag, statusdate, actualdate, dttmp(0), dttmp(1), langcode, "") Then
                    strSQL = "update lib_acqbib set bibid='" & bibid & "'"
                    If objSuggest._isRepeat = True Then
                        strSQL &= " ,repeatflag= 1"
                    Else
                        strSQL &= ",repeatflag=0"
                    End If
                    strSQL &= " ,repeatnote='" & Replace(objSuggest._RepeatNote, "'", "''") & "'"
                    strSQL &= " where acqbibid=" & msgtxt
                    sRef.CommandText = strSQL
                    sRef.ExecuteNonQuery()
                End If

                strSQL = "insert into lib_acqsrlregister(acqbibid,freqid,officerid,lastupdate,locationid,acqitemid)"
                strSQL &= " values("
                strSQL &= msgtxt & " "
                strSQL &= ",'" & Me.cmbFreq.SelectedValue.ToString & "'"
                strSQL &= "," & BelsaVik.Member.Users.UserID
                strSQL &= ",'" & currdate & "'"
                ' Re-reads the location box instead of the locationid local; both hold the same
                ' selection at this point.
                strSQL &= "," & Me.cmbLocation.SelectedValue.ToString
                strSQL &= "," & tempid2
                strSQL &= ")"

                sRef.CommandText = strSQL
                sRef.ExecuteNonQuery()

                ' Index maintenance for the bibid runs only after commit.
                sTran.Commit()
                dbExe.CloseConn(sConn)

                objItem.Add_Index(bibid)
                Return True
            Catch ex As Exception
                sTran.Rollback()
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", Me.formId, 8, 1) + vbCrLf + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            Finally
                dbExe.CloseConn(sConn)
            End Try
        End If

    End Function

    ''' <summary>
    ''' Validates title, ISSN, price order and budget, asks for confirmation, then runs the
    ''' duplicate check. It then registers a subscription on an existing item, or saves through one
    ''' of the two insert methods. A successful insert sets DialogResult to OK, which closes the
    ''' modal form.
    ''' </summary>
    Private Sub btnSave_Click(sender As System.Object, e As System.EventArgs) Handles btnSave.Click
        ' Today's server date, used only as lastupdate when registering against an existing item.
        Dim selectdate As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd", True)
        If Me.txtBookTitle.TextLength = 0 Then
            MessageBox.Show(getMessage("โปรดระบุชื่อวารสาร"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Me.txtBookTitle.Select()
            Exit Sub
        End If
        If Me.txtISBN.TextLength = 0 Then
            MessageBox.Show(getMessage("โปรดระบุ ISSN"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Me.txtISBN.Select()
            Exit Sub
        End If

        ' Relies on the Leave handlers having made both boxes numeric. Cover 1,000.00 against net
        ' 1,200.00 is rejected here.
        If CDbl(Me.txtPrice.Text) < CDbl(Me.txtNetprice.Text) Then
            MessageBox.Show(getMessage("ราคาหน้าปกน้อยกว่าราคาสุทธิ"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Me.txtPrice.Select()
            Exit Sub
        End If
        ' A budget must be picked through btnSelectBudget_Click before anything is written.
        If BudgetID = "" Then
            MessageBox.Show(getMessage("โปรดระบุงบประมาณ"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        Dim processrepeat As Boolean = False
        ' No is the default button, so pressing Enter cancels the save.
        If MessageBox.Show(getMessage("ต้องการตรวจสอบซ้ำและบันทึกหรือไม่"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
            Me.Cursor = Cursors.WaitCursor
            Dim Msg As String = ""

            ' Returns the message text for the duplicate dialog; objSuggest's fields, read right
            ' after, decide which branch runs.
            Msg = Me.objSuggest.CheckRepeatSerial(Me.objClass.ReTextToInsert(txtBookTitle.Text), Me.objClass.ReTextToInsert(txtISBN.Text), "")

            ' With a matched bibid, the next check asks whether a holding for it already exists at
            ' the selected location.
            If objSuggest._BIBID <> "" Then  'เลือกได้ BIBID มาบันทึก Holding
                Dim HoldingRepeat As String = Me.objAcqSrl.checkRepeatBibIDHolding(objSuggest._BIBID, Me.cmbLocation.SelectedValue.ToString)
                If HoldingRepeat <> "" Then 'ถ้า = "" ไม่ repeat บันทึก holdig ได้.. แต่ถ้าเจอ BIBID ให้ถามว่าตรวจเจอใน acqitemid ไหม
                    ' A non-empty result means an acquisition item already exists for the bibid;
                    ' the user is offered registration against it instead of a new purchase.
                    Dim AcqItemRepeat As String = Me.objAcqSrl.checkRepeatBibIDinAcq(objSuggest._BIBID)
                    If AcqItemRepeat <> "" Then 'เจอ bibid ใน acqitem
                        If MessageBox.Show(getMessage("เคยมีการลงทะเบียนวารสารชื่อเรื่องนี้แล้ว vbCrLf ต้องการบันทึกข้อมูลการสมัครสมาชิกหรือไม่"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then

                            'ทำได้เลยโดยใช้ AcqItemID ไปบันทึก Holding
                            Dim _dt As New DataTable
                            ' Only the title and isbn of the first returned row are used below, so
                            ' the query must return at least one row.
                            _dt = objAcqSrl.QueryAcqItemCount("99999", AcqItemRepeat, "9999", "9999", "9999", 999, "", "9999")
                            Dim acqsrlregid As String = Me.objAcqSrl.checkRepeatAcqitemidInAcq(AcqItemRepeat)
                            ' Written directly through DbExecute, with no transaction:
                            ' AcqItemRepeat fills the acqbibid column and the value from
                            ' checkRepeatAcqitemidInAcq fills acqitemid.
                            strSQL = "insert into lib_acqsrlregister(acqbibid,freqid,officerid,lastupdate,locationid,acqitemid)"
                            strSQL &= " values("
                            strSQL &= AcqItemRepeat
                            strSQL &= ",'" & Me.cmbFreq.SelectedValue.ToString & "'"
                            strSQL &= "," & BelsaVik.Member.Users.UserID
                            strSQL &= ",'" & selectdate & "'"
                            strSQL &= "," & Me.cmbLocation.SelectedValue.ToString
                            strSQL &= "," & acqsrlregid
                            strSQL &= ")"
                            Dim dbExecInsertLibAcqsrlregister As New DbExecute
                            dbExecInsertLibAcqsrlregister.Execute(strSQL)

                            ' The register id passed to the dialog is the highest regid in the
                            ' table, read right after the insert.
                            strSQL = "select max(regid) as regid from lib_acqsrlregister"
                            Dim regid As String = dbExecInsertLibAcqsrlregister.GetResult(strSQL)
                            ' The form closes only if the register dialog ends with OK; otherwise
                            ' it stays open.
                            Dim dlgRegister As New DlgRegister(DlgRegister.Type.register, regid, AcqItemRepeat, _dt.Rows(0)("title").ToString, _dt.Rows(0)("isbn").ToString, Me.cmbLocation.SelectedValue.ToString)
                            If dlgRegister.ShowDialog = Windows.Forms.DialogResult.OK Then
                                Me.Close()
                            End If
                        End If
                    Else
                        Dim dupmsg1 As DlgMsgDuplicate
                        ' A repeat purchase is allowed unless the policy row's buyflag is "0". In
                        ' that case the refusal is appended to the message and processrepeat stays
                        ' False, so confirming the dialog saves nothing.
                        If objSuggest._isRepeat Then
                            Dim _dt As New DataTable
                            _dt = objPolicy.MaxRepeat()
                            If _dt.Rows(0)("buyflag").ToString = "0" Then
                                Msg = Msg + vbCrLf + getMessage("ห้องสมุดมีนโยบายไม่อนุญาตให้มีการจัดซื้อทรัพยากรซ้ำ")
                                processrepeat = False
                            Else
                                processrepeat = True
                            End If
                        Else
                            processrepeat = True

                        End If

                        ' The duplicate dialog is shown even when policy forbids the purchase; OK
                        ' then only proceeds when processrepeat is True.
                        dupmsg1 = New DlgMsgDuplicate(Msg, Me.objSuggest._isRepeat, Me.txtBookTitle.Text, True)
                        If dupmsg1.ShowDialog = Windows.Forms.DialogResult.OK Then

                            If processrepeat Then
                                Me.Cursor = Cursors.WaitCursor
                                ' Holding exists but no acquisition item does, so a new title and
                                ' item are created against the matched bibid.
                                If Insert_AcqItem_withBIBID(objSuggest._BIBID) Then
                                    Me.Cursor = Cursors.Default
                                    MessageBox.Show(getMessage("บันทึกข้อมูลเรียบร้อยแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
                                    ' Setting DialogResult on a modal form closes it and hands OK
                                    ' back to the caller.
                                    Me.DialogResult = Windows.Forms.DialogResult.OK
                                End If
                            End If
                        End If
                    End If
                Else 'bibid ไม่ซ้ำ Holding
                    ' The bibid matched but has no holding at this location; the same policy check
                    ' applies, then Insert_AcqItem saves it.
                    Dim dupmsg As DlgMsgDuplicate
                    If Me.objSuggest._isRepeat Then
                        Dim _dt As New DataTable
                        _dt = objPolicy.MaxRepeat()
                        If _dt.Rows(0)("buyflag").ToString = "0" Then
                            Msg = Msg + vbCrLf + getMessage("ห้องสมุดมีนโยบายไม่อนุญาตให้มีการจัดซื้อทรัพยากรซ้ำ")
                            processrepeat = False
                        Else
                            processrepeat = True
                        End If
                    Else
                        processrepeat = True

                    End If

                    dupmsg = New DlgMsgDuplicate(Msg, Me.objSuggest._isRepeat, Me.txtBookTitle.Text, True)
                    If dupmsg.ShowDialog = Windows.Forms.DialogResult.OK Then 'yes
                        If processrepeat Then
                            Me.Cursor = Cursors.WaitCursor
                            If Insert_AcqItem() Then
                                Me.Cursor = Cursors.Default
                                MessageBox.Show(getMessage("บันทึกข้อมูลเรียบร้อยแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
                                Me.DialogResult = Windows.Forms.DialogResult.OK
                            End If
                        End If
                    End If
                End If
            Else
                ' No bibid matched; after the policy check, Insert_AcqItem creates the title
                ' unless objSuggest carries an acqbibid.
                Dim dupmsg As DlgMsgDuplicate

                If Me.objSuggest._isRepeat Then
                    Dim _dt As New DataTable
                    _dt = objPolicy.MaxRepeat()
                    If _dt.Rows(0)("buyflag").ToString = "0" Then
                        Msg = Msg + vbCrLf + getMessage("ห้องสมุดมีนโยบายไม่อนุญาตให้มีการจัดซื้อทรัพยากรซ้ำ")
                        processrepeat = False
                    Else
                        processrepeat = True
                    End If
                Else
                    processrepeat = True

                End If

                dupmsg = New DlgMsgDuplicate(Msg, Me.objSuggest._isRepeat, Me.txtBookTitle.Text, True)
                If dupmsg.ShowDialog = Windows.Forms.DialogResult.OK Then
                    If processrepeat Then
                        Me.Cursor = Cursors.WaitCursor
                        If Insert_AcqItem() Then
                            Me.Cursor = Cursors.Default
                            MessageBox.Show(getMessage("บันทึกข้อมูลเรียบร้อยแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
                            Me.DialogResult = Windows.Forms.DialogResult.OK
                        End If
                    End If
                End If
            End If
            ' Restores the cursor whichever branch ran, including paths that ended without saving.
            Me.Cursor = Cursors.Default
        End If
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Retry instead of Cancel lets the caller tell an explicit cancel apart from a successful save
    ''' (OK).
    ''' </summary>
    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Retry
        Me.Close()
    End Sub

    ''' <summary>
    ''' After a vendor is added, the publisher list is reloaded so the new entry can be chosen.
    ''' </summary>
    Private Sub btnAddPublisher_Click(sender As System.Object, e As System.EventArgs) Handles btnAddPublisher.Click
        Dim frm As New FrmAddVendor(False, True, False, False, False, False)
        If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
            Me.Load_BookPublisher()
        End If
    End Sub

    ''' <summary>
    ''' Loads Patron.exe from the Patron subfolder by reflection and requires its &lt;assembly
    ''' name&gt;.FrmPTSearch type to implement ItfPatronSearch. Only an OK result from that form
    ''' changes memberid.
    ''' </summary>
    Private Sub btnSelectUser_Click(sender As System.Object, e As System.EventArgs) Handles btnSelectUser.Click
        If IO.File.Exists(My.Application.Info.DirectoryPath & "\Patron\Patron.exe") Then
            Dim assembly As Reflection.Assembly = Reflection.Assembly.LoadFrom(My.Application.Info.DirectoryPath & "\Patron\Patron.exe")
            Dim baseForm As Type = assembly.GetType(assembly.GetName.Name & ".FrmPTSearch")
            Dim isInterface As Boolean = GetType(BelsaVik.ItfPatronSearch).IsAssignableFrom(baseForm)

            If isInterface Then
                Dim ipim As BelsaVik.ItfPatronSearch = Activator.CreateInstance(baseForm)
                Dim patronForm As Form = ipim.getForm
                ' The search type is set after getForm returns and before the form is shown.
                ipim.sSearchType = 2
                If patronForm.ShowDialog = Windows.Forms.DialogResult.OK Then
                    Me.memberid = ipim.sMemberID

                End If
            End If
        Else
            MessageBox.Show("The system does not support the Patron module.", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

        ' Runs on every path, including cancel or a missing module, so the approver and email are
        ' refreshed from whatever memberid now holds.
        Me.txtApprover.Text = Me.objClass.GetUserNameByMemberid(Me.memberid)
        Me.txtEmail.Text = Me.objClass.GetUserEmailbyMemberid(Me.memberid)

    End Sub

    Private Sub btnClear_Click(sender As System.Object, e As System.EventArgs)
        Me.txtApprover.Clear()
    End Sub

    ''' <summary>
    ''' Opens the budget picker for the current budget year. On OK it stores the budget id that save
    ''' requires and shows its name, code and balances. Any exception is swallowed, leaving the
    ''' previous budget in place.
    ''' </summary>
    Private Sub btnSelectBudget_Click(sender As Object, e As EventArgs) Handles btnSelectBudget.Click
        Try
            Dim dlgBudget As New DlgSelectBudget2(Me.objPolicy.QueryCurBudgetYear, False)
            If dlgBudget.ShowDialog = Windows.Forms.DialogResult.OK Then
                Me.BudgetID = dlgBudget._UPID
                Me.txtBName.Text = dlgBudget._NameTH + " " + dlgBudget._Year
                Me.txtBCode.Text = dlgBudget._Code
                ' Balances are shown with thousands separators, e.g. 15000 → "15,000.00".
                Me.txtBBalance.Text = CDbl(dlgBudget._Balance).ToString("#,##0.00")
                Me.txtBBalanceTemp.Text = CDbl(dlgBudget._BalanceTemp).ToString("#,##0.00")
            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Normalises the cover price when focus leaves the box: empty becomes "0.00", and numeric text
    ''' is reformatted, e.g. "1250" → "1,250.00".
    ''' </summary>
    Private Sub txtPrice_Leave(sender As Object, e As EventArgs) Handles txtPrice.Leave
        Try
            If Me.txtPrice.TextLength = 0 Then
                Me.txtPrice.Text = "0.00"
                Exit Sub
            Else

                Me.txtPrice.Text = Me.objClass.ReTextToInsert(Me.txtPrice.Text)
                If IsNumeric(Me.txtPrice.Text) Then
                    Me.txtPrice.Text = CDbl(Me.txtPrice.Text).ToString("#,##0.00")
                    ' Each valid price edit also overwrites the net price with the same value, so
                    ' the net price must be re-entered after the cover price changes.
                    Me.txtNetprice.Text = CDbl(Me.txtPrice.Text).ToString("#,##0.00")
                Else
                    MessageBox.Show(getMessage("ระบุราคาเป็นตัวเลข"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Me.txtPrice.Clear()
                    ' Refocusing is posted with BeginInvoke so it runs after the current focus
                    ' change completes; selecting inside Leave directly would be overridden.
                    BeginInvoke(New MethodInvoker(AddressOf txtPrice.Select))
                    Exit Sub
                End If
            End If

        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' An empty net price, or one whose integer part is zero, takes the cover price. Other values
    ''' are formatted and must not exceed the cover price.
    ''' </summary>
    Private Sub txtNetprice_Leave(sender As Object, e As EventArgs) Handles txtNetprice.Leave
        Try
            If Me.txtNetprice.TextLength = 0 Then
                Me.txtNetprice.Text = Me.txtPrice.Text
            Else

                Me.txtNetprice.Text = Me.objClass.ReTextToInsert(Me.txtNetprice.Text)
                If IsNumeric(Me.txtNetprice.Text) Then
                    ' CInt rounds, so "0.4" counts as zero and is replaced by the cover price,
                    ' while "0.6" becomes 1 and is kept as "0.60".
                    If CInt(Me.txtNetprice.Text) = 0 Then
                        Me.txtNetprice.Text = Me.txtPrice.Text
                    Else
                        Me.txtNetprice.Text = CDbl(Me.txtNetprice.Text).ToString("#,##0.00")
                    End If
                    ' For example, cover "1,250.00" with net "1300" is formatted to "1,300.00",
                    ' found larger, cleared and refocused.
                    If CDbl(Me.txtNetprice.Text) > CDbl(Me.txtPrice.Text) Then
                        MessageBox.Show(getMessage("ราคาสุทธิต้องน้อยกว่าหรือเท่ากับราคาปก"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Me.txtNetprice.Clear()
                        BeginInvoke(New MethodInvoker(AddressOf txtNetprice.Select))
                        Exit Sub
                    End If
                Else
                    MessageBox.Show(getMessage("ระบุราคาเป็นตัวเลข"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Me.txtNetprice.Clear()
                    BeginInvoke(New MethodInvoker(AddressOf txtNetprice.Select))
                    Exit Sub
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Allows only control characters (codes 0–31, e.g. backspace 8), comma 44, period 46, digits
    ''' 48–57 and delete 127; any other key is discarded through e.Handled. Pasted text bypasses
    ''' this filter, which is why the Leave handler still checks IsNumeric.
    ''' </summary>
    Private Sub txtPrice_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtPrice.KeyPress
        Dim key As Integer = Asc(e.KeyChar)
        If key >= 0 AndAlso key <= 31 Then
            Exit Sub
        End If
        If key = 44 Then
            Exit Sub
        End If
        If key = 46 Then
            Exit Sub
        End If
        If key >= 48 AndAlso key <= 57 Then
            Exit Sub
        End If
        If key = 127 Then
            Exit Sub
        End If
        e.Handled = True

    End Sub

    ''' <summary>
    ''' Same key filter as the cover price box; txtNetprice_Leave performs the numeric and range
    ''' checks.
    ''' </summary>
    Private Sub txtNetprice_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtNetprice.KeyPress
        Dim key As Integer = Asc(e.KeyChar)
        If key >= 0 AndAlso key <= 31 Then
            Exit Sub
        End If
        If key = 44 Then
            Exit Sub
        End If
        If key = 46 Then
            Exit Sub
        End If
        If key >= 48 AndAlso key <= 57 Then
            Exit Sub
        End If
        If key = 127 Then
            Exit Sub
        End If
        e.Handled = True

    End Sub

End Class
