' Adds or edits one subfield entry of a bibliographic tag in the lib_bibsubfield table, together
' with its description and repeatable flag. The one-argument constructor opens a blank entry for a
' tag. The two-argument constructor loads an existing row and locks the subfield code, so only the
' description and flag can change. On OK, the trimmed control values go to saveBibSubfield, which
' validates them, checks for duplicates, then inserts or updates depending on isNew. Success sets
' DialogResult to OK for the caller. Every error shows a code built as "01.formID.step.case".
Imports BelsaVik.Database

Public Class FrmBibSubfield : Inherits BelsaVik._inheritForm
    Const formID As Integer = 29
    Private strSQL As String = ""
    Private tagid As String = ""
    Private subfieldid As String = ""
    ''' <summary>
    ''' Set to True only by the one-argument constructor; it chooses between insert and update and
    ''' sets the duplicate threshold in saveBibSubfield.
    ''' </summary>
    Private isNew As Boolean = False

    Public Sub New(ByVal tagid As String)
        InitializeComponent()
        Me.tagid = tagid
        isNew = True
        txtTag.Text = tagid
    End Sub

    Public Sub New(ByVal tagid As String, ByVal subfield As String)
        InitializeComponent()
        Me.tagid = tagid
        subfieldid = subfieldid
        loadBibSubfield(tagid, subfield)
        txtSubfield.ReadOnly = True
    End Sub

    ''' <summary>
    ''' Fills the controls from the row matching tag and subfield; single quotes are doubled so the
    ''' values stay inside the SQL string literals.
    ''' </summary>
    Private Sub loadBibSubfield(ByVal tagid As String, ByVal subfield As String)
        strSQL = "select tagid, subfield, repeatable, description from lib_bibsubfield " & _
                 "where tagid='" & Replace(tagid, "'", "''") & "' and subfield='" & Replace(subfield, "'", "''") & "'"

        Dim dbConn As New DbExecute
        Dim dt As DataTable = dbConn.GetRows(strSQL)

        If dt Is Nothing Then
            Dim errMessage As String = dbConn.GetError
            If errMessage <> "" Then
                ' Step 1, case 1: the query failed, so the database error text is shown.
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 1, "1") & vbCrLf & errMessage, _
                                "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
        ElseIf dt.Rows.Count = 0 Then
            ' Step 1, case 2: no row has this key, so the controls are left as they were.
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 1, "2") & vbCrLf & _
                            getMessage("ไม่พบเขตข้อมูลย่อย"), _
                            "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        With dt.Rows(0)
            txtTag.Text = .Item("tagid").ToString
            txtSubfield.Text = .Item("subfield").ToString
            txtDesc.Text = .Item("description").ToString
            ' repeatable is read as text; only "1" means allowed, so any other value, including
            ' empty, selects the not-allowed button.
            rdbAllow.Checked = (.Item("repeatable").ToString = "1")
            rdbNotAllow.Checked = (.Item("repeatable").ToString <> "1")
        End With
    End Sub

    ''' <summary>
    ''' Returns True only when the write succeeds; every failure path shows a message and returns
    ''' False, so the OK handler leaves the dialog open.
    ''' </summary>
    Private Function saveBibSubfield(ByVal tag As String, ByVal subfield As String, ByVal desc As String, ByVal repeat As String) As Boolean
        Dim result As Boolean = True
        Dim errMessage As String = ""
        Dim dbConn As New DbExecute

        If subfield = "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 2, "1") & vbCrLf & getMessage("กรุณากรอกข้อมูลทุกช่องที่มีเครื่องหมาย *"), _
                        "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        ElseIf Not System.Text.RegularExpressions.Regex.IsMatch(subfield, "[0-9a-z]") Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 2, "2") & vbCrLf & _
                            getMessage("เขตข้อมูลย่อยต้องเป็นตัวเลข หรือ ตัวอักษร เท่านั้น"), _
                        "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If

        ' Counts rows that already have this tag and subfield, for the duplicate check below.
        strSQL = "select count(subfield) from lib_bibsubfield " & _
                 "where tagid='" & Replace(tag, "'", "''") & "' and subfield='" & Replace(subfield, "'", "''") & "' "
        Dim n As String = dbConn.GetResult(strSQL)
        If n = "" Then
            errMessage = dbConn.GetError
            If errMessage <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 2, "3") & vbCrLf & errMessage, _
                                "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            End If
        End If

        ' When editing, the row being edited is itself counted, so only a count above one is a
        ' duplicate; for a new entry, any existing row is a duplicate.
        If (Not isNew And n > "1") OrElse (isNew And n > "0") Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 2, "4") & vbCrLf & _
                            getMessage("เขตข้อมูลย่อย ไม่สามารถซ้ำได้"), _
                            "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If

        ' The update keys on tag and subfield and changes only description and repeatable, since
        ' the subfield box is read-only in edit mode.
        Select Case isNew
            Case True
                strSQL = "insert into lib_bibsubfield(tagid, subfield, description, repeatable) "
                strSQL &= "values('" & Replace(tag, "'", "''") & "', '" & Replace(subfield, "'", "''") & "', '" & Replace(desc, "'", "''") & "', '" & Replace(repeat, "'", "''") & "')"
            Case False
                strSQL = "update lib_bibsubfield set description='" & Replace(desc, "'", "''") & "', repeatable='" & Replace(repeat, "'", "''") & "' "
                strSQL &= "where tagid='" & Replace(tag, "'", "''") & "' and subfield='" & Replace(subfield, "'", "''") & "'"
        End Select

        dbConn.Execute(strSQL)
        errMessage = dbConn.GetError
        If errMessage <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 2, "5") & vbCrLf & errMessage, _
                                   "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        Else
            Return True
        End If
    End Function

    Private Sub btnSuccess_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSuccess.Click
        ' Repeatable is passed as "1" when allowed and "0" otherwise, which matches the value
        ' loadBibSubfield reads back.
        If saveBibSubfield(txtTag.Text.Trim, txtSubfield.Text.Trim, txtDesc.Text.Trim, IIf(rdbAllow.Checked, "1", "0").ToString) Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

End Class
