Imports BelsaVik
Imports BelsaVik.Database
''' <summary>
''' The check-in card of a holding (second tab of FrmMainCheckin): the 853 pattern line the issues
''' follow, the first issue expected (its enumeration and chronology and date), the years of a
''' subscription cycle and the indexing, claim and binding settings. Generate shows the predicted
''' issues (FrmPreview over SRLGenerateCheck), which are saved as the holding's expected issues; the
''' check-in grid and items tabs are then rebuilt. createCIC makes the next cycle on renewal.
''' </summary>
Public Class CheckInCard
    Private Const formID As Integer = 141
    Private _bibID, _holdingID As String
    Private _mode As SerialMode
    Private Fc As New SRLFunction

    Public Sub New()
        InitializeComponent()
    End Sub

    Public Sub New(ByVal bibID As String, ByVal holdingID As String, ByVal line As String, ByVal mode As SerialMode)
        Me.New()
        _bibID = bibID
        _holdingID = holdingID
        _mode = mode
        Dim dt As DataTable = New DbExecute().GetRows("select linenumber, subfield from lib_srltaglist where holdingid=:HoldID and tagid='853' order by linenumber", New SQLParam(":HoldID", holdingID))
        If dt IsNot Nothing Then
            For Each r As DataRow In dt.Rows
                cmbLine.Items.Add(New KeyValuePair(Of String, String)(r("linenumber").ToString, r("subfield").ToString.Replace(Chr(31), Library.LibConfig.SubfieldCode).Replace(Chr(30), "")))
                If r("linenumber").ToString = line Then cmbLine.SelectedIndex = cmbLine.Items.Count - 1
            Next
        End If
        If cmbLine.SelectedIndex < 0 AndAlso cmbLine.Items.Count > 0 Then cmbLine.SelectedIndex = 0
        Dim hd As HoldStruct = SRLCreateCheckin_1.LoadHold(holdingID)
        If IsNumeric(hd.ExpDate) AndAlso hd.ExpDate.Length = 8 Then dtpExpect.Value = CDate(Fc.dFormat(hd.ExpDate))
        nudYears.Value = Clamp(hd.NumofYear, 1, nudYears)
        chkIndex.Checked = hd.IdxSts <> "0"
        nudClaim.Value = Clamp(hd.ClaimIntervel, 30, nudClaim)
        nudReclaim.Value = Clamp(hd.ReclaimIntervel, 15, nudReclaim)
        nudMaxClaim.Value = Clamp(hd.MaximumClaim, 3, nudMaxClaim)
        nudUnitBind.Value = Clamp(hd.UnitBind, 12, nudUnitBind)
        nudBindDelay.Value = Clamp(hd.Binddelay, 1, nudBindDelay)
        FillStart(hd)
        btnGenerate.Enabled = cmbLine.Items.Count > 0
        If cmbLine.Items.Count = 0 Then lblPattern.Text = MessageLanguage.getMessage([GetType], "ยังไม่มีรูปแบบการออกวารสาร (853) ในระเบียน Holdings")
    End Sub

    Private Shared Function Clamp(ByVal value As String, ByVal fallback As Integer, ByVal nud As NumericUpDown) As Decimal
        Dim v As Decimal = If(IsNumeric(value), CDec(value), fallback)
        Return Math.Min(nud.Maximum, Math.Max(nud.Minimum, v))
    End Function

    Private ReadOnly Property Pattern As String
        Get
            If cmbLine.SelectedItem Is Nothing Then Return ""
            Return CType(cmbLine.SelectedItem, KeyValuePair(Of String, String)).Value
        End Get
    End Property

    Private ReadOnly Property Line As Integer
        Get
            Return CInt(CType(cmbLine.SelectedItem, KeyValuePair(Of String, String)).Key)
        End Get
    End Property

    ''' <summary>One row per caption of the pattern ($a-$f, $i-$l), with the first issue's value.</summary>
    Private Sub FillStart(ByVal hd As HoldStruct)
        dgvStart.Rows.Clear()
        Dim en() As String = {hd.En1, hd.En2, hd.En3, hd.En4, hd.En5, hd.En6}
        Dim ch() As String = {hd.Ch1, hd.Ch2, hd.Ch3, hd.Ch4}
        For Each code As Char In "abcdefijkl"
            If Pattern.IndexOf(Library.LibConfig.SubfieldCode & code) = -1 Then Continue For
            Dim caption As String = Fc.SplitSubF(Pattern, code, 2)
            Dim value As String
            If code <= "f"c Then
                value = en(AscW(code) - AscW("a"c))
                If value = "" OrElse value = "0" Then value = "1"
            Else
                value = ch(AscW(code) - AscW("i"c))
                If value = "" OrElse value = "0" Then
                    Select Case caption.ToLower
                        Case "(year)" : value = dtpExpect.Value.ToString("yyyy")
                        Case "(month)" : value = dtpExpect.Value.Month.ToString("00")
                        Case "(day)" : value = dtpExpect.Value.Day.ToString("00")
                        Case Else : value = ""
                    End Select
                End If
            End If
            dgvStart.Rows.Add(code.ToString, caption, value)
        Next
    End Sub

    Private Sub cmbLine_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbLine.SelectedIndexChanged
        lblPattern.Text = Pattern
        If _holdingID <> "" Then FillStart(SRLCreateCheckin_1.LoadHold(_holdingID))
    End Sub

    ''' <summary>The card's values as the holding settings FrmPreview saves.</summary>
    Public Function GetHoldData() As HoldStruct
        dgvStart.EndEdit()
        Dim hd As HoldStruct = SRLCreateCheckin_1.LoadHold(_holdingID)
        Dim en(5), ch(3) As String
        For i As Integer = 0 To 5 : en(i) = "0" : Next
        For i As Integer = 0 To 3 : ch(i) = "0" : Next
        For Each r As DataGridViewRow In dgvStart.Rows
            Dim code As Char = CStr(r.Cells(0).Value)(0)
            Dim v As String = If(CStr(r.Cells(2).Value), "").Trim
            If code <= "f"c Then en(AscW(code) - AscW("a"c)) = v Else ch(AscW(code) - AscW("i"c)) = v
        Next
        hd.En1 = en(0) : hd.En2 = en(1) : hd.En3 = en(2) : hd.En4 = en(3) : hd.En5 = en(4) : hd.En6 = en(5)
        hd.Ch1 = ch(0) : hd.Ch2 = ch(1) : hd.Ch3 = ch(2) : hd.Ch4 = ch(3)
        For Each t In {"1", "2", "3", "4", "5", "6"}
            Dim v As String = en(CInt(t) - 1)
            Dim type As String = If(IsNumeric(v), "1", If(System.Text.RegularExpressions.Regex.IsMatch(v, "^[IVXLCDMivxlcdm]+$"), "2", "0"))
            Select Case t
                Case "1" : hd.Type1 = type
                Case "2" : hd.Type2 = type
                Case "3" : hd.Type3 = type
                Case "4" : hd.Type4 = type
                Case "5" : hd.Type5 = type
                Case "6" : hd.Type6 = type
            End Select
        Next
        hd.ExpDate = Format(dtpExpect.Value, "yyyyMMdd")
        hd.NumofYear = nudYears.Value.ToString
        hd.IdxSts = If(chkIndex.Checked, "1", "0")
        hd.ClaimIntervel = nudClaim.Value.ToString
        hd.ReclaimIntervel = nudReclaim.Value.ToString
        hd.MaximumClaim = nudMaxClaim.Value.ToString
        hd.UnitBind = nudUnitBind.Value.ToString
        hd.Binddelay = nudBindDelay.Value.ToString
        hd.EditManualFlag = "0"
        hd.LastChkDate = ""
        Return hd
    End Function

    ''' <summary>The frequency unit of a $w value (1 day, 2 week, 3 month, 4 year) FrmPreview compares dates by.</summary>
    Public Shared Function FreqType(ByVal pattern As String) As Integer
        Dim w As String = New SRLFunction().SplitSubF(pattern, "w", 2)
        If IsNumeric(w) Then Return If(CInt(w) = 1, 4, If(CInt(w) > 0 AndAlso 12 Mod CInt(w) = 0, 3, 1))
        Dim t As String = New DbExecute().GetResult("select freqtype from lib_srlfreq where freqid=:freqid", New SQLParam(":freqid", w))
        Return If(IsNumeric(t), CInt(t), 3)
    End Function

    Private Sub btnGenerate_Click(sender As Object, e As EventArgs) Handles btnGenerate.Click
        If dgvStart.Rows.Cast(Of DataGridViewRow).Any(Function(r) CStr(r.Cells(2).Value) = "") Then
            MessageBox.Show(MessageLanguage.getMessage([GetType], "กรุณากรอกข้อมูลฉบับแรกให้ครบ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        Dim count As Integer = New DbExecute().ExecuteScalar("select count(checkinid) from lib_srlcheckin where holdingid=:HoldID", New SQLParam(":HoldID", _holdingID))
        Dim mode As SerialMode = If(count = 0, SerialMode.NewHold, SerialMode.ChkGenerate)
        Dim frm As New FrmPreview(GetHoldData(), mode, Pattern, Line, FreqType(Pattern))
        If frm.ShowDialog() <> DialogResult.OK Then Exit Sub
        Fc.UpTag(_holdingID, Line)
        Fc.UpdateLeader(_holdingID)
        Fc.saveHistory(_holdingID, 25)
        Dim main As FrmMainCheckin = TryCast(ParentForm, FrmMainCheckin)
        If main IsNot Nothing Then
            Dim issn As String = New DbExecute().GetResult("select isbnissn from lib_bibisbn where bibid=:BibID", New SQLParam(":BibID", _bibID))
            main.T3.Controls.Clear()
            main.T3.Controls.Add(New MCheckin(_holdingID, If(issn = "", "-", issn), False) With {.Dock = DockStyle.Fill})
            main.T4.Controls.Clear()
            main.T4.Controls.Add(New ItemList(_bibID) With {.Dock = DockStyle.Fill})
            main.TabControl1.SelectedTab = main.T3
        End If
    End Sub

    ''' <summary>
    ''' Renewal: the next cycle of expected issues on the holding's pattern line, after Fc.Renew has
    ''' written the old cycle's last issue back to the holding. True when the new issues were saved.
    ''' </summary>
    Public Function createCIC(ByVal holdingID As String, ByVal tagline As String, ByVal mode As SerialMode) As Boolean
        Return New SRLCreateCheckin_1(holdingID, CInt(tagline), FreqType(Fc.SearchSubfield(holdingID, tagline)(2)), mode).Created
    End Function
End Class
