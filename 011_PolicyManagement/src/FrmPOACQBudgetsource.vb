' Dialog for adding, viewing, editing or deactivating one budget source row in the Oracle table
' lib_acqbudgetsource. The constructor takes the record id and a mode (1 add, 2 view, 3 edit, 4
' deactivate). It fills the status combo, sets up the fields for that mode and, for view and edit,
' loads the row. The save button runs a duplicate-name query, then btnOKSaveCase sends the work to
' the insert or update for the same mode. Each database step reports success by setting
' DialogResult to OK and closing, and failure by setting Retry and showing a code built from
' FormID.
Imports BelsaVik.Database
Imports Oracle.ManagedDataAccess.Client
Public Class FrmPOACQBudgetsource
    ''' <summary>
    ''' Shared SQL text buffer; each method overwrites it before running its own statement, so no
    ''' query depends on text left by an earlier one.
    ''' </summary>
    Private strSQL As String = ""
    ''' <summary>
    ''' Middle part of every error code shown by this form; for example, an insert failure is shown
    ''' as 01.16.2.1.
    ''' </summary>
    Private Const FormID As Integer = 16
    Private BGsourceID As String
    ''' <summary>
    ''' Mode chosen by the caller: 1 add, 2 view, 3 edit, 4 deactivate; both the constructor and the
    ''' save path branch on it.
    ''' </summary>
    Private mode As Integer
    Dim dt_status As DataTable

    Sub New(ByVal id As String, ByVal _mode As Integer)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        BGsourceID = id
        mode = _mode
        ' Must run before CurrentBGSource, because loading a row sets cboStatus.SelectedValue and
        ' that needs the combo's data source to be bound first.
        Load_combo()

        Select Case mode
            Case 1
                Me.Text = getMessage("เพิ่มแหล่งที่มาของงบประมาณ")
                btnOkSave.Text = getMessage("บันทึก")

                txtBGSourceName.ReadOnly = False
                txtBGSourceNameEng.ReadOnly = False
                txtBGSourceName.BorderStyle = BorderStyle.Fixed3D
                txtBGSourceNameEng.BorderStyle = BorderStyle.Fixed3D
                txtBGSourceName.BackColor = SystemColors.Window
                txtBGSourceNameEng.BackColor = SystemColors.Window
                txtBGSourceName.Select()
            Case 2
                Me.Text = getMessage("แหล่งที่มาของงบประมาณ")
                btnOkSave.Text = getMessage("ตกลง")
                ' In view mode the fields are read-only and the only button left just closes with
                ' OK.
                btnCancel.Visible = False
                cboStatus.Enabled = False
                txtBGSourceName.ReadOnly = True
                txtBGSourceNameEng.ReadOnly = True
                txtBGSourceName.BackColor = SystemColors.Control
                txtBGSourceNameEng.BackColor = SystemColors.Control
                Call CurrentBGSource(BGsourceID)

                btnOkSave.Select()
            Case 3
                Me.Text = getMessage("แก้ไขแหล่งที่มาของงบประมาณ")

                btnOkSave.Text = getMessage("บันทึก")
                txtBGSourceName.ReadOnly = False
                txtBGSourceNameEng.ReadOnly = False
                txtBGSourceName.BorderStyle = BorderStyle.Fixed3D
                txtBGSourceNameEng.BorderStyle = BorderStyle.Fixed3D
                txtBGSourceName.BackColor = SystemColors.Window
                txtBGSourceNameEng.BackColor = SystemColors.Window
                txtBGSourceName.Select()
                CurrentBGSource(BGsourceID)

            ' Mode 4 deactivates the row straight away from the constructor, without loading it
            ' into the fields.
            Case 4
                deleteBGSource()

        End Select

    End Sub

    ''' <summary>
    ''' Builds a two-row status table keyed on ID, with '0' for inactive and '1' for active,
    ''' matching the useflag values written to the database. The display column follows Lang: TH
    ''' shows the Thai text, and any other value shows the English one.
    ''' </summary>
    Sub Load_combo()

        Try

            dt_status = New DataTable
            dt_status.Columns.Add("ID")
            dt_status.Columns("ID").Unique = True
            dt_status.PrimaryKey = New DataColumn() {dt_status.Columns("ID")}
            dt_status.Columns.Add("THAI")
            dt_status.Columns.Add("ENG")

            dt_status.Rows.Add("0", getMessage("ไม่ใช้งาน"), "Close")
            dt_status.Rows.Add("1", getMessage("ใช้งาน"), "Open")

            cboStatus.DataSource = dt_status
            cboStatus.ValueMember = "ID"
            If UCase(Lang) = "TH" Then
                cboStatus.DisplayMember = "THAI"
            Else
                cboStatus.DisplayMember = "ENG"
            End If

        Catch ex As Exception
            ' Retry marks the dialog as not completed for the caller.
            Me.DialogResult = Windows.Forms.DialogResult.Retry
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 1, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try

    End Sub
    ''' <summary>
    ''' Adds a new row from the form fields; bgsourceid is not in the column list, so this form
    ''' never sets the new row's id.
    ''' </summary>
    Private Sub InsertNewBG()
        ' The name is checked after trimming, as the saved value is trimmed.
        If Trim(txtBGSourceName.Text).Length = 0 Then
            MessageBox.Show(getMessage("กรุณาระบุชื่อแหล่งที่มาของงบประมาณ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        Dim Pdb As New DbExecute

        strSQL = "insert into lib_acqbudgetsource("
        strSQL &= " bgsourcename,"
        strSQL &= " bgsourcenameeng,"
        strSQL &= " useflag "
        strSQL &= " ) values("
        strSQL &= "  :bgsourcename"
        strSQL &= "  ,:bgsourcenameeng"
        strSQL &= "  ,:useflag)"

        Pdb.Execute(strSQL, New SQLParam(":bgsourcename", Trim(txtBGSourceName.Text), OracleDbType.Varchar2, 4000), _
                    New SQLParam(":bgsourcenameeng", Trim(txtBGSourceNameEng.Text), OracleDbType.Varchar2, 4000), _
                    New SQLParam(":useflag", cboStatus.SelectedValue.ToString, OracleDbType.Varchar2, 100))

        ' An empty GetError means the statement succeeded; on failure the code shown is 01.16.2.1.
        If Pdb.GetError <> "" Then
            Me.DialogResult = Windows.Forms.DialogResult.Retry
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 2, 1) & vbNewLine & Pdb.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Else
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub
    ''' <summary>
    ''' Writes the edited names and status back to the row whose id was passed to the constructor;
    ''' names are trimmed as on insert.
    ''' </summary>
    Private Sub UpdateBG()
        Dim Pdb As New DbExecute

        strSQL = "update lib_acqbudgetsource set "
        strSQL &= " bgsourcename = :bgsourcename"
        strSQL &= " ,bgsourcenameeng = :bgsourcenameeng"
        strSQL &= " ,useflag = :useflag"
        strSQL &= " where bgsourceid = :bgsourceid"

        Pdb.Execute(strSQL, New SQLParam(":bgsourcename", Trim(txtBGSourceName.Text), OracleDbType.Varchar2, 4000), _
                    New SQLParam(":bgsourcenameeng", Trim(txtBGSourceNameEng.Text), OracleDbType.Varchar2, 4000), _
                    New SQLParam(":useflag", cboStatus.SelectedValue.ToString, OracleDbType.Varchar2, 100), _
                    New SQLParam(":bgsourceid", BGsourceID, OracleDbType.Varchar2, 100))
        If Pdb.GetError <> "" Then
            Me.DialogResult = Windows.Forms.DialogResult.Retry
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 3, 1) & vbNewLine & Pdb.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Else
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub
    ''' <summary>
    ''' Soft delete: the row is kept and only marked inactive. Because of the useflag = '1'
    ''' condition, an id that is already inactive or does not exist updates nothing, which is not an
    ''' error, so the dialog still closes with OK.
    ''' </summary>
    Private Sub deleteBGSource()

        Dim Pdb As New DbExecute
        strSQL = " update lib_acqbudgetsource "
        strSQL &= " set useflag = '0' "
        strSQL &= " where bgsourceid = :bgsourceid"
        strSQL &= " and useflag = '1' "

        Pdb.Execute(strSQL, New SQLParam(":bgsourceid", BGsourceID, OracleDbType.Varchar2, 100))

        If Pdb.GetError <> "" Then
            Me.DialogResult = Windows.Forms.DialogResult.Retry
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 4, 1) & vbNewLine & Pdb.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Else
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End If

    End Sub
    ''' <summary>
    ''' Reads one row by id into the fields. If the table is Nothing and there is no error text,
    ''' nothing is shown; if there are zero rows, a not-found message appears and the fields stay
    ''' empty.
    ''' </summary>
    Private Sub CurrentBGSource(ByVal BGsourceID As String)
        Dim Pdb As New DbExecute

        strSQL = "select bgsourceid,bgsourcename,bgsourcenameeng,useflag "
        strSQL &= " from lib_acqbudgetsource "
        strSQL &= " where bgsourceid = :bgsourceid"

        Dim dt As DataTable = Pdb.GetRows(strSQL, New SQLParam(":bgsourceid", BGsourceID, OracleDbType.Varchar2, 100))
        If dt Is Nothing Then
            If Pdb.GetError <> "" Then
                Me.DialogResult = Windows.Forms.DialogResult.Retry
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 5, 1) & vbNewLine & Pdb.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        ElseIf dt.Rows.Count = 0 Then
            MessageBox.Show(getMessage("ไม่พบข้อมูล"))
        Else
            Dim dr As DataRow = dt.Rows(0)
            txtBGSourceName.Text = dr!BGSOURCENAME.ToString
            txtBGSourceNameEng.Text = dr!BGSOURCENAMEENG.ToString
            cboStatus.SelectedValue = CInt(dr!USEFLAG)
        End If
    End Sub

    ''' <summary>
    ''' Before saving, checks for another row with the same trimmed Thai name and the same selected
    ''' status. Because status is part of the match, a name used only by an inactive row does not
    ''' block adding it as active. In edit mode the record's own id is left out of the check.
    ''' </summary>
    Private Sub btnOkSave_Click(sender As System.Object, e As System.EventArgs) Handles btnOkSave.Click
        Try
            Dim Pdb As New DbExecute
            strSQL = "select bgsourcename from lib_acqbudgetsource where USEFLAG=:useflag"
            strSQL &= " and bgsourcename=:bgsourcename"

            Dim params As New List(Of SQLParam) From {New SQLParam(":useflag", cboStatus.SelectedValue.ToString, OracleDbType.Varchar2, 100), _
                                                      New SQLParam(":bgsourcename", Trim(txtBGSourceName.Text), OracleDbType.Varchar2, 4000)}
            ' When editing, the record being edited does not count as a duplicate of itself.
            If mode = 3 Then
                strSQL &= " and bgsourceid <> :bgsourceid"
                params.Add(New SQLParam(":bgsourceid", BGsourceID, OracleDbType.Varchar2, 100))
            End If
            ' An empty result is treated as no match; any non-empty result counts as a duplicate.
            Dim sStatus As String = Pdb.GetResult(strSQL, params.ToArray)

            ' View mode runs the query but ignores its result, since nothing is saved.
            If mode = 2 Then
                Call btnOKSaveCase()
            Else
                'is there already such a name ?
                If sStatus = "" Then

                Else
                    MessageBox.Show(getMessage("ชื่อแหล่งที่มาของงบประมาณ (ภาษาไทย) ซ้ำ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If
                Call btnOKSaveCase()
            End If


        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 6, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    ''' <summary>
    ''' Carries out the action for the current mode once the duplicate check has passed; mode 4
    ''' matches no case, so the save button does nothing in that mode.
    ''' </summary>
    Private Sub btnOKSaveCase()
        Select Case mode
            Case 1
                Call InsertNewBG()
                Exit Select
            Case 3
                Call UpdateBG()
                Exit Select
            Case 2
                Me.DialogResult = Windows.Forms.DialogResult.OK
                Me.Close()
                Exit Select
        End Select
    End Sub

    ''' <summary>
    ''' Cancel returns Retry, the same result as a failed save, so the caller cannot tell the two
    ''' apart by DialogResult alone.
    ''' </summary>
    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Retry
        Me.Close()
    End Sub
End Class
