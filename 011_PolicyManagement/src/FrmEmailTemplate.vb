' Lets a user copy module-3 email rows from one location that already has them to location and
' mail-type pairs that lack them. On load, the grid is filled with each missing pair and the combo
' with locations that own mail rows. The user ticks pairs, picks a source location and presses
' create. Creation checks which ticked types the source has, warns for any it lacks, then copies
' the source rows for every ticked pair inside one transaction. All methods share the strSQL
' field, so each one rebuilds it completely before running it.
Imports Oracle.ManagedDataAccess.Client
Imports BelsaVik.Database

Public Class FrmEmailTemplate

    Private Const Formid As Integer = 169
    Dim strSQL As String

#Region "CheckBox"
    ''' <summary>
    ''' Sets the tick cell (column 0) of every grid row to match the header checkbox, and does
    ''' nothing on an empty grid. DoEvents after each row lets the form repaint while a long list is
    ''' updated.
    ''' </summary>
    Private Sub ckbAllLocation_MouseCaptureChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckbAllLocation.MouseCaptureChanged
        If dgvEmail.RowCount > 0 Then
            Try
                Me.Cursor = Cursors.WaitCursor
                If ckbAllLocation.Checked = True Then 'If my checkbox is to check all 
                    For index As Integer = 0 To dgvEmail.RowCount - 1
                        dgvEmail.Rows(index).Cells(0).Value = True
                        Application.DoEvents()
                    Next
                Else
                    For index As Integer = 0 To dgvEmail.RowCount - 1
                        dgvEmail.Rows(index).Cells(0).Value = False
                        Application.DoEvents()
                    Next
                End If
                ' The cursor is restored on both the success path and the error path.
                Me.Cursor = Cursors.Default
            Catch ex As Exception
                MessageBox.Show("Error while checking all items", "", MessageBoxButtons.OK)
                Me.Cursor = Cursors.Default
            End Try
        Else

        End If
    End Sub
#End Region


#Region "Load Data to Grid"
    Private Sub FrmEmailTemplate_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load

        load_emaillist()
        load_templateLocation()
    End Sub

    Sub load_emaillist()
        dgvEmail.Rows.Clear()
        Try

            ' Pairs every active location (status 1, except id 99) with every module-3 mail type.
            ' It keeps only pairs with no lib_sendmail row for that location and type, then adds
            ' display names and sorts by location, then type. For example, 3 locations × 4 types
            ' with 5 existing rows gives 7 grid rows.
            strSQL = " select v.locationid, w.locationnamethai, v.mailid, y.mailtypename from "
            strSQL &= "(select locationid, mailid from "
            strSQL &= " (select l.locationid locationid, t.mailtypeid mailid from lib_location l, lib_sendmailtype t"
            strSQL &= " where l.locationstatus = 1 And l.locationid <> 99"
            strSQL &= " and t.moduleid = 3)t"
            strSQL &= " where Not exists ( Select 1 from "
            strSQL &= " (select locationid ,mailid from  lib_sendmail s, lib_sendmailtype t "
            strSQL &= " where s.mailtypeid = t.mailtypeid And t.moduleid = 3)m"
            strSQL &= " where  t.mailid = m.mailid and t.locationid = m.locationid ) )v "
            strSQL &= " left join lib_location w On v.locationid = w.locationid"
            strSQL &= " left join lib_sendmailtype y on y.mailtypeid = v.mailid"
            strSQL &= " order by w.locationnamethai,y.mailtypename"
            Dim db As New DbExecute
            Dim dt As DataTable = db.GetRows(strSQL)
            ' Nothing means the query failed. An empty table means every pair already has mail,
            ' which leaves the grid empty.
            If dt Is Nothing Then
                If db.GetError <> "" Then
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", Formid, 1, "1") & vbNewLine & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
                Exit Sub
            End If

            If dt.Rows.Count = 0 Then : Exit Sub : End If
            For Each ldr As DataRow In dt.Rows
                ' Each row starts unticked, and the mail type id and location id are stored in the
                ' row so createMailTemplate can read them back by column name.
                dgvEmail.Rows.Add(False, "", ldr.Item("locationnamethai").ToString(), ldr.Item("mailtypename").ToString(), ldr.Item("mailid").ToString(), ldr.Item("locationid").ToString())
            Next
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", Formid, 1, "1") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub


    Sub load_templateLocation()
        Try
            strSQL = " select l.locationid, l.locationnamethai from "
            ' Only locations that already own at least one lib_sendmail row, of any module, are
            ' offered as the source.
            strSQL &= "(select distinct locationid from  lib_sendmail ) v left join lib_location l On v.locationid = l.locationid "
            strSQL &= " order by l.locationnamethai "
            Dim db As New DbExecute
            Dim dt As DataTable = db.GetRows(strSQL)
            If dt Is Nothing Then
                If db.GetError <> "" Then
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", Formid, 2, "1") & vbNewLine & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
                Exit Sub
            End If

            If dt.Rows.Count = 0 Then : Exit Sub : End If

            cbolocation.DataSource = dt
            cbolocation.ValueMember = "locationid"
            cbolocation.DisplayMember = "locationnamethai"
            ' Nothing is preselected, so the user must choose. This is also the combo's state when
            ' the query returns no rows, and btncreate refuses to run in that state.
            cbolocation.SelectedIndex = -1
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", Formid, 2, "1") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub
#End Region


#Region "create Mail template"

    Private Sub btncreate_Click(sender As System.Object, e As System.EventArgs) Handles btncreate.Click
        ' Counts ticked rows; an unticked False cell does not count.
        Dim chkitem As Integer = 0
        For Each r As DataGridViewRow In dgvEmail.Rows
            If CBool(r.Cells(0).Value) = True Then
                chkitem = chkitem + 1
            End If
        Next
        If chkitem = 0 Then
            MessageBox.Show("กรุณาเลือกรายการที่ต้องการเสร้างอีเมล์", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If cbolocation.SelectedIndex = -1 Then
            MessageBox.Show("กรุณาระบุสาขาที่ต้องการคัดลอกเทมเพลท", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        ' Sets DialogResult only on success, which closes the form when it was opened as a dialog.
        If createMailTemplate() = True Then
            MessageBox.Show("ดำเนินการเรียบร้อยแล้ว โปรดตรวจสอบและแก้ไขรายละเอียดอีเมล์อีกครั้ง")
            Me.DialogResult = DialogResult.OK
        End If

    End Sub

    Function createMailTemplate() As Boolean
        Dim chk As Boolean
        ' The caller has already rejected an empty selection, so SelectedValue is set here.
        Dim locationid As String = cbolocation.SelectedValue.ToString()

        Dim dtcheck As New DataTable
        ' Holds one row per ticked grid row, so each ticked pair gets its own insert.
        Dim mailtemplate As New DataTable
        With mailtemplate
            .Columns.Add("locationid")
            .Columns.Add("mailtypeid")
        End With

        For Each r As DataGridViewRow In dgvEmail.Rows
            If CBool(r.Cells(0).Value) = True Then
                mailtemplate.Rows.Add(r.Cells("clocationid").Value.ToString(), r.Cells("cMAILid").Value.ToString())
            End If

        Next
        ' Makes the type ids distinct, so a type ticked for several locations is checked and
        ' warned about only once.
        Dim mailList = mailtemplate.Rows.Cast(Of DataRow)().Select(Function(dr) dr("mailtypeid").ToString()).Distinct().ToList()

        ' Lists the module-3 mail types the source location owns.
        strSQL = "select mailid from lib_sendmail s, lib_sendmailtype t "
        strSQL &= " where s.locationid =:locationtemplate And s.mailid = t.mailtypeid And t.moduleid = 3 "
        Dim db As New DbExecute
        dtcheck = db.GetRows(strSQL, New SQLParam(":locationtemplate", locationid, OracleDbType.Varchar2, 100))
        If dtcheck Is Nothing Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", Formid, 4, "1") & vbNewLine & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If
        Dim templatelist = dtcheck.Rows.Cast(Of DataRow)().Select(Function(dr) dr("mailid").ToString()).Distinct().ToList()
        ' A missing type only produces a warning and the copy still goes ahead. For such a pair,
        ' the insert finds no source row and adds nothing.
        For Each i As String In mailList
            If Not templatelist.Contains(i) Then
                MessageBox.Show("ไม่สามารถสร้างอีเมล์" & getmailtypename(i) & " เนื่องจากไม่พบเทมเพลท")
            End If
        Next

        db = New DbExecute

        With db
            Dim cn As OracleConnection = Nothing
            ' If the connection cannot be opened, chk keeps its default False and nothing is
            ' written.
            If .OpenConn(cn) Then
                Dim cmd As OracleCommand = db.Conn.CreateCommand
                Dim tran As OracleTransaction = db.Conn.BeginTransaction
                cmd.Transaction = tran
                Try
                    ' Rebuilt here because the getmailtypename calls above overwrite strSQL.
                    ' INSERT…SELECT copies the source row's columns, replacing only locationid
                    ' with the target location.
                    strSQL = " insert into lib_sendmail(mailid,mailtypeid , subject,body,attach,footnote,mailfrom,mailto,locationid)"
                    strSQL &= " select mailid,mailtypeid, subject,body,attach,footnote,mailfrom,mailto, :locationidcreate"
                    strSQL &= " from lib_sendmail"
                    strSQL &= " where locationid = :locationidtemplate and mailid = :mailid"
                    For Each drpermission As DataRow In mailtemplate.Rows
                        ' Clears the parameters on each pass so that each execution binds only the
                        ' current row's three values.
                        cmd.Parameters.Clear()
                        cmd.Parameters.Add(":locationidcreate", CObj(drpermission("locationid").ToString()))
                        cmd.Parameters.Add(":locationidtemplate", CObj(locationid))
                        cmd.Parameters.Add(":mailid", CObj(drpermission("mailtypeid").ToString()))
                        cmd.CommandText = strSQL
                        cmd.ExecuteNonQuery()
                    Next
                    ' Commits only after all rows are inserted. Any failure rolls back the inserts
                    ' already made, so the pairs are copied all together or not at all.
                    tran.Commit()
                    chk = True
                Catch ex As Exception
                    tran.Rollback()
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", Formid, 4, "1") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    chk = False
                Finally
                    ' Closes the connection after both a commit and a rollback.
                    db.CloseConn(Nothing)
                End Try
            End If
        End With

        Return chk
    End Function

    ''' <summary>
    ''' Looks up a type's display name for the warning. It returns "" on a database error or
    ''' exception, so the warning still shows.
    ''' </summary>
    Function getmailtypename(mailtypeid As String) As String
        Dim mailtypename As String = ""
        Try
            strSQL = " select MAILTYPENAME from lib_sendmailtype where mailtypeid = :mailtypeid "

            Dim db As New DbExecute
            mailtypename = db.GetResult(strSQL, New SQLParam(":mailtypeid", mailtypeid, OracleDbType.Varchar2, 100))
            If db.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", Formid, 5, "1") & vbNewLine & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                mailtypename = ""
            End If

        Catch ex As Exception
            mailtypename = ""
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", Formid, 5, "1") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
        Return mailtypename
    End Function
#End Region

End Class
