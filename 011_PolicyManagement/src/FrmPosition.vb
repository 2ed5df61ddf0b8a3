' Dialog for adding, viewing or editing one position record, with mode set by the constructor's
' second argument. The constructor fills the status and line combo boxes first; Refresh then sets
' the caption and which fields can be edited, and in view and edit modes loads the record into the
' controls and into PS. SavePosition checks the input, then either builds a new Position and calls
' SetPosition, or writes the controls back into the loaded PS and calls UpdatePosition. So the
' edit path needs Refresh to have loaded PS before a save.
Imports PolicyLib

Public Class FrmPosition
    Const Formid As Integer = 84
    ''' <summary>
    ''' Set by CurrentPosition in view and edit modes, or by SavePosition in add mode; the update
    ''' branch reuses the loaded instance.
    ''' </summary>
    Dim PS As Position
    ''' <summary>
    ''' Refresh handles 1 as add, 2 as read-only view and 3 as edit; any other value leaves the form
    ''' unchanged.
    ''' </summary>
    Dim mode As Integer
    Dim KeyID As String
    Dim dtstatus As DataTable
     
    Public Sub New(ByVal _KeyID As String, ByVal _mode As Integer)

        ' This call is required by the designer.
        InitializeComponent()

        mode = _mode
        KeyID = _KeyID
        ' Loads the combos before any Refresh, so that CurrentPosition can select the saved line
        ' and status by value.
        load_combo()
    End Sub

    Public Overrides Sub Refresh()
        Select Case mode
            Case 1
                Me.Text = getMessage("เพิ่มข้อมูลตำแหน่ง")
                txtPositionTH.ReadOnly = False
                txtPositionEng.ReadOnly = False
                txtPositionDesc.ReadOnly = False
                cboPositionLine.Enabled = True
            Case 2
                Me.Text = getMessage("ข้อมูลตำแหน่ง")
                btnPositionSve.Visible = False

                txtPositionTH.ReadOnly = True
                txtPositionEng.ReadOnly = True
                txtPositionDesc.ReadOnly = True
                cboPositionLine.Enabled = False


                CurrentPosition(KeyID)
            Case 3
                Me.Text = getMessage("แก้ไขข้อมูลตำแหน่ง")
                txtPositionTH.ReadOnly = False
                txtPositionEng.ReadOnly = False
                txtPositionDesc.ReadOnly = False
                cboPositionLine.Enabled = True

                CurrentPosition(KeyID)
        End Select
    End Sub

    Private Sub CurrentPosition(ByVal positionKey As String)
        Try
            PS = New Position(positionKey)

            txtPositionTH.Text = PS.NAMETH
            txtPositionEng.Text = PS.NAMEEN
            txtPositionDesc.Text = PS.DESCRIPTION
            ' Selecting by value only works because load_combo has already bound ValueMember to
            ' LINEID and ID.
            cboPositionLine.SelectedValue = PS.LineID
            cboPostionStatus.SelectedValue = PS.Statusid
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", Formid, 1, "0") + vbNewLine + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)

        End Try
    End Sub

    Private Sub SavePosition()
        Try
            If txtPositionTH.Text = "" Then
                MessageBox.Show(getMessage("กรุุณาระบุชื่อประเภทสมาชิก (ไทย)"))
                txtPositionTH.Select()
               
                Exit Sub
            End If
            If cboPositionLine.SelectedIndex = -1 Then
                MessageBox.Show(getMessage("กรุุณาระบุสายการปฏิบัติงาน"))
                cboPositionLine.Select()
                Exit Sub
            End If
            If cboPostionStatus.SelectedIndex = -1 Then
                MessageBox.Show(getMessage("กรุุณาระบุสถานะ"))
                cboPostionStatus.Select()
                Exit Sub
            End If


            If mode = 1 Then
                PS = New Position()
                PS.NAMETH = txtPositionTH.Text
                PS.NAMEEN = txtPositionEng.Text
                PS.DESCRIPTION = txtPositionDesc.Text
                ' Stores the index, not the value; this matches the ID only because load_combo
                ' adds "0" at index 0 and "1" at index 1.
                PS.Statusid = cboPostionStatus.SelectedIndex
                PS.LineID = CInt(cboPositionLine.SelectedValue)

                If PS.SetPosition() = True Then
                    ' On a modal dialog this closes the form with OK; if the call returns False,
                    ' the form stays open.
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                End If
            Else
                PS.NAMETH = txtPositionTH.Text
                PS.NAMEEN = txtPositionEng.Text
                PS.DESCRIPTION = txtPositionDesc.Text
                PS.Statusid = cboPostionStatus.SelectedIndex
                PS.LineID = CInt(cboPositionLine.SelectedValue)
                If PS.UpdatePosition() = True Then
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", Formid, 2, "0") + vbNewLine + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Public Sub load_combo()
        '*** STATUS ***
        dtstatus = New DataTable
        dtstatus.Columns.Add("ID")
        dtstatus.Columns.Add("Name")

        Dim cac As DataRow = dtstatus.NewRow
        cac.Item("ID") = "0"
        cac.Item("Name") = getMessage("ไม่ใช้งาน")
        dtstatus.Rows.Add(cac)

        Dim cac1 As DataRow = dtstatus.NewRow
        cac1.Item("ID") = "1"
        cac1.Item("Name") = getMessage("ใช้งาน")
        dtstatus.Rows.Add(cac1)

        If Not IsNothing(dtstatus) Then
            cboPostionStatus.DataSource = dtstatus
            cboPostionStatus.ValueMember = "ID"
            cboPostionStatus.DisplayMember = "Name"
            ' Starts with no status chosen, so the check in SavePosition makes the user pick one.
            cboPostionStatus.SelectedIndex = -1
        End If
        '------------------------------
        '*** LINE ***
        Dim dt As DataTable = mline.GetAllLine
        Dim activeRows As DataRow() = dt.Select("Linestatus = 1")
        If activeRows.Length > 0 Then
            ' CopyToDataTable throws when given no rows, so an empty result falls back to Clone,
            ' which keeps the columns but has no rows.
            dt = activeRows.CopyToDataTable
        Else
            dt = dt.Clone
        End If
        If Not IsNothing(dt) Then
            cboPositionLine.DataSource = dt
            cboPositionLine.ValueMember = "LINEID"
            cboPositionLine.DisplayMember = "LINENAMETHAI"
        End If
        ' Clears any selection made by binding, so the line must be chosen on purpose.
        cboPositionLine.SelectedIndex = -1
        '------------------------------
    End Sub

    Private Sub btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPositionSve.Click
        SavePosition()
    End Sub


    Private Sub btnPositionClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPositionClose.Click
        Me.Close()
    End Sub

    Private Sub txtTH_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPositionTH.GotFocus, txtPositionDesc.GotFocus
        ' Thai-name and description boxes pass "T", and the English-name box passes "E".
        ChangeKeyBoard("T")
    End Sub

    Private Sub txtEn_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPositionEng.GotFocus
        ChangeKeyBoard("E")
    End Sub

 
End Class
