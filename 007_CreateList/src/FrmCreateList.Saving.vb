' Saves a list definition and a review file to an Oracle database, each save running inside one
' transaction. crlSave inserts a new list and keeps its key in _crlid. crlUpdate rewrites the list
' that _crlid names. rvfSave stores the rows of dtReview as a review file tied to that same
' _crlid. Each method opens a DbExecute connection, rejects a name already used by an active
' (status "1") record, writes the parent row, child rows and a history row through one reused
' OracleCommand, then commits, or rolls back on any exception. Multi-valued columns are packed
' into one string joined by Chr(18).
Imports System.Text
Imports BelsaVik
Imports BelsaVik.Database
Imports BelsaVik.Parameters
Imports BelsaVik.Member
Imports Oracle.ManagedDataAccess.Client
Imports System.ComponentModel

Partial Public NotInheritable Class FrmCreateList
    Inherits BelsaVik._inheritForm

    ''' <summary>
    ''' Inserts a new list with its statements and a history row, returning True only after the
    ''' transaction commits. On a duplicate name, a connection failure or any exception it shows a
    ''' message and returns False. On success the new key is left in _crlid for later saves.
    ''' </summary>
    Private Function crlSave() As Boolean
        ' The cursor is put back to Default on every exit path, each time before a message box
        ' appears, so no busy cursor stays over the dialog.
        Me.Cursor = Cursors.WaitCursor

        Dim oExec As New DbExecute
        With oExec
            ' When OpenConn returns False, control goes to the Else branch, which reports
            ' GetError; no transaction exists yet there, so nothing is rolled back.
            If .OpenConn Then
                Dim oCmd As OracleCommand = oExec.Conn.CreateCommand
                Dim oTx As OracleTransaction = oExec.Conn.BeginTransaction
                ' Every statement below runs through this single command bound to the transaction.
                ' Parameters are therefore cleared before each new statement, and all inserts
                ' commit or roll back together.
                oCmd.Transaction = oTx

                Try
                    ' Names are compared trimmed and lower-cased, and only rows with status "1"
                    ' are counted. So " Books " clashes with an active list named "books", while a
                    ' list with another status does not block the name.
                    strSQL = "select count(crlid) from lib_crl where lower(crlname)=:Name and crlstatus=:Status"
                    With oCmd
                        .CommandText = strSQL
                        .CommandType = CommandType.Text

                        .Parameters.Clear()
                        .Parameters.Add(":Name", txtCrlName.Text.Trim.ToLower)
                        .Parameters.Add(":Status", "1")

                        If CInt(.ExecuteScalar) > 0 Then
                            Me.Cursor = Cursors.Default
                            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "11", 2, 8, "3") & vbCrLf & "ชื่อ Create list ไม่สามารถซ้ำได้", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            oExec.CloseConn()
                            Return False
                        End If
                    End With

                    ' Field codes are taken from sub item index 3 of each checked item, in
                    ' list-view order. General fields are always taken; leader, 008 and 007 items
                    ' are added only for bibliographic lists. If nothing is checked, an empty
                    ' string is stored.
                    Dim lsField As New List(Of String)
                    For Each lsvItem As ListViewItem In lsvGen.CheckedItems
                        lsField.Add(lsvItem.SubItems(3).Text)
                    Next

                    If _listtypeid = CreateListType.Bibliographic Then
                        For Each lsvItem As ListViewItem In lsvLdr.CheckedItems
                            lsField.Add(lsvItem.SubItems(3).Text)
                        Next

                        For Each lsvItem As ListViewItem In lsv008.CheckedItems
                            lsField.Add(lsvItem.SubItems(3).Text)
                        Next

                        For Each lsvItem As ListViewItem In lsv007.CheckedItems
                            lsField.Add(lsvItem.SubItems(3).Text)
                        Next
                    End If

                    strSQL = "insert into lib_crl(crlname, crllistfield, crlprivacy, crldescription, typeid, officerid) "
                    strSQL &= "values(:Name, :ListField, :Privacy, :Description, :TypeID, :OfficerID) "
                    strSQL &= "returning crlid into :CrlID"
                    With oCmd
                        .CommandText = strSQL
                        .CommandType = CommandType.Text

                        .Parameters.Clear()
                        .Parameters.Add(":Name", txtCrlName.Text.Trim)
                        ' The codes are packed into one column joined by Chr(18); checked codes
                        ' "A" and "B" are stored as "A" & Chr(18) & "B".
                        .Parameters.Add(":ListField", String.Join(Chr(18), lsField.ToArray))
                        ' A checked privacy box stores 0 and an unchecked box stores 1. crlUpdate
                        ' and the review file use the same mapping.
                        .Parameters.Add(":Privacy", If(chkCrlPrivacy.Checked, 0, 1))
                        .Parameters.Add(":Description", txtCrlDesc.Text.Trim)
                        ' The enum is converted to its integer and then to text, so a member whose
                        ' value is 2 is stored as "2".
                        .Parameters.Add(":TypeID", CInt(_listtypeid).ToString)
                        .Parameters.Add(":OfficerID", Users.UserID)
                        ' Declared as ReturnValue so Oracle fills it from the RETURNING clause.
                        ' Its Value is read right after ExecuteNonQuery and kept in _crlid as a
                        ' string for every later insert.
                        .Parameters.Add(":CrlID", OracleDbType.Int32, ParameterDirection.ReturnValue)
                        .ExecuteNonQuery()

                        _crlid = .Parameters(":CrlID").Value.ToString

                        For Each dgvRow As DataGridViewRow In dgvStatement.Rows
                            ' Rows whose field cell has no Tag are skipped, so a grid row without
                            ' a chosen field produces no statement.
                            If dgvRow.Cells(ColField.Name).Tag Is Nothing Then Continue For

                            Dim FieldID As String = dgvRow.Cells(ColField.Name).Tag.ToString
                            Dim CondtID As String = dgvRow.Cells(ColCond.Name).Tag.ToString
                            ' If(Tag, FormattedValue) uses the cell's Tag when one is set and
                            ' falls back to the displayed text otherwise; either result is turned
                            ' into a string.
                            Dim Value01 As String = (If(dgvRow.Cells(ColValue1.Name).Tag, dgvRow.Cells(ColValue1.Name).FormattedValue)).ToString
                            Dim Value02 As String = (If(dgvRow.Cells(ColValue2.Name).Tag, dgvRow.Cells(ColValue2.Name).FormattedValue)).ToString

                            strSQL = "insert into lib_crlstatement(linkstatement, fieldid, condtid, value1, value2, statementgrp, crlid) "
                            strSQL &= "values(:Link, :FieldID, :CondtID, :Value1, :Value2, :GroupID, :CrlID) "
                            strSQL &= "returning statementid into :StateID "
                            .CommandText = strSQL
                            .CommandType = CommandType.Text

                            .Parameters.Clear()
                            .Parameters.Add(":Link", dgvRow.Cells(ColBoolean.Name).FormattedValue.ToString)
                            .Parameters.Add(":FieldID", FieldID)
                            .Parameters.Add(":CondtID", CondtID)
                            .Parameters.Add(":Value1", Value01)
                            ' The second value is kept only for condition ids "7" and "8". Any
                            ' other condition stores an empty string, even if the grid cell has
                            ' text.
                            .Parameters.Add(":Value2", If(CondtID = "7" OrElse CondtID = "8", Value02, ""))
                            .Parameters.Add(":GroupID", dgvRow.Cells(ColGroup.Name).FormattedValue.ToString)
                            .Parameters.Add(":CrlID", _crlid)
                            ' The new statement key comes back through this parameter. It is read
                            ' only when the row has a tag-field value.
                            .Parameters.Add(":StateID", OracleDbType.Int32, ParameterDirection.ReturnValue)
                            .ExecuteNonQuery()

                            ' A tag-field value adds one lib_crlstatementex row linked to the
                            ' statement just inserted. It must split on Chr(18) into at least
                            ' three parts: field id, condition id and value, in that order. Fewer
                            ' parts throw, which rolls back the whole save; any extra parts are
                            ' ignored.
                            If dgvRow.Cells(ColTagField.Name).Value IsNot Nothing Then
                                ' The key is read before Parameters.Clear below, which would drop
                                ' the parameter holding it.
                                Dim StateID As String = .Parameters(":StateID").Value.ToString
                                Dim sValue As String() = CStr(dgvRow.Cells(ColTagField.Name).Value).Split(Chr(18))

                                strSQL = "insert into lib_crlstatementex(statementid, fieldid, condtid, value) "
                                strSQL &= "values(:StateID, :FieldID, :CondtID, :Value)"
                                .CommandText = strSQL
                                .CommandType = CommandType.Text

                                .Parameters.Clear()
                                .Parameters.Add(":StateID", StateID)
                                .Parameters.Add(":FieldID", sValue(0))
                                .Parameters.Add(":CondtID", sValue(1))
                                .Parameters.Add(":Value", sValue(2))
                                .ExecuteNonQuery()
                            End If
                        Next
                    End With

                    ' crlSave records action id "1"; crlUpdate writes "3", and rvfSave writes "4"
                    ' to its own review-file history table.
                    strSQL = "insert into lib_crlhistory(crlid, officerid, crlactionid) "
                    strSQL &= "values(:CrlID, :OfficerID, :ActID)"
                    With oCmd
                        .CommandText = strSQL
                        .CommandType = CommandType.Text

                        .Parameters.Clear()
                        .Parameters.Add(":CrlID", _crlid)
                        .Parameters.Add(":OfficerID", Users.UserID)
                        .Parameters.Add(":ActID", "1")
                        .ExecuteNonQuery()
                    End With

                    ' Commit runs only after every insert has succeeded, so a failure anywhere
                    ' leaves no partial list behind.
                    oTx.Commit()
                    .CloseConn()

                Catch ex As Exception
                    Me.Cursor = Cursors.Default
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "11", 2, 8, "2") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    ' Rollback discards the list row, statements and history written so far in
                    ' this call.
                    oTx.Rollback()
                    .CloseConn()
                    Return False

                End Try

            Else
                Me.Cursor = Cursors.Default
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "11", 2, 8, "1") & vbCrLf & .GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False

            End If
        End With

        Me.Cursor = Cursors.Default
        Return True
    End Function

    ''' <summary>
    ''' Rewrites the list identified by _crlid, so _crlid must hold an existing key. It follows the
    ''' same steps and return rules as crlSave, except that statements are replaced rather than
    ''' added.
    ''' </summary>
    Private Function crlUpdate() As Boolean
        Me.Cursor = Cursors.WaitCursor

        Dim oExec As New DbExecute
        With oExec
            If .OpenConn Then
                Dim oCmd As OracleCommand = oExec.Conn.CreateCommand
                Dim oTx As OracleTransaction = oExec.Conn.BeginTransaction
                oCmd.Transaction = oTx

                Try
                    ' Same name check as crlSave, but the list's own id is excluded. Saving
                    ' without renaming passes, while taking another active list's name is refused.
                    strSQL = "select count(crlid) from lib_crl where lower(crlname)=:Name and crlstatus=:Status and crlid<>:CrlID"
                    With oCmd
                        .CommandText = strSQL
                        .CommandType = CommandType.Text

                        .Parameters.Clear()
                        .Parameters.Add(":Name", txtCrlName.Text.Trim.ToLower)
                        .Parameters.Add(":Status", "1")
                        .Parameters.Add(":CrlID", _crlid)

                        If CInt(.ExecuteScalar) > 0 Then
                            Me.Cursor = Cursors.Default
                            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "11", 2, 9, "3") & vbCrLf & "ชื่อ Create list ไม่สามารถซ้ำได้", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            oExec.CloseConn()
                            Return False
                        End If
                    End With

                    ' The field list is rebuilt from the current checks with the same rules as
                    ' crlSave, and it replaces the stored value in full.
                    Dim lsField As New List(Of String)
                    For Each lsvItem As ListViewItem In lsvGen.CheckedItems
                        lsField.Add(lsvItem.SubItems(3).Text)
                    Next

                    If _listtypeid = CreateListType.Bibliographic Then
                        For Each lsvItem As ListViewItem In lsvLdr.CheckedItems
                            lsField.Add(lsvItem.SubItems(3).Text)
                        Next

                        For Each lsvItem As ListViewItem In lsv008.CheckedItems
                            lsField.Add(lsvItem.SubItems(3).Text)
                        Next

                        For Each lsvItem As ListViewItem In lsv007.CheckedItems
                            lsField.Add(lsvItem.SubItems(3).Text)
                        Next
                    End If

                    ' Only name, fields, privacy and description are changed; typeid and officerid
                    ' keep the values written at creation.
                    strSQL = "update lib_crl set crlname=:Name, crllistfield=:ListField, crlprivacy=:Privacy, crldescription=:Description "
                    strSQL &= "where crlid=:CrlID "
                    With oCmd
                        .CommandText = strSQL
                        .CommandType = CommandType.Text

                        .Parameters.Clear()
                        .Parameters.Add(":Name", txtCrlName.Text.Trim)
                        .Parameters.Add(":ListField", String.Join(Chr(18), lsField.ToArray))
                        .Parameters.Add(":Privacy", If(chkCrlPrivacy.Checked, 0, 1))
                        .Parameters.Add(":Description", txtCrlDesc.Text.Trim)
                        .Parameters.Add(":CrlID", _crlid)
                        .ExecuteNonQuery()
                    End With

                    ' Every statement of the list is deleted and then re-inserted from the grid.
                    ' The grid must therefore hold the complete set, and statement ids change on
                    ' every update.
                    strSQL = "delete from lib_crlstatement where crlid=:CrlID "
                    With oCmd
                        .CommandText = strSQL
                        .CommandType = CommandType.Text

                        .Parameters.Clear()
                        .Parameters.Add(":CrlID", _crlid)
                        .ExecuteNonQuery()
                    End With

                    With oCmd
                        ' Rows are handled exactly as in crlSave: rows without a field Tag are
                        ' skipped, Value2 is kept only for conditions "7" and "8", and a tag-field
                        ' value must split into three parts.
                        For Each dgvRow As DataGridViewRow In dgvStatement.Rows
                            If dgvRow.Cells(ColField.Name).Tag Is Nothing Then Continue For

                            Dim FieldID As String = dgvRow.Cells(ColField.Name).Tag.ToString
                            Dim CondtID As String = dgvRow.Cells(ColCond.Name).Tag.ToString
                            Dim Value01 As String = (If(dgvRow.Cells(ColValue1.Name).Tag, dgvRow.Cells(ColValue1.Name).FormattedValue)).ToString
                            Dim Value02 As String = (If(dgvRow.Cells(ColValue2.Name).Tag, dgvRow.Cells(ColValue2.Name).FormattedValue)).ToString

                            strSQL = "insert into lib_crlstatement(linkstatement, fieldid, condtid, value1, value2, statementgrp, crlid) "
                            strSQL &= "values(:Link, :FieldID, :CondtID, :Value1, :Value2, :GroupID, :CrlID) "
                            strSQL &= "returning statementid into :StateID "
                            .CommandText = strSQL
                            .CommandType = CommandType.Text

                            .Parameters.Clear()
                            .Parameters.Add(":Link", dgvRow.Cells(ColBoolean.Name).FormattedValue.ToString)
                            .Parameters.Add(":FieldID", FieldID)
                            .Parameters.Add(":CondtID", CondtID)
                            .Parameters.Add(":Value1", Value01)
                            .Parameters.Add(":Value2", If(CondtID = "7" OrElse CondtID = "8", Value02, ""))
                            .Parameters.Add(":GroupID", dgvRow.Cells(ColGroup.Name).FormattedValue.ToString)
                            .Parameters.Add(":CrlID", _crlid)
                            .Parameters.Add(":StateID", OracleDbType.Int32, ParameterDirection.ReturnValue)
                            .ExecuteNonQuery()

                            If dgvRow.Cells(ColTagField.Name).Value IsNot Nothing Then
                                Dim StateID As String = .Parameters(":StateID").Value.ToString
                                Dim sValue As String() = CStr(dgvRow.Cells(ColTagField.Name).Value).Split(Chr(18))

                                strSQL = "insert into lib_crlstatementex(statementid, fieldid, condtid, value) "
                                strSQL &= "values(:StateID, :FieldID, :CondtID, :Value)"
                                .CommandText = strSQL
                                .CommandType = CommandType.Text

                                .Parameters.Clear()
                                .Parameters.Add(":StateID", StateID)
                                .Parameters.Add(":FieldID", sValue(0))
                                .Parameters.Add(":CondtID", sValue(1))
                                .Parameters.Add(":Value", sValue(2))
                                .ExecuteNonQuery()
                            End If
                        Next
                    End With

                    strSQL = "insert into lib_crlhistory(crlid, officerid, crlactionid) "
                    strSQL &= "values(:CrlID, :OfficerID, :ActID)"
                    With oCmd
                        .CommandText = strSQL
                        .CommandType = CommandType.Text

                        .Parameters.Clear()
                        .Parameters.Add(":CrlID", _crlid)
                        .Parameters.Add(":OfficerID", Users.UserID)
                        ' Action id "3" is written for an update, against "1" for creation.
                        .Parameters.Add(":ActID", "3")
                        .ExecuteNonQuery()
                    End With

                    ' Commit makes the delete and the re-inserts visible together; if any step
                    ' fails, the old statements remain after the rollback.
                    oTx.Commit()
                    .CloseConn()

                Catch ex As Exception
                    Me.Cursor = Cursors.Default
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "11", 2, 9, "2") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    oTx.Rollback()
                    .CloseConn()
                    Return False

                End Try

            Else
                Me.Cursor = Cursors.Default
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "11", 2, 9, "1") & vbCrLf & .GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False

            End If
        End With

        Me.Cursor = Cursors.Default
        Return True
    End Function

    ''' <summary>
    ''' Runs as a loading handler. e.Arguments must be a List(Of Object) whose first item is the
    ''' List(Of String) of column headers; e.Result reports success, and e.Window shows progress.
    ''' The review file is tied to _crlid, so a list key must already be set.
    ''' </summary>
    Private Sub rvfSave(ByVal sender As Object, ByVal e As LoadingEventArgs)
        ' Result starts as False so every early exit reports failure; only the last line sets it
        ' to True.
        e.Result = False
        e.Window.ProgressStyle = ProgressBarStyle.Blocks
        Dim lsHeader As List(Of String) = DirectCast(DirectCast(e.Arguments, List(Of Object))(0), List(Of String))
        ' The limit is read as text and parsed by CInt at the check below. A non-numeric setting
        ' therefore throws inside the Try and is rolled back.
        Dim MaxReview As String = getParam("MaxReviewRecord")

        Dim oExec As New DbExecute
        With oExec
            If .OpenConn Then
                Dim oCmd As OracleCommand = oExec.Conn.CreateCommand
                Dim oTx As OracleTransaction = oExec.Conn.BeginTransaction
                oCmd.Transaction = oTx

                Try
                    ' Review-file names are checked like list names: trimmed, lower-cased and
                    ' compared only against rows with status "1".
                    strSQL = "select count(rvfid) from lib_crlreviewfile where lower(rvfname)=:Name and rvfstatus=:Status"
                    With oCmd
                        .CommandText = strSQL
                        .CommandType = CommandType.Text

                        .Parameters.Clear()
                        .Parameters.Add(":Name", txtRvfName.Text.Trim.ToLower)
                        .Parameters.Add(":Status", "1")

                        If CInt(.ExecuteScalar) > 0 Then
                            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "11", 2, 10, "3") & vbCrLf & "ชื่อ Review file ไม่สามารถซ้ำได้", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            oExec.CloseConn()
                            e.Result = False
                            Exit Sub
                        End If
                    End With

                    ' nvl makes the sum 0 when no active review file exists. Example with a limit
                    ' of 1000: 900 stored rows plus 200 new ones gives 1100, so the user is asked
                    ' to confirm, and answering No returns without saving. A total that equals the
                    ' limit passes without a prompt.
                    strSQL = "select nvl(sum(rvfsumrecord),0) from lib_crlreviewfile where rvfstatus=:Status"
                    With oCmd
                        .CommandText = strSQL
                        .CommandType = CommandType.Text

                        .Parameters.Clear()
                        .Parameters.Add(":Status", "1")

                        If CInt(.ExecuteScalar) + dtReview.Rows.Count > CInt(MaxReview) Then
                            If MessageBox.Show("จำนวนระเบียนเกินกว่าค่าที่ตั้งไว้ ท่านต้องการบันทึกหรือไม่", "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                                oExec.CloseConn()
                                e.Result = False
                                Exit Sub
                            End If
                        End If
                    End With

                    Dim RvfID As String
                    strSQL = "insert into lib_crlreviewfile(rvfname, rvfheader, rvfsumrecord, rvfprivacy, rvfdescription, crlid, officerid) "
                    strSQL &= "values(:Name, :Header, :SumRec, :Privacy, :Description, :CrlID, :OfficerID) "
                    strSQL &= "returning rvfid into :RvfID"
                    With oCmd
                        .CommandText = strSQL
                        .CommandType = CommandType.Text

                        .Parameters.Clear()
                        .Parameters.Add(":Name", txtRvfName.Text.Trim)
                        ' Headers are joined with Chr(18) like the list's fields. rvfsumrecord
                        ' stores this file's row count, which later limit checks add up.
                        .Parameters.Add(":Header", String.Join(Chr(18), lsHeader.ToArray))
                        .Parameters.Add(":SumRec", dtReview.Rows.Count.ToString)
                        .Parameters.Add(":Privacy", If(chkRvfPrivacy.Checked, 0, 1))
                        .Parameters.Add(":Description", txtRvfDesc.Text.Trim)
                        .Parameters.Add(":CrlID", _crlid)
                        .Parameters.Add(":OfficerID", Users.UserID)
                        .Parameters.Add(":RvfID", OracleDbType.Int32, ParameterDirection.ReturnValue)
                        .ExecuteNonQuery()

                        RvfID = .Parameters(":RvfID").Value.ToString
                        Dim RecVal As String
                        Dim ByteData As Byte()
                        ' Each row of dtReview becomes one lib_crlreviewfilerec record. With zero
                        ' rows, only the header and history are written and progress is never
                        ' updated.
                        For i As Integer = 0 To dtReview.Rows.Count - 1
                            RecVal = ""
                            For Each dc As DataColumn In dtReview.Columns
                                ' A Chr(18) follows each column value, and TrimEnd then removes
                                ' every trailing separator. So empty values at the end of a row
                                ' are lost as well: "A", "B", "" becomes "A" & Chr(18) & "B".
                                RecVal &= dtReview.Rows(i)(dc).ToString & Chr(18)
                            Next
                            RecVal = RecVal.TrimEnd(Chr(18))

                            ByteData = Encoding.UTF8.GetBytes(RecVal)
                            ' Each row's text must fit 4000 bytes of UTF-8, not 4000 characters.
                            ' Longer text keeps at most its first 3997 bytes, ending on a whole
                            ' character, plus the three-byte "...", giving at most 4000. For
                            ' example, a 5,000-byte row is stored as at most 3997 bytes and "...".
                            If ByteData.Length > 4000 Then
                                RecVal = GlobalFunction.Utf8Head(ByteData, 3997) & "..."
                            End If

                            strSQL = "insert into lib_crlreviewfilerec(rvfrecdata, rvfid) values(:RecData, :RvfID) "
                            .CommandText = strSQL
                            .CommandType = CommandType.Text

                            .Parameters.Clear()
                            .Parameters.Add(":RecData", RecVal)
                            .Parameters.Add(":RvfID", RvfID)
                            .ExecuteNonQuery()

                            ' VB's / operator divides as floating point, so the value is the
                            ' percentage of rows written. With 50 rows it reads 50 after the 25th
                            ' row and 100 after the last.
                            e.Window.Progress = ((i + 1) / dtReview.Rows.Count) * 100
                        Next
                    End With

                    strSQL = "insert into lib_crlrvfhistory(rvfid, officerid, crlactionid) "
                    strSQL &= "values(:RvfID, :OfficerID, :ActID)"
                    With oCmd
                        ' CommandType is not set again here; it is still Text from the earlier
                        ' statements on this command.
                        .CommandText = strSQL

                        .Parameters.Clear()
                        .Parameters.Add(":RvfID", RvfID)
                        .Parameters.Add(":OfficerID", Users.UserID)
                        .Parameters.Add(":ActID", "4")
                        .ExecuteNonQuery()
                    End With

                    ' Commit runs only after the header, every row and the history row have been
                    ' written, so a failed row leaves no partial review file.
                    oTx.Commit()
                    .CloseConn()

                Catch ex As Exception
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "11", 2, 10, "2") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    ' Rollback removes the review-file row and any records inserted before the
                    ' failure.
                    oTx.Rollback()
                    .CloseConn()
                    e.Result = False
                    Exit Sub
                End Try
            Else
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "11", 2, 10, "1") & vbCrLf & .GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                e.Result = False
                Exit Sub
            End If
        End With

        e.Result = True
    End Sub
End Class
