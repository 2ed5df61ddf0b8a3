' Dialog that fills a combo box with patron types from a database query, optionally narrowed by a
' group id, and on OK stores the chosen type id in PatrontypeID and closes with DialogResult OK.
' Callers should read PatrontypeID only after ShowDialog returns OK.
Imports BelsaVik.Database
Public Class FrmAddPTTYPE
    Inherits BelsaVik._inheritForm
    Private Const FormID As Integer = 19
    Private PTTypeID As String
    ReadOnly Property PatrontypeID() As String
        Get
            Return PTTypeID
        End Get
    End Property
    Sub New(Optional ByVal groupid As String = "")

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Call Load_comboPTType(groupid)
    End Sub
    Private Sub Load_comboPTType(ByVal groupid As String)
        Dim cmdStr As String = ""
        Dim sqlPrams As SQLParam() = Nothing
        cmdStr = GetPTTypeSQL(groupid, "", sqlPrams)
        Dim cmd As DbExecute = New DbExecute()
        Dim dt As DataTable = cmd.GetRows(cmdStr, sqlPrams)
        If cmd.GetError <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", FormID, 1, "0") + vbNewLine + cmd.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            If Not IsNothing(dt) Then
                ' Adds a placeholder row with id "0" so the list opens without a real type chosen.
                dt.Rows.Add("0", getMessage("ระบุประเภทสมาชิก"))
                cboPTType.DataSource = dt
                cboPTType.ValueMember = "PTTYPEID"
                cboPTType.DisplayMember = "PTTYPENAME"
                cboPTType.SelectedValue = CDec("0")
            End If
        End If
    End Sub
    Private Sub btnOk_Click(sender As Object, e As EventArgs) Handles btnOk.Click
        ' The placeholder value "0" keeps the dialog open with a prompt instead of returning a
        ' type.
        If cboPTType.SelectedValue.ToString = "0" Then
            MessageBox.Show(getMessage("กรุณาระบุประเภทสมาชิก"))
        Else
            PTTypeID = cboPTType.SelectedValue.ToString
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub

End Class
