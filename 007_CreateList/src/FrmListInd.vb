' Dialog that builds one indicator condition for a list: the user types a three-character tag,
' picks indicator position 1 or 2, and chooses an indicator code from a popup filled from the
' database. The type id given to the constructor decides which field view and which indicator
' table are used, and sets the field ids stored in the radio buttons' tags. Picking a position, or
' retyping the tag, loads that field's conditions and clears the chosen value. OK copies the
' choices into the read-only properties, so the caller should read them only after an OK result.
Imports BelsaVik
Imports BelsaVik.Database
Imports Oracle.ManagedDataAccess.Client

Public NotInheritable Class FrmListInd

    Private Const formID As Integer = 12

    ''' <summary>
    ''' These result fields stay empty strings until btnOK_Click fills them.
    ''' </summary>
    Private _fieldID As String = ""
    Private _condID As String = ""
    Private _value As String = ""
    Private _display As String = ""
    Private _fieldTagID As String = ""
    Private _condTagID As String = ""
    Private _valueTagID As String = ""
    Private strSQL As String
    Private dlgList As New clsListDialog
    ''' <summary>
    ''' Loaded once in the constructor; rdbPos_CheckedChanged does nothing while this is Nothing.
    ''' </summary>
    Dim dtAllField As List(Of Field)
    ''' <summary>
    ''' Filled only when a position is chosen with a three-character tag; until then OK closes
    ''' nothing and returns no result.
    ''' </summary>
    Dim dtAllCond As List(Of Cond)
    ''' <summary>
    ''' Selects both the field view in the constructor and the indicator table in getIndicator; only
    ''' 1, 6 and 7 are handled.
    ''' </summary>
    Private TypeID As Integer = 1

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

    Public ReadOnly Property FieldTagID() As String
        Get
            Return _fieldTagID
        End Get
    End Property

    Public ReadOnly Property CondTagID() As String
        Get
            Return _condTagID
        End Get
    End Property

    Public ReadOnly Property ValueTagID() As String
        Get
            Return _valueTagID
        End Get
    End Property

    Public Sub New(ByVal type_id As Integer)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        TypeID = type_id
        'ประกาศเก็บ field และ cond
        Select Case TypeID
            ' Each radio button's Tag holds the field id for that indicator position, matched
            ' later against dtAllField; txtTagID.Tag becomes FieldTagID on OK.
            Case 1  'ใบรับรายการ
                dtAllField = dlgList.getField(New String() {"V_BIBDIRDF"})
                txtTagID.Tag = 78
                rdbPos1.Tag = 79
                rdbPos2.Tag = 80
            Case 6 'ผู้แต่ง
                dtAllField = dlgList.getField(New String() {"V_AUTHACC"})
                txtTagID.Tag = 367
                rdbPos1.Tag = 369
                rdbPos2.Tag = 370
            Case 7
                dtAllField = dlgList.getField(New String() {"V_SRLJTAGLIST"})
                txtTagID.Tag = 355
                rdbPos1.Tag = 363
                rdbPos2.Tag = 364
        End Select
        ' Starts with the first condition symbol selected so OK has a symbol to look up.
        cmbCondition.SelectedIndex = 0

    End Sub

    ''' <summary>
    ''' Returns the indicator codes for a tag and position, sorted by code, or Nothing after showing
    ''' the database error.
    ''' </summary>
    Private Function getIndicator(ByVal tagid As String, ByVal position As String) As List(Of String)

        Dim lstIndicator As New List(Of String)
        Select Case TypeID
            Case 1  'ใบรับรายการ
                strSQL = "select indicatorcode from lib_bibindicator where tagid=:TagID and indicatorno=:IndNo order by indicatorcode"
            Case 6  'ผู้แต่ง
                strSQL = "select indicatorcode from lib_authindicator where tagid=:TagID and indicatorno=:IndNo order by indicatorcode"
            Case 7
                strSQL = "select indicatorcode from LIB_SRLJINDICATOR where tagid=:TagID and indicatorno=:IndNo order by indicatorcode"
        End Select

        'Call function
        Dim db As New DbExecute()
        Dim dt As DataTable = db.GetRows(strSQL, New SQLParam() {New SQLParam(":TagID", tagid, OracleDbType.Varchar2, 100), New SQLParam(":IndNo", position, OracleDbType.Varchar2, 100)})
        If dt Is Nothing Then
            Dim strError As String = db.GetError
            If strError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "11", formID, 1, "1") & vbCrLf & strError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return Nothing
            End If
        End If

        ' Keeps only the indicatorcode column of each row, in query order.
        lstIndicator = (From row As DataRow In dt Select row.Field(Of String)("indicatorcode")).ToList

        Return lstIndicator

    End Function

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOK.Click

        ' FieldID is the Tag of the checked position, e.g. type 6 with position 2 checked gives
        ' "370".
        _fieldID = If(rdbPos1.Checked, rdbPos1.Tag, rdbPos2.Tag).ToString
        If dtAllCond Is Nothing Then
            Exit Sub
        End If
        ' Takes the id of the first condition whose symbol equals the selected combo text.
        _condID = (From cond As Cond In dtAllCond Where cond.condSymbol = CStr(cmbCondition.SelectedItem) Select cond.condID)(0)
        _value = CStr(txtValue1.Tag)
        _display = txtValue1.Text
        _fieldTagID = txtTagID.Tag.ToString
        ' CondTagID is always "1"; ValueTagID is the tag the user typed.
        _condTagID = "1"
        _valueTagID = txtTagID.Text.Trim
        Me.DialogResult = Windows.Forms.DialogResult.OK

    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub txtTagID_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTagID.TextChanged
        ' Retyping the tag reloads conditions and clears any picked value, through the
        ' selected position's field.
        rdbPos_CheckedChanged(If(rdbPos1.Checked, rdbPos1, rdbPos2), System.EventArgs.Empty)
    End Sub

    Private Sub rdbPos_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles rdbPos1.CheckedChanged, rdbPos2.CheckedChanged

        If dtAllField Is Nothing Then
            Exit Sub
        End If

        If txtTagID.Text.Trim.Length = 3 Then
            ' Picks the first field whose id equals the Tag of the radio button that raised the
            ' event.
            Dim field As Field = (From f As Field In dtAllField Where f.fieldID = DirectCast(sender, RadioButton).Tag.ToString)(0)
            dtAllCond = dlgList.getCond(field.fieldID)
            ' The old value was picked for the previous tag or position, so it is cleared with its
            ' Tag.
            txtValue1.Text = ""
            txtValue1.Tag = Nothing
        End If

    End Sub

    Private Sub txtValue1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtValue1.Enter
        If txtTagID.Text.Trim.Length = 3 Then
            ' The checked radio button gives indicator position "1" or "2".
            Dim Indicator As List(Of String) = getIndicator(txtTagID.Text, If(rdbPos1.Checked = True, "1", "2"))
            If Indicator Is Nothing Then
                Exit Sub
            End If
            cmsValue.Items.Clear()
            For Each Ind As String In Indicator
                Dim item As ToolStripItem = New ToolStripMenuItem()
                item.Text = Ind
                item.Tag = Ind
                cmsValue.Items.Add(item)
            Next
            ' Opens the popup just below the value box, offset by the box's height.
            cmsValue.Show(dlgList.Offset(Me, txtValue1, 0, txtValue1.Height))
        End If
    End Sub

    Private Sub cmsValue_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles cmsValue.ItemClicked
        ' Text is what the user sees; the Tag becomes Value when OK is pressed.
        txtValue1.Text = e.ClickedItem.Text
        txtValue1.Tag = e.ClickedItem.Tag
    End Sub
End Class
