' Collects one tag entry (a three-character tag, two one-character indicators and a data string)
' in a dialog, optionally prefilled from the addtag string, which is split into those parts when
' the form loads. Typing a tag fills the indicator lists from the VerifyTag table built for the
' chosen template type. Some tags close the dialog at once with OK. Otherwise the Add button
' closes it with OK only after VerifyTag.Verify accepts the values. Callers read the result
' through the read-only properties.
Imports BelsaVik

Public Class FrmAddTag
    Inherits _inheritForm

    ''' <summary>
    ''' Number placed in the second slot of the warning message's code prefix.
    ''' </summary>
    Private Const formID As Integer = 69
    ''' <summary>
    ''' Packed prefill in the form tag(3) + ind1(1) + ind2(1) + data, e.g. "245" &amp; "1" &amp; "0"
    ''' &amp; "Title" gives "24510Title".
    ''' </summary>
    Private _addtag As String = ""
    Private _isAuthorityTag As Boolean = False

    Public ReadOnly Property MarcTag() As String
        Get
            Return tbxTag.Text
        End Get
    End Property

    Public ReadOnly Property Ind1() As String
        Get
            ' Appending a space makes an empty combo yield " " instead of failing, and a list item
            ' such as "1  Forename" yields "1".
            Return (cboInd1.Text & " ").Substring(0, 1)
        End Get
    End Property

    Public ReadOnly Property Ind2() As String
        Get
            Return (cboInd2.Text & " ").Substring(0, 1)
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

    Public ReadOnly Property IsAuthortyTag() As Boolean
        Get
            Return _isAuthorityTag
        End Get
    End Property

    Private _verify As VerifyTag
    Sub New(ByVal templateType As TemplateType)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        _verify = New VerifyTag(templateType)

    End Sub

    Private Sub FrmAddTag_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Setting the tag text fires tbxTag_TextChanged, which fills the indicator lists, so the
        ' tag must be set before SelectIndicator runs.
        tbxTag.Text = Mid(_addtag, 1, 3)
        ' A prefill shorter than four characters gives "", which pads to " " and matches the "
        ' <blank> " item.
        SelectIndicator(cboInd1, Mid(_addtag, 4, 1))
        SelectIndicator(cboInd2, Mid(_addtag, 5, 1))
        tbxData.Text = Mid(_addtag, 6)
        tbxTag.Select()
    End Sub

    Private Sub SelectIndicator(ByVal cbo As Windows.Forms.ComboBox, ByVal code As String)
        ' Items start with their code, so the item whose first character is the code is chosen.
        For Each item As Object In cbo.Items
            If (item.ToString & " ").Substring(0, 1) = (code & " ").Substring(0, 1) Then
                cbo.SelectedItem = item
                Exit Sub
            End If
        Next
    End Sub

    Private Sub tbxTag_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbxTag.TextChanged

        If Trim(tbxTag.Text) = "" Then Exit Sub

        If IsNumeric(tbxTag.Text) Then
            If Len(tbxTag.Text) <> 3 Then Exit Sub

            Select Case tbxTag.Text
                ' These tags set the authority flag and end the dialog with OK straight away when
                ' it is shown modally. Loading the indicators below still runs.
                Case "100", "600", "700", "800", "110", "610", "710", "810", "111", "611", "711", "811", "648", "650", "651", "655"
                    _isAuthorityTag = True
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                ' This is a string comparison, so "005" counts as at or below "009" and ends the
                ' dialog with OK.
                Case Is <= "009"
                    Me.DialogResult = Windows.Forms.DialogResult.OK
            End Select
            ' มี Ind1, Ind2
            If tbxTag.Text > "009" Then
                cboInd1.Enabled = True
                cboInd2.Enabled = True
                tbxData.Enabled = True
                ' load indicator มาใส่ รหัสตามจัดเก็บ, ' คำอธิบายเพิ่มเติม
                cboInd1.Items.Clear()
                cboInd1.Items.Add("   <blank> ")
                ' Rows are filtered by the typed tag and indicator number, and each item starts
                ' with its code so that Ind1, Ind2 and SelectIndicator can read its first
                ' character.
                For Each drow As DataRow In _verify.dtIndicator.Select("tagid='" & tbxTag.Text & "' and indicatorno=1")
                    cboInd1.Items.Add(drow("indicatorcode").ToString & "  " & drow("description").ToString)
                Next
                cboInd2.Items.Clear()
                cboInd2.Items.Add("   <blank> ")
                For Each drow As DataRow In _verify.dtIndicator.Select("tagid='" & tbxTag.Text & "' and indicatorno=2")
                    cboInd2.Items.Add(drow("indicatorcode").ToString & "  " & drow("description").ToString)
                Next
            Else
                cboInd1.Enabled = False
                cboInd2.Enabled = False
            End If
        Else
            cboInd1.Items.Clear()
            cboInd2.Items.Clear()
            cboInd1.Enabled = False
            cboInd2.Enabled = False
            tbxData.Text = ""
            tbxData.Enabled = False
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 1, "1") + vbCrLf + getMessage("ระบุเขตข้อมูลไม่ถูกต้อง"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ' Clearing the tag fires TextChanged again, which stops at the empty-text check.
            tbxTag.Text = ""
            tbxTag.Select()
        End If

    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        Dim tagText, ind1Text, ind2Text, dataText As String

        If Trim(tbxTag.Text) <> "" Then
            tagText = tbxTag.Text
            ind1Text = (cboInd1.Text & " ").Substring(0, 1)
            ind2Text = (cboInd2.Text & " ").Substring(0, 1)
            dataText = tbxData.Text

            ' The dialog stays open if verification fails.
            If _verify.Verify(tagText, ind1Text, ind2Text, dataText) Then
                Me.DialogResult = Windows.Forms.DialogResult.OK
            End If
        End If
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub


End Class
