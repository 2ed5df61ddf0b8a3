' A dialog for adding one field to an authority record: the user types a three-character tag code,
' which is checked against LIB_AUTHTAG and against the tags the record already has, and the
' indicator lists are then filled from LIB_AUTHINDICATOR. All checking happens in
' TxtTag_TextChanged whenever the text reaches three characters. OK, or typing 915, appends a
' single row to ReturnRow and closes with DialogResult.OK. ReturnRow gets its columns in Load, so
' a row can only be added after the form has loaded.
Imports BelsaVik
Imports BelsaVik.Database

Public Class AuthFrmAddTag
    Private strSQL As String
    Private dt As DataTable
    Private ReturnRow As DataTable
    Private AuthorityTag As String
    Private AlertNotAllow As String = "เขตข้อมูลนี้ไม่อนุญาตให้ใช้"
    Private AlertNotSuitable As String = "เขตข้อมูลไม่สอดคล้องกับประเภทที่กำหนด"
    Private dict As Dictionary(Of String, String)
    ''' <summary>
    ''' Stays "1" until a looked-up tag replaces it, and is copied into the REPEAT column of the
    ''' returned row.
    ''' </summary>
    Private RepeatableFlag As String = "1"
    Private DT_TAG As DataTable

    ''' <summary>
    ''' authority_tag is matched against 1XX codes; the first column of DT_ListTag holds the tag
    ''' codes already present, used for the duplicate check.
    ''' </summary>
    Public Sub New(ByVal authority_tag As String, ByVal DT_ListTag As DataTable)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        AuthorityTag = authority_tag
        DT_TAG = DT_ListTag

    End Sub

    ''' <summary>
    ''' Empty unless OK was pressed or 915 was entered; the caller reads it after DialogResult.OK.
    ''' </summary>
    Public ReadOnly Property ReturnTag() As DataTable
        Get
            Return ReturnRow
        End Get
    End Property

    ''' <summary>
    ''' Replaces the field defaults and the control captions with the texts returned by getMessage.
    ''' </summary>
    Public Overrides Sub Refresh()
        MyBase.Refresh()

        Me.Text = MyBase.getMessage("เพิ่มเขตข้อมูล")
        btnOK.Text = getMessage("ตกลง")
        btnCancel.Text = getMessage("ยกเลิก")
        AlertNotAllow = MyBase.getMessage("เขตข้อมูลนี้ไม่อนุญาตให้ใช้")
        AlertNotSuitable = MyBase.getMessage("เขตข้อมูลไม่สอดคล้องกับประเภทที่กำหนด")
    End Sub

    ''' <summary>
    ''' Enter only moves focus to OK, so the user still has to confirm the add.
    ''' </summary>
    Private Sub TxtTag_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtTag.KeyDown
        If e.KeyCode = Keys.Enter Then
            btnOK.Focus()
        End If
    End Sub

    Private Sub TxtTag_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtTag.TextChanged
        ' OK is re-enabled on every edit that gives a full three-character code, so a code rejected
        ' earlier does not leave the button disabled after it is corrected.
        btnOK.Enabled = (Len(TxtTag.Text) = 3)
        If Len(TxtTag.Text) = 3 Then
            ' Doubling apostrophes keeps a typed quote inside the SQL literal.
            strSQL = "select tagid, repeatable from LIB_AUTHTAG where tagid='" & TxtTag.Text.Replace("'", "''") & "'"
            Dim dbCmd As New DbExecute
            dt = dbCmd.GetRows(strSQL, New SQLParam() {})
            If dt.Rows.Count = 0 Then
                MessageBox.Show(AlertNotAllow, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                btnOK.Enabled = False
                Exit Sub
            Else
                RepeatableFlag = dt.Rows(0).Item("repeatable").ToString
                ' Only a tag flagged "0" (not repeatable) is checked for duplicates: if "245" is
                ' already in DT_TAG, typing it again is rejected.
                If RepeatableFlag = "0" Then
                    For Each row As DataRow In DT_TAG.Rows
                        If row(0).ToString = TxtTag.Text Then
                            MessageBox.Show(getMessage("เขตข้อมูลซ้ำ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            btnOK.Enabled = False
                            Exit Sub
                        End If
                    Next
                End If
            End If
            Select Case TxtTag.Text
                Case "100" To "199"
                    ' Only the last two characters are compared, so with authority tag "150"
                    ' typing "150" passes but "151" is rejected.
                    If AuthorityTag.Substring(1).ToString <> TxtTag.Text.Substring(1).ToString Then
                        MessageBox.Show(getMessage("เขตข้อมูลไม่สอดคล้องกับประเภทที่กำหนด"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        btnOK.Enabled = False
                        Exit Sub
                    End If
                ' 915 adds the row and closes at once, without OK, using whatever indicators and
                ' data are currently shown.
                Case "915"
                    ReturnRow.Rows.Add(TxtTag.Text, CmbInd1.Text, CmbInd2.Text, TxtData.Text, RepeatableFlag)
                    Me.DialogResult = DialogResult.OK
                    Me.Close()
                Case Else
                    ' The lists are cleared first so indicators of a previous tag do not remain;
                    ' indicator number "1" fills the first list and any other number fills the
                    ' second.
                    CmbInd1.Items.Clear()
                    CmbInd2.Items.Clear()
                    strSQL = "select indicatorno, indicatorcode from LIB_AUTHINDICATOR "
                    strSQL &= "where tagid='" & TxtTag.Text.Replace("'", "''") & "' order by indicatorcode"
                    Dim dbcmd1 As New DbExecute
                    dt = dbcmd1.GetRows(strSQL, New SQLParam() {})
                    For Each row As DataRow In dt.Rows
                        If row("INDICATORNO").ToString = "1" Then
                            CmbInd1.Items.Add(row("INDICATORCODE").ToString)
                        Else
                            CmbInd2.Items.Add(row("INDICATORCODE").ToString)
                        End If
                    Next
            End Select
            ' Reached only when the tag passed every check, because each rejection exits early.
            TxtData.Text = ""
        End If
    End Sub

    Private Sub BtInsert_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        ' Values follow the column order created in Load.
        ReturnRow.Rows.Add(TxtTag.Text, CmbInd1.Text, CmbInd2.Text, TxtData.Text, RepeatableFlag)
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub AuthFrmAddTag_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        ' Building the schema here is what lets OK and the 915 case add rows.
        ReturnRow = New DataTable("ReturnRow")
        ReturnRow.Columns.Add("TAGID", GetType(String))
        ReturnRow.Columns.Add("INDC1", GetType(String))
        ReturnRow.Columns.Add("INDC2", GetType(String))
        ReturnRow.Columns.Add("DATA", GetType(String))
        ReturnRow.Columns.Add("REPEAT", GetType(String))

        Refresh()
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
    End Sub
End Class
