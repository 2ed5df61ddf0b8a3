''' <summary>
''' Dialog that adds, views, edits or deletes one row of the lib_acqposition table, chosen by the
''' mode passed to the constructor (1 add, 2 view, 3 edit, 4 delete). The constructor sets the
''' title, button caption and text box editability, and in modes 2 and 3 fills the boxes from the
''' database; in mode 4 it deletes at once. The main button sends modes 1 and 3 to InsertNew or
''' UpdateID, which require a non-empty, unique Thai name before writing. Success sets DialogResult
''' to OK and closes the form; a failed write, a failed load or the close button sets Retry.
''' </summary>
Public Class FrmPOACQPOSITION
    Inherits BelsaVik._inheritForm

    Private Const FormID As Integer = 6
    Public delResponse As Integer
    Dim strSQL As String
    ''' <summary>
    ''' Set once in the constructor and read again by btnAcqOKSave to choose the save action.
    ''' </summary>
    Dim _mode As Integer
    ''' <summary>
    ''' Key of the row being viewed, edited or deleted; it is also excluded in the duplicate check
    ''' during edit.
    ''' </summary>
    Dim PositionID As String
    Dim PositionName As String
    Dim PositionNameEng As String


    Public Sub New(ByVal id As String, ByVal mode As Integer)

        ' This call is required by the designer.
        InitializeComponent()
        PositionID = id
        _mode = mode

        ' A mode outside 1 to 4 leaves the form in its designer state, and the main button then
        ' does nothing.
        Select Case mode
            Case 1
                Me.Text = Me.getMessage("เพิ่มตำแหน่งกรรมการตรวจรับ")
                btnACQPosition.Text = Me.getMessage("บันทึก")
                txtACQPositionNameTh.ReadOnly = False
                txtACQPositionNameEng.ReadOnly = False
                txtACQPositionNameTh.BorderStyle = BorderStyle.Fixed3D
                txtACQPositionNameEng.BorderStyle = BorderStyle.Fixed3D
                txtACQPositionNameTh.BackColor = System.Drawing.SystemColors.Window
                txtACQPositionNameEng.BackColor = System.Drawing.SystemColors.Window

            ' View mode hides the close button and keeps the boxes read-only, so the only way out
            ' through a button is OK.
            Case 2
                Me.Text = Me.getMessage("ตำแหน่งกรรมการตรวจรับ")
                btnACQPosition.Text = Me.getMessage("ตกลง")
                btnACQPositionClose.Visible = False
                txtACQPositionNameTh.ReadOnly = True
                txtACQPositionNameEng.ReadOnly = True
                txtACQPositionNameTh.BackColor = System.Drawing.SystemColors.Control
                txtACQPositionNameEng.BackColor = System.Drawing.SystemColors.Control
                CurrentID(PositionID)


            Case 3
                Me.Text = Me.getMessage("แก้ไขตำแหน่งกรรมการตรวจรับ")
                btnACQPosition.Text = Me.getMessage("บันทึก")
                txtACQPositionNameTh.ReadOnly = False
                txtACQPositionNameEng.ReadOnly = False
                txtACQPositionNameTh.BorderStyle = BorderStyle.Fixed3D
                txtACQPositionNameEng.BorderStyle = BorderStyle.Fixed3D
                txtACQPositionNameTh.BackColor = System.Drawing.SystemColors.Window
                txtACQPositionNameEng.BackColor = System.Drawing.SystemColors.Window
                CurrentID(PositionID)

            ' Delete mode runs the delete with no user input; the caller reads the outcome from
            ' DialogResult.
            Case 4
                DeleteID()
        End Select
    End Sub
    ''' <summary>
    ''' Returns True when no row already has this Thai name, so True means the name is free. A
    ''' Nothing or empty result also counts as free.
    ''' </summary>
    Private Function CheckPos(ByVal name As String) As Boolean
        Dim db As New BelsaVik.Database.DbExecute
        ' Doubling single quotes keeps the literal closed; a name of O'Neil is sent as 'O''Neil'.
        strSQL = "select * from lib_acqposition where positionnamethai='" & Replace(name, "'", "''") & "'"
        Dim dbWS As New DataTable
        dbWS = db.GetRows(strSQL)
        If dbWS Is Nothing OrElse dbWS.Rows.Count = 0 Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Edit-time duplicate check that skips the row being edited, so saving a record under its own
    ''' unchanged name still passes. For example, editing ID 5 when only row 5 has the name returns
    ''' True.
    ''' </summary>
    Private Function CheckPosOther(ByVal name As String) As Boolean
        Dim db As New BelsaVik.Database.DbExecute
        strSQL = "select * from lib_acqposition where positionnamethai = :name and positionid <> :positionid"
        Dim dbWS As DataTable = db.GetRows(strSQL, New BelsaVik.Database.SQLParam(":name", name), New BelsaVik.Database.SQLParam(":positionid", PositionID))
        Return dbWS Is Nothing OrElse dbWS.Rows.Count = 0
    End Function
    ''' <summary>
    ''' Only the Thai name is required; the English name may be blank. Whitespace-only text passes,
    ''' because the check compares only with "".
    ''' </summary>
    Private Sub InsertNew()
        Dim db As New BelsaVik.Database.DbExecute

        If txtACQPositionNameTh.Text = "" Then
            MessageBox.Show(Me.getMessage("กรุณาระบุชื่อตำแหน่งกรรมการตรวจรับ (ภาษาไทย)"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Else
            If CheckPos(txtACQPositionNameTh.Text) Then
                strSQL = " insert into lib_acqposition( "
                strSQL &= " positionnamethai, positionnameeng "
                strSQL &= ") "
                strSQL &= " values( "
                strSQL &= " '" & Replace(txtACQPositionNameTh.Text, "'", "''") & "', "
                strSQL &= " '" & Replace(txtACQPositionNameEng.Text, "'", "''") & "' "
                strSQL &= " )"

                Dim result As Integer = db.Execute(strSQL)
                ' A result of 0 counts as failure. The form stays open with Retry so the user can
                ' try again.
                If result = 0 Then
                    Me.DialogResult = Windows.Forms.DialogResult.Retry
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 1, "1") & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Else
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                    Me.Close()
                End If
            Else
                MessageBox.Show("ชื่อตำแหน่งกรรมการตรวจรับ (ภาษาไทย) ซ้ำ", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Validation runs in order: empty name first, then a duplicate among the other rows, and the
    ''' update is built only if both pass.
    ''' </summary>
    Private Sub UpdateID()
        Dim db As New BelsaVik.Database.DbExecute
        If txtACQPositionNameTh.Text = "" Then
            MessageBox.Show(Me.getMessage("กรุณาระบุชื่อตำแหน่งกรรมการตรวจรับ (ภาษาไทย)"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)

        ElseIf Not CheckPosOther(txtACQPositionNameTh.Text) Then
            MessageBox.Show("ชื่อตำแหน่งกรรมการตรวจรับ (ภาษาไทย) ซ้ำ", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Else
            strSQL = " update lib_acqposition set "
            strSQL &= " positionnamethai = '" & Replace(txtACQPositionNameTh.Text, "'", "''") & "' ,"
            strSQL &= " positionnameeng = '" & Replace(txtACQPositionNameEng.Text, "'", "''") & "' "
            strSQL &= " where positionid = '" & Replace(PositionID, "'", "''") & "'"
            Dim result As Integer = db.Execute(strSQL)
            If result = 0 Then
                Me.DialogResult = Windows.Forms.DialogResult.Retry
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 2, "1") & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                Me.DialogResult = Windows.Forms.DialogResult.OK
                Me.Close()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Deletes by PositionID. Nothing is shown on failure; the result is reported only through
    ''' DialogResult.
    ''' </summary>
    Private Sub DeleteID()

        delResponse = 0
        Dim db As New BelsaVik.Database.DbExecute
        strSQL = "delete from lib_acqposition "
        strSQL &= " where positionid = '" & Replace(PositionID, "'", "''") & "'"

        Dim result As Integer = db.Execute(strSQL)
        If result = 0 Then
            Me.DialogResult = Windows.Forms.DialogResult.Retry
        Else
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End If

    End Sub


    Private Sub CurrentID(ByVal PID As String)

        Dim db As New BelsaVik.Database.DbExecute()
        Try
            strSQL = "select positionnamethai,positionnameeng "
            strSQL &= " from lib_acqposition "
            strSQL &= " where positionid = '" & Replace(PID, "'", "''") & "'"
            Dim dbWS As DataTable
            dbWS = db.GetRows(strSQL)
            Me.txtACQPositionNameTh.Text = dbWS.Rows(0)("POSITIONNAMETHAI").ToString()
            Me.txtACQPositionNameEng.Text = dbWS.Rows(0)("POSITIONNAMEENG").ToString()

        Catch ex As Exception
            Me.DialogResult = Windows.Forms.DialogResult.Retry
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 3, "1") & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub btnACQPosition_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnACQPosition.Click
        btnAcqOKSave()

    End Sub
    ''' <summary>
    ''' Modes 1 and 3 close the form only when the write succeeds, so validation messages leave the
    ''' dialog open for correction.
    ''' </summary>
    Private Sub btnAcqOKSave()

        Select Case _mode
            Case 1
                InsertNew()
            Case 3
                UpdateID()
            Case 2
                Me.DialogResult = Windows.Forms.DialogResult.OK
                Me.Close()
        End Select
    End Sub
    ''' <summary>
    ''' Closing returns Retry, the same result as a failed write, so a caller cannot tell a cancel
    ''' from a failure by DialogResult alone.
    ''' </summary>
    Private Sub btnACQPositionClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnACQPositionClose.Click
        Me.DialogResult = Windows.Forms.DialogResult.Retry
        Me.Close()
    End Sub
End Class
