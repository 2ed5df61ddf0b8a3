' Shows a single-choice dialog whose combo box is bound to a caller-supplied DataTable, with the
' TypeButton mode string choosing the captions, the bound columns and which result properties get
' filled. The caller must set dbType and TypeButton, and optionally a prior ID, before showing the
' form. Load binds the combo box from those values. The OK click copies the chosen value and text
' back into the mode's properties and closes the dialog.
Imports NorvilorDb


Public Class DlgSelectType
    ''' <summary>
    ''' Must be assigned before the form loads, because Load binds it straight into the combo box
    ''' and each mode expects its own column names in it.
    ''' </summary>
    Property dbType As DataTable
    Property SelectTypeID As String
    Property SelectTypeName As String
    ''' <summary>
    ''' Mode key, compared case-sensitively. Any other value leaves the combo box unbound, and the
    ''' click then only returns OK.
    ''' </summary>
    Property TypeButton As String
    ''' <summary>
    ''' Filled only in SetSheet mode, with the NameTable value, which is both shown and stored.
    ''' </summary>
    Property SeleteTypeButton As String

    ''' <summary>
    ''' Each ID/text pair below belongs to one mode: the ID comes from the ValueMember column and
    ''' the text from the displayed item.
    ''' </summary>
    Property SelectLangCode As String
    Property SelectLocationID As String
    Property SelectLocation As String
    Property SelectLanguage As String
    Property SelectBudgetID As String
    Property SelectProcessID As String
    Property SelectProcess As String
    Property SelectBudget As String
    ''' <summary>
    ''' Writes the result for the current mode, then closes the dialog.
    ''' </summary>
    Private Sub btSetType_Click(sender As Object, e As EventArgs) Handles btSetType.Click
        Select Case _TypeButton
            Case "SetType"
                ' If dbType has no rows, SelectedValue is Nothing and is read as "-1".
                Dim iValue = If(cbbSelected.SelectedValue, "-1").ToString
                If iValue = "-1" Then Exit Select
                SelectTypeID = iValue
                SelectTypeName = cbbSelected.Text
            Case "SetSheet"
                ' SetSheet skips the "-1" sentinel and tests for Nothing directly, so an empty
                ' list leaves SeleteTypeButton unchanged.
                If cbbSelected.SelectedValue Is Nothing Then Exit Select
                SeleteTypeButton = cbbSelected.SelectedValue.ToString

            Case "SetLanguage"
                Dim iValue = If(cbbSelected.SelectedValue, "-1").ToString
                If iValue = "-1" Then Exit Select
                SelectLangCode = iValue
                SelectLanguage = cbbSelected.Text
            Case "SetLocation"
                Dim iValue = If(cbbSelected.SelectedValue, "-1").ToString
                If iValue = "-1" Then Exit Select
                SelectLocationID = iValue
                SelectLocation = cbbSelected.Text
            Case "SetBudget"
                Dim iValue = If(cbbSelected.SelectedValue, "-1").ToString
                If iValue = "-1" Then Exit Select
                SelectBudgetID = iValue
                SelectBudget = cbbSelected.Text
            Case "SetProcess"
                Dim iValue = If(cbbSelected.SelectedValue, "-1").ToString
                If iValue = "-1" Then Exit Select
                SelectProcessID = iValue
                SelectProcess = cbbSelected.Text
        End Select


        ' OK is returned in every mode, even when nothing was written, so the caller then sees its
        ' earlier property values.
        Me.DialogResult = DialogResult.OK

    End Sub

    ''' <summary>
    ''' Binding must happen here, after the caller has set dbType and TypeButton.
    ''' </summary>
    Private Sub DlgSelectType_Load(sender As Object, e As EventArgs) Handles Me.Load
        Select Case _TypeButton
            Case "SetType"
                Label10.Text = "เลือกประเภทนโยบาย"
                Me.Text = "ประเภทนโยบาย"
                Dim nRow = dbType.NewRow

                cbbSelected.DisplayMember = "TYPENAME"
                cbbSelected.ValueMember = "ACQRECTYPEID"
                cbbSelected.DataSource = dbType
                ' Preselects only when the caller supplied a prior ID. The other modes, except
                ' SetLanguage, always open on the combo box's default item.
                If Not _SelectTypeID Is Nothing Then
                    SelectValue(cbbSelected, _SelectTypeID)
                End If

            Case "SetSheet"
                Label10.Text = "เลือก Sheet"
                Me.Text = "Sheet"
                Dim nRow = dbType.NewRow

                cbbSelected.DisplayMember = "NameTable"
                cbbSelected.ValueMember = "NameTable"
                cbbSelected.DataSource = dbType

            Case "SetLanguage"
                Label10.Text = "เลือกภาษา"
                Me.Text = "ภาษา"
                Dim nRow = dbType.NewRow

                cbbSelected.DisplayMember = "LANGNAME"
                cbbSelected.ValueMember = "LANGCODE"
                cbbSelected.DataSource = dbType
                If Not SelectLangCode Is Nothing Then
                    SelectValue(cbbSelected, SelectLangCode)
                End If

            Case "SetLocation"
                Label10.Text = "เลือกที่อยู่ห้องสมุด"
                Me.Text = "ที่อยู่ห้องสมุด"
                Dim nRow = dbType.NewRow

                cbbSelected.DisplayMember = "locationname"
                cbbSelected.ValueMember = "locationid"
                cbbSelected.DataSource = dbType
            Case "SetBudget"
                Label10.Text = "เลือกหน่วยงบประมาณ"
                Me.Text = "หน่วยงบประมาณ"
                Dim nRow = dbType.NewRow

                cbbSelected.DisplayMember = "LANGNAMEENG"
                cbbSelected.ValueMember = "LANGCODE"
                cbbSelected.DataSource = dbType
            Case "SetProcess"
                Label10.Text = "เลือกกระบวนการ"
                Me.Text = "กระบวนการ"
                Dim nRow = dbType.NewRow

                cbbSelected.DisplayMember = "PROCESSNAME"
                cbbSelected.ValueMember = "PROCESSID"
                cbbSelected.DataSource = dbType
        End Select


    End Sub
End Class
