' The part's small dialogs for repeat checks and order evidence, built in code on _inheritForm.
Imports BelsaVik
Imports BelsaVik.Database

''' <summary>
''' Shows the result of a repeat check before a title is saved: the title, whether the library
''' already has or is acquiring it, and the check's details. OK saves anyway.
''' </summary>
Public Class DlgMsgDuplicate
    Inherits _inheritForm

    Public Sub New(ByVal message As String, ByVal isRepeat As Boolean, ByVal title As String, ByVal canSave As Boolean)
        Text = getMessage("ตรวจสอบรายการซ้ำ")
        lblTitle.Text = Text
        Size = New Size(560, 380)
        StartPosition = FormStartPosition.CenterParent
        Dim lblHead As New Label With {.Dock = DockStyle.Top, .Height = 48, .Padding = New Padding(6), .Font = New Font(Font, FontStyle.Bold),
            .ForeColor = If(isRepeat, Color.DarkRed, Color.DarkGreen),
            .Text = title & vbCrLf & getMessage(If(isRepeat, "ทรัพยากรนี้ซ้ำกับรายการที่มีอยู่แล้ว", "ไม่พบรายการซ้ำ"))}
        Dim txtMessage As New TextBox With {.Dock = DockStyle.Fill, .Multiline = True, .ReadOnly = True, .ScrollBars = ScrollBars.Vertical, .Text = message}
        Dim pnlButtons As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .Height = 36, .FlowDirection = FlowDirection.RightToLeft}
        Dim btnCancel As New Button With {.Text = getMessage("ยกเลิก"), .DialogResult = DialogResult.Cancel, .AutoSize = True}
        Dim btnSave As New Button With {.Text = getMessage("บันทึก"), .DialogResult = DialogResult.OK, .AutoSize = True, .Enabled = canSave}
        pnlButtons.Controls.AddRange(New Control() {btnCancel, btnSave})
        pnlBackground.Controls.AddRange(New Control() {txtMessage, lblHead, pnlButtons})
        AcceptButton = btnSave
        CancelButton = btnCancel
    End Sub
End Class

