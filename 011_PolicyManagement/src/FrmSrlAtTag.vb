' Provides a dialog for adding or editing one row of lib_srljtag: a tag id, a description and a
' repeatable flag. The parameterless constructor opens it in add mode, and the tagid constructor
' loads an existing row and locks the tag box. btnSuccess passes the trimmed inputs to saveAtTag,
' which validates, checks for duplicates and then inserts or updates. Each failure shows a code
' built from formID, a method number and a step.
Imports BelsaVik

Public Class FrmSrlAtTag
    Private Const formID As Integer = 58
    Private strSQL As String = ""
    Private tagid As String = ""
    ''' <summary>
    ''' Chooses between insert and update in saveAtTag and sets the duplicate-count threshold.
    ''' </summary>
    Private isNew As Boolean = False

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
        loadAtTag(tagid)

        ' The tag is the key in the update's where clause, so it cannot be edited in this mode.
        txtTag.ReadOnly = True
    End Sub

    Private Sub loadAtTag(ByVal tagid As String)

        ' Single quotes are doubled so the value stays inside the SQL string literal.
        strSQL = "select tagid, tagname, repeatable from lib_srljtag " & _
                 "where tagid='" & Replace(tagid, "'", "''") & "'"

        Dim db As New Database.DbExecute
        Dim dt As DataTable = db.GetRows(strSQL)
        If dt Is Nothing Then
            Dim error_msg As String = db.GetError
            If error_msg <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 1, "1") & vbNewLine & error_msg, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return
            End If
        ElseIf dt.Rows.Count = 0 Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 1, "2") & vbNewLine & getMessage("ไม่พบเขตข้อมูล"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If

        With dt.Rows(0)
            txtTag.Text = .Item("tagid").ToString()
            txtDesc.Text = .Item("tagname").ToString()
            ' The stored flag is "1" or "0". Any value other than "1" selects the not-allowed
            ' option.
            rdbAllow.Checked = (.Item("repeatable").ToString() = "1")
            rdbNotAllow.Checked = (.Item("repeatable").ToString() <> "1")
        End With

    End Sub

    Private Function saveAtTag(ByVal tag As String, ByVal desc As String, ByVal repeat As String) As Boolean
        Dim blnComplete As Boolean = True

        Dim error_msg As String = ""

        If tag = "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 2, "1") & vbNewLine & getMessage("กรุณากรอกข้อมูลทุกช่องที่มีเครื่องหมาย *"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If

        'check tag pattern.
        If Not System.Text.RegularExpressions.Regex.IsMatch(tag, "^[0-9]{3}$") Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 2, "2") & vbNewLine & getMessage("เขตข้อมูลรูปแบบไม่ถูกต้อง"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If

        'check duplicate tag.
        strSQL = "select count(tagid) from lib_srljtag " & _
                 "where tagid='" & Replace(tag, "'", "''") & "' "

        Dim dbDup As New Database.DbExecute
        Dim reState As String = dbDup.GetResult(strSQL)
        If reState = "" Then
            error_msg = dbDup.GetError
            If error_msg <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 2, "3") & vbNewLine & error_msg, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            End If
        End If

        ' The counts are compared as strings. A new tag is rejected if any row has it. An edit
        ' tolerates the count of "1" that comes from its own row, but a count of "2" is rejected.
        If (Not isNew And reState > "1") OrElse (isNew And reState > "0") Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 2, "4") & vbNewLine & getMessage("เขตข้อมูลมีอยู่แล้วในระบบ ไม่สามารถซ้ำได้"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If

        Select Case isNew
            ' blnComplete is still True here, so this branch runs in add mode and Case Else runs
            ' in edit mode.
            Case blnComplete
                strSQL = "insert into lib_srljtag(tagid, tagname, repeatable) "
                strSQL &= "values('" & Replace(tag, "'", "''") & "', '" & Replace(desc, "'", "''") & "', '" & Replace(repeat, "'", "''") & "')"
            Case Else
                strSQL = "update lib_srljtag set tagname='" & Replace(desc, "'", "''") & "', repeatable='" & Replace(repeat, "'", "''") & "' "
                strSQL &= "where tagid='" & Replace(tag, "'", "''") & "'"
        End Select

        ' Success is judged only by whether GetError returns an empty string after Execute.
        dbDup.Execute(strSQL)
        error_msg = dbDup.GetError

        If error_msg <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 2, "5") & vbNewLine & error_msg, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If

        Return True
    End Function

    Private Sub btnSuccess_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSuccess.Click
        If saveAtTag(txtTag.Text.Trim(), txtDesc.Text.Trim(), IIf(rdbAllow.Checked, "1", "0").ToString()) Then
            ' Setting DialogResult closes the dialog, so on failure it stays open for the user to
            ' correct the input.
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub
End Class
