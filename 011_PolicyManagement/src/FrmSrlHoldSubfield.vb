' Adds or edits one subfield row of lib_srlsubfield under a given tag. The one-argument
' constructor opens the dialog in add mode with the tag filled in. The two-argument constructor
' loads the existing row and locks the subfield box. The OK button passes the trimmed inputs to
' saveHoldSubfield, which validates them, checks for duplicates, then inserts or updates depending
' on isNew. Only a successful save closes the dialog with OK.
Imports BelsaVik.Database
Imports System.Text.RegularExpressions

Public Class FrmSrlHoldSubfield
    Inherits BelsaVik._inheritForm
#Region " Variables "
    Const formID As Integer = 56
    Dim strSQL As String = ""
    Dim tagid As String = ""
    Dim subfieldid As String = ""
    ''' <summary>
    ''' Set only by the one-argument constructor; it picks insert over update and sets the duplicate
    ''' threshold.
    ''' </summary>
    Dim isNew As Boolean = False
#End Region

#Region " Constructors "
    Sub New(ByVal tagid As String)
        InitializeComponent()
        Me.tagid = tagid
        isNew = True
        txtTag.Text = tagid
    End Sub
    Sub New(ByVal tagid As String, ByVal subfield As String)
        InitializeComponent()
        Me.tagid = tagid
        subfieldid = subfieldid
        loadHoldSubfield(tagid, subfield)
        ' The subfield is part of the key in the update's where clause, so it cannot be edited
        ' here.
        txtSubfield.ReadOnly = True
    End Sub
#End Region

#Region " Methods "
    Private Sub loadHoldSubfield(ByVal tagid As String, ByVal subfield As String)
        ' Single quotes in the inputs are doubled before they go inside the quoted literals.
        strSQL = "select tagid, subfield, repeatable, description from lib_srlsubfield where tagid='" & Replace(tagid, "'", "''") & "' and subfield='" & Replace(subfield, "'", "''") & "'"
        Dim db As New DbExecute
        Dim dt As DataTable = db.GetRows(strSQL)
        If dt Is Nothing Then
            Dim errMsg As String = db.GetError
            If errMsg <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 1, "1") & vbNewLine & errMsg, _
                                "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        ElseIf dt.Rows.Count = 0 Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 1, "2") & vbNewLine & getMessage("ไม่พบเขตข้อมูลย่อย"), _
                                 "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        Dim dr As DataRow = dt.Rows.Item(0)
        txtTag.Text = dr.Item("tagid").ToString
        txtSubfield.Text = dr.Item("subfield").ToString
        txtDesc.Text = dr.Item("description").ToString
        ' Only the text "1" checks rdbAllow; any other value, including empty, checks rdbNotAllow.
        rdbAllow.Checked = (dr.Item("repeatable").ToString = "1")
        rdbNotAllow.Checked = (dr.Item("repeatable").ToString <> "1")
        dr = Nothing
    End Sub

    ''' <summary>
    ''' Shows a warning and returns False at the first failed step: empty subfield, bad characters,
    ''' query error, duplicate, or failed write.
    ''' </summary>
    Private Function saveHoldSubfield(ByVal tag As String, ByVal subfield As String, ByVal desc As String, ByVal repeat As String) As Boolean
        Dim updStatus As Boolean = True
        Dim managedException As Boolean = False
        Dim errMsg As String = ""
        Dim db As New DbExecute

        ' check empty
        If subfield = "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 2, "1") & vbNewLine & getMessage("กรุณากรอกข้อมูลทุกช่องที่มีเครื่องหมาย *"), _
                                  "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End If

        ' check invalid data
        If Not Regex.IsMatch(subfield, "^[0-9a-z ]+$") Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 2, "2") & vbNewLine & getMessage("เขตข้อมูลย่อยต้องเป็นตัวเลข หรือ ตัวอักษรภาษาอังกฤษตัวเล็กเท่านั้น"), _
                                  "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End If

        ' check duplicate
        strSQL = "select count(subfield) from lib_srlsubfield where tagid='" & Replace(tag, "'", "''") & "' and subfield='" & Replace(subfield, "'", "''") & "' "
        ' The count comes back as text; an empty result with no error text goes on to the
        ' duplicate check.
        Dim dupTotal As String = db.GetResult(strSQL)
        If dupTotal = "" Then
            errMsg = db.GetError
            If errMsg <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 2, "3") & vbNewLine & errMsg, _
                                  "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            End If
        End If
        ' When editing, the saved row matches itself, so the count text is compared with "1"; when
        ' adding, it is compared with "0".
        If (Not isNew And dupTotal > "1") Or (isNew And dupTotal > "0") Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 2, "4") & vbNewLine & getMessage("เขตข้อมูลย่อยมีอยู่แล้วในระบบ ไม่สามารถซ้ำได้"), _
                                  "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End If

        ' updStatus is still True here, so a new subfield takes the insert branch and an edit
        ' takes the update.
        Select Case isNew
            Case updStatus
                strSQL = "insert into lib_srlsubfield(tagid, subfield, description, repeatable) "
                strSQL &= "values('" & Replace(tag, "'", "''") & "', '" & Replace(subfield, "'", "''") & "', '" & Replace(desc, "'", "''") & "', '" & Replace(repeat, "'", "''") & "')"
            Case Else
                strSQL = "update lib_srlsubfield set description='" & Replace(desc, "'", "''") & "', repeatable='" & Replace(repeat, "'", "''") & "' "
                strSQL &= "where tagid='" & Replace(tag, "'", "''") & "' and subfield='" & Replace(subfield, "'", "''") & "'"
        End Select
        ' Success is judged only by GetError being empty afterwards.
        db.Execute(strSQL)
        errMsg = db.GetError
        If errMsg <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 2, "5") & vbNewLine & errMsg, _
                                  "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        Else
            Return True
        End If
    End Function
#End Region

#Region " Form Event "
    Private Sub btnSuccess_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSuccess.Click
        ' rdbAllow maps to "1" and rdbNotAllow to "0", the same coding loadHoldSubfield reads.
        Dim isSuccess As Boolean = saveHoldSubfield(txtTag.Text.Trim, txtSubfield.Text.Trim, txtDesc.Text.Trim, IIf(rdbAllow.Checked, "1", "0").ToString)
        If isSuccess = True Then
            ' On failure DialogResult is left unset, so the form stays open for correction.
            DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub
#End Region

End Class
