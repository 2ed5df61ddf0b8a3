' Keeps the AUTHFLAG column of LIB_LANGUAGE in sync with two grids: rows with flag 0 appear in
' dgvAllLanguage and rows with flag 1 appear in dgvSelectedLanguage. LoadLanguage fills both grids
' when the form is built and again after each successful update. Each button handler gathers the
' checked rows of one grid into a quoted code list, changes AUTHFLAG for those codes with a single
' UPDATE, then reloads, so the rows move to the other grid. Refresh sets the captions and column
' headers through getMessage.
Imports NORVILORLib
Imports NORVILORLib.ConnectDb
Imports System.Data.OleDb
Imports NORVILORLib.FunctionClass
Imports NORVILORLib.RTF
Imports BelsaVik.Database
Imports BelsaVik.WORKS
Imports BelsaVik.MemberShip
Imports BelsaVik.Session
Imports BelsaVik.FILE

Public Class AuthFrmLanguageLink
    ''' <summary>
    ''' A shared SQL text buffer that every method overwrites before using.
    ''' </summary>
    Private strSQL As String = ""
    Dim dt As DataTable

    Sub New()
        ' This call is required by the designer.
        InitializeComponent()

        ' Called after InitializeComponent because it binds data to grids the designer creates.
        LoadLanguage()
    End Sub

    Public Overrides Sub Refresh()
        lblTitle.Text = getMessage("การตั้งค่าการเชื่อมโยงหัวเรื่องต่างภาษา")
        grpAllLang.Text = getMessage("ภาษาทั้งหมด")
        grpSelectedLanguage.Text = getMessage("ภาษาที่เลือก")
        dgvAllLanguage.Columns("ColAllLang").HeaderText = getMessage("ภาษา")
        dgvSelectedLanguage.Columns("ColSelectLang").HeaderText = getMessage("ภาษา")
    End Sub

    Sub LoadLanguage()
        Dim db As New DbExecute
        Dim dt As DataTable
        Dim dt2 As DataTable

        strSQL = "select LANGCODE,LANGNAMEENG"
        strSQL &= " from LIB_LANGUAGE "
        strSQL &= " where AUTHFLAG = 0 "
        strSQL &= " order by LANGNAMEENG"
        dt = db.GetRows(strSQL)
        ' If the query returns Nothing and there is an error, DialogResult is set to Retry. If it
        ' returns Nothing with no error, the grid is left unbound.
        If dt Is Nothing Then
            If db.GetError <> "" Then
                DialogResult = Windows.Forms.DialogResult.Retry
            End If
        Else
            dgvAllLanguage.DataSource = dt
        End If

        strSQL = "select LANGCODE,LANGNAMEENG"
        strSQL &= " from LIB_LANGUAGE "
        strSQL &= " where AUTHFLAG = 1 "
        strSQL &= " order by LANGNAMEENG"
        ' This query runs even when the first one failed, so each grid is filled on its own.
        dt2 = db.GetRows(strSQL)
        If dt2 Is Nothing Then
            If db.GetError <> "" Then
                DialogResult = Windows.Forms.DialogResult.Retry
            End If
        Else
            dgvSelectedLanguage.DataSource = dt2
        End If
    End Sub

    Private Sub btnSelectLang_Click(sender As Object, e As EventArgs) Handles btnSelectLang.Click
        If dgvAllLanguage.Rows.Count = 0 Then
            Exit Sub
        End If

        Dim strLangCode As String = ""
        For Each dgvr As DataGridViewRow In dgvAllLanguage.Rows
            ' The first cell is read as a Boolean check mark, and only checked rows are collected.
            If dgvr.Cells(0).Value Then
                ' Single quotes are doubled so each code stays a single SQL string literal.
                strLangCode &= "'" & dgvr.Cells("LANGCODE").Value.ToString.Trim.Replace("'", "''") & "',"
            End If
        Next
        If strLangCode.Trim.Length > 0 Then
            ' Removes the trailing comma: with codes A and B checked, 'A','B', becomes 'A','B'.
            strLangCode = Mid(strLangCode, 1, strLangCode.Trim.Length - 1)
        End If

        ' If no row is checked, no UPDATE is sent.
        If strLangCode.Trim.Length = 0 Then
            Exit Sub
        End If

        strSQL = "UPDATE LIB_LANGUAGE "
        strSQL &= " SET AUTHFLAG = 1"
        strSQL &= " WHERE LANGCODE IN (" & strLangCode & ")"

        Dim db As New DbExecute
        db.Execute(strSQL)
        ' On error the message is shown and both grids keep their old contents.
        If db.GetError <> "" Then
            MessageBox.Show(db.GetError)
            Exit Sub
        Else
            LoadLanguage()
        End If
    End Sub

    Private Sub btnUnSelectLang_Click(sender As Object, e As EventArgs) Handles btnUnSelectLang.Click
        If dgvSelectedLanguage.Rows.Count = 0 Then
            Exit Sub
        End If

        Dim strLangCode As String = ""
        For Each dgvr As DataGridViewRow In dgvSelectedLanguage.Rows
            If dgvr.Cells(0).Value Then
                ' Same as the select handler, but the code is read from this grid's
                ' SELECTEDLANGCODE column and AUTHFLAG is set back to 0.
                strLangCode &= "'" & dgvr.Cells("SELECTEDLANGCODE").Value.ToString.Trim.Replace("'", "''") & "',"
            End If
        Next
        If strLangCode.Trim.Length > 0 Then
            strLangCode = Mid(strLangCode, 1, strLangCode.Trim.Length - 1)
        End If

        If strLangCode.Trim.Length = 0 Then
            Exit Sub
        End If

        strSQL = "UPDATE LIB_LANGUAGE "
        strSQL &= " SET AUTHFLAG = 0"
        strSQL &= " WHERE LANGCODE IN (" & strLangCode & ")"

        Dim db As New DbExecute
        db.Execute(strSQL)
        If db.GetError <> "" Then
            MessageBox.Show(db.GetError)
            Exit Sub
        Else
            LoadLanguage()
        End If
    End Sub
End Class
