' Manages the selfcirflag column of the lib_pttype and lib_itemclass tables through two pairs of
' grids, one pair per table. Rows with flag "0" appear in the left grid and rows with flag "1" in
' the selected grid. Each button writes new flag values to the database and then reloads that
' table's grids, so the grids always show the stored state rather than being edited in place.
' Single moves go through UpdatePttypeSelfcirflag or UpdateItemclassselfcirflag, while "all" moves
' run one update per grid row inside a single Oracle transaction. Every failure is reported in a
' message box whose code has the form "01.116.<step>.<stage>".
Imports Oracle.ManagedDataAccess.Client
Imports BelsaVik

Public Class UcCirSelfcir
    ''' <summary>
    ''' Shared by every method and overwritten at the start of each query or update before it is
    ''' used, so it only ever holds the statement most recently built.
    ''' </summary>
    Dim strSQL As String = ""
    Private Const FormID As Integer = 116
    Dim DbExecute As BelsaVik.Database.DbExecute
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
    End Sub

    ''' <summary>
    ''' Fills both pairs of grids. Each loader touches only its own table and grids, so the order of
    ''' the two calls does not matter.
    ''' </summary>
    Private Sub UcCirBorOtherLocation_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Load_PTtype()
        Load_ItemClass()
    End Sub

    ''' <summary>
    ''' Clears both grids and reloads active rows, with pttypestatus = 1 and id 0 excluded. Rows
    ''' with flag "0" go to dgvPttype and rows with flag "1" go to dgvSelectedPttype. A row with any
    ''' other flag value, including null, appears in neither grid.
    ''' </summary>
    Private Sub Load_PTtype()
        dgvSelectedPttype.Rows.Clear()
        dgvPttype.Rows.Clear()
        Dim i As Integer = 5
        Try
            Dim dt As New DataTable
            strSQL = " select pttypeid , selfcirflag ,  "
            ' Picks the English name column when SysCulture is "en" and the Thai column otherwise.
            ' Both are aliased to pttypename, so the ORDER BY and the loop below work the same for
            ' either culture.
            If LocalSettings.Default.SysCulture.ToString = "en" Then
                strSQL += " pttypenameeng as pttypename"
            Else
                strSQL += " pttypenamethai as pttypename"
            End If
            strSQL += " from lib_pttype "
            strSQL += " where pttypestatus = 1"
            strSQL += " and pttypeid <> 0 order by pttypename asc"

            Dim DbExecute As New Database.DbExecute
            dt = DbExecute.GetRows(strSQL)
            ' DbExecute reports failure through GetError instead of throwing. Exit Sub leaves the
            ' whole method, so the count label below is not refreshed on this path.
            If DbExecute.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, i, "1") & DbExecute.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            With dt
                For j = 0 To dt.Rows.Count - 1
                    ' The flag is compared as text after ToString, so this works whether the
                    ' column holds a number or a character.
                    If .Rows(j)("selfcirflag").ToString = "0" Then
                        ' The array order, name first and id second, must match the grid's column
                        ' order.
                        dgvPttype.Rows.Add(New Object() {.Rows(j)("pttypename").ToString, .Rows(j)("pttypeid").ToString})
                    ElseIf .Rows(j)("selfcirflag").ToString = "1" Then
                        ' DataRow column lookup by name ignores case, so "Pttypeid" reads the same
                        ' column as "pttypeid".
                        dgvSelectedPttype.Rows.Add(New Object() {.Rows(j)("pttypename").ToString, .Rows(j)("Pttypeid").ToString})
                    End If
                Next
            End With
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, i, "2") & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
        ' Counts the selected grid after loading. The "#,##0" format shows 1234 as "1,234". This
        ' line also runs after a caught exception, counting whatever rows were added before the
        ' failure.
        lblpttype.Text = String.Format("ประเภทสมาชิกที่ให้บริการ Self-circulation ทั้งหมด {0} รายการ", dgvSelectedPttype.Rows.Count.ToString("#,##0"))
    End Sub

    ''' <summary>
    ''' Sets one row's flag with a parameterized update. Both values are bound as Varchar2 of size
    ''' 100, and the id arrives as the grid cell's text. The method returns True only when GetError
    ''' is empty and nothing throws, and callers reload the grids only on True.
    ''' </summary>
    Public Function UpdatePttypeSelfcirflag(ByVal flag As String, ByVal pttypeid As String) As Boolean
        Try
            strSQL = "update lib_pttype set selfcirflag = :selfcirflag where pttypeid = :pttypeid"
            Dim DbExecute As New Database.DbExecute
            DbExecute.Execute(strSQL, New Database.SQLParam(":selfcirflag", flag, OracleDbType.Varchar2, 100), _
                              New Database.SQLParam(":pttypeid", pttypeid, OracleDbType.Varchar2, 100))
            If DbExecute.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 4, "1") & DbExecute.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If
            Return True
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 4, "2") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Moves the current row of dgvPttype to the selected side by setting its flag to "1". The id
    ''' comes from the Colallpttypeid cell. After the reload, the row reappears in
    ''' dgvSelectedPttype, sorted by name.
    ''' </summary>
    Private Sub btnIn_Click(sender As System.Object, e As System.EventArgs) Handles btnIn.Click
        ' CurrentRow is Nothing when the grid is empty or has no current cell, so the click does
        ' nothing in that case.
        If IsNothing(dgvPttype.CurrentRow) Then Return
        If dgvPttype.CurrentRow.Index = -1 Then Exit Sub
        If dgvPttype.CurrentRow.Index = -1 Then Exit Sub
        Dim i As Integer = 6
        Try
            If UpdatePttypeSelfcirflag("1", dgvPttype.Rows(dgvPttype.CurrentRow.Index).Cells("Colallpttypeid").Value.ToString) Then
                Load_PTtype()
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, i, "1") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Sets flag "1" for every row in dgvPttype. A current row is still required, so an empty grid
    ''' exits before any connection is opened.
    ''' </summary>
    Private Sub btnInAll_Click(sender As System.Object, e As System.EventArgs) Handles btnInAll.Click
        If IsNothing(dgvPttype.CurrentRow) Then Return
        If dgvPttype.CurrentRow.Index = -1 Then Exit Sub
        If dgvPttype.CurrentRow.Index = -1 Then Exit Sub
        Dim i As Integer = 7
        Dim db As New BelsaVik.Database.DbExecute
        With db
            If .OpenConn = True Then
                ' Binding the command to the transaction makes every update in the loop commit or
                ' roll back as one unit.
                Dim com As OracleCommand = db.Conn.CreateCommand()
                Dim t_as As OracleTransaction = db.Conn.BeginTransaction()
                com.Transaction = t_as
                Try
                    ' The SQL stays the same for every row. Only the parameters are rebuilt, and
                    ' Clear stops Add from piling up duplicates from earlier rows. ODP.NET binds
                    ' by position by default, so the Add order must match the placeholder order:
                    ' flag first, then id.
                    strSQL = "update lib_pttype set selfcirflag = :selfcirflag where pttypeid = :pttypeid"
                    For Each dr As DataGridViewRow In dgvPttype.Rows
                        com.Parameters.Clear()
                        com.Parameters.Add(":selfcirflag", "1")
                        com.Parameters.Add(":pttypeid", dr.Cells("Colallpttypeid").Value.ToString)
                        com.CommandText = strSQL
                        com.ExecuteNonQuery()
                    Next
                    ' Commit is reached only when every row's update has succeeded. Any exception
                    ' rolls back all of them, so either the whole grid moves or none of it does.
                    t_as.Commit()
                Catch ex As Exception
                    t_as.Rollback()
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, i, "1") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Finally
                    ' Closes the connection whether the work was committed or rolled back.
                    .CloseConn()
                End Try
            Else
                ' OpenConn returned False. Stage "2" marks a connection failure, and GetError
                ' supplies the reason.
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, i, "2") & vbNewLine & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        End With
        ' Reloads even after a rollback or a connection failure, so the grids match the database
        ' again.
        Load_PTtype()
    End Sub

    ''' <summary>
    ''' Reverse of btnIn_Click. It sets flag "0" for the current row of dgvSelectedPttype, reading
    ''' the id from the Colpttypeid cell, and reloads only on success.
    ''' </summary>
    Private Sub btnOut_Click(sender As System.Object, e As System.EventArgs) Handles btnOut.Click
        If IsNothing(dgvSelectedPttype.CurrentRow) Then Exit Sub
        If dgvSelectedPttype.CurrentRow.Index = -1 Then Exit Sub
        If dgvSelectedPttype.CurrentRow.Index = -1 Then Exit Sub
        Dim i As Integer = 8
        Try
            If UpdatePttypeSelfcirflag("0", dgvSelectedPttype.Rows(dgvSelectedPttype.CurrentRow.Index).Cells("Colpttypeid").Value.ToString) Then
                Load_PTtype()
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, i, "1") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Reverse of btnInAll_Click. Every row in dgvSelectedPttype gets flag "0" in one transaction,
    ''' and it is all or nothing.
    ''' </summary>
    Private Sub btnOutAll_Click(sender As System.Object, e As System.EventArgs) Handles btnOutAll.Click
        If IsNothing(dgvSelectedPttype.CurrentRow) Then Exit Sub
        If dgvSelectedPttype.CurrentRow.Index = -1 Then Exit Sub
        If dgvSelectedPttype.CurrentRow.Index = -1 Then Exit Sub
        Dim i As Integer = 9
        Dim db As New BelsaVik.Database.DbExecute
        With db
            If .OpenConn = True Then
                Dim com As OracleCommand = db.Conn.CreateCommand()
                Dim t_as As OracleTransaction = db.Conn.BeginTransaction()
                com.Transaction = t_as
                Try
                    strSQL = "update lib_pttype set selfcirflag = :selfcirflag where pttypeid = :pttypeid"
                    For Each dr As DataGridViewRow In dgvSelectedPttype.Rows
                        com.Parameters.Clear()
                        com.Parameters.Add(":selfcirflag", "0")
                        com.Parameters.Add(":pttypeid", dr.Cells("Colpttypeid").Value.ToString)
                        com.CommandText = strSQL
                        com.ExecuteNonQuery()
                    Next
                    t_as.Commit()
                Catch ex As Exception
                    t_as.Rollback()
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, i, "1") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Finally
                    .CloseConn()
                End Try
            Else
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, i, "2") & vbNewLine & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        End With
        Load_PTtype()
    End Sub

    ''' <summary>
    ''' Same split as Load_PTtype, applied to lib_itemclass. There is no status filter and no
    ''' culture switch: every row except id 0 is read, sorted by itemclassname, and placed by its
    ''' "0" or "1" flag.
    ''' </summary>
    Private Sub Load_ItemClass()
        Dim i As Integer = 11
        dgvSelectedItemclass.Rows.Clear()
        dgvItemclass.Rows.Clear()
        Try
            Dim dt As New DataTable
            strSQL = "select itemclassid, itemclassname, selfcirflag"
            strSQL += " from lib_itemclass where itemclassid <> 0"
            strSQL += " order by itemclassname"
            Dim DbExecute As New Database.DbExecute
            dt = DbExecute.GetRows(strSQL)
            If DbExecute.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, i, "1") & DbExecute.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            With dt
                For j = 0 To dt.Rows.Count - 1
                    If .Rows(j)("selfcirflag").ToString = "0" Then
                        dgvItemclass.Rows.Add(New Object() {.Rows(j)("itemclassname").ToString, .Rows(j)("itemclassid").ToString})
                    ElseIf .Rows(j)("selfcirflag").ToString = "1" Then
                        dgvSelectedItemclass.Rows.Add(New Object() {.Rows(j)("itemclassname").ToString, .Rows(j)("itemclassid").ToString})
                    End If
                Next
            End With
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, i, "2") & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
        ' Counts the selected item class grid, formatted like the patron-type label, so 1234
        ' becomes "1,234".
        lblItemclass.Text = String.Format("ประเภททรัพยากรที่ให้บริการ Self-circulation ทั้งหมด {0} รายการ", dgvSelectedItemclass.Rows.Count.ToString("#,##0"))
    End Sub

    ''' <summary>
    ''' Item class counterpart of UpdatePttypeSelfcirflag, with fixed step 3 in its error codes. It
    ''' returns True only when the update raised neither a GetError nor an exception.
    ''' </summary>
    Public Function UpdateItemclassselfcirflag(ByVal flag As String, ByVal itemclassid As String) As Boolean
        Try
            strSQL = "update lib_itemclass set selfcirflag = :selfcirflag where itemclassid = :itemclassid"
            Dim DbExecute As New Database.DbExecute
            DbExecute.Execute(strSQL, New Database.SQLParam(":selfcirflag", flag, OracleDbType.Varchar2, 100), _
                                      New Database.SQLParam(":itemclassid", itemclassid, OracleDbType.Varchar2, 100))
            If DbExecute.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 3, "1") & DbExecute.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If
            Return True
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 3, "2") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Moves the current dgvItemclass row to the selected side using the Colallitemclassid cell,
    ''' then rebuilds both item class grids on success.
    ''' </summary>
    Private Sub btnIIn_Click(sender As System.Object, e As System.EventArgs) Handles btnIIn.Click
        If IsNothing(dgvItemclass.CurrentRow) Then Return
        If dgvItemclass.CurrentRow.Index = -1 Then Exit Sub
        If dgvItemclass.CurrentRow.Index = -1 Then Exit Sub
        Dim i As Integer = 12
        Try
            If UpdateItemclassselfcirflag("1", dgvItemclass.Rows(dgvItemclass.CurrentRow.Index).Cells("Colallitemclassid").Value.ToString) Then
                Load_ItemClass()
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, i, "1") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Sets flag "1" for every row in dgvItemclass in one transaction. The parameter order, flag
    ''' then id, must match the placeholders in the SQL.
    ''' </summary>
    Private Sub btnIInAll_Click(sender As System.Object, e As System.EventArgs) Handles btnIInAll.Click
        If IsNothing(dgvItemclass.CurrentRow) Then Return
        If dgvItemclass.CurrentRow.Index = -1 Then Exit Sub
        If dgvItemclass.CurrentRow.Index = -1 Then Exit Sub
        Dim i As Integer = 13
        Dim db As New BelsaVik.Database.DbExecute
        With db
            If .OpenConn = True Then
                Dim com As OracleCommand = db.Conn.CreateCommand()
                Dim t_as As OracleTransaction = db.Conn.BeginTransaction()
                com.Transaction = t_as
                Try
                    strSQL = "update lib_itemclass set selfcirflag = :selfcirflag where itemclassid = :itemclassid"
                    For Each dr As DataGridViewRow In dgvItemclass.Rows
                        com.Parameters.Clear()
                        com.Parameters.Add(":selfcirflag", "1")
                        com.Parameters.Add(":itemclassid", dr.Cells("Colallitemclassid").Value.ToString)
                        com.CommandText = strSQL
                        com.ExecuteNonQuery()
                    Next
                    ' Commits only after every row has been updated. An exception rolls back the
                    ' whole batch.
                    t_as.Commit()
                Catch ex As Exception
                    t_as.Rollback()
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, i, "1") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Finally
                    .CloseConn()
                End Try
            Else
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, i, "2") & vbNewLine & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        End With
        ' Reloads from the database whatever the outcome, so the grids never keep an unsaved
        ' state.
        Load_ItemClass()
    End Sub

    ''' <summary>
    ''' Sets flag "0" for the current dgvSelectedItemclass row, read from the Colitemclassid cell,
    ''' and reloads only when the update returns True.
    ''' </summary>
    Private Sub btnIOut_Click(sender As System.Object, e As System.EventArgs) Handles btnIOut.Click
        If IsNothing(dgvSelectedItemclass.CurrentRow) Then Exit Sub
        If dgvSelectedItemclass.CurrentRow.Index = -1 Then Exit Sub
        If dgvSelectedItemclass.CurrentRow.Index = -1 Then Exit Sub
        Dim i As Integer = 14
        Try
            If UpdateItemclassselfcirflag("0", dgvSelectedItemclass.Rows(dgvSelectedItemclass.CurrentRow.Index).Cells("Colitemclassid").Value.ToString) Then
                Load_ItemClass()
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, i, "1") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Sets flag "0" for every row in dgvSelectedItemclass inside one transaction. A failed row
    ''' rolls back all of them, and stage "2" reports a connection that could not be opened.
    ''' </summary>
    Private Sub btnIOutAll_Click(sender As System.Object, e As System.EventArgs) Handles btnIOutAll.Click
        If IsNothing(dgvSelectedItemclass.CurrentRow) Then Exit Sub
        If dgvSelectedItemclass.CurrentRow.Index = -1 Then Exit Sub
        If dgvSelectedItemclass.CurrentRow.Index = -1 Then Exit Sub
        Dim i As Integer = 15
        Dim db As New BelsaVik.Database.DbExecute
        With db
            If .OpenConn = True Then
                Dim com As OracleCommand = db.Conn.CreateCommand()
                Dim t_as As OracleTransaction = db.Conn.BeginTransaction()
                com.Transaction = t_as
                Try
                    strSQL = "update lib_itemclass set selfcirflag = :selfcirflag where itemclassid = :itemclassid"
                    For Each dr As DataGridViewRow In dgvSelectedItemclass.Rows
                        com.Parameters.Clear()
                        com.Parameters.Add(":selfcirflag", "0")
                        com.Parameters.Add(":itemclassid", dr.Cells("Colitemclassid").Value.ToString)
                        com.CommandText = strSQL
                        com.ExecuteNonQuery()
                    Next
                    t_as.Commit()
                Catch ex As Exception
                    t_as.Rollback()
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, i, "1") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Finally
                    .CloseConn()
                End Try
            Else
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, i, "2") & vbNewLine & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        End With
        ' Rebuilds the item class grids after commit, rollback or connection failure alike.
        Load_ItemClass()
    End Sub

End Class
