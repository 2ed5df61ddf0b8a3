' Shows and edits the proxy settings kept in LocalSettings.Default. The constructor copies the
' stored values into the controls, and the checkbox turns the group of proxy fields on or off. The
' save button checks the fields, writes them back, saves the settings and closes the form. When
' the proxy is switched off, only the on/off flag is written and the other stored values stay as
' they were.
Imports BelsaVik

Public NotInheritable Class FrmProxy
    Inherits BelsaVik._inheritForm

    Private Const formID = 7
    ''' <summary>
    ''' These fields are read from the settings once, when the form is created, and the constructor
    ''' uses them only to fill the controls.
    ''' </summary>
    Private useproxy As Boolean = LocalSettings.Default.ProxyUsed
    Private usrproxy As String = LocalSettings.Default.ProxyUsername
    Private pwdproxy As String = LocalSettings.Default.ProxyPassword
    Private adrproxy As String = LocalSettings.Default.ProxyAddress
    Private prtproxy As Integer = LocalSettings.Default.ProxyPort

    Public Sub New()
        InitializeComponent()
        Me.chkUseProxy.Checked = Me.useproxy
        Me.txtUser.Text = Me.usrproxy
        Me.txtPass.Text = Me.pwdproxy
        Me.txtAddress.Text = Me.adrproxy
        Me.txtPort.Text = Me.prtproxy.ToString
        Me.GroupBox1.Enabled = Me.useproxy

    End Sub


    Private Sub chkUseProxy_CheckedChanged(sender As Object, e As EventArgs) Handles chkUseProxy.CheckedChanged
        GroupBox1.Enabled = chkUseProxy.Checked
    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        If chkUseProxy.Checked = True Then


            If Me.txtAddress.Text.Trim <> "" AndAlso Me.txtUser.Text.Trim <> "" AndAlso Me.txtPass.Text.Trim <> "" Then

            Else
                MessageBox.Show(MyBase.getMessage("กรุณาข้อมูลให้ครบทุกช่อง"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return
            End If
            ' IsNumeric runs first, so CDbl only sees text that parses. For example, "8080"
            ' passes, while "0" or "70000" fall outside 1 to 65535 and stop the save.
            If IsNumeric(Me.txtPort.Text) = True AndAlso CDbl(Me.txtPort.Text) >= 1 AndAlso CDbl(Me.txtPort.Text) <= 65535 Then

            Else
                MessageBox.Show(MyBase.getMessage("หมายเลข Port ต้องเป็นตัวเลขเท่านั้น"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return
            End If
            LocalSettings.Default.ProxyUsed = chkUseProxy.Checked
            LocalSettings.Default.ProxyUsername = Me.txtUser.Text.Trim
            LocalSettings.Default.ProxyPassword = Me.txtPass.Text
            LocalSettings.Default.ProxyAddress = Me.txtAddress.Text.Trim
            LocalSettings.Default.ProxyPort = CInt(Me.txtPort.Text)

        Else
            LocalSettings.Default.ProxyUsed = chkUseProxy.Checked

        End If

        LocalSettings.Default.Save()
        Me.Close()
    End Sub


End Class
