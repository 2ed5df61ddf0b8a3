''' <summary>
''' A dialog that builds one filter condition from a material type, a field, a condition and one or
''' two values. The combo handlers cascade: setting a combo's SelectedIndex to 0 fires its
''' SelectedIndexChanged handler, which refills the next combo. Values are either typed or picked
''' from a popup menu built from the field's SQL, which stores the picked value in the text box's
''' Tag. On OK the chosen IDs and values are copied into the read-only properties, and setting
''' DialogResult closes the form so the caller can read them.
''' </summary>
Public NotInheritable Class FrmList008

    Const formID As Integer = 10

    Private _fieldID As String = ""
    Private _condID As String = ""
    ''' <summary>
    ''' For SQL-backed fields the Value properties hold the picked menu item's Tag (the query's
    ''' second column) and the Display properties hold its text (the first column); for typed fields
    ''' both hold the same text.
    ''' </summary>
    Private _value1 As String = ""
    Private _display1 As String = ""
    Private _value2 As String = ""
    Private _display2 As String = ""

    Private strSQL As String
    Private dlgList As New clsListDialog
    Private dtAllField As List(Of Field)
    Private dtAllCond As List(Of Cond)
    ''' <summary>
    ''' Kept so the previous ItemClicked handler can be removed before a new one is attached;
    ''' otherwise each entry into a box would add another handler, and one click would write into
    ''' every box entered earlier.
    ''' </summary>
    Private valueClickHandler As ToolStripItemClickedEventHandler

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

    Public ReadOnly Property Value1() As String
        Get
            Return _value1
        End Get
    End Property

    Public ReadOnly Property Display1() As String
        Get
            Return _display1
        End Get
    End Property

    Public ReadOnly Property Value2() As String
        Get
            Return _value2
        End Get
    End Property

    Public ReadOnly Property Display2() As String
        Get
            Return _display2
        End Get
    End Property

    ''' <summary>
    ''' Setting the material type's index in the constructor starts the cascade, so the field and
    ''' condition lists are filled before the form is first shown.
    ''' </summary>
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        cmbMattype.SelectedIndex = 0
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        ' Field and condition are looked up by the text shown in their combos, not by index.
        Dim selectField As Field = dtAllField.Where(Function(field) field.listFieldName = CStr(cmbPosition.SelectedItem)).ElementAtOrDefault(0)
        Dim selectCond As Cond = dtAllCond.Where(Function(cond) cond.condSymbol = CStr(cmbCondition.SelectedItem)).ElementAtOrDefault(0)
        _fieldID = selectField.fieldID
        _condID = selectCond.condID
        ' A field with SQL gets its value from the menu pick; for example, picking an item with
        ' Text "Book" and Tag "BK" gives _value1 = "BK" and _display1 = "Book".
        If selectField.fieldSQL <> "" Then
            _value1 = CStr(txtValue1.Tag)
            _display1 = txtValue1.Text
        Else
            _value1 = txtValue1.Text
            _display1 = txtValue1.Text
        End If

        ' The second value is copied only when the condition uses one (condValue2 = "1");
        ' otherwise _value2 and _display2 keep their earlier contents.
        If selectCond.condValue2 = "1" Then
            If selectField.fieldSQL <> "" Then
                _value2 = CStr(txtValue2.Tag)
                _display2 = txtValue2.Text
            Else
                _value2 = txtValue2.Text
                _display2 = txtValue2.Text
            End If
        End If
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub cmbMattype_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbMattype.SelectedIndexChanged
        ' Each case tests whether the selected label contains a type code in parentheses, and the
        ' first match wins; for "(MP)" the fields come from "V_BIB008ALL" plus "V_BIB008MP". If no
        ' code matches, dtAllField keeps its previous list.
        Select Case True
            Case cmbMattype.SelectedItem.ToString.Contains("(BK)")
                dtAllField = dlgList.getField("V_BIB008ALL", "V_BIB008BK")
            Case cmbMattype.SelectedItem.ToString.Contains("(CF)")
                dtAllField = dlgList.getField("V_BIB008ALL", "V_BIB008CF")
            Case cmbMattype.SelectedItem.ToString.Contains("(CR)")
                dtAllField = dlgList.getField("V_BIB008ALL", "V_BIB008CR")
            Case cmbMattype.SelectedItem.ToString.Contains("(MP)")
                dtAllField = dlgList.getField("V_BIB008ALL", "V_BIB008MP")
            Case cmbMattype.SelectedItem.ToString.Contains("(MX)")
                dtAllField = dlgList.getField("V_BIB008ALL", "V_BIB008MX")
            Case cmbMattype.SelectedItem.ToString.Contains("(MU)")
                dtAllField = dlgList.getField("V_BIB008ALL", "V_BIB008MU")
            Case cmbMattype.SelectedItem.ToString.Contains("(VM)")
                dtAllField = dlgList.getField("V_BIB008ALL", "V_BIB008VM")
        End Select
        cmbPosition.Items.Clear()
        cmbPosition.Items.AddRange(dtAllField.Select(Function(field) field.listFieldName).ToArray)
        ' Selecting the first field fires cmbPosition_SelectedIndexChanged, which loads that
        ' field's conditions.
        cmbPosition.SelectedIndex = 0
    End Sub


    Private Sub cmbPosition_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbPosition.SelectedIndexChanged
        ' Conditions are fetched by the fieldID of the field whose name matches the selected item.
        dtAllCond = dlgList.getCond(dtAllField.Where(Function(field) field.listFieldName = cmbPosition.SelectedItem.ToString).Select(Function(field) field.fieldID).ElementAtOrDefault(0))
        cmbCondition.Items.Clear()
        cmbCondition.Items.AddRange(dtAllCond.Select(Function(cond) cond.condSymbol).ToArray)
        cmbCondition.SelectedIndex = 0
    End Sub

    Private Sub cmbCondition_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbCondition.SelectedIndexChanged
        ' A field with SQL is filled from the menu, so its boxes are made read-only and cleared,
        ' and their Tag is set to Nothing so an earlier pick is not carried over.
        Dim isEditField As Boolean = dtAllField.Any(Function(field) field.listFieldName = cmbPosition.SelectedItem.ToString And field.fieldSQL <> "")
        Dim isSelectValue2 As Boolean = dtAllCond.Any(Function(cond) cond.condSymbol = cmbCondition.SelectedItem.ToString And cond.condValue2 = "1")
        If isEditField Then
            txtValue1.Text = ""
            txtValue1.Tag = Nothing
            txtValue1.ReadOnly = True
            txtValue1.BackColor = SystemColors.Window
            If isSelectValue2 Then
                txtValue2.Text = ""
                txtValue2.Tag = Nothing
                txtValue2.ReadOnly = True
                txtValue2.BackColor = SystemColors.Window
            Else
                txtValue2.Text = ""
                txtValue2.ReadOnly = True
                ' Control color marks the second box as unused for conditions that take one value.
                txtValue2.BackColor = SystemColors.Control
            End If
        Else
            ' Typed values keep their text when only the condition changes.
            txtValue1.ReadOnly = False
            If isSelectValue2 Then
                txtValue2.ReadOnly = False
                txtValue2.BackColor = SystemColors.Window
            Else
                txtValue2.ReadOnly = True
                txtValue2.BackColor = SystemColors.Control
            End If
        End If
    End Sub

    Private Sub txtValue_Enter(sender As Object, e As EventArgs) Handles txtValue1.Enter, txtValue2.Enter
        Dim q As Object
        q = sender
        ' Nothing happens if no field is selected, or if the second box is entered while the
        ' condition takes no second value.
        If cmbPosition.SelectedItem Is Nothing Then
        ElseIf q Is txtValue2 AndAlso dtAllCond.Any(Function(cond) cond.condSymbol = cmbCondition.SelectedItem.ToString And cond.condValue2 = "1") = False Then
        Else
            Dim selectField As Field = dtAllField.Where(Function(field) field.listFieldName = cmbPosition.SelectedItem.ToString).ElementAtOrDefault(0)
            Dim fieldSQL As String = selectField.fieldSQL '----- Get SQL -----'
            If fieldSQL <> "" Then
                Dim dt As DataTable = dlgList.getDataFromSQL(fieldSQL)
                cmsValue.Items.Clear()
                For Each dr As DataRow In dt.Rows
                    Dim tsi As New ToolStripMenuItem
                    tsi.Text = dr(0).ToString
                    ' The first column becomes the menu text and the second column the value kept
                    ' in Tag.
                    tsi.Tag = dr(1).ToString
                    cmsValue.Items.Add(tsi)
                Next

                If valueClickHandler IsNot Nothing Then
                    RemoveHandler cmsValue.ItemClicked, valueClickHandler
                End If
                ' The lambda captures q, so a click writes into whichever box was entered last.
                valueClickHandler = Sub(s1 As Object, e1 As ToolStripItemClickedEventArgs)
                                        With CType(q, TextBox)
                                            .Text = e1.ClickedItem.Text
                                            .Tag = e1.ClickedItem.Tag
                                        End With
                                    End Sub
                AddHandler cmsValue.ItemClicked, valueClickHandler
                ' The menu opens just below the entered box, offset vertically by the box's
                ' height.
                cmsValue.Show(dlgList.Offset(Me, CType(q, TextBox), 0, CType(q, TextBox).Height))
            End If
        End If
    End Sub
End Class
