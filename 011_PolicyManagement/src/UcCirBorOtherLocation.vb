' Lets the user choose which patron types and which item classes take part in cross-branch
' borrowing, by setting the borlibflag column of lib_pttype and lib_itemclass. Each kind has a
' pair of grids: rows whose flag is "0" go to the available grid and rows whose flag is "1" go to
' the selected grid. The move buttons write the new flag to the database and then reload that pair
' from the database. Each single-row move goes through an update function that returns success,
' and each move-all runs its updates in one transaction. Every method builds its query in the
' shared strSQL field.
Imports BelsaVik
Imports BelsaVik.Database
Imports Oracle.ManagedDataAccess.Client

Public Class UcCirBorOtherLocation

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' Both loaders run on load and do not depend on each other, so an error in one still lets the
    ''' other pair of grids fill.
    ''' </summary>
    Private Sub UcCirBorOtherLocation_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Load_DDPTtype()
        Load_DDItemClass()
    End Sub

    'pttype--------------------------------------------------------------------------------------------------------------
    Dim strSQL As String = ""
    Private Const FormID As Integer = 116
    ''' <summary>
    ''' Each method declares its own local DbExecute, which hides this field inside that method.
    ''' </summary>
    Dim DbExecute As DbExecute

    ''' <summary>
    ''' Rebuilds both patron-type grids from lib_pttype and refreshes the count label, and it is
    ''' called again after every patron-type move.
    ''' </summary>
    Private Sub Load_DDPTtype()
        ' Both grids are cleared first so that reloading after a move does not add rows twice.
        dgvSelectedPttype.Rows.Clear()
        dgvPttype.Rows.Clear()
        Try
            Dim dt As New DataTable
            strSQL = " select pttypeid , borlibflag ,  "
            ' The culture setting picks which name column is read, and both are aliased to
            ' pttypename so the ORDER BY and the row-reading code below work either way; any
            ' culture other than "en" gets the Thai column.
            If LocalSettings.Default.SysCulture.ToString = "en" Then
                strSQL &= " pttypenameeng as pttypename"
            Else
                strSQL &= " pttypenamethai as pttypename"
            End If
            strSQL &= " from lib_pttype "
            strSQL &= " where pttypestatus = 1"
            ' Only patron types with status 1 are listed, and id 0 is left out of both grids.
            strSQL &= " and pttypeid <> 0 order by pttypename asc"
            Dim DbExecute As New DbExecute
            dt = DbExecute.GetRows(strSQL)
            ' On a query error the method returns before the label update, so the label keeps its
            ' earlier text while both grids stay empty.
            If DbExecute.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, "5", "1") & DbExecute.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            With dt
                For x As Integer = 0 To .Rows.Count - 1
                    ' A flag of "0" puts the row in the available grid and "1" puts it in the
                    ' selected grid. Any other value, including NULL (which ToString turns into
                    ' ""), puts the row in neither grid.
                    If (.Rows(x).Item("borlibflag").ToString() = "0") Then
                        dgvPttype.Rows.Add(.Rows(x).Item("pttypename").ToString(), .Rows(x)("pttypeid").ToString())
                    ElseIf (.Rows(x).Item("borlibflag").ToString() = "1") Then
                        dgvSelectedPttype.Rows.Add(.Rows(x).Item("pttypename").ToString(), .Rows(x)("Pttypeid").ToString())
                    End If
                Next
            End With
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, "5", "2") & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
        ' The count comes from the selected grid after the reload and uses a thousands separator,
        ' so 1234 rows shows as "1,234". This also runs after the Catch block.
        Me.lblpttype.Text = String.Format("ประเภทสมาชิกที่ให้บริการยืมข้ามสาขาทั้งหมด {0} รายการ", dgvSelectedPttype.Rows.Count.ToString("#,##0"))
    End Sub

    ''' <summary>
    ''' Sets borlibflag for one patron type with bound parameters. It returns False after showing
    ''' its own message whether the wrapper reports an error or an exception is thrown, so callers
    ''' only need to check the result.
    ''' </summary>
    Public Function UpdateBorLibFlag(ByVal flag As String, ByVal pttypeid As String) As Boolean
        Try
            strSQL = "update lib_pttype set borlibflag = :borlibflag where pttypeid = :pttypeid"
            Dim DbExecute As New DbExecute
            DbExecute.Execute(strSQL, New SQLParam(":borlibflag", flag, OracleDbType.Varchar2, 100), _
                              New SQLParam(":pttypeid", pttypeid, OracleDbType.Varchar2, 100))
            If DbExecute.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, "4", "1") & DbExecute.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If
            Return True
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, "4", "2") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try
    End Function

    Private Sub btnIn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIn.Click
        ' With no current row (for example an empty grid) there is nothing to move, so the click
        ' is ignored.
        If (IsNothing(dgvPttype.CurrentRow)) Then
            Exit Sub
        End If
        If dgvPttype.CurrentRow.Index = -1 OrElse dgvPttype.CurrentRow.Index = -1 Then
            Exit Sub
        End If

        Const ButtonId As Integer = 6
        Try
            ' The id is read from the id column of the highlighted row, which Load_DDPTtype fills
            ' as the second value of each row. The grids are reloaded only on success, so a failed
            ' update leaves the display as it was.
            Dim result As Boolean = UpdateBorLibFlag("1", dgvPttype.Rows(dgvPttype.CurrentRow.Index).Cells("Colallpttypeid").Value.ToString())
            If result = True Then
                Load_DDPTtype()
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, ButtonId, "1") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Moves every row of the available grid, not only the highlighted one, into the selected set.
    ''' It still needs a current row, so an empty grid makes the click do nothing.
    ''' </summary>
    Private Sub btnInAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInAll.Click
        If (IsNothing(dgvPttype.CurrentRow)) Then
            Exit Sub
        End If

        If dgvPttype.CurrentRow.Index = -1 OrElse dgvPttype.CurrentRow.Index = -1 Then
            Exit Sub
        End If

        Const ButtonId As Integer = 7

        Dim DbExecute As New DbExecute
        ' The connection is opened here because the loop needs one connection and one transaction
        ' shared by all the updates.
        If DbExecute.OpenConn() Then
            Dim oraCommand = DbExecute.Conn.CreateCommand
            Dim objTran = DbExecute.Conn.BeginTransaction()
            oraCommand.Transaction = objTran
            Try
                strSQL = "update lib_pttype set borlibflag = :borlibflag where pttypeid = :pttypeid"
                ' Each row gets its own UPDATE. If any one of them throws, the Catch block rolls
                ' back the whole batch, so the move is all or nothing.
                For Each row As DataGridViewRow In dgvPttype.Rows
                    ' The parameters are cleared on every pass, otherwise each row would add two
                    ' more. They are added in the same order as the placeholders in the statement,
                    ' so keep that order if the SQL changes.
                    oraCommand.Parameters.Clear()
                    oraCommand.Parameters.Add(":borlibflag", "1")
                    oraCommand.Parameters.Add(":pttypeid", row.Cells("Colallpttypeid").Value.ToString())
                    oraCommand.CommandText = strSQL
                    oraCommand.ExecuteNonQuery()
                Next
                ' Nothing is stored until this commit, which runs only after every row has been
                ' updated.
                objTran.Commit()
            Catch ex As Exception
                objTran.Rollback()
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, ButtonId, "1") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Finally
                ' The connection is closed whether the batch was committed or rolled back.
                DbExecute.CloseConn()
            End Try
        Else
            ' When the connection cannot be opened, step "2" of the code reports the wrapper's
            ' error and no rows are changed.
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, ButtonId, "2") & vbCrLf & DbExecute.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)

        End If
        ' The reload sits outside the If, so the grids show the database state after success,
        ' after a rollback or after a failed connection.
        Load_DDPTtype()
    End Sub

    ''' <summary>
    ''' The reverse of btnIn: it writes "0" for the highlighted selected row, and after the reload
    ''' that row shows up in the available grid.
    ''' </summary>
    Private Sub btnOut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOut.Click
        If (IsNothing(dgvSelectedPttype.CurrentRow)) Then
            Exit Sub
        End If
        If dgvSelectedPttype.CurrentRow.Index = -1 OrElse dgvSelectedPttype.CurrentRow.Index = -1 Then
            Exit Sub
        End If

        Const ButtonId As Integer = 8
        Try
            Dim result As Boolean = UpdateBorLibFlag("0", dgvSelectedPttype.Rows(dgvSelectedPttype.CurrentRow.Index).Cells("Colpttypeid").Value.ToString())
            If result = True Then
                Load_DDPTtype()
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, ButtonId, "1") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Sets the flag to "0" for every row in the selected grid inside one transaction, which
    ''' empties the selected set. It has the same all-or-nothing rollback and the same final reload
    ''' as btnInAll.
    ''' </summary>
    Private Sub btnOutAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOutAll.Click
        If (IsNothing(dgvSelectedPttype.CurrentRow)) Then
            Exit Sub
        End If

        If dgvSelectedPttype.CurrentRow.Index = -1 OrElse dgvSelectedPttype.CurrentRow.Index = -1 Then
            Exit Sub
        End If

        Const ButtonId As Integer = 9

        Dim DbExecute As New DbExecute
        If DbExecute.OpenConn() Then
            Dim oraCommand = DbExecute.Conn.CreateCommand
            Dim objTran = DbExecute.Conn.BeginTransaction()
            oraCommand.Transaction = objTran
            Try
                strSQL = "update lib_pttype set borlibflag = :borlibflag where pttypeid = :pttypeid"
                For Each row As DataGridViewRow In dgvSelectedPttype.Rows
                    oraCommand.Parameters.Clear()
                    oraCommand.Parameters.Add(":borlibflag", "0")
                    oraCommand.Parameters.Add(":pttypeid", row.Cells("Colpttypeid").Value.ToString())
                    oraCommand.CommandText = strSQL
                    oraCommand.ExecuteNonQuery()
                Next
                objTran.Commit()
            Catch ex As Exception
                objTran.Rollback()
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, ButtonId, "1") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Finally
                DbExecute.CloseConn()
            End Try
        Else
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, ButtonId, "2") & vbCrLf & DbExecute.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If

        Load_DDPTtype()
    End Sub

    'itemclass -------------------------------------------------------------------------------------------------------
    Private Sub Load_DDItemClass()
        ' Same split as the patron-type loader, but its message codes use group 11 instead of 5.
        Const btnfunctionid As Integer = 11
        dgvSelectedItemclass.Rows.Clear()
        dgvItemclass.Rows.Clear()
        Try
            Dim dt As New DataTable
            strSQL = "select itemclassid, itemclassname, borlibflag"
            ' Unlike patron types, there is no status filter and no culture switch: itemclassname
            ' is read as it is, and only id 0 is left out.
            strSQL &= " from lib_itemclass where itemclassid <> 0"
            strSQL &= " order by itemclassname"

            Dim DbExecute As New DbExecute
            dt = DbExecute.GetRows(strSQL)
            If DbExecute.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, btnfunctionid, "1") & DbExecute.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            With dt
                For x As Integer = 0 To .Rows.Count - 1
                    ' Uses the same "0"/"1" rule, so rows with any other flag value appear in
                    ' neither grid.
                    If (.Rows(x).Item("borlibflag").ToString() = "0") Then
                        dgvItemclass.Rows.Add(.Rows(x).Item("itemclassname").ToString(), .Rows(x)("itemclassid").ToString())
                    ElseIf (.Rows(x).Item("borlibflag").ToString() = "1") Then
                        dgvSelectedItemclass.Rows.Add(.Rows(x).Item("itemclassname").ToString(), .Rows(x)("itemclassid").ToString())
                    End If
                Next
            End With
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, btnfunctionid, "2") & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
        ' As with patron types, an early return on a query error skips this label update.
        Me.lblItemclass.Text = String.Format("ประเภททรัพยากรที่ให้บริการยืมข้ามสาขาทั้งหมด {0} รายการ", dgvSelectedItemclass.Rows.Count.ToString("#,##0"))
    End Sub

    ''' <summary>
    ''' Item-class counterpart of UpdateBorLibFlag. It has the same False-after-message contract,
    ''' and its messages use group 3.
    ''' </summary>
    Public Function UpdateItemclassBorLibFlag(ByVal flag As String, ByVal itemclassid As String) As Boolean
        Try
            strSQL = "update lib_itemclass set borlibflag = :borlibflag where itemclassid = :itemclassid"
            Dim DbExecute As New DbExecute
            DbExecute.Execute(strSQL, New SQLParam(":borlibflag", flag, OracleDbType.Varchar2, 100), _
                              New SQLParam(":itemclassid", itemclassid, OracleDbType.Varchar2, 100))
            If DbExecute.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, "3", "1") & DbExecute.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If
            Return True
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, "3", "2") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try
    End Function

    Private Sub btnIIn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIIn.Click
        If (IsNothing(dgvItemclass.CurrentRow)) Then
            Exit Sub
        End If

        If dgvItemclass.CurrentRow.Index = -1 OrElse dgvItemclass.CurrentRow.Index = -1 Then
            Exit Sub
        End If

        Const ButtonId As Integer = 12

        Try
            ' Writes "1" for the highlighted item class and reloads only on success, so the row
            ' moves into the selected grid.
            Dim result As Boolean = UpdateItemclassBorLibFlag("1", dgvItemclass.Rows(dgvItemclass.CurrentRow.Index).Cells("Colallitemclassid").Value.ToString())
            If result = True Then
                Load_DDItemClass()
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, ButtonId, "1") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Moves every available item class into the selected set in one transaction. An empty grid
    ''' means no current row, so the click does nothing.
    ''' </summary>
    Private Sub btnIInAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIInAll.Click
        If (IsNothing(dgvItemclass.CurrentRow)) Then
            Exit Sub
        End If

        If dgvItemclass.CurrentRow.Index = -1 OrElse dgvItemclass.CurrentRow.Index = -1 Then
            Exit Sub
        End If

        Const ButtonId As Integer = 13

        Dim DbExecute As New DbExecute
        If DbExecute.OpenConn() Then
            Dim oraCommand = DbExecute.Conn.CreateCommand
            Dim objTran = DbExecute.Conn.BeginTransaction()
            oraCommand.Transaction = objTran
            Try
                strSQL = "update lib_itemclass set borlibflag = :borlibflag where itemclassid = :itemclassid"
                ' One UPDATE per grid row. The parameter order must match the placeholder order,
                ' and any exception rolls back every row already updated.
                For Each row As DataGridViewRow In dgvItemclass.Rows
                    oraCommand.Parameters.Clear()
                    oraCommand.Parameters.Add(":borlibflag", "1")
                    oraCommand.Parameters.Add(":itemclassid", row.Cells("Colallitemclassid").Value.ToString())
                    oraCommand.CommandText = strSQL
                    oraCommand.ExecuteNonQuery()
                Next
                objTran.Commit()
            Catch ex As Exception
                objTran.Rollback()
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, ButtonId, "1") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Finally
                DbExecute.CloseConn()
            End Try
        Else
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, ButtonId, "2") & vbCrLf & DbExecute.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
        Load_DDItemClass()
    End Sub

    Private Sub btnIOut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIOut.Click
        If (IsNothing(dgvSelectedItemclass.CurrentRow)) Then
            Exit Sub
        End If
        If dgvSelectedItemclass.CurrentRow.Index = -1 OrElse dgvSelectedItemclass.CurrentRow.Index = -1 Then
            Exit Sub
        End If

        Const ButtonId As Integer = 14

        Try
            ' Writes "0" for the highlighted selected item class, and after the reload it shows up
            ' in the available grid again.
            Dim result As Boolean = UpdateItemclassBorLibFlag("0", dgvSelectedItemclass.Rows(dgvSelectedItemclass.CurrentRow.Index).Cells("Colitemclassid").Value.ToString())
            If result = True Then
                Load_DDItemClass()
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, ButtonId, "1") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Clears the flag for every selected item class in one transaction, using the same commit,
    ''' rollback and close pattern as the other move-all handlers.
    ''' </summary>
    Private Sub btnIOutAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIOutAll.Click
        If (IsNothing(dgvSelectedItemclass.CurrentRow)) Then
            Exit Sub
        End If
        If dgvSelectedItemclass.CurrentRow.Index = -1 OrElse dgvSelectedItemclass.CurrentRow.Index = -1 Then
            Exit Sub
        End If

        Const ButtonId As Integer = 15

        Dim DbExecute As New DbExecute
        If DbExecute.OpenConn() Then
            Dim oraCommand = DbExecute.Conn.CreateCommand
            Dim objTran = DbExecute.Conn.BeginTransaction()
            oraCommand.Transaction = objTran
            Try
                strSQL = "update lib_itemclass set borlibflag = :borlibflag where itemclassid = :itemclassid"
                For Each row As DataGridViewRow In dgvSelectedItemclass.Rows
                    oraCommand.Parameters.Clear()
                    oraCommand.Parameters.Add(":borlibflag", "0")
                    oraCommand.Parameters.Add(":itemclassid", row.Cells("Colitemclassid").Value.ToString())
                    oraCommand.CommandText = strSQL
                    oraCommand.ExecuteNonQuery()
                Next
                objTran.Commit()
            Catch ex As Exception
                objTran.Rollback()
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, ButtonId, "1") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Finally
                DbExecute.CloseConn()
            End Try
        Else
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, ButtonId, "2") & vbCrLf & DbExecute.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
        ' Reloads in every outcome so the item-class grids match what was committed or rolled
        ' back.
        Load_DDItemClass()
    End Sub

End Class
