' Shows a dialog listing what a budget unit borrowed in the previous budget year. The constructor
' takes a borrower upid and a budget id, finds the unit behind that upid, then finds the same
' unit's upid in budget id minus one. It loads that upid's borrowing rows into dgvBorrow and keeps
' a running total in sumBorrow. The strSQL field is reused by each query in turn. Each method
' catches its own errors and shows a warning coded from FormID and a per-method number.
Imports System.Data
Imports BelsaVik

Public Class DlgPayBorrowDetail
    Inherits _inheritForm
    Const FormID = 140
    ''' <summary>
    ''' Supplies budget names for the borrower and lender cells and, in Load_BorrowDetail, the
    ''' borrowing rows.
    ''' </summary>
    Dim objPolicy As New AcqPolicy
    ''' <summary>
    ''' Running total of borrowed amounts. It is added to by each loaded row and never reset within
    ''' this class.
    ''' </summary>
    Dim sumBorrow As Double = 0
    Private _unitid As String = ""
    Private oldbudgetid As Integer
    Dim strSQL As String = ""
    ''' <summary>
    ''' The whole lookup and grid fill happen during construction, after InitializeComponent has
    ''' created dgvBorrow.
    ''' </summary>
    Public Sub New(ByVal BORROWER As String, ByVal Budgetid As Integer)
        InitializeComponent()
        QueryUpid(BORROWER, Budgetid)
    End Sub


    ''' <summary>
    ''' Finds the same budget unit in the previous year and lists what it borrowed there. The unit
    ''' is looked up by this year's upid, and its previous-year upid is then taken as the borrower.
    ''' </summary>
    Private Sub QueryUpid(ByVal newUpid As String, ByVal budgetid As Integer)
        Try
            Dim oExecute As New Database.DbExecute
            Dim unitAll As String = ""
            Dim bibAll As String = "'"

            strSQL = "select unitid from lib_acqunitpolicy where upid= :upid and budgetid= :budgetid"
            ' The first query runs in the year given. The second uses budgetid - 1, so a budget id
            ' of 5 matches the unit in budget 4.
            Dim objParam1() As Database.SQLParam = {New Database.SQLParam(":upid", newUpid, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100), _
                                                    New Database.SQLParam(":budgetid", budgetid, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100)}
            unitAll = oExecute.GetResult(strSQL, objParam1)


            strSQL = "select upid from lib_acqunitpolicy where unitid= :unitid and budgetid= :budgetid"
            Dim objParam() As Database.SQLParam = {New Database.SQLParam(":unitid", unitAll, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100), _
                                                   New Database.SQLParam(":budgetid", budgetid - 1, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100)}
            bibAll = oExecute.GetResult(strSQL, objParam)

            ' The previous-year upid found above becomes the borrower for the grid query.
            QueryBorrowing(bibAll)
        Catch ex As Exception
            ' An error in either lookup stops the chain here, so no rows are loaded.
            Windows.Forms.MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 1, 1) + vbCrLf + ex.Message, "", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Sub QueryBorrowing(ByVal BORROWER As String)
        Try
            Dim oExecute As New Database.DbExecute
            Dim dt As New DataTable
            strSQL = "select * from lib_acqborrowing where borrower= :borrower"
            Dim objParam() As Database.SQLParam = {New Database.SQLParam(":borrower", BORROWER, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100)}
            dt = oExecute.GetRows(strSQL, objParam)
            ' No matching rows leaves the grid empty and sumBorrow unchanged.
            If dt.Rows.Count = 0 Or dt Is Nothing Then
                Exit Sub
            Else
                ' The status column exists only in this in-memory table, so each row can carry its
                ' label into the grid.
                dt.Columns.Add("status", GetType(System.String))
                For i As Integer = 0 To dt.Rows.Count - 1
                    ' A payflag of "0" means not yet returned and "1" means returned. Any other
                    ' value leaves the status blank.
                    If dt.Rows(i).Item("payflag").ToString = "0" Then
                        dt.Rows(i).Item("status") = getMessage("ยังไม่คืน")
                    End If
                    If dt.Rows(i).Item("payflag").ToString = "1" Then
                        dt.Rows(i).Item("status") = getMessage("คืนแล้ว")
                    End If
                    ' Values follow the grid's column order: row number, borrower, lender,
                    ' borrowed, repaid, status. Amounts show as "#,##0.00", so 1234.5 becomes
                    ' "1,234.50".
                    dgvBorrow.Rows.Add((i + 1).ToString, objPolicy.GetBudgetName(dt.Rows(i).Item("borrower").ToString), objPolicy.GetBudgetName(dt.Rows(i).Item("lender").ToString), CType(dt.Rows(i).Item("boramount").ToString, Double).ToString("#,##0.00"), CType(dt.Rows(i).Item("payamount").ToString, Double).ToString("#,##0.00"), dt.Rows(i).Item("status").ToString)
                    ' The amount text is converted to Double when it is added. Rows of 1000 and
                    ' 250.5 raise sumBorrow by 1250.5.
                    sumBorrow += dt.Rows(i).Item("boramount").ToString
                Next
            End If
        Catch ex As Exception
            ' An error on any row stops the loop, so the rows already added stay in the grid.
            Windows.Forms.MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 2, 1) + vbCrLf + ex.Message, "", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Sub Load_BorrowDetail()
        Try
            Dim dt As New DataTable
            ' The rows are keyed by the oldbudgetid and _unitid fields rather than by the
            ' constructor's arguments. The amount column here is bramount, not boramount.
            dt = objPolicy.BorrowingDetail(oldbudgetid, _unitid)
            If dt.Rows.Count = 0 Or dt Is Nothing Then Exit Sub
            For i As Integer = 0 To dt.Rows.Count - 1
                ' Only four cells are filled here, so the repaid and status columns stay empty.
                dgvBorrow.Rows.Add((i + 1).ToString, objPolicy.GetBudgetName(dt.Rows(i).Item("borrower").ToString), objPolicy.GetBudgetName(dt.Rows(i).Item("lender").ToString), CType(dt.Rows(i).Item("bramount").ToString, Double).ToString("#,##0.00"))
                sumBorrow += dt.Rows(i).Item("bramount").ToString
            Next
        Catch ex As Exception
            Windows.Forms.MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 3, 1) + vbCrLf + ex.Message, "", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' Both buttons return Retry, so the caller cannot tell which one was pressed.
        Me.DialogResult = Windows.Forms.DialogResult.Retry
        ' Closing here returns the Retry result to whichever code showed the dialog modally.
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Retry
        Me.Close()
    End Sub

End Class
