' Shows the check-in records of one serial holding in a grid and lets the user tick records, edit
' their notes, view bound sub-issues and upload cover images. The constructor only stores the
' holding id and the tag-line table; nothing is shown until LoadData runs. LoadData fills the
' CheckVolume table in SrlDS from lib_srlcheckin, ReadColor loads the status colours, and Display
' builds one grid row per record from that table. The host reads the ticked records back through
' GetCheckin, which runs CheckSelect to refresh ChkList, ChkIssue, ChkStatus, NoChk and Drow.
' Clicks on grid cells update notes in the database, push sub-issue text into the parent MCheckin
' form, or reload after a cover upload.
#Region "Imports statements"
Imports System.Data
Imports BelsaVik.Database
Imports System.Xml
Imports BelsaVik
Imports Oracle.ManagedDataAccess.Client
Imports System.Drawing
Imports System.IO
Imports System.Net
#End Region

''' <summary>
''' Must sit somewhere inside a control named MCheckin, because clicking a row of issue type 50
''' writes into that ancestor's txtNote through FindParent.
''' </summary>
Public Class CheckinPage

#Region "Declare parameters"

#Region "Constant"
    Private Const formID As Integer = 26
#End Region

#Region "Variable"
    ''' <summary>
    ''' Holding id given to the constructor; bound to :holdingid in every query and passed to
    ''' SearchSubfields to read the 008 subfield.
    ''' </summary>
    Private Hold As String
    ''' <summary>
    ''' Table keyed by linenumber with a subfield column; each check-in's tagline is looked up here
    ''' to get the subfield string that controls how its caption is built.
    ''' </summary>
    Private DtPt As DataTable
    ''' <summary>
    ''' Filter text kept from the last LoadData call with a non-empty argument; it is appended after
    ''' "a." in the WHERE clause, so it must name a lib_srlcheckin column expression.
    ''' </summary>
    Private Condition As String
    Private strSQL As String
    ''' <summary>
    ''' Holds the CheckVolume table that Display reads and CheckSelect selects from; it lives for
    ''' the whole page so later reloads reuse the same table.
    ''' </summary>
    Private SrlDS As DataSet = New DataSet
    Private DA As OracleDataAdapter
    Private Comm As OracleCommand
    Private DR As OracleDataReader
    Private Fc As New SRLFunction
    Private dtsub As New DataTable
    ''' <summary>
    ''' Check-in rows matching the ticked ids, ordered by orderno then checkinid; refreshed only by
    ''' CheckSelect.
    ''' </summary>
    Private Drow As DataRow()

    ''' <summary>
    ''' Comma-terminated list of ticked check-in ids, e.g. ticked rows 101 and 105 give "101,105,".
    ''' ChkIssue and ChkStatus are built in the same order, one entry per ticked row.
    ''' </summary>
    Private ChkList As String = ""
    Private ChkIssue As String = ""
    Private ChkStatus As String = ""
    ''' <summary>
    ''' Count of grid rows whose status is 28, 30 or 31, counted over every row whether ticked or
    ''' not.
    ''' </summary>
    Private NoChk As Integer = 0
#End Region

#Region "Public"
    Private Action As SRLFunction.CheckinAction
    Private Title As String
    ''' <summary>
    ''' Split of the ids that were ticked just before the last LoadData cleared the grid.
    ''' </summary>
    Private Check() As String
#End Region

#Region "Variable:Color"

    ''' <summary>
    ''' Row fore colours keyed by the number in the field name, which matches the checkstatus value
    ''' Display switches on; Color48 is used for issue type 50 instead. All are set by ReadColor
    ''' before Display runs.
    ''' </summary>
    Private Color28 As Color
    Private Color29 As Color
    Private Color30 As Color
    Private Color31 As Color
    Private Color41 As Color
    Private Color46 As Color
    Private Color47 As Color
    Private Color48 As Color
    Private Color49 As Color
    Private Color57 As Color
    Private Color74 As Color
#End Region

#Region "Variable:Language"
    ''' <summary>
    ''' Three characters taken from offset 22 of the holding's 008 subfield; passed to ChangeDisplay
    ''' for chronology parts of captions, including the sub-issue text in the cell click handler.
    ''' </summary>
    Private Lang As String
    Private eLabel() As String = {"", "", "", "", "", ""}
    Private cLabel() As String = {"", "", "", ""}
#End Region

#Region "Variable:Grid"
    Private dgvWidth As Integer = 0
#End Region
#End Region

