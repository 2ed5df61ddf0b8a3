' A dialog for adding or editing one row of the lib_bibindicator table, keyed by tag, indicator
' position ("1" or "2") and indicator code. The tag-only constructor opens it for a new row. The
' three-key constructor loads an existing row and locks the key fields, so only the description
' can change. On OK, saveBibIndicator validates the code, counts matching rows, then inserts or
' updates. The dialog result is set to OK only when every step succeeds.
Imports BelsaVik.Database
Imports System.Text.RegularExpressions

Public Class FrmBibIndicator

    ''' <summary>
    ''' A shared SQL buffer that both loadBibIndicator and saveBibIndicator overwrite before each
    ''' query.
    ''' </summary>
    Dim strSQL As String = ""

    Dim tagid As String = ""
    Dim indicatorno As String = ""
    Dim indicatorcode As String = ""

    ''' <summary>
    ''' This is set only by the tag-only constructor. It chooses insert or update and how many
    ''' existing matches the duplicate check allows.
    ''' </summary>
    Dim isNew As Boolean = False

    Const formID As Integer = 30

    Public Sub New(ByVal tagid As String)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.tagid = tagid

        isNew = True

        txtTag.Text = tagid
    End Sub

    ''' <summary>
    ''' This is edit mode, so isNew stays False. The code box and position buttons are locked
    ''' because the UPDATE only changes the description and locates the row by these keys.
    ''' </summary>
    Public Sub New(ByVal tagid As String, ByVal indicatorno As String, ByVal indicatorcode As String)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.tagid = tagid
        Me.indicatorno = indicatorno
        Me.indicatorcode = indicatorcode

        loadBibIndicator(tagid, indicatorno, indicatorcode)

        txtCode.ReadOnly = True
        rdbPos1.Enabled = False
        rdbPos2.Enabled = False
    End Sub

    Private Sub loadBibIndicator(ByVal tagid As String, ByVal indicatorno As String, ByVal indicatorcode As String)
        ' Single quotes are doubled in each value so it stays inside its SQL string literal.
        strSQL = "select tagid, indicatorno, indicatorcode, description from lib_bibindicator where tagid='" & Replace(tagid, "'", "''") & "' and indicatorno='" & Replace(indicatorno, "'", "''") & "' and indicatorcode='" & Replace(indicatorcode, "'", "''") & "'"
        Dim objData As New BelsaVik.Database.DbExecute
        Dim dt As DataTable = objData.GetRows(strSQL)

        ' A Nothing result means the query failed, and the text from GetError is shown before
        ' stopping.
        If (dt Is Nothing) Then
            Dim strError As String = objData.GetError
            If strError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 1, "1") & vbNewLine & strError, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
        ElseIf dt.Rows.Count = 0 Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 1, "2") & vbNewLine & getMessage("ไม่พบตังบ่งชี้"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' Any stored position other than "1" checks the second button.
        With dt.Rows(0)
            txtTag.Text = .Item("tagid").ToString
            txtCode.Text = .Item("indicatorcode").ToString
            txtDesc.Text = .Item("description").ToString
            rdbPos1.Checked = (.Item("indicatorno").ToString = "1")
            rdbPos2.Checked = Not (.Item("indicatorno").ToString = "1")
        End With
    End Sub

    Private Function saveBibIndicator(ByVal tag As String, ByVal indicatorno As String, ByVal indicatorcode As String, _
                                ByVal desc As String) As Boolean
        Dim OK As Boolean = True
        Dim strError As String = ""


        Dim objData As New BelsaVik.Database.DbExecute

        If indicatorcode = "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 2, "1") & vbNewLine & getMessage("กรุณากรอกข้อมูลทุกช่องที่มีเครื่องหมาย *"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If
        ' The code must be one or more digits or '#' characters. For example, "0#" passes and "1a"
        ' fails.
        If Not Regex.IsMatch(indicatorcode, "^[0-9\#]+$") Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 2, "2") & vbNewLine & getMessage("ตัวบ่งชี้เป็นตัวเลข หรือ # เท่านั้น"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If

        ' Counts rows with the same three keys. In edit mode, the row being edited is one of them.
        strSQL = "select count(indicatorcode) from lib_bibindicator where tagid='" & Replace(tag, "'", "''") & "' and indicatorno='" & Replace(indicatorno, "'", "''") & "' and indicatorcode='" & Replace(indicatorcode, "'", "''") & "'"
        Dim duplicate As String = objData.GetResult(strSQL)
        If duplicate = "" Then
            strError = objData.GetError
            If strError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 2, "3") & vbNewLine & strError, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            End If
        End If
        ' A new row is rejected if any match exists. An edited row is rejected only if more
        ' matches than itself exist. Both counts are compared as strings.
        If (Not isNew And (duplicate > "1")) OrElse (isNew And (duplicate > "0")) Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 2, "4") & vbNewLine & getMessage("ตัวบ่งชี้ ไม่สามารถซ้ำได้"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If

        ' An insert writes all four columns. An update rewrites only the description of the row
        ' matching the unchanged keys.
        Select Case isNew
            Case True
                strSQL = "insert into lib_bibindicator(tagid, indicatorno, indicatorcode, description) "
                strSQL &= "values('" & Replace(tag, "'", "''") & "', '" & Replace(indicatorno, "'", "''") & "', '" & Replace(indicatorcode, "'", "''") & "', '" & Replace(desc, "'", "''") & "')"
            Case False
                strSQL = "update lib_bibindicator set description='" & Replace(desc, "'", "''") & "' "
                strSQL &= "where tagid='" & Replace(tag, "'", "''") & "' and indicatorno='" & Replace(indicatorno, "'", "''") & "' and indicatorcode='" & Replace(indicatorcode, "'", "''") & "'"
        End Select

        objData.Execute(strSQL)
        ' Execute's outcome is read only through GetError, and any non-empty text is treated as
        ' failure.
        strError = objData.GetError

        If strError <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 2, "5") & vbNewLine & strError, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If

        Return OK
    End Function

    Private Sub btnSuccess_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSuccess.Click
        ' The checked radio button becomes position "1" or "2". All text is trimmed, so a code of
        ' only spaces fails the empty check.
        If saveBibIndicator(txtTag.Text.Trim(), IIf(rdbPos1.Checked, "1", "2").ToString, _
                      txtCode.Text.Trim(), txtDesc.Text.Trim()) Then

            ' Setting DialogResult closes a dialog shown modally. On failure it is left unset, so
            ' the form stays open for correction.
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

End Class
