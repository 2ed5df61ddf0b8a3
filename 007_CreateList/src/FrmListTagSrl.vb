' Collects one filter condition for field 354: a condition symbol, a value and a tag ID. The
' constructor loads that field's conditions and fills the combo box with their symbols. On OK, the
' chosen symbol is mapped back to its condition record, the value is converted to subfield form,
' and the results are stored in read-only properties. The caller reads these properties after the
' dialog returns OK; until then they stay empty strings.
Imports System.Text.RegularExpressions
Imports BelsaVik.Library

Public NotInheritable Class FrmListTagSrl
    Const formID As Integer = 22
    Private _fieldID As String = ""
    Public ReadOnly Property FieldID() As String
        Get
            Return _fieldID
        End Get
    End Property

    Private _condID As String = ""
    Public ReadOnly Property CondID() As String
        Get
            Return _condID
        End Get
    End Property

    Private _value1 As String = ""
    Public ReadOnly Property Value1() As String
        Get
            Return _value1
        End Get
    End Property

    Private _display1 As String = ""
    Public ReadOnly Property Display1() As String
        Get
            Return _display1
        End Get
    End Property

    Private _fieldTagID As String = ""
    Public ReadOnly Property FieldTagID() As String
        Get
            Return _fieldTagID
        End Get
    End Property

    Private _condTagID As String = ""
    Public ReadOnly Property CondTagID() As String
        Get
            Return _condTagID
        End Get
    End Property

    Private _valueTagID As String = ""
    Public ReadOnly Property ValueTagID() As String
        Get
            Return _valueTagID
        End Get
    End Property

    Dim strSQL As String
    Dim dlgList As New clsListDialog
    Dim dtAllCond As List(Of Cond)

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Index 0 is selected right away, so getCond must return at least one condition here.
        dtAllCond = dlgList.getCond("354")
        cmbCondition.Items.Clear()
        cmbCondition.Items.AddRange(dtAllCond.Select(Function(cond) cond.condSymbol).ToArray)
        cmbCondition.SelectedIndex = 0

        ' Add any initialization after the InitializeComponent() call.
    End Sub

#Region "Function"
    Public Function Disp2Marc(input As String) As String
        Dim SEPARATE_CHAR As String = LibConfig.SubfieldCode
        ' Matches a separator, then a digit or lowercase letter, then at least one non-separator
        ' character. A separator followed only by a code letter is left unchanged.
        Dim regEx As String = "(\" & SEPARATE_CHAR & ")([0-9a-z][^\" & SEPARATE_CHAR & "]+)"
        ' Keeps the code and text but swaps the separator for Chr(31). With separator $,
        ' "$aAbc$bDe" becomes Chr(31)+"aAbc"+Chr(31)+"bDe".
        Dim replaceStr As String = (Chr(31) & "$2")

        Dim ouput As String = System.Text.RegularExpressions.Regex.Replace(input, regEx, replaceStr)
        Return ouput
    End Function
#End Region

#Region "Form"

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' Takes the first condition whose symbol equals the selected combo item.
        Dim cond As Cond = dtAllCond.Where(Function(c) c.condSymbol = CStr(cmbCondition.SelectedItem)).ElementAtOrDefault(0)

        _fieldID = "354"
        _condID = cond.condID
        _value1 = Disp2Marc(txtValue1.Text)
        _display1 = txtValue1.Text
        ' The field tag ID comes from the text box's Tag, while the value tag ID comes from its
        ' trimmed Text.
        _fieldTagID = txtTagID.Tag.ToString
        _condTagID = "1"
        _valueTagID = txtTagID.Text.Trim
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

#End Region

    Private Sub txtTagID_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtTagID.TextChanged
        ' Only when the trimmed tag ID has exactly three characters is the entered value cleared.
        If txtTagID.Text.Trim.Length <> 3 Then Return

        txtValue1.Text = ""
        txtValue1.Tag = Nothing

    End Sub
End Class