#Region "Property"
    ''' <summary>
    ''' Reading this runs CheckSelect first, so it is the call that refreshes the issue, status,
    ''' count and row results; read it before GetIssue, GetStatus, GetNoChk or GetRow or those
    ''' return the previous selection.
    ''' </summary>
    Public ReadOnly Property GetCheckin As String
        Get
            CheckSelect()
            Return ChkList
        End Get
    End Property

    ''' <summary>
    ''' Returns the captions built by the last CheckSelect, in the same order as the ids in
    ''' GetCheckin.
    ''' </summary>
    Public ReadOnly Property GetIssue As String
        Get
            Return ChkIssue
        End Get
    End Property

    Public ReadOnly Property GetStatus As String
        Get
            Return ChkStatus
        End Get
    End Property

    ''' <summary>
    ''' Valid only after GetCheckin has run CheckSelect; counts rows of status 28, 30 or 31 across
    ''' the whole grid.
    ''' </summary>
    Public ReadOnly Property GetNoChk As Integer
        Get
            Return NoChk
        End Get
    End Property

    ''' <summary>
    ''' Matching CheckVolume rows from the last CheckSelect, sorted by orderno then checkinid.
    ''' </summary>
    Public ReadOnly Property GetRow As DataRow()
        Get
            Return Drow
        End Get
    End Property

    Public WriteOnly Property SetAction As SRLFunction.CheckinAction
        Set(ByVal value As SRLFunction.CheckinAction)
            Action = value
        End Set
    End Property

    Public WriteOnly Property SetTitle As String
        Set(ByVal value As String)
            Title = value
        End Set
    End Property

    ''' <summary>
    ''' Index Count - 1 is -1 on an empty grid, so the row collection throws; call only when at
    ''' least one row is shown.
    ''' </summary>
    Public ReadOnly Property GetLastCheckin As DataGridViewRow
        Get
            Return dtgCheck.Rows(dtgCheck.Rows.Count - 1)
        End Get
    End Property

    Public ReadOnly Property GetWidth As Integer
        Get
            Return dgvWidth
        End Get
    End Property

#End Region

