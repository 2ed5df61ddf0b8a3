Imports BelsaVik
Imports BelsaVik.Database
''' <summary>
''' Editor of one caption and pattern field (853 basic issues, 854 supplements, 855 indexes):
''' indicators and the subfields in order ($8 link, $a-$f enumeration captions with their $u and
''' $v, $i-$l chronology captions, $w frequency, ...). Data is the field in display form.
''' </summary>
Public Class FrmPatternTag
    Private Const formID As Integer = 142
    Private ReadOnly hold As String
    Private ReadOnly tagType As Integer
    Private code As String = Library.LibConfig.SubfieldCode

    Public Sub New(ByVal tagType As Integer)
        Me.New("", tagType)
    End Sub

    Public Sub New(ByVal Hold As String, ByVal tagType As Integer)
        InitializeComponent()
        Me.hold = Hold
        Me.tagType = tagType
        Me.Text = Me.Text & " " & tagType
        If InitialLoadData.dsHold.Tag.Rows.Count = 0 Then initialMARCLoad.loadMarcHold()
        For Each cmb In {cmbInd1, cmbInd2}
            Dim no As Integer = If(cmb Is cmbInd1, 1, 2)
            cmb.Items.Add(" ")
            cmb.Items.AddRange(InitialLoadData.dsHold.Indicator.Where(Function(r) r.TagID = tagType.ToString AndAlso r.IndicatorNo = no AndAlso r.IndicatorCode <> " ").Select(Function(r) r.IndicatorCode).ToArray)
            cmb.SelectedIndex = 0
        Next
        Dim freq As DataTable = New DbExecute().GetRows("select freqid, freqdesc from lib_srlfreq order by freqtype, numday")
        If freq IsNot Nothing Then
            For Each r As DataRow In freq.Rows
                cmbFreq.Items.Add(r("freqid").ToString & " - " & r("freqdesc").ToString)
            Next
        End If
        Data = code & "a" & "v." & " " & code & "b" & "no." & " " & code & "u" & "12" & " " & code & "v" & "r" & " " & code & "i" & "(year)" & " " & code & "j" & "(month)" & " " & code & "w" & "m"
    End Sub

    Public Property Indicator1 As String
        Get
            Return cmbInd1.Text.PadRight(1).Substring(0, 1)
        End Get
        Set(value As String)
            cmbInd1.Text = If(value = "", " ", value)
        End Set
    End Property

    Public Property Indicator2 As String
        Get
            Return cmbInd2.Text.PadRight(1).Substring(0, 1)
        End Get
        Set(value As String)
            cmbInd2.Text = If(value = "", " ", value)
        End Set
    End Property

    ''' <summary>The field's subfields in display form, e.g. "$81 $av. $bno. $u12 $vr $i(year) $wm".</summary>
    Public Property Data As String
        Get
            dgvSubfield.EndEdit()
            Dim parts As New List(Of String)
            For Each r As DataGridViewRow In dgvSubfield.Rows
                If r.IsNewRow Then Continue For
                Dim c As String = If(CStr(r.Cells("ColCode").Value), "").Trim
                Dim v As String = If(CStr(r.Cells("ColValue").Value), "").Trim
                If c <> "" AndAlso v <> "" Then parts.Add(code & c.Substring(0, 1) & v)
            Next
            Return String.Join(" ", parts)
        End Get
        Set(value As String)
            dgvSubfield.Rows.Clear()
            For Each part In If(value, "").Replace(code, ChrW(31)).Split(ChrW(31))
                If part.Trim.Length = 0 Then Continue For
                dgvSubfield.Rows.Add(part.Substring(0, 1), part.Substring(1).Trim, Describe(part.Substring(0, 1)))
                If part.StartsWith("w") Then SelectFreq(part.Substring(1).Trim)
            Next
        End Set
    End Property

    Private Function Describe(ByVal subfield As String) As String
        Dim row = InitialLoadData.dsHold.Subfield.FirstOrDefault(Function(r) r.TagID = tagType.ToString AndAlso r.Subfield = subfield)
        Return If(row Is Nothing, "", row.Description)
    End Function

    Private Sub SelectFreq(ByVal w As String)
        For i As Integer = 0 To cmbFreq.Items.Count - 1
            If cmbFreq.Items(i).ToString.StartsWith(w & " - ") Then cmbFreq.SelectedIndex = i
        Next
    End Sub

    Private Sub dgvSubfield_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles dgvSubfield.CellEndEdit
        If e.ColumnIndex = 0 Then dgvSubfield.Rows(e.RowIndex).Cells("ColDesc").Value = Describe(If(CStr(dgvSubfield.Rows(e.RowIndex).Cells(0).Value), ""))
    End Sub

    ''' <summary>The chosen frequency becomes the $w subfield.</summary>
    Private Sub cmbFreq_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles cmbFreq.SelectionChangeCommitted
        Dim w As String = cmbFreq.Text.Split(" "c)(0)
        For Each r As DataGridViewRow In dgvSubfield.Rows
            If Not r.IsNewRow AndAlso CStr(r.Cells(0).Value) = "w" Then
                r.Cells(1).Value = w
                Exit Sub
            End If
        Next
        dgvSubfield.Rows.Add("w", w, Describe("w"))
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        Dim d As String = Data
        ' A pattern names at least one enumeration or chronology level.
        If Not System.Text.RegularExpressions.Regex.IsMatch(d.Replace(code, ChrW(31)), ChrW(31) & "[a-fi-l]") Then
            MessageBox.Show(getMessage("กรุณากำหนดระดับของเลขฉบับหรือช่วงเวลาอย่างน้อยหนึ่งระดับ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        ' The $8 link number ties the 863-865 lines to this pattern: the next one of the holding.
        If d.IndexOf(code & "8") = -1 Then
            Dim n As Integer = 0
            If hold <> "" Then n = New DbExecute().ExecuteScalar("select count(linenumber) from lib_srltaglist where holdingid=:HoldID and tagid=:TagID", New SQLParam(":HoldID", hold), New SQLParam(":TagID", tagType.ToString))
            Data = code & "8" & (n + 1) & " " & d
        End If
        DialogResult = DialogResult.OK
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        DialogResult = DialogResult.Cancel
    End Sub
End Class
