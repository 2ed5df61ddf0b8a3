Imports System.Text.RegularExpressions
Imports BelsaVik.Database

Public Class FrmSrlAtSubfield

    ''' <summary>
    ''' Second part of every message code, so a box from this form reads "01.59.x.y".
    ''' </summary>
    Private Const formID As Integer = 59
    Dim strSQL As String = ""

    Private tagid As String = ""
    Private subfieldid As String = ""
    ''' <summary>
    ''' Chooses insert versus update in saveJSubfield and changes the duplicate threshold; only the
    ''' one-argument constructor sets it.
    ''' </summary>
    Private isNew As Boolean = False

    Public Sub New(ByVal tagid As String)
        InitializeComponent()
        Me.tagid = tagid
        isNew = True
        txtTag.Text = tagid
    End Sub

    Public Sub New(ByVal tagid As String, ByVal subfield As String)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.tagid = tagid
        Me.subfieldid = subfieldid
        loadJSubfield(tagid, subfield)

        ' The subfield is part of the row's key, so it stays fixed while editing.
        txtSubfield.ReadOnly = True
    End Sub

    Private Sub loadJSubfield(ByVal tagid As String, ByVal subfield As String)
        strSQL = "select tagid, subfield, repeatable, description from lib_srljsubfield " + _
                             "where tagid='" + Replace(tagid, "'", "''") + "' and subfield='" + Replace(subfield, "'", "''") + "'"
        Dim exc As New DbExecute()
        Dim d As DataTable = exc.GetRows(strSQL)
        If d Is Nothing Then
            Dim sqlerr As String = exc.GetError
            If sqlerr <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 1, "1") + vbNewLine + sqlerr, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        ElseIf d.Rows.Count = 0 Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 1, "2") + vbNewLine + _
                            getMessage("ไม่พบเขตข้อมูลย่อย"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        Dim dr As DataRow = d.Rows(0)

        txtTag.Text = dr("tagid").ToString
        txtSubfield.Text = dr("subfield").ToString
        txtDesc.Text = dr("description").ToString
        ' repeatable is stored as text; only "1" selects Allow, and any other value, including
        ' empty, selects Not Allow.
        rdbAllow.Checked = dr("repeatable").ToString = "1"
        rdbNotAllow.Checked = dr("repeatable").ToString <> "1"

        dr = Nothing
    End Sub

    Private Function saveJSubfield(ByVal tag As String, ByVal subfield As String, ByVal desc As String, ByVal repeat As String) As Boolean
        Dim ret As Boolean = True
        Dim sqlerr As String = ""

        If subfield = "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 2, "1") + vbNewLine + _
                            getMessage("กรุณากรอกข้อมูลทุกช่องที่มีเครื่องหมาย *"), _
                            "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End If
        ' Only digits, lowercase ASCII letters and spaces pass, so "a" or "1 2" are accepted and
        ' "A" or "a$" are rejected; this leaves no quote characters, which is why subfield is
        ' concatenated below without Replace.
        If Not System.Text.RegularExpressions.Regex.IsMatch(subfield, "^[0-9a-z ]+$") Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 2, "2") + vbNewLine + _
                            getMessage("เขตข้อมูลย่อยต้องเป็นตัวเลข หรือ ตัวอักษรภาษาอังกฤษตัวเล็กเท่านั้น"), _
                            "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End If

        strSQL = "select count(subfield) from lib_srljsubfield where " + _
        "tagid='" + Replace(tag, "'", "''") + "' and subfield='" + subfield + "' "
        Dim exc As New DbExecute
        Dim result As String = exc.GetResult(strSQL)
        ' An empty result with no error text continues with result = "", which compares below "0"
        ' and so passes the duplicate check.
        If result = "" Then
            sqlerr = exc.GetError
            If sqlerr <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 2, "3") + vbNewLine + sqlerr, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            End If
        End If
        ' The count is compared as text. When editing, the row being edited already counts as 1,
        ' so only more than one match is a duplicate; for a new row any match is. Example: editing
        ' with "1" passes, while a new row with "1" is rejected.
        If (Not isNew And result > "1") OrElse (isNew And result > "0") Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 2, "4") + vbNewLine + _
                            getMessage("เขตข้อมูลย่อยมีอยู่แล้วในระบบ ไม่สามารถซ้ำได้"), _
                            "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End If

        ' ret is still True here, so Case ret matches when isNew is True and runs the insert;
        ' otherwise the update runs.
        Select Case isNew
            Case ret
                strSQL = "insert into lib_srljsubfield(tagid, subfield, description, repeatable) "
                strSQL &= "values('" + Replace(tag, "'", "''") + "', '" + subfield + "', '" + Replace(desc, "'", "''") + "', '" + Replace(repeat, "'", "''") + "')"
            Case Else
                strSQL = "update lib_srljsubfield set description='" + Replace(desc, "'", "''") + "', repeatable='" + Replace(repeat, "'", "''") + "' "
                strSQL &= "where tagid='" + Replace(tag, "'", "''") + "' "
                strSQL &= "and subfield='" + subfield + "'"
        End Select

        ' Success is judged only by GetError being empty afterwards.
        exc.Execute(strSQL)
        sqlerr = exc.GetError
        If sqlerr <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 2, "5") + vbNewLine + sqlerr, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        Else
            Return True
        End If
    End Function

    Private Sub btnSuccess_Click(sender As System.Object, e As System.EventArgs) Handles btnSuccess.Click
        ' IIf returns Object, so ToString turns it into the "1" or "0" stored in repeatable.
        If saveJSubfield(txtTag.Text.Trim, txtSubfield.Text.Trim, txtDesc.Text.Trim, IIf(rdbAllow.Checked, "1", "0").ToString) Then
            ' Setting DialogResult closes a modal dialog; on a failed save the form stays open so
            ' the inputs can be corrected.
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub

    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub
End Class
