' Records one new suggestion row in LIB_ACQCMPRESOURCE for a book, serial, map or other media
' item, with SGTYPE 1 or 2 chosen by the constructor. The material-type combo decides which detail
' user control sits in pnlDetail. btnSave_Click casts that same control back to read its fields,
' so the combo and the panel must stay in step. A save runs in a fixed order: read and validate
' the fields, ask for confirmation, run a repeat check that leaves its result in objSuggestion,
' apply the library's repeat-purchase policy, show DlgMsgDuplicate, then call one of three Insert_
' functions. Each insert opens its own Oracle connection and transaction for a single INSERT, and
' the form reports OK after a save or Retry on cancel.
Imports BelsaVik

Public Class DlgAddCompliment
    Inherits BelsaVik._inheritForm
    ''' <summary>
    ''' Form number placed second in each error code this form shows, which follows the pattern
    ''' 06.formID.step.1; for example, a failed location load shows 06.&lt;formID&gt;.1.1 followed
    ''' by the exception text.
    ''' </summary>
    Private formID As Integer = GlobalVar._DlgAddCompliment

    ''' <summary>
    ''' Answers lookups for officer and member names, e-mails, member ids, the officer's location
    ''' and the server time, and cleans titles and authors before the repeat check.
    ''' </summary>
    Private objClass As New AcqClass
    Private objResource As New Resource
    Private objCompliment As New Compliment
    ''' <summary>
    ''' Supplies the SQL for the location list and the MaxRepeat table, whose first row holds
    ''' buyflag and MAXAMOUNT for the repeat-purchase rule.
    ''' </summary>
    Private objPolicy As New Policy
    ''' <summary>
    ''' Holds the outcome of the latest repeat check (_isRepeat, _RepeatNote, _BIBID, _ACQBIBID).
    ''' The insert functions read _isRepeat and _RepeatNote from here, so a check must run before
    ''' each insert.
    ''' </summary>
    Private objSuggestion As New AcqSuggestionClass
    Private objItem As New AcqMgnItem


    Private WarningTextTH As String = "ไม่ระบุ"
    Private WarningTextENG As String = "ไม่ระบุ"
    Private WarningResponse As Boolean = True

    ''' <summary>
    ''' Member picked through the patron search. While it is empty, saves fall back to the member id
    ''' linked to the logged-in officer.
    ''' </summary>
    Private memberid As String = ""
    ''' <summary>
    ''' Shared SQL buffer that Load_location and each insert overwrite before use, so its content
    ''' only means something within one call.
    ''' </summary>
    Private strSQL As String = ""

    Private SGMODE As String = ""

    Private ACQITEMID As String = ""
    Private ACQBIBID As String = ""

    Private List As ArrayList = New ArrayList


    ''' <summary>
    ''' Copied into each record's PROCESSID; nothing in this class changes it from 0.
    ''' </summary>
    Private processStatus As Integer = 0
    ''' <summary>
    ''' Copied into CRTYPEID through acqType in btnSave_Click; nothing in this class changes it from
    ''' 2.
    ''' </summary>
    Private addType As Integer = 2
    ''' <summary>
    ''' Set once in the constructor to 1 or 2 and written into the SGTYPE column by each of the
    ''' three inserts.
    ''' </summary>
    Private SGTYPE As Integer

    ''' <summary>
    ''' One slot per kind of detail control. cmbMatType_SelectionChangeCommitted disposes the
    ''' matching slot and refills it each time that kind is chosen.
    ''' </summary>
    Private objBook As UserControl
    Private objMedia As UserControl
    Private objSerial As UserControl
    Private objMap As UserControl
    ''' <summary>
    ''' Constructor argument: cmp gives SGTYPE 1 and thk gives SGTYPE 2.
    ''' </summary>
    Public Enum CMPTYPE
        cmp = 0
        thk = 1
    End Enum
    ''' <summary>
    ''' Builds the dialog in a set order: it fixes SGTYPE from the argument, fills the location and
    ''' material-type combos, puts a fresh book control in pnlDetail, then shows the logged-in
    ''' officer as approver together with their e-mail.
    ''' </summary>
    Public Sub New(type As CMPTYPE)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        If type = CMPTYPE.cmp Then
            SGTYPE = 1
        Else
            SGTYPE = 2
        End If

        ' The location combo must be filled before any media or map save, because those branches
        ' read cmbLocation.SelectedValue.
        Load_location()

        ' Setting SelectedIndex in code does not raise SelectionChangeCommitted, so this call does
        ' not swap the panel. The book control added below is what shows first, whichever material
        ' type is listed first.
        Load_MaterialType()


        ' An exception while building the book control is swallowed, which leaves pnlDetail empty.
        ' A later save then finds no control, fails on the unset title and reports step 6.
        Try

            'Load Book id

            If objBook IsNot Nothing Then
                Me.pnlDetail.Controls.Clear()
                objBook.Dispose()
            End If

            objBook = New UcCMPBook("new")

            ' The panel takes the control's designed size before the control is docked to fill it.
            Me.pnlDetail.Size = objBook.Size
            Me.pnlDetail.Controls.Add(objBook)
            objBook.Dock = DockStyle.Fill

        Catch ex As Exception

        End Try

        ' The approver and e-mail default to the logged-in officer's; btnSelectUser_Click replaces
        ' both with the chosen member's.
        txtApprover.Text = objClass.GetUserNameByOfficerid(Member.Users.UserID)
        txtEmail.Text = Member.Users.Email
    End Sub
    ''' <summary>
    ''' Binds cmbLocation to the rows returned by the objPolicy.Location query, showing LOCATIONNAME
    ''' and keeping LOCATIONID as the value, then preselects the officer's own location. An empty or
    ''' missing table leaves the combo unbound. A database error shows code 06.formID.1.1.
    ''' </summary>
    Private Sub Load_location()

        Dim db As New Database.DbExecute()

        Try
            Dim dtLibrary As DataTable = New DataTable

            strSQL = objPolicy.Location()
            dtLibrary = db.GetRows(strSQL)

            'ชื่อสำนักหอสมุด
            If IsNothing(dtLibrary) OrElse dtLibrary.Rows.Count = 0 Then
            Else
                cmbLocation.DataSource = dtLibrary
                cmbLocation.DisplayMember = dtLibrary.Columns("LOCATIONNAME").ToString
                cmbLocation.ValueMember = dtLibrary.Columns("LOCATIONID").ToString

                ' Comes after DataSource and ValueMember because selecting by value needs the
                ' bound list.
                SelectValue(cmbLocation, objClass.GetOfficerLocation(Member.Users.UserID))
            End If


        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 1, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
    ''' <summary>
    ''' Fills cmbMatType from objResource.MatTypeWithSerial, with MATTYPEID as the value, and
    ''' selects the first row. The chosen MATTYPEID drives both the panel swap and the Select Case
    ''' in btnSave_Click, where 1 is a book, 2 a serial, 4 a map, and 3, 5, 6 and 7 other media.
    ''' </summary>
    Private Sub Load_MaterialType()
        Try
            Dim dtMatType As DataTable = New DataTable
            dtMatType = objResource.MatTypeWithSerial
            If IsNothing(dtMatType) OrElse dtMatType.Rows.Count = 0 Then
            Else
                cmbMatType.DataSource = dtMatType
                cmbMatType.DisplayMember = dtMatType.Columns("MATTYPENAME").ToString
                cmbMatType.ValueMember = dtMatType.Columns("MATTYPEID").ToString
                cmbMatType.SelectedIndex = 0
            End If
        Catch ex As Exception
            ' A failure here shows code 06.formID.2.1 and leaves the combo empty. A later save
            ' then throws on SelectedValue and lands in the save handler's catch.
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 2, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

#Region " Save "

    ''' <summary>
    ''' Writes one book suggestion row inside its own transaction and returns True only after the
    ''' commit. SGID is computed inside the statement as the current maximum plus one: 41 when the
    ''' highest SGID is 40, and 1 on an empty table because nvl turns the null maximum into 0.
    ''' Returns False when the connection cannot be opened. Also returns False when the insert
    ''' throws, after a rollback and a message with code 06.formID.3.1.
    ''' </summary>
    Private Function Insert_Book(_book As AcqResourceType.Book) As Boolean
        Dim result As Boolean

        Dim repRecord As Boolean = False
        Dim serverDateStr As String = Dates.DateTime.GetServerDateTime("yyyyMMddhh24miss.ff1", False)

        Dim serverDate As String = Dates.DateTime.GetServerDateTime("yyMMdd", False)
        Dim mDate() As String = BelsaVik.Dates.DateTime.GetServerDateTime(, True).Split(" ")
        Dim db As New Database.DbExecute
        Dim conn As New Oracle.ManagedDataAccess.Client.OracleConnection
        ' If OpenConn fails, nothing below runs, result keeps its default False and no message is
        ' shown.
        If db.OpenConn(conn) Then
            Dim cmd As Oracle.ManagedDataAccess.Client.OracleCommand = conn.CreateCommand
            Dim Tran As Oracle.ManagedDataAccess.Client.OracleTransaction = conn.BeginTransaction
            cmd.Transaction = Tran
            ' BindByName makes each :p placeholder match its parameter by name rather than by the
            ' order the parameters were added.
            cmd.BindByName = True
            Try

                strSQL = "INSERT INTO LIB_ACQCMPRESOURCE(SGID,SGTITLE,SGAUTHOR,SGISBN"
                strSQL &= ",SGYEAR,SGEDITION,SGPUBLISHER,SGQUANTITY,SGDATE,SGTIME"
                strSQL &= ",SGREPEATFLAG,SGREPEATNOTE,SGSTATUS,LANGCODE"
                strSQL &= ",SUGGESTUSERID,MATTYPEID,LOCATIONID,UNIT,PRIOID,SGREASON,VDID,SGTYPE,RECPQTY)"
                strSQL &= " VALUES("
                strSQL &= " (select nvl(max(sgid),0)+1 from lib_acqcmpresource) "
                strSQL &= ",:pTITLE"
                cmd.Parameters.Add("pTITLE", _book.TITLE)
                strSQL &= ",:pAUTHOR"
                cmd.Parameters.Add("pAUTHOR", _book.AUTHOR)
                strSQL &= ",:pISBN"
                cmd.Parameters.Add("pISBN", _book.ISBN)
                strSQL &= ",:pYEAR"
                cmd.Parameters.Add("pYEAR", _book.YEAR)
                strSQL &= ",:pEDITION"
                cmd.Parameters.Add("pEDITION", _book.EDITION)
                strSQL &= ",:pPUBLISHERID"
                cmd.Parameters.Add("pPUBLISHERID", _book.PUBLISHERID)
                ' Integer fields such as QUANTITY, MATTYPEID, LOCATIONID and PRIOID are
                ' concatenated as literals, while text fields are bound as parameters. The column
                ' list and the VALUES list must keep the same order whenever either is edited.
                strSQL &= "," & _book.QUANTITY
                strSQL &= ",:pCREATEDATE"
                cmd.Parameters.Add("pCREATEDATE", _book.CREATEDATE)
                strSQL &= ",:pCREATETIME"
                cmd.Parameters.Add("pCREATETIME", _book.CREATETIME)
                ' The repeat flag and the note come from objSuggestion as the most recent check in
                ' btnSave_Click left them, not from the record passed in.
                If objSuggestion._isRepeat Then
                    strSQL &= ",1"
                Else
                    strSQL &= ",0"
                End If
                strSQL &= ",:pREPEATNOTE"
                ' If() turns a Nothing note into an empty string before it is bound.
                cmd.Parameters.Add("pREPEATNOTE", If(objSuggestion._RepeatNote, ""))
                ' SGSTATUS is inserted as the constant 1.
                strSQL &= ",1"
                strSQL &= ",:pLANGCODE"
                cmd.Parameters.Add("pLANGCODE", _book.LANGCODE)
                strSQL &= ",:pPATRONID"
                cmd.Parameters.Add("pPATRONID", _book.PATRONID)
                strSQL &= "," & _book.MATTYPEID
                strSQL &= "," & _book.LOCATIONID
                strSQL &= ",:pUNIT"
                cmd.Parameters.Add("pUNIT", _book.UNIT)
                strSQL &= "," & _book.PRIOID
                strSQL &= ",:pREASON"
                cmd.Parameters.Add("pREASON", _book.REASON)
                strSQL &= ",:pVDID"
                cmd.Parameters.Add("pVDID", _book.VDID)
                strSQL &= "," & SGTYPE
                ' RECPQTY receives the same quantity as SGQUANTITY.
                strSQL &= "," & _book.QUANTITY
                strSQL &= ")"
                cmd.CommandText = strSQL
                cmd.ExecuteNonQuery()
                Tran.Commit()
                db.CloseConn(conn)
                result = True
            Catch ex As Exception
                ' The rollback undoes the single insert. The message carries step 3, which tells a
                ' failed book insert apart from a media insert (4) or a serial insert (5).
                Tran.Rollback()
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 3, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                result = False
            Finally
                ' Runs on both the commit path and the rollback path, so the connection is closed
                ' whatever the outcome.
                db.CloseConn(conn)
            End Try

        End If
        Return result
    End Function
    ''' <summary>
    ''' Follows the same transaction and reporting pattern as Insert_Book, with error step 4, and
    ''' serves both map and other media records. Unlike Insert_Book, it leaves SGID out of the
    ''' column list. It adds MEDIATYPE as an integer literal and SYSTEMREQUIRE as a bound parameter.
    ''' </summary>
    Private Function Insert_Media(_book As AcqResourceType.Media) As Boolean
        Dim result As Boolean

        Dim repRecord As Boolean = False
        Dim serverDateStr As String = Dates.DateTime.GetServerDateTime("yyyyMMddhh24miss.ff1", False)

        Dim serverDate As String = Dates.DateTime.GetServerDateTime("yyMMdd", False)
        Dim mDate() As String = BelsaVik.Dates.DateTime.GetServerDateTime(, True).Split(" ")
        Dim db As New Database.DbExecute
        Dim conn As New Oracle.ManagedDataAccess.Client.OracleConnection
        If db.OpenConn(conn) Then
            Dim cmd As Oracle.ManagedDataAccess.Client.OracleCommand = conn.CreateCommand
            Dim Tran As Oracle.ManagedDataAccess.Client.OracleTransaction = conn.BeginTransaction
            cmd.Transaction = Tran
            cmd.BindByName = True
            Try

                strSQL = "INSERT INTO LIB_ACQCMPRESOURCE(SGTITLE,SGAUTHOR,SGISBN"
                strSQL &= ",SGYEAR,SGEDITION,SGPUBLISHER,SGQUANTITY,SGDATE,SGTIME"
                strSQL &= ",SGREPEATFLAG,SGREPEATNOTE,SGSTATUS,LANGCODE"
                strSQL &= ",SUGGESTUSERID,MATTYPEID,LOCATIONID,UNIT,PRIOID,SGREASON,VDID,SGTYPE,RECPQTY,MEDIATYPE,SYSTEMREQUIRE)"
                strSQL &= " VALUES("
                ' The values start directly with the title because SGID is not among the listed
                ' columns.
                strSQL &= ":pTITLE"
                cmd.Parameters.Add("pTITLE", _book.TITLE)
                strSQL &= ",:pAUTHOR"
                cmd.Parameters.Add("pAUTHOR", _book.AUTHOR)
                strSQL &= ",:pISBN"
                cmd.Parameters.Add("pISBN", _book.ISBN)
                strSQL &= ",:pYEAR"
                cmd.Parameters.Add("pYEAR", _book.YEAR)
                strSQL &= ",:pEDITION"
                cmd.Parameters.Add("pEDITION", _book.EDITION)
                strSQL &= ",:pPUBLISHERID"
                cmd.Parameters.Add("pPUBLISHERID", _book.PUBLISHERID)
                strSQL &= "," & _book.QUANTITY
                strSQL &= ",:pCREATEDATE"
                cmd.Parameters.Add("pCREATEDATE", _book.CREATEDATE)
                strSQL &= ",:pCREATETIME"
                cmd.Parameters.Add("pCREATETIME", _book.CREATETIME)

                ' As in Insert_Book, the flag and the note are read from objSuggestion rather than
                ' from the record.
                If objSuggestion._isRepeat Then
                    strSQL &= ",1"
                Else
                    strSQL &= ",0"
                End If
                strSQL &= ",:pREPEATNOTE"
                cmd.Parameters.Add("pREPEATNOTE", If(objSuggestion._RepeatNote, ""))
                strSQL &= ",1"
                strSQL &= ",:pLANGCODE"
                cmd.Parameters.Add("pLANGCODE", _book.LANGCODE)
                strSQL &= ",:pPATRONID"
                cmd.Parameters.Add("pPATRONID", _book.PATRONID)
                strSQL &= "," & _book.MATTYPEID
                strSQL &= "," & _book.LOCATIONID
                strSQL &= ",:pUNIT"
                cmd.Parameters.Add("pUNIT", _book.UNIT)
                strSQL &= "," & _book.PRIOID
                strSQL &= ",:pREASON"
                cmd.Parameters.Add("pREASON", _book.REASON)
                strSQL &= ",:pVDID"
                cmd.Parameters.Add("pVDID", _book.VDID)
                strSQL &= "," & SGTYPE
                strSQL &= "," & _book.QUANTITY
                ' MEDIATYPE follows RECPQTY here to match its position in the column list.
                strSQL &= "," & _book.MEDIATYPE
                strSQL &= ",:pSYSTEMREQUIRE"
                cmd.Parameters.Add("pSYSTEMREQUIRE", _book.SYSTEMREQUIRE)
                strSQL &= ")"
                cmd.CommandText = strSQL
                cmd.ExecuteNonQuery()
                Tran.Commit()
                db.CloseConn(conn)
                result = True
            Catch ex As Exception
                Tran.Rollback()
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 4, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                result = False
            Finally
                db.CloseConn(conn)
            End Try

        End If
        Return result
    End Function

    ''' <summary>
    ''' Follows the same pattern with error step 5. The column list has no SGID, author, edition,
    ''' year, unit or RECPQTY. The ISSN is bound into SGISBN, and STARTISSUE and FREQ are added.
    ''' </summary>
    Private Function Insert_Serial(_book As AcqResourceType.Serial) As Boolean
        Dim result As Boolean

        Dim repRecord As Boolean = False
        Dim serverDateStr As String = Dates.DateTime.GetServerDateTime("yyyyMMddhh24miss.ff1", False)

        Dim serverDate As String = Dates.DateTime.GetServerDateTime("yyMMdd", False)
        Dim mDate() As String = BelsaVik.Dates.DateTime.GetServerDateTime(, True).Split(" ")
        Dim db As New Database.DbExecute
        Dim conn As New Oracle.ManagedDataAccess.Client.OracleConnection
        If db.OpenConn(conn) Then
            Dim cmd As Oracle.ManagedDataAccess.Client.OracleCommand = conn.CreateCommand
            Dim Tran As Oracle.ManagedDataAccess.Client.OracleTransaction = conn.BeginTransaction
            cmd.Transaction = Tran
            cmd.BindByName = True
            Try


                strSQL = "INSERT INTO LIB_ACQCMPRESOURCE(SGTITLE,SGISBN"
                strSQL &= ",STARTISSUE,SGPUBLISHER,SGQUANTITY,SGDATE,SGTIME"
                strSQL &= ",SGREPEATFLAG,SGREPEATNOTE,SGSTATUS,LANGCODE"
                strSQL &= ",SUGGESTUSERID,MATTYPEID,LOCATIONID,PRIOID,SGREASON,VDID,SGTYPE,FREQ)"
                strSQL &= " VALUES("
                strSQL &= ":pTITLE"
                cmd.Parameters.Add("pTITLE", _book.TITLE)
                ' The ISSN goes into the same SGISBN column that book and media inserts use for
                ' the ISBN.
                strSQL &= ",:pISSN"
                cmd.Parameters.Add("pISSN", _book.ISSN)
                strSQL &= ",:pSTARTISSUE"
                cmd.Parameters.Add("pSTARTISSUE", _book.STARTISSUE)
                strSQL &= ",:pPUBLISHERID"
                cmd.Parameters.Add("pPUBLISHERID", _book.PUBLISHERID)
                strSQL &= "," & _book.QUANTITY
                strSQL &= ",:pCREATEDATE"
                cmd.Parameters.Add("pCREATEDATE", _book.CREATEDATE)
                strSQL &= ",:pCREATETIME"
                cmd.Parameters.Add("pCREATETIME", _book.CREATETIME)
                If objSuggestion._isRepeat Then
                    strSQL &= ",1"
                Else
                    strSQL &= ",0"
                End If

                strSQL &= ",:pREPEATNOTE"
                cmd.Parameters.Add("pREPEATNOTE", If(objSuggestion._RepeatNote, ""))
                strSQL &= ",1"
                strSQL &= ",:pLANGCODE"
                cmd.Parameters.Add("pLANGCODE", _book.LANGCODE)
                strSQL &= ",:pPATRONID"
                cmd.Parameters.Add("pPATRONID", _book.PATRONID)
                strSQL &= "," & _book.MATTYPEID
                strSQL &= "," & _book.LOCATIONID
                strSQL &= "," & _book.PRIOID
                strSQL &= ",:pREASON"
                cmd.Parameters.Add("pREASON", _book.REASON)
                strSQL &= ",:pVDID"
                cmd.Parameters.Add("pVDID", _book.VDID)
                ' FREQ comes last, after SGTYPE, matching the column order above.
                strSQL &= "," & SGTYPE
                strSQL &= ",:pFREQ"
                cmd.Parameters.Add("pFREQ", _book.FREQ)
                strSQL &= ")"
                cmd.CommandText = strSQL
                cmd.ExecuteNonQuery()
                Tran.Commit()
                db.CloseConn(conn)
                result = True
            Catch ex As Exception
                Tran.Rollback()
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 5, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                result = False
            Finally
                db.CloseConn(conn)
            End Try

        End If
        Return result
    End Function
#End Region

    ''' <summary>
    ''' Reads the active detail control into a record and validates it, then asks whether to check
    ''' for repeats and save. On Yes it runs the repeat check and the policy test, and
    ''' DlgMsgDuplicate decides whether the insert runs. The material type picks the branch: 1 book,
    ''' 2 serial, 4 map, and 3, 5, 6 and 7 other media; any other value does nothing. Any exception,
    ''' including a failed cast or number conversion, shows code 06.formID.6.1.
    ''' </summary>
    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        Try


            Dim acqType As Integer = addType


            ' The date and time are fetched once from the server, so every field of one save
            ' shares the same stamp.
            Dim serDate As String = Dates.DateTime.GetServerDateTime("yyyyMMdd", True)
            Dim serTime As String = objClass.GetServerTime
            Dim res As DialogResult
            Dim _MSG As String = ""
            ' The cast inside each branch assumes pnlDetail holds the control that matches this
            ' value, which cmbMatType_SelectionChangeCommitted keeps true. A mismatch throws
            ' InvalidCastException and ends in the catch below.
            Select Case CInt(cmbMatType.SelectedValue.ToString)
                Case 1 'หนังสือ
                    Dim book As New AcqResourceType.Book
                    ' pnlDetail normally holds one UserControl. If it held several, the last one's
                    ' values would win.
                    For Each Item As Control In pnlDetail.Controls
                        If TypeOf Item Is UserControl Then
                            Dim uc As UcCMPBook
                            uc = DirectCast(Item, UcCMPBook)

                            book.TITLE = uc.txtBookTitle.Text
                            book.AUTHOR = uc.txtAuthor.Text
                            book.ISBN = uc.txtISBN.Text
                            book.EDITION = uc.txtEdition.Text
                            book.UNIT = uc.txtUnit.Text
                            book.YEAR = uc.txtYear.Text
                            ' SelectedValue.ToString throws when a combo has no selection, and the
                            ' outer catch reports it.
                            book.PUBLISHERID = uc.cmbPublisher.SelectedValue.ToString
                            book.VDID = uc.cmbDoner.SelectedValue.ToString
                            book.LANGCODE = uc.cmbLanguage.SelectedValue.ToString
                            book.PRIOID = CInt(uc.cmbPriority.SelectedValue.ToString)
                            ' Commas and dots are stripped before CInt, so "1,000" becomes 1000
                            ' and "2.5" becomes 25. An empty box makes CInt throw.
                            book.QUANTITY = CInt(Replace(Replace(uc.txtQuantity.Text, ",", ""), ".", ""))
                            book.REASON = uc.txtReason.Text
                            ' Books and serials take the location linked to the officer, not the
                            ' cmbLocation choice; the media and map branches read cmbLocation
                            ' instead.
                            book.LOCATIONID = CInt(objClass.GetOfficerLocation(Member.Users.UserID))
                            book.MATTYPEID = CInt(cmbMatType.SelectedValue.ToString)
                            book.CRTYPEID = acqType
                            book.OFFICERID = Member.Users.UserID
                            ' An empty memberid means no patron was picked, so the officer's own
                            ' member id stands in.
                            If memberid = "" Then
                                book.PATRONID = objClass.GetMemberidByOfficerid(Member.Users.UserID)
                            Else
                                book.PATRONID = memberid
                            End If
                            book.CREATEDATE = serDate
                            book.CREATETIME = serTime
                            book.PROCESSID = processStatus
                            ' ORIGIN is the library's OrgCode on a parallel site and the literal
                            ' "CR" otherwise.
                            If GlobalVar.isParallelSite Then
                                book.ORIGIN = Library.LibConfig.OrgCode
                            Else
                                book.ORIGIN = "CR"
                            End If
                        End If
                    Next

                    ' A VDID of "0" counts as not chosen. This check and the next ones each show a
                    ' message and stop before anything is written or any wait cursor is set.
                    If book.VDID = "0" Then
                        MessageBox.Show(getMessage("โปรดระบุแหล่งอภินันทนาการ"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Exit Sub
                    End If
                    If book.TITLE.Length = 0 Then
                        MessageBox.Show(getMessage("โปรดระบุชื่อเรื่อง"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Exit Sub
                    End If
                    If book.QUANTITY = 0 Then
                        MessageBox.Show(getMessage("โปรดระบุจำนวนที่ต้องการ"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Exit Sub
                    End If
                    ' The ISBN is optional. When one is given, its spaces are removed, and a
                    ' failed Verify only warns; answering Yes keeps the unverified number.
                    If book.ISBN.Length > 0 Then
                        book.ISBN = Replace(book.ISBN, " ", "")
                        If ISBN_ISSN.Verify(book.ISBN) = False Then
                            If MessageBox.Show(getMessage("ระบุ ISBN : {0} ไม่ถูกต้อง  vbCrLf  ต้องการทำงานต่อหรือไม่", book.ISBN), "", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.Yes Then
                            Else
                                Exit Sub
                            End If
                        End If
                    End If


                    Dim okChk As Boolean = False
                    ' Button2 makes No the default answer, and choosing No ends the save with
                    ' nothing written.
                    If MessageBox.Show(getMessage("ต้องการตรวจสอบซ้ำและบันทึกหรือไม่"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
                        Me.Cursor = Cursors.WaitCursor
                        Dim MsgText As String = ""


                        Dim REPEATFLAG As Boolean
                        Dim BIBID2 As String = ""
                        Dim Note2 As String = ""
                        ' On a parallel site the check goes through GlobalVar.walaiDORLAVEX, whose
                        ' ByRef arguments supply the note and BIBID. Otherwise
                        ' objSuggestion.CheckRepeat fills its own properties. In both branches the
                        ' repeat flag is read from objSuggestion.
                        If GlobalVar.isParallelSite Then
                            MsgText = GlobalVar.walaiDORLAVEX.CheckMessageRepeat(objClass.ReTextToInsert(book.TITLE), objClass.ReTextToInsert(book.AUTHOR), book.ISBN, book.YEAR, book.EDITION, REPEATFLAG, BIBID2, Note2)
                            book.REPEATNOTE = Note2
                            book.BIBID = BIBID2
                            book.RACQBIBID = objSuggestion._ACQBIBID
                            If objSuggestion._isRepeat = True Then
                                book.REPEATFLAG = 1
                            Else
                                book.REPEATFLAG = 0
                            End If
                        Else
                            MsgText = objSuggestion.CheckRepeat(objClass.ReTextToInsert(book.TITLE), objClass.ReTextToInsert(book.AUTHOR), book.ISBN, book.YEAR, book.EDITION, "")
                            book.REPEATNOTE = objSuggestion._RepeatNote
                            book.BIBID = objSuggestion._BIBID
                            book.RACQBIBID = objSuggestion._ACQBIBID
                            If objSuggestion._isRepeat = True Then
                                book.REPEATFLAG = 1
                            Else
                                book.REPEATFLAG = 0
                            End If
                        End If

                        ' The policy applies only to repeats. buyflag "0" blocks any repeat;
                        ' otherwise the quantity must not exceed MAXAMOUNT, so MAXAMOUNT 2 allows
                        ' a quantity of 2 and blocks 3. A MaxRepeat table with no rows throws on
                        ' Rows(0) and ends in the catch.
                        If objSuggestion._isRepeat = True Then
                            Dim dt As DataTable = New DataTable
                            dt = objPolicy.MaxRepeat
                            If dt.Rows(0).Item("buyflag").ToString = "0" Then
                                MsgText &= vbCrLf & getMessage("ห้องสมุดมีนโยบายไม่อนุญาตให้มีการจัดซื้อทรัพยากรซ้ำ")
                                okChk = False
                            Else
                                Dim maxrepeatAmount As Integer = CInt(dt.Rows(0).Item("MAXAMOUNT").ToString)
                                If book.QUANTITY > maxrepeatAmount Then
                                    MsgText &= vbCrLf & getMessage("ห้องสมุดมีนโยบายอนุญาตให้มีการจัดซื้อทรัพยากรซ้ำ ไม่เกิน {0} เล่ม(Copy)", dt.Rows(0).Item("MAXAMOUNT").ToString)
                                    okChk = False
                                Else
                                    okChk = True
                                End If
                            End If
                        Else
                            okChk = True
                        End If
                        Me.Cursor = Cursors.Default
                        ' DlgMsgDuplicate is shown even when okChk is False, so the user sees the
                        ' policy message. Only OK combined with okChk True reaches the insert.
                        Dim msg As New DlgMsgDuplicate(MsgText, objSuggestion._isRepeat, book.TITLE, True)
                        If msg.ShowDialog = DialogResult.OK Then
                            If okChk = True Then
                                Me.Cursor = Cursors.WaitCursor
                                If Insert_Book(book) Then
                                    Me.Cursor = Cursors.Default
                                    MessageBox.Show(getMessage("บันทึกข้อมูลเรียบร้อยแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
                                    ' Setting DialogResult to OK tells the caller a row was saved,
                                    ' and closes the form when it was opened with ShowDialog.
                                    Me.DialogResult = Windows.Forms.DialogResult.OK
                                End If
                            End If
                        End If

                    End If
                    Me.Cursor = Cursors.Default

                Case 2
                    ' The serial branch mirrors the book branch but reads UcCMPSerial. It has no
                    ' author, edition or year fields, no parallel-site path, and sets no ORIGIN.
                    Dim serial As New AcqResourceType.Serial
                    For Each Item As Control In pnlDetail.Controls
                        If TypeOf Item Is UserControl Then
                            Dim uc As UcCMPSerial
                            uc = DirectCast(Item, UcCMPSerial)
                            serial.TITLE = uc.txtTitle.Text
                            serial.VDID = uc.cmbDoner.SelectedValue.ToString
                            serial.ISSN = uc.txtISSN.Text
                            serial.STARTISSUE = uc.txtStartIssue.Text
                            serial.PUBLISHERID = uc.cmbPublisher.SelectedValue.ToString
                            serial.FREQ = uc.cmbFreq.SelectedValue.ToString
                            serial.LANGCODE = uc.cmbLanguage.SelectedValue.ToString
                            serial.PRIOID = CInt(uc.cmbPriority.SelectedValue.ToString)
                            serial.REASON = uc.txtReason.Text
                            serial.LOCATIONID = CInt(objClass.GetOfficerLocation(Member.Users.UserID))
                            serial.MATTYPEID = CInt(cmbMatType.SelectedValue.ToString)
                            serial.CRTYPEID = acqType
                            serial.OFFICERID = Member.Users.UserID
                            If memberid = "" Then
                                serial.PATRONID = objClass.GetMemberidByOfficerid(Member.Users.UserID)
                            Else
                                serial.PATRONID = memberid
                            End If
                            serial.CREATEDATE = serDate
                            serial.CREATETIME = serTime
                            serial.PROCESSID = processStatus
                            ' The quantity comes from txtQTY with the same comma and dot stripping
                            ' as in the book branch.
                            serial.QUANTITY = CInt(Replace(Replace(uc.txtQTY.Text, ",", ""), ".", ""))
                        End If
                    Next

                    If serial.VDID = "0" Then
                        MessageBox.Show(getMessage("โปรดระบุแหล่งอภินันทนาการ"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Exit Sub
                    End If
                    If serial.TITLE.Length = 0 Then
                        MessageBox.Show(getMessage("โปรดระบุชื่อวารสาร"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Exit Sub
                    End If

                    If serial.QUANTITY = 0 Then
                        MessageBox.Show(getMessage("โปรดระบุจำนวนที่ต้องการ"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Exit Sub
                    End If
                    ' The ISSN goes through the same ISBN_ISSN.Verify routine and the same warning
                    ' that lets the user continue with Yes.
                    If serial.ISSN.Length > 0 Then
                        serial.ISSN = Replace(serial.ISSN, " ", "")
                        If ISBN_ISSN.Verify(serial.ISSN) = False Then
                            If MessageBox.Show(getMessage("ระบุ ISSN : {0} ไม่ถูกต้อง  vbCrLf  ต้องการทำงานต่อหรือไม่", serial.ISSN), "", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.Yes Then
                            Else
                                Exit Sub
                            End If
                        End If
                    End If


                    Dim okChk As Boolean = False
                    If MessageBox.Show(getMessage("ต้องการตรวจสอบซ้ำและบันทึกหรือไม่"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
                        Me.Cursor = Cursors.WaitCursor
                        Dim MsgText As String = ""


                        Dim REPEATFLAG As Boolean = False
                        Dim BIBID2 As String = ""
                        Dim Note2 As String = ""

                        ' Serial repeats are matched on the cleaned title and the ISSN only,
                        ' through CheckRepeatSerial.
                        MsgText = objSuggestion.CheckRepeatSerial(objClass.ReTextToInsert(serial.TITLE), objClass.ReTextToInsert(serial.ISSN), "")


                        ' The same policy rule as for books applies: buyflag "0" blocks, otherwise
                        ' the quantity is compared with MAXAMOUNT.
                        If objSuggestion._isRepeat = True Then
                            Dim dt As DataTable = New DataTable
                            dt = objPolicy.MaxRepeat
                            If dt.Rows(0).Item("buyflag").ToString = "0" Then
                                MsgText &= vbCrLf & getMessage("ห้องสมุดมีนโยบายไม่อนุญาตให้มีการจัดซื้อทรัพยากรซ้ำ")
                                okChk = False
                            Else
                                Dim maxRepeatAmount As Integer = CInt(dt.Rows(0).Item("MAXAMOUNT").ToString)
                                If serial.QUANTITY > maxRepeatAmount Then
                                    MsgText &= vbCrLf & getMessage("ห้องสมุดมีนโยบายอนุญาตให้มีการจัดซื้อทรัพยากรซ้ำ ไม่เกิน {0} เล่ม(Copy)", dt.Rows(0).Item("MAXAMOUNT").ToString)
                                    okChk = False
                                Else
                                    okChk = True
                                End If
                            End If
                        Else
                            okChk = True
                        End If
                        Dim msg As New DlgMsgDuplicate(MsgText, objSuggestion._isRepeat, serial.TITLE, True)
                        If msg.ShowDialog = DialogResult.OK Then
                            If okChk = True Then
                                Me.Cursor = Cursors.WaitCursor
                                ' A failed insert has already shown its own message and returned
                                ' False, so the form stays open for another attempt.
                                If Insert_Serial(serial) Then
                                    Me.Cursor = Cursors.Default
                                    MessageBox.Show(getMessage("บันทึกข้อมูลเรียบร้อยแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
                                    Me.DialogResult = Windows.Forms.DialogResult.OK
                                End If
                            End If
                        End If

                    End If
                    Me.Cursor = Cursors.Default

                ' Codes 3, 5, 6 and 7 all use UcCMPMedia and store a Media record through
                ' Insert_Media.
                Case 3, 5, 6, 7

                    Dim media As New AcqResourceType.Media

                    For Each Item As Control In pnlDetail.Controls
                        If TypeOf Item Is UserControl Then
                            Dim uc As UcCMPMedia

                            uc = DirectCast(Item, UcCMPMedia)

                            media.TITLE = uc.txtBookTitle.Text
                            media.AUTHOR = uc.txtAuthor.Text
                            media.ISBN = uc.txtISBN.Text
                            media.EDITION = uc.txtEdition.Text
                            media.UNIT = uc.txtUnit.Text
                            media.YEAR = uc.txtYear.Text
                            ' MEDIATYPE is the value of the control's own type combo and is
                            ' separate from MATTYPEID, which comes from cmbMatType.
                            media.MEDIATYPE = CInt(uc.cmbType.SelectedValue.ToString)
                            media.PUBLISHERID = uc.cmbPublisher.SelectedValue.ToString
                            media.LANGCODE = uc.cmbLanguage.SelectedValue.ToString
                            media.PRIOID = CInt(uc.cmbPriority.SelectedValue.ToString)
                            media.QUANTITY = CInt(Replace(Replace(uc.txtQuantity.Text, ",", ""), ".", ""))
                            media.REASON = uc.txtReason.Text
                            media.SYSTEMREQUIRE = uc.txtSystem.Text
                            ' The media location comes from the dialog's location combo, which
                            ' Load_location preselects to the officer's location.
                            media.LOCATIONID = CInt(cmbLocation.SelectedValue.ToString)
                            media.MATTYPEID = CInt(cmbMatType.SelectedValue.ToString)
                            media.CRTYPEID = acqType
                            media.OFFICERID = Member.Users.UserID
                            If memberid = "" Then
                                media.PATRONID = objClass.GetMemberidByOfficerid(Member.Users.UserID)
                            Else
                                media.PATRONID = memberid
                            End If
                            media.CREATEDATE = serDate
                            media.CREATETIME = serTime
                            media.PROCESSID = processStatus
                            If GlobalVar.isParallelSite Then
                                media.ORIGIN = Library.LibConfig.OrgCode
                            Else
                                media.ORIGIN = "CR"
                            End If
                        End If
                    Next
                    If media.VDID = "0" Then
                        MessageBox.Show(getMessage("โปรดระบุแหล่งอภินันทนาการ"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Exit Sub
                    End If
                    ' The title and quantity checks stop the save in the same way as for books.
                    If media.TITLE.Length = 0 Then
                        MessageBox.Show(getMessage("โปรดระบุชื่อเรื่อง"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Exit Sub
                    End If
                    If media.QUANTITY = 0 Then
                        MessageBox.Show(getMessage("โปรดระบุจำนวนที่ต้องการ"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Exit Sub
                    End If
                    If media.ISBN.Length > 0 Then
                        media.ISBN = Replace(media.ISBN, " ", "")
                        If ISBN_ISSN.Verify(media.ISBN) = False Then
                            If MessageBox.Show(getMessage("ระบุ ISBN : {0} ไม่ถูกต้อง  vbCrLf  ต้องการทำงานต่อหรือไม่", media.ISBN), "", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.Yes Then
                            Else
                                Exit Sub
                            End If
                        End If
                    End If

                    Dim okChk As Boolean = False
                    If MessageBox.Show(getMessage("ต้องการตรวจสอบซ้ำและบันทึกหรือไม่"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
                        Me.Cursor = Cursors.WaitCursor
                        Dim MsgText As String = ""


                        Dim REPEATFLAG As Boolean
                        Dim BIBID2 As String = ""
                        Dim Note2 As String = ""
                        ' The repeat check takes the same two paths as in the book branch,
                        ' matching on the cleaned title and author plus ISBN, year and edition.
                        If GlobalVar.isParallelSite Then
                            MsgText = GlobalVar.walaiDORLAVEX.CheckMessageRepeat(objClass.ReTextToInsert(media.TITLE), objClass.ReTextToInsert(media.AUTHOR), media.ISBN, media.YEAR, media.EDITION, REPEATFLAG, BIBID2, Note2)
                            media.REPEATNOTE = Note2
                            media.BIBID = BIBID2
                            media.RACQBIBID = objSuggestion._ACQBIBID
                            If objSuggestion._isRepeat = True Then
                                media.REPEATFLAG = 1
                            Else
                                media.REPEATFLAG = 0
                            End If
                        Else
                            MsgText = objSuggestion.CheckRepeat(objClass.ReTextToInsert(media.TITLE), objClass.ReTextToInsert(media.AUTHOR), media.ISBN, media.YEAR, media.EDITION, "")
                            media.REPEATNOTE = objSuggestion._RepeatNote
                            media.BIBID = objSuggestion._BIBID
                            media.RACQBIBID = objSuggestion._ACQBIBID
                            If objSuggestion._isRepeat = True Then
                                media.REPEATFLAG = 1
                            Else
                                media.REPEATFLAG = 0
                            End If
                        End If

                        ' The policy outcome sets okChk exactly as in the book branch.
                        If objSuggestion._isRepeat = True Then
                            Dim dt As DataTable = New DataTable
                            dt = objPolicy.MaxRepeat
                            If dt.Rows(0).Item("buyflag").ToString = "0" Then
                                MsgText &= vbCrLf & getMessage("ห้องสมุดมีนโยบายไม่อนุญาตให้มีการจัดซื้อทรัพยากรซ้ำ")
                                okChk = False
                            Else
                                Dim maxRepeatAmount As Integer = CInt(dt.Rows(0).Item("MAXAMOUNT").ToString)
                                If media.QUANTITY > maxRepeatAmount Then
                                    MsgText &= vbCrLf & getMessage("ห้องสมุดมีนโยบายอนุญาตให้มีการจัดซื้อทรัพยากรซ้ำ ไม่เกิน {0} เล่ม(Copy)", dt.Rows(0).Item("MAXAMOUNT").ToString)
                                    okChk = False
                                Else
                                    okChk = True
                                End If
                            End If
                        Else
                            okChk = True
                        End If
                        Me.Cursor = Cursors.Default
                        Dim msg As New DlgMsgDuplicate(MsgText, objSuggestion._isRepeat, media.TITLE, True)
                        If msg.ShowDialog = DialogResult.OK Then
                            If okChk = True Then
                                Me.Cursor = Cursors.WaitCursor
                                ' Insert_Media writes MEDIATYPE and SYSTEMREQUIRE on top of the
                                ' columns that a book insert writes.
                                If Insert_Media(media) Then
                                    Me.Cursor = Cursors.Default
                                    MessageBox.Show(getMessage("บันทึกข้อมูลเรียบร้อยแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
                                    Me.DialogResult = Windows.Forms.DialogResult.OK
                                End If
                            End If
                        End If

                    End If
                    Me.Cursor = Cursors.Default
                ' Maps use UcCMPMap but build a Media record and save through Insert_Media, so
                ' they carry MEDIATYPE and SYSTEMREQUIRE like other media.
                Case 4 'แผนที่

                    Dim media As New AcqResourceType.Media

                    For Each Item As Control In pnlDetail.Controls
                        If TypeOf Item Is UserControl Then
                            Dim uc As UcCMPMap

                            uc = DirectCast(Item, UcCMPMap)

                            media.TITLE = uc.txtBookTitle.Text
                            media.AUTHOR = uc.txtAuthor.Text
                            media.ISBN = uc.txtISBN.Text
                            media.EDITION = uc.txtEdition.Text
                            media.UNIT = uc.txtUnit.Text
                            media.YEAR = uc.txtYear.Text
                            media.MEDIATYPE = CInt(uc.cmbType.SelectedValue.ToString)
                            media.PUBLISHERID = uc.cmbPublisher.SelectedValue.ToString
                            media.LANGCODE = uc.cmbLanguage.SelectedValue.ToString
                            media.PRIOID = CInt(uc.cmbPriority.SelectedValue.ToString)
                            media.QUANTITY = CInt(Replace(Replace(uc.txtQuantity.Text, ",", ""), ".", ""))
                            media.REASON = uc.txtReason.Text
                            media.SYSTEMREQUIRE = uc.txtSystem.Text
                            media.LOCATIONID = CInt(cmbLocation.SelectedValue.ToString)
                            media.MATTYPEID = CInt(cmbMatType.SelectedValue.ToString)
                            media.CRTYPEID = acqType
                            media.OFFICERID = Member.Users.UserID
                            If memberid = "" Then
                                media.PATRONID = objClass.GetMemberidByOfficerid(Member.Users.UserID)
                            Else
                                media.PATRONID = memberid
                            End If
                            media.CREATEDATE = serDate
                            media.CREATETIME = serTime
                            media.PROCESSID = processStatus
                            If GlobalVar.isParallelSite Then
                                media.ORIGIN = Library.LibConfig.OrgCode
                            Else
                                media.ORIGIN = "CR"
                            End If
                        End If
                    Next
                    If media.VDID = "0" Then
                        MessageBox.Show(getMessage("โปรดระบุแหล่งอภินันทนาการ"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Exit Sub
                    End If
                    If media.TITLE.Length = 0 Then
                        ' Apart from this empty-title message, the checks match the media branch.
                        MessageBox.Show(getMessage("โปรดระบุชื่อแผนที่"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Exit Sub
                    End If
                    If media.QUANTITY = 0 Then
                        MessageBox.Show(getMessage("โปรดระบุจำนวนที่ต้องการ"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Exit Sub
                    End If
                    If media.ISBN.Length > 0 Then
                        media.ISBN = Replace(media.ISBN, " ", "")
                        If ISBN_ISSN.Verify(media.ISBN) = False Then
                            If MessageBox.Show(getMessage("ระบุ ISBN : {0} ไม่ถูกต้อง  vbCrLf  ต้องการทำงานต่อหรือไม่", media.ISBN), "", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.Yes Then
                            Else
                                Exit Sub
                            End If
                        End If
                    End If

                    Dim okChk As Boolean = False
                    If MessageBox.Show(getMessage("ต้องการตรวจสอบซ้ำและบันทึกหรือไม่"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
                        Me.Cursor = Cursors.WaitCursor
                        Dim MsgText As String = ""


                        Dim REPEATFLAG As Boolean
                        Dim BIBID2 As String = ""
                        Dim Note2 As String = ""
                        ' The repeat check and the policy test are the same as for other media.
                        If GlobalVar.isParallelSite Then
                            MsgText = GlobalVar.walaiDORLAVEX.CheckMessageRepeat(objClass.ReTextToInsert(media.TITLE), objClass.ReTextToInsert(media.AUTHOR), media.ISBN, media.YEAR, media.EDITION, REPEATFLAG, BIBID2, Note2)
                            media.REPEATNOTE = Note2
                            media.BIBID = BIBID2
                            media.RACQBIBID = objSuggestion._ACQBIBID
                            If objSuggestion._isRepeat = True Then
                                media.REPEATFLAG = 1
                            Else
                                media.REPEATFLAG = 0
                            End If
                        Else
                            MsgText = objSuggestion.CheckRepeat(objClass.ReTextToInsert(media.TITLE), objClass.ReTextToInsert(media.AUTHOR), media.ISBN, media.YEAR, media.EDITION, "")
                            media.REPEATNOTE = objSuggestion._RepeatNote
                            media.BIBID = objSuggestion._BIBID
                            media.RACQBIBID = objSuggestion._ACQBIBID
                            If objSuggestion._isRepeat = True Then
                                media.REPEATFLAG = 1
                            Else
                                media.REPEATFLAG = 0
                            End If
                        End If

                        If objSuggestion._isRepeat = True Then
                            Dim dt As DataTable = New DataTable
                            dt = objPolicy.MaxRepeat
                            If dt.Rows(0).Item("buyflag").ToString = "0" Then
                                MsgText &= vbCrLf & getMessage("ห้องสมุดมีนโยบายไม่อนุญาตให้มีการจัดซื้อทรัพยากรซ้ำ")
                                okChk = False
                            Else
                                Dim maxRepeatAmount As Integer = CInt(dt.Rows(0).Item("MAXAMOUNT").ToString)
                                If media.QUANTITY > maxRepeatAmount Then
                                    MsgText &= vbCrLf & getMessage("ห้องสมุดมีนโยบายอนุญาตให้มีการจัดซื้อทรัพยากรซ้ำ ไม่เกิน {0} เล่ม(Copy)", dt.Rows(0).Item("MAXAMOUNT").ToString)
                                    okChk = False
                                Else
                                    okChk = True
                                End If
                            End If
                        Else
                            okChk = True
                        End If
                        Me.Cursor = Cursors.Default
                        Dim msg As New DlgMsgDuplicate(MsgText, objSuggestion._isRepeat, media.TITLE, True)
                        If msg.ShowDialog = DialogResult.OK Then
                            If okChk = True Then
                                Me.Cursor = Cursors.WaitCursor
                                ' A successful insert sets DialogResult OK just as in the other
                                ' branches.
                                If Insert_Media(media) Then
                                    Me.Cursor = Cursors.Default
                                    MessageBox.Show(getMessage("บันทึกข้อมูลเรียบร้อยแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
                                    Me.DialogResult = Windows.Forms.DialogResult.OK
                                End If
                            End If
                        End If

                    End If
                    Me.Cursor = Cursors.Default

            End Select
        Catch ex As Exception
            ' Step 6 marks any failure in the save handler that the insert functions did not catch
            ' themselves.
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 6, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
        ' Runs after a normal finish and after the catch, which clears any wait cursor left by the
        ' branches.
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Loads the patron module from Patron\Patron.exe beside the application and creates its
    ''' FrmPTSearch type through the ItfPatronSearch interface. It opens that form with search type
    ''' 2. On OK, the chosen member becomes memberid, and that member's e-mail and name replace the
    ''' approver fields. Exceptions from loading or creating the type are not caught here.
    ''' </summary>
    Private Sub btnSelectUser_Click(sender As Object, e As EventArgs) Handles btnSelectUser.Click
        If System.IO.File.Exists(My.Application.Info.DirectoryPath & "\Patron\Patron.exe") = True Then

            Dim ass As Reflection.Assembly = Reflection.Assembly.LoadFrom(My.Application.Info.DirectoryPath & "\Patron\Patron.exe")
            ' If the type is missing, t is Nothing and IsAssignableFrom returns False, so nothing
            ' happens and no message appears.
            Dim t As Type = ass.GetType(ass.GetName.Name & ".FrmPTSearch")
            Dim result As Boolean = GetType(ItfPatronSearch).IsAssignableFrom(t)
            If result = True Then

                Dim patronSearch As ItfPatronSearch = Activator.CreateInstance(t)
                Dim frm As Form = patronSearch.getForm
                ' sSearchType is set on the instance after getForm and before the form is shown.
                patronSearch.sSearchType = 2
                If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                    memberid = patronSearch.sMemberID
                    txtEmail.Text = objClass.GetUserEmailbyMemberid(memberid)
                    txtApprover.Text = objClass.GetUserNameByMemberid(memberid)
                End If
            End If
        Else
            ' Shown only when the executable file is absent.
            MessageBox.Show("The system does not support the Patron module.", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub

    ''' <summary>
    ''' Returns Retry rather than OK, so a caller can tell this button apart from a completed save.
    ''' </summary>
    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Retry
        Me.Close()
    End Sub

    ''' <summary>
    ''' Forgets the chosen patron so the next save falls back to the officer's member id; the e-mail
    ''' box keeps its old text.
    ''' </summary>
    Private Sub btnClear_Click(sender As Object, e As EventArgs)
        txtApprover.Clear()
        memberid = ""
    End Sub

    ''' <summary>
    ''' Replaces the detail control to match the newly committed material type: 1 book, 2 serial, 4
    ''' map, and 3, 5, 6 and 7 media. Each kind's field is disposed and recreated, so entered values
    ''' are lost on every switch, even when returning to a kind used before. Values outside these
    ''' cases leave the current control in place. Any exception while building a control is
    ''' swallowed.
    ''' </summary>
    Private Sub cmbMatType_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles cmbMatType.SelectionChangeCommitted
        Select Case CInt(cmbMatType.SelectedValue.ToString)
            Case 1 'หนังสือ
                Try
                    ' Clearing first removes whichever control is showing, of any kind, before the
                    ' new one is added.
                    pnlDetail.Controls.Clear()

                    'Load Book id

                    If objBook IsNot Nothing Then
                        Me.pnlDetail.Controls.Clear()
                        ' The old book control is disposed before the field is pointed at a new
                        ' one.
                        objBook.Dispose()
                    End If

                    objBook = New UcCMPBook("new")

                    Me.pnlDetail.Size = objBook.Size
                    Me.pnlDetail.Controls.Add(objBook)
                    objBook.Dock = DockStyle.Fill

                Catch ex As Exception

                End Try

            Case 2
                Try
                    pnlDetail.Controls.Clear()

                    If objSerial IsNot Nothing Then
                        Me.pnlDetail.Controls.Clear()
                        objSerial.Dispose()
                    End If

                    ' The serial control is created the same way; its fields are what the serial
                    ' branch of the save handler reads.
                    objSerial = New UcCMPSerial("new")

                    Me.pnlDetail.Size = objSerial.Size
                    Me.pnlDetail.Controls.Add(objSerial)
                    objSerial.Dock = DockStyle.Fill

                Catch ex As Exception

                End Try
            Case 4
                Try
                    pnlDetail.Controls.Clear()

                    If objMap IsNot Nothing Then
                        Me.pnlDetail.Controls.Clear()
                        objMap.Dispose()
                    End If

                    ' The map control gets its own slot even though its data is saved as a Media
                    ' record.
                    objMap = New UcCMPMap("new")

                    Me.pnlDetail.Size = objMap.Size
                    Me.pnlDetail.Controls.Add(objMap)
                    objMap.Dock = DockStyle.Fill

                Catch ex As Exception

                End Try
            Case 3, 5, 6, 7

                Try
                    pnlDetail.Controls.Clear()

                    If objMedia IsNot Nothing Then
                        Me.pnlDetail.Controls.Clear()
                        objMedia.Dispose()
                    End If

                    ' Types 3, 5, 6 and 7 share one UcCMPMedia control, matching their shared save
                    ' branch.
                    objMedia = New UcCMPMedia("new")

                    Me.pnlDetail.Size = objMedia.Size
                    Me.pnlDetail.Controls.Add(objMedia)
                    objMedia.Dock = DockStyle.Fill

                Catch ex As Exception

                End Try

        End Select
    End Sub
End Class
