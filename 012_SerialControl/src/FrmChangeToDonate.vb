' Lets staff move a group of serial check-ins to a new check status. The constructor receives the
' holding ID and a comma-separated list of check-in IDs, reads the holding's 008 subfields, and
' fills the grid and the status list. The grid shows each check-in's enumeration and chronology,
' built from its holding tag line, next to its current status. Confirming writes the chosen status
' to every listed check-in. It then runs Checklinkdata, which sets linked item barcodes to "-" and
' appends a tag 500 note to each linked record.
Imports Oracle.ManagedDataAccess.Client
Imports BelsaVik.Database

Public Class FrmChangeToDonate
    Inherits BelsaVik._inheritForm

    ' For tracing
    Private Const formID As Integer = 33
#Region "Constructors"
    ' Variables
    Dim HoldID As String
    ''' <summary>
    ''' Comma-separated check-in IDs, placed directly inside the SQL IN clauses of every query on
    ''' this form.
    ''' </summary>
    Dim Chk As String
    Dim NewChk As String
    Dim Line As Integer
    Dim Order As Integer
    Dim Fc As New SRLFunction
    Dim SubfieldCode As String = BelsaVik.Library.LibConfig.SubfieldCode
    Dim Lang As String

    Public Sub New(ByVal Hold As String, ByVal line As Integer, ByVal Chk As String, ByVal Order As Integer)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        HoldID = Hold
        Me.Chk = Chk
        Me.Line = line
        Me.Order = Order

        dsVerify = New DataSet

        ' dtsub is read from dsVerify's SubFields table after this search, and LoadData reads its
        ' first row, so the search must run before LoadData.
        Fc.SearchSubfields("008", Hold, SRLFunction.MarcType.Holding)
        dtsub = dsVerify.Tables("SubFields")

        LoadData()
        LoadChksts()

    End Sub
