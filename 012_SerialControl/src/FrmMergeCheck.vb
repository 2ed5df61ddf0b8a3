' Merges several serial check-in records, given as a comma-separated ID list, into one new
' check-in record for the same holding and tag line. On load, setTitle reads the holding's tag
' text, loadData fetches the chosen check-ins into a detail grid and fills a pair of from/to combo
' boxes for each enumeration and chronology level, and setColumn shows only the levels whose
' subfields occur in that tag. The combo handlers keep the single row of dgvMergeSum holding each
' level's merged value, such as "1/3". Saving validates the from-combos first, then SaveData marks
' the old check-ins, inserts the new row from dgvMergeSum's values and may move article-index and
' item links onto the new ID.
Imports System.Data
Imports System.Data.Common
Imports Oracle.ManagedDataAccess.Client
Imports Oracle.ManagedDataAccess.Types
Imports BelsaVik
Imports BelsaVik.Database
Imports BelsaVik.Library

''' <summary>
''' The form returns OK after SaveData returns and Cancel from the cancel button, so the caller can
''' tell whether records were written.
''' </summary>
Public Class FrmMergeCheck

    Private Const formID As Integer = 32
    ''' <summary>
    ''' Holding ID from the caller; bound as :hold in the indexing-flag query and the insert, and
    ''' passed to Fc for the tag lookup and UpTag.
    ''' </summary>
    Private HoldID As String
    ''' <summary>
    ''' Comma-separated check-in IDs to merge, each optionally wrapped in single quotes. SaveData
    ''' keeps a copy in aChk and then overwrites this field with the newly generated check-in ID, so
    ''' statements after that point which must reach the old rows use aChk.
    ''' </summary>
    Private Chk As String
    Private NewChk As String
    Private Line As Integer    'บรรทัด
    Private Order As Integer    'ลำดับที่
    ''' <summary>
    ''' Joined with a subfield letter (a to f for enumeration, i to l for chronology) to test
    ''' whether tag853 contains that subfield.
    ''' </summary>
    Private SubfieldCode As String = LibConfig.SubfieldCode
    Private strSQL As String
    ''' <summary>
    ''' Comm, DR and DA are reassigned for each query, so no method should rely on a command built
    ''' by another.
    ''' </summary>
    Private Comm As OracleCommand
    Private DR As OracleDataReader
    Private DA As OracleDataAdapter
    Private DS As New DataSet
    ''' <summary>
    ''' Set by setTitle and read by setColumn, so setTitle must run first.
    ''' </summary>
    Private tag853 As String
    ''' <summary>
    ''' Copied from the first loaded check-in whose groupbind is nonzero; stays 0 until then, and is
    ''' written as groupbind on the merged row.
    ''' </summary>
    Private Group As Integer = 0
    Private Fc As New SRLFunction
    ''' <summary>
    ''' Index row count kept as text and compared with "0".
    ''' </summary>
    Private CntIdx As String
    ''' <summary>
    ''' Starts empty; SaveData appends the count to it, and the result is shown to the user and
    ''' copied to the clipboard.
    ''' </summary>
    Private Jtitle As String = ""
    ''' <summary>
    ''' VB names are case-insensitive, so the parameters line, Chk and Order hide the fields of the
    ''' same names; Me. is what assigns the fields. The constructor only stores values; the database
    ''' work happens in the Load handler.
    ''' </summary>
    Public Sub New(ByVal Hold As String, ByVal line As Integer, ByVal Chk As String, ByVal Order As Integer)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        HoldID = Hold
        Me.Chk = Chk
        Me.Line = line
        Me.Order = Order
    End Sub

    Private Sub setTitle()
        ' aTag(2) holds the tag text used to decide which levels are shown.
        Dim aTag() As String = Fc.SearchSubfield(HoldID, Line)

        tag853 = aTag(2)
        dtpDate.Value = Fc.systemDate
        ' Setting the index raises cmbStatus_SelectedIndexChanged, so the date label starts as a
        ' received-date label; SaveData maps index 1 to the received status.
        cmbStatus.SelectedIndex = 1

    End Sub

    Private Sub loadData()
        ' Last value added per level, used to skip consecutive repeats; starting at "0" also means
        ' a value of "0" in the first row is not offered. Rows come ordered by checkinid and only
        ' adjacent repeats are skipped, so values 1,1,2,1 give the items 1,2,1.
        Dim Chk1() As String = {"0", "0", "0", "0", "0", "0"}
        Dim Chk2() As String = {"0", "0", "0", "0"}

        Dim db As New DbExecute
        db.OpenConn()
        Comm = New OracleCommand("", db.Conn)
        Comm.BindByName = True
        strSQL = "select * from lib_srlcheckin "
        ' InList adds one bind parameter per ID to Comm and returns their placeholders, so it must
        ' be called on the command that runs this SQL. For "'101','102'" the clause becomes in
        ' (:chk0, :chk1).
        strSQL &= "where checkinid in (" & InList(Comm, Chk, "chk") & ") order by checkinid"
        Comm.CommandText = strSQL
        DA = New OracleDataAdapter(Comm)
        ' DS is a form field, so a second call to loadData would add rows to the same MergeChk
        ' table.
        DA.Fill(DS, "MergeChk")
        db.CloseConn()

        ' Each check-in becomes one grid row; the first cell is left blank because RowPrePaint
        ' writes the row number there.
        For Each row As DataRow In DS.Tables("MergeChk").Rows
            dgvMerge.Rows.Add("", row("enumlev1").ToString, row("enumlev2").ToString, row("enumlev3").ToString, _
                                        row("enumlev4").ToString, row("enumlev5").ToString, row("enumlev6").ToString, _
                                        row("chrolev1").ToString, row("chrolev2").ToString, _
                                        row("chrolev3").ToString, row("chrolev4").ToString)
            ' Each level puts the same items in both combos of its pair; cmbValue later narrows
            ' the to-combo.
            If row("enumlev1").ToString <> Chk1(0) Then
                cmbEn1_1.Items.Add(row("enumlev1").ToString)
                cmbEn1_2.Items.Add(row("enumlev1").ToString)
                Chk1(0) = row("enumlev1").ToString
            End If

            If row("enumlev2").ToString <> Chk1(1) Then
                cmbEn2_1.Items.Add(row("enumlev2").ToString)
                cmbEn2_2.Items.Add(row("enumlev2").ToString)
                Chk1(1) = row("enumlev2").ToString
            End If

            If row("enumlev3").ToString <> Chk1(2) Then
                cmbEn3_1.Items.Add(row("enumlev3").ToString)
                cmbEn3_2.Items.Add(row("enumlev3").ToString)
                Chk1(2) = row("enumlev3").ToString
            End If

            If row("enumlev4").ToString <> Chk1(3) Then
                cmbEn4_1.Items.Add(row("enumlev4").ToString)
                cmbEn4_2.Items.Add(row("enumlev4").ToString)
                Chk1(3) = row("enumlev4").ToString
            End If

            If row("enumlev5").ToString <> Chk1(4) Then
                cmbEn5_1.Items.Add(row("enumlev5").ToString)
                cmbEn5_2.Items.Add(row("enumlev5").ToString)
                Chk1(4) = row("enumlev5").ToString
            End If

            If row("enumlev6").ToString <> Chk1(5) Then
                cmbEn6_1.Items.Add(row("enumlev6").ToString)
                cmbEn6_2.Items.Add(row("enumlev6").ToString)
                Chk1(5) = row("enumlev6").ToString
            End If

            If row("chrolev1").ToString <> Chk2(0) Then
                cmbCh1_1.Items.Add(row("chrolev1").ToString)
                cmbCh1_2.Items.Add(row("chrolev1").ToString)
                Chk2(0) = row("chrolev1").ToString
            End If

            If row("chrolev2").ToString <> Chk2(1) Then
                cmbCh2_1.Items.Add(row("chrolev2").ToString)
                cmbCh2_2.Items.Add(row("chrolev2").ToString)
                Chk2(1) = row("chrolev2").ToString
            End If

            If row("chrolev3").ToString <> Chk2(2) Then
                cmbCh3_1.Items.Add(row("chrolev3").ToString)
                cmbCh3_2.Items.Add(row("chrolev3").ToString)
                Chk2(2) = row("chrolev3").ToString
            End If

            If row("chrolev4").ToString <> Chk2(3) Then
                cmbCh4_1.Items.Add(row("chrolev4").ToString)
                cmbCh4_2.Items.Add(row("chrolev4").ToString)
                Chk2(3) = row("chrolev4").ToString
            End If
            If Group = 0 Then Group = row("groupbind")

        Next
        ' Setting a from-combo raises its handler, which refills the paired to-combo with the
        ' later items, so each from-combo is set before its to-combo. With values 1,2,3 the
        ' from-combo picks 1, the to-combo is refilled with 2,3 and then picks 3, and the summary
        ' cell reads "1/3".
        If cmbEn1_1.Items.Count <> 0 Then cmbEn1_1.SelectedIndex = 0
        If cmbEn1_2.Items.Count <> 0 Then cmbEn1_2.SelectedIndex = cmbEn1_2.Items.Count - 1
        If cmbEn2_1.Items.Count <> 0 Then cmbEn2_1.SelectedIndex = 0
        If cmbEn2_2.Items.Count <> 0 Then cmbEn2_2.SelectedIndex = cmbEn2_2.Items.Count - 1
        If cmbEn3_1.Items.Count <> 0 Then cmbEn3_1.SelectedIndex = 0
        If cmbEn3_2.Items.Count <> 0 Then cmbEn3_2.SelectedIndex = cmbEn3_2.Items.Count - 1
        If cmbEn4_1.Items.Count <> 0 Then cmbEn4_1.SelectedIndex = 0
        If cmbEn4_2.Items.Count <> 0 Then cmbEn4_2.SelectedIndex = cmbEn4_2.Items.Count - 1
        If cmbEn5_1.Items.Count <> 0 Then cmbEn5_1.SelectedIndex = 0
        If cmbEn5_2.Items.Count <> 0 Then cmbEn5_2.SelectedIndex = cmbEn5_2.Items.Count - 1
        If cmbEn6_1.Items.Count <> 0 Then cmbEn6_1.SelectedIndex = 0
        If cmbEn6_2.Items.Count <> 0 Then cmbEn6_2.SelectedIndex = cmbEn6_2.Items.Count - 1

        If cmbCh1_1.Items.Count <> 0 Then cmbCh1_1.SelectedIndex = 0
        If cmbCh1_2.Items.Count <> 0 Then cmbCh1_2.SelectedIndex = cmbCh1_2.Items.Count - 1
        If cmbCh2_1.Items.Count <> 0 Then cmbCh2_1.SelectedIndex = 0
        If cmbCh2_2.Items.Count <> 0 Then cmbCh2_2.SelectedIndex = cmbCh2_2.Items.Count - 1
        If cmbCh3_1.Items.Count <> 0 Then cmbCh3_1.SelectedIndex = 0
        If cmbCh3_2.Items.Count <> 0 Then cmbCh3_2.SelectedIndex = cmbCh3_2.Items.Count - 1
        If cmbCh4_1.Items.Count <> 0 Then cmbCh4_1.SelectedIndex = 0
        If cmbCh4_2.Items.Count <> 0 Then cmbCh4_2.SelectedIndex = cmbCh4_2.Items.Count - 1

    End Sub

    ''' <summary>
    ''' Shows and titles only the columns, and enables only the combos, whose subfield occurs in
    ''' tag853; levels absent from the tag stay hidden and disabled, and CheckValue skips disabled
    ''' combos.
    ''' </summary>
    Private Sub setColumn()
        With dgvMerge

            If tag853.IndexOf(SubfieldCode & "a") <> -1 Then
                .Columns("ColEn1").Visible = True
                ' Header text is the subfield content as returned by Fc.SplitSubF and
                ' Fc.subSymbol; the same text labels the combo pair and names the level in
                ' CheckValue's warning.
                .Columns("ColEn1").HeaderText = Fc.subSymbol(Fc.SplitSubF(tag853, "a", 2))
                cmbEn1_1.Enabled = True
                cmbEn1_2.Enabled = True
                lblEnum1.Text = Fc.subSymbol(Fc.SplitSubF(tag853, "a", 2))
            End If
            If tag853.IndexOf(SubfieldCode & "b") <> -1 Then
                .Columns("ColEn2").Visible = True
                .Columns("ColEn2").HeaderText = Fc.subSymbol(Fc.SplitSubF(tag853, "b", 2))
                cmbEn2_1.Enabled = True
                cmbEn2_2.Enabled = True
                lblEnum2.Text = Fc.subSymbol(Fc.SplitSubF(tag853, "b", 2))
            End If
            If tag853.IndexOf(SubfieldCode & "c") <> -1 Then
                .Columns("ColEn3").Visible = True
                .Columns("ColEn3").HeaderText = Fc.subSymbol(Fc.SplitSubF(tag853, "c", 2))
                cmbEn3_1.Enabled = True
                cmbEn3_2.Enabled = True
                lblEnum3.Text = Fc.subSymbol(Fc.SplitSubF(tag853, "c", 2))
            End If
            If tag853.IndexOf(SubfieldCode & "d") <> -1 Then
                .Columns("ColEn4").Visible = True
                .Columns("ColEn4").HeaderText = Fc.subSymbol(Fc.SplitSubF(tag853, "d", 2))
                cmbEn4_1.Enabled = True
                cmbEn4_2.Enabled = True
                lblEnum4.Text = Fc.subSymbol(Fc.SplitSubF(tag853, "d", 2))
            End If
            If tag853.IndexOf(SubfieldCode & "e") <> -1 Then
                .Columns("ColEn5").Visible = True
                .Columns("ColEn5").HeaderText = Fc.subSymbol(Fc.SplitSubF(tag853, "e", 2))
                cmbEn5_1.Enabled = True
                cmbEn5_2.Enabled = True
                lblEnum5.Text = Fc.subSymbol(Fc.SplitSubF(tag853, "e", 2))
            End If
            If tag853.IndexOf(SubfieldCode & "f") <> -1 Then
                .Columns("ColEn6").Visible = True
                .Columns("ColEn6").HeaderText = Fc.subSymbol(Fc.SplitSubF(tag853, "f", 2))
                cmbEn6_1.Enabled = True
                cmbEn6_2.Enabled = True
                lblEnum6.Text = Fc.subSymbol(Fc.SplitSubF(tag853, "f", 2))
            End If
            If tag853.IndexOf(SubfieldCode & "i") <> -1 Then
                .Columns("ColCh1").Visible = True
                ' Chronology headers drop parentheses, while the label below keeps the text as
                ' returned.
                .Columns("ColCh1").HeaderText = Fc.subSymbol(Fc.SplitSubF(tag853, "i", 2)).Replace("(", "").Replace(")", "")
                cmbCh1_1.Enabled = True
                cmbCh1_2.Enabled = True
                lblChro1.Text = Fc.subSymbol(Fc.SplitSubF(tag853, "i", 2))
            End If
            If tag853.IndexOf(SubfieldCode & "j") <> -1 Then
                .Columns("ColCh2").Visible = True
                .Columns("ColCh2").HeaderText = Fc.subSymbol(Fc.SplitSubF(tag853, "j", 2)).Replace("(", "").Replace(")", "")
                cmbCh2_1.Enabled = True
                cmbCh2_2.Enabled = True
                lblChro2.Text = Fc.subSymbol(Fc.SplitSubF(tag853, "j", 2))
            End If
            If tag853.IndexOf(SubfieldCode & "k") <> -1 Then
                .Columns("ColCh3").Visible = True
                .Columns("ColCh3").HeaderText = Fc.subSymbol(Fc.SplitSubF(tag853, "k", 2)).Replace("(", "").Replace(")", "")
                cmbCh3_1.Enabled = True
                cmbCh3_2.Enabled = True
                lblChro3.Text = Fc.subSymbol(Fc.SplitSubF(tag853, "k", 2))
            End If
            If tag853.IndexOf(SubfieldCode & "l") <> -1 Then
                .Columns("ColCh4").Visible = True
                .Columns("ColCh4").HeaderText = Fc.subSymbol(Fc.SplitSubF(tag853, "l", 2)).Replace("(", "").Replace(")", "")
                cmbCh4_1.Enabled = True
                cmbCh4_2.Enabled = True
                lblChro4.Text = Fc.subSymbol(Fc.SplitSubF(tag853, "l", 2))
            End If
        End With


        ' The same subfield tests applied to the one-row summary grid whose cells SaveData reads.
        With dgvMergeSum
            If tag853.IndexOf(SubfieldCode & "a") <> -1 Then
                .Columns("ColSen1").Visible = True
                .Columns("ColSen1").HeaderText = Fc.subSymbol(Fc.SplitSubF(tag853, "a", 2))
            End If
            If tag853.IndexOf(SubfieldCode & "b") <> -1 Then
                .Columns("ColSen2").Visible = True
                .Columns("ColSen2").HeaderText = Fc.subSymbol(Fc.SplitSubF(tag853, "b", 2))
            End If
            If tag853.IndexOf(SubfieldCode & "c") <> -1 Then
                .Columns("ColSen3").Visible = True
                .Columns("ColSen3").HeaderText = Fc.subSymbol(Fc.SplitSubF(tag853, "c", 2))
            End If
            If tag853.IndexOf(SubfieldCode & "d") <> -1 Then
                .Columns("ColSen4").Visible = True
                .Columns("ColSen4").HeaderText = Fc.subSymbol(Fc.SplitSubF(tag853, "d", 2))
            End If
            If tag853.IndexOf(SubfieldCode & "e") <> -1 Then
                .Columns("ColSen5").Visible = True
                .Columns("ColSen5").HeaderText = Fc.subSymbol(Fc.SplitSubF(tag853, "e", 2))
            End If
            If tag853.IndexOf(SubfieldCode & "f") <> -1 Then
                .Columns("ColSen6").Visible = True
                .Columns("ColSen6").HeaderText = Fc.subSymbol(Fc.SplitSubF(tag853, "f", 2))
            End If
            If tag853.IndexOf(SubfieldCode & "i") <> -1 Then
                .Columns("ColSch1").Visible = True
                .Columns("ColSch1").HeaderText = Fc.subSymbol(Fc.SplitSubF(tag853, "i", 2)).Replace("(", "").Replace(")", "")
            End If
            If tag853.IndexOf(SubfieldCode & "j") <> -1 Then
                .Columns("ColSch2").Visible = True
                .Columns("ColSch2").HeaderText = Fc.subSymbol(Fc.SplitSubF(tag853, "j", 2)).Replace("(", "").Replace(")", "")
            End If
            If tag853.IndexOf(SubfieldCode & "k") <> -1 Then
                .Columns("ColSch3").Visible = True
                .Columns("ColSch3").HeaderText = Fc.subSymbol(Fc.SplitSubF(tag853, "k", 2)).Replace("(", "").Replace(")", "")
            End If
            If tag853.IndexOf(SubfieldCode & "l") <> -1 Then
                .Columns("ColSch4").Visible = True
                .Columns("ColSch4").HeaderText = Fc.subSymbol(Fc.SplitSubF(tag853, "l", 2)).Replace("(", "").Replace(")", "")
            End If
            ' Keeps row 0 present, since dgvValue and SaveData both address Rows(0).
            If .Rows.Count = 0 Then .Rows.Add("", "", "", "", "", "", "", "", "", "")
        End With

    End Sub

    ''' <summary>
    ''' Runs as a series of separate statements, each opening and closing the connection: count
    ''' links, mark the old check-ins, read the holding's indexing flag, insert the merged row,
    ''' recount links and, depending on that count and the user's answer, move links to the new ID.
    ''' An exception outside the inner Try leaves SaveData and skips the success message.
    ''' </summary>
    Private Sub SaveData()
        'บันทึกหลังจากการรวมเล่ม
        Dim status, kill As Integer
        Dim IDate As String = ""
        Dim aStr As String = ""
        Dim e1, e2, e3, e4, e5, e6, ch1, ch2, ch3, ch4 As String
        e1 = "0" : e2 = "0" : e3 = "0" : e4 = "0" : e5 = "0" : e6 = "0"
        ch1 = "0" : ch2 = "0" : ch3 = "0" : ch4 = "0"

        ' Indices 0 to 2 map to expected, received and not received; any other index leaves status
        ' at 0.
        Select Case cmbStatus.SelectedIndex
            Case 0
                status = CheckInStatus._regExpect
            Case 1
                status = CheckInStatus._regGet
            Case 2
                status = CheckInStatus._regNotGet

        End Select

        ' For any status other than expected, the chosen date becomes the receive date, and
        ' prevstatusdate gets CheckInIssue.regExpect and that date joined by a comma; for
        ' expected, both stay empty.
        If cmbStatus.SelectedIndex <> 0 Then
            aStr = CheckInIssue.regExpect & "," & Format(dtpDate.Value, "yyyyMMdd")
            IDate = Format(dtpDate.Value, "yyyyMMdd")
        End If

        ' Copy of the old ID list, needed because Chk is replaced by the new ID below.
        Dim aChk As String = Chk
        Dim db As New DbExecute
        Try
        db.OpenConn()
        Comm = New OracleCommand("", db.Conn)
        Comm.BindByName = True
        strSQL = "select count(jmarcid) as Cnt from lib_srljmarcindex "
        strSQL &= "where checkinid in (" & InList(Comm, Chk, "chk") & ")"
        Comm.CommandText = strSQL
        DR = Comm.ExecuteReader
        DR.Read()
        CntIdx = DR("Cnt").ToString
        db.CloseConn()

        db.OpenConn()
        Comm = New OracleCommand("", db.Conn)
        Comm.BindByName = True
        ' Old check-ins get checkstatus 57 before the merged row is inserted.
        strSQL = "update lib_srlcheckin set checkstatus=57 where checkinid in (" & InList(Comm, Chk, "chk") & ")"
        Comm.CommandText = strSQL
        Comm.ExecuteNonQuery()
        db.CloseConn()

        strSQL = "select indexingflag from lib_srlmarcholding where holdingid=:hold"
        db.OpenConn()
        Comm = New OracleCommand(strSQL, db.Conn)
        Comm.Parameters.Add(New OracleParameter("hold", HoldID))
        DR = Comm.ExecuteReader
        DR.Read()
        Dim flag As String = DR("indexingflag").ToString
        ' An indexing flag of "0" stores the suppressed value in the new row's idxfinishstatus;
        ' any other value, including an empty one, stores the delete value.
        If flag = "0" Then
            kill = JMarcStatus._regSuppressed
        Else
            kill = JMarcStatus._regDelete
        End If
        db.CloseConn()

        With dgvMergeSum.Rows(0)
            ' An empty cell becomes "0", the same value written for levels that are not used.
            e1 = IIf(.Cells("ColSen1").Value <> "", .Cells("ColSen1").Value, "0").ToString
            e2 = IIf(.Cells("ColSen2").Value <> "", .Cells("ColSen2").Value, "0").ToString
            e3 = IIf(.Cells("ColSen3").Value <> "", .Cells("ColSen3").Value, "0").ToString
            e4 = IIf(.Cells("ColSen4").Value <> "", .Cells("ColSen4").Value, "0").ToString
            e5 = IIf(.Cells("ColSen5").Value <> "", .Cells("ColSen5").Value, "0").ToString
            e6 = IIf(.Cells("ColSen6").Value <> "", .Cells("ColSen6").Value, "0").ToString
            ch1 = IIf(.Cells("ColSch1").Value <> "", .Cells("ColSch1").Value, "0").ToString
            ch2 = IIf(.Cells("ColSch2").Value <> "", .Cells("ColSch2").Value, "0").ToString
            ch3 = IIf(.Cells("ColSch3").Value <> "", .Cells("ColSch3").Value, "0").ToString
            ch4 = IIf(.Cells("ColSch4").Value <> "", .Cells("ColSch4").Value, "0").ToString
        End With
        ' From here Chk names the new row; aChk still names the old ones.
        Chk = Fc.genCheckID
        strSQL = "insert into lib_srlcheckin(checkinid, itemid, expectdate, issuetype, checkstatus, holdingid, "
        strSQL &= "idxfinishstatus, tagline, enumlev1, enumlev2, enumlev3, enumlev4, enumlev5, enumlev6, "
        strSQL &= "enumalt1, enumalt2, prevstatusdate, chrolev1, chrolev2, chrolev3, chrolev4, chroalt, "
        strSQL &= "note, bindid, groupbind, orderno, receivedate) "
        ' itemid keeps the old ID list with quotes removed, so "'101', '102'" is stored as "101,
        ' 102"; issue type is 52.
        strSQL &= "values(" & Chk & ", '" & aChk.Replace("'", "") & "', '" & Format(dtpDate.Value, "yyyyMMdd") _
                & "', 52, " & status & ", :hold, "
        strSQL &= kill & ", " & Line & ", :e1, :e2, :e3, :e4, :e5, :e6, "
        strSQL &= "'0', '0', '" & aStr & "', :ch1, :ch2, :ch3, :ch4, '0', "
        ' bindid is written empty; groupbind comes from the loaded rows and orderno from the
        ' constructor.
        strSQL &= ":note, '', " & Group & "," & Order & ",'" & IDate & "')"

        db.OpenConn()
        Comm = New OracleCommand(strSQL, db.Conn)
        Comm.BindByName = True
        Comm.Parameters.Add(New OracleParameter("hold", HoldID))
        Comm.Parameters.Add(New OracleParameter("e1", e1))
        Comm.Parameters.Add(New OracleParameter("e2", e2))
        Comm.Parameters.Add(New OracleParameter("e3", e3))
        Comm.Parameters.Add(New OracleParameter("e4", e4))
        Comm.Parameters.Add(New OracleParameter("e5", e5))
        Comm.Parameters.Add(New OracleParameter("e6", e6))
        Comm.Parameters.Add(New OracleParameter("ch1", ch1))
        Comm.Parameters.Add(New OracleParameter("ch2", ch2))
        Comm.Parameters.Add(New OracleParameter("ch3", ch3))
        Comm.Parameters.Add(New OracleParameter("ch4", ch4))
        Comm.Parameters.Add(New OracleParameter("note", txtNote.Text))
        Comm.ExecuteNonQuery()
        db.CloseConn()

        db.OpenConn()
        Comm = New OracleCommand("", db.Conn)
        Comm.BindByName = True
        strSQL = "select count(jmarcid) as Cnt from lib_srljmarcindex "
        ' Counts the article-index rows that still point at the old check-ins; this count decides
        ' which branch follows.
        strSQL &= "where checkinid in (" & InList(Comm, aChk, "chk") & ")"
        Comm.CommandText = strSQL
        DR = Comm.ExecuteReader
        DR.Read()
        CntIdx = DR("Cnt").ToString
        db.CloseConn()

        ' Any nonzero count offers to move the links; a count of "0" skips the prompt.
        If CntIdx <> "0" Then
            Jtitle &= CntIdx & " รายการ" & vbNewLine
            Try
                ' The clipboard text and the prompt both use Jtitle, which carries the count.
                Clipboard.SetText(Jtitle)

                Dim vv = MessageBox.Show("พบรายการดรรชนีบทความทั้งหมด" & "  " & Jtitle & "ต้องการเชื่อมโยงรายการบรรณานุกรมดรรชนีบทความกับฉบับรวมเล่มหรือไม่" _
                                                          & vbNewLine & "ถ้าหากท่านต้องการ กด Yes" & vbNewLine _
                                                          & "ถ้าหากไม่ต้องการ กด No", "", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                ' On No, nothing below runs: the links stay on the old check-ins and UpTag is not
                ' called.
                If vv = Windows.Forms.DialogResult.Yes Then
                    db.OpenConn()
                    Comm = New OracleCommand("", db.Conn)
                    Comm.BindByName = True
                    ' Moves the article-index links from every old check-in to the new one.
                    strSQL = "update lib_srljmarcindex set checkinid = '" & Chk & "' where checkinid in(" & InList(Comm, aChk, "chk") & ")"
                    Comm.CommandText = strSQL
                    Comm.ExecuteNonQuery()
                    db.CloseConn()

                    ' Only a received status updates the tag through Fc.UpTag and moves the item
                    ' links.
                    If status = CheckInStatus._regGet Then Fc.UpTag(HoldID, Line)

                    If status = CheckInStatus._regGet Then
                        db.OpenConn()
                        Comm = New OracleCommand("", db.Conn)
                        Comm.BindByName = True
                        strSQL = "update lib_srlcheckinitem set checkinid = '" & Chk & "' where checkinid in(" & InList(Comm, aChk, "chk") & ")"
                        Comm.CommandText = strSQL
                        Comm.ExecuteNonQuery()
                        db.CloseConn()
                    End If

                    ' Once links are moved, the new row's index status becomes 45, replacing the
                    ' suppressed or delete value written at insert.
                    strSQL = "update lib_srlcheckin set idxfinishstatus = '45' where checkinid = '" & Chk & "'"
                    db.OpenConn()
                    Comm = New OracleCommand(strSQL, db.Conn)
                    Comm.ExecuteNonQuery()
                    db.CloseConn()

                End If

            Catch ex As Exception
                ' A failure while linking is only reported; the merged row already inserted stays,
                ' and the success message still follows.
                MessageBox.Show(getMessage("ไม่สามารถเชื่อมโยงรายการบรรณานุกรมดรรชนีบทความกับฉบับรวมเล่มได้" & vbNewLine _
                                                 & "เนื่องจาก : " & ex.ToString, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation))
            End Try

        ElseIf CntIdx = "0" Then
            ' Without index links, a received merge still updates the tag and gets one item row
            ' with empty itemid and jmarcid.
            If status = CheckInStatus._regGet Then Fc.UpTag(HoldID, Line)
            If status = CheckInStatus._regGet Then
                strSQL = "insert into lib_srlcheckinitem(checkinid, itemid, jmarcid) values(" & Chk & ",'','')"
                db.OpenConn()
                Comm = New OracleCommand(strSQL, db.Conn)
                Comm.ExecuteNonQuery()
                db.CloseConn()
            End If

        End If

        ' Shown whenever no exception escaped, including when linking failed inside the inner Try.
        MessageBox.Show(getMessage("บันทึกการรวมรายการเรียบร้อยแล้ว", "", MessageBoxButtons.OK, MessageBoxIcon.Information))
        Finally
            ' Each query's reader is on the connection open at the time; closing it ends both.
            db.CloseConn()
        End Try
    End Sub


    ''' <summary>
    ''' Requires a selection in each enabled from-combo, checking enumeration levels 1 to 6 and then
    ''' chronology 1 to 4, and warns about the first missing one by its label. To-combos are not
    ''' checked, since an empty one leaves the from value alone in the summary cell.
    ''' </summary>
    Private Function CheckValue() As Boolean
        If cmbEn1_1.Enabled And cmbEn1_1.SelectedIndex = -1 Then
            MessageBox.Show(getMessage("กรุณากำหนดค่า " & lblEnum1.Text, "", MessageBoxButtons.OK, MessageBoxIcon.Warning))
            Return False
        ElseIf cmbEn2_1.Enabled And cmbEn2_1.SelectedIndex = -1 Then
            MessageBox.Show(getMessage("กรุณากำหนดค่า " & lblEnum2.Text, "", MessageBoxButtons.OK, MessageBoxIcon.Warning))
            Return False
        ElseIf cmbEn3_1.Enabled And cmbEn3_1.SelectedIndex = -1 Then
            MessageBox.Show(getMessage("กรุณากำหนดค่า " & lblEnum3.Text, "", MessageBoxButtons.OK, MessageBoxIcon.Warning))
            Return False
        ElseIf cmbEn4_1.Enabled And cmbEn4_1.SelectedIndex = -1 Then
            MessageBox.Show(getMessage("กรุณากำหนดค่า " & lblEnum4.Text, "", MessageBoxButtons.OK, MessageBoxIcon.Warning))
            Return False
        ElseIf cmbEn5_1.Enabled And cmbEn5_1.SelectedIndex = -1 Then
            MessageBox.Show(getMessage("กรุณากำหนดค่า " & lblEnum5.Text, "", MessageBoxButtons.OK, MessageBoxIcon.Warning))
            Return False
        ElseIf cmbEn6_1.Enabled And cmbEn6_1.SelectedIndex = -1 Then
            MessageBox.Show(getMessage("กรุณากำหนดค่า " & lblEnum6.Text, "", MessageBoxButtons.OK, MessageBoxIcon.Warning))
            Return False
        ElseIf cmbCh1_1.Enabled And cmbCh1_1.SelectedIndex = -1 Then
            MessageBox.Show(getMessage("กรุณากำหนดค่า " & lblChro1.Text, "", MessageBoxButtons.OK, MessageBoxIcon.Warning))
            Return False
        ElseIf cmbCh2_1.Enabled And cmbCh2_1.SelectedIndex = -1 Then
            MessageBox.Show(getMessage("กรุณากำหนดค่า " & lblChro2.Text, "", MessageBoxButtons.OK, MessageBoxIcon.Warning))
            Return False
        ElseIf cmbCh3_1.Enabled And cmbCh3_1.SelectedIndex = -1 Then
            MessageBox.Show(getMessage("กรุณากำหนดค่า " & lblChro3.Text, "", MessageBoxButtons.OK, MessageBoxIcon.Warning))
            Return False
        ElseIf cmbCh4_1.Enabled And cmbCh4_1.SelectedIndex = -1 Then
            MessageBox.Show(getMessage("กรุณากำหนดค่า " & lblChro4.Text, "", MessageBoxButtons.OK, MessageBoxIcon.Warning))
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Builds an Oracle IN list of bind placeholders and adds the matching parameters to cmd. Each
    ''' comma-separated entry is trimmed of spaces and then of single quotes, so " '101'" binds as
    ''' 101. An empty ids string still yields one parameter, prefix0, bound to an empty string.
    ''' Names restart at 0 on each call, so a command should get at most one call per prefix, and
    ''' BindByName must be set for the names to match.
    ''' </summary>
    Private Function InList(ByVal cmd As OracleCommand, ByVal ids As String, ByVal prefix As String) As String
        Dim names As New System.Collections.Generic.List(Of String)
        Dim i As Integer = 0
        For Each id As String In ids.Split(","c)
            Dim name As String = prefix & i.ToString
            cmd.Parameters.Add(New OracleParameter(name, id.Trim().Trim("'"c)))
            names.Add(":" & name)
            i += 1
        Next
        Return String.Join(", ", names)
    End Function

    ''' <summary>
    ''' Combines a from value and a to value into one cell: ("1","3") gives "1/3", while ("1","")
    ''' and ("5","5") give the from value alone.
    ''' </summary>
    Private Function setValue(ByVal value1 As String, ByVal value2 As String) As String
        If value2 <> "" And value1 <> value2 Then
            Return value1 & "/" & value2
        Else
            Return value1
        End If
    End Function

    ''' <summary>
    ''' Refills the to-combo with only the items after the from-combo's selection, so a range cannot
    ''' end before it starts in check-in order, then refreshes the summary cell. Clearing drops the
    ''' to-combo's selection, so the cell holds only the from value until a to value is chosen.
    ''' </summary>
    Private Sub cmbValue(ByVal obj1 As ComboBox, ByVal obj2 As ComboBox, ByVal ColName As String)
        obj2.Items.Clear()
        For i As Integer = obj1.SelectedIndex + 1 To obj1.Items.Count - 1
            obj2.Items.Add(obj1.Items(i))
        Next
        dgvValue(obj1, obj2, ColName)
    End Sub

    ''' <summary>
    ''' Writes one level's merged value into row 0 of dgvMergeSum; an unselected to-combo adds
    ''' nothing. The from-combo needs a selection here, because its SelectedItem is read directly.
    ''' </summary>
    Private Sub dgvValue(ByVal obj1 As ComboBox, ByVal obj2 As ComboBox, ByVal ColName As String)
        dgvMergeSum.Rows(0).Cells(ColName).Value = setValue(obj1.SelectedItem.ToString, _
                                                            IIf(obj2.SelectedIndex <> -1, obj2.SelectedItem, "").ToString)
    End Sub

    ''' <summary>
    ''' Only relabels the date field: indices 0, 2 and 3 show an expected-date label, any other
    ''' index a received-date label.
    ''' </summary>
    Private Sub cmbStatus_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbStatus.SelectedIndexChanged
        Select Case cmbStatus.SelectedIndex
            Case 0, 2, 3
                txtDate.Text = getMessage("วันที่คาดว่าจะได้รับ")
            Case Else
                txtDate.Text = getMessage("วันที่ได้รับ")
        End Select
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        ' SaveData writes without checking, so the levels are checked here, before anything is written.
        If CheckValue() = False Then Exit Sub
        SaveData()
        ' Reached only if SaveData returns without an exception.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ' Closes the dialog without writing anything.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub dgvMerge_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles dgvMerge.RowPrePaint
        ' Numbers rows from 1 in the first cell; the value is written only when it differs, so
        ' later repaints do not keep setting the cell.
        If Not Equals(dgvMerge.Rows(e.RowIndex).Cells(0).Value, e.RowIndex + 1) Then dgvMerge.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
    End Sub

    ''' <summary>
    ''' Each from-combo handler narrows its to-combo and refreshes the matching summary column; each
    ''' handler's combo pair and column name must refer to the same level.
    ''' </summary>
    Private Sub cmbEn1_1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbEn1_1.SelectedIndexChanged
        cmbValue(cmbEn1_1, cmbEn1_2, "ColSen1")
    End Sub

    Private Sub cmbEn2_1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbEn2_1.SelectedIndexChanged
        cmbValue(cmbEn2_1, cmbEn2_2, "ColSen2")
    End Sub

    Private Sub cmbEn3_1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbEn3_1.SelectedIndexChanged
        cmbValue(cmbEn3_1, cmbEn3_2, "ColSen3")
    End Sub

    Private Sub cmbEn4_1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbEn4_1.SelectedIndexChanged
        cmbValue(cmbEn4_1, cmbEn4_2, "ColSen4")
    End Sub

    Private Sub cmbEn5_1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbEn5_1.SelectedIndexChanged
        cmbValue(cmbEn5_1, cmbEn5_2, "ColSen5")
    End Sub

    Private Sub cmbEn6_1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbEn6_1.SelectedIndexChanged
        cmbValue(cmbEn6_1, cmbEn6_2, "ColSen6")
    End Sub

    Private Sub cmbCh1_1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbCh1_1.SelectedIndexChanged
        cmbValue(cmbCh1_1, cmbCh1_2, "ColSch1")
    End Sub

    Private Sub cmbCh2_1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbCh2_1.SelectedIndexChanged
        cmbValue(cmbCh2_1, cmbCh2_2, "ColSch2")
    End Sub

    Private Sub cmbCh3_1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbCh3_1.SelectedIndexChanged
        cmbValue(cmbCh3_1, cmbCh3_2, "ColSch3")
    End Sub

    Private Sub cmbCh4_1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbCh4_1.SelectedIndexChanged
        cmbValue(cmbCh4_1, cmbCh4_2, "ColSch4")
    End Sub
    ''' <summary>
    ''' Each to-combo handler only refreshes the summary column from the current pair.
    ''' </summary>
    Private Sub cmbEn1_2_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbEn1_2.SelectedIndexChanged
        dgvValue(cmbEn1_1, cmbEn1_2, "ColSen1")
    End Sub

    Private Sub cmbEn2_2_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbEn2_2.SelectedIndexChanged
        dgvValue(cmbEn2_1, cmbEn2_2, "ColSen2")
    End Sub

    Private Sub cmbEn3_2_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbEn3_2.SelectedIndexChanged
        dgvValue(cmbEn3_1, cmbEn3_2, "ColSen3")
    End Sub

    Private Sub cmbEn4_2_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbEn4_2.SelectedIndexChanged
        dgvValue(cmbEn4_1, cmbEn4_2, "ColSen4")
    End Sub

    Private Sub cmbEn5_2_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbEn5_2.SelectedIndexChanged
        dgvValue(cmbEn5_1, cmbEn5_2, "ColSen5")
    End Sub

    Private Sub cmbEn6_2_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbEn6_2.SelectedIndexChanged
        dgvValue(cmbEn6_1, cmbEn6_2, "ColSen6")
    End Sub

    Private Sub cmbCh1_2_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbCh1_2.SelectedIndexChanged
        dgvValue(cmbCh1_1, cmbCh1_2, "ColSch1")
    End Sub

    Private Sub cmbCh2_2_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbCh2_2.SelectedIndexChanged
        dgvValue(cmbCh2_1, cmbCh2_2, "ColSch2")
    End Sub

    Private Sub cmbCh3_2_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbCh3_2.SelectedIndexChanged
        dgvValue(cmbCh3_1, cmbCh3_2, "ColSch3")
    End Sub

    Private Sub cmbCh4_2_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbCh4_2.SelectedIndexChanged
        dgvValue(cmbCh4_1, cmbCh4_2, "ColSch4")
    End Sub

    ''' <summary>
    ''' The order matters: the summary row is added first because the combo handlers fired inside
    ''' loadData write to Rows(0), and setTitle runs before setColumn so tag853 is already set.
    ''' </summary>
    Private Sub SrlFrmMergeCheck_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        dgvMergeSum.Rows.Add("", "", "", "", "", "", "", "", "", "")
        setTitle()
        loadData()

        setColumn()
        ' Sizes the summary grid to its header plus exactly one row, with 2 pixels to spare.
        dgvMergeSum.Height = dgvMergeSum.ColumnHeadersHeight + dgvMergeSum.Rows(0).Height + 2
    End Sub

End Class
