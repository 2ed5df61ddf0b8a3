Public Class FrmPreviewItm
    Private Const formID As Integer = 25
    Private SubfieldCode As String = BelsaVik.Library.LibConfig.SubfieldCode
    ''' <summary>
    ''' Stays Nothing until BtnSuccess_Click passes validation and builds a new item. Neither
    ''' constructor assigns it, so GetItem returns Nothing after Cancel.
    ''' </summary>
    Private Itm As PreviewItem
    ''' <summary>
    ''' Holds the pattern with its separators already replaced by SubfieldCode. It is passed on to
    ''' every SetChroValue call.
    ''' </summary>
    Private Pattern As String
    Private Lang As String
    Private Fc As New SRLFunction
    ''' <summary>
    ''' The caller reads this after the dialog closes. It only holds a value when DialogResult is
    ''' OK.
    ''' </summary>
    Public ReadOnly Property GetItem() As PreviewItem
        Get
            Return Itm
        End Get
    End Property

    ''' <summary>
    ''' Use this for a new item: the pattern sets the labels and enabled inputs, and the fields
    ''' start empty.
    ''' </summary>
    Public Sub New(ByVal Pattern As String, ByVal Lang As String)
        InitializeComponent()
        ' ChrW(31) is the ASCII unit separator. Replacing it lets the IndexOf checks in SetLabel,
        ' which look for SubfieldCode plus a letter, match patterns stored with ChrW(31).
        Me.Pattern = Pattern.Replace(ChrW(31), SubfieldCode)
        Me.Lang = Lang
        SetLabel(Me.Pattern)
    End Sub
    ''' <summary>
    ''' Use this for editing: the given item is shown in the inputs but not stored, so OK builds a
    ''' new PreviewItem.
    ''' </summary>
    Public Sub New(ByVal Pattern As String, ByVal Lang As String, ByVal Itm As PreviewItem)
        InitializeComponent()
        Me.Pattern = Pattern.Replace(ChrW(31), SubfieldCode)
        Me.Lang = Lang
        SetLabel(Me.Pattern)
        ' SetValue must run after SetLabel because it only fills controls that SetLabel enabled.
        SetValue(Itm)
    End Sub
    ''' <summary>
    ''' Each subfield code found in the pattern enables one input and sets its label. Codes a to f
    ''' map to the six En text boxes, i to TxtCh1, and j, k and l to the three Ch combo boxes. The
    ''' Enabled flags become the record of which subfields apply, and SetValue and BtnSuccess_Click
    ''' read them again. For example, a pattern holding only SubfieldCode &amp; "a" and SubfieldCode
    ''' &amp; "i" enables just TxtEn1 and TxtCh1.
    ''' </summary>
    Private Sub SetLabel(ByVal pattern As String)
        With pattern
            If .IndexOf(SubfieldCode & "a") > -1 Then
                LblEn1.Text = Fc.SplitSubF(pattern, "a", 2)
                TxtEn1.Enabled = True
            End If
            If .IndexOf(SubfieldCode & "b") > -1 Then
                LblEn2.Text = Fc.SplitSubF(pattern, "b", 2)
                TxtEn2.Enabled = True
            End If
            If .IndexOf(SubfieldCode & "c") > -1 Then
                LblEn3.Text = Fc.SplitSubF(pattern, "c", 2)
                TxtEn3.Enabled = True
            End If
            If .IndexOf(SubfieldCode & "d") > -1 Then
                LblEn4.Text = Fc.SplitSubF(pattern, "d", 2)
                TxtEn4.Enabled = True
            End If
            If .IndexOf(SubfieldCode & "e") > -1 Then
                LblEn5.Text = Fc.SplitSubF(pattern, "e", 2)
                TxtEn5.Enabled = True
            End If
            If .IndexOf(SubfieldCode & "f") > -1 Then
                LblEn6.Text = Fc.SplitSubF(pattern, "f", 2)
                TxtEn6.Enabled = True
            End If
            If .IndexOf(SubfieldCode & "i") > -1 Then
                LblCh1.Text = Fc.SplitSubF(pattern, "i", 2)
                TxtCh1.Enabled = True
            End If
            If .IndexOf(SubfieldCode & "j") > -1 Then
                LblCh2.Text = Fc.SplitSubF(pattern, "j", 2)
                CmbCh2.Enabled = True
            End If
            If .IndexOf(SubfieldCode & "k") > -1 Then
                LblCh3.Text = Fc.SplitSubF(pattern, "k", 2)
                CmbCh3.Enabled = True
            End If
            If .IndexOf(SubfieldCode & "l") > -1 Then
                LblCh4.Text = Fc.SplitSubF(pattern, "l", 2)
                CmbCh4.Enabled = True
            End If
        End With
    End Sub
    ''' <summary>
    ''' Copies only the subfields that the pattern enabled. The expiry picker is always set from
    ''' itm.Exp.
    ''' </summary>
    Private Sub SetValue(ByVal itm As PreviewItem)
        If TxtEn1.Enabled Then TxtEn1.Text = itm.En1
        If TxtEn2.Enabled Then TxtEn2.Text = itm.En2
        If TxtEn3.Enabled Then TxtEn3.Text = itm.En3
        If TxtEn4.Enabled Then TxtEn4.Text = itm.En4
        If TxtEn5.Enabled Then TxtEn5.Text = itm.En5
        If TxtEn6.Enabled Then TxtEn6.Text = itm.En6

        ' Setting TxtCh1 raises TxtCh1_TextChanged, which fills CmbCh2 when the text has four
        ' characters. Selecting in CmbCh2 then fills CmbCh3, and so on. This order lets each combo
        ' already hold its list when its saved value is selected.
        If TxtCh1.Enabled Then TxtCh1.Text = itm.Ch1
        ' SelectedItem is matched by value, so it only selects something if the combo already
        ' holds an equal item.
        If CmbCh2.Enabled Then CmbCh2.SelectedItem = itm.Ch2
        If CmbCh3.Enabled Then CmbCh3.SelectedItem = itm.Ch3
        If CmbCh4.Enabled Then CmbCh4.SelectedItem = itm.Ch4

        DtpExp.Value = itm.Exp
    End Sub
    ''' <summary>
    ''' Checks enabled inputs in order, En1 to En6 and then Ch1 to Ch4, and stops at the first empty
    ''' one with the same warning. DialogResult is left unset, so the dialog stays open. Only when
    ''' every enabled input has a value is Itm rebuilt; fields for disabled inputs keep their
    ''' PreviewItem defaults.
    ''' </summary>
    Private Sub BtnSuccess_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSuccess.Click
        If TxtEn1.Enabled AndAlso TxtEn1.Text = "" Then
            MessageBox.Show(getMessage("กรุณากรอกข้อมูลให้ครบ", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation))
        ElseIf TxtEn2.Enabled AndAlso TxtEn2.Text = "" Then
            MessageBox.Show(getMessage("กรุณากรอกข้อมูลให้ครบ", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation))
        ElseIf TxtEn3.Enabled AndAlso TxtEn3.Text = "" Then
            MessageBox.Show(getMessage("กรุณากรอกข้อมูลให้ครบ", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation))
        ElseIf TxtEn4.Enabled AndAlso TxtEn4.Text = "" Then
            MessageBox.Show(getMessage("กรุณากรอกข้อมูลให้ครบ", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation))
        ElseIf TxtEn5.Enabled AndAlso TxtEn5.Text = "" Then
            MessageBox.Show(getMessage("กรุณากรอกข้อมูลให้ครบ", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation))
        ElseIf TxtEn6.Enabled AndAlso TxtEn6.Text = "" Then
            MessageBox.Show(getMessage("กรุณากรอกข้อมูลให้ครบ", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation))

        ElseIf TxtCh1.Enabled AndAlso TxtCh1.Text = "" Then
            MessageBox.Show(getMessage("กรุณากรอกข้อมูลให้ครบ", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation))
        ElseIf CmbCh2.Enabled AndAlso CmbCh2.SelectedItem Is Nothing Then
            MessageBox.Show(getMessage("กรุณากรอกข้อมูลให้ครบ", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation))
        ElseIf CmbCh3.Enabled AndAlso CmbCh3.SelectedItem Is Nothing Then
            MessageBox.Show(getMessage("กรุณากรอกข้อมูลให้ครบ", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation))
        ElseIf CmbCh4.Enabled AndAlso CmbCh4.SelectedItem Is Nothing Then
            MessageBox.Show(getMessage("กรุณากรอกข้อมูลให้ครบ", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation))
        Else
            Itm = New PreviewItem
            With Itm
                If TxtEn1.Enabled Then .En1 = TxtEn1.Text
                If TxtEn2.Enabled Then .En2 = TxtEn2.Text
                If TxtEn3.Enabled Then .En3 = TxtEn3.Text
                If TxtEn4.Enabled Then .En4 = TxtEn4.Text
                If TxtEn5.Enabled Then .En5 = TxtEn5.Text
                If TxtEn6.Enabled Then .En6 = TxtEn6.Text
                If TxtCh1.Enabled Then .Ch1 = TxtCh1.Text
                If CmbCh2.Enabled Then .Ch2 = CmbCh2.SelectedItem.ToString
                If CmbCh3.Enabled Then .Ch3 = CmbCh3.SelectedItem.ToString
                If CmbCh4.Enabled Then .Ch4 = CmbCh4.SelectedItem.ToString
                ' Exp is saved as year, month and day digits run together with no separators.
                .Exp = Format(DtpExp.Value, "yyyyMMdd")
            End With
            ' Setting DialogResult closes the modal dialog and returns OK to the ShowDialog
            ' caller, which can then read GetItem.
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub

    Private Sub BtnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancel.Click
        ' Itm is not touched here, so the caller should ignore GetItem after Cancel.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' Refills CmbCh2 only when Ch1 holds exactly four characters. For example, typing 1234
    ''' triggers the refill on the fourth keystroke. A fifth character does not, and the old list
    ''' stays.
    ''' </summary>
    Private Sub TxtCh1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtCh1.TextChanged
        If TxtCh1.Text.Length = 4 Then
            CmbCh2.Items.Clear()
            Fc.SetChroValue(LblCh2.Text, LblCh1.Text, TxtCh1.Text, CmbCh2, _
                        Pattern, _
                        TxtCh1.Text, "", Lang)
        End If
    End Sub

    ''' <summary>
    ''' Each Ch combo is filled from the one above it. CmbCh2's selection and the Ch1 text go to
    ''' SetChroValue to fill CmbCh3.
    ''' </summary>
    Private Sub CmbCh2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbCh2.SelectedIndexChanged
        If TxtCh1.Text.Length = 4 Then
            CmbCh3.Items.Clear()

            Fc.SetChroValue(LblCh3.Text, LblCh2.Text, CmbCh2.SelectedItem.ToString, CmbCh3, _
                        Pattern, _
                        TxtCh1.Text, CmbCh2.SelectedItem.ToString, Lang)
        End If
    End Sub

    Private Sub CmbCh3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbCh3.SelectedIndexChanged
        ' Also needs a CmbCh2 selection, because its value is passed along with Ch1 to fill
        ' CmbCh4.
        If TxtCh1.Text.Length = 4 AndAlso CmbCh2.SelectedItem IsNot Nothing Then
            CmbCh4.Items.Clear()

            Fc.SetChroValue(LblCh4.Text, LblCh3.Text, CmbCh3.SelectedItem.ToString, CmbCh4, _
                        Pattern, _
                        TxtCh1.Text, CmbCh2.SelectedItem.ToString, Lang)
        End If
    End Sub


End Class
