' Adds or edits one budget row in lib_acqrecbudget and records the change in LIB_ACQRECBGHISTORY,
' both inside one Oracle transaction. Save checks that code and name are filled, asks acqRecord
' for duplicates, copies the controls into Dbudget and builds a pipe-joined snapshot. FlagForm
' picks between the INSERT and UPDATE paths, and BudgetTran builds the history insert. After
' commit, ReturnData copies Dbudget into ht for the caller. Before showing the dialog, the caller
' sets FlagForm, and for an edit also BUDGETID and Databefore.
Imports BelsaVik
Imports BelsaVik.Database
Imports System.Text.RegularExpressions
Imports Oracle.ManagedDataAccess.Client

Public Class DlgManageBudget
    Private FormID As Integer = FunctionFormID._DlgManageBudget
    ''' <summary>
    ''' Working copy of the budget being saved: filled in Save and read by ReturnData.
    ''' </summary>
    Private Dbudget As ValueType.BudgetData = Nothing
    Private acqRecord As New ACQ_RECORD
    Private objClass As New AcqClass
    ''' <summary>
    ''' Filled only after a successful commit, so the caller should read it only when the dialog
    ''' returns OK.
    ''' </summary>
    Public Property ht As New Hashtable

    ''' <summary>
    ''' 1 means add; any other value takes the update path.
    ''' </summary>
    Public Property FlagForm As Integer
    ''' <summary>
    ''' For an edit this is the row to update; on add it is replaced by the id the insert returns,
    ''' and BudgetTran reads it for the history row.
    ''' </summary>
    Public Property BUDGETID As String
    ''' <summary>
    ''' Compared as a string with the new snapshot, so it must use the same seven-field pipe format
    ''' for an unchanged edit to skip the history row.
    ''' </summary>
    Public Property Databefore As String
    Private Sub BtSave_Click(sender As Object, e As EventArgs) Handles BtSave.Click
        Dim oExecute As New DbExecute
        ' If the connection cannot be opened, the click does nothing and shows no message.
        If oExecute.OpenConn() = True Then
            Dim cmd As OracleCommand = oExecute.Conn.CreateCommand
            ' The budget statement and its history insert share this transaction, so either both
            ' are saved or neither is.
            Dim tran As OracleTransaction = oExecute.Conn.BeginTransaction
            cmd.Transaction = tran

            Try

                'Validate Input'
                If tbxBCODE.TextLength = 0 Then
                    ' Exit Sub inside Try still runs Finally, which closes the connection; nothing
                    ' has been executed or committed yet.
                    tbxBCODE.Focus()
                    Exit Sub
                End If

                If tbxBNAME.TextLength = 0 Then
                    tbxBNAME.Focus()
                    Exit Sub
                End If

                Dim SQL As String
                ' The normalised code is used only for the duplicate check; the row stores the raw
                ' text, e.g. "Book Fund" is checked as "bookfund".
                Dim BCode As String = Replace(tbxBCODE.Text, "  ", "")
                BCode = BCode.Replace(" ", "")
                BCode = BCode.ToLower
                Dim Bname As String = Replace(tbxBNAME.Text, "  ", "")
                Bname = Bname.Replace(" ", "''")
                Bname = Bname.ToLower
                Dim dt As New DataTable
                If FlagForm = 1 Then
                    ' Add checks the code alone; edit also passes BUDGETID to the lookup.
                    dt = acqRecord.GetDupBeforeAddBudget(BCode)
                Else
                    dt = acqRecord.GetDupBeforeAddBudget(BCode, BUDGETID)
                End If
                ' Any returned row stops the save and leaves the dialog open.
                If dt.Rows.Count <> 0 Then
                    MessageBox.Show("The same BudgetName Or BudgetCode in the system.")

                    Exit Sub

                End If
                SQL = ""
                With Dbudget
                    .BUDGETCODE = tbxBCODE.Text
                    .BUDGETNAME = tbxBNAME.Text
                    ' Dates are stored as yyyyMMdd text and times as HHmmss text.
                    .OPENDATE = dtpDOpen.Value.ToString("yyyyMMdd")
                    .OPENTIME = dtpTOpen.Value.ToString("HHmmss")
                    .CLOSEDATE = dtpDClose.Value.ToString("yyyyMMdd")
                    .CLOSETIME = dtpTClose.Value.ToString("HHmmss")
                    ' Checked means closed, stored as status 0; unchecked is 1 (Active).
                    If cbClose.Checked Then
                        .STATUS = 0
                        .STATUSNAME = "Close"
                    Else
                        .STATUS = 1
                        .STATUSNAME = "Active"
                    End If
                End With
                ' The snapshot holds seven fields in a fixed order, with status as its number. It
                ' is stored as dataafter and compared with Databefore.
                Dim DB As String = String.Format("{0}|{1}|{2}|{3}|{4}|{5}|{6}",
                                                 Dbudget.BUDGETCODE,
                                                 Dbudget.BUDGETNAME,
                                                 Dbudget.OPENDATE,
                                                 Dbudget.OPENTIME,
                                                 Dbudget.CLOSEDATE,
                                                 Dbudget.CLOSETIME,
                                                 Dbudget.STATUS
                                                )
                If FlagForm = 1 Then  'Add Record
                    ' Text fields pass through SqlText. The RETURNING clause sends the generated
                    ' budgetid back through the :newid output parameter.
                    SQL = String.Format("INSERT INTO lib_acqrecbudget (
                                budgetcode,
                                budgetname,
                                opendate,
                                opentime,
                                closedate,
                                closetime,
                                status
                            ) VALUES (
                                '{0}',
                                '{1}',
                                '{2}',
                                '{3}',
                                '{4}',
                                '{5}',
                                '{6}'
                            ) RETURNING budgetid INTO :newid",
                                SqlText(Dbudget.BUDGETCODE),
                                SqlText(Dbudget.BUDGETNAME),
                                Dbudget.OPENDATE,
                                Dbudget.OPENTIME,
                                Dbudget.CLOSEDATE,
                                Dbudget.CLOSETIME,
                                Dbudget.STATUS
                                )

                    cmd.CommandText = SQL
                    Dim pNewId As New OracleParameter("newid", OracleDbType.Decimal, ParameterDirection.Output)
                    cmd.Parameters.Add(pNewId)
                    cmd.ExecuteNonQuery()
                    ' Cleared so the later history insert, which has no bind variables, does not
                    ' carry the newid parameter.
                    cmd.Parameters.Clear()

                    ' The new id is the one the insert returned, and BUDGETID must be set before
                    ' BudgetTran runs because the history insert takes BUDGETID from this property.
                    BUDGETID = pNewId.Value.ToString
                    Dbudget.BUDGETID = CInt(BUDGETID)
                    ' Flag 1 marks an add, so there is no before snapshot.
                    SQL = BudgetTran(1, "", DB)
                    cmd.CommandText = SQL
                    cmd.ExecuteNonQuery()
                Else
                    SQL = String.Format("UPDATE lib_acqrecbudget
                                    SET
                                        budgetcode = '{0}',
                                        budgetname = '{1}',
                                        opendate = '{2}',
                                        opentime = '{3}',
                                        closedate = '{4}',
                                        closetime = '{5}',
                                        status = '{6}'
                                    WHERE
                                        budgetid = {7}",
                        SqlText(Dbudget.BUDGETCODE),
                        SqlText(Dbudget.BUDGETNAME),
                        Dbudget.OPENDATE,
                        Dbudget.OPENTIME,
                        Dbudget.CLOSEDATE,
                        Dbudget.CLOSETIME,
                        Dbudget.STATUS,
                        BUDGETID
                         )

                    cmd.CommandText = SQL
                    cmd.ExecuteNonQuery()
                    ' Copies the edited id into Dbudget so that ReturnData reports it.
                    Dbudget.BUDGETID = CInt(BUDGETID)
                    ' An edit that changes nothing writes no history row.
                    If Databefore <> DB Then
                        SQL = BudgetTran(2, Databefore, DB)
                        cmd.CommandText = SQL
                        cmd.ExecuteNonQuery()
                    End If
                End If
                ' Committing before ReturnData keeps ht empty of unsaved values if the commit
                ' throws.
                tran.Commit()
                Call ReturnData()

                Me.DialogResult = Windows.Forms.DialogResult.OK

            Catch ex As Exception
                ' Undoes both statements. The message starts with a dotted code made of "06", the
                ' form id, the load-budget id and 1.
                tran.Rollback()
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", FormID, FunctionFormID.Fu_LoadBudget, 1) & vbCrLf & ex.Message, _
                    "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Finally
                ' Runs on every path, including the early exits for validation and duplicates.
                oExecute.CloseConn()
            End Try
        End If
    End Sub
    Private Sub ReturnData()
        ' Clearing first is needed because Hashtable.Add throws on a key that already exists.
        ht.Clear()
        With Dbudget
            ht.Add("BUDGETID", .BUDGETID)
            ht.Add("BUDGETCODE", .BUDGETCODE)
            ht.Add("BUDGETNAME", .BUDGETNAME)
            ht.Add("OPENDATE", .OPENDATE)
            ht.Add("OPENTIME", .OPENTIME)
            ht.Add("CLOSEDATE", .CLOSEDATE)
            ht.Add("CLOSETIME", .CLOSETIME)
            ht.Add("STATUS", .STATUS)
            ht.Add("STATUSNAME", .STATUSNAME)
        End With
    End Sub

    Private Sub BtCancel_Click(sender As Object, e As EventArgs) Handles BtCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub tbxBCODE_KeyUp(sender As Object, e As KeyEventArgs) Handles tbxBCODE.KeyUp
        ' Allows only letters, digits and underscore; an empty box also matches.
        Dim m As Match = Regex.Match(tbxBCODE.Text, "^[a-zA-Z0-9_]*$",
                            RegexOptions.IgnoreCase)
        If Not m.Success Then
            ' Removes just the last character, then moves the caret to the end.
            tbxBCODE.Text = Mid(tbxBCODE.Text, 1, tbxBCODE.TextLength - 1)
            tbxBCODE.SelectionStart = tbxBCODE.TextLength
            MessageBox.Show("Please enter a-z,A-Z,0-9")
            Exit Sub
        End If
    End Sub
    'History Flag =1-Add Record , 2-Update Record'
    Private Function BudgetTran(ByVal bghistoryflag As Integer, ByVal Databefore As String, ByVal dataafter As String) As String
        ' Date and time come from the server, not the client clock, and the officer is the
        ' signed-in user.
        Dim bghisdate As String = Dates.DateTime.GetServerDateTime("yyyyMMdd", True).ToString
        Dim bghistime As String = objClass.GetServerTime

        Dim bghisofficer As String = Member.Users.UserID

        ' Every value, including the numeric flag and BUDGETID, is written as a quoted literal.
        Dim SQL As String = String.Format("INSERT INTO LIB_ACQRECBGHISTORY (
                            bghisdate,
                            bghistime,
                            bghistoryflag,
                            databefore,
                            dataafter,
                            budgetid,
                            officerid
                        ) VALUES (
                            '{0}',
                            '{1}',
                            '{2}',
                            '{3}',
                            '{4}',
                            '{5}',
                            '{6}'
                        )",
                            bghisdate,
                            bghistime,
                            bghistoryflag,
                            SqlText(Databefore),
                            SqlText(dataafter),
                            BUDGETID,
                            SqlText(bghisofficer)
                            )
        Return SQL
    End Function

    Private Function SqlText(ByVal value As String) As String
        ' Doubles each single quote so that text can sit inside a SQL literal, e.g. it's becomes
        ' it''s.
        Return Replace(value, "'", "''")
    End Function
End Class
