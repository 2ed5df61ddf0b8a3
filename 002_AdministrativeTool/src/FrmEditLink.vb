Imports BelsaVik
Imports System.Net
Imports System.Threading.Tasks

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
        ' Every occurrence of link becomes a placeholder and other braces are doubled, e.g. "see x now" with link
        ' "x" gives "see {0} now".
        dataFormat = alldata.Replace("{", "{{").Replace("}", "}}").Replace(link.Replace("{", "{{").Replace("}", "}}"), "{0}")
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
            ' The check runs off the UI thread (see btnSave_Click), so the message is shown on it.
            Me.Invoke(Sub() MessageBox.Show(Me, String.Format("{0}.{1}.{2}.{3}", "00", formID, 1, "1") + vbNewLine + link + vbNewLine + getMessage("ไม่สามารถใช้งานได้"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation))
        End Try
        Return False
    End Function

    Private Sub setData(link As String)
        _data = String.Format(dataFormat, link)
    End Sub

#End Region

#Region "Event"

    Private Async Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        Dim link As String = txtUrl.Text.Trim
        btnSave.Enabled = False
        Dim valid As Boolean = Await Task.Run(Function() validateLink(link))
        If Me.IsDisposed Then Return
        btnSave.Enabled = True
        If valid Then
            setData(link)
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub
#End Region
End Class
