''' <summary>
''' Provides a dialog that adds, shows, edits or deletes one row of lib_acqprio, chosen by the mode
''' passed to the constructor: 1 add, 2 view, 3 edit, 4 delete. The constructor sets captions and
''' text-box editability for the mode; modes 2 and 3 load the row through CurrentPriority, and mode
''' 4 deletes at once through DeletePriority. The main button sends modes 1 and 3 to
''' InsertNewPriority or UpdatePriority, and the caller learns the outcome from DialogResult (OK on
''' success, Retry on failure or cancel) or, for deletes, from delResponse. The weight column keeps
''' a gapless order: inserts append at max+1, and deletes shift every higher weight down by one.
''' </summary>
Public Class FrmPOACQPriority
    Inherits BelsaVik._inheritForm
    Private Const FormID As Integer = 7
    Public strsuc As Integer = 0
    ''' <summary>
    ''' Reset to 0 when a delete starts and set to 1 only after the delete and renumbering commit,
    ''' so a caller that constructed the form in mode 4 reads it to know whether the row is gone.
    ''' </summary>
    Public delResponse As Integer
    Private strSQL As String
    Private _mode As Integer
    ''' <summary>
    ''' Row key, spliced unquoted into the prioid comparisons of the select, update and delete
    ''' statements.
    ''' </summary>
    Private priorityID As String
    Private PrioName As String
    Private PrioDesc As String
    ''' <summary>
    ''' Holds the next ordering value as text, computed in InsertNewPriority and written with the
    ''' new row.
    ''' </summary>
    Private weight As String

    Public Sub New(ByVal id As String, ByVal mode As Integer)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        priorityID = id
        _mode = mode


        ' Any mode other than 1 to 4 leaves the designer defaults and loads nothing.
        Select Case mode
            Case 1
                Me.Text = getMessage("เพิ่มระดับความต้องการจัดซื้อจัดหา")
                btnACQPriority.Text = getMessage("บันทึก")
                txtACQPriorityName.BorderStyle = BorderStyle.Fixed3D
                txtACQPriorityNameEng.BorderStyle = BorderStyle.Fixed3D
                txtACQPriorityDesc.BorderStyle = BorderStyle.Fixed3D
                txtACQPriorityName.BackColor = SystemColors.Window
                txtACQPriorityNameEng.BackColor = SystemColors.Window
                txtACQPriorityDesc.BackColor = SystemColors.Window
                txtACQPriorityName.ReadOnly = False
                txtACQPriorityNameEng.ReadOnly = False
                txtACQPriorityDesc.ReadOnly = False
            Case 2
                Me.Text = getMessage("ระดับความต้องการจัดซื้อจัดหา")
                btnACQPriority.Text = getMessage("ตกลง")
                ' In view mode the main button only closes the form, so a separate close button is
                ' redundant.
                btnACQPriorityClose.Visible = False
                txtACQPriorityName.ReadOnly = True
                txtACQPriorityNameEng.ReadOnly = True
                txtACQPriorityDesc.ReadOnly = True
                txtACQPriorityName.BackColor = SystemColors.Control
                txtACQPriorityNameEng.BackColor = SystemColors.Control
                txtACQPriorityDesc.BackColor = SystemColors.Control
                ' Loads the stored values after the boxes are made read-only, so the user sees
                ' them but cannot change them.
                CurrentPriority(priorityID)
            Case 3
                Me.Text = getMessage("แก้ไขระดับความต้องการจัดซื้อจัดหา")
                btnACQPriority.Text = getMessage("บันทึก")
                txtACQPriorityName.ReadOnly = False
                txtACQPriorityNameEng.ReadOnly = False
                txtACQPriorityDesc.ReadOnly = False
                txtACQPriorityName.BorderStyle = BorderStyle.Fixed3D
                txtACQPriorityNameEng.BorderStyle = BorderStyle.Fixed3D
                txtACQPriorityDesc.BorderStyle = BorderStyle.Fixed3D
                txtACQPriorityName.BackColor = SystemColors.Window
                txtACQPriorityNameEng.BackColor = SystemColors.Window
                txtACQPriorityDesc.BackColor = SystemColors.Window
                CurrentPriority(priorityID)
            Case 4
                ' Runs during construction, before the form is ever shown; DialogResult is not set
                ' here, so the result comes only through delResponse.
                DeletePriority()
        End Select

    End Sub

    Private Sub InsertNewPriority()
        Dim db As New BelsaVik.Database.DbExecute
        If txtACQPriorityName.Text = "" Then
            MessageBox.Show(getMessage("กรุณาระบุระดับความต้องการจัดซื้อจัดหา"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        Else
            ' Appends the new row after all others: an empty table gives nvl(null,-1)+1 = 0, and
            ' weights 0..4 give 5.
            strSQL = "select nvl(MAX(weight),-1) +1 from lib_acqprio"
            weight = db.GetResult(strSQL)

            If db.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 1, "1") + db.GetError, "", MessageBoxButtons.OK,
                                MessageBoxIcon.Error)
                Exit Sub
            Else
                ' Falls back to 0 so the insert still carries a value when the query returns
                ' nothing.
                If weight = "" Then
                    weight = "0"
                End If

                strSQL = "insert into lib_acqprio( "
                strSQL += " prioname,prionameeng, priodescript, weight)"
                strSQL += " values( "
                ' Single quotes are doubled so text such as O'Brien stays inside the SQL string
                ' literal.
                strSQL += " '" & txtACQPriorityName.Text.Replace("'", "''") & "', "
                strSQL += " '" & txtACQPriorityNameEng.Text.Replace("'", "''") & "', "
                strSQL += " '" & txtACQPriorityDesc.Text.Replace("'", "''") & "', "
                strSQL += " '" & weight & "'"
                strSQL += " )"
                Dim ret As Integer = db.Execute(strSQL)
                ' Execute is taken to return the affected row count, so 0 means the insert failed.
                If ret = 0 Then
                    ' Retry is set before the message so the caller sees a non-OK result; on a
                    ' dialog shown with ShowDialog, this value also ends the dialog when the click
                    ' handler returns.
                    Me.DialogResult = Windows.Forms.DialogResult.Retry
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 1, "2") + db.GetError, "",
                                    MessageBoxButtons.OK,
                                    MessageBoxIcon.Error)
                Else
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                    Me.Close()
                End If
            End If
        End If
    End Sub

    Private Sub UpdatePriority()
        Dim ret As Integer
        ' Only the first name box is required; the English name and the description may be left
        ' blank.
        If txtACQPriorityName.Text = "" Then
            MessageBox.Show(getMessage("กรุณาระบุระดับความต้องการจัดซื้อจัดหา"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        Else
            Dim db As New BelsaVik.Database.DbExecute
            strSQL = "update lib_acqprio set "
            strSQL += " prioname = '" & txtACQPriorityName.Text.Replace("'", "''") & "', "
            strSQL += " prionameeng = '" & txtACQPriorityNameEng.Text.Replace("'", "''") & "', "
            strSQL += " priodescript = '" & txtACQPriorityDesc.Text.Replace("'", "''") & "'"
            ' Weight is left untouched, so editing never changes a priority's position in the
            ' order.
            strSQL += " where prioid = " & priorityID
            ret = db.Execute(strSQL)
            If ret = 0 Then
                Me.DialogResult = Windows.Forms.DialogResult.Retry
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 2, "1") + db.GetError, "",
                                MessageBoxButtons.OK,
                                MessageBoxIcon.Error)
            Else
                Me.DialogResult = Windows.Forms.DialogResult.OK
                Me.Close()
            End If
        End If
    End Sub

    Private Sub DeletePriority()
        delResponse = 0
        Dim db As New BelsaVik.Database.DbExecute
        Dim nowWeight As String
        strSQL = " select weight from lib_acqprio "
        strSQL += " where PRIOID = " & priorityID
        ' The weight is read before the transaction starts because the renumbering step needs the
        ' deleted row's position.
        nowWeight = db.GetResult(strSQL)
        Dim Conn As Oracle.ManagedDataAccess.Client.OracleCommand
        If db.OpenConn() Then
            Conn = db.Conn.CreateCommand
            Dim trn As Oracle.ManagedDataAccess.Client.OracleTransaction
            ' Both statements share one transaction so the delete and the renumbering commit or
            ' fail together; e.g. with weights 0,1,2,3, deleting weight 1 turns 2 and 3 into 1 and
            ' 2, keeping max+1 equal to the row count.
            trn = db.Conn.BeginTransaction
            Conn.Transaction = trn
            Try
                strSQL = " delete from lib_acqprio"
                strSQL += " where PRIOID = " & priorityID
                Conn.CommandText = strSQL
                Conn.ExecuteNonQuery()
                strSQL = " update lib_acqprio "
                strSQL += " set weight = weight -1 "
                strSQL += " where weight > " & nowWeight
                Conn.CommandText = strSQL
                Conn.ExecuteNonQuery()
                trn.Commit()
                db.CloseConn()
                delResponse = 1
            Catch ex As Exception
                trn.Rollback()
                MessageBox.Show("ไม่สามารถลบข้อมูลได้ เนื่องจากมีการใช้งานอยู่", "", MessageBoxButtons.OK,
                                    MessageBoxIcon.Exclamation)
            Finally
                db.CloseConn()
            End Try
        Else
            ' When no connection can be opened, the method returns without a message and
            ' delResponse stays 0.
            Return
        End If

    End Sub

    ''' <summary>
    ''' Copies the names and description of the matching row into the text boxes; a failed query or
    ''' a missing row leaves them as they were.
    ''' </summary>
    Private Sub CurrentPriority(ByVal prioid As String)
        strSQL = "select prioid,prioname,prionameeng,priodescript, weight "
        strSQL += " from lib_acqprio "
        strSQL += " where prioid = " & prioid
        Dim db As New BelsaVik.Database.DbExecute
        Dim dt As DataTable = db.GetRows(strSQL)
        If dt Is Nothing OrElse dt.Rows.Count = 0 Then
            Exit Sub
        End If
        txtACQPriorityName.Text = dt.Rows(0).Item("PRIONAME").ToString
        txtACQPriorityNameEng.Text() = dt.Rows(0).Item("PRIONAMEENG").ToString
        txtACQPriorityDesc.Text = dt.Rows(0).Item("PRIODESCRIPT").ToString

    End Sub

    Private Sub btnACQPriority_Click(sender As Object, e As EventArgs) Handles btnACQPriority.Click
        btnAcqOKSave()
    End Sub
    Private Sub btnAcqOKSave()
        ' Mode 2 just closes with OK; mode 4 and any other value do nothing on click.
        Select Case _mode
            Case 1
                InsertNewPriority()
            Case 3
                UpdatePriority()
            Case 2
                Me.DialogResult = Windows.Forms.DialogResult.OK
                Me.Close()
        End Select


    End Sub

    Private Sub btnACQPriorityClose_Click(sender As Object, e As EventArgs) Handles btnACQPriorityClose.Click
        ' Closing without saving reports Retry, the same result a failed insert or update leaves.
        Me.DialogResult = Windows.Forms.DialogResult.Retry
        Me.Close()
    End Sub
End Class
