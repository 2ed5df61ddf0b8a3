' Adds or edits one row of the lib_bibtag table: a tag id, a name and two yes/no flags. The
' parameterless constructor puts the form in insert mode, while the tagid constructor loads that
' row into the controls and locks the tag box so an update keeps the same key. On confirm, the
' trimmed text and the radio choices, sent as "1" or "0", pass through a blank check, a
' three-digit format check and a duplicate count before one insert or update runs. Each failure
' shows a warning whose prefix "01.28.step.case" marks where it was raised.
Imports BelsaVik

Public Class FrmBibTag
    Inherits _inheritForm

    Private Const formID As Integer = 28
    Private strSQL As String = ""
    Private tagid As String = ""
    ''' <summary>
    ''' Set only by the parameterless constructor; decides insert versus update and the duplicate
    ''' limit in saveBibTag.
    ''' </summary>
    Private isNew As Boolean = False

#Region "New"
    Public Sub New()
        InitializeComponent()
        isNew = True
    End Sub

    Public Sub New(ByVal tagid As String)
        InitializeComponent()
        Me.tagid = tagid
        loadBibTag(tagid)
        Me.txtTag.ReadOnly = True
    End Sub
#End Region

#Region "Load Bib Tag"
    Private Sub loadBibTag(ByVal tagid As String)

        ' Single quotes in the id are doubled so the value cannot end the SQL literal early.
        strSQL = "select tagid, tagname, repeatable, canmerge from lib_bibtag where tagid='" & Replace(tagid, "'", "''") & "'"


        Dim sql As New Database.DbExecute
        Dim dt As DataTable = sql.GetRows(strSQL)
        Dim _error As String

        If (dt Is Nothing) Then
            _error = sql.GetError
            If (_error <> "") Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 1, "1") & vbCrLf & _error, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return
            End If
        ElseIf (dt.Rows.Count = 0) Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 1, "2") & vbCrLf & getMessage("ไม่พบเขตข้อมูล"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If
        Dim dr As DataRow = dt.Rows(0)

        Me.txtTag.Text = dr.Item("tagid").ToString
        Me.txtDesc.Text = dr.Item("tagname").ToString
        ' Any value other than "1", including an empty one, selects the matching "not" button, so
        ' exactly one button of each pair is checked.
        Me.rdbAllow.Checked = dr.Item("repeatable").ToString = "1"
        Me.rdbNotAllow.Checked = dr.Item("repeatable").ToString <> "1"
        Me.rdbMerge.Checked = dr.Item("canmerge").ToString = "1"
        Me.rdbNotMerge.Checked = dr.Item("canmerge").ToString <> "1"

        dr = Nothing
    End Sub
#End Region

#Region "Save Data"
    Private Function saveBibTag(ByVal tag As String, ByVal desc As String, ByVal repeat As String, ByVal merge As String) As Boolean

        Dim dce As New Database.DbExecute
        Dim _errro As String = ""

        '1.check input data
        If (tag = "") Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 2, "1") & vbCrLf & getMessage("กรุณากรอกข้อมูลทุกช่องที่มีเครื่องหมาย *"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End If

        '2.check format
        If (Not System.Text.RegularExpressions.Regex.IsMatch(tag, "^[0-9]{3}$")) Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 2, "2") & vbCrLf & getMessage("เขตข้อมูลรูปแบบไม่ถูกต้อง"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End If

        '3.check duplicate
        strSQL = "select count(tagid) from lib_bibtag where tagid='" & Replace(tag, "'", "''") & "' "

        ' The count comes back as text; an empty result with no error text passes the duplicate
        ' check below.
        Dim rs As String = dce.GetResult(strSQL)
        If (rs = "") Then
            _errro = dce.GetError
            If (_errro <> "") Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 2, "3") & vbCrLf & _errro, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            End If
        End If
        ' Compares strings, not numbers. In edit mode the row being edited counts once, so "1"
        ' passes and "2" fails; in insert mode any existing row ("1" > "0") blocks the save.
        If (Not isNew And rs > "1") Or (isNew And rs > "0") Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 2, "4") & vbCrLf & getMessage("เขตข้อมูล ไม่สามารถซ้ำได้"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End If

        '4.save data
        Select Case isNew
            Case True 'insert
                strSQL = "insert into lib_bibtag(tagid, tagname, repeatable, canmerge) "
                strSQL &= "values('" & Replace(tag, "'", "''") & "', '" & Replace(desc, "'", "''") & "', '" & Replace(repeat, "'", "''") & "', '" & Replace(merge, "'", "''") & "')"
            Case False 'update
                strSQL = "update lib_bibtag set tagname='" & Replace(desc, "'", "''") & "', repeatable='" & Replace(repeat, "'", "''") & "' , canmerge='" & Replace(merge, "'", "''") & "' "
                strSQL &= "where tagid='" & Replace(tag, "'", "''") & "'"
        End Select

        ' The return value is not read; success is judged only by GetError being empty afterwards.
        dce.Execute(strSQL)

        _errro = dce.GetError

        If (_errro <> "") Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 2, "5") & vbCrLf & _errro, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End If

        Return True
    End Function
#End Region

#Region "Action"
    Private Sub btnSuccess_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSuccess.Click
        ' IIf returns Object, so ToString turns the choice into the "1" or "0" text stored in the
        ' table.
        If (saveBibTag(Me.txtTag.Text.Trim, Me.txtDesc.Text.Trim, IIf(rdbAllow.Checked, "1", "0").ToString, IIf(Me.rdbMerge.Checked, "1", "0").ToString)) Then
            ' Setting DialogResult closes a modal dialog; on failure it stays open so the user can
            ' correct the input.
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub
#End Region

End Class
