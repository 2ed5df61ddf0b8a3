' Dialog for adding or editing one row of lib_srljindicator, keyed by tag id, indicator position
' (1 or 2) and indicator code, with a free-text description. The one-argument constructor opens it
' for a new row, and the three-argument constructor loads an existing row and locks the key
' fields. The OK button passes the trimmed inputs to saveJIndicator, which validates, checks for
' duplicates and then inserts or updates. DialogResult is set to OK only after a successful save,
' so callers can treat OK as a persisted change.
Imports BelsaVik

Public Class FrmSrlAtIndicator
    Inherits _inheritForm
    Private Const formID As Integer = 60
    Private strSQL As String = ""
    Dim tagid As String = "", indicatorno As String = "", indicatorcode As String = ""
    Dim isNew As Boolean = False
    Public Sub New(ByVal tagid As String) ' new case

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.tagid = tagid
        ' isNew decides whether saveJIndicator inserts or updates, and how many existing matches
        ' it tolerates.
        isNew = True
        txtTag.Text = tagid
    End Sub
    Public Sub New(ByVal tagid As String, ByVal indicatorno As String, ByVal indicatorcode As String) ' edit case

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.tagid = tagid
        Me.indicatorno = indicatorno
        Me.indicatorcode = indicatorcode
        ' Code and position are part of the row key, so they are locked below and an edit can only
        ' change the description.
        loadJIndicator(tagid, indicatorno, indicatorcode)
        txtCode.ReadOnly = True
        rdbPos1.Enabled = False
        rdbPos2.Enabled = False
    End Sub
    Private Sub loadJIndicator(tagid As String, indicatorno As String, indicatorcode As String)
        ' Each value has its single quotes doubled so it stays inside its SQL string literal.
        strSQL = "select tagid, indicatorno, indicatorcode, description " & _
            "from lib_srljindicator where tagid='" & Replace(tagid, "'", "''") & "' and indicatorno='" & Replace(indicatorno, "'", "''") & "' and indicatorcode='" & _
            Replace(indicatorcode, "'", "''") & "'"
        Dim db As New Database.DbExecute
        Dim dt As DataTable = db.GetRows(strSQL)
        Dim errMsg As String = ""
        If dt Is Nothing Then
            errMsg = db.GetError
            If errMsg <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 1, "1") & vbCrLf & errMsg, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        Else
            If dt.Rows.Count = 0 Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 1, "2") & vbCrLf & getMessage("ไม่พบตัวบ่งชี้"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        End If
        With dt.Rows(0)
            txtTag.Text = .Item("tagid").ToString
            txtCode.Text = .Item("indicatorcode").ToString
            txtDesc.Text = .Item("description").ToString
            ' An indicatorno of "1" selects the first position, and any other value selects the
            ' second.
            rdbPos1.Checked = .Item("indicatorno").ToString = "1"
            rdbPos2.Checked = .Item("indicatorno").ToString <> "1"
        End With
    End Sub
    Private Function saveJIndicator(ByVal tag As String, ByVal indicatorno As String, ByVal indicatorcode As String, ByVal desc As String) As Boolean
        Dim bSuccess As Boolean = True
        Dim errMsg As String = ""
        ' Only the code is required here, while the tag comes from the caller and the description
        ' may be empty.
        If indicatorcode = "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 2, "1") & vbCrLf & getMessage("กรุณากรอกข้อมูลทุกช่องที่มีเครื่องหมาย *"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End If
        ' Only digits and '#' are accepted, so "12#" passes and "1a" is rejected with case 2.2.
        If Not System.Text.RegularExpressions.Regex.IsMatch(indicatorcode, "^[0-9#]+$") Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 2, "2") & vbCrLf & getMessage("ตัวบ่งชี้เป็นตัวเลข หรือ # เท่านั้น"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End If
        strSQL = "select count(indicatorcode) from lib_srljindicator where tagid='" & Replace(tag, "'", "''") & "' and indicatorno='" & Replace(indicatorno, "'", "''") & _
            "' and indicatorcode='" & Replace(indicatorcode, "'", "''") & "'"
        Dim db As New Database.DbExecute
        ' GetResult returns the count as a string, and an empty result is treated as a query
        ' failure only when the database also reports an error.
        Dim dupcount As String = db.GetResult(strSQL)
        If dupcount = "" Then
            errMsg = db.GetError
            If errMsg <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 2, "3") & vbCrLf & errMsg, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            End If
        End If
        ' A new row must have no match at all, while an edit may match its own row once.
        If (Not isNew And dupcount > "1") Or (isNew And dupcount > "0") Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 2, "4") & vbCrLf & getMessage("ตัวบ่งชี้มีอยู่แล้วในระบบ ไม่สามารถซ้ำได้"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End If
        Select Case isNew
            Case True
                strSQL = "insert into lib_srljindicator(tagid, indicatorno, indicatorcode, description) "
                strSQL &= "values('" & Replace(tag, "'", "''") & "', '" & Replace(indicatorno, "'", "''") & "', '" & Replace(indicatorcode, "'", "''") & "', '" & Replace(desc, "'", "''") & "')"
            Case False
                ' Only the description is updated, and the key columns are used to locate the row.
                strSQL = "update lib_srljindicator set description='" & Replace(desc, "'", "''") & "' "
                strSQL &= "where tagid='" & Replace(tag, "'", "''") & "' and indicatorno='" & Replace(indicatorno, "'", "''") & "' and indicatorcode='" & Replace(indicatorcode, "'", "''") & "'"
        End Select
        db.Execute(strSQL)
        errMsg = db.GetError
        If errMsg <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 2, "5") & vbCrLf & errMsg, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End If
        Return True
    End Function
    Private Sub btnSuccess_Click(sender As System.Object, e As System.EventArgs) Handles btnSuccess.Click
        ' The first radio button maps to position "1" and anything else to "2", the same mapping
        ' loadJIndicator reads back.
        If saveJIndicator(txtTag.Text.Trim, IIf(rdbPos1.Checked, "1", "2").ToString, txtCode.Text.Trim, txtDesc.Text.Trim) Then
            ' On failure the dialog stays open, because saveJIndicator has already shown the
            ' reason.
            Me.DialogResult = DialogResult.OK
        End If
    End Sub

    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub
End Class
