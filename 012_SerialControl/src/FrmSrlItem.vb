' Edits one serial item record. getForm stores the keys, reads the holding's 008 subfields when a
' holding id is given, and then runs loadHeader, loadForm and loadItem in that order. loadItem
' depends on loadForm: it selects values in the lists loadForm binds, and it uses the IssueType
' that loadForm reads. For a new item tied to both a check-in and a holding, showdata runs last
' and builds the volume text from the check-in's enumeration and chronology values. isSave checks
' the barcode and then writes the item, its circulation period override, its accompanying links
' and a history row inside one Oracle transaction. The parameterless constructor leaves every
' field unset until getForm is called.
Imports BelsaVik.Member
Imports BelsaVik

Public Class FrmSrlItem
    Inherits BelsaVik._inheritForm
    Implements BelsaVik.ItfSrlItem

    ''' <summary>
    ''' Second part of every "05.formID.step.sub" code shown in the error boxes below, so a message
    ''' can be traced to this form and the step that failed.
    ''' </summary>
    Private Const formID = 47
    ''' <summary>
    ''' Keys given to getForm. When an insert is saved, _itemid is replaced by the newly generated
    ''' id, and every later statement in that save uses the new id.
    ''' </summary>
    Private _bibid, _itemid, _chkid, _holdid As String
    Private _mode As OpenMode
    ''' <summary>
    ''' Item ids linked as accompanying items. loadItem fills this list, and isSave writes it back
    ''' after deleting the item's existing links.
    ''' </summary>
    Dim accomList As New List(Of String)
    ''' <summary>
    ''' Shared by every method and overwritten by each query, so it holds nothing meaningful between
    ''' calls.
    ''' </summary>
    Dim strSQL As String
    ''' <summary>
    ''' Shared command and reader used by loadForm and showdata; isSave declares local variables
    ''' with the same names that hide these two fields.
    ''' </summary>
    Dim Comm As Oracle.ManagedDataAccess.Client.OracleCommand
    Dim DR As Oracle.ManagedDataAccess.Client.OracleDataReader
    Dim Subfield As String
    Dim FC As New SRLFunction
    Dim DA As Oracle.ManagedDataAccess.Client.OracleDataAdapter
    Dim DS As New DataSet
    Dim Lang As String
    ''' <summary>
    ''' SubFields table of the holding's 008 tag, loaded only when a holding id is given. showdata
    ''' reads its first row.
    ''' </summary>
    Dim dtsub As New DataTable
    ''' <summary>
    ''' Set only when a check-in id is present. "50" selects the settings keys ending in "bind" in
    ''' loadItem and btnSetDefault_Click; any other value, including an unset one, takes the plain
    ''' keys.
    ''' </summary>
    Dim IssueType As String

    ''' <summary>
    ''' Populates the form at once by calling getForm with the same arguments.
    ''' </summary>
    Public Sub New(ByVal bibid As String, ByVal itemid As String, ByVal chkid As String, holdid As String, ByVal mode As OpenMode)

        ' This call is required by the designer.
        InitializeComponent()


        getForm(bibid, itemid, chkid, holdid, mode)
    End Sub

    ''' <summary>
    ''' Designer constructor. A caller that uses it must call getForm through ItfSrlItem before
    ''' showing the form.
    ''' </summary>
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Returns Me so a caller holding only the interface can show the filled form. The load order
    ''' matters: loadForm binds the lists and sets IssueType, and loadItem then selects values in
    ''' those lists and reads IssueType.
    ''' </summary>
    Public Function getForm(ByVal bibid As String, ByVal itemid As String, ByVal chkid As String, holdid As String, ByVal mode As OpenMode) As Form Implements ItfSrlItem.getForm
        _bibid = bibid
        _itemid = itemid
        _chkid = chkid
        _holdid = holdid
        _mode = mode

        If _holdid <> "" Then
            ' A new DataSet is assigned to the shared SRLGlobalVar.dsVerify before the search. The
            ' next line then reads the SubFields table from that shared data set.
            SRLGlobalVar.dsVerify = New DataSet
            FC.SearchSubfields("008", _holdid, SRLFunction.MarcType.Holding)
            dtsub = SRLGlobalVar.dsVerify.Tables("SubFields")
        End If

        loadHeader()
        loadForm()
        loadItem()

        ' Runs last so the volume text built from the check-in overwrites anything loadItem put in
        ' txtVolume. An update, or an insert without both ids, keeps the loaded value.
        If _mode = OpenMode.Insert And _chkid <> "" And holdid <> "" Then
            showdata()
        End If

        Return Me
    End Function

    ''' <summary>
    ''' Fills the two-row header grid with bib id and title. The title label is English when
    ''' SysCulture is "en" in any letter case, and the local label otherwise.
    ''' </summary>
    Private Sub loadHeader()
        ' header info
        strSQL = "select bibid, title, author, mattypeid from lib_bibinfo where bibid='" & sqlText(_bibid) & "' "
        Dim db As New Database.DbExecute
        Dim dt As DataTable = db.GetRows(strSQL)
        ' Only a non-empty error message stops the method. The code below expects at least one
        ' lib_bibinfo row for the bib id, because it reads dt.Rows(0) directly.
        If dt Is Nothing Then
            Dim msg = db.GetError
            If msg <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "05", formID, 1, "1") & vbNewLine & msg, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
        End If
        dgvHeader.Rows.Clear()
        With dt.Rows(0)
            '/* Show ชื่อเรื่อง by culture */
            Select Case LocalSettings.Default.SysCulture.ToLower = "en"
                Case True

                    dgvHeader.Rows.Add("Bib ID", .Item("bibid").ToString)
                    dgvHeader.Rows.Add("Title", .Item("title").ToString())
                Case Else
                    dgvHeader.Rows.Add("Bib ID", .Item("bibid").ToString)
                    dgvHeader.Rows.Add("ชื่อเรื่อง", .Item("title").ToString())

            End Select
            '/*----------------------------- End ----- */
            If _mode = OpenMode.Insert AndAlso .Item("mattypeid").ToString = "2" Then ' วารสาร
                cmbCallNo.Text = "Journal"
            End If
        End With
    End Sub

    ''' <summary>
    ''' Reads the check-in's issue type, then binds six lookup lists and the call number list. Each
    ''' list sets DisplayMember and ValueMember before DataSource, so SelectedValue yields the id
    ''' column as soon as the binding happens.
    ''' </summary>
    Private Sub loadForm()
        Dim db As New Database.DbExecute
        ' Without a check-in id, IssueType stays unset and the plain defaults apply. The reader's
        ' Read result is not checked, so the check-in id must exist in lib_srlcheckin.
        If _chkid <> "" Then
            strSQL = "select issuetype from lib_srlcheckin where checkinid= :CheckinID"
            db.OpenConn(Nothing)
            Comm = New Oracle.ManagedDataAccess.Client.OracleCommand(strSQL, db.Conn)
            Comm.Parameters.Add(":CheckinID", _chkid)
            DR = Comm.ExecuteReader()
            DR.Read()
            IssueType = DR.Item("issuetype").ToString
            DR.Close()
            db.CloseConn(Nothing)
        End If

        '--------- itemclass ---------
        strSQL = "select itemclassid, itemclassname from lib_itemclass order by lower(itemclassname)"
        Dim dr1 As DataTable = db.GetRows(strSQL)
        If dr1 Is Nothing Then
            Dim msg = db.GetError
            If msg <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "05", formID, 2, "1") & vbNewLine & msg, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
        End If
        cmbItemClass.DisplayMember = "itemclassname"
        cmbItemClass.ValueMember = "itemclassid"
        cmbItemClass.DataSource = dr1

        '--------- location ---------
        strSQL = "select locationid, locationinitial||' - '||locationnamethai locationname from lib_location order by lower(locationinitial||' - '||locationnamethai)"
        Dim dr2 As DataTable = db.GetRows(strSQL)
        If dr2 Is Nothing Then
            Dim msg = db.GetError
            If msg <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "05", formID, 2, "2") & vbNewLine & msg, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
        End If
        cmbLocation.DisplayMember = "locationname"
        cmbLocation.ValueMember = "locationid"
        cmbLocation.DataSource = dr2

        '--------- current location ---------
        strSQL = "select locationid, locationinitial||' - '||locationnamethai locationname from lib_location order by lower(locationinitial||' - '||locationnamethai)"
        Dim dr3 As DataTable = db.GetRows(strSQL)
        If dr3 Is Nothing Then
            Dim msg = db.GetError
            If msg <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "05", formID, 2, "3") & vbNewLine & msg, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
        End If
        cmbCurLocate.DisplayMember = "locationname"
        cmbCurLocate.ValueMember = "locationid"
        cmbCurLocate.DataSource = dr3

        '--------- collection ---------
        strSQL = "select collectionid, collectionname from lib_collection order by lower(collectionname)"
        Dim dr4 As DataTable = db.GetRows(strSQL)
        If dr4 Is Nothing Then
            Dim msg = db.GetError
            If msg <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "05", formID, 2, "4") & vbNewLine & msg, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
        End If
        cmbCollection.DisplayMember = "collectionname"
        cmbCollection.ValueMember = "collectionid"
        cmbCollection.DataSource = dr4

        '--------- itemstatus ---------
        strSQL = "select itemstatusid, itemstatusname from lib_itemstatus order by lower(itemstatusname)"
        Dim dr5 As DataTable = db.GetRows(strSQL)
        If dr5 Is Nothing Then
            Dim msg = db.GetError
            If msg <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "05", formID, 2, "5") & vbNewLine & msg, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
        End If
        cmbItemStatus.DisplayMember = "itemstatusname"
        cmbItemStatus.ValueMember = "itemstatusid"
        cmbItemStatus.DataSource = dr5

        '--------- itemsource ---------
        strSQL = "select itemsourceid, description from lib_itemsource order by lower(description)"
        Dim dr6 As DataTable = db.GetRows(strSQL)
        If dr6 Is Nothing Then
            Dim msg = db.GetError
            If msg <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "05", formID, 2, "6") & vbNewLine & msg, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
        End If
        cmbItemSource.DisplayMember = "description"
        cmbItemSource.ValueMember = "itemsourceid"
        cmbItemSource.DataSource = dr6

        '--------- callno ---------
        strSQL = "select callnum from lib_icallnumber where bibid='" & sqlText(_bibid) & "' order by lower(callnumsort)"
        Dim dr7 As DataTable = db.GetRows(strSQL)
        If dr7 Is Nothing Then
            Dim msg = db.GetError
            If msg <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "05", formID, 2, "7") & vbNewLine & msg, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
        End If
        cmbCallNo.DisplayMember = "callnum"
        cmbCallNo.ValueMember = "callnum"
        cmbCallNo.DataSource = dr7
    End Sub

    ''' <summary>
    ''' Loads the item row, its newest history stamp, its circulation summary and its accompanying
    ''' links. If no item row exists, the method applies default selections instead.
    ''' </summary>
    Private Sub loadItem()
        Dim db As New Database.DbExecute

        ' max(dateact||timeact) picks the latest history action. isSave writes a fixed-width
        ' yyyyMMdd date and a six-digit time, so string order matches time order. nvl gives copy
        ' 1, price 0 and periods 0 when the columns are null.
        strSQL = "select a.itemid, a.entrydate, max(b.dateact||b.timeact) lastupdate " & _
                 ", nvl(c.cirperiod, 0) cirperiod, nvl(d.cirmaxdaycheckout, 0) cirmaxdaycheckout " & _
                 ", a.barcode, a.accessionno, a.callno, a.unit, nvl(a.copy, '1') copy " & _
                 ", nvl(a.price, '0') price, a.itemclassid, a.locationid, a.currentlocationid " & _
                 ", a.collectionid, a.itemstatusid, a.itemsourceid, a.cirperiodflag " & _
                 ", a.publicnote, a.staffnote, a.chkinalert, a.chkoutalert " & _
                 "from lib_item a left join lib_itemhistory b on a.itemid=b.itemid " & _
                 "left join lib_itemcirperiod c on a.itemid=c.itemid " & _
                 "left join lib_itemclass d on a.itemclassid=d.itemclassid " & _
                 "where a.itemid='" & sqlText(_itemid) & "' " & _
                 "group by a.itemid, a.entrydate, c.cirperiod, d.cirmaxdaycheckout, a.cirperiodflag " & _
                 ", a.barcode, a.accessionno, a.callno, a.unit, a.copy, a.price, a.itemclassid, a.locationid " & _
                 ", a.currentlocationid, a.collectionid, a.itemstatusid, a.itemsourceid " & _
                 ", a.publicnote, a.staffnote, a.chkinalert, a.chkoutalert "
        Dim dr1 As DataTable = db.GetRows(strSQL)
        If dr1 Is Nothing Then
            Dim msg = db.GetError
            If msg <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "05", formID, 3, "1") & vbNewLine & msg, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
        End If
        ' No row means a new item, and defaults come from the "belsavik3_0/serial" settings. If
        ' defaultitemclassbind is empty, loadForm runs again and the lists are rebound instead.
        If dr1.Rows.Count = 0 Then
            '/* Default ItemClass , Location , Status by SerialType */
            If GetSetting("belsavik3_0", "serial", "defaultitemclassbind", "") = "" Then
                loadForm()
            Else
                ' Each SelectedValue assignment only takes effect if the setting matches an id in
                ' the bound list.
                Select Case IssueType
                    Case "50"
                        cmbItemClass.SelectedValue = GetSetting("belsavik3_0", "serial", "defaultitemclassbind", "")
                        cmbLocation.SelectedValue = GetSetting("belsavik3_0", "serial", "defaultlocationbind", "")
                        cmbCurLocate.SelectedValue = GetSetting("belsavik3_0", "serial", "defaultcurrentlocationbind", "")
                        cmbCollection.SelectedValue = GetSetting("belsavik3_0", "serial", "defaultcollectionbind", "")
                        cmbItemStatus.SelectedValue = GetSetting("belsavik3_0", "serial", "defaultitemstatusbind", "")
                    Case Else
                        cmbItemClass.SelectedValue = GetSetting("belsavik3_0", "serial", "defaultitemclass", "")
                        cmbLocation.SelectedValue = GetSetting("belsavik3_0", "serial", "defaultlocation", "")
                        cmbCurLocate.SelectedValue = GetSetting("belsavik3_0", "serial", "defaultcurrentlocation", "")
                        cmbCollection.SelectedValue = GetSetting("belsavik3_0", "serial", "defaultcollection", "")
                        cmbItemStatus.SelectedValue = GetSetting("belsavik3_0", "serial", "defaultitemstatus", "")
                End Select

                ' The defaults branch returns here and skips the circulation and accompanying
                ' queries. The branch that reruns loadForm goes on to them.
                Exit Sub
            End If
        Else
            With dr1.Rows(0)
                txtItemID.Text = .Item("itemid").ToString
                lblCreateDate.Text = BelsaVik.Dates.DateTime.to_ShortDate(.Item("entrydate").ToString)
                lblLastUpdate.Text = BelsaVik.Dates.DateTime.to_ShortDate(.Item("lastupdate").ToString)
                ' Both values are assigned straight to up-down controls, so they must lie within
                ' each control's Minimum and Maximum or the assignment throws.
                nudMaxItem.Value = .Item("cirperiod")
                nudMaxPolicy.Value = .Item("cirmaxdaycheckout")
                ' A cirperiodflag of "0" means by policy and "1" means by item; any other value
                ' leaves both radio buttons unchecked.
                rdbByPolicy.Checked = (.Item("cirperiodflag").ToString = "0")
                rdbByItem.Checked = (.Item("cirperiodflag").ToString = "1")
                txtBarcode.Text = .Item("barcode").ToString
                txtAccess.Text = .Item("accessionno").ToString
                cmbCallNo.Text = .Item("callno").ToString
                txtVolume.Text = .Item("unit").ToString
                nudCopy.Value = .Item("copy")
                nudPrice.Value = .Item("price")
                ' Only non-empty ids replace a selection, so a null column keeps whatever the list
                ' already shows.
                If .Item("itemclassid").ToString <> "" Then cmbItemClass.SelectedValue = .Item("itemclassid").ToString
                If .Item("locationid").ToString <> "" Then cmbLocation.SelectedValue = .Item("locationid").ToString
                If .Item("currentlocationid").ToString <> "" Then cmbCurLocate.SelectedValue = .Item("currentlocationid").ToString
                If .Item("collectionid").ToString <> "" Then cmbCollection.SelectedValue = .Item("collectionid").ToString
                If .Item("itemstatusid").ToString <> "" Then cmbItemStatus.SelectedValue = .Item("itemstatusid").ToString
                If .Item("itemsourceid").ToString <> "" Then cmbItemSource.SelectedValue = .Item("itemsourceid").ToString
                txtPublicNote.Text = .Item("publicnote").ToString
                txtStaffNote.Text = .Item("staffnote").ToString
                txtCiMessage.Text = .Item("chkinalert").ToString
                txtCoMessage.Text = .Item("chkoutalert").ToString
            End With
        End If

        '--------- circulation ---------   
        strSQL = "select a.returndate, nvl(a.renew, 0) renew, a.duedate, a.checkoutdate, nvl(b.countcheckout, 0) countcheckout " & _
                 ", decode(d.fnamethai, '', e.prefixabbnameeng, e.prefixabbnamethai)||nvl(d.fnamethai, d.fnameeng)||' '||nvl(d.lnamethai, d.lnameeng) username " & _
                 "from lib_circulation a join lib_item b on a.itemid=b.itemid left join lib_ptuser c on a.userid=c.userid " & _
                 "left join lib_ptmember d on c.memberid=d.memberid left join lib_prefix e on d.prefixid=e.prefixid " & _
                 "where a.itemid='" & sqlText(_itemid) & "' " & _
                 "group by a.itemid, a.returndate, a.renew, a.duedate, a.checkoutdate, a.cirid, b.countcheckout " & _
                 ", d.fnamethai, d.fnameeng, d.lnamethai, d.lnameeng, e.prefixabbnameeng, e.prefixabbnamethai " & _
                 "having a.cirid=(select max(cirid) from lib_circulation where itemid=a.itemid)"
        Dim dr2 As DataTable = db.GetRows(strSQL)
        If dr2 Is Nothing Then
            Dim msg = db.GetError
            If msg <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "05", formID, 3, "2") & vbNewLine & msg, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
        End If
        ' If the item has no circulation row, the last-borrow fields stay as they were.
        If dr2.Rows.Count > 0 Then
            With dr2.Rows(0)
                txtLastBorrow.Text = BelsaVik.Dates.DateTime.to_ShortDate(.Item("checkoutdate").ToString)
                txtLastDue.Text = BelsaVik.Dates.DateTime.to_ShortDate(.Item("duedate").ToString)
                txtLastMember.Text = .Item("username").ToString
                txtLastReceive.Text = BelsaVik.Dates.DateTime.to_ShortDate(.Item("returndate").ToString)
                txtContinue.Text = .Item("renew").ToString
                txtTotalBorrow.Text = .Item("countcheckout").ToString
            End With
        End If

        '--------- accompanying (ทรัพยากรใส่เล่ม)  ---------
        strSQL = "select itemidlinkto from lib_accompanying where itemid='" & sqlText(_itemid) & "' "
        Dim dr3 As DataTable = db.GetRows(strSQL)
        If dr3 Is Nothing Then
            Dim msg = db.GetError
            If msg <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "05", formID, 3, "1") & vbNewLine & msg, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
        End If
        accomList = New List(Of String)
        For Each row As DataRow In dr3.Rows
            accomList.Add(row.Item("itemidlinkto").ToString)
        Next
    End Sub

    ''' <summary>
    ''' Doubles every single quote so the value can sit inside a quoted SQL literal; Nothing becomes
    ''' an empty string. For example, it's becomes it''s.
    ''' </summary>
    Private Function sqlText(ByVal value As String) As String
        Return If(value, "").Replace("'", "''")
    End Function

    ''' <summary>
    ''' Counts lib_item rows with this barcode, leaving out the item itself. When itemid is empty,
    ''' every row counts. A query error returns True, so callers treat a failed check as a duplicate
    ''' and refuse to save.
    ''' </summary>
    Private Function isExistBarcode(ByVal itemid As String, ByVal barcode As String) As Boolean
        Dim db As New Database.DbExecute

        strSQL = "select count(barcode) from lib_item where barcode='" & sqlText(barcode) & "' "
        If itemid <> "" Then
            strSQL &= "and itemid<>'" & sqlText(itemid) & "' "
        End If
        Dim dt As Integer = db.ExecuteScalar(strSQL)
        Dim msg = db.GetError
        If msg <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "05", formID, 4, "1") & vbNewLine & msg, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return True
        Else
            Return dt <> 0
        End If
    End Function

    Private Function getMaxPeriod(ByVal itemclassid As String) As Integer
        Dim db As New Database.DbExecute
        strSQL = "select nvl(cirmaxdaycheckout, 0) from lib_itemclass where itemclassid='" & sqlText(itemclassid) & "' "
        Dim dt As Integer = db.GetResult(strSQL)
        Dim msg = db.GetError
        If msg <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "05", formID, 5, "1") & vbNewLine & msg, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return 0
        Else
            Return dt
        End If
    End Function

    ''' <summary>
    ''' For each check-in row matching the check-in and holding, reads the tag line's subfield
    ''' pattern and joins captions with the row's enumeration and chronology values into Line. Each
    ''' row overwrites txtVolume, so the last row read is the one shown.
    ''' </summary>
    Private Sub showdata()
        Dim Line As String = ""
        Dim db As New Database.DbExecute

        strSQL = "select * from lib_srlcheckin where checkinid ='" & sqlText(_chkid) & "' and holdingid='" & sqlText(_holdid) & "'"
        Dim dt As DataTable = db.GetRows(strSQL)
        If dt Is Nothing Then
            Dim msg = db.GetError
            If msg <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "05", formID, 1, "1") & vbNewLine & msg, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
        End If
        ' Each check-in row needs a LIB_SRLTAGLIST row with its tagline number and holding id. The
        ' reader's Read result is not checked before the subfield is read.
        For Each row As DataRow In dt.Rows
            Line = ""
            '/* Read the subfields of the tag line */
            strSQL = "select subfield from LIB_SRLTAGLIST where linenumber=:LineNumber"
            strSQL += " and holdingid =:HoldingID"
            db.OpenConn(Nothing)
            Comm = New Oracle.ManagedDataAccess.Client.OracleCommand(strSQL, db.Conn)
            Comm.Parameters.Add(":LineNumber", row.Item("tagline").ToString)
            Comm.Parameters.Add(":HoldingID", row.Item("holdingid").ToString)
            DR = Comm.ExecuteReader
            DR.Read()


            Subfield = DR.Item("subfield").ToString
            With dtsub.Rows(0)
                ' The 008 subfield must have at least 25 characters; the three characters from
                ' index 22 are passed to every ChangeDisplay call below.
                Lang = .Item("subfield").ToString.Substring(22, 3)  '/* get language code */
            End With

            '/*-- A --*/
            If Subfield.IndexOf(ChrW(31) & "a") <> -1 Then
                Line &= FC.SplitSubF(Subfield, "a", SRLFunction.RowsType.Holding) & " "
                Line &= row.Item("enumlev1").ToString & " "
            End If
            '/*-- B --*/
            If Subfield.IndexOf(ChrW(31) & "b") <> -1 Then
                Line &= FC.SplitSubF(Subfield, "b", SRLFunction.RowsType.Holding) & " "
                Line &= row.Item("enumlev2").ToString & " "
            End If
            '/*-- C --*/
            If Subfield.IndexOf(ChrW(31) & "c") <> -1 Then
                Line &= FC.SplitSubF(Subfield, "c", SRLFunction.RowsType.Holding) & " "
                Line &= row.Item("enumlev3").ToString & " "
            End If
            '/*-- D --*/
            If Subfield.IndexOf(ChrW(31) & "d") <> -1 Then
                Line &= FC.SplitSubF(Subfield, "d", SRLFunction.RowsType.Holding) & " "
                Line &= row.Item("enumlev4").ToString & " "
            End If
            '/*-- E --*/
            If Subfield.IndexOf(ChrW(31) & "e") <> -1 Then
                Line &= FC.SplitSubF(Subfield, "e", SRLFunction.RowsType.Holding) & " "
                Line &= row.Item("enumlev5").ToString & " "
            End If
            '/*-- F --*/
            If Subfield.IndexOf(ChrW(31) & "f") <> -1 Then
                Line &= FC.SplitSubF(Subfield, "f", SRLFunction.RowsType.Holding) & " "
                Line &= row.Item("enumlev6").ToString & " "
            End If

            '/*-- K --*/
            If Subfield.IndexOf(ChrW(31) & "k") = -1 Then
                '/*-- L --*/
                If Subfield.IndexOf(ChrW(31) & "l") <> -1 Then
                    Line &= FC.ChangeDisplay(row.Item("chrolev4").ToString, FC.SplitSubF(Subfield, "l", SRLFunction.RowsType.Holding), Lang) & " "
                End If

                '/*-- K --*/
                If Subfield.IndexOf(ChrW(31) & "k") <> -1 Then
                    Line &= FC.ChangeDisplay(row.Item("chrolev3").ToString, FC.SplitSubF(Subfield, "k", SRLFunction.RowsType.Holding), Lang) & " "
                End If

                '/*-- j --*/
                If Subfield.IndexOf(ChrW(31) & "j") <> -1 Then
                    Line &= "(" & FC.ChangeDisplay(row.Item("chrolev2").ToString, FC.SplitSubF(Subfield, "j", SRLFunction.RowsType.Holding), Lang) & ") "
                End If

                '/*-- i --*/
                If Subfield.IndexOf(ChrW(31) & "i") <> -1 Then
                    Line &= FC.ChangeDisplay(row.Item("chrolev1").ToString, FC.SplitSubF(Subfield, "i", SRLFunction.RowsType.Holding), Lang) & " "
                End If
            End If

            '/*-- K ซ้ำ --*/
            If Subfield.IndexOf(ChrW(31) & "k") <> -1 Then
                '/*-- L --*/
                If Subfield.IndexOf(ChrW(31) & "l") <> -1 Then
                    Line &= FC.ChangeDisplay(row.Item("chrolev4").ToString, FC.SplitSubF(Subfield, "l", SRLFunction.RowsType.Holding), Lang) & " "
                End If
                '/*-- K --*/
                If Subfield.IndexOf(ChrW(31) & "k") <> -1 Then
                    Line &= "(" & FC.ChangeDisplay(row.Item("chrolev3").ToString, FC.SplitSubF(Subfield, "k", SRLFunction.RowsType.Holding), Lang) & " "
                End If
                '/*-- J --*/
                If Subfield.IndexOf(ChrW(31) & "j") <> -1 Then
                    Line &= FC.ChangeDisplay(row.Item("chrolev2").ToString, FC.SplitSubF(Subfield, "j", SRLFunction.RowsType.Holding), Lang) & ") "
                End If
                '/*-- i --*/
                If Subfield.IndexOf(ChrW(31) & "i") <> -1 Then
                    Line &= FC.ChangeDisplay(row.Item("chrolev1").ToString, FC.SplitSubF(Subfield, "i", SRLFunction.RowsType.Holding), Lang) & " "
                End If
            End If

            ' subSymbol is applied to the whole joined line just before it is displayed.
            txtVolume.Text = FC.subSymbol(Line)
        Next
        db.CloseConn(Nothing)
        DR.Close()
    End Sub

    ''' <summary>
    ''' Refuses to save on an empty or duplicate barcode. It then builds sort keys and runs every
    ''' write on one connection and one transaction. Any exception rolls back all writes and returns
    ''' False, so no partial item is left behind.
    ''' </summary>
    Private Function isSave() As Boolean
        Dim bl As Boolean = True
        Dim db As New Database.DbExecute

        If txtBarcode.Text.Trim = "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "05", formID, 7, "1") & vbNewLine & getMessage("กรุณาระบุบาร์โค้ด"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If
        If isExistBarcode(_itemid, txtBarcode.Text.Trim) Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "05", formID, 7, "2") & vbNewLine & getMessage("รหัสบาร์โค้ดซ้ำ"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If
        ' Element 0 is the server date and element 1 the server time. They are used for the entry
        ' date and the history row, so all stamps come from the server clock rather than the
        ' workstation.
        Dim dtSrv As String() = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd HH24MISS", True).Split(" "c)
        If db.OpenConn(Nothing) = True Then
            Dim Comm As Oracle.ManagedDataAccess.Client.OracleCommand
            Dim DR As Oracle.ManagedDataAccess.Client.OracleDataReader
            Comm = db.Conn.CreateCommand
            Dim oraTran As Oracle.ManagedDataAccess.Client.OracleTransaction = db.Conn.BeginTransaction()
            Comm.Transaction = oraTran
            Try
                '-------------- เตรียม callno sort และ inventory sort --------------               
                Dim callNoSort As String = ""
                Dim cn As String = cmbCallNo.Text.Trim
                ' A call number starting with a digit is normalized by CallNo.normalizedDC, and
                ' any other non-empty one by normalizedLC. An empty call number gives an empty
                ' sort key.
                If cn.Length > 0 Then
                    If IsNumeric(cn.Substring(0, 1)) = True Then
                        callNoSort = CallNo.normalizedDC(cn)
                    Else
                        callNoSort = CallNo.normalizedLC(cn)
                    End If
                End If
                Dim invSort As String = ""
                Dim b As String = txtVolume.Text.Trim
                ' The volume is prefixed by a space. If it starts with a digit, it also gets the
                ' "ล." label, so "3" becomes " ล.3".
                If b.Length > 0 Then
                    If IsNumeric(b.Substring(0, 1)) = True Then
                        b = " " + "ล." & b
                    Else
                        b = " " & b
                    End If
                End If
                ' A copy of 0 adds nothing. A numeric copy becomes " ฉ." plus eight zero-padded
                ' digits, so for call key K, volume "3" and copy 2, invSort is K & " ล.3
                ' ฉ.00000002".
                Dim c As String = nudCopy.Value.ToString
                If c = "0" OrElse c = "" Then
                    c = ""
                Else
                    If IsNumeric(c) Then
                        c = " " & "ฉ." & CInt(c).ToString("00000000")
                    Else
                        c = " " & c
                    End If
                End If
                invSort = callNoSort & b & c
                '-------------------------------------------------------------------- 
                If _mode = OpenMode.Insert Then
                    ' The new id is the highest itemid with its first character dropped, plus 1,
                    ' zero-padded to eight digits and prefixed with "i". For example, "i00000041"
                    ' gives "i00000042", and an empty table gives "i00000001". The fixed width
                    ' keeps string max equal to numeric max.
                    strSQL = "select nvl(max(itemid), 'i00000000') itemid from lib_item "
                    Comm.CommandText = strSQL
                    DR = Comm.ExecuteReader
                    DR.Read()
                    _itemid = "i" & (CInt(DR.Item("itemid").ToString.Substring(1)) + 1).ToString("00000000")
                    DR.Close()
                    ' A new item starts with countcheckout and inventflag set to '0' and gets the
                    ' server date as its entry date.
                    strSQL = "insert into lib_item(itemid, barcode, accessionno, bibid " & _
                             ", callno, unit, copy " & _
                             ", itemclassid, collectionid " & _
                             ", locationid, currentlocationid " & _
                             ", itemstatusid, price, entrydate " & _
                             ", itemsourceid, countcheckout, publicnote " & _
                             ", staffnote, chkinalert, chkoutalert " & _
                             ", cirperiodflag, inventflag, callnosort, inventsort) " & _
                             "values(:ItemID, :Barcode, :AccessionNo, :BibID " & _
                             ", :CallNo, :Unit, :Copy " & _
                             ", :ItemClassID, :CollectionID " & _
                             ", :LocationID, :CurrentLocationID " & _
                             ", :ItemStatusID, :Price, :EntryDate " & _
                             ", :ItemSourceID, '0', :PublicNote " & _
                             ", :StaffNote, :ChkInAlert, :ChkOutAlert " & _
                             ", :CirPeriodFlag, '0', :CallNoSort, :InventSort)"
                    Comm.Parameters.Clear()
                    Comm.Parameters.Add(":ItemID", _itemid)
                    Comm.Parameters.Add(":Barcode", txtBarcode.Text.Trim)
                    Comm.Parameters.Add(":AccessionNo", txtAccess.Text.Trim)
                    Comm.Parameters.Add(":BibID", _bibid)
                    Comm.Parameters.Add(":CallNo", cmbCallNo.Text.Trim)
                    Comm.Parameters.Add(":Unit", txtVolume.Text.Trim)
                    Comm.Parameters.Add(":Copy", nudCopy.Value.ToString)
                    ' SelectedValue.ToString needs a selection in each list. If one is Nothing,
                    ' the exception is caught below and the whole transaction rolls back.
                    Comm.Parameters.Add(":ItemClassID", cmbItemClass.SelectedValue.ToString)
                    Comm.Parameters.Add(":CollectionID", cmbCollection.SelectedValue.ToString)
                    Comm.Parameters.Add(":LocationID", cmbLocation.SelectedValue.ToString)
                    Comm.Parameters.Add(":CurrentLocationID", cmbCurLocate.SelectedValue.ToString)
                    Comm.Parameters.Add(":ItemStatusID", cmbItemStatus.SelectedValue.ToString)
                    Comm.Parameters.Add(":Price", nudPrice.Value.ToString)
                    Comm.Parameters.Add(":EntryDate", dtSrv(0))
                    Comm.Parameters.Add(":ItemSourceID", cmbItemSource.SelectedValue.ToString)
                    Comm.Parameters.Add(":PublicNote", txtPublicNote.Text.Trim)
                    Comm.Parameters.Add(":StaffNote", txtStaffNote.Text.Trim)
                    Comm.Parameters.Add(":ChkInAlert", txtCiMessage.Text.Trim)
                    Comm.Parameters.Add(":ChkOutAlert", txtCoMessage.Text.Trim)
                    Comm.Parameters.Add(":CirPeriodFlag", If(rdbByPolicy.Checked = True, "0", "1"))
                    Comm.Parameters.Add(":CallNoSort", callNoSort)
                    Comm.Parameters.Add(":InventSort", invSort)
                    Comm.CommandText = strSQL
                    Comm.ExecuteNonQuery()
                    ' Links the check-in's item row to the new item; this happens only on insert.
                    If _chkid <> "" Then
                        strSQL = "update lib_srlcheckinitem set itemid=:ItemID where checkinid =:CheckinID "
                        Comm.Parameters.Clear()
                        Comm.Parameters.Add(":ItemID", _itemid)
                        Comm.Parameters.Add(":CheckinID", _chkid)
                        Comm.CommandText = strSQL
                        Comm.ExecuteNonQuery()
                    End If

                Else

                    ' An update leaves bibid and entrydate unchanged and touches only the fields
                    ' the form edits.
                    strSQL = "update lib_item set barcode=:Barcode, accessionno=:AccessionNo " & _
                             ", callno=:CallNo, unit=:Unit, copy=:Copy " & _
                             ", itemclassid=:ItemClassID, collectionid=:CollectionID " & _
                             ", locationid=:LocationID, currentlocationid=:CurrentLocationID " & _
                             ", itemstatusid=:ItemStatusID, price=:Price " & _
                             ", itemsourceid=:ItemSourceID, publicnote=:PublicNote " & _
                             ", staffnote=:StaffNote, chkinalert=:ChkInAlert, chkoutalert=:ChkOutAlert " & _
                             ", cirperiodflag=:CirPeriodFlag, callnosort=:CallNoSort, inventsort=:InventSort " & _
                             "where itemid=:ItemID "
                    Comm.Parameters.Clear()
                    Comm.Parameters.Add(":Barcode", txtBarcode.Text.Trim)
                    Comm.Parameters.Add(":AccessionNo", txtAccess.Text.Trim)
                    Comm.Parameters.Add(":CallNo", cmbCallNo.Text.Trim)
                    Comm.Parameters.Add(":Unit", txtVolume.Text.Trim)
                    Comm.Parameters.Add(":Copy", nudCopy.Value.ToString)
                    Comm.Parameters.Add(":ItemClassID", cmbItemClass.SelectedValue.ToString)
                    Comm.Parameters.Add(":CollectionID", cmbCollection.SelectedValue.ToString)
                    Comm.Parameters.Add(":LocationID", cmbLocation.SelectedValue.ToString)
                    Comm.Parameters.Add(":CurrentLocationID", cmbCurLocate.SelectedValue.ToString)
                    Comm.Parameters.Add(":ItemStatusID", cmbItemStatus.SelectedValue.ToString)
                    Comm.Parameters.Add(":Price", nudPrice.Value.ToString)
                    Comm.Parameters.Add(":ItemSourceID", cmbItemSource.SelectedValue.ToString)
                    Comm.Parameters.Add(":PublicNote", txtPublicNote.Text.Trim)
                    Comm.Parameters.Add(":StaffNote", txtStaffNote.Text.Trim)
                    Comm.Parameters.Add(":ChkInAlert", txtCiMessage.Text.Trim)
                    Comm.Parameters.Add(":ChkOutAlert", txtCoMessage.Text.Trim)
                    Comm.Parameters.Add(":CirPeriodFlag", If(rdbByPolicy.Checked = True, "0", "1"))
                    Comm.Parameters.Add(":CallNoSort", callNoSort)
                    Comm.Parameters.Add(":InventSort", invSort)
                    Comm.Parameters.Add(":ItemID", _itemid)
                    Comm.CommandText = strSQL
                    Comm.ExecuteNonQuery()

                End If

                '--------------------- update cirperiod -------------------- 
                strSQL = "delete lib_itemcirperiod where itemid=:ItemID "
                Comm.Parameters.Clear()
                Comm.Parameters.Add(":ItemID", _itemid)
                Comm.CommandText = strSQL
                Comm.ExecuteNonQuery()

                If rdbByItem.Checked Then
                    strSQL = "insert into lib_itemcirperiod(itemid, cirperiod) values(:ItemID, :CirPeriod)"
                    Comm.Parameters.Clear()
                    Comm.Parameters.Add(":ItemID", _itemid)
                    Comm.Parameters.Add(":CirPeriod", nudMaxItem.Value.ToString)
                    Comm.CommandText = strSQL
                    Comm.ExecuteNonQuery()
                End If

                '--------------------- update accompanying --------------------
                strSQL = "delete lib_accompanying where itemid=:ItemID "
                Comm.Parameters.Clear()
                Comm.Parameters.Add(":ItemID", _itemid)
                Comm.CommandText = strSQL
                Comm.ExecuteNonQuery()

                If accomList.Count > 0 Then
                    For Each row As String In accomList
                        strSQL = "insert into lib_accompanying(itemid, itemidlinkto) values(:ItemID, :ItemIDLinkTo)"
                        Comm.Parameters.Clear()
                        Comm.Parameters.Add(":ItemID", _itemid)
                        Comm.Parameters.Add(":ItemIDLinkTo", row)
                        Comm.CommandText = strSQL
                        Comm.ExecuteNonQuery()
                    Next
                End If

                '--------------------- update History -------------------- 
                strSQL = "insert into lib_itemhistory(pkey, itemid, dateact, timeact,officerid, catactid, locationid) "
                ' pkey is computed as the highest existing key plus 1 inside the same statement.
                ' ActID is "5" for an insert and "6" for an edit, and the officer and location
                ' come from the logged-in user and the library config.
                strSQL &= "values((select nvl(max(pkey),0)+1 from lib_itemhistory), :ItemID, :Dateact, :Timeact ,:OfficerID, :ActID, :LocationID)"

                Comm.CommandText = strSQL
                Comm.Parameters.Clear()
                Comm.Parameters.Add(":ItemID", _itemid)
                Comm.Parameters.Add(":Dateact", dtSrv(0))
                Comm.Parameters.Add(":Timeact", dtSrv(1))
                Comm.Parameters.Add(":OfficerID", Users.UserID)
                Comm.Parameters.Add(":ActID", If(_mode = OpenMode.Insert, "5", "6"))
                Comm.Parameters.Add(":LocationID", Library.LibConfig.LocationID)
                Comm.ExecuteNonQuery()

                ' Commits the item row and every related write made on Comm together.
                oraTran.Commit()
                db.CloseConn(Nothing)

            Catch ex As Exception
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "05", formID, 7, "4") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                oraTran.Rollback()
                db.CloseConn(Nothing)
                Return False
            End Try
        Else
            ' The connection could not be opened, so nothing was written; the database error is
            ' shown under code 05.47.7.3.
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "05", formID, 7, "3") & vbNewLine & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' After FrmItemDefault closes with OK, reads the saved settings again and applies them to the
    ''' class, status, location, current location and collection lists; the item source is left as
    ''' it is. With a check-in, IssueType "50" selects the keys ending in "bind".
    ''' </summary>
    Private Sub btnSetDefault_Click(sender As System.Object, e As System.EventArgs) Handles btnSetDefault.Click
        '/* Default ItemClass , Location , Status by SerialType */
        Dim f As New FrmItemDefault
        Select Case f.ShowDialog
            Case DialogResult.OK
                ' Without a check-in id, the plain defaults are set.
                Select Case _chkid
                    Case ""
                        cmbItemClass.SelectedValue = GetSetting("belsavik3_0", "serial", "defaultitemclass", "")
                        cmbItemStatus.SelectedValue = GetSetting("belsavik3_0", "serial", "defaultitemstatus", "")
                        cmbLocation.SelectedValue = GetSetting("belsavik3_0", "serial", "defaultlocation", "")
                        cmbCurLocate.SelectedValue = GetSetting("belsavik3_0", "serial", "defaultcurrentlocation", "")
                        cmbCollection.SelectedValue = GetSetting("belsavik3_0", "serial", "defaultcollection", "")

                    Case Else
                        Select Case IssueType
                            Case "50"
                                cmbItemClass.SelectedValue = GetSetting("belsavik3_0", "serial", "defaultitemclassbind", "")
                                cmbItemStatus.SelectedValue = GetSetting("belsavik3_0", "serial", "defaultitemstatusbind", "")
                                cmbLocation.SelectedValue = GetSetting("belsavik3_0", "serial", "defaultlocationbind", "")
                                cmbCurLocate.SelectedValue = GetSetting("belsavik3_0", "serial", "defaultcurrentlocationbind", "")
                                cmbCollection.SelectedValue = GetSetting("belsavik3_0", "serial", "defaultcollectionbind", "")
                            Case Else
                                cmbItemClass.SelectedValue = GetSetting("belsavik3_0", "serial", "defaultitemclass", "")
                                cmbItemStatus.SelectedValue = GetSetting("belsavik3_0", "serial", "defaultitemstatus", "")
                                cmbLocation.SelectedValue = GetSetting("belsavik3_0", "serial", "defaultlocation", "")
                                cmbCurLocate.SelectedValue = GetSetting("belsavik3_0", "serial", "defaultcurrentlocation", "")
                                cmbCollection.SelectedValue = GetSetting("belsavik3_0", "serial", "defaultcollection", "")
                        End Select
                End Select

        End Select

    End Sub

    ''' <summary>
    ''' Setting DialogResult to OK closes a modal form and lets FormClosing pass without the
    ''' confirmation prompt.
    ''' </summary>
    Private Sub btnSuccess_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSuccess.Click
        If isSave() Then
            MessageBox.Show(getMessage("บันทึกเรียบร้อยแล้ว", "", MessageBoxButtons.OK, MessageBoxIcon.Information))
            DialogResult = DialogResult.OK
        End If
    End Sub

    ''' <summary>
    ''' Setting DialogResult starts closing, and FormClosing then asks for confirmation because the
    ''' result is not OK.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        DialogResult = DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' Gives an early duplicate warning on Enter. It checks the text untrimmed, while isSave checks
    ''' the trimmed barcode.
    ''' </summary>
    Private Sub txtBarcode_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtBarcode.KeyDown
        If e.KeyCode = Keys.Enter Then
            If isExistBarcode(_itemid, txtBarcode.Text) Then
                MessageBox.Show(getMessage("รหัสบาร์โค้ดซ้ำ", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Keeps the policy period in step with the chosen class, including when loadItem or the
    ''' defaults select a class. A Nothing value, seen while the list is being bound, is skipped.
    ''' </summary>
    Private Sub cmbItemClass_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbItemClass.SelectedValueChanged
        If cmbItemClass.SelectedValue Is Nothing Then
            Exit Sub
        End If
        nudMaxPolicy.Value = getMaxPeriod(cmbItemClass.SelectedValue.ToString)
    End Sub

    ''' <summary>
    ''' Any close without an OK result, including the window's close button, is cancelled unless the
    ''' user answers Yes to the prompt.
    ''' </summary>
    Private Sub FrmSrlItem_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If DialogResult = DialogResult.OK Then
            Exit Sub
        End If

        e.Cancel = True
        If MessageBox.Show("ท่านต้องการปิดหน้านี้ใช่หรือไม่", "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            e.Cancel = False
        End If
    End Sub


End Class
