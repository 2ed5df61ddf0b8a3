''' <summary>
''' A user control for building one update command: it fills a field list and a command list from
''' database tables, then sets how a value is entered based on the chosen field. Fields with an
''' empty fieldsql take typed values and any command. Other fields lock the command and take values
''' from a popup menu filled by running that SQL. The two loaded tables, dtCmd and dtField, are kept
''' and queried again by the event handlers. Preview raises CommandClick with the chosen IDs and
''' values.
''' </summary>
Public Class ucCommandGeneral
    Public Event CommandClick(ByVal e As CmdGenEventArgs)
    ''' <summary>
    ''' One query buffer shared by both loaders, so each loader overwrites it.
    ''' </summary>
    Dim strSQL As String = ""
    Dim dtCmd, dtField As DataTable

    ''' <summary>
    ''' Commands are loaded before fields because binding cmbField can raise its
    ''' SelectedIndexChanged, and that handler selects an item in cmbCommand and reads dtField.
    ''' </summary>
    Public Sub New(ByVal gbType As GlobalUpdateType)
        InitializeComponent()
        getCommand()
        getField(gbType)
    End Sub

    Private Sub getCommand()
        strSQL = "select cmdname, cmdid, req2val " &
                 "from lib_gbcommand where cmdtype=:Type"
        Dim db As New BelsaVik.Database.DbExecute
        dtCmd = db.GetRows(strSQL, New BelsaVik.Database.SQLParam(":Type", "1", Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100))
        ' The message box and early exit happen only when GetError returns text; otherwise binding
        ' goes ahead with whatever GetRows returned.
        If dtCmd Is Nothing Then
            Dim strError As String = db.GetError
            If strError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "11", 0, 1, "1") & vbNewLine & strError, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
        End If
        cmbCommand.DisplayMember = "cmdname"
        cmbCommand.ValueMember = "cmdid"
        cmbCommand.DataSource = dtCmd
    End Sub

    Private Sub getField(ByVal gbType As GlobalUpdateType)
        strSQL = "select fieldid, listfieldname, tablename, tablefieldname, fieldsql "
        strSQL &= "from lib_crlfield a, lib_crltable b, lib_crllinktable c "
        ' Keeps only fields flagged gbflag=1 for the given type, joined across the field, table
        ' and link-table rows.
        strSQL &= "where a.tableid=b.tableid and b.tableid=c.tableid and typeid=:Type and gbflag=1 "
        strSQL &= "order by lower(listfieldname)"
        Dim db As New BelsaVik.Database.DbExecute
        ' The enum is sent as its integer text, so a member with value 2 binds ":Type" as "2".
        dtField = db.GetRows(strSQL, New BelsaVik.Database.SQLParam(":Type", CInt(gbType).ToString, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100))
        If dtField Is Nothing Then
            Dim strError As String = db.GetError
            If strError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "11", 0, 2, "1") & vbNewLine & strError, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
        End If
        cmbField.DisplayMember = "listfieldname"
        cmbField.ValueMember = "fieldid"
        cmbField.DataSource = dtField
    End Sub

    Private Sub cmbField_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbField.SelectedIndexChanged
        ' The field row is found by fieldid. An empty fieldsql means a freely typed value; any
        ' other text is a query that supplies the allowed values.
        If dtField.Select("fieldid='" & cmbField.SelectedValue.ToString & "'")(0)("fieldsql").ToString = "" Then
            txtFieldType.Text = "Variable field"
            cmbCommand.Enabled = True
            txtValue1.ReadOnly = False
        Else
            txtFieldType.Text = "Fixed field"
            ' FindString matches by prefix, so the first command whose name starts with "Change
            ' field" is forced, and the list is locked.
            cmbCommand.SelectedIndex = cmbCommand.FindString("Change field")
            cmbCommand.Enabled = False
            txtValue1.ReadOnly = True
            txtValue1.BackColor = SystemColors.Window
        End If
        ' Clears both boxes and their Tags so a value picked for the previous field is never sent
        ' with the new one.
        txtValue1.Text = ""
        txtValue1.Tag = Nothing
        txtValue2.Text = ""
        txtValue2.Tag = Nothing
    End Sub

    Private Sub cmbCommand_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbCommand.SelectedIndexChanged
        ' The second value box is enabled only when the chosen command's row has req2val '1'; the
        ' row is matched by display name.
        txtValue2.Enabled = dtCmd.Select("cmdname='" & cmbCommand.Text & "' and req2val='1'").Length > 0
        If dtCmd.Select("cmdname='" & cmbCommand.Text & "' and req2val='1'").Length > 0 Then
            txtValue2.Enabled = True
        Else
            txtValue2.Enabled = False
        End If
    End Sub

    Private Sub txtValue1_Enter(sender As Object, e As EventArgs) Handles txtValue1.Enter, txtValue1.Click
        If txtFieldType.Text = "Fixed field" Then
            ' The fieldsql row is found by display name here. Column 0 of the result is shown in
            ' the menu and column 1 is kept in the item's Tag.
            Dim dtResult As DataTable = GlobalFunction.getDataFromSQL(dtField.Select("listfieldname='" & cmbField.Text & "'")(0)("fieldsql").ToString)
            ' Converts the box's position to screen coordinates and moves down by its height, so
            ' the menu opens just below the box.
            Dim p As Point = Me.PointToScreen(txtValue1.Location)
            p.Y += txtValue1.Height
            ' Stores the target box so ItemClicked knows which TextBox to fill.
            cmsValue.Tag = txtValue1
            cmsValue.Items.Clear()
            Dim item As ToolStripItem
            For Each r As DataRow In dtResult.Rows
                item = New ToolStripMenuItem
                item.Text = r(0).ToString
                item.Tag = r(1).ToString
                cmsValue.Items.Add(item)
            Next
            cmsValue.Show(p)
        End If
    End Sub

    Private Sub cmsValue_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles cmsValue.ItemClicked
        ' The Text shows the chosen label, while the Tag keeps the value that Preview sends.
        With CType(cmsValue.Tag, TextBox)
            .Text = e.ClickedItem.Text
            .Tag = e.ClickedItem.Tag
        End With
    End Sub

    Private Sub btnPreview_Click(sender As Object, e As EventArgs) Handles btnPreview.Click
        ' Variable fields send the typed text. Fixed fields send the Tag values picked from the
        ' menu. Value2 is empty whenever the second box is disabled.
        If txtFieldType.Text <> "Fixed field" Then
            RaiseEvent CommandClick(New CmdGenEventArgs With {.FieldID = cmbField.SelectedValue.ToString, _
                                                              .CommandID = cmbCommand.SelectedValue.ToString, _
                                                              .Value = txtValue1.Text, _
                                                              .Value2 = If(txtValue2.Enabled, txtValue2.Text, "")})
        Else
            ' A Nothing Tag means no menu item was picked since the field last changed, so a
            ' warning is shown and no event is raised.
            If txtValue1.Tag Is Nothing Then
                MessageBox.Show("กรุณาระบุข้อมูลให้ครบ", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            RaiseEvent CommandClick(New CmdGenEventArgs With {.FieldID = cmbField.SelectedValue.ToString, _
                                                              .CommandID = cmbCommand.SelectedValue.ToString, _
                                                              .Value = CType(txtValue1.Tag, String), _
                                                              .Value2 = If(txtValue2.Enabled, CType(txtValue2.Tag, String), "")})
        End If

    End Sub

    ''' <summary>
    ''' Event payload holding string IDs and values. Value2 holds text only when the chosen command
    ''' needs a second value.
    ''' </summary>
    Public Class CmdGenEventArgs
        ''' <summary>
        ''' ชื่อ Field ที่ต้องการ update
        ''' </summary>
        Public FieldID As String
        ''' <summary>
        ''' ประเภท Command
        ''' </summary>
        Public CommandID As String
        ''' <summary>
        ''' ค่าใหม่ของ Field ที่ต้องการ update
        ''' </summary>
        Public Value As String
        ''' <summary>
        ''' ค่าใหม่ กรณี field มี 4 รูปแบบ
        ''' </summary>
        Public Value2 As String
    End Class

End Class
