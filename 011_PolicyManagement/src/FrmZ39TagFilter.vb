' Dialog that creates or edits one row of lib_zfilter, which stores a tag and the subfield codes
' chosen for it as a comma-separated list. The parameterless constructor opens it for a new row,
' and the other loads an existing row and locks the tag. Picking a tag fills the checkbox list
' from lib_bibsubfield. OK collects the first character of each checked item and passes them to
' saveTagFilter, which checks for duplicates and then inserts or updates. Database errors are
' shown with codes of the form 01.33.method.step.
Imports BelsaVik.Database
Imports BelsaVik

Public Class FrmZ39TagFilter

    Private Const formID = 33
    Private strSQL As String = ""
    Private tagid As String = ""
    ''' <summary>
    ''' Chooses insert or update in saveTagFilter, and sets how many existing rows count as a
    ''' duplicate.
    ''' </summary>
    Private isNew As Boolean = False

    Sub New()
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        isNew = True
        ' Binding the tag list selects its first row, which raises cboTag_SelectedIndexChanged and
        ' fills the subfield list with every box checked.
        loadTag()
    End Sub
    Sub New(tagid As String)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.tagid = tagid
        loadTag()
        ' Must follow loadTag: selecting the stored tag reloads its subfields before the stored
        ' codes are checked, and the tag is then locked so an edit cannot move the filter to
        ' another tag.
        loadTagFilter(tagid)
        cboTag.Enabled = False
    End Sub

    Private Sub loadTagFilter(tagid As String)
        strSQL = "select tagid, subfield from lib_zfilter where tagid='" + Replace(tagid, "'", "''") + "'"
        Dim dbE As New DbExecute
        Dim dt As DataTable = dbE.GetRows(strSQL)
        If dt Is Nothing Then
            Dim strError As String = dbE.GetError
            If strError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 1, "1") + vbCrLf + strError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        Else
            If dt.Rows.Count = 0 Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 1, "2") + vbCrLf & getMessage("ไม่พบเขตข้อมูล"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        End If
        With dt.Rows(0)
            cboTag.SelectedValue = .Item("tagid").ToString
            ' Stored codes are comma-separated, so "a, c" becomes {"a","c"}; each list item is
            ' checked only if its first character is one of them, so an item "b - ..." ends up
            ' unchecked.
            Dim arr() As String = .Item("subfield").ToString.Replace(" ", "").Split(",")
            For i As Integer = 0 To clbSubfield.Items.Count - 1
                clbSubfield.SetItemChecked(i, arr.Contains(clbSubfield.Items(i).ToString.Substring(0, 1)))
            Next
        End With
    End Sub

    Private Function saveTagFilter(tag As String, subfield() As String, hasSubfield As Boolean) As Boolean
        Dim result As Boolean = True
        Dim strError As String = ""
        ' A tag with defined subfields needs at least one checked, while a tag with none may be
        ' saved with an empty list.
        If hasSubfield = True AndAlso subfield.Length = 0 Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 2, "1") + vbCrLf & _
                            getMessage("กรุณากรอกข้อมูลทุกช่องที่มีเครื่องหมาย *"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If
        'ตรวจสอบข้อมูลซ้ำ
        strSQL = "select count(tagid) from lib_zfilter where tagid='" & Replace(tag, "'", "''") & "' "
        Dim dbE As New DbExecute
        Dim haveTaxCode As String = dbE.GetResult(strSQL)
        If haveTaxCode = "" Then
            'ดึงค่า error
            strError = dbE.GetError
            If strError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 2, "2") + vbCrLf + strError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            End If
        End If
        ' For a new filter, any existing row with the tag is a duplicate; when editing, the row
        ' being edited is itself counted, so only more than one is a duplicate.
        If (Not isNew And haveTaxCode > "1") OrElse (isNew And haveTaxCode > "0") Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 2, "3") + vbCrLf & _
                            getMessage("เขตข้อมูล ไม่สามารถซ้ำได้"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End If

        'เพิ่มข้อมูล/แก้ไขข้อมูล
        Select Case isNew
            Case True
                strSQL = "insert into lib_zfilter(tagid, subfield) "
                ' Codes are stored joined with ", ", so {"a","c"} gives "a, c", the form that
                ' loadTagFilter splits back.
                strSQL &= "values('" & Replace(tag, "'", "''") & "', '" & Replace(String.Join(", ", subfield), "'", "''") & "')"
            Case False
                strSQL = "update lib_zfilter set subfield='" & Replace(String.Join(", ", subfield), "'", "''") & "' "
                strSQL &= "where tagid='" & Replace(tag, "'", "''") & "'"
        End Select
        dbE.Execute(strSQL)
        'ดึงค่า error
        strError = dbE.GetError
        If strError <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 2, "4") + vbCrLf + strError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End If
        ' Only this path lets btnSuccess_Click set DialogResult to OK; every failure shows a
        ' message and leaves the dialog open.
        Return True
    End Function

    Private Sub loadTag()
        strSQL = "select tagid, tagid||' - '||tagname tagname from lib_bibtag order by tagid"
        Dim dbE As New DbExecute
        Dim dt As DataTable = dbE.GetRows(strSQL)
        If dt Is Nothing Then
            Dim strError As String = dbE.GetError
            If strError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 3, "1") + vbCrLf + strError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        End If
        cboTag.DisplayMember = "tagname"
        cboTag.ValueMember = "tagid"
        cboTag.DataSource = dt
    End Sub
    Private Sub loadSubfield(tagid As String)
        strSQL = "select subfield, subfield||' - '||description description from lib_bibsubfield where tagid='" + Replace(tagid, "'", "''") + "' order by subfield"
        Dim dbE As New DbExecute
        Dim dt As DataTable = dbE.GetRows(strSQL)
        If dt Is Nothing Then
            Dim strError As String = dbE.GetError
            If strError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 4, "1") + vbCrLf + strError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        End If
        clbSubfield.Items.Clear()
        For Each dr As DataRow In dt.Rows
            ' Items read "code - description" and start checked; btnSuccess_Click and
            ' loadTagFilter take the first character as the subfield code.
            clbSubfield.Items.Add(dr.Item("description").ToString, True)
        Next

    End Sub

    Private Sub btnSuccess_Click(sender As Object, e As EventArgs) Handles btnSuccess.Click
        Dim subfield As New List(Of String)
        For Each item As String In clbSubfield.CheckedItems
            subfield.Add(item.Substring(0, 1))
        Next
        ' Passing whether the list has any items lets saveTagFilter tell a tag with no subfields
        ' apart from one where the user cleared every box.
        If saveTagFilter(cboTag.SelectedValue.ToString, subfield.ToArray, clbSubfield.Items.Count > 0) Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub cboTag_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboTag.SelectedIndexChanged
        ' With no selected value, such as when the tag list is empty, the subfield list is left as
        ' it is.
        If cboTag.SelectedValue Is Nothing Then Exit Sub
        loadSubfield(cboTag.SelectedValue.ToString)
    End Sub
End Class
