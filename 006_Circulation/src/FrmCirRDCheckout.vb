' A form that checks out, by barcode scan, the items of one delivery request for a given user. The
' constructor builds a ResourceDelivery for the request, then loads its item rows where
' ddreqtypeid is 1 into the grid and into a list of item ids. Each Enter in the barcode box checks
' the scanned item against that list and its status, calls DoCirculation, then shows the checkout
' details and updates the item's grid row. A grid row counts as done once its cirid cell is
' filled; when all rows are done the form's result becomes OK, both after a scan and when closing.
Imports BelsaVik.Dates
Imports BelsaVik.Security
Imports BelsaVik.Database
Imports BelsaVik.Convert

Public Class FrmCirRDCheckout
    Private requestid As String
    Private rd As ResourceDelivery
    Private userid As String
    Private dtitem As DataTable
    ''' <summary>
    ''' Item ids of the loaded rows; stays Nothing when no rows load, and the barcode box is then
    ''' disabled.
    ''' </summary>
    Private lstitem As List(Of String)

    Public Sub New(requestid As String, userid As String)
        InitializeComponent()
        Me.requestid = requestid
        Me.userid = userid
        rd = New ResourceDelivery(requestid)
        ' Must run after rd is assigned, since LoadRealItem reads its items.
        LoadRealItem()
    End Sub

    Sub LoadRealItem()
        Dim dt As DataTable = rd.GetItemsDetials(True)
        Dim realrows As DataRow() = dt.Select("ddreqtypeid = 1")
        ' CopyToDataTable throws on an empty array, so an empty match falls back to Clone, which
        ' keeps the columns but no rows.
        dtitem = If(realrows.Length > 0, realrows.CopyToDataTable(), dt.Clone())
        For Each r As DataRow In dtitem.Rows
            ' A blank checkoutdate yields an empty string, which later selects the blank image
            ' instead of the complete icon.
            Dim date1 = If(r("checkoutdate").ToString() <> "", CDate(BelsaVik.Dates.DateTime.to_ShortDate(r("checkoutdate").ToString())).ToString("dd MMM yyyy", Threading.Thread.CurrentThread.CurrentUICulture) & " " & BelsaVik.Dates.DateTime.to_LongTime(r("checkouttime").ToString()),
                                             "")
            Dim date2 = If(r("duedate").ToString() <> "", CDate(BelsaVik.Dates.DateTime.to_ShortDate(r("duedate").ToString())).ToString("dd MMM yyyy", Threading.Thread.CurrentThread.CurrentUICulture) & " " & BelsaVik.Dates.DateTime.to_LongTime(r("duetime").ToString()),
                                             "")
            ' Values follow the grid's column order; cirid goes last and is what IsAllCheckout
            ' tests.
            dgvBorrow.Rows.Add(If(date1 = "", CirMod.DGVBlankImage(), My.Resources.Complete16), r("itemid").ToString, r("barcode").ToString, r("callno").ToString, r("title").ToString, date1, date2,
                               r("cirid").ToString)
        Next
        dgvBorrow.ClearSelection()

        If dtitem.Rows.Count = 0 Then
            lblres.Text = "No real item requested"
            txtBarcode.Enabled = False
        Else
            lstitem = New List(Of String)
            ' Field(Of String) expects the itemid column to be typed as string.
            lstitem = dtitem.AsEnumerable().Select(Function(r) r.Field(Of String)("itemid")).ToList()
        End If
    End Sub

    Private Sub txtBarcode_KeyUp(sender As Object, e As KeyEventArgs) Handles txtBarcode.KeyUp
        If e.KeyCode = Keys.Enter Then
            If txtBarcode.Text.Trim = "" Then
                Exit Sub
            End If
            lblres.Text = ""
            Dim barcode = txtBarcode.Text.Trim()
            Dim itemid = CirItem.GetItemID(barcode)
            If itemid = "" Then
                lblres.Text = "ไม่พบ item"
                Exit Sub
            End If

            ' Only items that belong to this request may be checked out here.
            If Not lstitem.Contains(itemid) Then
                lblres.Text = "ทรัพยากรไม่อยู่ในรายการขอยืมนี้"
                Exit Sub
            End If

            Dim citem = New CirItem(itemid, True)
            ' Status 2 gets its own checked-out message before the general test, which rejects
            ' every status other than 27.
            If citem.itemstatusID = "2" Then
                lblres.Text = "Itemstatus not accept: an item status is currently checked out."
                Exit Sub
            End If

            If citem.itemstatusID <> "27" Then
                lblres.Text = "Itemstatus not accept: an item status must be Requested for loan."
                Exit Sub
            End If

            ' The box is cleared only on success, so a failed scan leaves the barcode for a retry.
            If rd.DoCirculation(itemid, userid) Then
                txtBarcode.Text = ""
                Dim dt = rd.getCheckoutInfo(itemid)
                If Not IsNothing(dt) AndAlso dt.Rows.Count > 0 Then
                    Dim r As DataRow = dt.Rows(0)

                    lbbarcode.Text = barcode
                    txttitle.Text = r("title").ToString
                    txtcheckoutdate.Text = CDate(BelsaVik.Dates.DateTime.to_ShortDate(r("checkoutdate").ToString())).ToString("dd MMM yyyy", Threading.Thread.CurrentThread.CurrentUICulture) & " " & BelsaVik.Dates.DateTime.to_LongTime(r("checkouttime").ToString())
                    txtduedate.Text = CDate(BelsaVik.Dates.DateTime.to_ShortDate(r("duedate").ToString())).ToString("dd MMM yyyy", Threading.Thread.CurrentThread.CurrentUICulture) & " " & BelsaVik.Dates.DateTime.to_LongTime(r("duetime").ToString())
                    txtitemstatus.Text = r("itemstatusname").ToString
                    '-------------------------update grid------------------------------------------
                    dgvBorrow.EndEdit()
                    For Each dgvr As DataGridViewRow In dgvBorrow.Rows

                        ' Only the first row with a matching item id is updated.
                        If dgvr.Cells("colBorrowitemid").Value.ToString = itemid Then
                            dgvr.Cells("colstatus").Value = My.Resources.Complete16
                            dgvr.Cells("colBorrowcheckoutdate").Value = txtcheckoutdate.Text
                            dgvr.Cells("colBorrowduedate").Value = txtduedate.Text
                            dgvr.Cells("colBorrowcirid").Value = r("cirid").ToString
                            Exit For
                        End If
                    Next
                    dgvBorrow.Refresh()
                    dgvBorrow.ClearSelection()
                End If

                If IsAllCheckout() Then
                    MessageBox.Show("ยืมทรัพยากรเรียบร้อยแล้ว")
                    ' Setting DialogResult on a modal form closes it.
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                End If
            End If

        End If
    End Sub

    Function IsAllCheckout() As Boolean
        For Each drow As DataGridViewRow In dgvBorrow.Rows
            If drow.Cells("colBorrowcirid").Value.ToString = "" Then
                Return False
            End If
        Next
        Return True
    End Function

    Private Sub FrmCirRDCheckout_Closing(sender As Object, e As ComponentModel.CancelEventArgs) Handles Me.Closing
        ' However the form is closed, the result becomes OK when every row has a cirid.
        Dim result = IsAllCheckout()

        If result Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub

    Private Sub FrmCirRDCheckout_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Focus goes to the barcode box so scanning can start at once.
        txtBarcode.Select()
    End Sub
End Class
