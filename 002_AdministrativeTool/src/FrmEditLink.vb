Imports BelsaVik
Imports System.Net

Public NotInheritable Class FrmEditLink
    Inherits _inheritForm

    Private Const formID As Integer = 8

#Region "Attribute"
    Private _data As String
    Dim dataFormat As String
#End Region

#Region "Initial Form"
    Public Sub New(alldata As String, link As String)
        ' This call is required by the designer.
        InitializeComponent()
        ' Every occurrence of link becomes a placeholder plus a space, e.g. "see x now" with link
        ' "x" gives "see {0}  now".
        dataFormat = alldata.Replace(link, "{0} ")
        txtUrl.Text = link
        ' Add any initialization after the InitializeComponent() call.
    End Sub
#End Region

#Region "Properties"
    Public ReadOnly Property getData As String
        Get
            ' Nothing until Save passes the check.
            Return _data
        End Get
    End Property

#End Region

#Region "Method"
    Private Function validateLink(link As String) As Boolean
        If link.ToLower.StartsWith("www.") Then
            link = "http://" & link
        End If
        Try
            ' This sets the protocol for every later request in the process, not just this one.
            ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12
            Dim request As HttpWebRequest = HttpWebRequest.Create(link)
            ' Error statuses throw, so only a successful answer reaches Return True.
            Dim response As HttpWebResponse = request.GetResponse()
            If response IsNot Nothing Then
                response.Close()
            End If
            Return True
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "00", formID, 1, "1") + vbNewLine + link + vbNewLine + getMessage("ไม่สามารถใช้งานได้"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
        Return False
    End Function

    Private Sub setData(link As String)
        _data = String.Format(dataFormat, link)
    End Sub

#End Region

#Region "Event"

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        If validateLink(txtUrl.Text.Trim) Then
            setData(txtUrl.Text.Trim)
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub
#End Region
End Class
