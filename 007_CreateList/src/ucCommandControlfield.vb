''' <summary>
''' A user control that lets the user pick a command, a field from the leader, 007 or 008 tables,
''' and a value, then reports the choice through CommandClick. The constructor loads the commands
''' once. Each choice in cmbType reloads the field rows into dtField. Choosing a field decides
''' whether the value is typed freely or picked from a popup list built from that field's own SQL.
''' dtField is shared by the position, value and preview handlers, so a type must be loaded before
''' they run.
''' </summary>
Public Class ucCommandControlfield

    Dim strSQL As String = ""
    Dim dtCmd As DataTable
    ''' <summary>
    ''' Holds the field rows for the current type. An empty fieldsql marks a variable field;
    ''' otherwise the SQL supplies the allowed values.
    ''' </summary>
    Dim dtField As DataTable

    Private Enum CtrlType
        Leader
        Tag007
        Tag008
    End Enum

    Public Event CommandClick(e As CmdCtfEventArgs)

    Public Class CmdCtfEventArgs
        Public FieldID As String
        Public CommandID As String
        Public Value As String
    End Class

    Public Sub New()
        InitializeComponent()
        Me.getCommand()
        ' Setting the index fires cmbType_SelectedIndexChanged, which fills cmbPosition. It comes
        ' after getCommand so cmbCommand is already bound when a fixed field selects "Change
        ' field".
        Me.cmbType.SelectedIndex = 0
    End Sub

    Private Sub getCommand()
        strSQL = "select cmdname, cmdid, req2val from lib_gbcommand where cmdtype=:Type"
        Dim db As New BelsaVik.Database.DbExecute
        ' Only commands whose cmdtype is '2' are listed, passed as a bound parameter.
        dtCmd = db.GetRows(strSQL, New BelsaVik.Database.SQLParam() {New BelsaVik.Database.SQLParam(":Type", "2", Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100)})
        If dtCmd Is Nothing Then
            Dim strError As String = db.GetError
            If strError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "11", 0, 1, "1") & vbCrLf & strError, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
        End If
        cmbCommand.DisplayMember = "cmdname"
        cmbCommand.ValueMember = "cmdid"
        cmbCommand.DataSource = dtCmd
    End Sub

    Private Sub getPosotion(ByVal type As CtrlType)
        strSQL = "select listfieldname, fieldid, fieldsql "
        strSQL &= "from lib_crlfield a, lib_crltable b "
        strSQL &= "where a.tableid=b.tableid and "
        ' The type picks one table filter. 007 and 008 match by name prefix, so several tables may
        ' supply rows.
        Select Case type
            Case CtrlType.Leader
                strSQL &= "lower(b.tablename)='v_bibleader' "
            Case CtrlType.Tag007
                strSQL &= "lower(b.tablename) like 'v_bib007%' "
            Case CtrlType.Tag008
                strSQL &= "lower(b.tablename) like 'v_bib008%' "
        End Select
        strSQL &= "order by lower(listfieldname)"

        Dim db As New BelsaVik.Database.DbExecute
        dtField = db.GetRows(strSQL, New BelsaVik.Database.SQLParam() {})
        If dtField Is Nothing Then
            Dim strError As String = db.GetError
            If strError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "11", 0, 2, "1") & vbCrLf & strError, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
        End If
        cmbPosition.DisplayMember = "listfieldname"
        cmbPosition.ValueMember = "fieldid"
        ' Binding the data source fires the position handler, which resets the value box for the
        ' first field.
        cmbPosition.DataSource = dtField
    End Sub

    Private Sub cmbType_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cmbType.SelectedIndexChanged
        ' The item text is compared in lower case, so "Tag 007" matches. Any other text leaves the
        ' position list unchanged.
        Select Case Me.cmbType.SelectedItem.ToString.ToLower
            Case "leader"
                getPosotion(CtrlType.Leader)
            Case "tag 007"
                getPosotion(CtrlType.Tag007)
            Case "tag 008"
                getPosotion(CtrlType.Tag008)
        End Select
    End Sub

    Private Sub cmbPosition_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cmbPosition.SelectedIndexChanged
        ' Finds the selected field's row by fieldid. With no matching row, the (0) index throws.
        Dim strFSQL As String = dtField.Select("fieldid='" & Me.cmbPosition.SelectedValue.ToString & "'")(0).Item("fieldsql").ToString
        If strFSQL = "" Then
            Me.txtFieldType.Text = "Variable field"
            Me.cmbCommand.Enabled = True

            Me.txtValue.ReadOnly = False
        Else
            Me.txtFieldType.Text = "Fixed field"
            ' Fixed fields force the command found by prefix "Change field" and disable the combo.
            ' Preview uses the disabled state to tell the two modes apart.
            Me.cmbCommand.SelectedIndex = Me.cmbCommand.FindString("Change field")
            Me.cmbCommand.Enabled = False

            Me.txtValue.ReadOnly = True
            ' ReadOnly would grey the box; restoring the window colour keeps it looking active,
            ' since a click opens the value menu.
            Me.txtValue.BackColor = SystemColors.Window
        End If

        ' Clearing Tag means a fixed field needs a fresh pick before Preview will raise the event.
        Me.txtValue.Text = ""
        Me.txtValue.Tag = Nothing
    End Sub

    Private Sub txtValue_Enter(sender As Object, e As System.EventArgs) Handles txtValue.Click, txtValue.Enter
        If Me.txtFieldType.Text = "Fixed field" Then
            ' Column 0 of each row becomes the menu text and column 1 the key kept in the item's
            ' Tag.
            Dim dt As DataTable = GlobalFunction.getDataFromSQL(dtField.Select("fieldid='" & Me.cmbPosition.SelectedValue.ToString & "'")(0).Item("fieldsql").ToString)
            ' The location is relative to this control, so it is converted to screen coordinates.
            ' Adding the height opens the menu just below the box.
            Dim pCmb As Point = Me.PointToScreen(txtValue.Location)
            pCmb.Y += Me.txtValue.Height

            ' The menu's Tag records which TextBox cmsValue_ItemClicked fills.
            Me.cmsValue.Tag = Me.txtValue
            Me.cmsValue.Items.Clear()
            For Each dr As DataRow In dt.Rows
                Dim item As New ToolStripMenuItem
                item.Text = dr(0).ToString
                item.Tag = dr(1).ToString
                Me.cmsValue.Items.Add(item)
            Next

            Me.cmsValue.Show(pCmb)
        End If
    End Sub

    Private Sub cmsValue_ItemClicked(sender As Object, e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles cmsValue.ItemClicked
        With CType(Me.cmsValue.Tag, TextBox)
            .Text = e.ClickedItem.Text
            ' The key goes into the TextBox Tag, which Preview sends as the value.
            .Tag = e.ClickedItem.Tag
        End With
    End Sub

    Private Sub btnPreview_Click(sender As System.Object, e As System.EventArgs) Handles btnPreview.Click
        ' An enabled command combo means a variable field, so the typed text is sent.
        If Me.cmbCommand.Enabled Then
            RaiseEvent CommandClick(New CmdCtfEventArgs With {.FieldID = Me.cmbPosition.SelectedValue.ToString, .CommandID = Me.cmbCommand.SelectedValue.ToString, .Value = Me.txtValue.Text})
        Else
            ' A fixed field with no picked item shows a warning and raises no event.
            If Me.txtValue.Tag Is Nothing Then
                MessageBox.Show("กรุณาระบุข้อมูลให้ครบ", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            RaiseEvent CommandClick(New CmdCtfEventArgs With {.FieldID = Me.cmbPosition.SelectedValue.ToString, .CommandID = Me.cmbCommand.SelectedValue.ToString, .Value = CStr(Me.txtValue.Tag)})
        End If
    End Sub
End Class