''' <summary>
''' Asks for the purchase order number and invoice number of the worklist's chosen records, with
''' the files that evidence them (sOnum, sOEvi, sINum, sIEvi).
''' </summary>
Public Class DlgOrderInvoid
    Inherits _inheritForm
    Private ReadOnly txtOnum As New TextBox With {.Width = 260}
    Private ReadOnly txtOEvi As New TextBox With {.Width = 260}
    Private ReadOnly txtINum As New TextBox With {.Width = 260}
    Private ReadOnly txtIEvi As New TextBox With {.Width = 260}

    Public Sub New()
        Text = getMessage("เลขที่ใบสั่งซื้อและใบแจ้งหนี้")
        lblTitle.Text = Text
        Size = New Size(520, 260)
        StartPosition = FormStartPosition.CenterParent
        Dim grid As New TableLayoutPanel With {.Dock = DockStyle.Fill, .ColumnCount = 3, .Padding = New Padding(6)}
        For Each field As Tuple(Of String, TextBox, Boolean) In {Tuple.Create("เลขที่ใบสั่งซื้อ", txtOnum, False), Tuple.Create("หลักฐานใบสั่งซื้อ", txtOEvi, True),
                                                              Tuple.Create("เลขที่ใบแจ้งหนี้", txtINum, False), Tuple.Create("หลักฐานใบแจ้งหนี้", txtIEvi, True)}
            Dim box As TextBox = field.Item2
            grid.Controls.Add(New Label With {.Text = getMessage(field.Item1), .AutoSize = True, .Anchor = AnchorStyles.Left})
            grid.Controls.Add(box)
            If field.Item3 Then
                Dim browse As New Button With {.Text = "...", .Width = 30}
                AddHandler browse.Click, Sub()
                                             Using dlg As New OpenFileDialog
                                                 If dlg.ShowDialog() = DialogResult.OK Then box.Text = dlg.FileName
                                             End Using
                                         End Sub
                grid.Controls.Add(browse)
            Else
                grid.Controls.Add(New Label)
            End If
        Next
        Dim pnlButtons As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .Height = 36, .FlowDirection = FlowDirection.RightToLeft}
        Dim btnCancel As New Button With {.Text = getMessage("ยกเลิก"), .DialogResult = DialogResult.Cancel, .AutoSize = True}
        Dim btnOk As New Button With {.Text = getMessage("ตกลง"), .AutoSize = True}
        AddHandler btnOk.Click, Sub()
                                    If txtOnum.Text.Trim = "" AndAlso txtINum.Text.Trim = "" Then
                                        MessageBox.Show(getMessage("โปรดระบุเลขที่ใบสั่งซื้อหรือเลขที่ใบแจ้งหนี้"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                        Exit Sub
                                    End If
                                    DialogResult = DialogResult.OK
                                End Sub
        pnlButtons.Controls.AddRange(New Control() {btnCancel, btnOk})
        pnlBackground.Controls.AddRange(New Control() {grid, pnlButtons})
        AcceptButton = btnOk
        CancelButton = btnCancel
    End Sub

    Public ReadOnly Property sOnum As String
        Get
            Return txtOnum.Text.Trim
        End Get
    End Property

    Public ReadOnly Property sOEvi As String
        Get
            Return txtOEvi.Text.Trim
        End Get
    End Property

    Public ReadOnly Property sINum As String
        Get
            Return txtINum.Text.Trim
        End Get
    End Property

    Public ReadOnly Property sIEvi As String
        Get
            Return txtIEvi.Text.Trim
        End Get
    End Property
End Class

''' <summary>
''' Checks whether an acquisition title is a repeat: the catalogue's records and the acquisition
''' titles whose title is like it are listed, with the title's current repeat note, and Repeat opens
''' DlgRepeat to record the decision (OK when it is saved).
''' </summary>
Public Class FrmCheckRepeat
    Inherits _inheritForm
    Protected ReadOnly dgvMatch As New DataGridView With {.Dock = DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False, .RowHeadersVisible = False,
        .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill, .SelectionMode = DataGridViewSelectionMode.FullRowSelect}
    Protected ReadOnly lblNote As New Label With {.Dock = DockStyle.Top, .Height = 40, .Padding = New Padding(6)}
    Protected ReadOnly btnRepeat As New Button With {.AutoSize = True}
    Private ReadOnly acqbibid As String
    Private ReadOnly bibid As String

    ''' <summary>
    ''' acqbibid: the acquisition title; title: its title text; bibid: its catalogue record;
    ''' searchCatalogue and searchAcquisition: where like titles are looked for.
    ''' </summary>
    Public Sub New(ByVal acqbibid As String, ByVal title As String, ByVal bibid As String, ByVal searchCatalogue As Boolean, ByVal searchAcquisition As Boolean)
        Me.New()
        Me.acqbibid = acqbibid
        Me.bibid = bibid
        Dim db As New DbExecute
        Dim matches As New DataTable
        Dim key As New SQLParam(":title", "%" & title.Trim.ToLower & "%")
        If searchCatalogue Then matches.Merge(If(db.GetRows("select 'catalogue' as source, bibid as id, title, author, isbn from lib_bibinfo where lower(title) like :title", key), New DataTable))
        If searchAcquisition Then matches.Merge(If(db.GetRows("select 'acquisition' as source, acqbibid as id, title, author, isbn from lib_acqbib where lower(title) like :title and acqbibid <> " & CLng(acqbibid), key), New DataTable))
        dgvMatch.DataSource = matches
        Dim bib As DataTable = db.GetRows("select repeatflag, repeatnote from lib_acqbib where acqbibid = " & CLng(acqbibid))
        If bib IsNot Nothing AndAlso bib.Rows.Count > 0 Then
            lblNote.Text = title & vbCrLf & getMessage("หมายเหตุรายการซ้ำ") & ": " & bib.Rows(0)("repeatnote").ToString
            AddHandler btnRepeat.Click, Sub()
                                            Dim dlg As New DlgRepeat(CInt(Val(bib.Rows(0)("repeatflag").ToString)), bib.Rows(0)("repeatnote").ToString, Me.acqbibid, Me.bibid)
                                            If dlg.ShowDialog() = DialogResult.OK Then DialogResult = DialogResult.OK
                                        End Sub
        End If
    End Sub

    Protected Sub New()
        Text = getMessage("ตรวจสอบรายการซ้ำ")
        lblTitle.Text = Text
        Size = New Size(640, 420)
        StartPosition = FormStartPosition.CenterParent
        btnRepeat.Text = getMessage("บันทึกผลการตรวจสอบ")
        Dim pnlButtons As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .Height = 36, .FlowDirection = FlowDirection.RightToLeft}
        Dim btnClose As New Button With {.Text = getMessage("ปิด"), .DialogResult = DialogResult.Cancel, .AutoSize = True}
        pnlButtons.Controls.AddRange(New Control() {btnClose, btnRepeat})
        pnlBackground.Controls.AddRange(New Control() {dgvMatch, lblNote, pnlButtons})
        CancelButton = btnClose
    End Sub
End Class

''' <summary>
''' Checks whether a web suggestion is a repeat (AcqSuggestionClass.CheckRepeat over suggestions,
''' acquisition titles and the catalogue), shows the result, and Repeat records the decision on the
''' suggestion (DlgRepeatForWeb; OK when it is saved).
''' </summary>
Public Class FrmCheckRepeatFromWeb
    Inherits FrmCheckRepeat

    Public Sub New(ByVal title As String, ByVal author As String, ByVal isbn As String, ByVal year As String, ByVal edition As String, ByVal sgid As String)
        MyBase.New()
        Dim check As New AcqSuggestionClass
        Dim result As String = check.CheckRepeat(title, author, isbn, year, edition, sgid)
        dgvMatch.Visible = False
        Dim txtResult As New TextBox With {.Dock = DockStyle.Fill, .Multiline = True, .ReadOnly = True, .ScrollBars = ScrollBars.Vertical, .Text = result}
        pnlBackground.Controls.Add(txtResult)
        txtResult.BringToFront()
        lblNote.Text = title & vbCrLf & getMessage(If(check._isRepeat, "ทรัพยากรนี้ซ้ำกับรายการที่มีอยู่แล้ว", "ไม่พบรายการซ้ำ"))
        AddHandler btnRepeat.Click, Sub()
                                        Dim dlg As New DlgRepeatForWeb(If(check._isRepeat, 1, 0), If(check._isRepeat, check._RepeatNote, ""), sgid)
                                        If dlg.ShowDialog() = DialogResult.OK Then DialogResult = DialogResult.OK
                                    End Sub
    End Sub
End Class
