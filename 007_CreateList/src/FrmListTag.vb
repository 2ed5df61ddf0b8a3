' A dialog that builds one search condition for field "81": the constructor loads that field's
' conditions into cmbCondition, and the user types a tag ID and a value. OK copies the chosen
' condition's ID, the typed value and the tag data into the read-only output properties, then
' closes with DialogResult.OK. Value1 gets the text after Disp2Marc converts it, and Display1
' keeps the text as typed.
Imports System.Text.RegularExpressions
Public NotInheritable Class FrmListTag
    Inherits BelsaVik._inheritForm

    Const formID As Integer = 21

    ' Form "Out" Parameter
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

    ' Variable
    Dim _fieldID As String = ""
    Dim _condID As String = ""
    Dim _value1 As String = ""
    Dim _display1 As String = ""
    Dim _fieldTagID As String = ""
    Dim _condTagID As String = ""
    Dim _valueTagID As String = ""
    Dim strSQL As String


    Dim dlgList As New clsListDialog()
    ''' <summary>
    ''' Filled once in the constructor; btnOK_Click maps the selected symbol back to a Cond through
    ''' this list.
    ''' </summary>
    Dim dtAllCond As List(Of Cond)


    Public Sub New()

        InitializeComponent()

        dtAllCond = dlgList.getCond("81")

        cmbCondition.Items.Clear()
        cmbCondition.Items.AddRange((From cond In dtAllCond Select cond.condSymbol).ToArray())
        cmbCondition.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Replaces each configured subfield marker with ChrW(31), keeping the code letter and the text
    ''' after it. If the marker were "$", "$aTitle$bSub" becomes ChrW(31) &amp; "aTitle" &amp;
    ''' ChrW(31) &amp; "bSub". A marker needs at least one character after its code letter, so a
    ''' bare trailing "$a" stays unchanged.
    ''' </summary>
    Public Function Disp2Marc(ByVal input As String) As String

        Dim strSubCode As String = BelsaVik.Library.LibConfig.SubfieldCode
        Dim pattern As String = "(\" & strSubCode & ")([0-9a-z][^\" & strSubCode & "]+)"
        Dim replace As String = ChrW(31) & "$2"
        Dim marcValue As String = Regex.Replace(input, pattern, replace)
        Return marcValue
    End Function


    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        ' Takes the first Cond whose symbol equals the selected combo text.
        Dim cond As Cond = (From el In dtAllCond Where el.condSymbol = CStr(cmbCondition.SelectedItem))(0)
        _fieldID = "81"
        _condID = cond.condID
        _value1 = Disp2Marc(txtValue1.Text)
        _display1 = txtValue1.Text
        _fieldTagID = txtTagID.Tag.ToString()
        _condTagID = "1"
        _valueTagID = txtTagID.Text.Trim()

        DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub txtTagID_TextChanged(sender As Object, e As EventArgs) Handles txtTagID.TextChanged
        ' When the trimmed tag ID reaches three characters, the value box and its Tag are cleared,
        ' so a value entered for an earlier tag is not carried over.
        If txtTagID.Text.Trim().Length = 3 Then
            txtValue1.Text = ""
            txtValue1.Tag = Nothing
        End If
    End Sub
End Class
