' Builds a thanks letter to a donating vendor, lists that vendor's donated suggestion rows in a
' grid, and on save records the checked rows and the letter in the database. Both constructors
' fill the vendor fields, generate the thanks id in _THKID and load the language template into the
' text boxes. The id is then reused for the document number, the header insert, the item link rows
' and the print-flag update. Load_Doc must fill DocDT before Load_ThanksTemplate reads it. On
' save, btnSave_Click builds strCMPLIST from the checked rows, Insert_AcqItem turns those
' suggestions into acquisition bib and item rows, and Insert_THKDoc writes the letter and marks
' the suggestions done.
Imports BelsaVik.Dates.DateTime
Imports BelsaVik.Member
Imports BelsaVik
Imports System.Text.RegularExpressions
Imports BelsaVik.Library
Imports BelsaVik.Database
Imports Oracle.ManagedDataAccess.Client

''' <summary>
''' Dialog used through the acquisition interface; a caller reads DialogResult, which is OK after a
''' successful save and Retry after cancel.
''' </summary>
Public Class FrmCreateThanksDoc
    Implements BelsaVik.ItfAcquisition
    ''' <summary>
    ''' Second part of every error code shown by this form, formatted as "06.formID.step.1", where
    ''' step is 1 to 7 by method.
    ''' </summary>
    Dim formID As Integer = GlobalVar._FrmCreateThanksDoc
    ''' <summary>
    ''' strSQL is shared scratch text: every query method overwrites it before use, so no value
    ''' carries over between methods.
    ''' </summary>
    Dim strSQL As String = "", objResource As New Resource, objsuggestion As New AcqSuggestionClass
    Dim objItem As New AcqMgnItem, objClass As New AcqClass, objCompliment As New Compliment
    Dim objDoc As New AcqDocumentClass
    Private _parentPanel As Panel
    Dim itemList As New ArrayList, itemStr As String = "", ItemDt As New DataTable
    Private _VDID As String = ""
    Dim List As New ArrayList
    Dim SGIDList As String = ""
    ''' <summary>
    ''' Result of the suggestion query in Load_ACQITEM; the grid is filled from it.
    ''' </summary>
    Dim ResourceDT As New DataTable
    ''' <summary>
    ''' Holds the suggestion ids for the form: the list passed in by the first constructor, or the
    ''' Colacqbibid values of the grid rows in the second.
    ''' </summary>
    Dim ACQITEMList As New ArrayList
    Dim strItemList As String = ""
    ''' <summary>
    ''' Generated once per form in the constructor; the same value becomes the letter number, the
    ''' LIB_ACQTHKDOC key, the link rows' THKID and the key of the print-flag update.
    ''' </summary>
    Dim _THKID As String = ""
    ''' <summary>
    ''' Rebuilt by Select_CMPList on each save from the rows that are checked and have a non-empty
    ''' id.
    ''' </summary>
    Dim CMPLIST As ArrayList
    ''' <summary>
    ''' Comma-joined form of CMPLIST, such as "12,15", spliced into the IN clause of Insert_AcqItem;
    ''' btnSave_Click must set it first.
    ''' </summary>
    Dim strCMPLIST As String = ""
    ''' <summary>
    ''' Template rows for the current language, filled by Load_Doc and read by Load_ThanksTemplate.
    ''' </summary>
    Dim DocDT As New DataTable

    ''' <summary>
    ''' Hands the form itself to the interface host.
    ''' </summary>
    Public ReadOnly Property getForm() As System.Windows.Forms.Form Implements BelsaVik.ItfAcquisition.getForm
        Get
            Return Me
        End Get
    End Property

    Public WriteOnly Property ParentPanel As System.Windows.Forms.Panel Implements BelsaVik.ItfAcquisition.ParentPanel
        Set(value As System.Windows.Forms.Panel)
            _parentPanel = value
        End Set
    End Property
    ''' <summary>
    ''' Opens the letter for the suggestion ids in strList, a comma-separated list of numeric sgids
    ''' that Load_ACQITEM splices into its query.
    ''' </summary>
    Public Sub New(ByVal strList As String, ByVal list As ArrayList, ByVal vdid As String)
        InitializeComponent()
        _VDID = vdid
        ACQITEMList = list
        strItemList = strList
        Query_Vendor()
        _THKID = objCompliment.GenTHKID()
        ' The prefix follows the language: with _THKID "15" in English the two boxes read "No.
        ' 15"; otherwise the Thai prefix is used. rdbEN is only forced on below, so the culture
        ' test stands in for it here.
        If rdbEN.Checked = True Or LocalSettings.Default.SysCulture.ToString = "en" Then
            txtDocNo.Text = "No. " & _THKID
            txtRefDoc.Text = "No. " & _THKID
        Else
            txtDocNo.Text = "ที่ " & _THKID
            txtRefDoc.Text = "ที่ " & _THKID
        End If
        ' Setting rdbEN can raise rdbEN_CheckedChanged, which loads the template; the calls below
        ' load it whichever button ends up on.
        If LocalSettings.Default.SysCulture.ToString = "en" Then rdbEN.Checked = True
        ' Load_Doc must run before Load_ThanksTemplate, which reads DocDT and the txtRefDoc text
        ' set above.
        Load_Doc()
        Load_ThanksTemplate()
        Load_ACQITEM(strList)
    End Sub
    ''' <summary>
    ''' Opens the letter from rows already prepared by the caller. dDT must have sgid, itemTitle,
    ''' sgisbn and recpqty columns. The generated id is written back through thkid, so the caller
    ''' has it before anything is saved.
    ''' </summary>
    Public Sub New(ByVal dDT As DataTable, ByVal vdid As String, ByVal cmpid As String, ByRef thkid As String)
        InitializeComponent()
        _VDID = vdid
        Query_Vendor()

        _THKID = objCompliment.GenTHKID()
        thkid = _THKID
        If rdbEN.Checked = True Or LocalSettings.Default.SysCulture.ToString = "en" Then
            txtDocNo.Text = "No. " & _THKID
            txtRefDoc.Text = "No. " & _THKID
        Else
            txtDocNo.Text = "ที่ " & _THKID
            txtRefDoc.Text = "ที่ " & _THKID
        End If
        If LocalSettings.Default.SysCulture.ToString = "en" Then rdbEN.Checked = True
        Load_Doc()
        Load_ThanksTemplate()
        ' An empty or missing table leaves the grid empty; saving then writes a letter with no
        ' items.
        If dDT Is Nothing OrElse dDT.Rows.Count = 0 Then
            dgvSuggestion.Rows.Clear()
        Else
            With dDT
                dgvSuggestion.Rows.Clear()
                For intRow = 0 To dDT.Rows.Count - 1

                    ' Grid columns in order: check state (starting checked), row number, sgid in
                    ' Colacqbibid, title, ISBN and quantity in Colquantity; here the quantity
                    ' comes from recpqty.
                    dgvSuggestion.Rows.Add(CStr(True), (intRow + 1).ToString, .Rows(intRow).Item("sgid").ToString, _
                                           .Rows(intRow).Item("itemTitle").ToString, .Rows(intRow).Item("sgisbn").ToString, _
                                           .Rows(intRow).Item("recpqty").ToString)
                Next
            End With
        End If
        ' Rebuilds the id list from the grid, so it holds the sgid of every row just added.
        ACQITEMList = New ArrayList
        Dim dt As New DataTable

        Dim str As String = ""
        For Each svRow As DataGridViewRow In dgvSuggestion.Rows
            ACQITEMList.Add(svRow.Cells("Colacqbibid").Value.ToString)
        Next
    End Sub
    ''' <summary>
    ''' Chooses the template by language, "thanks-EN" when rdbEN is on and "thanks-TH" otherwise. If
    ''' the lookup fails, the error is shown as step 1 and DocDT keeps its previous rows.
    ''' </summary>
    Private Sub Load_Doc()
        Try
            If rdbEN.Checked = True Then
                DocDT = objDoc.GetDocTemplate("thanks-EN", "1")
            Else
                DocDT = objDoc.GetDocTemplate("thanks-TH", "1")
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 1, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    'Load Data
    Private Sub Query_Vendor()
        ' Fills the donor name (VDNAMETH) and contact person (VDCONTECTPERSON) from the vendor
        ' row.
        Dim dt As New DataTable

        Try
            ' _VDID is placed unquoted in the query, so it must be a numeric id.
            strSQL = "select * from lib_acqvendor where vdid=" & _VDID & ""
            Dim db As New DbExecute
            dt = db.GetRows(strSQL)
            If db.GetError = "" Then
                ' Reads the first row only. An unknown vendor returns no rows, so Rows(0) throws
                ' and the Catch shows the step-2 error with both boxes left blank.
                txtDoner.Text = dt.Rows(0).Item("VDNAMETH").ToString
                txtTo.Text = dt.Rows(0).Item("VDCONTECTPERSON").ToString
            Else
                MessageBox.Show(db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 2, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub
    ''' <summary>
    ''' Copies the template into the letter boxes. Each field has its markup converted to text and
    ''' its placeholders filled. Every DocDT row overwrites the boxes, so the last row wins. Any
    ''' text the user typed in these boxes is replaced.
    ''' </summary>
    Private Sub Load_ThanksTemplate()
        Try

            Dim db As New DbExecute
            If db.GetError = "" Then
                ' A non-zero count converts to True; with no template rows the boxes keep their
                ' current text.
                If DocDT.Rows.Count Then
                    For Row = 0 To DocDT.Rows.Count - 1
                        ' In subject, footer, signer and position, any tag such as "<br>" becomes
                        ' a line break.
                        txtSubject.Text = Regex.Replace(DocDT.Rows(Row).Item("SUBJECT").ToString, "<[^>]*>", vbNewLine)
                        ' The body is handled in three steps. "[No]" is replaced literally by
                        ' txtRefDoc, then "<br>" becomes a newline and "<tab>" a tab. With
                        ' txtRefDoc "No. 15", the template "Ref [No]<br>Dear" becomes "Ref No.
                        ' 15", a line break and "Dear".
                        txtBody.Text = Regex.Replace(Regex.Replace(Replace(DocDT.Rows(Row).Item("BODY").ToString, "[No]", txtRefDoc.Text), "<br>", vbNewLine), "<tab>", vbTab)
                        txtFooter.Text = Regex.Replace(DocDT.Rows(Row).Item("FOOTER").ToString, "<[^>]*>", vbNewLine)
                        ' "[OFFICER]" becomes the logged-in user's name and "[LOCATION]" below
                        ' becomes the configured location's name.
                        txtPatron.Text = Replace(Regex.Replace(DocDT.Rows(Row).Item("PATRON").ToString, "<[^>]*>", vbNewLine), "[OFFICER]", objClass.GetUserNameByOfficerid(Member.Users.UserID))
                        txtPosition.Text = Replace(Regex.Replace(DocDT.Rows(Row).Item("POSITION").ToString, "<[^>]*>", vbNewLine), "[LOCATION]", objClass.GetLocationName(LibConfig.LocationID))

                    Next
                End If
            Else
                MessageBox.Show(db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 3, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub
    ''' <summary>
    ''' Loads the listed suggestions into the grid, with quantity taken from sgquantity. Only rows
    ''' with sgtype 2 and SGSTATUS 1 are kept; Insert_THKDoc later sets SGSTATUS to 2, so saved rows
    ''' no longer appear here. The joins are inner joins, so a row also needs a matching vendor,
    ''' suggesting member and user record.
    ''' </summary>
    Private Sub Load_ACQITEM(ByVal list As String)

        Dim db As New DbExecute
        '' load suggest item
        Try
            strSQL = "SELECT a.*,"
            strSQL &= " a.SGTITLE || ' / ' || a.SGAUTHOR AS itemtitle,"
            strSQL &= " NVL(b.VDNAMETH,b.VDNAMEENG) AS VDNAME,"
            strSQL &= " p.FNAMETHAI || ' ' || p.LNAMETHAI AS USERSUGGEST,"
            strSQL &= " (SELECT PRIONAME FROM lib_acqprio WHERE prioid = a.prioid) AS PRIONAME,"
            strSQL &= " (SELECT WEIGHT FROM lib_acqprio WHERE prioid = a.prioid) AS WEIGHT"
            strSQL &= " FROM LIB_ACQCMPRESOURCE a,"
            strSQL &= " LIB_ACQVENDOR b,"
            strSQL &= " LIB_PTMEMBER p,lib_ptuser u"

            strSQL &= " WHERE a.VDID = b.VDID"
            strSQL &= " and a.sgtype=2"
            strSQL &= " AND a.SGSTATUS      = 1"
            ' list must be a non-empty comma-separated set of numeric ids; an empty string would
            ' leave "in ()", which is not valid SQL.
            strSQL &= " and a.sgid in (" & list & ")"
            strSQL &= " AND a.SUGGESTUSERID =p.MEMBERID and u.memberid=p.memberid"

            ' Sorted by priority weight ascending, then by title descending within the same
            ' weight.
            strSQL &= " ORDER BY weight, a.sgtitle DESC"

            ResourceDT = db.GetRows(strSQL)
            If db.GetError = "" Then
                If ResourceDT Is Nothing OrElse ResourceDT.Rows.Count = 0 Then
                    dgvSuggestion.Rows.Clear()

                Else
                    dgvSuggestion.Rows.Clear()
                    With ResourceDT
                        For intRow = 0 To ResourceDT.Rows.Count - 1

                            dgvSuggestion.Rows.Add(CStr(True), (intRow + 1).ToString, .Rows(intRow).Item("sgid").ToString, _
                                                   .Rows(intRow).Item("itemTitle").ToString, .Rows(intRow).Item("sgisbn").ToString, _
                                                   .Rows(intRow).Item("sgquantity").ToString)
                        Next
                    End With
                End If
            Else
                MessageBox.Show(db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 4, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    'Insert Data
    Private Function Insert_AcqItem() As Boolean
        ' Turns each suggestion in strCMPLIST into acquisition records inside one transaction.
        ' Each suggestion gets one LIB_ACQBIB row, reused when CheckRepeat finds one, plus
        ' SGQUANTITY LIB_ACQITEM rows. Returns True after commit and False after rollback; when
        ' the connection cannot be opened, no Return runs and the default False comes back.
        Dim isview As Boolean = False
        ' Server timestamps in the formats addItem is given; tmpDate splits the "yyyyMMdd
        ' hh24miss" value at the space into its date and time parts.
        Dim tmpDateTime As String = GetServerDateTime("yyyyMMddhh24miss.ff1", False)
        Dim tmpTransID As String = GetServerDateTime("yyMMdd", False)
        Dim tmpDate() As String = GetServerDateTime("yyyyMMdd hh24miss", True).Split(" "c)
        Dim ACQBIBID As String = "", bibid As String = "", MATTYPEID As String = "", BIBITEMID As String = ""
        ' Items are inserted with PROCESSID 2 and moved to 801 once addItem succeeds. ITEMPRICE,
        ' DISCOUNT and therefore NETPRICE are never filled, so the price columns are always
        ' written as 0.
        Dim PROCESSID As Integer = 2, ACQITEMID As String = "", ITEMPRICE As String = "", NETPRICE As String = ""
        Dim DISCOUNT As String = "", PATRONID As String = "", REASON As String = ""
        Dim TITLE As String = "", AUTHOR As String = "", ISBN As String = ""
        Dim YEAR As String = "", EDITION As String = "", PUBLISHERID As String = "", CODEOFLANG As String = ""
        Dim CATALOGTYPE As String = "THK"
        Dim sugid As String = "", PRIOID As String = ""

        Dim NEWBIBFLAG As Integer = 0, REPEATFLAG As Integer = 0
        Dim UNIT As String = ""
        Dim LOCATIONID As String = LibConfig.LocationID
        Dim COPYNO As Integer = 0
        Dim USERID As String = Users.UserID
        Dim ITEMTYPEPROID As Integer = 8
        Dim strControlTransDate As String = GetServerDateTime("yyyyMMdd", True)
        Dim strControlTransTime As String = objClass.GetServerTime
        Dim cpyno As Integer = 0
        Dim SGREPEATFLAG As String = ""
        Dim REPEATNOTE As String = ""
        Dim bibList As New ArrayList

        Dim db As New DbExecute
        Dim cn As New OracleConnection
        Dim cmd As OracleCommand
        Dim reader As OracleDataReader
        If db.OpenConn Then
            cmd = db.Conn.CreateCommand
            ' Every statement below runs on cmd, and cmd carries this transaction. cmd is also
            ' handed to addItem, so its work runs on the same command.
            Dim Atrans As OracleTransaction = db.Conn.BeginTransaction
            cmd.Transaction = Atrans

            Try
                Dim dt As New DataTable

                ' Reads the chosen suggestions by id regardless of status, through an adapter on
                ' the same open connection.
                strSQL = "select * from lib_acqcmpresource where sgid in (" & strCMPLIST & ")"
                Dim da As New OracleDataAdapter(strSQL, db.Conn)
                da.Fill(dt)
                If dt.Rows.Count > 0 Then
                    For Row As Integer = 0 To dt.Rows.Count - 1
                        sugid = dt.Rows(Row).Item("sgid").ToString
                        ' SGQUANTITY is converted to an Integer here; an empty or non-numeric
                        ' value throws, and the whole transaction rolls back.
                        copyno = dt.Rows(Row).Item("SGQUANTITY").ToString
                        MATTYPEID = dt.Rows(Row).Item("MATTYPEID").ToString
                        TITLE = dt.Rows(Row).Item("SGTITLE").ToString
                        AUTHOR = dt.Rows(Row).Item("SGAUTHOR").ToString
                        ISBN = dt.Rows(Row).Item("SGISBN").ToString
                        YEAR = dt.Rows(Row).Item("SGYEAR").ToString
                        EDITION = dt.Rows(Row).Item("SGEDITION").ToString

                        '----- Add CheckRepeat 
                        objsuggestion.CheckRepeat(objClass.ReTextToInsert(TITLE), objClass.ReTextToInsert(AUTHOR), objClass.ReTextToInsert(ISBN), YEAR, objClass.ReTextToInsert(EDITION), "")
                        bibid = objsuggestion._BIBID
                        ACQBIBID = objsuggestion._ACQBIBID

                        PUBLISHERID = dt.Rows(Row).Item("SGPUBLISHER").ToString
                        CODEOFLANG = dt.Rows(Row).Item("LANGCODE").ToString
                        ' A suggestion without a language code is recorded as "tha".
                        If CODEOFLANG = "" Then
                            CODEOFLANG = "tha"
                        End If
                        REASON = ""
                        PRIOID = dt.Rows(Row).Item("PRIOID").ToString
                        PATRONID = dt.Rows(Row).Item("SUGGESTUSERID").ToString 'SuggestUserID
                        ACQITEMID = dt.Rows(Row).Item("SGID").ToString

                        UNIT = dt.Rows(Row).Item("UNIT").ToString
                        SGREPEATFLAG = dt.Rows(Row).Item("SGREPEATFLAG").ToString
                        REPEATNOTE = dt.Rows(Row).Item("SGREPEATNOTE").ToString
                        REASON = dt.Rows(Row).Item("SGREASON").ToString
                        NETPRICE = ITEMPRICE

                        ' A new acquisition bib is inserted only when CheckRepeat returned no
                        ' ACQBIBID. NEWBIBFLAG is 1 when a catalogue bibid was matched, and
                        ' REPEATFLAG follows _isRepeat.
                        If ACQBIBID = "" Then
                            strSQL = "INSERT INTO LIB_ACQBIB(ACQBIBID,TITLE,AUTHOR,ISBN,Year,EDITION,MATTYPEID,PUBLISHERID,BIBID"
                            strSQL &= ",NEWBIBFLAG,LANGCODE,PRIOID,REASON,PATRONID"
                            strSQL &= ",REPEATFLAG,REPEATNOTE)"
                            strSQL &= " VALUES("
                            strSQL &= " lib_acqbib_seq.nextval"
                            strSQL &= ",:bibtitle"
                            strSQL &= ",:bibauthor"
                            strSQL &= ",:bibisbn"
                            strSQL &= ",:bibyear"
                            strSQL &= ",:bibedition"
                            strSQL &= ",:mattypeid"
                            strSQL &= ",:publisherid"
                            strSQL &= ",:bibid"
                            If bibid <> "" Then
                                strSQL &= ",1"
                            Else
                                strSQL &= ",0"
                            End If
                            strSQL &= ",:langcode"
                            strSQL &= ",:prioid"
                            strSQL &= ",:reason"
                            strSQL &= ",:patronid"

                            If objsuggestion._isRepeat = True Then
                                strSQL &= ",1"
                            Else
                                strSQL &= ",0"
                            End If
                            strSQL &= ",:repeatnote"

                            strSQL &= ") returning acqbibid into :tempid"
                            cmd.Parameters.Clear()
                            cmd.Parameters.Add(":bibtitle", OracleDbType.Varchar2).Value = TITLE
                            cmd.Parameters.Add(":bibauthor", OracleDbType.Varchar2).Value = AUTHOR
                            cmd.Parameters.Add(":bibisbn", OracleDbType.Varchar2).Value = ISBN
                            cmd.Parameters.Add(":bibyear", OracleDbType.Varchar2).Value = YEAR
                            cmd.Parameters.Add(":bibedition", OracleDbType.Varchar2).Value = EDITION
                            ' CDec throws on an empty MATTYPEID, PUBLISHERID, PRIOID or PATRONID,
                            ' so each of these must be numeric in every chosen row or the save
                            ' rolls back.
                            cmd.Parameters.Add(":mattypeid", OracleDbType.Decimal).Value = CDec(MATTYPEID)
                            cmd.Parameters.Add(":publisherid", OracleDbType.Decimal).Value = CDec(PUBLISHERID)
                            cmd.Parameters.Add(":bibid", OracleDbType.Varchar2).Value = bibid
                            cmd.Parameters.Add(":langcode", OracleDbType.Varchar2).Value = CODEOFLANG
                            cmd.Parameters.Add(":prioid", OracleDbType.Decimal).Value = CDec(PRIOID)
                            cmd.Parameters.Add(":reason", OracleDbType.Varchar2).Value = REASON
                            cmd.Parameters.Add(":patronid", OracleDbType.Decimal).Value = CDec(PATRONID)
                            cmd.Parameters.Add(":repeatnote", OracleDbType.Varchar2).Value = objsuggestion._RepeatNote
                            ' The RETURNING clause hands back the sequence value through this
                            ' ReturnValue parameter, and the next lines read it as the new
                            ' ACQBIBID.
                            cmd.Parameters.Add(":tempid", OracleDbType.Int32).Direction = ParameterDirection.ReturnValue
                            cmd.CommandText = strSQL
                            cmd.ExecuteNonQuery()
                            ACQBIBID = cmd.Parameters(":tempid").Value.ToString
                        Else
                            ACQBIBID = ACQBIBID
                        End If

                        ' One item per copy: SGQUANTITY 3 runs ii from 0 to 2, giving three
                        ' LIB_ACQITEM rows, each with its own history row and addItem call. A
                        ' quantity of 0 creates the bib but no items.
                        For ii = 0 To copyno - 1

                            strSQL = "INSERT INTO LIB_ACQITEM(ACQITEMID,ACQBIBID,PRICE,NETPRICE,DISCOUNT,LOCATIONID,PROCESSID,ACQTYPEID,PATRONID"
                            ' The UNIT column, its placeholder and its parameter are each added
                            ' only for a non-empty UNIT; all three tests must stay in step or the
                            ' column and value counts differ.
                            If Not UNIT = "" Then
                                strSQL &= ",UNIT"
                            End If
                            strSQL &= ",ORIGIN"
                            strSQL &= ")"
                            strSQL &= " VALUES("
                            strSQL &= "lib_acqitem_seq.nextval"
                            strSQL &= ",:acqbibid"
                            If ITEMPRICE <> "" Then
                                strSQL &= "," & ITEMPRICE & ""
                            Else
                                strSQL &= ",0"
                            End If
                            If NETPRICE <> "" Then
                                strSQL &= "," & NETPRICE & ""
                            Else
                                strSQL &= ",0"
                            End If
                            If DISCOUNT <> "" Then
                                strSQL &= "," & DISCOUNT & ""
                            Else
                                strSQL &= ",0"
                            End If
                            strSQL &= "," & LOCATIONID & ""
                            ' PROCESSID is followed by ACQTYPEID 0; ORIGIN below is set to "THK".
                            strSQL &= "," & PROCESSID & ",0"
                            strSQL &= " ,:patronid"


                            If Not UNIT = "" Then
                                strSQL &= ",:unit"

                            End If
                            strSQL &= ",'" & CATALOGTYPE & "'"
                            strSQL &= ") returning acqitemid into :tempid2"
                            cmd.Parameters.Clear()
                            cmd.Parameters.Add(":acqbibid", OracleDbType.Decimal).Value = CDec(ACQBIBID)
                            cmd.Parameters.Add(":patronid", OracleDbType.Decimal).Value = CDec(PATRONID)
                            If Not UNIT = "" Then
                                cmd.Parameters.Add(":unit", OracleDbType.Varchar2).Value = UNIT
                            End If
                            cmd.Parameters.Add(":tempid2", OracleDbType.Int32).Direction = ParameterDirection.ReturnValue
                            cmd.CommandText = strSQL
                            cmd.ExecuteNonQuery()
                            ACQITEMID = cmd.Parameters(":tempid2").Value.ToString

                            ' Insert_ResourceHistory returns SQL text, which is run on the same
                            ' command so that it joins the transaction.
                            strSQL = objResource.Insert_ResourceHistory(ACQITEMID, ITEMTYPEPROID, sugid)
                            cmd.CommandText = strSQL
                            cmd.ExecuteNonQuery()

                            '' ประมลผล Auto กำหนด BIBITEMID
                            Dim itemid As String = "", itembarcode As String = ""
                            ' When addItem succeeds, the item row gets the itemid value,
                            ' ITEMSTATUS 200 and PROCESSID 801. The bib row then has its bibid,
                            ' repeat flag and repeat note rewritten from the CheckRepeat results.
                            If objItem.addItem(ACQITEMID, bibid, itemid, itembarcode, cmd, isview, tmpDateTime, tmpTransID, tmpDate(0), tmpDate(1), CODEOFLANG, "") = True Then
                                strSQL = "update lib_acqitem set itemid=:itemid"
                                strSQL &= " ,ITEMSTATUS=200"
                                strSQL &= " ,PROCESSID=801"
                                strSQL &= " where acqitemid=:acqitemid"

                                cmd.Parameters.Clear()
                                cmd.Parameters.Add(":itemid", OracleDbType.Varchar2).Value = itemid
                                cmd.Parameters.Add(":acqitemid", OracleDbType.Decimal).Value = CDec(ACQITEMID)
                                cmd.CommandText = strSQL
                                cmd.ExecuteNonQuery()

                                'update ลง Bib ด้วย
                                strSQL = "update lib_acqbib set bibid=:bibid"
                                If objsuggestion._isRepeat = True Then
                                    strSQL &= " ,REPEATFLAG= 1"

                                Else
                                    strSQL &= ",REPEATFLAG=0"
                                End If
                                strSQL &= " ,REPEATNOTE=:repeatnote"

                                strSQL &= " where acqbibid=:acqbibid"
                                cmd.Parameters.Clear()
                                cmd.Parameters.Add(":bibid", OracleDbType.Varchar2).Value = bibid
                                cmd.Parameters.Add(":repeatnote", OracleDbType.Varchar2).Value = objsuggestion._RepeatNote
                                cmd.Parameters.Add(":acqbibid", OracleDbType.Decimal).Value = CDec(ACQBIBID)
                                cmd.CommandText = strSQL
                                cmd.ExecuteNonQuery()
                                cmd.Parameters.Clear()
                            End If
                        Next
                        ' Collects each distinct bibid once, so a bib shared by several copies or
                        ' suggestions is indexed only once.
                        If Not bibList.Contains(bibid) Then bibList.Add(bibid)

                    Next
                End If
                ' Indexing with Add_Index runs only after the commit.
                Atrans.Commit()

                db.CloseConn(cn)

                For Each idxBib As String In bibList
                    objItem.Add_Index(idxBib)
                Next
                Return True

            Catch ex As Exception
                Atrans.Rollback()
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 5, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            Finally
                ' The connection is closed on success and on failure alike.
                db.CloseConn(cn)
            End Try
        End If
    End Function
    ''' <summary>
    ''' Writes the letter header under _THKID, then for each checked grid row a LIB_ACQTHKITEM link
    ''' plus an update that sets the suggestion's SGSTATUS to 2 and its recpqty, all in one
    ''' transaction. Returns True on commit and False on rollback or when the connection cannot be
    ''' opened.
    ''' </summary>
    Private Function Insert_THKDoc() As Boolean
        Dim strControlTransDate As String = GetServerDateTime("yyyyMMdd", True)
        Dim db As New DbExecute
        Dim cmd As OracleCommand, Atrans As OracleTransaction
        If db.OpenConn Then
            cmd = db.Conn.CreateCommand
            Atrans = db.Conn.BeginTransaction
            cmd.Transaction = Atrans

            Try
                strSQL = "insert into lib_acqthkdoc(thkid,thkNO,thkSUBJECT,thkBODY,thkFOOTER,thkPATRON,thkPOSITION,OFFICERID,CREATEDATE,thkTO,VDID,sendflag)"
                strSQL &= " values("
                strSQL &= _THKID & ""
                strSQL &= ",:thkno"
                strSQL &= ",:thksubject"
                strSQL &= ",:thkbody"
                strSQL &= ",:thkfooter"
                strSQL &= ",:thkpatron"
                strSQL &= ",:thkposition"
                strSQL &= "," & Users.UserID
                ' CREATEDATE is stored as the server date text in yyyyMMdd form; sendflag starts
                ' at 0.
                strSQL &= ",'" & strControlTransDate & "'"
                strSQL &= ",'" & objClass.ReTextToInsert(txtTo.Text) & "'"
                strSQL &= "," & _VDID & ""
                strSQL &= ",0"
                strSQL &= ")"
                cmd.Parameters.Clear()
                ' The text boxes are encoded the reverse way from Load_ThanksTemplate: line breaks
                ' become "<br>" and, in the body, tabs become "<tab>". "Dear", a line break and
                ' "Sir" is stored as "Dear<br>Sir".
                cmd.Parameters.Add(":thkno", OracleDbType.Varchar2).Value = Regex.Replace(txtDocNo.Text, vbNewLine, "<br>")
                cmd.Parameters.Add(":thksubject", OracleDbType.Varchar2).Value = Regex.Replace(txtSubject.Text, vbNewLine, "<br>")
                cmd.Parameters.Add(":thkbody", OracleDbType.Varchar2).Value = Regex.Replace(Regex.Replace(txtBody.Text, vbNewLine, "<br>"), vbTab, "<tab>")
                cmd.Parameters.Add(":thkfooter", OracleDbType.Varchar2).Value = Regex.Replace(txtFooter.Text, vbNewLine, "<br>")
                cmd.Parameters.Add(":thkpatron", OracleDbType.Varchar2).Value = Regex.Replace(txtPatron.Text, vbNewLine, "<br>")
                cmd.Parameters.Add(":thkposition", OracleDbType.Varchar2).Value = Regex.Replace(txtPosition.Text, vbNewLine, "<br>")
                cmd.CommandText = strSQL
                cmd.ExecuteNonQuery()
                cmd.Parameters.Clear()


                For Each svRow As DataGridViewRow In dgvSuggestion.Rows
                    ' Unchecked rows are skipped, so they get no link row and keep SGSTATUS 1.
                    If CBool(svRow.Cells(0).Value) = False Then Continue For
                    strSQL = "INSERT INTO LIB_ACQthkITEM(THKID,ACQITEMID)"
                    strSQL &= " VALUES("
                    strSQL &= _THKID & ""
                    strSQL &= ",:acqitemid"
                    strSQL &= ")"

                    cmd.Parameters.Clear()
                    ' The value stored as ACQITEMID is the row's sgid taken from Colacqbibid.
                    cmd.Parameters.Add(":acqitemid", OracleDbType.Decimal).Value = CDec(svRow.Cells("Colacqbibid").Value.ToString)
                    cmd.CommandText = strSQL
                    cmd.ExecuteNonQuery()

                    strSQL = "update lib_acqcmpresource set SGSTATUS=2" 'ดำเนินการแล้ว COMP
                    strSQL &= " , recpqty=:recpqty"
                    strSQL &= " where sgid = :sgid"

                    cmd.Parameters.Clear()
                    ' recpqty takes the grid quantity, which is sgquantity from the first
                    ' constructor or recpqty from the second.
                    cmd.Parameters.Add(":recpqty", OracleDbType.Decimal).Value = CDec(svRow.Cells("Colquantity").Value.ToString)
                    cmd.Parameters.Add(":sgid", OracleDbType.Decimal).Value = CDec(svRow.Cells("Colacqbibid").Value.ToString)
                    cmd.CommandText = strSQL
                    cmd.ExecuteNonQuery()
                    cmd.Parameters.Clear()
                Next


                Atrans.Commit()

                db.CloseConn()


                Return True

            Catch ex As Exception
                Atrans.Rollback()
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 6, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            Finally
                db.CloseConn()
            End Try
        End If
    End Function
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Closes with Retry, so a caller can tell a cancel apart from a completed save.
        Me.DialogResult = Windows.Forms.DialogResult.Retry
        Me.Close()
    End Sub
    ''' <summary>
    ''' Takes the ids of checked rows; a row whose check cell is empty counts as unchecked.
    ''' </summary>
    Private Sub Select_CMPList()
        CMPLIST = New ArrayList
        For Each dgvRow As DataGridViewRow In dgvSuggestion.Rows
            If CBool(dgvRow.Cells(0).Value) = True And dgvRow.Cells("Colacqbibid").Value.ToString.Length > 0 Then
                CMPLIST.Add(dgvRow.Cells("Colacqbibid").Value.ToString)
            End If
        Next
    End Sub
    'ย่อย บันทึกหนังสือขอบคุณ
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' Checks the required fields in a fixed order and puts focus on the first empty one; the
        ' contact field txtTo is also required.
        If txtDocNo.TextLength = 0 Then
            MessageBox.Show(getMessage("โปรดระบุเลขที่หนังสือขอบคุณ"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            txtDocNo.Select()
            Exit Sub
        ElseIf txtSubject.TextLength = 0 Then
            MessageBox.Show(getMessage("โปรดระบุเรื่อง"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            txtSubject.Select()
            Exit Sub
        ElseIf txtTo.TextLength = 0 Then
            MessageBox.Show(getMessage("โปรดระบุผู้ติดต่อ"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            txtTo.Select()
            Exit Sub
        ElseIf txtBody.TextLength = 0 Then
            MessageBox.Show(getMessage("โปรดระบุเนื้อความในหนังสือขอบคุณ"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            txtBody.Select()
            Exit Sub
        ElseIf txtFooter.TextLength = 0 Then
            MessageBox.Show(getMessage("โปรดระบุคำลงท้าย"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            txtFooter.Select()
            Exit Sub
        ElseIf txtPatron.TextLength = 0 Then
            MessageBox.Show(getMessage("โปรดระบุผู้ลงนาม"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            txtPatron.Select()
            Exit Sub
        ElseIf txtPosition.TextLength = 0 Then
            MessageBox.Show(getMessage("โปรดระบุตำแหน่งของผู้ลงนาม"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            txtPosition.Select()
            Exit Sub
        Else
            If MessageBox.Show(getMessage("ยืนยันการบันทึกหนังสือขอบคุณ"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then

                Select_CMPList()
                ' Acquisition records are made only when at least one row is checked. The join
                ' leaves a trailing comma that Mid removes: "12" and "15" give "12,15," and then
                ' "12,15". A failed Insert_AcqItem stops the save before the letter is written.
                If CMPLIST.Count Then
                    strCMPLIST = ""
                    For Each sgid As String In CMPLIST
                        strCMPLIST &= sgid.ToString & ","
                    Next
                    strCMPLIST = Mid(strCMPLIST, 1, Len(strCMPLIST) - 1)
                    If Not Insert_AcqItem() Then Exit Sub
                End If


                ' Runs in its own transaction after Insert_AcqItem has committed; if it fails, its
                ' error has been shown and the form stays open.
                If Insert_THKDoc() Then
                    Try
                        Dim db As New DbExecute
                        MessageBox.Show(getMessage("บันทึกข้อมูลเรียบร้อยแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)

                        Me.Cursor = Cursors.WaitCursor

                        Dim strThaHavedDOCID As String = ""


                        strThaHavedDOCID = _THKID

                        Dim dt As New DataTable
                        ' Reloads the saved letter by its id for the viewer. The print flag is
                        ' stored only when the viewer returns OK.
                        dt = objDoc.GetDocument("thk", "", True, strThaHavedDOCID, "", 0, "", acqSort.Defaultvalue)

                        Dim ViewDoc As New FrmShowDocument(dt, FrmShowDocument.Doc.thk)
                        If ViewDoc.ShowDialog = DialogResult.OK Then
                            strSQL = "update lib_acqthkdoc set "
                            strSQL &= " printflag=" & ViewDoc._PrintStatus & ""
                            strSQL &= " where THKID=" & strThaHavedDOCID & ""

                            db.Execute(strSQL)
                        End If

                    Catch ex As Exception
                        ' Any failure here is shown as step 7, but the form still closes with OK
                        ' because both inserts have already committed.
                        MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 7, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End Try
                    Me.Cursor = Cursors.Default
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                    Me.Close()
                End If
            Else
                Exit Sub
            End If
        End If
    End Sub

    ''' <summary>
    ''' Renumbers column 1 as each row is painted, so the row numbers follow the grid's current
    ''' order.
    ''' </summary>
    Private Sub dgvSuggestion_RowPrePaint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles dgvSuggestion.RowPrePaint
        ' Only when it differs: under Mono a new value repaints the row and raises this again.
        If CStr(Me.dgvSuggestion.Rows(e.RowIndex).Cells(1).Value) <> CStr(e.RowIndex + 1) Then Me.dgvSuggestion.Rows(e.RowIndex).Cells(1).Value = e.RowIndex + 1
    End Sub
    ''' <summary>
    ''' Keeps ckbAll in line with the rows after a cell is clicked. EndEdit commits the pending
    ''' checkbox change first, so the loops read the new value.
    ''' </summary>
    Private Sub dgvSuggestion_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvSuggestion.CellContentClick
        Try
            Me.Cursor = Cursors.WaitCursor

            Me.dgvSuggestion.EndEdit()
            If Me.dgvSuggestion.Rows.Count > 0 Then
                Dim intCheckOver As Integer = 0

                Dim Ptrid As String = dgvSuggestion.CurrentRow.Cells("Colacqbibid").Value.ToString


                ' With ckbAll on, the first row that is unchecked or empty turns ckbAll off.
                If ckbAll.Checked = True Then
                    For intRow As Integer = 0 To dgvSuggestion.RowCount - 1
                        If dgvSuggestion.Rows(intRow).Cells(0).Value Is Nothing Then
                            ckbAll.Checked = False
                            Me.Cursor = Cursors.Default
                            Exit Sub
                        ElseIf CBool(dgvSuggestion.Rows(intRow).Cells(0).Value) = False Then
                            ckbAll.Checked = False
                            Me.Cursor = Cursors.Default
                            Exit Sub
                        End If
                    Next
                ElseIf ckbAll.Checked = False Then
                    ' With ckbAll off, empty rows are skipped and any unchecked row ends the scan.
                    ' ckbAll turns on only when every row is checked: 3 rows all checked give
                    ' intCheckOver 3, which equals the row count.
                    For intRow As Integer = 0 To dgvSuggestion.RowCount - 1

                        If dgvSuggestion.Rows(intRow).Cells(0).Value Is Nothing Then
                            Continue For
                        ElseIf CBool(dgvSuggestion.Rows(intRow).Cells(0).Value) = False Then
                            Me.Cursor = Cursors.Default
                            Exit Sub
                        ElseIf CBool(dgvSuggestion.Rows(intRow).Cells(0).Value) = True Then
                            intCheckOver = intCheckOver + 1
                        End If

                    Next
                    If intCheckOver = dgvSuggestion.Rows.Count Then
                        ckbAll.Checked = True
                    End If


                End If
            Else


            End If
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Clicking anywhere on the grid flips the Colckb value of the current row: a row that reads
    ''' True becomes False, and anything else becomes True.
    ''' </summary>
    Private Sub dgvSuggestion_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvSuggestion.Click
        If dgvSuggestion.RowCount > 0 Then
            If CBool(dgvSuggestion.CurrentRow.Cells("Colckb").Value) = True Then
                dgvSuggestion.CurrentRow.Cells("Colckb").Value = False
            Else
                dgvSuggestion.CurrentRow.Cells("Colckb").Value = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Applies ckbAll's new state to the check cell of every row. DoEvents runs after each row so
    ''' the form keeps repainting during long lists.
    ''' </summary>
    Private Sub ckbAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckbAll.Click
        If dgvSuggestion.RowCount > 0 Then
            Try
                Me.Cursor = Cursors.WaitCursor
                If ckbAll.Checked = True Then

                    For intRow As Integer = 0 To dgvSuggestion.RowCount - 1
                        dgvSuggestion.Rows(intRow).Cells(0).Value = True
                        Application.DoEvents()
                    Next

                Else 'ไม่ได้เลือก Check box
                    For intRow As Integer = 0 To dgvSuggestion.RowCount - 1
                        dgvSuggestion.Rows(intRow).Cells(0).Value = False
                        Application.DoEvents()
                    Next
                End If
                Me.Cursor = Cursors.Default
            Catch ex As Exception

                MessageBox.Show("Error while checking all items", "", MessageBoxButtons.OK)
                Me.Cursor = Cursors.Default
            End Try
        Else

        End If
    End Sub


    Private Sub rdbTH_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdbTH.CheckedChanged
        ' A switch raises both buttons' events; the one turned on loads.
        If Not rdbTH.Checked Then Exit Sub
        ' Load_Doc must come before Load_ThanksTemplate, which reads the DocDT that Load_Doc
        ' fills.
        Load_Doc()
        Load_ThanksTemplate()
    End Sub

    Private Sub rdbEN_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdbEN.CheckedChanged
        ' A switch raises both buttons' events; the one turned on loads.
        If Not rdbEN.Checked Then Exit Sub
        ' Same order as for Thai: fill DocDT first, then copy it into the boxes.
        Load_Doc()
        Load_ThanksTemplate()
    End Sub

    ''' <summary>
    ''' Reloads the template so an edited reference number replaces "[No]" in the body. This also
    ''' resets every other letter box to the template text.
    ''' </summary>
    Private Sub txtRefDoc_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRefDoc.Leave
        Load_ThanksTemplate()
    End Sub
End Class
