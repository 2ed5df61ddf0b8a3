' Shows the items recorded on one inventory shelf in a grid, with a detail panel and cover image
' for the selected row. The constructor calls loadItem, which queries the items, sorts them, adds
' display-only columns and binds the result to dgvItem. Selecting a row fills the labels and
' points the browser control at that item's cover image. DocumentCompleted then redraws the loaded
' image or swaps in a local placeholder.
Imports System.ComponentModel
Imports System.Data
Imports System.Drawing
Imports BelsaVik

Public NotInheritable Class FrmInvItemGrid

    Private Const formID As Integer = 180


    Public Sub New(ByVal shelfid As String)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        loadItem(shelfid)

    End Sub

    Private Sub loadItem(ByVal shelfid As String)
        Dim ftpHead As String = ""
        Dim systemid As String = "10"
        Dim doSearch As Boolean = False
        Dim sql, msg As String
        Dim db As BelsaVik.Database.DbExecute

        ' ftpHead starts empty; whatever value it holds after this call becomes the prefix of
        ' every cover URL built below.
        PicParameter.loadFtpPath(systemid, doSearch, ftpHead, "", "", "")

        sql = "select a.bibid, unit, copy, inventsort, title, callno, '' unitiden, '' coverurl, itemstatusname "
        sql &= ", callnosort, unitsort, copysort "
        sql &= "from lib_item a, lib_invitemonshelf b, lib_bibinfo e, lib_itemstatus f "
        ' Rows with controlstatus 1 and a real barcode are kept; the barcode '-' marks rows to
        ' skip.
        sql &= "where shelfid=:shelfid and a.controlstatus=1 and a.barcode<>'-' "
        sql &= "and a.itemid=b.itemid and a.bibid=e.bibid and a.itemstatusid=f.itemstatusid "

        db = New BelsaVik.Database.DbExecute
        Dim tbl As DataTable = db.GetRows(sql, {New BelsaVik.Database.SQLParam(":shelfid", shelfid, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100)})
        If tbl Is Nothing Then
            msg = db.GetError
            If msg <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 1, "1") & vbCrLf & msg, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
        Else
            ' Leaving here on an empty result also matters because CopyToDataTable throws on an
            ' empty sequence.
            If tbl.Rows.Count = 0 Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 1, "1") & vbCrLf & "ไม่มีรายการทรัพยากร", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
        End If

        ' Rows are ordered by a comparer given the three hidden sort columns, not by the callno
        ' text shown in the grid.
        Dim result = tbl.AsEnumerable().OrderBy(Function(itm) itm, New InvItemCompare("callnosort", "unitsort", "copysort"))

        Dim dt As DataTable = result.CopyToDataTable()
        For Each row As DataRow In dt.Rows
            ' The first character of bibid is dropped and the rest must convert to an integer, so
            ' "b0001234" gives "{ftpHead}/1234/1234-fc-t.gif".
            row("coverurl") = String.Format("{0}/{1}/{1}-fc-t.gif", ftpHead, CInt(row("bibid").ToString.Substring(1)))
            Dim unitstr As String = ""
            ' Unit and copy both set give "เล่มที่ 2 ฉบับที่ 1". Only one set gives just its own
            ' label. Neither set leaves the text empty.
            If row("unit").ToString.Trim <> "" AndAlso row("copy").ToString.Trim <> "" Then
                unitstr = "เล่มที่ " & row("unit").ToString & " ฉบับที่ " & row("copy").ToString
            Else
                If row("unit").ToString.Trim <> "" Then
                    unitstr = "เล่มที่ " & row("unit").ToString
                Else
                    If row("copy").ToString.Trim <> "" Then
                        unitstr = "ฉบับที่ " & row("copy").ToString
                    End If
                End If
            End If
            row("unitiden") = unitstr
        Next

        ' Only the designer columns appear, each bound to a table column by name.
        dgvItem.AutoGenerateColumns = False
        ColCallNo.DataPropertyName = "callno"
        ColTitle.DataPropertyName = "title"
        ColUnit.DataPropertyName = "unitiden"
        ColStatus.DataPropertyName = "itemstatusname"

        dgvItem.DataSource = dt
    End Sub

    Private Sub dgvItem_RowPostPaint(sender As Object, e As DataGridViewRowPostPaintEventArgs) Handles dgvItem.RowPostPaint
        ' Rows are numbered on every paint from their zero-based index, so index 1233 shows
        ' "1,234".
        dgvItem.Rows(e.RowIndex).Cells(ColOrder.Name).Value = (CInt(e.RowIndex) + 1).ToString("#,##0")
    End Sub

    Private Sub dgvItem_SelectionChanged(sender As Object, e As EventArgs) Handles dgvItem.SelectionChanged
        If dgvItem.CurrentRow Is Nothing Then Exit Sub

        Dim drv As DataRowView = CType(dgvItem.CurrentRow.DataBoundItem, DataRowView)
        lblOrder.Text = (dgvItem.CurrentRow.Index + 1).ToString("#,##0")
        lblCallNo.Text = drv("callno").ToString
        lblHead.Text = drv("title").ToString
        lblUnit.Text = drv("unitiden").ToString
        lblStatus.Text = drv("itemstatusname").ToString
        ' The changing tick value makes each URL unique, so the cover is fetched again rather than
        ' taken from cache.
        wbsCover.Navigate(drv("coverurl").ToString & "?r=" & Now.Ticks.ToString)
        drv = Nothing
    End Sub

    Private Sub wbsCover_DocumentCompleted(sender As Object, e As WebBrowserDocumentCompletedEventArgs) Handles wbsCover.DocumentCompleted
        Dim wbs As WebBrowser = DirectCast(sender, WebBrowser)
        If wbs.Document.Body.InnerHtml Is Nothing Then Exit Sub
        If wbs.Document.Images IsNot Nothing AndAlso wbs.Document.Images.Count > 0 Then
            wbs.Document.Write(ImageOnBrowser.GenWebDocImage(wbs.Document.Images(0), wbs.Size, Convert.ToString(wbs.Tag), False))
        Else
            ' The IsFile check stops the local placeholder page from redirecting to itself when it
            ' completes. Spaces are escaped so the file URL stays valid.
            If e.Url.IsFile = False Then wbs.Navigate("file:///" & My.Application.Info.DirectoryPath.Replace(" ", "%20") & "/NoImageBook.png")
        End If
    End Sub

    Private Sub FrmInvItemGrid_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        ' Fills the detail panel for the initial current row once the form is visible.
        dgvItem_SelectionChanged(Nothing, EventArgs.Empty)
    End Sub

End Class
