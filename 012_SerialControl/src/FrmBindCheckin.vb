' Loads one serial holding's title, the check-ins whose ids are given as a comma-separated string,
' and the list of binding vendors, then sends those check-ins to binding. The constructor order
' matters: the global verify dataset is rebuilt and filled with the holding's 008 subfields first,
' because loadData reads the publication language from that table. loadData builds one grid row
' per check-in, with a volume label made from the holding's enumeration and chronology captions
' plus the binding note and vendor id. savebind writes the chosen vendor and dates back through
' the grid's named cells, updates the check-ins and related items, then reloads the grid. The
' fields strSQL, Comm and the reader fields are shared scratch state that each method overwrites
' before use.
Imports Oracle.ManagedDataAccess.Client
Public Class FrmBindCheckin
    Private Const formID As Integer = 40
    Dim strSQL As String
    Dim Comm As OracleCommand
    Dim DR, DR1, DR2, DR3 As OracleDataReader
    Dim Bid As String
    Dim _Hid As String
    Dim Subfield As String
    Dim FC As New SRLFunction
    Dim DA As OracleDataAdapter
    Dim DS As New DataSet
    Dim Lang As String
    Dim tag853 As String
    Dim Group As Integer = 0
    Dim _Chk As String
    Dim Line As Integer
    Dim Order As Integer
    Dim bibTitle As String
    ''' <summary>
    ''' Copy of the "SubFields" table for the holding's 008 field, taken once in the constructor;
    ''' loadData reads its first row for the language code.
    ''' </summary>
    Dim dtsub As New DataTable

    ''' <summary>
    ''' Hold is the holding id and CheckID is the comma-separated check-in id list that BindIdList
    ''' turns into bind parameters.
    ''' </summary>
    Public Sub New(ByVal Hold As String, ByVal title As String, ByVal CheckID As String, ByVal mode As BelsaVik.SerialMode)

        ' This call is required by the designer.
        InitializeComponent()
        dtpStr.Value = Now
        _Hid = Hold
        _Chk = CheckID
        ' Add any initialization after the InitializeComponent() call.
        SRLGlobalVar.dsVerify = New DataSet
        FC.SearchSubfields("008", _Hid, SRLFunction.MarcType.Holding)
        dtsub = SRLGlobalVar.dsVerify.Tables("SubFields")
        loadHeader()
        LoadVdname()
        loadData()

    End Sub

    Private Sub loadHeader()
        ' Joins bibliographic info to the holding on bibid, so only the holding's own title is
        ' returned.
        strSQL = "select a.bibid,a.title from lib_bibinfo a ,lib_srlmarcholding b where holdingid=:holdingid and a.bibid=b.bibid "
        Dim ExtSQL As New BelsaVik.Database.DbExecute
        Dim DT As New DataTable
        Try
            ExtSQL.OpenConn()
            Comm = New OracleCommand(strSQL, ExtSQL.Conn)
            Comm.Parameters.Add(New OracleParameter("holdingid", _Hid))
            Dim headerDA As New OracleDataAdapter(Comm)
            headerDA.Fill(DT)
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "05", formID, 1, "1") + vbNewLine + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        Finally
            ExtSQL.CloseConn()
        End Try
        dgvHeader.Rows.Clear()
        ' The holding is expected to match a bib row; an empty result makes Rows(0) throw.
        Dim DR As DataRow = DT.Rows(0)

        dgvHeader.Rows.Add("Bib ID", DR.Item("bibid").ToString)
        dgvHeader.Rows.Add("ชื่อเรื่อง", DR.Item("title").ToString)
        bibTitle = DR.Item("title").ToString

        DR = Nothing
    End Sub
    ''' <summary>
    ''' Fills the "CkBind" table with the selected check-ins in check-in id order, then looks up per
    ''' row the holding's caption line, the binding note and the binding vendor before adding a grid
    ''' row.
    ''' </summary>
    Private Sub loadData()
        Dim Volume As String = ""
        Dim Subfield As String = ""
        Dim Note As String = ""
        dtgBind.Rows.Clear()
        strSQL = "select * from lib_srlcheckin "
        Dim ExtSQL = New BelsaVik.Database.DbExecute
        ExtSQL.OpenConn()
        Comm = New OracleCommand()
        Comm.Connection = ExtSQL.Conn
        ' BindIdList adds one parameter per id to Comm and returns their placeholders, so "5, 9"
        ' becomes ":checkinid0,:checkinid1" with values "5" and "9".
        strSQL &= "where checkinid in (" & BindIdList(Comm, _Chk) & ") order by checkinid"
        Comm.CommandText = strSQL
        DA = New OracleDataAdapter(Comm)
        DA.Fill(DS, "CkBind")
        ExtSQL.CloseConn()
        Dim i As Integer = 0
        For Each row As DataRow In DS.Tables("CkBind").Rows

            Volume = ""
            ' The caption line is found by the check-in's tagline number together with its holding
            ' id.
            strSQL = "select subfield from lib_srltaglist where linenumber=:linenumber"
            strSQL &= " and holdingid =:holdingid"
            ExtSQL.OpenConn()
            Comm = New OracleCommand(strSQL, ExtSQL.Conn)
            Comm.Parameters.Add(New OracleParameter("linenumber", row.Item("tagline").ToString))
            Comm.Parameters.Add(New OracleParameter("holdingid", row.Item("holdingid").ToString))
            DR = Comm.ExecuteReader
            DR.Read()
            Subfield = DR.Item("subfield").ToString
            DR.Close()
            'lang
            Dim subRow = dtsub.Rows(0)
            ' Takes the three characters starting at index 22 of the 008 data as the language
            ' passed to ChangeDisplay; data shorter than 25 characters makes Substring throw.
            Lang = subRow("subfield").ToString.Substring(22, 3)
            subRow = Nothing
            ' Chr(&H1F) is the MARC subfield delimiter; for each enumeration code a to f that is
            ' present, the caption from SplitSubF is followed by the matching enumlev value and ",
            ' ", so code a with enumlev1 "12" adds the caption, " 12, ".
            If Subfield.IndexOf(Chr(&H1F) + "a") <> -1 Then
                Volume &= FC.SplitSubF(Subfield, "a", 2) & " " & row.Item("enumlev1").ToString & ", "
            End If
            If Subfield.IndexOf(Chr(&H1F) + "b") <> -1 Then
                Volume &= FC.SplitSubF(Subfield, "b", 2) & " " & row.Item("enumlev2").ToString & ", "
            End If
            If Subfield.IndexOf(Chr(&H1F) + "c") <> -1 Then
                Volume &= FC.SplitSubF(Subfield, "c", 2) & " " & row.Item("enumlev3").ToString & ", "
            End If
            If Subfield.IndexOf(Chr(&H1F) + "d") <> -1 Then
                Volume &= FC.SplitSubF(Subfield, "d", 2) & " " & row.Item("enumlev4").ToString & ", "
            End If
            If Subfield.IndexOf(Chr(&H1F) + "e") <> -1 Then
                Volume &= FC.SplitSubF(Subfield, "e", 2) & " " & row.Item("enumlev5").ToString & ", "
            End If
            If Subfield.IndexOf(Chr(&H1F) + "f") <> -1 Then
                Volume &= FC.SplitSubF(Subfield, "f", 2) & " " & row.Item("enumlev6").ToString & ", "
            End If


            ' Chronology is appended from the lowest level up, l then k, j and i, pairing chrolev4
            ' down to chrolev1, each formatted by ChangeDisplay in the holding's language.
            If Subfield.IndexOf(Chr(&H1F) + "l") <> -1 Then
                Volume &= FC.ChangeDisplay(row.Item("chrolev4").ToString, FC.SplitSubF(Subfield, "l", 2), Lang) & " "
            End If
            If Subfield.IndexOf(Chr(&H1F) + "k") <> -1 Then
                Volume &= FC.ChangeDisplay(row.Item("chrolev3").ToString, FC.SplitSubF(Subfield, "k", 2), Lang) & " "
            End If
            If Subfield.IndexOf(Chr(&H1F) + "j") <> -1 Then
                Volume &= FC.ChangeDisplay(row.Item("chrolev2").ToString, FC.SplitSubF(Subfield, "j", 2), Lang) & " "
            End If
            If Subfield.IndexOf(Chr(&H1F) + "i") <> -1 Then
                Volume &= FC.ChangeDisplay(row.Item("chrolev1").ToString, FC.SplitSubF(Subfield, "i", 2), Lang) & " "
            End If
            ' A check-in with no binding id stops the whole load after a message, leaving the grid
            ' with only the rows added so far.
            If row.Item("bindid").ToString <> "" Then
                strSQL = "select note from lib_srlbinding where bindid=:bindid"
                ExtSQL.OpenConn()
                Comm = New OracleCommand(strSQL, ExtSQL.Conn)
                Comm.Parameters.Add(New OracleParameter("bindid", row.Item("bindid").ToString))
                DR = Comm.ExecuteReader
                DR.Read()
                ' An empty note is shown as "-" so the cell is never blank.
                If DR.Item("note").ToString <> "" Then
                    Note = DR.Item("note").ToString
                Else
                    Note = "-"
                End If

                DR.Close()

                ' The vendor id is read separately; Btprintdoc treats an empty value in this
                ' column as not yet saved.
                strSQL = "select bvdid from lib_srlbinding where bindid =:bindid"
                ExtSQL.OpenConn()
                Comm = New OracleCommand(strSQL, ExtSQL.Conn)
                Comm.Parameters.Add(New OracleParameter("bindid", row.Item("bindid").ToString))
                DR = Comm.ExecuteReader
                DR.Read()
                Dim Bvdid = DR.Item("bvdid").ToString
                Volume = FC.subSymbol(Volume)
                DR.Close()
                ' The cells are read back by column name in savebind and Btprintdoc, so this order
                ' must match the grid's column layout.
                dtgBind.Rows.Add(New String() {(i + 1).ToString, Volume, Note, row.Item("checkinid").ToString, row.Item("holdingid").ToString, row.Item("groupbind").ToString, row.Item("bindid").ToString, Bvdid})
                i = i + 1
            Else
                MessageBox.Show(getMessage("พบข้อผิดพลาด กรุณาทำรายการใหม่", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation))
                ExtSQL.CloseConn()
                Exit Sub

            End If
        Next
        ExtSQL.CloseConn()
    End Sub
    ''' <summary>
    ''' Asks for confirmation, then for each grid row resolves the vendor name to its id and updates
    ''' the binding; when a vendor name is selected it also updates the check-in and its on-loan
    ''' items. Afterwards it refreshes each tagline through UpTag and reloads the grid.
    ''' </summary>
    Private Sub savebind()
        Dim statusCode As Integer
        Dim Bvdid As String = ""
        Dim Vdname As String = ""
        Dim check As String = ""
        Dim ExtSQL = New BelsaVik.Database.DbExecute
        If MessageBox.Show("ท่านต้องการเย็บเล่มวารสารทั้งหมดนี้ใช่หรือไม่", "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            ' Index 0 is the placeholder LoadVdname inserts, so saving is refused until a real
            ' vendor is picked.
            If cmbbvd.SelectedIndex.ToString = 0 Then
                MessageBox.Show(getMessage("กรุณาเลือกร้านค้าที่เป็นตัวแทนเย็บเล่ม", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation))
                Exit Sub
            End If
            For Each gridRow As DataGridViewRow In dtgBind.Rows
                If cmbbvd.SelectedItem.ToString <> "" Then
                    Bvdid = cmbbvd.SelectedItem.ToString
                    ' Maps the chosen name back to an id; with several matching vendors the last
                    ' row read wins, and with none Bvdid keeps the name itself.
                    strSQL = "select bvdid from lib_srlbindingvendor where bvdname= :bvdname"
                    ExtSQL.OpenConn()
                    Comm = New OracleCommand(strSQL, ExtSQL.Conn)
                    Comm.Parameters.Add(New OracleParameter("bvdname", Bvdid))
                    DR = Comm.ExecuteReader
                    While DR.Read 'lib_srlbindingvendor
                        Bvdid = DR.Item(0).ToString
                    End While
                    DR.Close()
                    ExtSQL.CloseConn()


                    strSQL = "update  lib_srlbinding "
                    ' binderydate is the picker's date and expectdate is that date plus nudDay
                    ' days, both as yyyyMMdd text built into the statement; the other values are
                    ' bound parameters.
                    strSQL &= "set copytobind='',binderydate='" & Format(dtpStr.Value, "yyyyMMdd") & "',bvdid=:bvdid" & _
                    ",note=:note,expectdate='" & genExpDate() & "',holdingid=:holdingid"
                    strSQL &= " where bindid=:bindid"

                    ExtSQL.OpenConn()
                    Comm = New OracleCommand(strSQL, ExtSQL.Conn)
                    Comm.Parameters.Add(New OracleParameter("bvdid", Bvdid))
                    Comm.Parameters.Add(New OracleParameter("note", CStr(gridRow.Cells("Colnote").Value)))
                    Comm.Parameters.Add(New OracleParameter("holdingid", CStr(gridRow.Cells("ColHid").Value)))
                    Comm.Parameters.Add(New OracleParameter("bindid", CStr(gridRow.Cells("ColBid").Value)))
                    Comm.ExecuteNonQuery()
                    ExtSQL.CloseConn()

                    ' Each grid row's check-in gets status 47 and the same fixed note and expected
                    ' date as its binding.
                    strSQL = "update lib_srlcheckin set checkstatus=47,note= 'ส่งเย็บเล่ม',expectdate='" & genExpDate() & "' where checkinid = :checkinid "

                    ExtSQL.OpenConn()
                    Comm = New OracleCommand(strSQL, ExtSQL.Conn)
                    Comm.Parameters.Add(New OracleParameter("checkinid", CStr(gridRow.Cells("ColCkid").Value)))
                    Comm.ExecuteNonQuery()
                    ExtSQL.CloseConn()


                    ' Check-ins under the same binding with status 48 and issue type 26 have every
                    ' linked item set to item status 32.
                    strSQL = "select checkinid from lib_srlcheckin where bindid = :bindid "
                    strSQL &= "and checkstatus=48 and issuetype=26"
                    ExtSQL.OpenConn()
                    Comm = New OracleCommand(strSQL, ExtSQL.Conn)
                    Comm.Parameters.Add(New OracleParameter("bindid", CStr(gridRow.Cells("ColBid").Value)))
                    DR = Comm.ExecuteReader
                    While DR.Read 'onloan
                        strSQL = "select itemid from lib_srlcheckinitem where checkinid=:checkinid"
                        ' The inner reader runs on the same connection while the outer reader is
                        ' still open.
                        ExtSQL.OpenConn()
                        Comm = New OracleCommand(strSQL, ExtSQL.Conn)
                        Comm.Parameters.Add(New OracleParameter("checkinid", DR.Item("checkinid").ToString))
                        DR1 = Comm.ExecuteReader
                        While DR1.Read
                            strSQL = "update lib_item set itemstatusid=32 where itemid=:itemid "
                            Comm = New OracleCommand(strSQL, ExtSQL.Conn)
                            Comm.Parameters.Add(New OracleParameter("itemid", DR1.Item("itemid").ToString))
                            Comm.ExecuteNonQuery()
                        End While
                        DR1.Close()
                    End While
                    DR.Close()
                    ' DR1 keeps the last inner reader, so it may be closed a second time here, or
                    ' may still hold a reader left from an earlier grid row.
                    If DR1 IsNot Nothing Then
                        DR1.Close()
                    End If
                    ExtSQL.CloseConn()

                    ' A non-"0" indexing flag selects _regDelete, otherwise _regSuppressed.
                    strSQL = "select indexingflag from lib_srlmarcholding where holdingid=:holdingid"
                    ExtSQL.OpenConn()
                    Comm = New OracleCommand(strSQL, ExtSQL.Conn)
                    Comm.Parameters.Add(New OracleParameter("holdingid", _Hid))
                    DR = Comm.ExecuteReader
                    DR.Read()
                    check = DR.Item("indexingflag").ToString
                    If check <> "0" Then
                        statusCode = JMarcStatus._regDelete
                    Else
                        statusCode = JMarcStatus._regSuppressed
                    End If

                    ExtSQL.CloseConn()

                Else
                    ' Reached only when the selected text is empty; it repeats the vendor lookup
                    ' and binding update without touching check-ins or items.
                    If cmbbvd.SelectedItem.ToString <> "" Then
                        Bvdid = cmbbvd.SelectedItem.ToString
                        strSQL = "select bvdid  from   lib_srlbindingvendor where bvdname = :bvdname"
                        ExtSQL.OpenConn()
                        Comm = New OracleCommand(strSQL, ExtSQL.Conn)
                        Comm.Parameters.Add(New OracleParameter("bvdname", Bvdid))
                        DR = Comm.ExecuteReader
                        While DR.Read 'lib_srlbindingvendor
                            Bvdid = DR.Item(0).ToString
                        End While
                        DR.Close()
                        ExtSQL.CloseConn()
                    End If
                    strSQL = "update  lib_srlbinding "
                    strSQL &= "set copytobind='',binderydate='" & Format(dtpStr.Value, "yyyyMMdd") & "',bvdid=:bvdid,note=:note,expectdate='" & genExpDate() & "',holdingid=:holdingid"
                    strSQL &= " where bindid=:bindid"
                    ExtSQL.OpenConn()
                    Comm = New OracleCommand(strSQL, ExtSQL.Conn)
                    Comm.Parameters.Add(New OracleParameter("bvdid", Bvdid))
                    Comm.Parameters.Add(New OracleParameter("note", CStr(gridRow.Cells("Colnote").Value)))
                    Comm.Parameters.Add(New OracleParameter("holdingid", CStr(gridRow.Cells("ColHid").Value)))
                    Comm.Parameters.Add(New OracleParameter("bindid", CStr(gridRow.Cells("ColBid").Value)))
                    Comm.ExecuteNonQuery()
                    ExtSQL.CloseConn()
                End If
            Next

            ' Re-reads the taglines of the same check-ins and passes each to UpTag; any exception
            ' in this block is caught without a message and the success message still follows.
            If ExtSQL.OpenConn() = True Then
                Try
                    strSQL = "select tagline from lib_srlcheckin where checkinid in ("
                    Comm = New OracleCommand()
                    Comm.Connection = ExtSQL.Conn
                    strSQL &= BindIdList(Comm, _Chk) & ") "
                    Comm.CommandText = strSQL
                    DR3 = Comm.ExecuteReader
                    While DR3.Read
                        Line = CInt(DR3.Item("tagline").ToString)
                        FC.UpTag(_Hid, Line)
                    End While
                    DR3.Close()
                    ExtSQL.CloseConn()
                Catch ex As Exception

                End Try

            End If
            MessageBox.Show(getMessage("บันทึกข้อมูลเรียบร้อยแล้ว", "", MessageBoxButtons.OK, MessageBoxIcon.Asterisk))
            ' DataAdapter.Fill appends to an existing table, so the old rows are removed before
            ' loadData refills "CkBind".
            DS.Tables("CkBind").Rows.Clear()
            Call loadData()


        End If
    End Sub

    ''' <summary>
    ''' Only the first grid row decides: a saved vendor id opens the print form, an empty one shows
    ''' a message; an empty grid does nothing.
    ''' </summary>
    Private Sub Btprintdoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btprintdoc.Click
        For Each row As DataGridViewRow In dtgBind.Rows
            If CStr(row.Cells("ColVid").Value) <> "" Then
                Dim form As New FrmBindPrint(_Hid, _Chk)
                form.ShowDialog()
                Exit For
            ElseIf CStr(row.Cells("ColVid").Value) = "" Then
                MessageBox.Show(getMessage("กรุณาบันทึกข้อมูลการเย็บเล่มก่อน", "", MessageBoxButtons.OK, MessageBoxIcon.Asterisk))
                Exit For
            End If
        Next
    End Sub
    ''' <summary>
    ''' Inserts the placeholder at index 0 and selects it, then appends vendor names sorted by name;
    ''' callers that reload must clear the items first, as CmdAdV_Click does.
    ''' </summary>
    Private Sub LoadVdname()
        Dim fText As String = getMessage("---------------------กรุณาเลือก--------------------")
        cmbbvd.Items.Insert(0, fText)
        cmbbvd.SelectedItem = fText
        strSQL = "select BVDID,BVDNAME from LIB_SRLBINDINGVENDOR "
        strSQL &= "ORDER BY BVDNAME"

        Dim ExtSQL = New BelsaVik.Database.DbExecute
        ExtSQL.OpenConn()
        Comm = New OracleCommand(strSQL, ExtSQL.Conn)
        DR = Comm.ExecuteReader
        While DR.Read 'lib_srlbindingvendor
            cmbbvd.Items.Add(DR("BVDNAME").ToString)
        End While
        DR.Close()
        ExtSQL.CloseConn()
    End Sub
    ''' <summary>
    ''' Returns the largest numeric BINDID plus one, so a maximum of 41 gives "42"; when the table
    ''' is empty MAX yields null, read as "", and the result is "1".
    ''' </summary>
    Private Function genBindid() As String
        Dim Bindid As String
        strSQL = "select max(to_number(BINDID)) as Bmax "
        strSQL &= "from LIB_SRLBINDING"

        Dim ExtSQL = New BelsaVik.Database.DbExecute
        ExtSQL.OpenConn()
        Comm = New OracleCommand(strSQL, ExtSQL.Conn)
        DR = Comm.ExecuteReader
        DR.Read()
        If DR.Item("Bmax").ToString = "" Then
            Bindid = "1"
        Else
            Bindid = CInt(DR.Item("Bmax")) + 1
        End If
        DR.Close()
        ExtSQL.CloseConn()
        Return Bindid
    End Function
    ''' <summary>
    ''' Splits on commas and trims each part, adding one named parameter per part to cmd; duplicates
    ''' become separate parameters, and an empty string gives one parameter with an empty value.
    ''' </summary>
    Private Function BindIdList(ByVal cmd As OracleCommand, ByVal ids As String) As String
        Dim parts As String() = ids.Split(","c)
        Dim names(parts.Length - 1) As String
        For n As Integer = 0 To parts.Length - 1
            Dim pName As String = "checkinid" & n.ToString
            names(n) = ":" & pName
            cmd.Parameters.Add(New OracleParameter(pName, parts(n).Trim()))
        Next
        Return String.Join(",", names)
    End Function
    ''' <summary>
    ''' Adds nudDay's whole days to the picker's date and formats it as yyyyMMdd, so a zero day
    ''' count returns the bindery date itself.
    ''' </summary>
    Private Function genExpDate() As String
        Dim day As Integer
        Dim exp As String = ""
        day = Convert.ToInt32(nudDay.Value)
        exp = Format(DateAdd(DateInterval.Day, day, dtpStr.Value), "yyyyMMdd")
        Return exp
    End Function

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        savebind()
    End Sub

    ''' <summary>
    ''' After a vendor is added, the list is cleared and reloaded, which resets the selection to the
    ''' placeholder.
    ''' </summary>
    Private Sub CmdAdV_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdAdV.Click
        Dim Form = New FrmAddbindVendor("")
        If Form.ShowDialog = Windows.Forms.DialogResult.OK Then
            cmbbvd.Items.Clear()
            Call LoadVdname()
        End If
    End Sub

    ''' <summary>
    ''' Every close reports OK to the caller, whatever button or action closed the form.
    ''' </summary>
    Private Sub SrlFrmBdFromCk_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub
End Class
