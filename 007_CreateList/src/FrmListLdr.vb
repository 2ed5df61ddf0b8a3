''' <summary>
''' Dialog that returns one leader filter: a leader position of V_BIBLEADER, a condition and a
''' value, typed or picked from the position's own value list (fieldsql).
''' </summary>
Public NotInheritable Class FrmListLdr

    Private _fieldID As String = ""
    Private _condID As String = ""
    Private _value As String = ""
    Private _display As String = ""
    Private dlgList As New clsListDialog
    Private dtAllField As List(Of Field)
    Private dtAllCond As List(Of Cond)

    Public ReadOnly Property FieldID() As String
        Get
            Return _fieldID
        End Get
    End Property

    Public ReadOnly Property CondID() As String
        Get
            Return _condID
        End Get
    End Property

    Public ReadOnly Property Value() As String
        Get
            Return _value
        End Get
    End Property

    Public ReadOnly Property Display() As String
        Get
            Return _display
        End Get
    End Property

    Public Sub New()
        InitializeComponent()
        dtAllField = dlgList.getField("V_BIBLEADER")
        cmbPosition.Items.AddRange(dtAllField.Select(Function(field) field.listFieldName).ToArray)
        If cmbPosition.Items.Count > 0 Then cmbPosition.SelectedIndex = 0
    End Sub

    Private Function selectedField() As Field
        Return dtAllField.Where(Function(field) field.listFieldName = CStr(cmbPosition.SelectedItem)).ElementAtOrDefault(0)
    End Function

    Private Sub cmbPosition_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbPosition.SelectedIndexChanged
        Dim field As Field = selectedField()
        dtAllCond = dlgList.getCond(field.fieldID)
        cmbCondition.Items.Clear()
        cmbCondition.Items.AddRange(dtAllCond.Select(Function(cond) cond.condSymbol).ToArray)
        If cmbCondition.Items.Count > 0 Then cmbCondition.SelectedIndex = 0
        ' A position with a value list takes its value from the menu only.
        txtValue.Text = ""
        txtValue.Tag = Nothing
        txtValue.ReadOnly = field.fieldSQL <> ""
        txtValue.BackColor = SystemColors.Window
    End Sub

    Private Sub txtValue_Enter(sender As Object, e As EventArgs) Handles txtValue.Enter, txtValue.Click
        Dim field As Field = selectedField()
        If field Is Nothing OrElse field.fieldSQL = "" Then Exit Sub
        Dim dt As DataTable = dlgList.getDataFromSQL(field.fieldSQL)
        If dt Is Nothing Then Exit Sub
        cmsValue.Items.Clear()
        ' Column 0 is the text shown, and column 1 is the value kept in Tag.
        For Each dr As DataRow In dt.Rows
            cmsValue.Items.Add(New ToolStripMenuItem(dr(0).ToString) With {.Tag = dr(1).ToString})
        Next
        cmsValue.Show(dlgList.Offset(Me, txtValue, 0, txtValue.Height))
    End Sub

    Private Sub cmsValue_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles cmsValue.ItemClicked
        txtValue.Text = e.ClickedItem.Text
        txtValue.Tag = e.ClickedItem.Tag
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        Dim field As Field = selectedField()
        Dim cond As Cond = dtAllCond.Where(Function(c) c.condSymbol = CStr(cmbCondition.SelectedItem)).ElementAtOrDefault(0)
        If field Is Nothing OrElse cond Is Nothing OrElse txtValue.Text = "" Then
            MessageBox.Show("กรุณาระบุข้อมูลให้ครบ", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        _fieldID = field.fieldID
        _condID = cond.condID
        _value = If(field.fieldSQL <> "", CStr(txtValue.Tag), txtValue.Text)
        _display = txtValue.Text
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub
End Class
