Imports System.Text.RegularExpressions
Imports BelsaVik.Database
Public Class FrmSrlHoldTag
    Inherits BelsaVik._inheritForm
    Private Const formID As Integer = 55

#Region "Parameters"
    Private strSQL As String = ""
    Private tagid As String = ""
    ''' <summary>
    ''' Chooses insert versus update in saveHoldTag and sets how many existing rows count as a
    ''' duplicate; only the parameterless constructor sets it to True.
    ''' </summary>
    Private isNew As Boolean = False
#End Region

#Region "Init form"
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        isNew = True

    End Sub

    Public Sub New(ByVal tagid As String)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.tagid = tagid
        ' If no row is found, the fields stay empty and the form still opens in edit mode with the
        ' tag box locked.
        loadHoldTag(tagid)
        txtTag.ReadOnly = True

    End Sub
#End Region

#Region "Load data"
    Private Sub loadHoldTag(ByVal tagid As String)
        ' Single quotes in the id are doubled so the value stays inside the SQL string literal.
        strSQL = "select tagid, tagname, repeatable from lib_srltag where tagid='" & Replace(tagid, "'", "''") & "'"
        Dim db As New DbExecute
        Dim dt As DataTable = db.GetRows(strSQL)
        If dt Is Nothing Then
            Dim strError As String = db.GetError
            If strError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 1, "1") & Environment.NewLine & strError, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
        ElseIf dt.Rows.Count = 0 Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 1, "2") & Environment.NewLine & getMessage("ไม่พบเขตข้อมูล"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        With dt.Rows(0)
            txtTag.Text = .Item("tagid").ToString
            txtDesc.Text = .Item("tagname").ToString
            ' Only the stored value "1" checks Allow; any other value, including empty, selects
            ' Not allow.
            rdbAllow.Checked = (.Item("repeatable").ToString = "1")
            rdbNotAllow.Checked = (.Item("repeatable").ToString <> "1")
        End With
    End Sub
#End Region

#Region "Save data"
    Private Function saveHoldTag(ByVal tag As String, ByVal desc As String, ByVal repeat As String) As Boolean
        People.Token.Update()

        saveHoldTag = True

        Dim strError As String = ""
        Dim flag As String
        If tag = "" Then
            'ใส่ข้อมูลไม่ครบถ้วน
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 2, "1") & vbNewLine & getMessage("กรุณากรอกข้อมูลทุกช่องที่มีเครื่องหมาย *"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If
        ' The tag must be exactly three digits, so "245" passes while "24" or "24a" is rejected.
        If Not Regex.IsMatch(tag, "^[0-9]{3}$") Then
            'เขตข้อมูลไม่ถูกต้อง
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 2, "2") & vbNewLine & getMessage("เขตข้อมูลรูปแบบไม่ถูกต้อง"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If
        strSQL = "select count(tagid) from lib_srltag where tagid='" & Replace(tag, "'", "''") & "' "
        Dim db As New DbExecute
        flag = db.GetResult(strSQL)
        ' An empty result with no error text is not treated as a failure, and the duplicate check
        ' below then lets the save go on.
        If flag = "" Then
            strError = db.GetError
            If strError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 2, "3") & vbNewLine & strError, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            End If
        End If
        ' flag is compared as a string. In add mode any count above "0" blocks the save. In edit
        ' mode the row being edited already counts as "1", so only a higher count blocks it.
        If (Not isNew And flag > "1") OrElse (isNew And flag > "0") Then
            'เขตข้อมูลมีอยู่แล้ว ไม่สามารถซ้ำได้
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 2, "4") & vbNewLine & getMessage("เขตข้อมูลมีอยู่แล้วในระบบ ไม่สามารถซ้ำได้"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If
        Select Case isNew
            Case True   'insert
                strSQL = "insert into lib_srltag(tagid, tagname, repeatable) "
                strSQL &= "values('" & Replace(tag, "'", "''") & "', '" & Replace(desc, "'", "''") & "', '" & Replace(repeat, "'", "''") & "')"
            Case False  'update
                strSQL = "update lib_srltag set tagname='" & Replace(desc, "'", "''") & "', repeatable='" & Replace(repeat, "'", "''") & "' "
                strSQL &= "where tagid='" & Replace(tag, "'", "''") & "'"
        End Select
        db.Execute(strSQL)
        strError = db.GetError
        If strError <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 2, "5") & vbNewLine & strError, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If
    End Function
#End Region

#Region "Button Handler"
    Private Sub btnSuccess_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSuccess.Click
        ' The repeatable flag is sent as "1" when Allow is checked and "0" otherwise, matching
        ' what loadHoldTag reads back.
        If saveHoldTag(txtTag.Text.Trim(), txtDesc.Text.Trim(), IIf(rdbAllow.Checked, "1", "0").ToString) Then
            ' DialogResult is set only on success, so a failed save leaves the dialog open for
            ' correction; setting it closes a modal form.
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub
#End Region
End Class
