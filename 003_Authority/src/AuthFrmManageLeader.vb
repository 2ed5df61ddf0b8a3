' Lets the user view and edit the 24-character leader of a MARC authority record. The constructor
' passes the leader string to SetLeader, which cuts it into positions, decodes each coded position
' through the dt_detail lookup table and fills grdData. Clicking the decoded-data cell opens
' mnuInd with that position's allowed codes, and choosing one rewrites the row's display text and
' raw code. On OK, the raw codes are joined back into a leader exposed through ReturnLeaderData.
Imports BelsaVik
Public Class AuthFrmManageLeader
    Inherits _inheritForm
    ''' <summary>
    ''' One row per leader position: position label, caption, decoded text, raw characters and a
    ''' flag string; rows are added in position order.
    ''' </summary>
    Dim dt_Leader As DataTable
    ''' <summary>
    ''' Lookup of allowed codes per position: "character" is the position label, "data" is the menu
    ''' text and "symbol" is the raw code it stands for.
    ''' </summary>
    Dim dt_detail As DataTable
    ''' <summary>
    ''' Stays Nothing until OK is clicked, so callers should read it only after a DialogResult of
    ''' OK.
    ''' </summary>
    Protected ReturnLeader As String
    Dim dict As Dictionary(Of String, String)

    ''' <summary>
    ''' The leader string must be at least 24 characters long, or the Substring calls in SetLeader
    ''' throw.
    ''' </summary>
    Public Sub New(ByVal leader As String)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        SetLeader(leader)

    End Sub

    Public ReadOnly Property ReturnLeaderData() As String
        Get
            Return ReturnLeader
        End Get
    End Property

    ''' <summary>
    ''' Reapplies the captions through getMessage after the base refresh, so the text follows
    ''' whatever getMessage returns at that time.
    ''' </summary>
    Public Overrides Sub Refresh()
        MyBase.Refresh()
        Me.Text = getMessage("จัดการข้อมูลลีดเดอร์")
        Me.grpLeader.Text = getMessage("ลีดเดอร์")
        Me.btnOK.Text = getMessage("ตกลง")
        Me.btnCancle.Text = getMessage("ยกเลิก")
    End Sub


    ''' <summary>
    ''' The lookup table must be filled before any dt_Leader row is built, because each coded
    ''' position is decoded by a Select on it.
    ''' </summary>
    Public Sub SetLeader(ByVal TagContent As String)
        dt_Leader = New DataTable("dt_008")
        dt_Leader.Columns.Add("character", GetType(String))
        dt_Leader.Columns.Add("descript", GetType(String))
        dt_Leader.Columns.Add("data", GetType(String))
        dt_Leader.Columns.Add("realdata", GetType(String))
        dt_Leader.Columns.Add("flag", GetType(String))

        dt_detail = New DataTable("dt_detail")
        dt_detail.Columns.Add("character", GetType(String))
        dt_detail.Columns.Add("data", GetType(String))
        dt_detail.Columns.Add("symbol", GetType(String))

        'Character Position 05
        dt_detail.Rows.Add("05", "a - Increase in encoding level", "a")
        dt_detail.Rows.Add("05", "c - Corrected or revised", "c")
        dt_detail.Rows.Add("05", "d - Deleted", "d")
        dt_detail.Rows.Add("05", "n - New", "n")
        dt_detail.Rows.Add("05", "o - Obsolete", "o")
        dt_detail.Rows.Add("05", "s - Deleted; heading split into two or more headings", "s")
        dt_detail.Rows.Add("05", "x - Deleted; heading replaced by another heading", "x")
        'Character Position 06
        dt_detail.Rows.Add("06", "z - Authority data", "z")
        'Character Position 07-08
        dt_detail.Rows.Add("07-08", "# - Undefined", "#")
        'Character Position 09
        dt_detail.Rows.Add("09", "# - MARC-8", "#")
        dt_detail.Rows.Add("09", "a - UCS/Unicode", "a")
        'Character Position 10
        dt_detail.Rows.Add("10", "2 - Number of character positions used for indicators", "2")
        'Character Position 11
        dt_detail.Rows.Add("11", "2 - Number of character positions used for a subfield code", "2")
        'Character Position 17
        dt_detail.Rows.Add("17", "n - Complete authority record", "n")
        dt_detail.Rows.Add("17", "o - Incomplete authority record", "o")
        'Character Position 18-19
        dt_detail.Rows.Add("18-19", "# - Undefined", "#")
        'Character Position 20
        dt_detail.Rows.Add("20", "4 - Number of characters in the length-of-field portion of a Directory entry", "4")
        'Character Position 21
        dt_detail.Rows.Add("21", "5 - Number of characters in the starting-character-position portion of a Directory entry ", "5")
        'Character Position 22
        dt_detail.Rows.Add("22", "0 - Number of characters in the implementation-defined portion of a Directory entry", "0")
        'Character Position 23
        dt_detail.Rows.Add("23", "0 - Undefined", "0")

        ' Positions 00-04 and 12-16 are numbers, not codes, so their raw text is shown as is and
        ' is never looked up.
        dt_Leader.Rows.Add("00-04", "Record length", TagContent.Substring(0, 5).ToString(), TagContent.Substring(0, 5).ToString(), "0")
        Dim rowDtl() As DataRow
        Dim obj As String = ""
        ' Each coded position is matched on both its label and the raw character, and rowDtl(0)
        ' takes the first match; a character with no row in dt_detail leaves rowDtl empty, and
        ' indexing it raises an exception.
        obj = "character='05' and symbol = '" & TagContent.Substring(5, 1).ToString & "' "
        rowDtl = dt_detail.Select(obj)
        dt_Leader.Rows.Add("05", "Record status", rowDtl(0)(1).ToString(), TagContent.Substring(5, 1).ToString(), "1")
        obj = "character='06' and symbol = '" & TagContent.Substring(6, 1).ToString & "' "
        rowDtl = dt_detail.Select(obj)
        dt_Leader.Rows.Add("06", "Type of record", rowDtl(0)(1).ToString(), TagContent.Substring(6, 1).ToString(), "0")
        ' The two-character span 07-08 is decoded from position 7 alone, while Substring(7, 2)
        ' keeps both raw characters in the realdata column.
        obj = "character='07-08' and symbol = '" & TagContent.Substring(7, 1).ToString & "' "
        rowDtl = dt_detail.Select(obj)
        dt_Leader.Rows.Add("07-08", "Undefined character positions", rowDtl(0)(1).ToString(), TagContent.Substring(7, 2).ToString(), "0")
        obj = "character='09' and symbol = '" & TagContent.Substring(9, 1).ToString & "' "
        rowDtl = dt_detail.Select(obj)
        dt_Leader.Rows.Add("09", "Character coding scheme", rowDtl(0)(1).ToString(), TagContent.Substring(9, 1).ToString(), "1")
        obj = "character='10' and symbol = '" & TagContent.Substring(10, 1).ToString & "' "
        rowDtl = dt_detail.Select(obj)
        dt_Leader.Rows.Add("10", "Indicator count", rowDtl(0)(1).ToString(), TagContent.Substring(10, 1).ToString(), "0")
        obj = "character='11' and symbol = '" & TagContent.Substring(11, 1).ToString & "' "
        rowDtl = dt_detail.Select(obj)
        dt_Leader.Rows.Add("11", "Subfield code length", rowDtl(0)(1).ToString(), TagContent.Substring(11, 1).ToString(), "0")
        dt_Leader.Rows.Add("12-16", "Base address of data", TagContent.Substring(12, 5).ToString(), TagContent.Substring(12, 5).ToString(), "0")
        obj = "character='17' and symbol = '" & TagContent.Substring(17, 1).ToString & "' "
        rowDtl = dt_detail.Select(obj)
        dt_Leader.Rows.Add("17", "Encoding level", rowDtl(0)(1).ToString(), TagContent.Substring(17, 1).ToString(), "1")

        ' The 18-19 span works the same way as 07-08: it is decoded from position 18, and both
        ' characters are kept raw.
        obj = "character='18-19' and symbol = '" & TagContent.Substring(18, 1).ToString & "' "
        rowDtl = dt_detail.Select(obj)
        dt_Leader.Rows.Add("18-19", "Undefined character positions", rowDtl(0)(1).ToString(), TagContent.Substring(18, 2).ToString(), "0")

        obj = "character='20' and symbol = '" & TagContent.Substring(20, 1).ToString & "' "
        rowDtl = dt_detail.Select(obj)
        dt_Leader.Rows.Add("20", "Length of the length-of-field portion", rowDtl(0)(1).ToString(), TagContent.Substring(20, 1).ToString(), "0")

        obj = "character='21' and symbol = '" & TagContent.Substring(21, 1).ToString & "' "
        rowDtl = dt_detail.Select(obj)
        dt_Leader.Rows.Add("21", "Length of the starting-character-position portion", rowDtl(0)(1).ToString(), TagContent.Substring(21, 1).ToString(), "0")

        obj = "character='22' and symbol = '" & TagContent.Substring(22, 1).ToString & "' "
        rowDtl = dt_detail.Select(obj)
        dt_Leader.Rows.Add("22", "Length of the implementation-defined portion", rowDtl(0)(1).ToString(), TagContent.Substring(22, 1).ToString(), "0")

        obj = "character='23' and symbol = '" & TagContent.Substring(23, 1).ToString & "' "
        rowDtl = dt_detail.Select(obj)
        dt_Leader.Rows.Add("23", "Undefined", rowDtl(0)(1).ToString(), TagContent.Substring(23, 1).ToString(), "0")

        ' Row numbers start at 1 and go in the grid's first column. The flag column of dt_Leader
        ' is not carried into the grid.
        Dim i As Integer = 1
        For Each dr As DataRow In dt_Leader.Rows
            grdData.Rows.Add(i.ToString, dr("character").ToString, dr("descript").ToString, dr("data").ToString, dr("realdata").ToString)
            i += 1
        Next
        Paint()
    End Sub