#Region "Constructor"
    ''' <summary>
    ''' Only stores state; the host must call LoadData afterwards to query and fill the grid.
    ''' </summary>
    Public Sub New(ByVal Hold As String, ByVal Dt As DataTable)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.Hold = Hold
        DtPt = Dt
    End Sub
#End Region

#Region "Subroutine"

    ''' <summary>
    ''' For dispaly checkin
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Display()
        ' Relies on LoadData having filled CheckVolume and on ReadColor having set the colour
        ' fields; each table row becomes the grid row with the same index, tracked by currRow.
        Dim iNo As Integer = 0
        Dim currRow As Integer = 0
        Dim subType As String = ""
        Dim currSubtyp As Integer = 0
        Dim fld As String = ""
        Dim strLine As String = ""
        Dim Caption As String = ""
        Dim cancelRow As Integer = 0
        Dim cancelNo As String = ""
        Dim visible As Boolean = True

        ' Reads the AutoClaim library parameter; visible decides whether status 31 keeps its
        ' database description.
        strSQL = "select value from lib_parameter where key='AutoClaim'"
        Dim idxOption As String
        Dim dbe As New DbExecute()
        dbe.OpenConn()
        Comm = New OracleCommand(strSQL, dbe.Conn)
        DR = Comm.ExecuteReader
        ' Each returned row overwrites visible, so the last row decides; with no row at all
        ' visible stays True, its starting value.
        While DR.Read
            If DR("value").ToString = "Yes" Then
                visible = True
            Else
                visible = False
            End If
        End While
        dbe.CloseConn()

        ' Rows come in the query's orderno, checkinid order, so grid order follows that order too.
        For Each row As DataRow In SrlDS.Tables("CheckVolume").Rows
            row.BeginEdit()

            Dim expectDate As String = ""
            Dim receiveDate As String = ""

            ' Statuses 29 and 48 show both received and expected dates; status 46 shows both
            ' unless the issue type is 50, which shows neither; any other status shows only the
            ' expected date. Dates go through dFormat and then the "d MMM yyyy" pattern, and an
            ' empty column leaves the cell empty.
            Select Case row("checkstatus").ToString
                Case "29", "48"
                    If row("receivedate").ToString <> "" Then
                        receiveDate = Format(CType(Fc.dFormat(CType(row("receivedate").ToString, String)), Date), "d MMM yyyy")
                    End If
                    If row("expectdate").ToString <> "" Then
                        expectDate = Format(CType(Fc.dFormat(CType(row("expectdate").ToString, String)), Date), "d MMM yyyy")
                    End If
                Case "46"
                    Select Case row("issuetype").ToString
                        Case "50"
                        Case Else
                            If row("receivedate").ToString <> "" Then
                                receiveDate = Format(CType(Fc.dFormat(CType(row("receivedate").ToString, String)), Date), "d MMM yyyy")
                            End If
                            If row("expectdate").ToString <> "" Then
                                expectDate = Format(CType(Fc.dFormat(CType(row("expectdate").ToString, String)), Date), "d MMM yyyy")
                            End If
                    End Select
                Case Else
                    If row("expectdate").ToString <> "" Then
                        expectDate = Format(CType(Fc.dFormat(CType(row("expectdate").ToString, String)), Date), "d MMM yyyy")
                    End If
            End Select

            ' Takes the first DtPt row whose linenumber equals this record's tagline; a tagline
            ' with no match leaves an empty result and indexing (0) throws.
            fld = DtPt.Select("linenumber=" & row("tagline").ToString)(0)("subfield").ToString
            ' Rebuilds the shared SRLGlobalVar.dsVerify for every record, then reads the Subfields
            ' table that SearchSubfields fills there; depends only on Hold, so each pass gives the
            ' same Lang.
            SRLGlobalVar.dsVerify = New DataSet
            Fc.SearchSubfields("008", Hold, SRLFunction.MarcType.Holding)
            dtsub = SRLGlobalVar.dsVerify.Tables("Subfields")
            With dtsub.Rows(0)
                Lang = .Item("subfield").ToString.Substring(22, 3)
            End With

            ' Adds one empty row at the end; since the grid was cleared in LoadData, its index
            ' equals currRow.
            dtgCheck.Rows.Add(1)

            With dtgCheck.Rows(currRow)
                Caption = ""
                ' Chr(31) followed by a code letter marks a subfield in fld. Subfields a to f add
                ' the SplitSubF text followed by enumeration levels en1 to en6, each ending in a
                ' space, so an absent subfield simply drops that level.
                If fld.IndexOf(Chr(31) & "a") <> -1 Then Caption = Caption & Fc.SplitSubF(fld, "a", 2) & row("en1").ToString & " "
                If fld.IndexOf(Chr(31) & "b") <> -1 Then Caption = Caption & Fc.SplitSubF(fld, "b", 2) & row("en2").ToString & " "
                If fld.IndexOf(Chr(31) & "c") <> -1 Then Caption = Caption & Fc.SplitSubF(fld, "c", 2) & row("en3").ToString & " "
                If fld.IndexOf(Chr(31) & "d") <> -1 Then Caption = Caption & Fc.SplitSubF(fld, "d", 2) & row("en4").ToString & " "
                If fld.IndexOf(Chr(31) & "e") <> -1 Then Caption = Caption & Fc.SplitSubF(fld, "e", 2) & row("en5").ToString & " "
                If fld.IndexOf(Chr(31) & "f") <> -1 Then Caption = Caption & Fc.SplitSubF(fld, "f", 2) & row("en6").ToString & " "
                ' Chronology parts are added in the order l, k, j, i, pairing them with ch4, ch3,
                ' ch2 and ch1, and each is formatted by ChangeDisplay using Lang.
                If fld.IndexOf(Chr(31) & "l") <> -1 Then Caption = Caption & Fc.ChangeDisplay(row("ch4").ToString, Fc.SplitSubF(fld, "l", 2), Lang) & " "
                If fld.IndexOf(Chr(31) & "k") <> -1 Then Caption = Caption & Fc.ChangeDisplay(row("ch3").ToString, Fc.SplitSubF(fld, "k", 2), Lang) & " "
                If fld.IndexOf(Chr(31) & "j") <> -1 Then Caption = Caption & Fc.ChangeDisplay(row("ch2").ToString, Fc.SplitSubF(fld, "j", 2), Lang) & " "
                If fld.IndexOf(Chr(31) & "i") <> -1 Then Caption = Caption & Fc.ChangeDisplay(row("ch1").ToString, Fc.SplitSubF(fld, "i", 2), Lang) & " "
                .Cells("ColDisp").Value = Caption
                .Cells("ColTypeDesc").Value = row("issdesc").ToString
                ' With AutoClaim not "Yes", status 31 shows a fixed due-date label in English or
                ' Thai depending on SysCulture instead of the chkdesc text.
                If row("checkstatus").ToString = "31" And visible = False Then
                    If LocalSettings.Default.SysCulture.ToLower = "en" Then
                        .Cells("ColSts").Value = "Claimed-Due date"
                    Else
                        .Cells("ColSts").Value = "ครบกำหนดทวง"
                    End If

                Else
                    .Cells("ColSts").Value = row("chkdesc").ToString
                End If

                .Cells("ColExp").Value = expectDate
                .Cells("ColRec").Value = receiveDate
                .Cells("ColChk").Value = row("checkinid").ToString
                .Cells("ColLne").Value = row("tagline").ToString
                .Cells("ColItm").Value = row("itemid").ToString
                ' An empty note is shown as " - ", and the note click handler treats exactly that
                ' text as no note.
                .Cells("ColNote").Value = IIf(row("note").ToString <> "", row("note").ToString, " - ")
                .Cells("ColOrder").Value = row("orderno").ToString
                .Cells("ColType").Value = row("issuetype").ToString
                .Cells("ColStsID").Value = row("checkstatus").ToString
                .Cells("ColIdxStatus").Value = row("idxdesc").ToString
                .Cells("ColBID").Value = row("bibid").ToString
                ' picflag "0" shows the no-image label; any other value, including empty, shows
                ' the view-image label.
                idxOption = row("picflag").ToString
                If idxOption = "0" Then
                    .Cells("ColUpload").Value = " No Image "
                Else
                    .Cells("ColUpload").Value = " View Image "
                End If
                ' Statuses with no matching case keep the grid's default fore colour.
                Select Case row("checkstatus").ToString
                    Case "28"
                        .DefaultCellStyle.ForeColor = Color28
                    Case "29"
                        .DefaultCellStyle.ForeColor = Color29
                    Case "30"
                        .DefaultCellStyle.ForeColor = Color30
                    Case "31"
                        .DefaultCellStyle.ForeColor = Color31
                    Case "41"
                        .DefaultCellStyle.ForeColor = Color41
                    Case "46"
                        .DefaultCellStyle.ForeColor = Color46
                    Case "47"
                        .DefaultCellStyle.ForeColor = Color47
                    Case "49"
                        .DefaultCellStyle.ForeColor = Color49
                    Case "57"
                        .DefaultCellStyle.ForeColor = Color57
                    Case "74"
                        .DefaultCellStyle.ForeColor = Color74
                    Case Else
                End Select
                ' Runs after the status colour, so issue type 50 always ends up with Color48
                ' whatever its status.
                Select Case row("issuetype").ToString
                    Case "50"
                        .DefaultCellStyle.ForeColor = Color48
                End Select
            End With

            currRow = currRow + 1
        Next

        If cancelNo <> "" Then
            cancelNo = cancelNo.Substring(1)
            Dim arrCancel() As String = cancelNo.Split(CChar(","))
            For i As Integer = arrCancel.Length - 1 To 0 Step -1
                dtgCheck.Rows(CInt(arrCancel(i))).Visible = False
            Next
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds every selection result from the current grid; reached through GetCheckin.
    ''' </summary>
    Private Sub CheckSelect()
        Dim iNo As Integer = 0

        ChkList = ""
        ChkIssue = ""
        ChkStatus = ""
        NoChk = 0
        ' Commits a checkbox edit still in progress, so a tick the user has just made is included.
        dtgCheck.EndEdit()
        ' Each ticked row appends its id, caption and status id, each followed by a comma, keeping
        ' the three lists aligned.
        For Each row As DataGridViewRow In dtgCheck.Rows
            If CType(row.Cells("ColCID").Value, Boolean) = True Then
                ChkList = ChkList & CStr(row.Cells("ColChk").Value) & ","
                ChkIssue = ChkIssue & CStr(row.Cells("ColDisp").Value) & ","
                ChkStatus = ChkStatus & CStr(row.Cells("ColStsID").Value) & ","
            End If
            ' Sits outside the ticked test, so NoChk counts matching statuses on every row.
            Select Case CStr(row.Cells("ColStsID").Value)
                Case "28", "30", "31"
                    NoChk += 1
            End Select
        Next
        ' Sizes Drow to one less than the number of pieces; an empty string splits into one piece,
        ' giving a zero-length array that stays in place when nothing is ticked.
        Dim chk() As String = Fc.subSymbol(ChkList).Split(CChar(","))
        Array.Resize(Of DataRow)(Drow, chk.Length - 1)
        If Fc.subSymbol(ChkList).Length <> 0 Then
            ' The id list is pasted straight into an IN clause, so it must be a plain
            ' comma-separated list of numeric check-in ids.
            Drow = SrlDS.Tables("CheckVolume").Select("checkinid in(" & Fc.subSymbol(ChkList) & ")", "orderno, checkinid")
        End If
    End Sub

    ''' <summary>
    ''' For header of datagidview
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub DataGridHeader()

    End Sub

    ''' <summary>
    ''' For load of color from configuration.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ReadColor()
        ' Reads SrlRowColor.xml from the SerialControl folder under the application directory; any
        ' failure falls back to built-in colours and rewrites the file with them.
        Dim pth As String = My.Application.Info.DirectoryPath
        Dim xr As New Xml.XmlTextReader(pth & "\SerialControl\SrlRowColor.xml")
        Try
            ' The four Read calls step past the declaration, System and ParameterInfo; in a file
            ' written by the catch block, which has no whitespace, the fourth Read stops on
            ' Color28.
            xr.Read()            '--- SYSTEM ---
            xr.Read()            '--- ParameterInfo ---
            xr.Read()
            xr.Read()

            ' Elements must appear in exactly this order; a missing or reordered element throws,
            ' and the catch then replaces every colour, even ones already read.
            Color28 = ColorTranslator.FromHtml(xr.ReadElementString("Color28"))
            Color29 = ColorTranslator.FromHtml(xr.ReadElementString("Color29"))
            Color30 = ColorTranslator.FromHtml(xr.ReadElementString("Color30"))
            Color31 = ColorTranslator.FromHtml(xr.ReadElementString("Color31"))
            Color41 = ColorTranslator.FromHtml(xr.ReadElementString("Color41"))
            Color46 = ColorTranslator.FromHtml(xr.ReadElementString("Color46"))
            Color47 = ColorTranslator.FromHtml(xr.ReadElementString("Color47"))
            Color48 = ColorTranslator.FromHtml(xr.ReadElementString("Color48"))
            Color49 = ColorTranslator.FromHtml(xr.ReadElementString("Color49"))
            Color57 = ColorTranslator.FromHtml(xr.ReadElementString("Color57"))
            Color74 = ColorTranslator.FromHtml(xr.ReadElementString("Color74"))
            xr.Close()
        Catch ex As Exception
            xr.Close()

            Color28 = Color.Black
            Color29 = Color.LightGray
            Color30 = Color.Black
            Color31 = Color.Black
            Color41 = Color.LightGray
            Color46 = Color.LightGray
            Color47 = Color.LightGray
            Color48 = Color.LightGray
            Color49 = Color.Black
            Color57 = Color.LightGray
            Color74 = Color.LightGray

            'for floder
            My.Computer.FileSystem.CreateDirectory(pth & "\SerialControl")

            ' Writes the defaults just set so the next load reads them successfully; the layout
            ' matches what the reading code expects.
            Dim xw As New Xml.XmlTextWriter(pth & "\SerialControl\SrlRowColor.xml", System.Text.Encoding.UTF8)

            xw.WriteStartDocument()
            xw.WriteStartElement("System")
            xw.WriteStartElement("ParameterInfo")
            xw.WriteElementString("Color28", ColorTranslator.ToHtml(Color28))
            xw.WriteElementString("Color29", ColorTranslator.ToHtml(Color29))
            xw.WriteElementString("Color30", ColorTranslator.ToHtml(Color30))
            xw.WriteElementString("Color31", ColorTranslator.ToHtml(Color31))
            xw.WriteElementString("Color41", ColorTranslator.ToHtml(Color41))
            xw.WriteElementString("Color46", ColorTranslator.ToHtml(Color46))
            xw.WriteElementString("Color47", ColorTranslator.ToHtml(Color47))
            xw.WriteElementString("Color48", ColorTranslator.ToHtml(Color48))
            xw.WriteElementString("Color49", ColorTranslator.ToHtml(Color49))
            xw.WriteElementString("Color57", ColorTranslator.ToHtml(Color57))
            xw.WriteElementString("Color74", ColorTranslator.ToHtml(Color74))
            xw.WriteEndElement()
            xw.WriteEndElement()
            xw.WriteEndDocument()
            xw.Close()
        End Try
    End Sub
