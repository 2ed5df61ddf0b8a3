''' <summary>
''' A modal dialog for building one search condition. Picking a category loads that category's
''' fields through dlgList.getField, picking a field loads its conditions through getCond, and
''' picking a condition sets whether the value boxes are typed into or filled from a lookup menu
''' built from the field's SQL. Each combo handler sets the next combo's SelectedIndex, so the
''' handlers run as a cascade: dtAllField is filled before dtAllCond, and both are filled before the
''' value boxes are used. On OK the chosen IDs and values are copied into private fields, which the
''' read-only properties expose.
''' </summary>
Public NotInheritable Class FrmList007
	Private Const formID As Integer = 9
	''' <summary>FieldID of selected search field</summary>
	Private _fieldID As String = ""
	''' <summary>ConditionID of selected search condition</summary>
	Private _condID As String = ""
	''' <summary>SQL value</summary>
	Private _value1 As String = ""
	''' <summary>Display value for SQL field</summary>
	Private _display1 As String = ""
	''' <summary>SQL value2 (optional value)</summary>
	Private _value2 As String = ""
	''' <summary>Display value2 for SQL field</summary>
	Private _display2 As String = ""
	''' <summary>SQL query for retrieving lookup data</summary>
	Private strSQL As String
	''' <summary>
	''' Shared by every handler: it supplies the field lists, the condition lists, the lookup rows
	''' and the menu position.
	''' </summary>
	Private dlgList As New clsListDialog
	''' <summary>Table contains all search fields</summary>
	Dim dtAllField As List(Of Field)
	''' <summary>Table contains all search conditions</summary>
	Dim dtAllCond As List(Of Cond)
	''' <summary>FieldID of selected search field</summary>
	Public ReadOnly Property FieldID() As String
		Get
			Return _fieldID
		End Get
	End Property
	''' <summary>ConditionID of selected search condition</summary>
	Public ReadOnly Property CondID() As String
		Get
			Return _condID
		End Get
	End Property
	''' <summary>SQL value</summary>
	Public ReadOnly Property Value1() As String
		Get
			Return _value1
		End Get
	End Property
	''' <summary>Display value for SQL value</summary>
	Public ReadOnly Property Display1() As String
		Get
			Return _display1
		End Get
	End Property
	''' <summary>SQL value2 (optional value)</summary>
	Public ReadOnly Property Value2() As String
		Get
			Return _value2
		End Get
	End Property
	''' <summary>Display value2 for SQL field</summary>
	Public ReadOnly Property Display2() As String
		Get
			Return _display2
		End Get
	End Property
	Public Sub New()
		InitializeComponent()
		' Setting index 0 fires cmbCategory_SelectedIndexChanged, which cascades through the
		' position and condition handlers, so the form opens with all three combos filled;
		' cmbCategory must already have at least one item.
		cmbCategory.SelectedIndex = 0
	End Sub
	Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
		' Matches by the displayed name and takes the first match; ElementAtOrDefault returns
		' Nothing when nothing matches, and the next lines then throw.
		Dim selField = (From fld In dtAllField Where fld.listFieldName = CStr(cmbPosition.SelectedItem)).ElementAtOrDefault(0)
		Dim selCond = (From cnd In dtAllCond Where cnd.condSymbol = CStr(cmbCondition.SelectedItem)).ElementAtOrDefault(0)
		_fieldID = selField.fieldID
		_condID = selCond.condID
		''Value1
		If selField.fieldSQL <> "" Then
			_value1 = txtValue1.Tag
			_display1 = txtValue1.Text
		Else
			_value1 = txtValue1.Text
			_display1 = txtValue1.Text
		End If

		''Value2
		If selCond.condValue2 = "1" Then
			If selField.fieldSQL <> "" Then
				_value2 = txtValue2.Tag
				_display2 = txtValue2.Text
			Else
				_value2 = txtValue2.Text
				_display2 = txtValue2.Text
			End If
		End If
		' Setting DialogResult closes the form when it was shown with ShowDialog.
		Me.DialogResult = Windows.Forms.DialogResult.OK
	End Sub
	Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
		Me.DialogResult = Windows.Forms.DialogResult.Cancel
	End Sub

	Private Sub cmbCategory_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbCategory.SelectedIndexChanged
		' Select Case True runs the first Case whose test is true, so the first letter of the
		' category text picks the view passed to getField; for any other letter, dtAllField keeps
		' its previous list.
		Select Case True
			Case cmbCategory.SelectedItem.ToString.StartsWith("a")
				dtAllField = dlgList.getField({"V_BIB007A"})
			Case cmbCategory.SelectedItem.ToString.StartsWith("c")
				dtAllField = dlgList.getField({"V_BIB007C"})
			Case cmbCategory.SelectedItem.ToString.StartsWith("d")
				dtAllField = dlgList.getField({"V_BIB007D"})
			Case cmbCategory.SelectedItem.ToString.StartsWith("f")
				dtAllField = dlgList.getField({"V_BIB007F"})
			Case cmbCategory.SelectedItem.ToString.StartsWith("g")
				dtAllField = dlgList.getField({"V_BIB007G"})
			Case cmbCategory.SelectedItem.ToString.StartsWith("h")
				dtAllField = dlgList.getField({"V_BIB007H"})
			Case cmbCategory.SelectedItem.ToString.StartsWith("k")
				dtAllField = dlgList.getField({"V_BIB007K"})
			Case cmbCategory.SelectedItem.ToString.StartsWith("m")
				dtAllField = dlgList.getField({"V_BIB007M"})
			Case cmbCategory.SelectedItem.ToString.StartsWith("o")
				dtAllField = dlgList.getField({"V_BIB007O"})
			Case cmbCategory.SelectedItem.ToString.StartsWith("q")
				dtAllField = dlgList.getField({"V_BIB007Q"})
			Case cmbCategory.SelectedItem.ToString.StartsWith("r")
				dtAllField = dlgList.getField({"V_BIB007R"})
			Case cmbCategory.SelectedItem.ToString.StartsWith("s")
				dtAllField = dlgList.getField({"V_BIB007S"})
			Case cmbCategory.SelectedItem.ToString.StartsWith("t")
				dtAllField = dlgList.getField({"V_BIB007T"})
			Case cmbCategory.SelectedItem.ToString.StartsWith("v")
				dtAllField = dlgList.getField({"V_BIB007V"})
			Case cmbCategory.SelectedItem.ToString.StartsWith("z")
				dtAllField = dlgList.getField({"V_BIB007Z"})
		End Select
		cmbPosition.Items.Clear()
		cmbPosition.Items.AddRange((From fld As Field In dtAllField Select fld.listFieldName).ToArray)
		' Index 0 fires cmbPosition_SelectedIndexChanged; an empty field list makes this
		' assignment throw.
		cmbPosition.SelectedIndex = 0
	End Sub
	Private Sub cmbPosition_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbPosition.SelectedIndexChanged
		' Finds the fieldID for the selected name and loads that field's conditions; with no
		' match, getCond receives Nothing.
		dtAllCond = dlgList.getCond((From fld As Field In dtAllField Where fld.listFieldName = cmbPosition.SelectedItem.ToString Select fld.fieldID).ElementAtOrDefault(0))
		cmbCondition.Items.Clear()
		cmbCondition.Items.AddRange((From cnd As Cond In dtAllCond Select cnd.condSymbol).ToArray)
		cmbCondition.SelectedIndex = 0
	End Sub
	Private Sub cmbCondition_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbCondition.SelectedIndexChanged
		' isLookup means the field's values come from its SQL; isValue2 means the condition needs
		' a second value.
		Dim isLookup As Boolean = (From fld As Field In dtAllField Where fld.listFieldName = cmbPosition.SelectedItem.ToString And fld.fieldSQL <> "").Any
		Dim isValue2 As Boolean = (From cnd As Cond In dtAllCond Where cnd.condSymbol = cmbCondition.SelectedItem.ToString And cnd.condValue2 = "1").Any
		' Lookup boxes are cleared and made read-only, so a value can only come from the menu; the
		' Window color keeps a used box looking active, and Control grays out an unused txtValue2.
		If isLookup = True Then
			txtValue1.Text = ""
			txtValue1.Tag = Nothing
			txtValue1.ReadOnly = True
			txtValue1.BackColor = SystemColors.Window

			If isValue2 = True Then
				txtValue2.Text = ""
				txtValue2.Tag = Nothing
				txtValue2.ReadOnly = True
				txtValue2.BackColor = SystemColors.Window
			Else
				txtValue2.Text = ""
				txtValue2.Tag = Nothing
				txtValue2.ReadOnly = True
				txtValue2.BackColor = SystemColors.Control
			End If
		Else
			' For free-text fields the typed text is not cleared, so it survives a change of
			' condition.
			txtValue1.ReadOnly = False
			If isValue2 = True Then
				txtValue2.ReadOnly = False
				txtValue2.BackColor = SystemColors.Window
			Else
				txtValue2.ReadOnly = True
				txtValue2.BackColor = SystemColors.Control
			End If
		End If
	End Sub
	Private Sub txtValue_Enter(sender As Object, e As EventArgs) Handles txtValue1.Enter, txtValue2.Enter
		If cmbPosition.SelectedItem Is Nothing Then Return
		'Split turn on/off use Value 1 and Value 2, so turn on/off is counted as value2
		If sender Is txtValue2 AndAlso (Not (From cnd As Cond In dtAllCond Where cnd.condSymbol = cmbCondition.SelectedItem.ToString And cnd.condValue2 = "1").Any) Then
			Return
		End If

		Dim selField = (From fld As Field In dtAllField Where fld.listFieldName = cmbPosition.SelectedItem.ToString).ElementAtOrDefault(0)
		Dim tmpSQL As String = selField.fieldSQL
		If tmpSQL <> "" Then
			' Column 0 of each row becomes the menu text and column 1 its Tag; the query runs
			' again and the menu is rebuilt on every Enter.
			Dim dtLookup = dlgList.getDataFromSQL(tmpSQL)
			cmsValue.Items.Clear()
			For Each dr As DataRow In dtLookup.Rows
				Dim menuItem As ToolStripItem = New ToolStripMenuItem
				menuItem.Text = dr.Item(0).ToString
				menuItem.Tag = dr.Item(1).ToString
				cmsValue.Items.Add(menuItem)
			Next
			' Records which text box opened the menu, for cmsValue_ItemClicked; the offset by the
			' box height places the menu just below the box.
			cmsValue.Tag = sender
			cmsValue.Show(dlgList.Offset(Me, CType(sender, TextBox), 0, CType(sender, TextBox).Height))
		End If
	End Sub
	Private Sub cmsValue_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles cmsValue.ItemClicked
		' Writes the chosen item into the box that opened the menu; btnOK_Click later reads Tag as
		' the SQL value and Text as the display value.
		With CType(cmsValue.Tag, TextBox)
			.Text = e.ClickedItem.Text
			.Tag = e.ClickedItem.Tag
		End With
	End Sub
End Class
