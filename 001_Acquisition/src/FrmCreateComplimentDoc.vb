' A dialog that writes a compliment request document for one vendor from a chosen set of resource
' suggestions. The constructor takes a comma-separated id list and a vendor id. It fills the
' vendor name and contact, loads the letter template in the chosen language, and lists the
' matching suggestion rows in the grid, all checked. On save it collects the checked ids into
' CMPLIST and strCMPLIST, then commits two separate Oracle transactions in order: Insert_AcqItem
' creates acquisition bib and item rows, and Insert_CMPDoc writes the document and its links and
' sets each resource to status 2. It then opens a print preview and may record a print flag. Every
' query method overwrites the shared strSQL field before it uses it.
Imports VB = Microsoft.VisualBasic
Imports BelsaVik.Database
Imports BelsaVik
Imports System.Windows.Forms
Imports System.Text.RegularExpressions
Imports Oracle.ManagedDataAccess.Client

Public Class FrmCreateComplimentDoc
    Inherits BelsaVik._inheritForm
    Implements BelsaVik.ItfAcquisition
    ''' <summary>
    ''' Second part of each error code shown by this form, which has the form
    ''' "06.&lt;formID&gt;.&lt;method&gt;.1", where method is 1 to 6.
    ''' </summary>
    Dim formID As Integer = GlobalVar._FrmCreateComplimentDoc
    ''' <summary>
    ''' Holds the panel the host assigns through ParentPanel.
    ''' </summary>
    Private _parentPanel As Panel
    ''' <summary>
    ''' Shared SQL buffer. Every method assigns it afresh, so no statement carries over between
    ''' calls.
    ''' </summary>
    Dim strSQL As String = ""
    Dim objResource As New Resource, objsuggestion As New AcqSuggestionClass, objItem As New AcqMgnItem
    Dim objClass As New AcqClass, objCompliment As New Compliment, objDoc As New AcqDocumentClass
    Dim itemList As New ArrayList, itemStr As String = "", ItemDt As New DataTable
    ''' <summary>
    ''' Vendor id. It is spliced into SQL without quotes, so it must be numeric text.
    ''' </summary>
    Dim _VDID As String = ""
    Dim SelectedList As New ArrayList
    ''' <summary>
    ''' Filled by Load_ACQITEM with the joined suggestion rows that feed the grid.
    ''' </summary>
    Dim ResourceDT As New DataTable
    Dim ACQITEMList As New ArrayList
    Dim strItemList As String = ""
    ''' <summary>
    ''' CMPLIST holds the checked grid ids and is built by Select_CMPList on save. strCMPLIST is the
    ''' same ids joined with commas, and Insert_AcqItem uses it in an IN clause.
    ''' </summary>
    Dim CMPLIST As ArrayList, strCMPLIST As String = ""
    ''' <summary>
    ''' Set by Insert_CMPDoc to the id it inserted. After a successful save, btnSave_Click reads it
    ''' to fetch the printable document.
    ''' </summary>
    Dim _CMPID As String = ""
    ''' <summary>
    ''' strList is a comma-separated list of numeric suggestion ids that goes straight into an IN
    ''' clause, so it must not be empty. vdid selects the vendor.
    ''' </summary>
    Public Sub New(ByVal strList As String, ByVal list As ArrayList, ByVal vdid As String)
        MyBase.New()

        ' This call is required by the designer.
        InitializeComponent()
        txtDocNo.Select()

        ' Add any initialization after the InitializeComponent() call.
        txtDocNo.Text = objCompliment.GenCMPID()
        _VDID = vdid
        ACQITEMList = list
        strItemList = strList
        ' Needs _VDID to be assigned first, because the vendor query is built from it.
        Query_Vendor()
        ' Setting Checked raises rdbEN_CheckedChanged, which already loads the template. When the
        ' culture is "en", the explicit call below loads it a second time.
        If LocalSettings.Default.SysCulture.ToString = "en" Then rdbEN.Checked = True
        Load_ComplimentTemplate()
        ' Uses the same id list that the constructor stored in strItemList.
        Load_ACQITEM(strList)
    End Sub

#Region "ItfAcquisition"
    ''' <summary>
    ''' Returns the form itself so the host can place it through the acquisition interface.
    ''' </summary>
    Public ReadOnly Property getForm As System.Windows.Forms.Form Implements BelsaVik.ItfAcquisition.getForm
        Get
            Return Me
        End Get
    End Property

    Public WriteOnly Property ParentPanel As System.Windows.Forms.Panel Implements BelsaVik.ItfAcquisition.ParentPanel
        Set(ByVal value As System.Windows.Forms.Panel)
            _parentPanel = value
        End Set
    End Property

#End Region

