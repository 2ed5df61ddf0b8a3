''' <summary>
''' A dialog that adds, views or edits one mline record, depending on the mode and key passed to the
''' constructor. The constructor fills the status combo first. Refresh then sets the title and which
''' controls are editable, and in modes 2 and 3 it loads the record through CurrentLine. Save runs
''' SaveLine, which checks the input and then either builds a fresh mline and calls SetLine, or
''' updates the instance held in LN with UpdateLine. Success sets DialogResult to OK, and exceptions
''' show a code built from Formid and an ActionOnError value, plus the message.
''' </summary>
Public Class FrmLine
    Private Const Formid As Integer = 82
    Dim LN As mline
    Dim mode As Integer
    Dim KeyID As String
    Dim dtstatus As DataTable
    Public Sub New(ByVal _KeyID As String, ByVal _mode As Integer)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        mode = _mode
        KeyID = _KeyID
        ' The combo must have its two rows before Refresh can select one from the loaded record.
        load_combo()
    End Sub
    Public Overrides Sub Refresh()
        MyBase.Refresh()

        Select Case mode
            Case 1  'new

                Me.Text = getMessage("เพิ่มสายการปฏิบัติงาน")


                txtLineTH.ReadOnly = False
                txtLineEng.ReadOnly = False
                cboLineStatus.Enabled = True

            Case 2  'view
                Me.Text = getMessage("ข้อมูลสายการปฏิบัติงาน")

                btnLineSave.Visible = False

                txtLineTH.ReadOnly = True
                txtLineEng.ReadOnly = True
                cboLineStatus.Enabled = False

                ' CurrentLine also stores the loaded object in LN, though view mode never saves
                ' it.
                Call CurrentLine(KeyID)

            Case 3 'edit
                Me.Text = getMessage("แก้ไขสายการปฏิบัติงาน")


                txtLineTH.ReadOnly = False
                txtLineEng.ReadOnly = False
                cboLineStatus.Enabled = True

                Call CurrentLine(KeyID)
        End Select
    End Sub
    Private Sub CurrentLine(ByVal keyid As String)
        Try
            LN = New mline(keyid)
            txtLineTH.Text = LN.NAMETH
            txtLineEng.Text = LN.NAMEEN

            ' Statusid is used as a row position, not matched against the ID column. It lines up
            ' only because load_combo adds ID 0 first and ID 1 second, so Statusid 1 selects the
            ' second row.
            cboLineStatus.SelectedIndex = LN.Statusid
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", Formid, ActionOnError.Load, "0") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub
    Private Sub SaveLine()
        Try

            If txtLineTH.Text = "" Then
                MessageBox.Show(getMessage("กรุุณาระบุชื่อสายปฏิบัติงาน (ไทย)"))
                txtLineTH.Select()
                Exit Sub
            End If
            ' -1 is what load_combo leaves, so a new record cannot be saved until a status is
            ' picked.
            If cboLineStatus.SelectedIndex = -1 Then
                MessageBox.Show(getMessage("กรุุณาระบุสถานะ"))
                cboLineStatus.Select()
                Exit Sub
            End If
            If mode = 1 Then    'new
                LN = New mline
                LN.NAMETH = txtLineTH.Text
                LN.NAMEEN = txtLineEng.Text
                LN.Statusid = cboLineStatus.SelectedIndex

                ' If SetLine returns False, the dialog stays open and shows nothing.
                If LN.SetLine() Then
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                    Exit Sub
                End If

            ElseIf mode = 3 Then    'modify

                ' Edit mode reuses the object CurrentLine loaded during Refresh, so the update
                ' goes to that same record.
                LN.NAMETH = txtLineTH.Text
                LN.NAMEEN = txtLineEng.Text
                LN.Statusid = cboLineStatus.SelectedIndex

                If LN.UpdateLine() Then
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                    Exit Sub
                End If
            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", Formid, ActionOnError.Save, "0") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub btn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnLineSave.Click
        Call SaveLine()
    End Sub
    Sub load_combo()
        dtstatus = New DataTable
        dtstatus.Columns.Add("ID")
        dtstatus.Columns.Add("Name")

        Dim row As DataRow = dtstatus.NewRow()
        row("ID") = "0"
        row("Name") = getMessage("ไม่ใช้งาน")
        dtstatus.Rows.Add(row)

        Dim row2 As DataRow = dtstatus.NewRow()
        row2("ID") = "1"
        row2("Name") = getMessage("ใช้งาน")
        dtstatus.Rows.Add(row2)

        If Not IsNothing(dtstatus) Then
            cboLineStatus.DataSource = dtstatus
            cboLineStatus.ValueMember = "ID"
            cboLineStatus.DisplayMember = "Name"
            ' Binding selects the first row, so clearing it here makes SaveLine's -1 check catch
            ' an unset status.
            cboLineStatus.SelectedIndex = -1
        End If
    End Sub


    Private Sub btnLineClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLineClose.Click
        Me.Close()
    End Sub
    Private Sub txtTH_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLineTH.GotFocus
        ' Each text box passes its own code to POMod.ChangeKeyBoard when it gains focus.
        Call POMod.ChangeKeyBoard("T")
    End Sub
    Private Sub txtEn_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLineEng.GotFocus
        Call POMod.ChangeKeyBoard("E")
    End Sub
End Class