#End Region

#Region "Public Function"

    ''' <summary>
    ''' Load of data to display on datagridview
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub LoadData(Optional ByVal Condition As String = "")
        ' Records the currently ticked ids into Check before the grid is cleared.
        Dim chk As String = ""

        For Each row As DataGridViewRow In dtgCheck.Rows
            If CType(row.Cells("ColCID").Value, Boolean) = True Then
                chk = chk & CStr(row.Cells("ColChk").Value) & ","
            End If
        Next
        chk = Fc.subSymbol(chk)
        Check = chk.Split(CChar(","))

        ' Clears the grid so Display's row indexes start at zero.
        dtgCheck.Rows.Clear()
        ' An empty Condition clears CheckVolume and keeps the previous Me.Condition for the
        ' filter; a non-empty one replaces the stored filter and leaves the existing table rows in
        ' place.
        Select Case Condition
            Case ""
                SrlDS.Tables("CheckVolume").Rows.Clear()
            Case Else
                Me.Condition = Condition
        End Select


        ' The English branch takes srlstsname for the status, issue-type and index descriptions;
        ' the other branch takes srlstsdesc. Both exclude statuses 48 and 57.
        If LocalSettings.Default.SysCulture.ToLower = "en" Then
            'set parameter
            strSQL = "select checkinid, a.enumlev1 as en1, a.enumlev2 as en2, a.enumlev3 as en3, a.enumlev4 as en4, "
            strSQL = strSQL & "a.enumlev5 as en5, a.enumlev6 as en6, a.enumalt1 as en7, a.enumalt2 as en8, "
            strSQL = strSQL & "a.chrolev1 as ch1, a.chrolev2 as ch2, a.chrolev3 as ch3, a.chrolev4 as ch4, a.chroalt as ch5, "
            strSQL = strSQL & "a.expectdate, a.receivedate, e.srlstsname as issdesc, checkstatus, b.srlstsname as chkdesc, issuetype, tagline, "
            strSQL = strSQL & "startpur, itemid, note, orderno, d.srlstsname as idxdesc, groupbind, picflag, bibid "
            strSQL = strSQL & "from lib_srlcheckin a, lib_srlstatus b, lib_srlmarcholding c, lib_srlstatus d ,  lib_srlstatus e "
            strSQL = strSQL & "where a.holdingid=:holdingid and checkstatus=b.srlstsid and a.holdingid=c.holdingid "
            ' lib_srlstatus is joined three times: b for the check-in status, d for the indexing
            ' status and e for the issue type.
            strSQL = strSQL & "and checkstatus not in (48,57) and a." & Me.Condition & " and idxfinishstatus=d.srlstsid and issuetype = e.srlstsid "
            strSQL = strSQL & "order by orderno, a.checkinid"
        Else
            'set parameter
            strSQL = "select checkinid, a.enumlev1 as en1, a.enumlev2 as en2, a.enumlev3 as en3, a.enumlev4 as en4, "
            strSQL = strSQL & "a.enumlev5 as en5, a.enumlev6 as en6, a.enumalt1 as en7, a.enumalt2 as en8, "
            strSQL = strSQL & "a.chrolev1 as ch1, a.chrolev2 as ch2, a.chrolev3 as ch3, a.chrolev4 as ch4, a.chroalt as ch5, "
            strSQL = strSQL & "a.expectdate, a.receivedate, e.srlstsdesc as issdesc, checkstatus, b.srlstsdesc as chkdesc, issuetype, tagline, "
            strSQL = strSQL & "startpur, itemid, note, orderno, d.srlstsdesc as idxdesc, groupbind, picflag, bibid "
            strSQL = strSQL & "from lib_srlcheckin a, lib_srlstatus b, lib_srlmarcholding c, lib_srlstatus d ,  lib_srlstatus e "
            strSQL = strSQL & "where a.holdingid=:holdingid and checkstatus=b.srlstsid and a.holdingid=c.holdingid "
            strSQL = strSQL & "and checkstatus not in (48,57) and a." & Me.Condition & " and idxfinishstatus=d.srlstsid and issuetype = e.srlstsid "
            strSQL = strSQL & "order by orderno, a.checkinid"
        End If

        Dim dbe As New DbExecute()
        dbe.OpenConn()
        DA = New OracleDataAdapter(strSQL, dbe.Conn)
        ' Only the holding id is bound as a parameter; the condition is part of the SQL text.
        DA.SelectCommand.Parameters.Add(New OracleParameter("holdingid", Hold))
        ' Fill opens on the connection opened just before and writes into the CheckVolume table
        ' that Display reads.
        DA.Fill(SrlDS, "CheckVolume")
        dbe.CloseConn()
        ' Colours are reloaded from file on every call, then Display rebuilds the grid.
        ReadColor()
        Display()
    End Sub

