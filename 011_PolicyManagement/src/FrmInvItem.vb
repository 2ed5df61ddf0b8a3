''' <summary>
''' Shows one inventory bookshelf as a grid of item tiles. The constructor calls loadItem with the
''' shelf id right after the designer setup. loadItem reads the FTP cover-image base path and
''' queries the items whose inventory sort key falls in the shelf's call-number range. It then adds
''' one UscItemOnShelf tile per row to flpItem, in inventsort order. strSQL is rebuilt on every
''' load.
''' </summary>
Public NotInheritable Class FrmInvItem

#Region "Member"

    Private Const formID As Integer = 91
    Private strSQL As String = ""

#End Region

#Region "Constructor"

    Public Sub New(ByVal shelfid As String)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        loadItem(shelfid)

    End Sub

#End Region

#Region "Method"

    Private Sub loadItem(ByVal shelfid As String)
        Dim ftppath As String = ""
        Dim itemid As String = "10"
        Dim barcodeisbn As Boolean = False
        Dim ftpPath2 As String = ""
        Dim ftpPath3 As String = ""
        Dim ftpPath4 As String = ""
        ' Of the paths passed here, only ftppath is read later, as the base of each tile's cover
        ' image path.
        BelsaVik.PicParameter.loadFtpPath(itemid, barcodeisbn, ftppath, ftpPath2, ftpPath3, ftpPath4)

        strSQL = "select a.bibid, unit, copy, inventsort, title, callno "
        strSQL &= "from lib_item a, lib_invbookshelf b, lib_invbookcase c, lib_invfloor d, lib_bibinfo e, lib_itemstatus f "
        ' An item belongs to the shelf when its inventsort lies between the shelf's start and end
        ' sort keys, and its location, item class and collection match the shelf's bookcase and
        ' floor. Items with barcode '-' are excluded.
        strSQL &= "where shelfid=:shelfid and shelfstatus=1 and a.controlstatus=1 and a.barcode<>'-' "
        strSQL &= "and a.inventsort between b.callnostartsort and b.callnoendsort "
        strSQL &= "and b.invbcid=c.invbcid and c.floorid=d.floorid and a.bibid=e.bibid "
        strSQL &= "and a.locationid=d.locationid and a.itemclassid=c.itemclassid and a.collectionid=c.collectionid "
        strSQL &= "and a.itemstatusid=f.itemstatusid and bookshelfflag=1 "
        strSQL &= "order by inventsort"

        Dim dt As DataTable
        Dim db As New BelsaVik.Database.DbExecute
        ' The shelf id is bound as a Varchar2 parameter of size 100, not pasted into the SQL text.
        dt = db.GetRows(strSQL, New BelsaVik.Database.SQLParam(":shelfid", shelfid, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100))
        If dt Is Nothing Then
            Dim errMsg As String = db.GetError
            If errMsg <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 1, "1") + vbCrLf + errMsg, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
        ElseIf dt.Rows.Count = 0 Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 1, "1") + vbCrLf + "ไม่มีรายการทรัพยากร", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        Dim rowlen As Integer = 6
        Dim listTitle, listCallNo As New List(Of Label)

        ' The panel is cleared first so a reload does not stack new tiles on old ones.
        flpItem.Controls.Clear()

        For i As Integer = 0 To dt.Rows.Count - 1
            ' The first character of bibid is dropped and the rest goes through CInt, so leading
            ' zeros vanish. For example, a remainder of "0001234" gives
            ' "{ftppath}/1234/1234-fc-t.gif". A non-numeric remainder makes CInt throw.
            Dim bibpath As String = String.Format("{0}/{1}/{1}-fc-t.gif", ftppath, CInt(dt.Rows(i)("bibid").ToString.Substring(1)))
            Dim title As String = dt.Rows(i)("title").ToString.Replace("'", "''")
            If dt.Rows(i)("unit").ToString.Trim <> "" AndAlso dt.Rows(i)("copy").ToString.Trim <> "" Then
                ' The tile title uses &nbsp; separators, while rmk below uses plain spaces.
                title = title & "&nbsp; เล่มที่ " & dt.Rows(i)("unit").ToString & "&nbsp; ฉบับที่ " & dt.Rows(i)("copy").ToString
            ElseIf dt.Rows(i)("unit").ToString.Trim <> "" Then
                title = title & "&nbsp; เล่มที่ " & dt.Rows(i)("unit").ToString
            ElseIf dt.Rows(i)("copy").ToString.Trim <> "" Then
                title = title & "&nbsp; ฉบับที่ " & dt.Rows(i)("copy").ToString
            End If

            ' rmk carries the same unit and copy suffix as the title, with plain spaces and no
            ' title text. It stays empty when both unit and copy are blank.
            Dim rmk As String = ""
            If dt.Rows(i)("unit").ToString.Trim <> "" AndAlso dt.Rows(i)("copy").ToString.Trim <> "" Then
                rmk = "เล่มที่ " & dt.Rows(i)("unit").ToString & " ฉบับที่ " & dt.Rows(i)("copy").ToString
            ElseIf dt.Rows(i)("unit").ToString.Trim <> "" Then
                rmk = "เล่มที่ " & dt.Rows(i)("unit").ToString
            ElseIf dt.Rows(i)("copy").ToString.Trim <> "" Then
                rmk = "ฉบับที่ " & dt.Rows(i)("copy").ToString
            End If

            ' Tiles are numbered from 1 by row position. The fourth argument holds the call number
            ' and the unescaped title on two lines.
            Dim uc As New UscItemOnShelf((i + 1).ToString, bibpath, title, dt.Rows(i)("callno").ToString & vbCrLf & dt.Rows(i)("title").ToString, rmk)
            uc.Width = 160 : uc.Height = 180
            flpItem.Controls.Add(uc)

        Next

    End Sub

#End Region

End Class
