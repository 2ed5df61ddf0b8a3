' Shows a list of MARC records so the user can pick one. The constructor parses each record and
' adds a row to dgvTitle with its title and the raw record text. Changing the selection in
' dgvTitle redraws dgvWorkSheet with that record's fields. btnSelect stores the chosen record and
' its row index, then closes the dialog with OK.
Imports System.Text.RegularExpressions

Public NotInheritable Class FrmMarcList
    Inherits BelsaVik._inheritForm

    Const formID As Integer = 28
    Public ReadOnly Property SelectRecord As String
    Public ReadOnly Property RecordID As Integer

    Public Sub New(ByVal marclist As List(Of String))
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        loadData(marclist)
    End Sub

    Private Sub loadData(ByVal marclist As List(Of String))
        For Each m In marclist
            Try
                ' A record that fails to parse gets no row. So RecordID is an index into dgvTitle,
                ' and it can differ from the record's position in marclist.
                Dim dic = MARCConverter.MARC2Dictionary(m)
                If dic.ContainsKey("245") Then
                    ' Takes the text of subfields a and b from the first 245 field. Each match
                    ' runs to the next control character, such as the next 0x1F delimiter. For
                    ' example, "10␟aHello :␟bWorld" gives "Hello : World".
                    Dim title = String.Join(" ", Regex.Matches(dic("245")(0), "(?<=\x1F[ab])[^\p{C}]+").Cast(Of Match).Select(Function(mm) mm.ToString.Trim))
                    dgvTitle.Rows.Add(
                        If(String.IsNullOrEmpty(title), getMessage("[ไม่มีชื่อเรื่อง]"), title), m
                    )
                Else
                    dgvTitle.Rows.Add(getMessage("[ไม่มีชื่อเรื่อง]"), m)
                End If
            Catch ex As Exception
                ' Shows one warning for each bad record, then goes on to the next one.
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "02", formID, 1, "1") + vbCrLf +
                              getMessage("ระเบียนบรรณานุกรมไม่ถูกต้อง"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End Try
        Next

        'แสดงข้อมูลเรื่องแรก
        If dgvTitle.Rows.Count > 0 Then DisplayMarc(dgvTitle.Rows(0).Cells(ColMarc.Name).Value)
    End Sub

    Private Sub DisplayMarc(ByVal marc As String)
        dgvWorkSheet.Rows.Clear()
        Dim dic = MARCConverter.MARC2Dictionary(marc)

        For Each d As KeyValuePair(Of String, List(Of String)) In dic
            For Each s In d.Value
                s = s.Replace(ChrW(31), BelsaVik.Library.LibConfig.SubfieldCode)

                ' This compares strings, so tags from "001" to "009" count as control fields,
                ' which have no indicators.
                If d.Key = "leader" OrElse d.Key <= "009" Then
                    dgvWorkSheet.Rows.Add(d.Key, "", "", s)
                Else
                    ' The first two characters are the indicators. Mid is 1-based, so Mid(s, 3)
                    ' returns the data from the third character on.
                    dgvWorkSheet.Rows.Add(d.Key, s(0), s(1), Mid(s, 3))
                End If
            Next
        Next

    End Sub

    Private Sub dgvTitle_SelectionChanged(sender As Object, e As EventArgs) Handles dgvTitle.SelectionChanged
        If dgvTitle.CurrentRow Is Nothing Then Exit Sub
        DisplayMarc(dgvTitle.CurrentRow.Cells(ColMarc.Name).Value)
    End Sub

    Private Sub dgv_EditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs) _
    Handles dgvTitle.EditingControlShowing, dgvWorkSheet.EditingControlShowing
        ' The editor can still open, but its text box is read-only, so no cell value can be
        ' changed.
        DirectCast(e.Control, DataGridViewTextBoxEditingControl).ReadOnly = True
    End Sub

    Private Sub btnSelect_Click(sender As Object, e As EventArgs) Handles btnSelect.Click
        If dgvTitle.CurrentRow Is Nothing Then
            ' With no current row, the first row is returned with index 0.
            _SelectRecord = dgvTitle.Rows(0).Cells(ColMarc.Name).Value
            _RecordID = 0
        Else
            _SelectRecord = dgvTitle.CurrentRow.Cells(ColMarc.Name).Value
            _RecordID = dgvTitle.CurrentRow.Index
        End If

        DialogResult = Windows.Forms.DialogResult.OK

    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub
End Class
