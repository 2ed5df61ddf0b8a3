''' <summary>
''' Dialog that collects a tag number, two indicators and field data for a holding record; the
''' caller reads MarcTag, Ind1, Ind2 and Data once it returns OK. When three non-blank characters
''' have been typed, the TextChanged handler either closes the dialog at once (for tags in
''' GlobalVar.AuthorityTag or comparing as text at or below "009", unless in offline mode) or fills
''' both indicator lists from the loaded indicator table for that tag. Add only returns OK for a tag
''' of at least three characters.
''' </summary>
Public Class FrmHdAddTag
    Inherits BelsaVik._inheritForm

    'variable zone
    Private Const formID As Integer = 5
    Private strSQL As String
    Private _Holding As String
    Enum issueType
        Subplement = 1
        index = 2
    End Enum
    Private type As issueType
    Private isHas As Integer
    Private _addtag As String = ""

    'funtion zone
    Private _mode As BelsaVik.SerialMode
    Private Fc As New SRLFunction
    Private dtTag As DataTable
    Private _verify As New VerifyHTag

    Public Sub New(ByVal Hold As String, mode As BelsaVik.SerialMode)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        _Holding = Hold
        _mode = mode
    End Sub

    Public ReadOnly Property MarcTag() As String
        Get
            Return tbxTag.Text
        End Get
    End Property
    Public ReadOnly Property Ind1() As String
        Get
            ' Appending a space makes Mid return one character even when the combo is empty, so "1
            ' Some text" gives "1" and "   <blank> " or "" gives " ". Tags comparing as text at or
            ' below "009" get "" because no indicator lists are built for them.
            Return If(MarcTag > "009", Mid(cmbInd1.Text & " ", 1, 1), "")
        End Get
    End Property
    Public ReadOnly Property Ind2() As String
        Get
            Return If(MarcTag > "009", Mid(cmbInd2.Text & " ", 1, 1), "")
        End Get
    End Property
    Public ReadOnly Property Data() As String
        Get
            Return tbxData.Text
        End Get
    End Property

    Public Property addtag() As String
        Get
            Return _addtag
        End Get
        Set(ByVal value As String)
            _addtag = value
        End Set
    End Property

    Private Sub txtTag_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbxTag.TextChanged
        ' Validation waits until the trimmed text reaches three characters, so partial input
        ' raises no warning.
        If tbxTag.Text.Trim.Length < 3 Then
            Return
        End If
        If Not IsNumeric(tbxTag.Text) Then
            MessageBox.Show(getMessage("เขตข้อมูลต้องเป็นตัวเลขเท่านั้น"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            tbxTag.Text = ""
            tbxTag.Select()
            Exit Sub
        End If

        ' These tags get no indicator lists; outside offline mode the dialog closes with OK
        ' straight away, while in offline mode it stays open for the Add button.
        If GlobalVar.AuthorityTag.Contains(tbxTag.Text) OrElse Not (tbxTag.Text > "009") Then
            If Not BelsaVik.PublicVar.OfflineMode Then
                DialogResult = Windows.Forms.DialogResult.OK
            End If
        Else
            cmbInd1.Items.Clear()
            ' A "<blank>" entry is added first only when the table has no blank-code row for this
            ' tag and first indicator, so selecting index 0 then defaults to it.
            If BelsaVik.InitialLoadData.dsHold.Indicator.Any(Function(o) o.TagID = tbxTag.Text AndAlso o.IndicatorNo = 1 AndAlso o.IndicatorCode = " ") = False Then
                cmbInd1.Items.Add("   <blank> ")
            End If
            ' Items read as code, space, description, which is why Ind1 keeps only the first
            ' character.
            cmbInd1.Items.AddRange(BelsaVik.InitialLoadData.dsHold.Indicator.Where(Function(r) r.TagID = tbxTag.Text AndAlso r.IndicatorNo = 1).Select(Function(r) r.IndicatorCode + " " + r.Description).ToArray)
            cmbInd1.SelectedIndex = 0

            cmbInd2.Items.Clear()
            ' Same rule as for the first indicator, applied to indicator position 2.
            If BelsaVik.InitialLoadData.dsHold.Indicator.Any(Function(o) o.TagID = tbxTag.Text AndAlso o.IndicatorNo = 2 AndAlso o.IndicatorCode = " ") = False Then
                cmbInd2.Items.Add("   <blank> ")
            End If
            cmbInd2.Items.AddRange(BelsaVik.InitialLoadData.dsHold.Indicator.Where(Function(r) r.TagID = tbxTag.Text AndAlso r.IndicatorNo = 2).Select(Function(r) r.IndicatorCode + " " + r.Description).ToArray)
            cmbInd2.SelectedIndex = 0
        End If
    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        ' An incomplete tag leaves the dialog open.
        If Trim(tbxTag.Text).Length >= 3 Then
            DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub FrmAddTag_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Me.tbxTag.Select()
    End Sub
End Class
