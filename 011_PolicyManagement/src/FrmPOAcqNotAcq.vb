' Lets a user add, edit or view one reason for not ordering resources, stored as a row of
' lib_acqnotordercause with Thai and English text. The constructor sets the title, button text and
' text-box states from the OpenMode it is given. The same mode is then used by btnOK_Click to pick
' a path: New runs CheckRepeat and then Insert_Reason, Edit runs Update_Reason, and View just
' returns. The shared strSQL field holds each query as it is built, and CAUSEID carries the row
' key from the constructor to the update.
Imports BelsaVik.Database
Public Class FrmPOAcqNotAcq
    Dim formID As Integer = 130
    Dim objPolicy As New AcqPolicy

    Dim strSQL As String = ""
    ''' <summary>
    ''' CAUSEID is filled only in Edit and View modes. In New mode it stays empty, because an insert
    ''' never uses it.
    ''' </summary>
    Dim CAUSEID As String = ""
    Dim ACQITEMID As String = ""

    ''' <summary>
    ''' myMode is kept so that btnOK_Click follows the same branch as the constructor.
    ''' </summary>
    Private myMode As OpenMode

    ''' <summary>
    ''' The optional cause arguments are read only in Edit and View modes, so New mode starts with
    ''' empty text boxes.
    ''' </summary>
    Public Sub New(ByVal mode As OpenMode, Optional ByVal _causeid As String = "", Optional ByVal causethai As String = "", Optional ByVal causeeng As String = "")

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        Me.myMode = mode

        Select Case mode
            Case OpenMode.New_Record
                Me.Text = getMessage("เพิ่มเหตุผลในการไม่จัดซื้อทรัพยากร")
                btnOK.Text = getMessage("บันทึก")

                txtCauseTH.ReadOnly = False
                txtCauseENG.ReadOnly = False

                txtCauseTH.BorderStyle = BorderStyle.Fixed3D
                txtCauseENG.BorderStyle = BorderStyle.Fixed3D

                txtCauseTH.BackColor = System.Drawing.SystemColors.Window
                txtCauseENG.BackColor = System.Drawing.SystemColors.Window

            Case OpenMode.Edit_Record
                Me.Text = getMessage("แก้ไขเหตุผลในการไม่จัดซื้อทรัพยากร")
                btnOK.Text = getMessage("บันทึก")
                txtCauseTH.Text = causethai
                txtCauseENG.Text = causeeng
                CAUSEID = _causeid
                txtCauseTH.ReadOnly = False
                txtCauseENG.ReadOnly = False

                txtCauseTH.BorderStyle = BorderStyle.Fixed3D
                txtCauseENG.BorderStyle = BorderStyle.Fixed3D

                txtCauseTH.BackColor = System.Drawing.SystemColors.Window
                txtCauseENG.BackColor = System.Drawing.SystemColors.Window
            ' View mode makes both boxes read-only with the Control back colour and hides Cancel,
            ' so OK is the only button left. The window title is not set in this mode.
            Case OpenMode.View_Record
                btnOK.Text = getMessage("ตกลง")
                txtCauseTH.Text = causethai
                txtCauseENG.Text = causeeng
                CAUSEID = _causeid
                btnCancel.Visible = False
                txtCauseTH.ReadOnly = True
                txtCauseENG.ReadOnly = True

                txtCauseTH.BackColor = System.Drawing.SystemColors.Control
                txtCauseENG.BackColor = System.Drawing.SystemColors.Control
        End Select


    End Sub
    ''' <summary>
    ''' Returns True when no row has the same Thai text, which means the name is free. A Nothing
    ''' table also counts as free. Only causethai is compared, so two reasons that differ only in
    ''' English still clash. Exceptions are rethrown for btnOK_Click to report.
    ''' </summary>
    Private Function CheckRepeat() As Boolean
        Try
            Dim dt As New DataTable
            Dim db As New DbExecute
            strSQL = "select causeid,causethai from lib_acqnotordercause"
            strSQL &= " where causethai = '" & objPolicy.ReTextToInsert(txtCauseTH.Text) & "'"
            dt = db.GetRows(strSQL)

            If dt Is Nothing OrElse dt.Rows.Count = 0 Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Throw
        End Try

    End Function

    Private Function Update_Reason() As Boolean
        Dim db As New DbExecute
        Try
            strSQL = "update lib_acqnotordercause"
            strSQL &= " set"
            strSQL &= " causethai='" & objPolicy.ReTextToInsert(txtCauseTH.Text) & "'"
            strSQL &= ",causeeng='" & objPolicy.ReTextToInsert(txtCauseENG.Text) & "'"
            ' CAUSEID is appended without quotes, so it must hold a numeric key.
            strSQL &= " where causeid=" & CAUSEID

            db.Execute(strSQL)
            ' Success is judged by db.GetError being empty, not by a count of rows affected.
            ' Library errors are shown as they come.
            If db.GetError = "" Then
                Return True
            Else
                MessageBox.Show(db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 1, 1) & ControlChars.NewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        Finally
            ' The connection is closed in Finally, whether the update succeeded, failed or threw.
            db.CloseConn(Nothing)
        End Try


    End Function

    Private Function Insert_Reason() As Boolean
        Dim db As New DbExecute
        Try
            strSQL = "insert into lib_acqnotordercause(causethai,causeeng)"
            strSQL &= " values("
            strSQL &= "'" & objPolicy.ReTextToInsert(txtCauseTH.Text) & "'"
            strSQL &= ",'" & objPolicy.ReTextToInsert(txtCauseENG.Text) & "'"
            strSQL &= ")"

            db.Execute(strSQL)
            If db.GetError = "" Then
                Return True
            Else
                MessageBox.Show(db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 2, 1) & ControlChars.NewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        Finally
            db.CloseConn(Nothing)
        End Try

    End Function

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Me.GroupBox1.Visible = False Then
            Me.GroupBox1.Visible = True
        Else
            Me.GroupBox1.Visible = False
        End If
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        ' An empty Thai name stops every mode, View included, before anything else runs.
        If Me.txtCauseTH.TextLength = 0 Then
            MessageBox.Show(getMessage("กรุณาระบุชื่อเหตุผลภาษาไทย"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            txtCauseTH.Focus()
            Exit Sub
        Else

            Select Case Me.myMode

                Case OpenMode.New_Record
                    Dim isUnique As Boolean
                    Try
                        ' CheckRepeat runs inside its own Try. If the query fails, the message is
                        ' shown and the form stays open with nothing inserted.
                        isUnique = Me.CheckRepeat
                    Catch ex As Exception
                        MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Return
                    End Try
                    If isUnique Then
                        If Me.Insert_Reason Then
                            MessageBox.Show(getMessage("บันทึกข้อมูลเรียบร้อย"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            ' Setting DialogResult on a modally shown form closes it. When the
                            ' insert fails, the result is left unset and the form stays open for
                            ' correction.
                            Me.DialogResult = Windows.Forms.DialogResult.OK
                        End If
                    Else
                        MessageBox.Show("ชื่อเหตุผลซ้ำ", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Return
                    End If

                ' Edit saves without the duplicate check that New mode runs first.
                Case OpenMode.Edit_Record
                    If Me.Update_Reason Then
                        MessageBox.Show(getMessage("บันทึกข้อมูลเรียบร้อย"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Me.DialogResult = Windows.Forms.DialogResult.OK

                    End If

                Case OpenMode.View_Record
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                    Me.Close()
            End Select
        End If

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Retry is returned instead of Cancel, so the caller can tell a dismissal apart from the
        ' OK set after a save.
        Me.DialogResult = Windows.Forms.DialogResult.Retry
        Me.Close()
    End Sub

End Class
