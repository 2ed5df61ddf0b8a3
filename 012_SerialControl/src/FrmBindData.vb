' Records that a group of serial check-ins has been sent to a binding vendor. The constructor
' stores a holding id, a comma-separated list of check-in ids, a title and a binding id, then
' fills the vendor combo and the grid. loadData builds one grid row per check-in, with a caption
' made from the holding's tag subfields and the binding note. savebind walks those grid rows,
' updating the binding record, the check-in and related item statuses, then refreshes tag lines
' through UpTag and reloads the grid. Each database step opens a DbExecute connection and replaces
' the form-level Comm and reader fields rather than sharing them.
Imports Oracle.ManagedDataAccess.Client
Imports BelsaVik.Database
Public Class FrmBindData
    ''' <summary>
    ''' Used as the second part of the dotted error code shown when the vendor list cannot be read.
    ''' </summary>
    Const formID As Integer = 72
    Dim strSQL As String
    Dim Comm As OracleCommand
    ''' <summary>
    ''' DR and DR1 are separate because savebind keeps a check-in reader open while it reads item
    ''' rows for each check-in.
    ''' </summary>
    Dim DR As OracleDataReader
    Dim DR1 As OracleDataReader
    Dim DR2 As OracleDataReader
    Dim DR3 As OracleDataReader

    Dim _Bid As String
    Dim _Hid As String
    ''' <summary>
    ''' Holds a comma-separated list of check-in ids that addInParams turns into one bind parameter
    ''' per id.
    ''' </summary>
    Dim _Chkid As String
    Dim _Jtitle As String

    Dim Subfield As String
    Dim FC As New SRLFunction
    Dim DA As OracleDataAdapter
    ''' <summary>
    ''' Keeps the "CkBind" table between reloads; DA.Fill appends rows to an existing table, so
    ''' savebind clears it before calling loadData again.
    ''' </summary>
    Dim DS As New DataSet
    Dim Lang, tag853 As String
    Dim Group As Integer = 0
    Dim Line, Order As Integer
    Dim BindTitle As String
    Dim dtsub As New DataTable

    ''' <summary>
    ''' The vendor combo is filled before the grid is loaded.
    ''' </summary>
    Sub New(ByVal holdid As String, ByVal chkid As String, ByVal title As String, ByVal Bdid As String)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' The start date defaults to the current moment; genExpDate counts the expected return
        ' date forward from this value.
        dtpStr.Value = Now
        _Hid = holdid
        _Chkid = chkid
        _Bid = Bdid
        _Jtitle = title
        loadVdname()
        loadData()
    End Sub
    Private Sub loadVdname()
        Dim DB As New DbExecute
        Dim dt As DataTable
        Dim newRow As DataRow
        strSQL = "select bvdid,bvdname from lib_srlbindingvendor "
        strSQL &= "order by bvdname"
        dt = DB.GetRows(strSQL)

        If dt Is Nothing Then
            Dim errTxt As String = DB.GetError
            If errTxt <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "05", formID, 1, "1") & vbNewLine & errTxt, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        End If
        ' Inserts a placeholder row with bvdid "0" at index 0, which savebind treats as no vendor
        ' chosen.
        newRow = dt.NewRow
        newRow.Item("bvdid") = "0"
        newRow.Item("bvdname") = getMessage("-----กรุณาเลือก------")
        dt.Rows.InsertAt(newRow, 0)
        cmbbvd.DisplayMember = "bvdname"
        ' Both members use bvdname, so SelectedValue returns the vendor name, and savebind has to
        ' look up bvdid by that name.
        cmbbvd.ValueMember = "bvdname"
        cmbbvd.DataSource = dt
    End Sub
    ''' <summary>
    ''' Refills the grid from the check-ins in _Chkid, sorted by bibliographic title, and builds a
    ''' caption for each one from its holding's tag line.
    ''' </summary>
    Private Sub loadData()
        Dim Tagname As String = ""
        Dim Tagval As String = ""
        Dim bindnote As String = ""
        dtgBind.Rows.Clear()
        Dim db As New DbExecute
        db.OpenConn()
        Comm = New OracleCommand()
        Comm.Connection = db.conn
        Comm.BindByName = True
        strSQL = "select a.*, b.title from lib_srlcheckin a,lib_bibinfo b, lib_srlmarcholding c "
        ' addInParams adds p_id0, p_id1 and so on to Comm, so it must run on this command before
        ' Fill executes it.
        strSQL &= "where checkinid in (" & addInParams(Comm, _Chkid) & ") and a.holdingid = c.holdingid and c.bibid= b.bibid "
        strSQL &= "order by b.title"
        Comm.CommandText = strSQL
        DA = New OracleDataAdapter(Comm)
        DA.Fill(DS, "CkBind")
        db.CloseConn()

        Dim i As Integer = 0
        For Each row As DataRow In DS.Tables("CkBind").Rows
            Dim hid As String = row("holdingid").ToString
            Tagname = ""
            ' Reads the subfield text of the tag line this check-in points to; only the first
            ' returned row is used.
            strSQL = "select subfield from lib_srltaglist where linenumber=:p_line"
            strSQL &= " and holdingid =:p_hid"
            db.OpenConn()
            Comm = New OracleCommand(strSQL, db.conn)
            Comm.BindByName = True
            Comm.Parameters.Add(New OracleParameter("p_line", row("tagline").ToString))
            Comm.Parameters.Add(New OracleParameter("p_hid", hid))
            DR = Comm.ExecuteReader
            DR.Read()
            Tagval = DR("subfield").ToString
            DR.Close()
            ' SearchSubfields leaves its result in the shared dsVerify set, so a fresh set is made
            ' for each holding before the "SubFields" table is read back.
            SRLGlobalVar.dsVerify = New DataSet
            FC.SearchSubfields("008", hid, SRLFunction.MarcType.Holding)
            dtsub = SRLGlobalVar.dsVerify.Tables("SubFields")
            Dim drs As DataRow = dtsub.Rows(0)
            ' Takes characters 22 to 24 of the first 008 subfield row, which hold the language
            ' code in MARC holdings 008, and passes them to ChangeDisplay.
            Lang = drs("subfield").ToString.Substring(22, 3)
            drs = Nothing
            ' Chr(31) is the MARC subfield delimiter. For each enumeration subfield a to f that
            ' exists, the caption gets SplitSubF's text for it, a space, the matching enumlev
            ' value and ", "; for example "vol." with enumlev1 "5" adds "vol. 5, ".
            If Tagval.IndexOf(Chr(31) & "a") <> -1 Then
                Tagname &= FC.SplitSubF(Tagval, "a", 2) & " " & row("enumlev1").ToString & ", "
            End If
            If Tagval.IndexOf(Chr(31) & "b") <> -1 Then
                Tagname &= FC.SplitSubF(Tagval, "b", 2) & " " & row("enumlev2").ToString & ", "
            End If
            If Tagval.IndexOf(Chr(31) & "c") <> -1 Then
                Tagname &= FC.SplitSubF(Tagval, "c", 2) & " " & row("enumlev3").ToString & ", "
            End If
            If Tagval.IndexOf(Chr(31) & "d") <> -1 Then
                Tagname &= FC.SplitSubF(Tagval, "d", 2) & " " & row("enumlev4").ToString & ", "
            End If
            If Tagval.IndexOf(Chr(31) & "e") <> -1 Then
                Tagname &= FC.SplitSubF(Tagval, "e", 2) & " " & row("enumlev5").ToString & ", "
            End If
            If Tagval.IndexOf(Chr(31) & "f") <> -1 Then
                Tagname &= FC.SplitSubF(Tagval, "f", 2) & " " & row("enumlev6").ToString & ", "
            End If
            ' Chronology subfields are added in the order l, k, j, i, so chrolev4 comes first and
            ' chrolev1 last, each formatted by ChangeDisplay with the holding language.
            If Tagval.IndexOf(Chr(31) & "l") <> -1 Then
                Tagname &= FC.ChangeDisplay(row("chrolev4").ToString, FC.SplitSubF(Tagval, "l", 2), Lang) & " "
            End If
            If Tagval.IndexOf(Chr(31) & "k") <> -1 Then
                Tagname &= FC.ChangeDisplay(row("chrolev3").ToString, FC.SplitSubF(Tagval, "k", 2), Lang) & " "
            End If

            If Tagval.IndexOf(Chr(31) & "j") <> -1 Then

                Tagname &= FC.ChangeDisplay(row("chrolev2").ToString, FC.SplitSubF(Tagval, "j", 2), Lang) & " "

            End If
            If Tagval.IndexOf(Chr(31) & "i") <> -1 Then


                Tagname &= FC.ChangeDisplay(row("chrolev1").ToString, FC.SplitSubF(Tagval, "i", 2), Lang) & " "

            End If

            ' Only check-ins that already belong to a binding record are shown; the first one
            ' without a bindid ends the fill, leaving the rows added so far.
            If row("bindid").ToString <> "" Then
                strSQL = "select note from lib_srlbinding where bindid=:p_bid"
                db.OpenConn()
                Comm = New OracleCommand(strSQL, db.conn)
                Comm.Parameters.Add(New OracleParameter("p_bid", row("bindid").ToString))
                DR = Comm.ExecuteReader
                DR.Read()
                ' An empty binding note is shown as "-".
                If (DR("note").ToString <> "") Then
                    bindnote = DR("note").ToString
                Else
                    bindnote = "-"
                End If
                DR.Close()
                Dim bvid As String
                strSQL = "select bvdid from lib_srlbinding where bindid =:p_bid"
                db.OpenConn()
                Comm = New OracleCommand(strSQL, db.conn)
                Comm.Parameters.Add(New OracleParameter("p_bid", row("bindid").ToString))
                DR = Comm.ExecuteReader
                DR.Read()
                bvid = DR("bvdid").ToString
                ' subSymbol is applied only after the whole caption has been built.
                Tagname = FC.subSymbol(Tagname)
                DR.Close()

                ' The grid columns are, in order: running number, title, caption, note, checkinid,
                ' holdingid, groupbind, bindid and vendor id. savebind and BntPrint read the later
                ' ids back through named cells.
                dtgBind.Rows.Add(New String() {(i + 1).ToString, row("title").ToString, Tagname, bindnote, row("checkinid").ToString, row("holdingid").ToString, row("groupbind").ToString, row("bindid").ToString, bvid})
                i = i + 1

            Else
                MessageBox.Show(getMessage("พบข้อผิดพลาด กรุณาทำรายการใหม่", "", MessageBoxButtons.OK, MessageBoxIcon.Warning))
                Exit Sub
            End If
        Next
        db.CloseConn()


    End Sub
    ''' <summary>
    ''' After the user confirms, writes the vendor, dates and note to every grid row's binding
    ''' record, marks the check-ins and their items, then reloads the grid.
    ''' </summary>
    Private Sub savebind()
        Dim isidx As Integer
        Dim vid As String = ""
        Dim bvname As String = ""
        Dim db As New DbExecute
        If MessageBox.Show("ท่านต้องการเย็บเล่มวารสารทั้งหมดนี้ใช่หรือไม่", "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then

            ' Index 0 is the placeholder row from loadVdname, so the save stops until a real
            ' vendor is chosen.
            If cmbbvd.SelectedIndex.ToString = 0 Then
                MessageBox.Show(getMessage("กรุณาเลือกร้านค้าที่เป็นตัวแทนเย็บเล่ม", "", MessageBoxButtons.OK, MessageBoxIcon.Warning))
                Exit Sub
            End If

            For Each ls As DataGridViewRow In dtgBind.Rows
                If cmbbvd.SelectedItem.ToString <> "" Then
                    'ถ้าเลือกร้านค้า
                    vid = cmbbvd.SelectedValue.ToString
                    ' _Hid is overwritten with each row's holding id, so the UpTag step after the
                    ' loop works on the holding of the last row processed here.
                    _Hid = ls.Cells("ColHid").Value
                    ' Turns the selected vendor name into its bvdid. If several vendors share the
                    ' name, the last row read wins; if none match, vid keeps the name.
                    strSQL = "select bvdid from lib_srlbindingvendor where bvdname= :p_name"
                    db.OpenConn()
                    Comm = New OracleCommand(strSQL, db.conn)
                    Comm.Parameters.Add(New OracleParameter("p_name", vid))
                    DR = Comm.ExecuteReader
                    While DR.Read
                        vid = DR(0).ToString()
                    End While
                    DR.Close()
                    db.CloseConn()

                    strSQL = "update  lib_srlbinding "
                    strSQL &= "set copytobind='',binderydate=:p_date"
                    strSQL &= ",bvdid=:p_vid"
                    strSQL &= ",note=:p_note"
                    strSQL &= ",expectdate=:p_exp"
                    strSQL &= ",holdingid=:p_hid " '20161025

                    strSQL &= "where bindid=:p_bid"

                    db.OpenConn()
                    Comm = New OracleCommand(strSQL, db.conn)
                    Comm.BindByName = True
                    ' Dates are stored as yyyyMMdd strings. genExpDate is called for each
                    ' parameter and gives the same value each time because it only reads the form
                    ' controls.
                    Comm.Parameters.Add(New OracleParameter("p_date", Format(dtpStr.Value, "yyyyMMdd")))
                    Comm.Parameters.Add(New OracleParameter("p_vid", vid))
                    Comm.Parameters.Add(New OracleParameter("p_note", Convert.ToString(ls.Cells("Colnote").Value)))
                    Comm.Parameters.Add(New OracleParameter("p_exp", genExpDate()))
                    Comm.Parameters.Add(New OracleParameter("p_hid", Convert.ToString(ls.Cells("ColHid").Value)))
                    Comm.Parameters.Add(New OracleParameter("p_bid", Convert.ToString(ls.Cells("ColBid").Value)))
                    Comm.ExecuteNonQuery()
                    db.CloseConn()

                    ' Sets the check-in to status 47, with a fixed note and the same expected date
                    ' as the binding record.
                    strSQL = "update lib_srlcheckin set checkstatus=47,note= 'ส่งเย็บเล่ม',expectdate=:p_exp"
                    strSQL &= " where checkinid = :p_ckid "
                    db.OpenConn()
                    Comm = New OracleCommand(strSQL, db.conn)
                    Comm.BindByName = True
                    Comm.Parameters.Add(New OracleParameter("p_exp", genExpDate()))
                    Comm.Parameters.Add(New OracleParameter("p_ckid", CStr(ls.Cells("ColCkid").Value)))
                    Comm.ExecuteNonQuery()
                    db.CloseConn()

                    'update iteem สถานะ bindling
                    'select ช้อมูลฉบับ ถ้าช้อมูลซ้ำ
                    strSQL = "select checkinid from lib_srlcheckin where bindid = :p_bid "
                    strSQL &= "and checkstatus=48 and issuetype=26"
                    db.OpenConn()
                    Comm = New OracleCommand(strSQL, db.conn)
                    Comm.Parameters.Add(New OracleParameter("p_bid", CStr(ls.Cells("ColBid").Value)))
                    ' For every check-in in this binding with checkstatus 48 and issuetype 26,
                    ' each of its items is set to itemstatusid 32, using a nested reader on the
                    ' same connection.
                    DR = Comm.ExecuteReader
                    While DR.Read
                        strSQL = "select itemid from lib_srlcheckinitem where checkinid=:p_ckid"
                        db.OpenConn()
                        Comm = New OracleCommand(strSQL, db.conn)
                        Comm.Parameters.Add(New OracleParameter("p_ckid", DR("checkinid").ToString))
                        DR1 = Comm.ExecuteReader
                        While DR1.Read
                            strSQL = "update lib_item set itemstatusid=32 where itemid=:p_itemid "
                            Comm = New OracleCommand(strSQL, db.conn)
                            Comm.Parameters.Add(New OracleParameter("p_itemid", DR1("itemid").ToString))
                            Comm.ExecuteNonQuery()
                        End While
                        DR1.Close()

                    End While
                    DR.Close()
                    DR1.Close()
                    db.CloseConn()
                    'update สถานะ holding
                    strSQL = "select indexingflag from lib_srlmarcholding where holdingid=:p_hid"
                    ' Reads the holding's indexing flag; any value other than "0" selects
                    ' _regDelete, and "0" selects _regSuppressed.
                    db.OpenConn()
                    Comm = New OracleCommand(strSQL, db.conn)
                    Comm.Parameters.Add(New OracleParameter("p_hid", _Hid))
                    DR = Comm.ExecuteReader
                    DR.Read()
                    If DR("indexingflag").ToString <> "0" Then
                        isidx = JMarcStatus._regDelete
                    Else
                        isidx = JMarcStatus._regSuppressed
                    End If
                    db.CloseConn()

                Else
                    ' This branch writes the same binding update as above, but skips the check-in,
                    ' item and holding steps.
                    If cmbbvd.SelectedItem.ToString <> "" Then
                        ' ถ้าไม่เลือกร้าน

                        vid = cmbbvd.SelectedItem.ToString
                        strSQL = "select bvdid  from   lib_srlbindingvendor where bvdname = :p_name"
                        db.OpenConn()
                        Comm = New OracleCommand(strSQL, db.conn)
                        Comm.Parameters.Add(New OracleParameter("p_name", vid))
                        DR = Comm.ExecuteReader
                        While DR.Read
                            vid = DR(0).ToString()
                        End While
                        DR.Close()
                        db.CloseConn()
                    End If

                    strSQL = "update  lib_srlbinding "
                    strSQL &= "set copytobind='',binderydate=:p_date"
                    strSQL &= ",bvdid=:p_vid"
                    strSQL &= ",note=:p_note"

                    strSQL &= ",expectdate=:p_exp"
                    strSQL &= ",holdingid=:p_hid " '20161025

                    strSQL &= "where bindid=:p_bid"
                    db.OpenConn()
                    Comm = New OracleCommand(strSQL, db.conn)
                    Comm.BindByName = True
                    Comm.Parameters.Add(New OracleParameter("p_date", Format(dtpStr.Value, "yyyyMMdd")))
                    Comm.Parameters.Add(New OracleParameter("p_vid", vid))
                    Comm.Parameters.Add(New OracleParameter("p_note", Convert.ToString(ls.Cells("Colnote").Value)))
                    Comm.Parameters.Add(New OracleParameter("p_exp", genExpDate()))
                    Comm.Parameters.Add(New OracleParameter("p_hid", Convert.ToString(ls.Cells("ColHid").Value)))
                    Comm.Parameters.Add(New OracleParameter("p_bid", Convert.ToString(ls.Cells("ColBid").Value)))
                    Comm.ExecuteNonQuery()
                    db.CloseConn()

                End If

            Next
            ' Re-reads the tag line of every check-in in _Chkid and passes each one to UpTag for
            ' _Hid. Any exception here is caught and dropped, so the success message still
            ' appears.
            If db.OpenConn Then
                Try
                    Comm = New OracleCommand()
                    Comm.Connection = db.conn
                    Comm.BindByName = True
                    strSQL = "select tagline from lib_srlcheckin where checkinid in (" & addInParams(Comm, _Chkid) & ") "
                    Comm.CommandText = strSQL
                    DR3 = Comm.ExecuteReader
                    While DR3.Read
                        Line = ((DR3("tagline")).ToString)
                        FC.UpTag(_Hid, Line)
                    End While
                    DR3.Close()
                    db.CloseConn()
                Catch ex As Exception

                End Try
            End If
            MessageBox.Show(getMessage("บันทึกข้อมูลเรียบร้อยแล้ว", "", MessageBoxButtons.OK, MessageBoxIcon.Information))
            ' Clearing the rows first stops the Fill inside loadData from adding the reloaded
            ' check-ins on top of the old ones.
            DS.Tables("CkBind").Rows.Clear()
            loadData()
        End If
    End Sub

    ''' <summary>
    ''' Reloads the vendor list only when the add-vendor dialog returns OK, so a new vendor shows up
    ''' in the combo.
    ''' </summary>
    Private Sub BntaddBVD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BntaddBVD.Click
        Dim frm As New FrmAddbindVendor("")
        If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
            loadVdname()
        End If
    End Sub

    Private Sub BntSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BntSave.Click
        savebind()
    End Sub

    Private Sub BntPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BntPrint.Click
        ' Both branches leave the loop, so only the first grid row's vendor id decides between
        ' opening the print form and asking the user to save first; an empty grid does nothing.
        For Each ls As DataGridViewRow In dtgBind.Rows
            If CStr(ls.Cells("ColVid").Value) <> "" Then
                Dim frm As New FrmBindPrint("", _Chkid)
                frm.ShowDialog()
                Exit For

            ElseIf CStr(ls.Cells("ColVid").Value) = "" Then
                MessageBox.Show(getMessage("กรุณาบันทึกข้อมูลการเย็บเล่มก่อน", "", MessageBoxButtons.OK, MessageBoxIcon.Information))
                Exit For

            End If
        Next

    End Sub
    ''' <summary>
    ''' Returns the highest numeric BINDID plus one, or "1" when the table has no rows and MAX gives
    ''' null; for example, a maximum of 41 gives "42".
    ''' </summary>
    Private Function genBindid() As String
        Dim Bmax As String
        Dim DB As New DbExecute

        strSQL = "select max(to_number(BINDID)) as Bmax "
        strSQL &= "from LIB_SRLBINDING"

        DB.OpenConn()
        Comm = New OracleCommand(strSQL, DB.conn)
        DR = Comm.ExecuteReader
        DR.Read()
        If DR("Bmax").ToString = "" Then
            Bmax = "1"
        Else
            Bmax = CInt(DR("Bmax")) + 1
        End If
        DB.CloseConn()

        Return Bmax
    End Function
    ''' <summary>
    ''' Splits the list on commas and adds one trimmed parameter per id, returning the placeholder
    ''' text; for example, "101, 102" adds p_id0="101" and p_id1="102" and returns ":p_id0,:p_id1".
    ''' An empty list still yields one parameter holding "".
    ''' </summary>
    Private Function addInParams(ByVal cmd As OracleCommand, ByVal list As String) As String
        Dim ids() As String = list.Split(","c)
        Dim names(ids.Length - 1) As String
        For k As Integer = 0 To ids.Length - 1
            Dim pname As String = "p_id" & k.ToString
            names(k) = ":" & pname
            cmd.Parameters.Add(New OracleParameter(pname, ids(k).Trim()))
        Next
        Return String.Join(",", names)
    End Function
    ''' <summary>
    ''' Adds nudDay days to the start date using DateAdd, so month and year roll over correctly, and
    ''' returns the result as a yyyyMMdd string.
    ''' </summary>
    Private Function genExpDate() As String
        Dim numday As Integer = 0
        Dim rexpdate As String = ""
        numday = Convert.ToInt32(nudDay.Value)
        rexpdate = Format(DateAdd(DateInterval.Day, numday, dtpStr.Value), "yyyyMMdd")
        Return rexpdate
    End Function

    ''' <summary>
    ''' Answering Yes sets DialogResult to OK for the caller's ShowDialog; answering No cancels the
    ''' close and keeps the form open.
    ''' </summary>
    Private Sub FrmBindData_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Select Case MessageBox.Show("คุณต้องการปิดหน้าจอ ใช่หรือไม่?", "", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            Case Windows.Forms.DialogResult.Yes
                Me.DialogResult = Windows.Forms.DialogResult.OK
            Case Windows.Forms.DialogResult.No
                e.Cancel = True
        End Select
    End Sub

End Class
