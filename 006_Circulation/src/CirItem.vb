' Loads one library item from an Oracle database through BelsaVik's DbExecute and exposes it as
' mostly read-only properties, alongside shared lookups that each fetch one column or one table
' for a given item id. On the instance path, the id-taking constructor stores the id and calls
' getiteminfo, which joins the item, class, bib, collection and status tables in one query and
' fills the private fields. Later instance methods (AllowBorrow, the accompanying-item and lost
' checks, and the status and alert updates) key off that stored itemid. updateItemstatus and
' foundLostItem write to the database and then call getiteminfo again, so the properties match the
' changed row. Each database error text is shown in a message box headed by a code of the form
' "03.9.n.m".
Imports Oracle.ManagedDataAccess.Client
Imports BelsaVik

Public Class CirItem
    Const FormID As Integer = 9
    ''' <summary>
    ''' A single instance buffer that every instance method overwrites with its own statement before
    ''' running it, so no method can rely on SQL text left by another.
    ''' </summary>
    Dim strSQL As String
    ''' <summary>
    ''' Set when the item query fails or succeeds with no rows. It is never reset to False, so a reused
    ''' instance keeps it after a later successful load.
    ''' </summary>
    Public itemNotFound As Boolean = False
    ''' <summary>
    ''' Gates only the not-found message in getiteminfo. Database error boxes appear whatever this
    ''' is set to.
    ''' </summary>
    Dim ShowMsgBox As Boolean = True

    '1
    Private itemid_ As String
    '2
    Private Barcode_ As String
    '3
    Private Bibid_ As String
    '4
    Private Callno_ As String
    '5
    Private unit_ As String
    '6
    Private author_ As String
    '7
    Public title_ As String
    '8
    Private locationID_ As String
    '9
    Private currentLocationID_ As String
    '10
    Private itemstatusID_ As String
    '11
    Private price As Double
    '12
    Private cirPeriodFlag_ As String
    '13
    Private maxdayItemclasscheckout_ As String
    '14
    Private cirflag_ As String
    '15
    Private itemclassID_ As String
    '16
    Private CDmedia_ As Boolean
    '17
    Private reservebook_ As Boolean
    '18
    Private itemclassName_ As String
    '19
    Private collectionID_ As String
    '20
    Private collectionName_ As String
    ' 21
    Private countcheckout As String
    ' 22
    Private CHKOUTALERT As String
    ' 23
    Private CHKINALERT As String

    '1
    Public ReadOnly Property itemid As String
        Get
            Return itemid_
        End Get
    End Property
    '2
    Public ReadOnly Property Barcode As String
        Get
            Return Barcode_
        End Get
    End Property
    '3
    Public ReadOnly Property BibID As String
        Get
            Return Bibid_
        End Get
    End Property
    '4
    Public ReadOnly Property Callno As String
        Get
            Return Callno_
        End Get
    End Property
    '5
    Public ReadOnly Property unit As String
        Get
            Return unit_
        End Get
    End Property
    '6
    Public ReadOnly Property Author As String
        Get
            Return author_
        End Get
    End Property
    '7
    Public ReadOnly Property title As String
        Get
            Return title_
        End Get
    End Property
    '8
    Public ReadOnly Property locationID As String
        Get
            Return locationID_
        End Get
    End Property
    '9
    Public ReadOnly Property currentLocationID As String
        Get
            Return currentLocationID_
        End Get
    End Property
    '10
    Public Property itemstatusID As String
        Get
            Return itemstatusID_
        End Get
        Set(value As String)
            ' Changes only the in-memory value. Nothing here writes it back, and the next
            ' getiteminfo replaces it. AllowBorrow reads this value, so changing it alters that
            ' check for this instance.
            itemstatusID_ = value
        End Set
    End Property
    '11
    Public ReadOnly Property itemPrice As Double
        Get
            Return price
        End Get
    End Property
    '12
    Public ReadOnly Property cirPeriodFlag As String
        Get
            Return cirPeriodFlag_
        End Get
    End Property
    '13
    Public ReadOnly Property maxdayItemclassCheckout As String
        Get
            Return maxdayItemclasscheckout_
        End Get
    End Property
    '14
    Public Property CirFlag As String
        Get
            Return cirflag_
        End Get
        Set(value As String)
            ' getiteminfo assigns through this setter. As with itemstatusID, a caller's change
            ' stays in memory until the next reload.
            cirflag_ = value
        End Set
    End Property
    '15
    Public ReadOnly Property itemclassID As String
        Get
            Return itemclassID_
        End Get
    End Property
    '16
    Public ReadOnly Property CdMedia As Boolean
        Get
            Return CDmedia_
        End Get
    End Property
    '17
    Public ReadOnly Property Reservebook As Boolean
        Get
            Return reservebook_
        End Get
    End Property
    '18
    Public ReadOnly Property itemclassName As String
        Get
            Return itemclassName_
        End Get
    End Property
    '19
    Public ReadOnly Property collectionID As String
        Get
            Return collectionID_
        End Get
    End Property
    '20
    Public ReadOnly Property collectionName As String
        Get
            Return collectionName_
        End Get
    End Property
    '21
    Public ReadOnly Property CheckInAlert As String
        Get
            Return CHKINALERT
        End Get
    End Property
    '22
    Public Property CheckOutAlert As String
        Get
            Return CHKOUTALERT
        End Get
        Set(value As String)
            ' UpdateCHKOUTALERT persists whatever value was last set here. Setting it alone does
            ' not touch the database.
            CHKOUTALERT = value
        End Set
    End Property

    ''' <summary>
    ''' หาบาร์โค้ดจากไอดี
    ''' </summary>
    ''' <param name="itemid"></param>
    ''' <returns></returns>
    Public Shared Function GetItemBarcode(itemid As String) As String
        ' The single-value shared lookups all follow this pattern: one bound parameter, GetResult
        ' for one value, and a message plus an empty string only when DbExecute reports error
        ' text. If GetResult yields Nothing with no error text, Nothing goes back to the caller
        ' unchanged.
        Dim Sql As String
        Sql = "select barcode from lib_item where itemid = :itemid "
        Dim sqlarg() As BelsaVik.Database.SQLParam = {New BelsaVik.Database.SQLParam(":itemid", itemid, OracleDbType.Varchar2, 100)}
        Dim dbex As New BelsaVik.Database.DbExecute
        Dim res As String
        res = dbex.GetResult(Sql, sqlarg)
        If IsNothing(res) Then
            If dbex.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 1, 0) & vbNewLine & dbex.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                res = ""
            End If
        End If
        Return res
    End Function


    ''' <summary>
    ''' หาไอดีจากบาร์โค้ด
    ''' </summary>
    ''' <param name="barcode"></param>
    ''' <returns></returns>
    Public Shared Function GetItemID(barcode As String) As String
        Dim Sql As String
        ' Only rows with controlstatus 1 match, the same filter getiteminfo uses. GetItemBarcode
        ' has no such filter, so the two lookups are not exact inverses for items with another
        ' control status.
        Sql = "select itemid from lib_item where barcode = :barcode and controlstatus = 1 "
        Dim sqlarg() As BelsaVik.Database.SQLParam = {New BelsaVik.Database.SQLParam(":barcode", barcode, OracleDbType.Varchar2, 100)}
        Dim dbex As New BelsaVik.Database.DbExecute
        Dim res As String
        res = dbex.GetResult(Sql, sqlarg)
        If IsNothing(res) Then
            If dbex.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 2, 0) & vbNewLine & dbex.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                res = ""
            End If
        End If
        Return res
    End Function

    ''' <summary>
    ''' หา bibId จาก itemid
    ''' </summary>
    ''' <param name="itemid"></param>
    ''' <returns></returns>
    Public Shared Function GetBibID(itemid As String) As String
        Dim Sql As String
        Sql = "select bibid from lib_item where itemid = :itemid "
        Dim sqlarg() As BelsaVik.Database.SQLParam = {New BelsaVik.Database.SQLParam(":itemid", itemid, OracleDbType.Varchar2, 100)}
        Dim dbex As New BelsaVik.Database.DbExecute
        Dim res As String
        res = dbex.GetResult(Sql, sqlarg)
        If IsNothing(res) Then
            If dbex.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 3, 0) & vbNewLine & dbex.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                res = ""
            End If
        End If
        Return res
    End Function

    Public Shared Function GetItemStatusName(itemstatusid As String) As String
        Dim Sql As String
        Sql = "select "
        ' The "en" culture reads the itemstatusname column and any other culture reads
        ' itemstatusdesc. Both are aliased to itemstatusname, so callers read one column name
        ' either way.
        If LocalSettings.Default.SysCulture.ToString = "en" Then
            Sql &= " itemstatusname as itemstatusname "
        Else
            Sql &= " itemstatusdesc as itemstatusname "
        End If
        Sql &= " from lib_itemstatus "
        Sql &= " where itemstatusid = :itemstatusid  "
        Dim sqlarg() As BelsaVik.Database.SQLParam = {New BelsaVik.Database.SQLParam(":itemstatusid", itemstatusid, OracleDbType.Varchar2, 100)}
        Dim dbex As New BelsaVik.Database.DbExecute
        Dim res As String
        res = dbex.GetResult(Sql, sqlarg)
        If IsNothing(res) Then
            If dbex.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 4, 0) & vbNewLine & dbex.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                res = ""
            End If
        End If
        Return res
    End Function

    Public Shared Function getItemhold(itemid As String, Optional orderbyqueue As Boolean = False) As DataTable
        Dim strSQL As String = ""
        ' Returns this item's holds joined to the holding patron, that patron's location and the
        ' hold status text. Left joins keep a hold row even when the patron, member, prefix or
        ' location record is missing.
        strSQL = " select u.barcode,h.userid,h.holdid, h.holddate,h.holdtime,h.holdstatus,h.queueno,h.locationid pickuplocationid ,u.locationid, l.locationnamethai  userlocationname,  "
        If LocalSettings.Default.SysCulture.ToString = "en" Then
            ' The English name puts a space after the prefix abbreviation, while the Thai branch
            ' joins prefix and first name directly. nvl falls back to the other language's prefix
            ' when the preferred one is null.
            strSQL &= " nvl(mf.prefixabbnameeng,mf.prefixabbnamethai) || ' ' || m.fnameeng || ' ' || m.lnameeng as Patronname"
            strSQL &= " ,s.statusnameeng as statusname   "
        Else
            strSQL &= " nvl(mf.prefixabbnamethai,mf.prefixabbnameeng) || m.fnamethai || ' ' || m.lnamethai as Patronname"
            strSQL &= " ,s.statusnamethai as statusname "
        End If
        strSQL &= "   from lib_ciritemhold h "
        strSQL &= "    left join lib_ptuser u on h.userid = u.userid"
        strSQL &= "    left join lib_ptmember  m on u.memberid = m.memberid "
        strSQL &= "    left join lib_prefix mf on m.prefixid = mf.prefixid "
        strSQL &= "    left join lib_ciritemholdstatus  s on s.holdstatus = h.holdstatus "
        strSQL &= "    left join lib_location l on u.locationid = l.locationid "
        strSQL &= "    where(h.ItemID= :itemid )"
        ' Only holds with status 0, 1 or 5 and hold type 0 are listed. Any other status or type is
        ' excluded whatever its date.
        strSQL &= "    and h.holdstatus in ('0','1','5') "
        strSQL &= "     and h.holdtype = 0 "
        ' With orderbyqueue True, rows come by queue number ascending. Otherwise the newest hold
        ' date comes first, with hold time ascending within the same date.
        If orderbyqueue Then
            strSQL &= "   order by h.queueno asc"
        Else
            strSQL &= "   order by h.holddate desc, h.holdtime"
        End If
        Dim dt As DataTable
        Dim sqlarg() As BelsaVik.Database.SQLParam = {New BelsaVik.Database.SQLParam(":itemid", itemid, OracleDbType.Varchar2, 100)}

        Dim dbex As New BelsaVik.Database.DbExecute
        dt = dbex.GetRows(strSQL, sqlarg)
        ' On error text the caller gets Nothing. A Nothing from GetRows without error text also
        ' reaches the caller as Nothing, so callers must check for it before reading Rows.
        If IsNothing(dt) Then
            If dbex.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 5, 0) & vbNewLine & dbex.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return Nothing
            End If
        End If
        Return dt

    End Function

    Public Shared Function checkoutHistory(itemid As String) As DataTable
        Dim strSQL As String = ""
        ' Lists only completed loans, newest checkout first. lib_ptmember and lib_prefix are
        ' joined three times under separate aliases: for the borrower, for the officer in
        ' borrofficer and for the officer in recofficer.
        strSQL = " select u.barcode,c.userid, c.checkoutdate,c.checkouttime,c.duedate,c.duetime,c.returndate,c.returntime,"
        If LocalSettings.Default.SysCulture.ToString = "en" Then
            strSQL &= " nvl(mf.prefixabbnameeng,mf.prefixabbnamethai) || ' ' || m.fnameeng || ' ' || m.lnameeng as patronname"
            strSQL &= "  , nvl(ff.prefixabbnameeng,ff.prefixabbnamethai) || ' ' || fm.fnameeng || ' ' || fm.lnameeng as borofficername"
            ' Oracle treats null as empty in ||, so a loan whose officer or member record is
            ' missing still appears, with a name made of the separator spaces only.
            strSQL &= "  , nvl(rff.prefixabbnameeng,rff.prefixabbnamethai) || rfm.fnameeng || ' ' || rfm.lnameeng as recofficername"
        Else
            strSQL &= " nvl(mf.prefixabbnamethai,mf.prefixabbnameeng) || m.fnamethai || ' ' || m.lnamethai as patronname"
            strSQL &= "  , nvl(ff.prefixabbnamethai,ff.prefixabbnameeng) || fm.fnamethai || ' ' || fm.lnamethai as borofficername"
            strSQL &= "  , nvl(rff.prefixabbnamethai,rff.prefixabbnameeng) || rfm.fnamethai || ' ' || rfm.lnamethai as recofficername"

        End If
        strSQL &= "   from lib_circulation  c "
        strSQL &= "    left join lib_ptuser u on c.userid = u.userid"
        strSQL &= "    left join lib_ptmember  m on u.memberid = m.memberid "
        strSQL &= "    left join lib_prefix mf on m.prefixid = mf.prefixid "
        strSQL &= "    left join lib_ptofficer f on c.borrofficer = f.officerid "
        strSQL &= "    left join lib_ptmember fm on f.memberid = fm.memberid "
        strSQL &= "    left join lib_prefix ff on fm.prefixid = ff.prefixid "
        strSQL &= "    left join lib_ptofficer rf on c.recofficer = rf.officerid "
        strSQL &= "    left join lib_ptmember rfm on rf.memberid = rfm.memberid "
        strSQL &= "    left join lib_prefix rff on rfm.prefixid = rff.prefixid "
        strSQL &= "    where(c.itemid= :itemid )"
        ' A loan still out (returndate null) never appears here. IsMainItemIncir is the method
        ' that looks at open loans.
        strSQL &= "    and c.returndate is not null "
        strSQL &= "   order by c.checkoutdate desc,checkouttime desc"
        Dim dt As DataTable
        Dim sqlarg() As BelsaVik.Database.SQLParam = {New BelsaVik.Database.SQLParam(":itemid", itemid, OracleDbType.Varchar2, 100)}

        Dim dbex As New BelsaVik.Database.DbExecute
        dt = dbex.GetRows(strSQL, sqlarg)
        If IsNothing(dt) Then
            If dbex.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 6, 0) & vbNewLine & dbex.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return Nothing
            End If
        End If
        Return dt

    End Function

    Public Shared Function getitemclassid(itemid As String) As String
        Dim Sql As String
        Sql = "select itemclassid from lib_item where itemid = :itemid "
        Dim sqlarg() As BelsaVik.Database.SQLParam = {New BelsaVik.Database.SQLParam(":itemid", itemid, OracleDbType.Varchar2, 100)}
        Dim dbex As New BelsaVik.Database.DbExecute
        Dim res As String
        res = dbex.GetResult(Sql, sqlarg)
        If IsNothing(res) Then
            If dbex.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 7, 0) & vbNewLine & dbex.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                res = ""
            End If
        End If
        Return res
    End Function

    Public Shared Function getitemclassname(itemid As String) As String
        Dim Sql As String
        ' The inner join means an item whose class id has no lib_itemclass row yields no value,
        ' just like an unknown item id.
        Sql = "select itemclassname from lib_item i join lib_itemclass c on i.itemclassid = c.itemclassid  where i.itemid = :itemid "
        Dim sqlarg() As BelsaVik.Database.SQLParam = {New BelsaVik.Database.SQLParam(":itemid", itemid, OracleDbType.Varchar2, 100)}
        Dim dbex As New BelsaVik.Database.DbExecute
        Dim res As String
        res = dbex.GetResult(Sql, sqlarg)
        If IsNothing(res) Then
            If dbex.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 8, 0) & vbNewLine & dbex.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                res = ""
            End If
        End If
        Return res
    End Function


    Public Shared Function getitemcollection(itemid As String) As String
        Dim Sql As String
        Sql = "select collectionid from lib_item where itemid = :itemid "
        Dim sqlarg() As BelsaVik.Database.SQLParam = {New BelsaVik.Database.SQLParam(":itemid", itemid, OracleDbType.Varchar2, 100)}
        Dim dbex As New BelsaVik.Database.DbExecute
        Dim res As String
        res = dbex.GetResult(Sql, sqlarg)
        If IsNothing(res) Then
            If dbex.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 9, 0) & vbNewLine & dbex.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                ' Unlike the lookups above, this returns "0" instead of an empty string on error,
                ' so callers can tell an error from a real collection id only by that value.
                res = "0"
            End If
        End If
        Return res
    End Function


    Public Shared Function GetItemstatus(itemid As String) As String
        Dim Sql As String
        Sql = "select itemstatusid from lib_item where itemid = :itemid "
        Dim sqlarg() As BelsaVik.Database.SQLParam = {New BelsaVik.Database.SQLParam(":itemid", itemid, OracleDbType.Varchar2, 100)}
        Dim dbex As New BelsaVik.Database.DbExecute
        Dim res As String
        res = dbex.GetResult(Sql, sqlarg)
        If IsNothing(res) Then
            If dbex.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 10, 0) & vbNewLine & dbex.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                ' Also returns "0" on error, so a caller cannot tell a failed read from a stored
                ' status id of "0".
                res = "0"
            End If
        End If
        Return res
    End Function

    ''' <summary>
    ''' Leaves itemid_ and every other field at its default. Instance methods built on itemid
    ''' therefore query with an unset id, and the only way to assign itemid_ from outside is the
    ''' other constructor.
    ''' </summary>
    Public Sub New()

    End Sub
    ''' <summary>
    ''' The id and ShowMsgBox are stored before getiteminfo runs because the load reads both. The
    ''' load's Boolean result is discarded, so callers check itemNotFound after constructing.
    ''' </summary>
    Public Sub New(_itemid As String, Optional _showMsgbox As Boolean = True)
        itemid_ = _itemid
        ShowMsgBox = _showMsgbox
        getiteminfo()
    End Sub
    ''' <summary>
    ''' ใส่ไอดี แล้ว ฟังก์ชั่นนี้จะใส่ค่าให้ตัวแปรในคลาส
    ''' </summary>
    ''' <returns></returns>
    Public Function getiteminfo() As Boolean
        ' One row carries item, class, bib, collection and status columns, so the fields below
        ' come from a single round trip. The selected lang and copy columns are used only to build
        ' the display call number.
        strSQL = "select lib_item.itemid,  lib_item.barcode,  lib_item.callno,"
        strSQL &= " lib_item.bibid, lib_item.itemclassid, lib_item.chkoutalert,"
        strSQL &= " lib_item.unit, lib_item.copy, lib_item.price, lib_item.cirperiodflag, lib_item.itemstatusid,"
        strSQL &= " lib_item.locationid, lib_item.currentlocationid,"
        strSQL &= " lib_item.chkinalert ,lib_item.chkoutalert,"
        strSQL &= " lib_itemstatus.cirflag, lib_itemstatus.itemstatusdesc, "
        strSQL &= " lib_itemclass.itemclassname, lib_itemclass.spccirtype, lib_itemclass.cirmaxdaycheckout,"
        strSQL &= " lib_bibinfo.title, lib_bibinfo.author,lib_bibinfo.lang,"
        strSQL &= " lib_collection.collectionid, lib_collection.collectionname"
        strSQL &= " from lib_item left join lib_itemclass on lib_item.itemclassid = lib_itemclass.itemclassid"
        strSQL &= " left join lib_bibinfo on lib_item.bibid        =lib_bibinfo.bibid"
        strSQL &= " left join lib_collection on lib_item.collectionid =lib_collection.collectionid "
        strSQL &= " left join lib_itemstatus on lib_item.itemstatusid =lib_itemstatus.itemstatusid"
        ' Comparing lib_item.itemclassid with the left-joined class column drops items whose class
        ' has no match. Such an item takes the empty-result path just like an unknown id.
        strSQL &= " where (lib_item.itemclassid = lib_itemclass.itemclassid)"
        strSQL &= " and(lib_item.itemid      = :itemid)"
        ' Only items with control status 1 load. Others count as not found.
        strSQL &= " AND CONTROLSTATUS = 1 "

        Dim sqlarg() As BelsaVik.Database.SQLParam = {New BelsaVik.Database.SQLParam(":itemid", itemid, OracleDbType.Varchar2, 100)}

        Dim dbex As New BelsaVik.Database.DbExecute
        Dim res As DataTable = dbex.GetRows(strSQL, sqlarg)
        ' When GetRows returns Nothing without error text, both inner branches are skipped. The
        ' fields and itemNotFound keep their earlier values and the method returns True.
        If IsNothing(res) Then
            If dbex.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 11, 0) & vbNewLine & dbex.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                itemNotFound = True
                Return False
            End If

        ElseIf res.Rows.Count = 0 Then
            ' The fields are not cleared here, so a reused instance keeps the previous item's
            ' values next to the raised flag.
            itemNotFound = True
            If ShowMsgBox Then
                MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "ไม่พบข้อมูลทรัพยากร"))
            End If
        ElseIf res.Rows.Count > 0 Then
            ' Only the first row is read. Besides the call number built below, an empty price
            ' becomes 0. spccirtype "1" sets reservebook_ and "2" sets CDmedia_, so at most one of
            ' the two is True and any other value leaves both False.
            With res.Rows(0)
                '1
                itemid_ = .Item("itemid").ToString
                '2
                Barcode_ = .Item("barcode").ToString
                '3
                Bibid_ = .Item("bibid").ToString
                '4
                Callno_ = .Item("callno").ToString
                Dim lang As String = ""
                ' The copy label depends on the bib language: "tha" picks the Thai abbreviation
                ' and any other value, including empty, picks "C.".
                If .Item("lang").ToString = "tha" Then
                    lang = "ฉ."
                Else
                    lang = "C."
                End If
                ' With an empty call number, Callno_ keeps the empty value read above and no unit
                ' or copy is appended.
                If .Item("callno").ToString <> "" Then
                    ' Example: callno "QA76", unit "v.2", copy "3", lang "eng" gives "QA76 v.2
                    ' C.3". The same row with copy "1" gives "QA76 v.2".
                    Callno_ = .Item("callno").ToString & " " & .Item("unit").ToString
                    If .Item("copy").ToString <> "" Then
                        ' A copy number is appended only when it is above 1, so a first copy shows
                        ' no label.
                        If CInt(.Item("copy").ToString) > 1 Then
                            Callno_ &= " " & lang & .Item("copy").ToString
                        End If
                    End If
                End If
                '5
                unit_ = .Item("unit").ToString
                '6
                author_ = .Item("author").ToString
                '7
                title_ = .Item("title").ToString
                '8
                locationID_ = .Item("locationid").ToString
                '9
                currentLocationID_ = .Item("currentlocationid").ToString
                '10
                itemstatusID_ = .Item("itemstatusid").ToString
                '11
                price = If(.Item("price").ToString = "", 0, CDbl(.Item("price").ToString))
                '12
                cirPeriodFlag_ = .Item("cirperiodflag").ToString
                '13
                CirFlag = .Item("cirflag").ToString
                '14
                itemclassID_ = .Item("itemclassid").ToString
                '15
                itemclassName_ = .Item("itemclassname").ToString
                '16
                reservebook_ = If(.Item("spccirtype").ToString = "1", True, False)
                '17
                CDmedia_ = If(.Item("spccirtype").ToString = "2", True, False)
                '18
                collectionID_ = .Item("collectionid").ToString
                '19
                collectionName_ = .Item("collectionname").ToString
                '20
                countcheckout = .Item("chkoutalert").ToString
                '21
                CHKINALERT = .Item("chkinalert").ToString
                '22
                CHKOUTALERT = .Item("chkoutalert").ToString
                '14
                maxdayItemclasscheckout_ = .Item("cirmaxdaycheckout").ToString

            End With
        End If
        ' Returns True on every other path, including an empty result. A database error returns
        ' False above and sets itemNotFound, as the empty result does.
        Return True
    End Function

    ''' <summary>
    ''' Blocks borrowing only when all three conditions hold. For example, CirFlag "0", status "5"
    ''' and cirPeriodFlag "0" is refused, but the same item with status "2" or with cirPeriodFlag
    ''' "1" is allowed. A refusal shows a warning before returning False.
    ''' </summary>
    Public Function AllowBorrow() As Boolean
        Dim res As Boolean = True
        If CirFlag = "0" And itemstatusID <> "2" And cirPeriodFlag = "0" Then
            ' The status name comes from a separate query made only when the warning is shown,
            ' using the culture choice in GetItemStatusName.
            MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "ทรัพยากรสถานะ {0} ไม่อนุญาตให้ยืม", CirItem.GetItemStatusName(itemstatusID)), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            res = False
        End If

        Return res
    End Function
    ''' <summary>
    ''' เอาไอดีแม่ว่าของไอดีตัวลูก
    ''' </summary>
    ''' <returns></returns>
    Public Function FindCompanyBack() As String
        ' lib_accompanying links an itemid to an itemidlinkto. This reads the link target of this
        ' item, and FindMainItem reads the same table in the reverse direction. Unlike the shared
        ' lookups, a Nothing result always becomes an empty string, whether or not there was an
        ' error.
        strSQL = " select itemidlinkto "
        strSQL &= " from lib_accompanying"
        strSQL &= " where (itemid= :itemid )"

        Dim sqlarg() As BelsaVik.Database.SQLParam = {New BelsaVik.Database.SQLParam(":itemid", itemid, OracleDbType.Varchar2, 100)}

        Dim dbex As New BelsaVik.Database.DbExecute
        Dim res As String = dbex.GetResult(strSQL, sqlarg)
        If IsNothing(res) Then
            If dbex.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 12, "1") & vbNewLine & dbex.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
            res = ""
        End If
        Return res
    End Function

    Public Function FindMainItem() As String
        ' The reverse of FindCompanyBack: it finds the item whose link target is this item, and
        ' returns an empty string when there is none or on error.
        strSQL = " select itemid "
        strSQL &= " from lib_accompanying"
        strSQL &= " where (itemidlinkto= :itemid )"

        Dim sqlarg() As BelsaVik.Database.SQLParam = {New BelsaVik.Database.SQLParam(":itemid", itemid, OracleDbType.Varchar2, 100)}

        Dim dbex As New BelsaVik.Database.DbExecute
        Dim res As String = dbex.GetResult(strSQL, sqlarg)
        If IsNothing(res) Then
            If dbex.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 13, "1") & vbNewLine & dbex.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
            res = ""
        End If
        Return res
    End Function

    ''' <summary>
    ''' ตรวจสอบว่าเป็น item แม่ ที่ยังไม่คืน ผลเป็น dueDate
    ''' </summary>
    ''' <returns></returns>
    Public Function IsMainItemIncir() As String
        Dim Sql As String
        Dim res As String
        ' Returns the due date of an open loan (returndate null) of the item that links to this
        ' one. It returns an empty string when that item is not on loan or no such link exists.
        Sql = "select c.duedate from lib_circulation c "
        Sql &= " where c.itemid = ( select itemid "
        Sql &= " from lib_accompanying"
        Sql &= " where itemidlinkto= :itemid ) "
        Sql &= " and c.returndate is null "
        Dim sqlarg() As BelsaVik.Database.SQLParam = {New BelsaVik.Database.SQLParam(":itemid", itemid, OracleDbType.Varchar2, 100)}
        Dim dbex As New BelsaVik.Database.DbExecute
        res = dbex.GetResult(Sql, sqlarg)
        If IsNothing(res) Then
            If dbex.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 14, "1") & vbNewLine & dbex.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
            res = ""
        End If
        Return res

    End Function

    ''' <summary>
    ''' ตรวจสอบว่าไอดีแม่ mainItem นี้ ง หายไว้ เอาไอดีแม่ว่าของไอดีตัวลูก
    ''' </summary>
    ''' <returns></returns>
    Public Function IsCompanyInLost() As String
        ' Returns the circulation itemid of this item's link target when any of its loans has an
        ' inform-lost record. There is no closedate filter, so lost reports that are already
        ' closed also count.
        strSQL = " select c.itemid "
        strSQL &= " from lib_cirinformlost l,  lib_circulation c"
        strSQL &= " where c.cirid = l.cirid"
        strSQL &= " and c.itemid =  (select itemidlinkto from lib_accompanying where itemid= :itemid  )"
        Dim sqlarg() As BelsaVik.Database.SQLParam = {New BelsaVik.Database.SQLParam(":itemid", itemid, OracleDbType.Varchar2, 100)}
        Dim dbex As New BelsaVik.Database.DbExecute
        Dim dt As DataTable = dbex.GetRows(strSQL, sqlarg)
        If IsNothing(dt) Then
            If dbex.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 15, "1") & vbNewLine & dbex.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
            ' A failed query and a clean empty result both return an empty string, so callers read
            ' "" as "not lost" in either case.
            Return ""
        ElseIf dt.Rows.Count = 0 Then
            Return ""
        ElseIf dt.Rows.Count > 0 Then
            Return dt.Rows(0)("itemid").ToString
        Else
            Return ""
        End If

    End Function

    ''' <summary>
    ''' Writes the in-memory CHKOUTALERT value to this item's row. It does not reload the instance,
    ''' and it reports failure only through the message box, so the caller gets no success flag.
    ''' </summary>
    Friend Sub UpdateCHKOUTALERT()
        strSQL = "Update LIB_Item"
        strSQL &= " set CHKOUTALERT= :chkoutalert "
        strSQL &= " WHERE(ItemID = :itemid)"
        Dim sqlarg() As BelsaVik.Database.SQLParam = {
                New BelsaVik.Database.SQLParam(":chkoutalert", CHKOUTALERT, OracleDbType.Varchar2, 100),
                New BelsaVik.Database.SQLParam(":itemid", itemid, OracleDbType.Varchar2, 100)}
        Dim dbex As New BelsaVik.Database.DbExecute
        dbex.Execute(strSQL, sqlarg)
        If dbex.GetError <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 21, 1) & vbNewLine & dbex.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    ''' <summary>
    ''' Returns the item's own circulation period from lib_itemcirperiod, or 0 when there is none.
    ''' In VB a Nothing string compares equal to "", so a missing row also takes the 0 branch.
    ''' </summary>
    Public Function ItemCirPeriod() As Integer
        strSQL = " select cirperiod from lib_itemcirperiod where itemid = :itemid "
        Dim sqlarg() As BelsaVik.Database.SQLParam = {New BelsaVik.Database.SQLParam(":itemid", itemid, OracleDbType.Varchar2, 100)}
        Dim dbex As New BelsaVik.Database.DbExecute
        Dim res As String = dbex.GetResult(strSQL, sqlarg)
        If dbex.GetError <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 16, "1") & vbNewLine & dbex.GetError)
            Return 0
        ElseIf res = "" Then
            Return 0
        Else
            Return CInt(res)
        End If
    End Function

    ''' <summary>
    ''' ตอบ ลองนี้หายไว้ หรือไม่
    ''' </summary>
    ''' <param name="itemid"></param>
    ''' <returns></returns>
    Public Shared Function IsInLostitem(itemid As String) As String
        Dim Sql As String
        Dim res As String
        ' Finds an open lost report for this item: the loan's returntype is 4 and the matching
        ' lib_cirinformlost row has no closedate. It returns that loan's cirid, or an empty string
        ' when none matches or on error.
        Sql = "select c.cirid from lib_circulation c, lib_cirinformlost l "
        Sql &= " where c.cirid = l.cirid "
        Sql &= " and  c.returntype = 4 "
        Sql &= " and c.itemid = :itemid"
        Sql &= " and l.closedate is null"
        Dim sqlarg() As BelsaVik.Database.SQLParam = {New BelsaVik.Database.SQLParam(":itemid", itemid, OracleDbType.Varchar2, 100)}
        Dim dbex As New BelsaVik.Database.DbExecute
        res = dbex.GetResult(Sql, sqlarg)
        If IsNothing(res) Then
            If dbex.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 17, "1") & vbNewLine & dbex.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
            res = ""
        End If
        Return res
    End Function

    ''' <summary>
    ''' The instance overload changes only the status column, then reloads. The Friend shared
    ''' overload with two parameters also sets the current location.
    ''' </summary>
    Private Function updateItemstatus(statusid As String) As Boolean
        Try
            strSQL = " update lib_item set itemstatusid = :itemstatusid "
            strSQL &= " where itemid = :itemid"
            Dim sqlarg() As BelsaVik.Database.SQLParam = {New BelsaVik.Database.SQLParam(":itemstatusid", statusid, OracleDbType.Varchar2, 100),
                                                       New BelsaVik.Database.SQLParam(":itemid", itemid, OracleDbType.Varchar2, 100)}
            Dim dbex As New BelsaVik.Database.DbExecute
            dbex.Execute(strSQL, sqlarg)
            If dbex.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 18, 1) & vbNewLine & dbex.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 18, 2) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try
        ' Reloading makes itemstatusID and CirFlag reflect the new status row. The reload's own
        ' result is ignored, so True means only that the update raised no error text.
        getiteminfo()
        Return True
    End Function

    ''' <summary>
    ''' Sets the status and moves currentlocationid to the configured LibConfig.LocationID for any
    ''' item id. It loads no instance, so an existing CirItem for that id keeps stale values until
    ''' its getiteminfo runs.
    ''' </summary>
    Friend Shared Function updateItemstatus(statusid As String, itemid As String) As Boolean
        Try
            Dim Sql As String
            Sql = "update lib_item set itemstatusid =:status "
            Sql &= " ,currentlocationid =:locid "
            Sql &= " where itemid =:itmid "
            Dim sqlarg() As BelsaVik.Database.SQLParam = {New BelsaVik.Database.SQLParam(":status", statusid, OracleDbType.Varchar2, 100),
                                                       New BelsaVik.Database.SQLParam(":locid", BelsaVik.Library.LibConfig.LocationID, OracleDbType.Varchar2, 100),
                                                       New BelsaVik.Database.SQLParam(":itmid", itemid, OracleDbType.Varchar2, 100)}
            Dim dbex As New BelsaVik.Database.DbExecute
            dbex.Execute(Sql, sqlarg)
            If dbex.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 19, 1) & vbNewLine & dbex.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 19, 2) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try
        Return True
    End Function

    Public Function foundLostItem(Cirid As String) As Boolean

        Try
            ' Closes the lost report for the given loan with close type '4', taking the close
            ' date, time and officer from CirMod.
            strSQL = "update lib_cirinformlost "
            strSQL &= " set closedate = :closedate "
            strSQL &= " ,closetime = :closetime"
            strSQL &= " ,closeofficer = :closeofficer "
            strSQL &= " ,closetype = '4'"
            strSQL &= " where cirid = :cirid"
            ' The closedate is null guard leaves reports that are already closed untouched.
            ' Success depends only on the absence of error text, so a cirid with no open report
            ' still returns True.
            strSQL &= " and closedate is null"

            Dim SqlArg() As BelsaVik.Database.SQLParam = {
                New BelsaVik.Database.SQLParam(":closedate", CirMod.Todate, OracleDbType.Varchar2, 100),
                New BelsaVik.Database.SQLParam(":closetime", CirMod.Totime, OracleDbType.Varchar2, 100),
                New BelsaVik.Database.SQLParam(":closeofficer", CirMod.UserOfficer, OracleDbType.Varchar2, 100),
                New BelsaVik.Database.SQLParam(":cirid", Cirid, OracleDbType.Varchar2, 100)}
            Dim dbex As New BelsaVik.Database.DbExecute
            dbex.Execute(strSQL, SqlArg)
            If dbex.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 20, 1) & vbNewLine & dbex.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 20, 2) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try
        ' Reloads the item so its properties reflect the database after the lost report is closed,
        ' even though this update touches lib_cirinformlost and not lib_item.
        getiteminfo()
        Return True
    End Function

End Class
