' Adds or edits one lib_srlindicator row, keyed by tag, position number and indicator code,
' through a dialog. The one-argument constructor opens it to add a row under a given tag. The
' three-argument constructor loads an existing row and locks the code and position. On confirm,
' the button handler passes the trimmed fields to the save routine, which validates, checks for
' duplicates, then inserts or updates depending on isNew. Messages carry a code built from formID,
' a routine number and a step number.
Imports BelsaVik.Database
Public Class FrmSrlHoldIndicator

    ''' <summary>
    ''' Second part of every message code, so step 4 of the save routine shows as 01.57.2.4.
    ''' </summary>
    Private Const formID As Integer = 57
    Private strSQL As String = String.Empty
    Private tagid As String = ""
    Private indicatorno As String = ""
    Private indicatorcode As String = ""
    ''' <summary>
    ''' Picks insert or update in the save routine; only the one-argument constructor sets it, so
    ''' the edit path keeps False.
    ''' </summary>
    Private isNew As Boolean = False

    Sub New(ByVal tagid As String)
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.tagid = tagid
        ' Add mode: the tag comes from the caller and the remaining fields start empty.
        isNew = True
        txtTag.Text = tagid

    End Sub
    Sub New(ByVal tagid As String, indicatorno As String, indicatorcode As String)
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.tagid = tagid
        Me.indicatorno = indicatorno
        Me.indicatorcode = indicatorcode
        ' Locking code and position after loading keeps the key used by the update's where clause
        ' equal to the loaded row.
        loadHoldIndicator(tagid, indicatorno, indicatorcode)
        txtCode.ReadOnly = True
        rdbPos1.Enabled = False
        rdbPos2.Enabled = False
    End Sub

    ''' <summary>
    ''' Matches all three key values, doubling single quotes so each stays inside its SQL literal.
    ''' On a reported query error or when no row matches, it shows a coded message and returns
    ''' without touching the fields.
    ''' </summary>
    Private Sub loadHoldIndicator(ByVal tagid As String, ByVal indicatorno As String, ByVal indicatorcode As String)
        strSQL = "select tagid, indicatorno, indicatorcode, description from lib_srlindicator " & _
                "where tagid='" & Replace(tagid, "'", "''") & "' and indicatorno='" & Replace(indicatorno, "'", "''") & "' and indicatorcode='" & Replace(indicatorcode, "'", "''") & "'"
        Dim db As New DbExecute
        Dim dt As DataTable = db.GetRows(strSQL)
        Dim msg As String
        If dt Is Nothing Then
            msg = db.GetError
            If msg <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 1, "1") & vbCrLf & msg, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
        ElseIf dt.Rows.Count = 0 Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 1, "2") & vbCrLf & getMessage("ไม่พบตัวบ่งชี้"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        With dt.Rows(0)
            txtTag.Text = .Item("tagid").ToString
            txtCode.Text = .Item("indicatorcode").ToString
            txtDesc.Text = .Item("description").ToString
            ' Stored position "1" checks the first button and any other value checks the second,
            ' mirroring the "1"/"2" the save handler sends.
            rdbPos1.Checked = .Item("indicatorno").ToString = "1"
            rdbPos2.Checked = .Item("indicatorno").ToString <> "1"
        End With

    End Sub

    ''' <summary>
    ''' Returns True only after the statement runs with no error reported; each failed check shows a
    ''' coded message and returns False.
    ''' </summary>
    Private Function saveHoldIndicator(ByVal tag As String, ByVal indicatorno As String, ByVal indicatorcode As String, ByVal desc As String) As Boolean
        saveHoldIndicator = False
        Dim msg As String = ""
        Dim db As New DbExecute

        If indicatorcode = "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 2, "1") & vbCrLf & getMessage("กรุณากรอกข้อมูลทุกช่องที่มีเครื่องหมาย *"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Function
        End If
        ' Only digits and '#' are allowed, so "12#" passes while "1A" fails.
        If Not System.Text.RegularExpressions.Regex.IsMatch(indicatorcode, "^[0-9#]+$") Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 2, "2") & vbCrLf & getMessage("ตัวบ่งชี้เป็นตัวเลข หรือ # เท่านั้น"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Function
        End If

        ' Counts rows already holding this exact key; the count comes back as text.
        strSQL = "select count(indicatorcode) from lib_srlindicator " & _
                "where tagid='" & Replace(tag, "'", "''") & "' and indicatorno='" & Replace(indicatorno, "'", "''") & "' and indicatorcode='" & Replace(indicatorcode, "'", "''") & "'"
        Dim count As String = db.GetResult(strSQL)
        If count = "" Then
            msg = db.GetError
            If msg <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 2, "3") & vbCrLf & msg, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Function
            End If
        End If
        ' A new row is refused if any matching row exists; an edited row is refused only when more
        ' than one matches, since its own row counts once.
        If (Not isNew And count > "1") Or (isNew And count > "0") Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 2, "4") & vbCrLf & getMessage("ตัวบ่งชี้มีอยู่แล้วในระบบ ไม่สามารถซ้ำได้"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Function
        End If

        ' Insert writes all four columns; update rewrites only the description of the row with the
        ' same key.
        Select Case isNew
            Case True
                strSQL = "insert into lib_srlindicator(tagid, indicatorno, indicatorcode, description) "
                strSQL &= "values('" & Replace(tag, "'", "''") & "', '" & Replace(indicatorno, "'", "''") & "', '" & Replace(indicatorcode, "'", "''") & "', '" & Replace(desc, "'", "''") & "')"
            Case False
                strSQL = "update lib_srlindicator set description='" & Replace(desc, "'", "''") & "' "
                strSQL &= "where tagid='" & Replace(tag, "'", "''") & "' and indicatorno='" & Replace(indicatorno, "'", "''") & "' and indicatorcode='" & Replace(indicatorcode, "'", "''") & "'"
        End Select
        db.Execute(strSQL)
        msg = db.GetError
        If msg <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 2, "5") & vbCrLf & msg, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Function
        End If

        Return True
    End Function

    Private Sub btnSuccess_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSuccess.Click
        ' Setting DialogResult closes the dialog, so it stays open for correction whenever saving
        ' fails.
        If saveHoldIndicator(txtTag.Text.Trim, IIf(rdbPos1.Checked, "1", "2").ToString, txtCode.Text.Trim, txtDesc.Text.Trim) Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub
End Class