#Region "Query"

    ''' <summary>
    ''' Looks up the vendor's display name and contact person. In the "en" culture the English name
    ''' comes first, and NVL falls back to the Thai name when the English one is null; other
    ''' cultures reverse the order. If no vendor row exists, Rows(0) throws and the catch shows
    ''' error 06.&lt;formID&gt;.1.1 with the text boxes left empty.
    ''' </summary>
    Private Sub Query_Vendor()
        Dim dt As New DataTable
        Try
            Dim db As New DbExecute
            If LocalSettings.Default.SysCulture.ToString = "en" Then
                strSQL = "select nvl(VDNAMEENG,VDNAMETH) as VDNAME,VDCONTECTPERSON from lib_acqvendor where vdid=" & _VDID & ""
            Else
                strSQL = "select nvl(VDNAMETH,VDNAMEENG) as VDNAME,VDCONTECTPERSON from lib_acqvendor where vdid=" & _VDID & ""
            End If
            dt = db.GetRows(strSQL)
            txtDoner.Text = dt.Rows(0)("VDNAME").ToString
            txtTo.Text = dt.Rows(0)("VDCONTECTPERSON").ToString
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 1, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    ''' <summary>
    ''' Resets the document number to a language prefix and fills the letter fields from the
    ''' template for the selected language. The loop assigns every field on each row, so when
    ''' several template rows come back, the last one wins. When none come back, all fields except
    ''' the number keep their current text.
    ''' </summary>
    Private Sub Load_ComplimentTemplate()
        Try
            Dim dtTemplate As New DataTable
            If rdbEN.Checked = True Then
                txtDocNo.Text = "No. "
                dtTemplate = objDoc.GetDocTemplate("cmp-EN", "1")
            Else
                txtDocNo.Text = "ที่ "
                dtTemplate = objDoc.GetDocTemplate("cmp-TH", "1")
            End If
            If dtTemplate.Rows.Count <> 0 Then
                For i As Integer = 0 To dtTemplate.Rows.Count - 1
                    ' The pattern <[^>]*> turns any tag into a line break. For example,
                    ' "Dear<br>Sir" becomes two lines. The body below converts only <br> and
                    ' <tab>, so other tags in the body stay as text.
                    txtSubject.Text = Regex.Replace(dtTemplate.Rows(i)("SUBJECT").ToString, "<[^>]*>", vbCrLf)
                    txtBody.Text = Regex.Replace(Regex.Replace(dtTemplate.Rows(i)("BODY").ToString, "<br>", vbCrLf), "<tab>", vbTab)
                    txtFooter.Text = Regex.Replace(dtTemplate.Rows(i)("FOOTER").ToString, "<[^>]*>", vbCrLf)
                    ' VB Replace is a plain-text replace, so the brackets in [OFFICER] and
                    ' [LOCATION] are matched literally. They become the logged-in officer's name
                    ' and the configured location name.
                    txtPatron.Text = Replace(Regex.Replace(dtTemplate.Rows(i)("PATRON").ToString, "<[^>]*>", vbCrLf), "[OFFICER]", objClass.GetUserNameByOfficerid(Member.Users.UserID))
                    txtPosition.Text = Replace(Regex.Replace(dtTemplate.Rows(i)("POSITION").ToString, "<[^>]*>", vbCrLf), "[LOCATION]", objClass.GetLocationName(Library.LibConfig.LocationID))
                Next
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 2, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    ''' <summary>
    ''' Loads the suggestions named in list that have sgtype 1 and SGSTATUS 1. Resources already set
    ''' to status 2 by Insert_CMPDoc therefore drop out. The inner joins to vendor, member and user
    ''' also drop any row whose suggester has no user record. Priority name and weight come from
    ''' correlated subqueries.
    ''' </summary>
    Private Sub Load_ACQITEM(ByVal list As String)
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
            strSQL &= " and a.sgtype=1"
            strSQL &= " AND a.SGSTATUS      = 1"
            strSQL &= " and a.sgid in (" & list & ")"
            strSQL &= " AND a.SUGGESTUSERID =p.MEMBERID and u.memberid=p.memberid"
            ' Sorts by priority weight ascending, then by title descending within the same weight.
            strSQL &= " ORDER BY weight, a.sgtitle DESC"
            Dim db As New DbExecute
            ResourceDT = db.GetRows(strSQL)
            ' DbExecute signals success with an empty GetError. Otherwise its message is shown and
            ' the grid is left as it was.
            If db.GetError = "" Then
                'Set Data To Grid
                If ResourceDT Is Nothing OrElse ResourceDT.Rows.Count = 0 Then
                    dgvSuggestion.Rows.Clear()
                Else
                    dgvSuggestion.Rows.Clear()
                    With ResourceDT
                        For i As Integer = 0 To ResourceDT.Rows.Count - 1
                            ' The first cell gets the string "True", which CBool later reads as
                            ' checked, so every loaded row starts selected. The third value is the
                            ' sgid that the save path later passes on as the resource id. The
                            ' second value is the row number, which RowPrePaint keeps current.
                            dgvSuggestion.Rows.Add(CStr(True), (i + 1).ToString, .Rows(i)("sgid").ToString, .Rows(i)("itemTitle").ToString, .Rows(i)("sgisbn").ToString, (.Rows(i)("sgquantity").ToString))
                        Next
                    End With
                End If
            Else
                MessageBox.Show(db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 3, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

#End Region

#Region "Insert"
    ''' <summary>
    ''' Creates acquisition records for every resource in strCMPLIST inside one transaction. For
    ''' each resource, CheckRepeat looks for an existing bib. A LIB_ACQBIB row is inserted only when
    ''' no acquisition bib is found. SGQUANTITY item rows follow, each with a history row and an
    ''' addItem call. After commit, each distinct bib id is indexed. If OpenConn fails, the function
    ''' ends without a Return and so yields False.
    ''' </summary>
    Private Function Insert_AcqItem() As Boolean
        Dim bib_pid As Integer = -1
        Dim ischeck As Boolean = False
        Dim serverdatetime As String = Dates.DateTime.GetServerDateTime("yyyyMMddhh24miss.ff1", False)
        Dim serverdate As String = Dates.DateTime.GetServerDateTime("yyMMdd", False)
        ' Split on the space gives a date part in element 0 and a time part in element 1. Both are
        ' passed to addItem together with the two other server-time strings.
        Dim serverTimeParts As String() = Dates.DateTime.GetServerDateTime("yyyyMMdd hh24miss", True).Split(" "c)
        Dim resourceid As String = ""
        ' acqid is written positionally into the PROCESSID slot of each item insert, not into
        ' ACQTYPEID.
        Dim bib_id As String = "", acqbib_id As String = "", bibtitle As String = "", bibcall As String = "", acqid As Integer = 2
        Dim acqitem As String = "", sql As String = ""
        Dim bibtypeid As String = "", bibpublisher As String = "", bibscno As String = ""
        Dim bibeducation As String = "", bibedition As String = ""
        Dim bibseries As String = "", biblanguage As String = "", bibcallsub As String = ""
        Dim bibabstract As String = "", bibnote As String = "", biburl As String = ""
        Dim bibcontent As String = "", biblingualtype As String = ""
        Dim bibstype As String = "", bibatype As String = ""
        Dim Resourcetypeid As String = "", modid As Integer = 0
        ' Starts as the logged-in user, but each resource row replaces it with its SUGGESTUSERID
        ' before any insert uses it.
        Dim MemberID As String = Member.Users.UserID
        Dim processtype As Integer = 8
        Dim RequestDate As String = Dates.DateTime.GetServerDateTime("yyyyMMdd", True)
        Dim times As String = objClass.GetServerTime()
        Dim prioid As String = ""
        ' Holds SGQUANTITY, which is the number of item rows to create. A quantity of 3 runs the
        ' item loop for m = 0, 1 and 2. A quantity of 0 creates no items but may still insert the
        ' bib. A non-numeric or empty quantity makes CInt throw, which rolls back the whole batch.
        Dim cost As Integer = 0
        Dim price As String = ""
        Dim NetPrice As String = ""
        Dim discount As String = ""
        Dim locationid As String = Library.LibConfig.LocationID
        Dim ISBN As String = ""
        Dim bibdesc As String = ""
        Dim bibscale As String = ""
        Dim bibfreq As String = ""
        Dim reason As String = ""
        Dim unit As String = ""
        Dim repeatflag As String = ""
        Dim planningyear As String = ""
        ' Written into the ORIGIN column of every item this method creates.
        Dim ResourceType As String = "CMP"
        Dim patronid As String = ""
        Dim bibList As New ArrayList
        ' This fresh connection object is only handed to CloseConn. All statements run on db.Conn.
        Dim conn As New OracleConnection
        Dim db As New DbExecute
        With db
            If .OpenConn Then
                Dim oraCmd As OracleCommand = db.Conn.CreateCommand
                ' Every insert and update below runs on oraCmd under this one transaction, so an
                ' exception anywhere undoes all resources in the batch.
                Dim oraTransc As OracleTransaction = db.Conn.BeginTransaction
                oraCmd.Transaction = oraTransc
                Try
                    Dim dt As New DataTable
                    strSQL = "select * from lib_acqcmpresource where sgid in (" & strCMPLIST & ")"
                    Dim adpt As New OracleDataAdapter(strSQL, db.Conn)
                    adpt.Fill(dt)
                    Dim dr As OracleDataReader
                    If dt.Rows.Count > 0 Then
                        For Item As Integer = 0 To dt.Rows.Count - 1
                            resourceid = dt.Rows(Item)("sgid").ToString
                            cost = CInt(dt.Rows(Item)("SGQUANTITY").ToString)
                            Resourcetypeid = dt.Rows(Item)("MATTYPEID").ToString
                            bibtitle = dt.Rows(Item)("SGTITLE").ToString
                            bibcallsub = dt.Rows(Item)("SGAUTHOR").ToString
                            ISBN = dt.Rows(Item)("SGISBN").ToString
                            planningyear = dt.Rows(Item)("SGYEAR").ToString
                            bibedition = dt.Rows(Item)("SGEDITION").ToString
                            ' CheckRepeat reports its results through objsuggestion's _BIBID,
                            ' _ACQBIBID, _isRepeat and _RepeatNote. These must be read after this
                            ' call and before the next row calls it again.
                            objsuggestion.CheckRepeat(objClass.ReTextToInsert(bibtitle), objClass.ReTextToInsert(bibcallsub), objClass.ReTextToInsert(ISBN), planningyear, objClass.ReTextToInsert(bibedition), "")
                            bib_id = objsuggestion._BIBID
                            acqbib_id = objsuggestion._ACQBIBID
                            bibpublisher = dt.Rows(Item)("SGPUBLISHER").ToString
                            biblanguage = dt.Rows(Item)("LANGCODE").ToString
                            ' An empty language code defaults to "tha" for both the bib insert and
                            ' addItem.
                            If biblanguage = "" Then biblanguage = "tha"
                            bibtypeid = ""
                            prioid = dt.Rows(Item)("PRIOID").ToString
                            MemberID = dt.Rows(Item)("SUGGESTUSERID").ToString
                            resourceid = dt.Rows(Item)("SGID").ToString
                            unit = dt.Rows(Item)("UNIT").ToString
                            repeatflag = dt.Rows(Item)("SGREPEATFLAG").ToString
                            bibscale = dt.Rows(Item)("SGREPEATNOTE").ToString
                            reason = dt.Rows(Item)("SGREASON").ToString
                            ' price is not assigned anywhere in this method, so price and NetPrice
                            ' stay empty, and the item insert writes 0 for them and for discount.
                            NetPrice = price
                            'ลงทะเบียน BIB
                            If acqbib_id = "" Then
                                strSQL = "INSERT INTO LIB_ACQBIB(ACQBIBID,TITLE,AUTHOR,ISBN,Year,EDITION,MATTYPEID,PUBLISHERID,BIBID"
                                strSQL &= ",NEWBIBFLAG,LANGCODE,PRIOID,REASON,PATRONID"
                                strSQL &= ",REPEATFLAG,REPEATNOTE)"
                                strSQL &= " VALUES("
                                strSQL &= "LIB_ACQBIB_SEQ.nextval"
                                strSQL &= ",'" & objClass.ReTextToInsert(bibtitle) & "'"
                                strSQL &= ",'" & objClass.ReTextToInsert(bibcallsub) & "'"
                                strSQL &= ",'" & objClass.ReTextToInsert(ISBN) & "'"
                                strSQL &= ",'" & objClass.ReTextToInsert(planningyear) & "'"
                                strSQL &= ",'" & objClass.ReTextToInsert(bibedition) & "'"
                                ' MATTYPEID, PUBLISHERID, PRIOID and PATRONID are spliced in
                                ' unquoted, so they must be numeric. An empty value leaves ",," in
                                ' the statement and the insert fails.
                                strSQL &= "," & Resourcetypeid & ""
                                strSQL &= "," & bibpublisher & ""
                                strSQL &= ",:BIBID"
                                ' NEWBIBFLAG is 1 when CheckRepeat found a catalogue bib id, and 0
                                ' otherwise.
                                If bib_id <> "" Then
                                    strSQL &= ",1"
                                Else
                                    strSQL &= ",0"
                                End If
                                strSQL &= ",:LANGCODE"
                                strSQL &= "," & prioid & ""
                                strSQL &= ",'" & objClass.ReTextToInsert(reason) & "'"
                                strSQL &= "," & MemberID & ""
                                If objsuggestion._isRepeat = True Then
                                    strSQL &= ",1"
                                Else
                                    strSQL &= ",0"
                                End If
                                strSQL &= ",:REPEATNOTE"
                                strSQL &= ") RETURNING ACQBIBID INTO :TEMPID"
                                ' BindByName is not set on this command, so Oracle binds by
                                ' position. Parameters must be added in the order the placeholders
                                ' appear: BIBID, LANGCODE, REPEATNOTE, then TEMPID.
                                oraCmd.Parameters.Clear()
                                'Add Parameter to Command
                                oraCmd.Parameters.Add("BIBID", OracleDbType.Varchar2).Value = bib_id
                                oraCmd.Parameters.Add("LANGCODE", OracleDbType.Varchar2).Value = biblanguage
                                oraCmd.Parameters.Add("REPEATNOTE", OracleDbType.Varchar2).Value = objsuggestion._RepeatNote
                                oraCmd.Parameters.Add(":TEMPID", OracleDbType.Int32).Direction = ParameterDirection.ReturnValue
                                oraCmd.CommandText = strSQL
                                oraCmd.ExecuteNonQuery()
                                ' Reads the id generated by the sequence through the RETURNING
                                ' clause. Items for this row attach to it.
                                acqbib_id = oraCmd.Parameters.Item(":TEMPID").Value.ToString
                            End If
                            For m As Integer = 0 To cost - 1
                                'ลงทะเบียน ITEM
                                strSQL = "INSERT INTO LIB_ACQITEM(ACQITEMID,ACQBIBID,PRICE,NETPRICE,DISCOUNT,LOCATIONID,PROCESSID,ACQTYPEID,PATRONID"
                                ' The UNIT column, its :UNIT placeholder and its parameter are
                                ' each added only when unit is non-empty. All three must change
                                ' together or the positional binding breaks.
                                If unit <> "" Then strSQL &= ",UNIT"
                                strSQL &= ",ORIGIN"
                                strSQL &= ")"
                                strSQL &= " VALUES("
                                strSQL &= "LIB_ACQITEM_SEQ.nextval"
                                strSQL &= "," & acqbib_id & ""
                                If price <> "" Then
                                    strSQL &= "," & price & ""
                                Else
                                    strSQL &= ",0"
                                End If
                                If NetPrice <> "" Then
                                    strSQL &= "," & NetPrice & ""
                                Else
                                    strSQL &= ",0"
                                End If
                                If discount <> "" Then
                                    strSQL &= "," & discount & ""
                                Else
                                    strSQL &= ",0"
                                End If
                                strSQL &= "," & locationid & ""
                                ' Values are positional: locationid goes to LOCATIONID, acqid to
                                ' PROCESSID, the literal 0 to ACQTYPEID, and MemberID to PATRONID.
                                strSQL &= "," & acqid & ",0"
                                strSQL &= " ," & MemberID & ""
                                If unit <> "" Then strSQL &= ",:UNIT"
                                strSQL &= ",'" & ResourceType & "'"
                                strSQL &= ") RETURNING ACQITEMID INTO :TEMPID"
                                oraCmd.Parameters.Clear()
                                'Add Parameter to Command
                                If unit <> "" Then oraCmd.Parameters.Add("UNIT", OracleDbType.Varchar2).Value = unit
                                oraCmd.Parameters.Add(":TEMPID", OracleDbType.Int32).Direction = ParameterDirection.ReturnValue
                                oraCmd.CommandText = strSQL
                                oraCmd.ExecuteNonQuery()
                                acqitem = oraCmd.Parameters.Item(":TEMPID").Value.ToString
                                'History ของ Action
                                strSQL = objResource.Insert_ResourceHistory(acqitem, processtype, resourceid) '-----------history
                                'Execute SQL Command
                                oraCmd.CommandText = strSQL
                                oraCmd.ExecuteNonQuery()
                                Dim acqitemid As String = "", itemid As String = ""
                                ' addItem receives oraCmd, so its work joins this transaction. The
                                ' update below writes whatever itemid holds after the call. When
                                ' addItem returns False, the item keeps its inserted values.
                                If objItem.addItem(acqitem, bib_id, itemid, acqitemid, oraCmd, ischeck, serverdatetime, serverdate, serverTimeParts(0), serverTimeParts(1), biblanguage, "") Then
                                    ' When addItem succeeds, the acquisition item is linked to its
                                    ' itemid and set to ITEMSTATUS 200 and PROCESSID 501.
                                    strSQL = "update lib_acqitem set itemid=:ITEMID"
                                    strSQL &= " ,ITEMSTATUS=200"
                                    strSQL &= " ,PROCESSID=501"
                                    strSQL &= " where acqitemid=" & acqitem & ""
                                    oraCmd.Parameters.Clear()
                                    oraCmd.Parameters.Add("ITEMID", OracleDbType.Varchar2).Value = itemid
                                    oraCmd.CommandText = strSQL
                                    oraCmd.ExecuteNonQuery()

                                    ' Runs once per successful item with the same values, so the
                                    ' bib ends with the bib id and repeat state from this row's
                                    ' CheckRepeat.
                                    strSQL = "update lib_acqbib set bibid=:BIBID"
                                    If objsuggestion._isRepeat = True Then
                                        strSQL &= " ,REPEATFLAG= 1"
                                    Else
                                        strSQL &= ",REPEATFLAG=0"
                                    End If
                                    strSQL &= " ,REPEATNOTE=:REPEATNOTE"
                                    strSQL &= " where acqbibid=" & acqbib_id

                                    oraCmd.Parameters.Clear()
                                    oraCmd.Parameters.Add("BIBID", OracleDbType.Varchar2).Value = bib_id
                                    oraCmd.Parameters.Add("REPEATNOTE", OracleDbType.Varchar2).Value = objsuggestion._RepeatNote
                                    oraCmd.CommandText = strSQL
                                    oraCmd.ExecuteNonQuery()
                                    oraCmd.Parameters.Clear()
                                End If
                            Next
                            ' Collects each bib id once for indexing. An empty bib_id is collected
                            ' too.
                            If Not bibList.Contains(bib_id) Then bibList.Add(bib_id)
                        Next
                    End If
                    ' Indexing runs only after the commit, so only committed bibs are passed to
                    ' Add_Index.
                    oraTransc.Commit()
                    db.CloseConn(conn)
                    For Each idxBib As String In bibList
                        objItem.Add_Index(idxBib)
                    Next
                    Return True
                Catch ex As Exception
                    ' Undoes every bib, item and history row from this call, including those from
                    ' resources processed earlier in the loop.
                    oraTransc.Rollback()
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 4, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Return False
                Finally
                    db.CloseConn(conn)
                End Try
            End If
        End With

    End Function

    ''' <summary>
    ''' Writes the document header and one link row per selected id, and sets those resources to
    ''' SGSTATUS 2, all in its own transaction. This is separate from Insert_AcqItem. If this method
    ''' fails, the items that Insert_AcqItem already committed remain.
    ''' </summary>
    Private Function Insert_CMPDoc() As Boolean
        ' A fresh id is generated here. It is spliced in unquoted and kept in _CMPID for the print
        ' step.
        Dim cmpid As String = objCompliment.GenCMPID
        _CMPID = cmpid
        Dim dt As New DataTable
        Dim servicedate As String = (Dates.DateTime.GetServerDateTime("yyyyMMdd", True))

        Dim db As New DbExecute
        With db
            If .OpenConn Then
                Dim oraCmd As OracleCommand = db.Conn.CreateCommand
                Dim oraTransc As OracleTransaction = db.Conn.BeginTransaction
                oraCmd.Transaction = oraTransc
                Try
                    'table lib_acqcmpdoc
                    strSQL = "insert into lib_acqcmpdoc(cmpid,CMPNO,CMPSUBJECT,CMPBODY,CMPFOOTER,CMPPATRON,CMPPOSITION,OFFICERID,CREATEDATE,CMPTO,VDID,sendflag,printflag)"
                    strSQL &= " values("
                    strSQL &= cmpid & ""
                    strSQL &= ",:CMPNO"
                    strSQL &= ",:CMPSUBJECT"
                    strSQL &= ",:CMPBODY"
                    strSQL &= ",:CMPFOOTER"
                    strSQL &= ",:CMPPATRON"
                    strSQL &= ",:CMPPOSITION"
                    strSQL &= "," & Member.Users.UserID & ""
                    strSQL &= ",'" & servicedate & "'"
                    strSQL &= ",:CMPTO"
                    strSQL &= "," & _VDID & ""
                    strSQL &= ",0,0"
                    strSQL &= ")"
                    ' Binds by name, so the order of the Parameters.Add calls below does not
                    ' matter here.
                    oraCmd.BindByName = True
                    oraCmd.Parameters.Clear()
                    ' Reverses the template loading: line breaks are stored as <br> and, in the
                    ' body only, tabs as <tab>, so the text reloads in the same layout.
                    oraCmd.Parameters.Add("CMPNO", OracleDbType.Varchar2).Value = Regex.Replace(txtDocNo.Text, vbCrLf, "<br>")
                    oraCmd.Parameters.Add("CMPSUBJECT", OracleDbType.Varchar2).Value = Regex.Replace(txtSubject.Text, vbCrLf, "<br>")
                    oraCmd.Parameters.Add("CMPBODY", OracleDbType.Varchar2).Value = Regex.Replace(Regex.Replace(txtBody.Text, vbCrLf, "<br>"), vbTab, "<tab>")
                    oraCmd.Parameters.Add("CMPFOOTER", OracleDbType.Varchar2).Value = Regex.Replace(txtFooter.Text, vbCrLf, "<br>")
                    oraCmd.Parameters.Add("CMPPATRON", OracleDbType.Varchar2).Value = Regex.Replace(txtPatron.Text, vbCrLf, "<br>")
                    oraCmd.Parameters.Add("CMPPOSITION", OracleDbType.Varchar2).Value = Regex.Replace(txtPosition.Text, vbCrLf, "<br>")
                    oraCmd.Parameters.Add("CMPTO", OracleDbType.Varchar2).Value = txtTo.Text
                    oraCmd.CommandText = strSQL
                    oraCmd.ExecuteNonQuery()
                    ' Parameters are cleared so that the literal-only statements in the loop bind
                    ' nothing.
                    oraCmd.Parameters.Clear()

                    'end table lib_acqcmpdoc
                    Dim sgid As String
                    'table lib_acqcmpitem
                    For Each sgid In CMPLIST
                        strSQL = "INSERT INTO LIB_ACQCMPITEM(CMPID,ACQITEMID)"
                        strSQL &= " VALUES("
                        strSQL &= cmpid & ""
                        strSQL &= "," & sgid.ToString & ""
                        strSQL &= ")"
                        oraCmd.CommandText = strSQL
                        oraCmd.ExecuteNonQuery()

                        strSQL = "update lib_acqcmpresource set SGSTATUS=2"
                        strSQL &= " where sgid = " & sgid.ToString
                        oraCmd.CommandText = strSQL
                        oraCmd.ExecuteNonQuery()
                    Next
                    'end table lib_acqcmpitem
                    oraTransc.Commit()
                    db.CloseConn()
                    Return True
                Catch ex As Exception
                    oraTransc.Rollback()
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 5, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Return False
                Finally
                    db.CloseConn()
                End Try
            End If
        End With
    End Function

#End Region

#Region "Button Event"
    ''' <summary>
    ''' Closes with Retry rather than Cancel, so the caller can tell this path apart from a
    ''' completed save.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Retry
        Me.Close()
    End Sub

    ''' <summary>
    ''' Rebuilds CMPLIST from scratch using the rows whose first cell reads as True and whose
    ''' Colacqbibid cell is non-empty.
    ''' </summary>
    Private Sub Select_CMPList()
        CMPLIST = New ArrayList

        For Each row As DataGridViewRow In dgvSuggestion.Rows
            If CBool(row.Cells(0).Value) = True And row.Cells("Colacqbibid").Value.ToString.Length > 0 Then
                CMPLIST.Add(row.Cells("Colacqbibid").Value.ToString)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Checks the fields in a fixed order: number, subject, recipient, body, footer, signer, then
    ''' position. The first empty one gets a message and the focus. Nothing is saved until the user
    ''' confirms.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        If txtDocNo.TextLength = 0 Then
            MessageBox.Show(getMessage("โปรดระบุเลขที่หนังสือขออภินันทนาการ"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            txtDocNo.Select()
        ElseIf txtSubject.TextLength = 0 Then
            MessageBox.Show(getMessage("โปรดระบุเรื่อง"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            txtSubject.Select()
        ElseIf txtTo.TextLength = 0 Then
            MessageBox.Show(getMessage("โปรดระบุผู้ติดต่อ"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            txtTo.Select()
        ElseIf txtBody.TextLength = 0 Then
            MessageBox.Show(getMessage("โปรดระบุเนื้อความในหนังสือขออภินันทนาการ"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            txtBody.Select()
        ElseIf txtFooter.TextLength = 0 Then
            MessageBox.Show(getMessage("โปรดระบุคำลงท้าย"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            txtFooter.Select()
        ElseIf txtPatron.TextLength = 0 Then
            MessageBox.Show(getMessage("โปรดระบุผู้ลงนาม"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            txtPatron.Select()
        ElseIf txtPosition.TextLength = 0 Then
            MessageBox.Show(getMessage("โปรดระบุตำแหน่งของผู้ลงนาม"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            txtPosition.Select()
        Else
            If MessageBox.Show(getMessage("ยืนยันการบันทึกเอกสารขออภินันทนาการ"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                Select_CMPList()
                If CMPLIST.Count <> 0 Then
                    strCMPLIST = ""
                    For Each item As String In CMPLIST
                        strCMPLIST &= item.ToString & ","
                    Next
                    ' Drops the trailing comma. For example, CMPLIST {"15","22"} builds "15,22,",
                    ' and Mid of its first 5 characters gives "15,22".
                    strCMPLIST = Mid(strCMPLIST, 1, Len(strCMPLIST) - 1)

                    ' When item creation fails, the document is not written and the form stays
                    ' open.
                    If Not Insert_AcqItem() Then Exit Sub
                End If
                ' Runs even when no row is checked, in which case only the document header is
                ' stored.
                If Insert_CMPDoc() Then
                    Dim db As New DbExecute
                    MessageBox.Show(getMessage("บันทึกข้อมูลเรียบร้อยแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)

                    Cursor = Cursors.WaitCursor
                    Dim CMPID As String = ""
                    CMPID = _CMPID
                    Dim dsDoc As New DataTable
                    ' Fetches the saved document by _CMPID to show it in the print preview.
                    dsDoc = objDoc.GetDocument("cmp", "", True, CMPID, "", 0, "", acqSort.Defaultvalue)
                    Dim frmprint As New FrmShowDocument(dsDoc, FrmShowDocument.Doc.cmp)
                    ' The print flag is written only when the preview dialog returns OK. Its value
                    ' is the preview's _PrintStatus, written unquoted.
                    If frmprint.ShowDialog() = Windows.Forms.DialogResult.OK Then
                        Try
                            strSQL = "update lib_acqcmpdoc set "
                            strSQL &= " printflag=" & frmprint._PrintStatus & ""
                            strSQL &= " where CMPID=" & CMPID & ""
                            db.Execute(strSQL)
                        Catch ex As Exception
                            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 6, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        End Try
                    End If
                    Cursor = Cursors.Default
                    ' OK is returned only after the document insert has succeeded. If that insert
                    ' fails, the form stays open.
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                    Me.Close()
                End If
            End If
        End If
    End Sub

#End Region

#Region "DataGrid Event"
    ''' <summary>
    ''' Writes a 1-based row number into column 1, so the numbers follow the current display order
    ''' even after sorting.
    ''' </summary>
    Private Sub dgvSuggestion_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles dgvSuggestion.RowPrePaint
        ' Only when it differs: under Mono a new value repaints the row and raises this again.
        If CStr(dgvSuggestion.Rows(e.RowIndex).Cells(1).Value) <> CStr(e.RowIndex + 1) Then dgvSuggestion.Rows(e.RowIndex).Cells(1).Value = e.RowIndex + 1
    End Sub

#Region "CheckBox"
    ''' <summary>
    ''' Sets every row's checkbox to match the select-all box. DoEvents lets the grid repaint after
    ''' each row.
    ''' </summary>
    Private Sub ckbAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckbAll.Click
        'รายการสำเนา
        If dgvSuggestion.RowCount > 0 Then
            Try
                Cursor = Cursors.WaitCursor
                If ckbAll.Checked Then
                    'Check All Items In Grid
                    For i As Integer = 0 To dgvSuggestion.RowCount - 1
                        dgvSuggestion.Rows(i).Cells(0).Value = CType(True, Boolean)
                        Application.DoEvents()
                    Next
                Else
                    'Uncheck All Items In Grid
                    For i As Integer = 0 To dgvSuggestion.RowCount - 1
                        dgvSuggestion.Rows(i).Cells(0).Value = CType(False, Boolean)
                        Application.DoEvents()
                    Next
                End If
                Cursor = Cursors.Default
            Catch ex As Exception
                MessageBox.Show("Error while checking all items", "", MessageBoxButtons.OK)
                Cursor = Cursors.Default
            End Try
        End If
    End Sub


    ''' <summary>
    ''' Keeps the select-all box in step after a cell click. EndEdit commits the pending checkbox
    ''' edit first. If select-all is on, any empty or unchecked row turns it off. If it is off,
    ''' empty rows are skipped and counted as nothing. For example, 3 rows all True give check = 3,
    ''' which equals the row count, so select-all turns on. One empty row keeps it off.
    ''' </summary>
    Private Sub dgvSuggestion_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvSuggestion.CellContentClick
        'รายชื่อสำเนา
        Try
            Cursor = Cursors.WaitCursor
            dgvSuggestion.EndEdit()
            If dgvSuggestion.Rows.Count > 0 Then
                Dim check As Integer = 0
                Dim BIBID As String = dgvSuggestion.CurrentRow.Cells("Colacqbibid").Value.ToString
                If ckbAll.Checked Then
                    'If not all items is checked in grid then set check all status to false
                    For index As Integer = 0 To dgvSuggestion.RowCount - 1
                        If dgvSuggestion.Rows(index).Cells(0).Value Is Nothing Then
                            ckbAll.Checked = False
                            Cursor = Cursors.Default
                            Exit Sub
                        ElseIf CBool(dgvSuggestion.Rows(index).Cells(0).Value) = False Then
                            ckbAll.Checked = False
                            Cursor = Cursors.Default
                            Exit Sub
                        End If
                    Next
                ElseIf Not ckbAll.Checked Then
                    'หากเช็คทุกรายการ แล้ว set เช็คค้างไว้
                    For index As Integer = 0 To dgvSuggestion.RowCount - 1
                        If dgvSuggestion.Rows(index).Cells(0).Value Is Nothing Then
                            Continue For
                        ElseIf CBool(dgvSuggestion.Rows(index).Cells(0).Value) = False Then
                            Cursor = Cursors.Default
                            Exit Sub
                        ElseIf CBool(dgvSuggestion.Rows(index).Cells(0).Value) = True Then
                            check += 1
                        End If
                    Next
                    If check = dgvSuggestion.Rows.Count Then ckbAll.Checked = True
                End If
            End If
            Cursor = Cursors.Default
        Catch ex As Exception
            Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' A click on any cell toggles the current row's Colckb checkbox. The screen mouse position is
    ''' converted to grid coordinates, and clicks on headers or empty space are ignored.
    ''' </summary>
    Private Sub dgvSuggestion_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvSuggestion.Click
        If dgvSuggestion.RowCount > 0 Then
            Dim hit As DataGridView.HitTestInfo = dgvSuggestion.HitTest(dgvSuggestion.PointToClient(Control.MousePosition).X, dgvSuggestion.PointToClient(Control.MousePosition).Y)
            If hit.Type <> DataGridViewHitTestType.Cell Then Exit Sub
            If CBool(dgvSuggestion.CurrentRow.Cells("Colckb").Value) = True Then
                dgvSuggestion.CurrentRow.Cells("Colckb").Value = False
            Else
                dgvSuggestion.CurrentRow.Cells("Colckb").Value = True
            End If
        End If
    End Sub

#End Region

    Private Sub rdbTH_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbTH.CheckedChanged
        ' A switch raises both buttons' events; the one turned on loads.
        If Not rdbTH.Checked Then Exit Sub
        ' Reloading replaces the number, subject, body, footer, signer and position with template
        ' text, so any edits made before switching language are lost.
        Load_ComplimentTemplate()
    End Sub

    Private Sub rdbEN_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbEN.CheckedChanged
        ' A switch raises both buttons' events; the one turned on loads.
        If Not rdbEN.Checked Then Exit Sub
        Load_ComplimentTemplate()
    End Sub

#End Region
End Class