#End Region

#Region "CheckinPage_Load"
    Private Sub CheckinPage_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
#End Region

#Region "dtgCheck_CellClick"
    ''' <summary>
    ''' Three independent checks run on each click: the note column, a row of issue type 50, and the
    ''' upload column, so one click can trigger more than one of them.
    ''' </summary>
    Private Sub dtgCheck_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgCheck.CellClick

        Dim rowNote As DataGridViewRow
        Dim NoteVal As String = ""
        Dim txt As String = vbCrLf
        Dim BibID As String = ""

        ' A header click has column index -1 and is skipped here; the row used is CurrentRow, not
        ' e.RowIndex.
        If e.ColumnIndex >= 0 AndAlso dtgCheck.Columns(e.ColumnIndex).Name = "ColNote" Then

            rowNote = dtgCheck.CurrentRow

            txt = txt & CType(rowNote.Cells("ColDisp").Value, String)
            ' The " - " placeholder from Display is passed to the dialog as an empty note.
            If CType(rowNote.Cells("ColNote").Value, String) <> " - " Then
                NoteVal = CType(rowNote.Cells("ColNote").Value, String)
            End If

            Dim FrmNote As New FrmCheckNote(CType(rowNote.Cells("ColChk").Value, String), Title & txt, NoteVal)

            If FrmNote.ShowDialog = Windows.Forms.DialogResult.OK Then
                rowNote.Cells("ColNote").Value = FrmNote.getNoteMessage
                ' Saves the new note by check-in id with bound parameters; only the grid cell and
                ' the database change, not CheckVolume.
                strSQL = "update lib_srlcheckin set note=:note where checkinid=:checkinid"
                Dim dbe As New DbExecute()
                dbe.OpenConn()
                Comm = New OracleCommand(strSQL, dbe.Conn)
                Comm.Parameters.Add(New OracleParameter("note", FrmNote.getNoteMessage))
                Comm.Parameters.Add(New OracleParameter("checkinid", CType(rowNote.Cells("ColChk").Value, String)))
                Comm.ExecuteNonQuery()
                dbe.CloseConn()
            End If
            rowNote = Nothing

        End If

        ' For a row of issue type 50, lists the status 48 check-ins of this holding that share the
        ' clicked record's bindid, which LoadData's query leaves out.
        If e.RowIndex <> -1 Then
            If CStr(dtgCheck.Rows(e.RowIndex).Cells("ColType").Value) = "50" Then
                Dim caption As String = "Sub-issue details. : "
                Dim subFld, en, subidxsts, subnote As String
                If LocalSettings.Default.SysCulture.ToLower = "en" Then
                    'set parameter
                    strSQL = "select checkinid, a.enumlev1 as en1, a.enumlev2 as en2, a.enumlev3 as en3, a.enumlev4 as en4, "
                    strSQL = strSQL & "a.enumlev5 as en5, a.enumlev6 as en6, a.enumalt1 as en7, a.enumalt2 as en8, "
                    strSQL = strSQL & "a.chrolev1 as ch1, a.chrolev2 as ch2, a.chrolev3 as ch3, a.chrolev4 as ch4, a.chroalt as ch5, "
                    strSQL = strSQL & "a.expectdate, a.receivedate, checkstatus, b.srlstsname as chkdesc, issuetype, tagline, "
                    strSQL = strSQL & "startpur, itemid, note, orderno, d.srlstsname as idxdesc, groupbind, picflag, bibid "
                    strSQL = strSQL & "from lib_srlcheckin a, lib_srlstatus b, lib_srlmarcholding c, lib_srlstatus d "
                    strSQL = strSQL & "where a.holdingid=:holdingid and checkstatus=b.srlstsid and a.holdingid=c.holdingid "
                    strSQL = strSQL & "and checkstatus=48 and idxfinishstatus=d.srlstsid and bindid="
                    strSQL = strSQL & "(select bindid from lib_srlcheckin where checkinid=:checkinid) "
                    strSQL = strSQL & "order by orderno, a.checkinid"
                Else
                    'set parameter
                    strSQL = "select checkinid, a.enumlev1 as en1, a.enumlev2 as en2, a.enumlev3 as en3, a.enumlev4 as en4, "
                    strSQL = strSQL & "a.enumlev5 as en5, a.enumlev6 as en6, a.enumalt1 as en7, a.enumalt2 as en8, "
                    strSQL = strSQL & "a.chrolev1 as ch1, a.chrolev2 as ch2, a.chrolev3 as ch3, a.chrolev4 as ch4, a.chroalt as ch5, "
                    strSQL = strSQL & "a.expectdate, a.receivedate, checkstatus, b.srlstsdesc as chkdesc, issuetype, tagline, "
                    strSQL = strSQL & "startpur, itemid, note, orderno, d.srlstsdesc as idxdesc, groupbind, picflag, bibid "
                    strSQL = strSQL & "from lib_srlcheckin a, lib_srlstatus b, lib_srlmarcholding c, lib_srlstatus d "
                    strSQL = strSQL & "where a.holdingid=:holdingid and checkstatus=b.srlstsid and a.holdingid=c.holdingid "
                    strSQL = strSQL & "and checkstatus=48 and idxfinishstatus=d.srlstsid and bindid="
                    strSQL = strSQL & "(select bindid from lib_srlcheckin where checkinid=:checkinid) "
                    strSQL = strSQL & "order by orderno, a.checkinid"
                End If

                Dim dbe As New DbExecute()
                dbe.OpenConn()
                Comm = New OracleCommand(strSQL, dbe.Conn)
                Comm.Parameters.Add(New OracleParameter("holdingid", Hold))
                ' The clicked row's check-in id feeds the subquery that finds the bindid.
                Comm.Parameters.Add(New OracleParameter("checkinid", CStr(dtgCheck.Rows(e.RowIndex).Cells("ColChk").Value)))
                DR = Comm.ExecuteReader
                While DR.Read
                    ' Each sub-issue's caption is built with the same subfield rules as Display,
                    ' using DtPt and Lang.
                    subFld = DtPt.Select("linenumber=" & DR("tagline").ToString)(0)("subfield").ToString
                    en = ""
                    If subFld.IndexOf(Chr(31) & "a") <> -1 Then en = en & Fc.SplitSubF(subFld, "a", 2) & DR("en1").ToString & " "
                    If subFld.IndexOf(Chr(31) & "b") <> -1 Then en = en & Fc.SplitSubF(subFld, "b", 2) & DR("en2").ToString & " "
                    If subFld.IndexOf(Chr(31) & "c") <> -1 Then en = en & Fc.SplitSubF(subFld, "c", 2) & DR("en3").ToString & " "
                    If subFld.IndexOf(Chr(31) & "d") <> -1 Then en = en & Fc.SplitSubF(subFld, "d", 2) & DR("en4").ToString & " "
                    If subFld.IndexOf(Chr(31) & "e") <> -1 Then en = en & Fc.SplitSubF(subFld, "e", 2) & DR("en5").ToString & " "
                    If subFld.IndexOf(Chr(31) & "f") <> -1 Then en = en & Fc.SplitSubF(subFld, "f", 2) & DR("en6").ToString & " "
                    If subFld.IndexOf(Chr(31) & "l") <> -1 Then en = en & Fc.ChangeDisplay(DR("ch4").ToString, Fc.SplitSubF(subFld, "l", 2), Lang) & " "
                    If subFld.IndexOf(Chr(31) & "k") <> -1 Then en = en & Fc.ChangeDisplay(DR("ch3").ToString, Fc.SplitSubF(subFld, "k", 2), Lang) & " "
                    If subFld.IndexOf(Chr(31) & "j") <> -1 Then en = en & Fc.ChangeDisplay(DR("ch2").ToString, Fc.SplitSubF(subFld, "j", 2), Lang) & " "
                    If subFld.IndexOf(Chr(31) & "i") <> -1 Then en = en & Fc.ChangeDisplay(DR("ch1").ToString, Fc.SplitSubF(subFld, "i", 2), Lang) & " "

                    subidxsts = DR("idxdesc").ToString
                    ' An empty sub-issue note becomes "-" in the summary text.
                    If DR("note").ToString = "" Then
                        subnote = "-"
                    Else
                        subnote = DR("note").ToString
                    End If
                    If LocalSettings.Default.SysCulture.ToLower = "en" Then
                        caption = caption & vbNewLine & en & vbTab & "Indexing Status : " & subidxsts & "          Note : " & subnote
                    Else
                        caption = caption & vbNewLine & en & vbTab & "สถานะดรรชนี : " & subidxsts & "          หมายเหตุตัวเล่ม : " & subnote
                    End If

                End While
                dbe.CloseConn()
                ' Walks up the parent chain to the MCheckin control and replaces its txtNote text
                ' with the summary.
                CType(FindParent(Me), MCheckin).txtNote.Text = caption
            End If
        End If

        ' Cover upload is allowed only for status 29; any other status shows a warning in English
        ' or Thai and stops.
        If e.ColumnIndex >= 0 AndAlso dtgCheck.Columns(e.ColumnIndex).Name = "ColUpload" Then

            Dim row As DataGridViewRow = dtgCheck.CurrentRow

            If CStr(dtgCheck.CurrentRow.Cells("ColStsID").Value) = "29" Then
                txt = txt & CType(row.Cells("ColDisp").Value, String)
                BibID = CType(row.Cells("ColBID").Value, String)
                Dim fmCover As New FrmSrlCover(BibID, Hold, CType(row.Cells("ColChk").Value, String), txt)
                If fmCover.ShowDialog = Windows.Forms.DialogResult.OK Then
                    ' LoadData with no argument clears CheckVolume and reloads with the last
                    ' stored condition, so the picture flag shown is refreshed.
                    LoadData()
                End If
            Else
                If LocalSettings.Default.SysCulture.ToLower = "en" Then
                    MessageBox.Show("Please checkin issue before upload cover.", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)

                Else
                    MessageBox.Show("กรุณาลงทะเบียนวารสารก่อนทำการ upload รูปปก", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)

                End If
                Exit Sub
            End If
            row = Nothing
        End If

    End Sub
