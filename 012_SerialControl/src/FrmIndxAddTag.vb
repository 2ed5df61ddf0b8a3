''' <summary>
''' Dialog for entering a new field tag with its two indicator characters and data text. Once three
''' characters are typed, the tag is validated: non-numeric input is cleared with a warning.
''' Authority tags, or tags up to "009", close the dialog with OK unless offline mode is on. Any
''' other tag fills both indicator combos from the loaded indicator rows for that tag. After OK, the
''' caller reads MarcTag, Ind1, Ind2, Data and IsAuthortyTag.
''' </summary>
Public Class FrmIndxAddTag
    Private Const formID As Integer = 9
    Private fc As New SRLFunction

    Private _addtag As String = ""

    Private _isAuthorityTag As Boolean = False

    Private dtIndicator As DataTable

    Private _verify As New SerialControl.VerifyJTag

    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Public ReadOnly Property MarcTag() As String
        Get
            Return tbxTag.Text
        End Get
    End Property

    Public ReadOnly Property Ind1() As String
        Get
            ' String comparison, so "245" > "009" yields an indicator while "008" yields an empty
            ' string.
            If MarcTag > "009" Then

                ' Appending a space makes an empty combo give " " rather than an empty string; a
                ' combo item such as "1 Title" gives "1".
                Return Mid(cmbInd1.Text & " ", 1, 1)
            End If
            Return ""
        End Get
    End Property

    Public ReadOnly Property Ind2() As String
        Get
            If MarcTag > "009" Then
                Return Mid(cmbInd2.Text & " ", 1, 1)
            End If
            Return ""
        End Get
    End Property

    Public ReadOnly Property Data() As String
        Get
            Return tbxData.Text
        End Get
    End Property

    Public Property addtag As String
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

    Private Sub tbxTag_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbxTag.TextChanged

        ' Shorter input is ignored, so validation waits for a full tag.
        If tbxTag.Text.Trim.Length < 3 Then Exit Sub

        If Not IsNumeric(tbxTag.Text) Then
            MessageBox.Show(getMessage("เขตข้อมูลต้องเป็นตัวเลขเท่านั้น"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ' Clearing re-raises TextChanged, which then stops at the length check above.
            tbxTag.Text = ""
            tbxTag.Select()
            Exit Sub
        End If

        _isAuthorityTag = GlobalVar.AuthorityTag.Contains(tbxTag.Text)
        If _isAuthorityTag OrElse tbxTag.Text <= "009" Then
            ' In offline mode the dialog stays open, and the user must press Add to accept.
            If Not BelsaVik.PublicVar.OfflineMode Then DialogResult = Windows.Forms.DialogResult.OK
        Else
            cmbInd1.Items.Clear()
            ' The "<blank>" entry is added only when no row already defines a blank code, so index
            ' 0 below always exists.
            If Not (From o In BelsaVik.InitialLoadData.dsArticle.Indicator Where o.TagID = tbxTag.Text AndAlso o.IndicatorNo = 1 AndAlso o.IndicatorCode = " " Select o).Any() Then
                cmbInd1.Items.Add("   <blank> ")
            End If
            cmbInd1.Items.AddRange((From r In BelsaVik.InitialLoadData.dsArticle.Indicator Where r.TagID = tbxTag.Text AndAlso r.IndicatorNo = 1 Select r.IndicatorCode & " " & r.Description).ToArray)
            cmbInd1.SelectedIndex = 0

            cmbInd2.Items.Clear()
            If Not (From o In BelsaVik.InitialLoadData.dsArticle.Indicator Where o.TagID = tbxTag.Text AndAlso o.IndicatorNo = 2 AndAlso o.IndicatorCode = " " Select o).Any() Then
                cmbInd2.Items.Add("   <blank> ")
            End If
            cmbInd2.Items.AddRange((From r In BelsaVik.InitialLoadData.dsArticle.Indicator Where r.TagID = tbxTag.Text AndAlso r.IndicatorNo = 2 Select r.IndicatorCode & " " & r.Description).ToArray)
            cmbInd2.SelectedIndex = 0
        End If
    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        ' Accepts only a tag of at least three non-space characters.
        If Trim(tbxTag.Text).Length >= 3 Then DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub FrmAddTag_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown

        tbxTag.Select()

    End Sub
End Class