#End Region

    Dim strSQL As String
    Dim Comm As OracleCommand
    Dim DR, DR1 As OracleDataReader
    Dim DA As OracleDataAdapter
    Dim DS As New DataSet
    Dim i As Integer = 0
    Dim dtsub As New DataTable
    Dim dtSts As DataTable

    Private Sub LoadData()
        Dim Text As String = ""
        Dim Tag852 As String = ""
        Dim chkSts As String = ""

        DgvPreStatus.Rows.Clear()

        strSQL = "select * from lib_srlcheckin , lib_srlstatus "
        ' The join to lib_srlstatus supplies both the English name and the local description of
        ' each check-in's current status.
        strSQL &= "where checkinid in (" & Chk & ") and lib_srlcheckin.checkstatus = lib_srlstatus.srlstsid order by checkinid"
        Dim Db As New DbExecute
        Db.OpenConn()
        DA = New OracleDataAdapter(strSQL, Db.Conn)
        ' DS is a form-level field, so calling LoadData again would add rows to the existing
        ' AllCheck table.
        DA.Fill(DS, "AllCheck")
        Db.CloseConn()
        Dim CntText As String = ""
        CntText = DS.Tables("AllCheck").Rows.Count
        LblAmount.Text = getMessage("จำนวน" & CntText & "รายการ")

        For Each rows As DataRow In DS.Tables("AllCheck").Rows
            Text = ""
            ' Fetches the holding tag line this check-in points to. Its subfields give the
            ' captions for the enumeration and chronology levels.
            strSQL = "select subfield from  lib_srltaglist where linenumber=:tagline"
            strSQL &= " and holdingid =:holdingid"
            Db.OpenConn()
            Comm = New OracleCommand(strSQL, Db.Conn)
            Comm.Parameters.Add("tagline", rows("tagline").ToString)
            Comm.Parameters.Add("holdingid", rows("holdingid").ToString)
            DR = Comm.ExecuteReader
            DR.Read()
            Tag852 = DR("subfield").ToString
            DR.Close()
            Db.CloseConn()
            ' Takes the three characters at index 22 to 24 of the first 008 subfield row and
            ' passes them to ChangeDisplay for the chronology text.
            Lang = dtsub.Rows(0)("subfield").ToString.Substring(22, 3)

            ' Chr(31) marks where a subfield starts. Each caption subfield a to f found is paired
            ' with enumlev1 to enumlev6. For example, caption "v." and enumlev1 "12" add "v. 12,
            ' ".
            If Not Tag852.IndexOf(Chr(31) & "a") = -1 Then
                Text &= (Fc.SplitSubF(Tag852, "a", 2)) & " " & rows("enumlev1").ToString & ", "
            End If
            If Not Tag852.IndexOf(Chr(31) & "b") = -1 Then
                Text &= (Fc.SplitSubF(Tag852, "b", 2)) & " " & rows("enumlev2").ToString & ", "
            End If
            If Not Tag852.IndexOf(Chr(31) & "c") = -1 Then
                Text &= (Fc.SplitSubF(Tag852, "c", 2)) & " " & rows("enumlev3").ToString & ", "
            End If
            If Not Tag852.IndexOf(Chr(31) & "d") = -1 Then
                Text &= (Fc.SplitSubF(Tag852, "d", 2)) & " " & rows("enumlev4").ToString & ", "
            End If
            If Not Tag852.IndexOf(Chr(31) & "e") = -1 Then
                Text &= (Fc.SplitSubF(Tag852, "e", 2)) & " " & rows("enumlev5").ToString & ", "
            End If
            If Not Tag852.IndexOf(Chr(31) & "f") = -1 Then
                Text &= (Fc.SplitSubF(Tag852, "f", 2)) & " " & rows("enumlev6").ToString & ", "
            End If
            'chrono
            If Not Tag852.IndexOf(Chr(31) & "l") = -1 Then
                Text &= (Fc.ChangeDisplay(rows("chrolev4").ToString, Fc.SplitSubF(Tag852, "l", 2), Lang)) & " "
            End If
            If Not Tag852.IndexOf(Chr(31) & "k") = -1 Then
                Text &= (Fc.ChangeDisplay(rows("chrolev3").ToString, Fc.SplitSubF(Tag852, "k", 2), Lang)) & " "
            End If
            If Not Tag852.IndexOf(Chr(31) & "j") = -1 Then
                Text &= (Fc.ChangeDisplay(rows("chrolev2").ToString, Fc.SplitSubF(Tag852, "j", 2), Lang)) & " "
            End If
            If Not Tag852.IndexOf(Chr(31) & "i") = -1 Then
                Text &= (Fc.ChangeDisplay(rows("chrolev1").ToString, Fc.SplitSubF(Tag852, "i", 2), Lang)) & " "
            End If

            Text = Fc.subSymbol(Text)

            ' The status column uses the English name only when the culture is "en"; any other
            ' culture gets the description.
            If BelsaVik.LocalSettings.Default.SysCulture.ToLower = "en" Then
                chkSts = rows("srlstsname").ToString
            Else
                chkSts = rows("srlstsdesc").ToString
            End If

            DgvPreStatus.Rows.Add(Text, chkSts)
            i += 1

        Next

    End Sub

    Private Sub LoadChksts()

        If BelsaVik.LocalSettings.Default.SysCulture.ToLower = "en" Then
            strSQL = "select srlstsid,srlstsname as chkstatus "
            ' Only CheckStatus rows are offered, minus the listed IDs, with the highest numeric ID
            ' first. The English and local queries differ only in which column is aliased
            ' chkstatus.
            strSQL &= "from lib_srlstatus where srlstscolname = 'CheckStatus' and srlstsid not in('28','29','30','31','41','46','47','48','49','57','74','76','90') "
            strSQL &= "order by to_number(srlstsid) desc"
        Else
            strSQL = "select srlstsid,srlstsdesc as chkstatus "
            strSQL &= "from lib_srlstatus where srlstscolname = 'CheckStatus' and srlstsid not in('28','29','30','31','41','46','47','48','49','57','74','76','90')  "
            strSQL &= "order by to_number(srlstsid) desc"
        End If

        Dim Db As New DbExecute
        dtSts = Db.GetRows(strSQL)
        If dtSts Is Nothing Then
            Dim ErrMsg As String = Db.GetError
            If Not ErrMsg = "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "05", formID, 1, "1") & vbNewLine & ErrMsg, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return
            End If
        End If

        Dim R As DataRow
        ' The prompt row is inserted at index 0 with no srlstsid. Selecting it makes SelectedValue
        ' DBNull, which ToString turns into "", so BtnAdd_Click returns without doing anything.
        R = dtSts.NewRow
        R.Item("chkstatus") = getMessage("----------กรุณาเลือก----------")
        dtSts.Rows.InsertAt(R, 0)

        CmbChkstatus.DisplayMember = "chkstatus"
        CmbChkstatus.ValueMember = "srlstsid"
        CmbChkstatus.DataSource = dtSts

    End Sub

    Private Sub Checklinkdata()
        ' SubfieldCode followed by "a" and fixed note text. Disp2Marc turns this into the subfield
        ' value of each new tag 500 line.
        Dim SubdisCond As String = SubfieldCode & "aไม่มีตัวเล่ม"
        Dim Cnt As String

        'ยกเลิก-------------------------------------------------
        strSQL = "select count(itemid) as Cntitm  from lib_srlcheckinitem "
        strSQL &= "where checkinid in (" & Chk & ")"

        Dim Db As New DbExecute
        Db.OpenConn()
        Comm = New OracleCommand(strSQL, Db.Conn)
        DR = Comm.ExecuteReader
        DR.Read()
        Cnt = DR("Cntitm").ToString
        Db.CloseConn()
        ' The barcode update runs only when at least one item is linked to the listed check-ins.
        If Not Cnt = "0" Then
            strSQL = "update lib_item set barcode='-' where itemid in "
            strSQL &= "(select itemid from lib_srlcheckinitem where checkinid in (" & Chk & "))"
            Db.OpenConn()
            Comm = New OracleCommand(strSQL, Db.Conn)
            Comm.ExecuteNonQuery()
            Db.CloseConn()
        End If

        'เพิ่ม---------------------------------------
        strSQL = "select count(jmarcid) as Cnt from lib_srljmarcindex "
        strSQL &= "where checkinid in (" & Chk & ")"
        Db.OpenConn()
        Comm = New OracleCommand(strSQL, Db.Conn)
        DR = Comm.ExecuteReader
        DR.Read()
        Cnt = DR("Cnt").ToString
        Db.CloseConn()
        If Not Cnt = "0" Then
            strSQL = "select jmarcid from lib_srljmarcindex where checkinid in (" & Chk & ")"
            Db.OpenConn()
            Comm = New OracleCommand(strSQL, Db.Conn)
            DR = Comm.ExecuteReader
            While DR.Read

                strSQL = "select nvl(max(linenumber),0) as line from lib_srljtaglist where jmarcid= :jmarcid"
                Db.OpenConn()
                Comm = New OracleCommand(strSQL, Db.Conn)
                Comm.Parameters.Add("jmarcid", DR("jmarcid").ToString)
                DR1 = Comm.ExecuteReader
                DR1.Read()
                strSQL = "insert into lib_srljtaglist(jmarcid, tagid, indicator1, indicator2, subfield, linenumber) "
                strSQL &= "values(:jmarcid, '500', ' ', ' ', "
                strSQL &= ":subfield, :linenumber)"
                Comm = New OracleCommand(strSQL, Db.Conn)
                Comm.Parameters.Add("jmarcid", DR("jmarcid").ToString)
                Comm.Parameters.Add("subfield", Fc.Disp2Marc("500", SubdisCond))
                Comm.Parameters.Add("linenumber", CInt(DR1("line")) + 1)
                Comm.ExecuteNonQuery()
            End While
            Db.CloseConn()
        End If
    End Sub

#Region "Button"
    Private Sub BtnAdd_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnAdd.Click
        ' Stops when the prompt row is selected, so no status is changed.
        Dim sts As String = CmbChkstatus.SelectedValue.ToString
        If sts = "" Then Return
        ' All listed check-ins get the same status in one update.
        strSQL = "update lib_srlcheckin set checkstatus= :sts where checkinid in (" & Chk & ")"
        Dim Db As New DbExecute
        Db.OpenConn()
        Comm = New OracleCommand(strSQL, Db.Conn)
        Comm.Parameters.Add("sts", sts)
        Comm.ExecuteNonQuery()
        Db.CloseConn()
        '----------------------
        Checklinkdata()
        '----------------------------------------------------------
        MessageBox.Show(getMessage("ทำการเปลี่ยนสถานะเรียบร้อยแล้ว"), "", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Information)
        ' Setting DialogResult closes the form when it is shown modally and tells the caller the
        ' change was made.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub BtnCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnCancel.Click
        ' Returns Cancel without touching the database.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub
#End Region

End Class