#End Region

#Region "FindParent"
    ''' <summary>
    ''' Recurses up the Parent chain until a control named MCheckin is found; if none exists, the
    ''' walk reaches a control with no parent and reading Name on Nothing throws.
    ''' </summary>
    Private Function FindParent(ByRef ctrl As Control) As Control
        If CType(ctrl.Parent, Control).Name = "MCheckin" Then
            Return ctrl.Parent
        Else
            Return FindParent(ctrl.Parent)
        End If
    End Function
#End Region

#Region "dtgCheck_CellMouseDown"
    ''' <summary>
    ''' Right-clicking a data row makes it current and sets its first cell to True, ticking it.
    ''' </summary>
    Private Sub dtgCheck_CellMouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dtgCheck.CellMouseDown
        If dtgCheck.Rows.Count = 0 Then
            Exit Sub
        End If
        If e.Button = Windows.Forms.MouseButtons.Right Then
            If e.RowIndex <> -1 Then
                dtgCheck.CurrentCell = dtgCheck.Rows(e.RowIndex).Cells(e.ColumnIndex)
                dtgCheck.CurrentRow.Cells(0).Value = True
            End If
        End If
    End Sub
#End Region

    Private _EditingControl As DataGridViewTextBoxEditingControl
    Private _picPath As String
    Private _picUser As String
    Private _picPass As String
    Private BookCoverURL As String
    Private objWebClient As WebClient
    Private sURL As String

    ''' <summary>
    ''' Text cells can still enter edit mode, but their editing control is made read-only so their
    ''' values cannot be typed over.
    ''' </summary>
    Private Sub dtgCheck_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles dtgCheck.EditingControlShowing
        _EditingControl = TryCast(e.Control, DataGridViewTextBoxEditingControl)
        _EditingControl.ReadOnly = True
    End Sub

    'Select All DataRow in DatagridView
    Private Sub Ckall_Click(sender As Object, e As EventArgs) Handles Ckall.Click
        ' Every row's tick is set to the current state of Ckall, so unchecking Ckall clears all
        ' ticks.
        For Each row As DataGridViewRow In dtgCheck.Rows
            If Ckall.Checked = True Then
                row.Cells("ColCID").Value = True
            Else
                row.Cells("ColCID").Value = False
            End If
        Next
    End Sub
End Class