#Region "Event"

    ''' <summary>
    ''' The loop moves i forward twice per pass, once in the body and once by Next, so only rows 0,
    ''' 2, 4 and so on are visited, and each of them gets the WhiteSmoke background.
    ''' </summary>
    Private Sub Paint()
        Dim i As Integer
        For i = 0 To grdData.Rows.Count - 1
            If (i Mod 2) = 0 Then
                grdData.Rows(i).DefaultCellStyle.BackColor = System.Drawing.Color.WhiteSmoke
            End If
            i += 1
        Next
    End Sub

    ''' <summary>
    ''' The fourteen rows hold 5+1+1+2+1+1+1+5+1+2+1+1+1+1 = 24 raw characters, so joining realdata
    ''' in grid order rebuilds a full leader. This relies on the rows never being reordered.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim ret As String = ""
        For Each r As DataGridViewRow In grdData.Rows
            ret &= r.Cells("realdata").Value.ToString()
        Next
        ReturnLeader = ret
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    ''' <summary>
    ''' Menu texts begin with their code, as in "a - UCS/Unicode", so the first character of the
    ''' clicked text becomes the raw value.
    ''' </summary>
    Private Sub mnuInd_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles mnuInd.ItemClicked
        Dim tag As String
        tag = grdData.CurrentRow.Cells("character").Value.ToString()
        Select Case tag
            Case "07-08"
                Dim dataindicator As String = ""
                Dim i As Integer
                ' The two-character spans repeat the chosen code, so "# - Undefined" gives "##"
                ' and the leader length stays at 24.
                For i = 1 To 2
                    dataindicator &= Mid(e.ClickedItem.Text, 1, 1)
                Next
                grdData.CurrentRow.Cells("realdata").Value = dataindicator
                grdData.CurrentRow.Cells("data").Value = e.ClickedItem.Text
                ' RefreshEdit makes the grid show the new cell values at once.
                grdData.RefreshEdit()
            Case "18-19"
                Dim dataindicator As String = ""
                Dim i As Integer
                For i = 1 To 2
                    dataindicator &= Mid(e.ClickedItem.Text, 1, 1)
                Next
                grdData.CurrentRow.Cells("realdata").Value = dataindicator
                grdData.CurrentRow.Cells("data").Value = e.ClickedItem.Text
                grdData.RefreshEdit()
            Case Else
                grdData.CurrentRow.Cells("realdata").Value = Mid(e.ClickedItem.Text, 1, 1)
                grdData.CurrentRow.Cells("data").Value = e.ClickedItem.Text
                grdData.RefreshEdit()
        End Select
    End Sub

    ''' <summary>
    ''' Only column index 3, the decoded-data column filled by SetLeader, opens the picker; clicks
    ''' on other columns do nothing.
    ''' </summary>
    Private Sub grdData_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdData.CellClick
        Dim column As Integer = e.ColumnIndex
        Select Case column
            Case 3

                ' The menu is rebuilt on each click, so it only holds the codes of the row just
                ' clicked.
                mnuInd.Items.Clear()
                Dim obj As String
                Dim rowDtl() As DataRow
                ' Positions 00-04 and 12-16 have no rows in dt_detail, so for them the menu opens
                ' empty and their values cannot be changed here.
                obj = "character='" & grdData.CurrentRow.Cells("character").Value.ToString & "'"
                rowDtl = dt_detail.Select(obj)

                For i As Integer = 0 To rowDtl.Length - 1
                    mnuInd.Items.Add(rowDtl(i)(1).ToString())
                Next
                ' The menu is placed at the clicked cell's top-left corner, in grid coordinates.
                mnuInd.Show(grdData, grdData.GetCellDisplayRectangle(e.ColumnIndex, e.RowIndex, False).Location)
        End Select
    End Sub

#End Region

End Class
