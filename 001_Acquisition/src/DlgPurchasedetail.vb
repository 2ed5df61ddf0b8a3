' Shows a purchase summary by budget unit for a set of acquisition records and passes the
' confirmed records on to a DlgSlashDetail dialog. On load, the budget units and purchase records
' are fetched for ACQRECIDs, and then Display fills the grid from both tables, so the two fetches
' must come first. For each unit, Display adds the records' negative total to the unit's last
' transaction amounts and marks units whose actual balance falls below zero. Those units are
' gathered into the unitskip string, which the Ok, Preview and per-unit preview actions pass to
' DlgSlashDetail. When the form closes, LockUnit is called with "0" for every unit it loaded.
Imports BelsaVik
Public Class DlgPurchaseDetail
    Inherits _inheritForm
    Dim acqRecord As New ACQ_RECORD
    Dim _Datasql As ValueType.DataACQ
    Private Property ACQRECIDs As String
    Private Property DupReport As New DataTable
    Private BudgetUnit As New DataTable
    Private dtRecord As New DataTable
    Private dtTypeinfo As New DataTable
    ''' <summary>
    ''' Keys are ACQRECTYPEID; values are SLASHBUDGETFLAG and PRECATFLAG joined by a pipe, for
    ''' example "1|0".
    ''' </summary>
    Private htTypeinfo As New Hashtable()
    Dim listbudgetunitSkip As New ArrayList
    Dim ImgState As Bitmap
    Dim ImgUnitDetail As New Bitmap(My.Resources.View16)
    ''' <summary>
    ''' Starts as a single pipe, and Display appends each skipped unit followed by a pipe, so units
    ''' 12 and 40 give "|12|40|".
    ''' </summary>
    Dim unitskip As String = "|"
    ''' <summary>
    ''' Filled only after the slash dialog opened from btOk returns OK.
    ''' </summary>
    Public Property Rejectlist As New ArrayList
    Public Sub New(ByVal ACQRECIDs As String, ByVal DupReport As DataTable)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        _ACQRECIDs = ACQRECIDs
        _DupReport = DupReport
    End Sub

    Private Sub DlgPurchaseDetail_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        GetBudgetUnit()
        GetdtRecord()
        LbText()
        Display()

    End Sub
    Private Function GetBudgetUnit() As Boolean
        Try
            BudgetUnit = acqRecord.GetUnitPurchase(ACQRECIDs)
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    Private Function GetdtRecord() As Boolean
        Try
            dtRecord = acqRecord.GetRecordPurchase(ACQRECIDs)
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    Private Function GetdtTypeinfo() As Boolean
        Try
            dtTypeinfo = acqRecord.GetTypePolicy()
            For Each row As DataRow In dtTypeinfo.Rows
                ' Add throws on a duplicate ACQRECTYPEID, which the catch turns into a False
                ' result.
                htTypeinfo.Add(row("ACQRECTYPEID").ToString(), String.Format("{0}|{1}", row("SLASHBUDGETFLAG").ToString(), row("PRECATFLAG").ToString()))
            Next
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    Private Sub LbText()
        lbAcqRecord.Text = String.Format("Acqrecord {0} Records", dtRecord.Rows.Count)
        lbUnitPur.Text = String.Format("Budget Unit {0} Units", BudgetUnit.Rows.Count)
    End Sub

    Private Sub Display()

        Dim tatalamount As Decimal = 0
        Dim availableamount As Decimal = 0
        Dim actualbalance As Decimal = 0
        Dim reservebalance As Decimal = 0
        Try
            Dim Budget As String = ""
            For Each Row As DataRow In BudgetUnit.Rows
                Budget = Row("UNITID").ToString()

                'TolalAmount Exceed Budget?
                tatalamount = TolalAmount(Budget)
                Dim dtUnitLast As DataTable = acqRecord.GetTransecLast(Budget)
                ' The unit total is negative, so adding it deducts the purchase: a last available
                ' amount of 1,000 with a total of -300 shows 700.
                availableamount = acqRecord.CStoDec(dtUnitLast(0)("availableamount").ToString()) + TolalAmount(Budget)
                actualbalance = acqRecord.CStoDec(dtUnitLast(0)("actualbalance").ToString()) + TolalAmount(Budget)
                ' A negative balance means this purchase would overdraw the unit, so the unit goes
                ' into listbudgetunitSkip and its row is shaded dark gray.
                If actualbalance >= 0 Then
                    ImgState = New Bitmap(My.Resources.Complete16)
                Else
                    listbudgetunitSkip.Add(Budget)
                    ImgState = New Bitmap(My.Resources.Incomplete16)
                End If

                ' The cells are added by position, so this order must match the grid's column
                ' order, with the preview icon last.
                dgvTotalPurchase.Rows.Add(ImgState, Budget, Row("BUDGETNAME").ToString(), Row("unitname").ToString(), Format(tatalamount, "#,##0.00"), Format(availableamount, "#,##0.00"), Format(actualbalance, "#,##0.00"), ImgUnitDetail)
                If actualbalance >= 0 Then
                    dgvTotalPurchase.Rows(dgvTotalPurchase.RowCount - 1).DefaultCellStyle.BackColor = Color.White
                    dgvTotalPurchase.Rows(dgvTotalPurchase.RowCount - 1).DefaultCellStyle.ForeColor = Color.Black
                Else
                    dgvTotalPurchase.Rows(dgvTotalPurchase.RowCount - 1).DefaultCellStyle.BackColor = Color.DimGray
                    dgvTotalPurchase.Rows(dgvTotalPurchase.RowCount - 1).DefaultCellStyle.ForeColor = Color.White
                End If
            Next
            'In case no select service unit 
            Dim countNotService As Integer = 0
            For Each dr As DataRow In dtRecord.Rows
                Budget = dr("UNITID").ToString()
                ' A null UNITID becomes an empty string through ToString, so this counts the
                ' records that have no unit.
                If (Budget.Length = 0) Then
                    countNotService += 1
                End If
            Next
            If (countNotService <> 0) Then
                ImgState = New Bitmap(My.Resources.Complete16)
                ' The empty ID selects the UNITID IS NULL rows, so this extra row totals only the
                ' records that have no unit; its balances are left at zero and it is never
                ' skipped.
                reservebalance = TolalAmount("")
                availableamount = 0
                actualbalance = 0
                dgvTotalPurchase.Rows.Add(ImgState, "", "รายการที่ไม่ระบุงบ", "-", Format(reservebalance, "#,##0.00"), Format(availableamount, "#,##0.00"), Format(actualbalance, "#,##0.00"), ImgUnitDetail)
            End If

            'Build Unit Skip
            For Each item As String In listbudgetunitSkip
                unitskip &= item.ToString() & "|"
            Next
        Catch ex As Exception

        End Try

    End Sub
    Private Function TolalAmount(UnitID As String) As Decimal
        Dim TotalAmount As Decimal = 0
        Try
            Dim Query As String = ""
            ' An empty ID selects records with a null unit, matching the extra row that Display
            ' adds.
            If (UnitID = "") Then
                Query = "UNITID  IS NULL"
            Else
                Query = String.Format("UNITID  = {0}", UnitID)
            End If
            Dim dv As New DataView(dtRecord, Query, "", DataViewRowState.CurrentRows)

            For Each rowView As DataRowView In dv
                ' Each NETPRICE is prefixed with a minus sign before conversion, so a price of 100
                ' and a quantity of 3 give -300.
                TotalAmount += acqRecord.CStoDec(String.Format("-{0}", rowView.Row("NETPRICE").ToString())) * acqRecord.CStoDec(rowView.Row("QUANTITY").ToString())
            Next

        Catch ex As Exception


        End Try
        ' Any exception stops the summing, and the amount accumulated so far is returned.
        Return TotalAmount
    End Function

    Private Sub btOk_Click(sender As Object, e As EventArgs) Handles btOk.Click
        If MessageBox.Show(getMessage("ยืนยันการบันทึกจัดซื้อหรือไม่"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            ' The full record set and the skip list go to the confirmed slash step together with
            ' the duplicate report.
            Dim DlgSlashDetail As New DlgSlashDetail(dtRecord, unitskip, SlashType.Slash, DupReport)
            DlgSlashDetail.NoteSlash = tbxNote.Text
            ' The form is hidden so that only the slash dialog is shown while it is open.
            Me.Hide()
            If DlgSlashDetail.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Me.Rejectlist = DlgSlashDetail.Rejectlist
                Me.DialogResult = Windows.Forms.DialogResult.OK
            End If
        End If
    End Sub

    Private Sub btCancel_Click(sender As Object, e As EventArgs) Handles btCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub btPreview_Click(sender As Object, e As EventArgs) Handles btPreview.Click
        ' Preview uses the same records and skip list but passes no duplicate report.
        Dim DlgSlashDetail As New DlgSlashDetail(dtRecord, unitskip, SlashType.Preview, Nothing)
        DlgSlashDetail.ShowDialog()
    End Sub

    Private Sub dgvTotalPurchase_CellMouseUp(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgvTotalPurchase.CellMouseUp
        Try
            If e.Button = System.Windows.Forms.MouseButtons.Left Then
                Dim index As Integer = dgvTotalPurchase.CurrentRow.Index
                ' Only a left click in the preview column opens a preview, and it uses the current
                ' row.
                If (e.ColumnIndex = dgvTotalPurchase.Rows(index).Cells(ColPreviewUnit.Name).ColumnIndex) Then
                    Dim BGUntid As String = dgvTotalPurchase.Rows(index).Cells(ColBGUnitID.Name).Value.ToString()
                    Dim Query As String = ""
                    If (BGUntid = "") Then
                        Query = "UNITID  IS NULL"
                    Else
                        Query = String.Format("UNITID  = {0}", BGUntid)
                    End If
                    Dim dv As New DataView(dtRecord, Query, "", DataViewRowState.CurrentRows)
                    ' ToTable copies only the filtered records for that unit, so the preview shows
                    ' just that unit's records.
                    Dim DlgSlashDetail As New DlgSlashDetail(dv.ToTable(), unitskip, SlashType.Preview, Nothing)
                    DlgSlashDetail.ShowDialog()
                End If

            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub DlgPurchaseDetail_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Runs on every close, whether confirmed or cancelled, and calls LockUnit with "0" for
        ' each loaded budget unit.
        For Each Row As DataRow In BudgetUnit.Rows
            Dim unitid As String = Row("UNITID").ToString()
            acqRecord.LockUnit(unitid, "0")
        Next


    End Sub
End Class
