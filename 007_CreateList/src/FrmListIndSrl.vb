''' <summary>
''' A dialog that builds one filter condition on an indicator of a three-character tag. The user
''' types a tag ID, picks position 1 or 2 with radio buttons, picks a condition symbol, and picks a
''' value from a context menu filled from LIB_SRLJINDICATOR for that tag and position. Changing the
''' tag or the position reloads the condition list for the chosen field and clears the value. OK
''' copies the choices into the read-only properties and closes with DialogResult.OK, so callers
''' read them after the dialog returns.
''' </summary>
Public NotInheritable Class FrmListIndSrl
    ''' <summary>
    ''' Used as the second part of the error code shown by getIndicator.
    ''' </summary>
    Private Const formID As Integer = 23

    Public ReadOnly Property FieldID As String
        Get
            Return _fieldID
        End Get
    End Property
    Public ReadOnly Property CondID As String
        Get
            Return _condID
        End Get
    End Property
    Public ReadOnly Property Value As String
        Get
            Return _value
        End Get
    End Property
    Public ReadOnly Property Display As String
        Get
            Return _display
        End Get
    End Property
    Public ReadOnly Property FieldTagID As String
        Get
            Return _fieldTagID
        End Get
    End Property
    Public ReadOnly Property CondTagID As String
        Get
            Return _condTagID
        End Get
    End Property
    Public ReadOnly Property ValueTagID As String
        Get
            Return _valueTagID
        End Get
    End Property

    Private _fieldID As String = ""
    Private _condID As String = ""
    Private _value As String = ""
    Private _display As String = ""
    Private _fieldTagID As String = ""
    Private _condTagID As String = ""
    Private _valueTagID As String = ""
    Private strSQL As String
    Private dlgList As New clsListDialog
    Private dtAllField As List(Of Field)
    Private dtAllCond As List(Of Cond)

    Public Sub New()
        InitializeComponent()
        dtAllField = dlgList.getField({"V_SRLJTAGLIST"})
        ' Starts on the first symbol so SelectedItem has a value when OK is clicked.
        Me.cmbCondition.SelectedIndex = 0
    End Sub

    Private Function getIndicator(tagid As String, position As String) As List(Of String)
        Dim dtAll As New List(Of String)
        strSQL = "select indicatorcode from LIB_SRLJINDICATOR where tagid=:TagID and indicatorno=:IndNo order by indicatorcode"
        Dim db As New BelsaVik.Database.DbExecute
        Dim dt As DataTable = db.GetRows(strSQL,
                                         New BelsaVik.Database.SQLParam(":TagID", tagid, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100),
                                         New BelsaVik.Database.SQLParam(":IndNo", position, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100)
                                         )
        If dt Is Nothing Then
            Dim dbMsg As String = db.GetError
            If dbMsg <> Nothing Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "11", formID, 1, "1") & vbCrLf & dbMsg, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return Nothing
            End If
        End If
        dtAll = dt.AsEnumerable().Select(Function(row) row.Field(Of String)("indicatorcode")).ToList()
        Return dtAll
    End Function

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        ' The field ID is the Tag of whichever position radio button is checked.
        _fieldID = If(Me.rdbPos1.Checked = True, Me.rdbPos1.Tag, Me.rdbPos2.Tag).ToString
        ' The condition list exists only after rdbPos_CheckedChanged has seen a three-character
        ' tag; until then OK does nothing and the dialog stays open.
        If dtAllCond Is Nothing Then Return
        ' Maps the shown symbol back to the condID of the first matching condition.
        _condID = (From cond In dtAllCond
                    Where cond.condSymbol = CStr(Me.cmbCondition.SelectedItem)
                    Select cond.condID)(0)
        ' The stored value is the Tag set by a menu click, while the visible text only becomes the
        ' display string.
        _value = Me.txtValue1.Tag
        _display = Me.txtValue1.Text
        _fieldTagID = Me.txtTagID.Tag.ToString
        _condTagID = "1"
        _valueTagID = Me.txtTagID.Text.Trim()

        Me.DialogResult = DialogResult.OK
    End Sub
    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub

    Private Sub txtTagID_TextChanged(sender As Object, e As EventArgs) Handles txtTagID.TextChanged
        ' Reruns the position handler with the checked radio button as sender, so a new tag also
        ' reloads the conditions.
        rdbPos_CheckedChanged(If(Me.rdbPos1.Checked = True, Me.rdbPos1, Me.rdbPos2), EventArgs.Empty)
    End Sub

    Private Sub rdbPos_CheckedChanged(sender As Object, e As EventArgs) Handles rdbPos1.CheckedChanged, rdbPos2.CheckedChanged
        If dtAllField Is Nothing Then Return
        ' Waits until the trimmed tag is exactly three characters long.
        If Me.txtTagID.Text.Trim.Length <> 3 Then Return
        Dim field As Field = (From row In dtAllField
                                Where row.fieldID = CType(sender, RadioButton).Tag.ToString
                                ).ElementAtOrDefault(0)
        dtAllCond = dlgList.getCond(field.fieldID)
        ' Clears the value because an earlier pick may not belong to the new tag or position.
        Me.txtValue1.Text = ""
        Me.txtValue1.Tag = Nothing
    End Sub

    Private Sub txtValue1_Enter(sender As Object, e As EventArgs) Handles txtValue1.Enter
        If Me.txtTagID.Text.Trim.Length <> 3 Then Return
        Dim lstValue As List(Of String) = getIndicator(txtTagID.Text.Trim(), If(rdbPos1.Checked = True, "1", "2"))
        ' The menu is cleared before the early return, so codes from an earlier tag are never
        ' shown again.
        Me.cmsValue.Items.Clear()
        If lstValue Is Nothing Then Return
        For Each itm As String In lstValue
            Dim mnu As ToolStripItem = New ToolStripMenuItem
            mnu.Text = itm
            mnu.Tag = itm
            Me.cmsValue.Items.Add(mnu)
        Next
        ' Passes the text box height as the vertical offset for where the menu appears.
        Me.cmsValue.Show(dlgList.Offset(Me, txtValue1, 0, txtValue1.Height))
    End Sub
    Private Sub cmsValue_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles cmsValue.ItemClicked
        ' Text and Tag both receive the indicator code.
        Me.txtValue1.Text = e.ClickedItem.Text
        Me.txtValue1.Tag = e.ClickedItem.Tag
    End Sub

End Class
