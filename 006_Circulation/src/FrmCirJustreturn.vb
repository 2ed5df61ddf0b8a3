' Lists the items waiting to go back on the shelf at the current location, and processes each one
' when its barcode is scanned. On load, getdata fills the grid from lib_cirwaitonshelf, joined to
' the item, title, class, collection and status tables. Pressing Enter in the barcode box looks up
' the item and stops if it is still on loan. Otherwise it acts on the item's wait-on-shelf flag by
' updating the item's status, offering a hold slip, or only showing a status. Unless an update
' fails, the item's wait-on-shelf row is then deleted and the grid is reloaded.
Imports BelsaVik
Imports BelsaVik.Database
Imports BelsaVik.Library

Public Class FrmCirJustreturn

#Region "Constant"
    ''' <summary>
    ''' Shared SQL buffer: every method that uses it assigns it afresh before running, so no text
    ''' carries over between calls.
    ''' </summary>
    Private strSQL As String
    ''' <summary>
    ''' Second segment of every error code the form shows, as in 03.54.&lt;process&gt;.1.
    ''' </summary>
    Private Const FormID As String = "54"
    Private ProcType As Integer
    ''' <summary>
    ''' Set by updateItem and read by the barcode handler straight after each call; a True value
    ''' stops the wait-on-shelf row from being deleted.
    ''' </summary>
    Private updateFailed As Boolean
#End Region

    ''' <summary>
    ''' Compared with the constructor's type argument: 0 gives the "Item Hold" caption and any other
    ''' value gives "Resource Delivery".
    ''' </summary>
    Enum processType
        Hold = 0
        NDD = 1
    End Enum

    Public Sub New(Optional type As Integer = 0)
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        ProcType = type
        btnType.Text = If(type = processType.Hold, "Item Hold", "Resource Delivery")
        'Add any initialization after the InitializeComponent() call.
        CirUtil.TimeServer()

        ' Each DataPropertyName must match a column alias produced by getdata's query, or that
        ' grid column stays empty.
        colbarcode.DataPropertyName = "barcode"
        colcallno.DataPropertyName = "callno"
        coltitle.DataPropertyName = "title"
        colitemclass.DataPropertyName = "itemclassname"
        colstatus.DataPropertyName = "itemstatusname"
        colitemstatusid.DataPropertyName = "itemstatusid"
        colnote.DataPropertyName = "statusname"
        Colflag.DataPropertyName = "flag"
        colitemclassid.DataPropertyName = "itemclassid"
        colcollectionid.DataPropertyName = "collectionid"
        colitemid.DataPropertyName = "itemid"
        colbibid.DataPropertyName = "bibid"
    End Sub

    Private Sub FrmCirJustreturn_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        getdata()
    End Sub

    Public Sub getdata()
        Dim Message As String
        Dim Process As String = "1"

        Try

            ' The inner query gathers wait-on-shelf rows for this location, and the outer query
            ' adds display names for class, collection and status.
            strSQL = " select ic.itemclassname || '(' || c.collectionname || ')' as itemclassname, s.itemstatusname, a.* from ("
            strSQL &= "select i.itemid, i.bibid, i.barcode, i.callno,i.itemclassid, i.itemstatusid , i.collectionid ,f.title, "
            ' Maps the wait-on-shelf flag 0 to 3 to a status text, and any other flag gives a null
            ' statusname.
            strSQL &= " case m.flag when 0 then 'รอขึ้นชั้น' when 1 then 'เปลี่ยนคิวจอง' when 2 then 'รอการจัดส่ง' when 3 then 'NDD รอขึ้นชั้น' end as statusname"
            strSQL &= " from lib_cirwaitonshelf m , lib_item i, lib_bibinfo f"
            strSQL &= " where m.itemid = i.itemid "
            strSQL &= " And i.bibid = f.bibid "
            strSQL &= " And m.locationid =:locationid"
            ' Left joins keep an item in the list even when its class, collection or status row is
            ' missing.
            strSQL &= " )a left join lib_itemclass ic on ic.itemclassid = a.itemclassid "
            strSQL &= " left join lib_collection c on c.collectionid = a.collectionid "
            strSQL &= " left join lib_itemstatus s on s.itemstatusid = a.itemstatusid"
            Dim dbExec As New DbExecute
            Dim dt As DataTable = dbExec.GetRows(strSQL, New SQLParam() {New SQLParam(":locationid", LibConfig.LocationID)})

            If dbExec.GetError <> "" Then
                Message = String.Format("{0}.{1}.{2}.{3}", "03", FormID, Process, "1").ToString & vbCrLf & dbExec.GetError
                MessageBox.Show(Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                dgvItemHold.DataSource = Nothing
                Exit Sub
            Else
                dgvItemHold.DataSource = dt
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Removes the item's wait-on-shelf row for this location only, so rows for the same item at
    ''' other locations stay.
    ''' </summary>
    Public Sub DeleteWaitonShelf(itemid As String)
        Dim dbExec As New DbExecute
        Dim Message As String
        Dim Process As String = "2"
        Try
            strSQL = " delete from lib_cirwaitonshelf  "
            strSQL &= " where itemid = :itemid and locationid =:locationid"
            dbExec.Execute(strSQL, New SQLParam(":itemid", itemid), New SQLParam(":locationid", LibConfig.LocationID))
            If dbExec.GetError <> "" Then
                Message = String.Format("{0}.{1}.{2}.{3}", "03", FormID, Process, "1").ToString & vbCrLf & dbExec.GetError
                MessageBox.Show(Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Prints a slip for the item's active hold (holdstatus 1) whose expiry date has not passed,
    ''' using patron name, patron barcode and item details.
    ''' </summary>
    Public Sub HoldSlip(itemid As String)
        Dim dbExec As New DbExecute
        Dim Message As String
        Dim Process As String = "3"
        Try
            Dim sql As String = "select f.prefixabbnamethai || m.fnamethai|| ' ' || m.lnamethai patronname, u.barcode patroncode,"
            sql &= " h.expireholddate expiredate,i.barcode, i.callno, b.title ,i.itemid"
            sql &= " from lib_ciritemhold h left join lib_item i on h.itemid = i.itemid "
            sql &= " left join lib_ptuser u on  u.userid=h.userid"
            sql &= " left join lib_bibinfo b on i.bibid =b.bibid"
            sql &= " left join lib_ptmember m on m.memberid = u.memberid "
            sql &= " left join lib_prefix f on m.prefixid = f.prefixid "
            sql &= " where h.holdstatus= 1 and h.itemid = :itemid"
            sql &= " and h.expireholddate >= :todate"
            Dim dt As DataTable = dbExec.GetRows(sql, New SQLParam(":itemid", itemid), New SQLParam(":todate", CirMod.Todate))
            If dbExec.GetError <> "" Then
                Message = String.Format("{0}.{1}.{2}.{3}", "03", FormID, Process, "1").ToString & vbCrLf & dbExec.GetError
                MessageBox.Show(Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
            ' Adds a text column with the expiry date in day, abbreviated month name and
            ' four-digit year, formatted in the current UI culture.
            dt.Columns.Add("expireholddate")
            For Each row As DataRow In dt.Rows
                row("expireholddate") = CDate(Dates.DateTime.to_ShortDate(row("expiredate").ToString)).ToString("dd MMM yyyy", System.Threading.Thread.CurrentThread.CurrentUICulture)
            Next

            Dim slip As New PrintSlip(PrintSlip.eReportName.HoldSlip, dt)
            slip.Print()
        Catch ex As Exception
            Message = String.Format("{0}.{1}.{2}.{3}", "03", FormID, Process, "1").ToString & vbCrLf & ex.Message
            MessageBox.Show(Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    ''' <summary>
    ''' Sets the item's status to 1 and its current location to this location, but only when its
    ''' status is already 1 or 6; otherwise no row changes and no error is raised.
    ''' </summary>
    Public Sub updateItem(itemid As String)
        Dim dbExec As New DbExecute
        Dim Message As String
        Dim Process As String = "4"
        Dim status As String = "1,6"
        ' Reset first so that a result from an earlier call cannot leak into this one.
        updateFailed = False
        Try
            strSQL = "update lib_item set itemstatusid = :itemstatusid , CurrentLocationID = :locationid "
            strSQL &= " where itemid = :itemid and itemstatusid in (1,6)"
            dbExec.Execute(strSQL, New SQLParam(":itemstatusid", "1"), New SQLParam(":locationid", LibConfig.LocationID), New SQLParam(":itemid", itemid))
            If dbExec.GetError <> "" Then
                updateFailed = True
                Message = String.Format("{0}.{1}.{2}.{3}", "03", FormID, Process, "1").ToString & vbCrLf & dbExec.GetError
                MessageBox.Show(Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

        Catch ex As Exception
            updateFailed = True
        End Try
    End Sub

    Private Sub btnClear_Click(sender As Object, e As EventArgs) Handles btnClear.Click
        txtBarcode.Text = ""
        txtItemName.Text = ""
        txtItemClass.Text = ""
        txtcallno.Text = ""
        lblstatus.Text = ""
    End Sub

    ''' <summary>
    ''' Processes a scanned item only on Enter; an unknown barcode ends silently after the cursor is
    ''' reset.
    ''' </summary>
    Private Sub txtBarcode_KeyDown(sender As Object, e As KeyEventArgs) Handles txtBarcode.KeyDown
        If txtBarcode.Text = "" Then Exit Sub  'ถ้าบาร์โค้ดเป็นค่าว่าง ให้ออกเลย
        If e.KeyCode = Keys.Enter Then  'ถ้าใส่ค่าเสร็จ และกด enter 
            Dim Message As String
            Dim Process As String = "5"
            Try
                Me.Cursor = Cursors.WaitCursor
                Dim itemid As String = CirItem.GetItemID(txtBarcode.Text)
                If itemid = "" Then Exit Sub  'check ว่ามีข้อมูลไอเทมนี้หรือไม่
                Dim iteminfo As New CirItem(itemid, True)
                txtItemName.Text = iteminfo.title
                txtcallno.Text = iteminfo.Callno
                txtItemClass.Text = iteminfo.itemclassName

                ' An open circulation record means the item is still on loan, so nothing changes
                ' and the wait-on-shelf row is kept.
                strSQL = "select count(*) from lib_circulation where itemid = :itemid and returndate is null "
                Dim item As Integer = New DbExecute().ExecuteScalar(strSQL, New SQLParam(":itemid", itemid))
                If item > 0 Then
                    Exit Sub
                Else
                    ' An item with a hold in status 0, 1 or 5 skips the flag handling but still
                    ' has its wait-on-shelf row removed and the grid refreshed.
                    strSQL = "select count(*) from lib_itemhold where itemid = :itemid and holdstatus in (0,1,5) "
                    item = New DbExecute().ExecuteScalar(strSQL, New SQLParam(":itemid", itemid))
                    If item > 0 Then
                        GoTo afterProcess
                    Else
                        Dim db As New DbExecute
                        strSQL = " select flag from lib_cirwaitonshelf where itemid =:itemid and locationid =:locationid "
                        Dim flag As String = db.GetResult(strSQL, New SQLParam(":itemid", itemid), New SQLParam(":locationid", LibConfig.LocationID))
                        ' Flags 0 and 3 both update the item, flag 1 offers a hold slip, and flag
                        ' 2 only shows a status.
                        Select Case flag
                            Case "0"
                                updateItem(itemid)
                                ' Leaving here keeps the wait-on-shelf row so the item can be
                                ' scanned again.
                                If updateFailed Then Exit Sub
                                lblstatus.Text = "ทรัพยากรขึ้นชั้น"
                            Case "1"
                                lblstatus.Text = "เปลี่ยนคิวจอง"
                                If MessageBox.Show("คุณต้องการพิมพ์สลิปจองหรือไม่ ?", "", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.Yes Then
                                    HoldSlip(itemid)
                                End If
                            Case "2"
                                lblstatus.Text = "ทรัพยากรรอการจัดส่ง"
                            Case "3"
                                updateItem(itemid)
                                If updateFailed Then Exit Sub
                                lblstatus.Text = "ทรัพยากรขึ้นชั้น"
                            ' Any other flag value changes nothing, but the code still falls
                            ' through to the delete and refresh.
                            Case Else
                        End Select
                    End If
' Reached by the hold jump and by every Select branch that does not exit.
afterProcess:
                    DeleteWaitonShelf(itemid)
                    getdata()
                End If
            Catch ex As Exception
                Message = String.Format("{0}.{1}.{2}.{3}", "03", FormID, Process, "1").ToString & vbCrLf & ex.Message
                MessageBox.Show(Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Finally
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    Private Sub datagridview_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles dgvItemHold.RowPrePaint
        Dim ds As DataGridView = CType(sender, DataGridView)
        ' Writes the one-based row number into cell index 1 before painting, so row index 0 shows
        ' 1, and does so only when the value differs.
        If Not Equals(ds.Rows(e.RowIndex).Cells(1).Value, e.RowIndex + 1) Then ds.Rows(e.RowIndex).Cells(1).Value = e.RowIndex + 1
    End Sub

    Private Sub dgvItemHold_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvItemHold.CellDoubleClick
        ' Index -1 means a header cell was clicked, which has no item behind it.
        If e.ColumnIndex = -1 OrElse e.RowIndex = -1 Then Exit Sub
        Try
            Me.Cursor = Cursors.WaitCursor

            Dim itemid As String = "", bibid As String = ""

            ' Reads the item and bib ids from their named grid columns, filled by getdata's itemid
            ' and bibid fields, and opens the item in edit mode.
            itemid = dgvItemHold.Item("colitemid", e.RowIndex).Value.ToString
            bibid = dgvItemHold.Item("colbibid", e.RowIndex).Value.ToString
            CirItfCat.LoadItem(bibid, itemid, OpenMode.Edit)

        Catch ex As Exception

        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

End Class
