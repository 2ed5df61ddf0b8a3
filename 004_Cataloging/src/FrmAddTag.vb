''' <summary>
''' A dialog that collects one new field: a tag number, two indicator characters and its data text.
''' Typing a three-digit tag fills both indicator lists from the indicator table passed in. Tags in
''' GlobalVar.AuthorityTag, and tags not above "009", skip the lists and close the dialog with OK at
''' once unless offline mode is on. The caller reads TagID, Indicator1, Indicator2 and Data after an
''' OK result.
''' </summary>
Public NotInheritable Class FrmAddTag
    Inherits BelsaVik._inheritForm
    Const formID As Integer = 9
    ''' <summary>
    ''' Indicator rows, filtered by TagID and IndicatorNo to build each indicator list.
    ''' </summary>
    Private _dtInd As BelsaVik.CatData.BibIndicatorDataTable
    ''' <param name="dtInd">Copy of Indicator data to Mark that table from Indicator lookup was completed get Befor Click Authority table Indicator</param>
    Public Sub New(ByVal dtInd As BelsaVik.CatData.BibIndicatorDataTable)
        InitializeComponent()
        _dtInd = dtInd
    End Sub
    Public ReadOnly Property TagID As String
        Get
            Return txtTag.Text
        End Get
    End Property
    Public ReadOnly Property Indicator1 As String
        Get
            ' This is a string comparison, so "245" passes and "008" gives empty indicators.
            If TagID > "009" Then
                ' The appended space makes an empty combo give " ", and "0 Description" give "0".
                Return Mid(cmbInd1.Text & " ", 1, 1)
            Else : Return ""
            End If
        End Get
    End Property
    Public ReadOnly Property Indicator2 As String
        Get
            If TagID > "009" Then
                Return Mid(cmbInd2.Text & " ", 1, 1)
            Else
                Return ""
            End If
        End Get
    End Property
    Public ReadOnly Property Data As String
        Get
            Return txtData.Text
        End Get
    End Property
    Private Sub txtTag_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTag.TextChanged
        ' Nothing happens until at least three characters are typed.
        If txtTag.Text.Trim.Length < 3 Then
            Return
        End If
        If IsNumeric(txtTag.Text) = False Then
            MessageBox.Show(getMessage("เขตข้อมูลต้องเป็นตัวเลขเท่านั้น"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ' Clearing the text raises TextChanged again, which returns at the length check.
            txtTag.Text = ""
            txtTag.Select()
            Return
        End If
        If GlobalVar.AuthorityTag.Contains(txtTag.Text) = False AndAlso txtTag.Text > "009" Then
            cmbInd1.Items.Clear()
            ' "# Undefined" is added only when the table has no "#" code for indicator 1. The list
            ' is therefore never empty when index 0 is selected.
            If Not _dtInd.Any(Function(o) o.TagID = txtTag.Text AndAlso o.IndicatorNo = 1 AndAlso o.IndicatorCode = "#") Then
                cmbInd1.Items.Add("# Undefined")
            End If
            cmbInd1.Items.AddRange(_dtInd.Where(Function(r) r.TagID = txtTag.Text AndAlso r.IndicatorNo = 1).Select(Function(r) r.IndicatorCode & " " & r.Description).ToArray)
            cmbInd1.SelectedIndex = 0

            cmbInd2.Items.Clear()
            If Not _dtInd.Any(Function(o) o.TagID = txtTag.Text AndAlso o.IndicatorNo = 2 AndAlso o.IndicatorCode = "#") Then
                cmbInd2.Items.Add("# Undefined")
            End If
            cmbInd2.Items.AddRange(_dtInd.Where(Function(r) r.TagID = txtTag.Text AndAlso r.IndicatorNo = 2).Select(Function(r) r.IndicatorCode & " " & r.Description).ToArray)
            cmbInd2.SelectedIndex = 0
        Else
            ' Offline, the dialog stays open, and Add must be pressed.
            If BelsaVik.PublicVar.OfflineMode = False Then
                Me.DialogResult = Windows.Forms.DialogResult.OK
            End If
        End If
    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        ' Uses the same length and numeric check as txtTag_TextChanged.
        If txtTag.Text.Trim.Length >= 3 AndAlso IsNumeric(txtTag.Text) Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If

    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub FrmAddTag_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        txtTag.Select()
    End Sub
End Class
