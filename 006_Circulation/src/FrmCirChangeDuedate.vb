''' <summary>
''' Lets staff choose a new due date, plus a time of day when periodtype is "1", and requires a
''' reason; the caller reads the results from newDuedate and changenote after the dialog closes with
''' OK. The load handler fills the calendar and time picker from the old due date. Picking a date
''' compares it with CirMod.dateserver and enables the reason box only for later days. Save, or
''' Enter in the reason box, runs GetNewDuedate, which sets the results only when a reason is
''' present.
''' </summary>
Public Class FrmCirChangeDuedate
    Inherits BelsaVik._inheritForm

    Private Const formID As Integer = 13
    ''' <summary>
    ''' nduedate is the value read through newDuedate; GetNewDuedate resets it to Nothing when the
    ''' reason is missing.
    ''' </summary>
    Private nduedate, oduedate As Date
    Private periodtype, note As String

    Public ReadOnly Property newDuedate As Date
        Get
            Return nduedate
        End Get
    End Property
    Public ReadOnly Property changenote As String
        Get
            Return note
        End Get
    End Property

    Public Sub New(ByVal periodtype As String, ByVal oldduedate As Date)

        ' This call is required by the designer.
        InitializeComponent()

        oduedate = oldduedate
        CirUtil.TimeServer()
        Me.periodtype = periodtype
        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        If GetNewDuedate() Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Else
            ' None keeps the dialog open so staff can add the missing reason.
            Me.DialogResult = Windows.Forms.DialogResult.None
        End If
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' Returns True and fills nduedate and note only when the reason box has text; otherwise it
    ''' warns, clears nduedate and puts focus back on the reason box.
    ''' </summary>
    Public Function GetNewDuedate() As Boolean
        Dim chk As Boolean = False
        If txtnote.Text = "" Then
            MessageBox.Show(getMessage("โปรดระบุเหตุผล"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            nduedate = Nothing
            txtnote.Select()
            chk = False
        Else
            If periodtype = "1" Then
                ' The day comes from the calendar and the time from dtptime, joined as text and
                ' parsed back, so a picker value of 14:30:00 gives the chosen day at 14:30:00.
                nduedate = Date.ParseExact(MonthCalendar1.SelectionStart.ToString("yyyyMMdd") & " " & dtptime.Value.ToString("HHmmss"), "yyyyMMdd HHmmss", Globalization.CultureInfo.CurrentCulture)
            Else
                nduedate = MonthCalendar1.SelectionStart
            End If
            ' Spaces at either end are removed before the reason is exposed through changenote.
            note = Trim(txtnote.Text)
            chk = True
        End If
        Return chk
    End Function

    ''' <summary>
    ''' Enter on a non-empty reason asks for confirmation, and on Yes takes the same path as Save.
    ''' </summary>
    Private Sub txtnote_KeyDown(sender As Object, e As KeyEventArgs) Handles txtnote.KeyDown
        If txtnote.Text <> "" Then
            If e.KeyCode = Keys.Enter Then
                If MessageBox.Show(getMessage("คุณต้องการบันทึกข้อมูล ใช่หรือไม่?"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    If GetNewDuedate() Then Me.DialogResult = Windows.Forms.DialogResult.OK
                End If
            End If
        End If
    End Sub

    Private Sub MonthCalendar1_DateSelected(sender As Object, e As DateRangeEventArgs) Handles MonthCalendar1.DateSelected
        lbldate.Text = MonthCalendar1.SelectionStart.ToLongDateString

        Dim diff As Integer
        Dim newdate As Date = MonthCalendar1.SelectionStart
        ' DateDiff counts day boundaries, so a date on the same day as CirMod.dateserver gives 0
        ' and is rejected like an earlier one.
        diff = DateDiff(DateInterval.Day, CirMod.dateserver, newdate)

        If diff <= 0 Then
            MessageBox.Show(getMessage("คุณเลือกวันที่ผิดพลาด โปรดตรวจสอบวันที่เลือกอีกครั้ง"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txtnote.Enabled = False
            note = ""
        Else
            txtnote.Enabled = True
        End If

    End Sub

    Private Sub FrmCirChangeDuedate_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' .Date drops the time part. For type "1" the time goes to dtptime instead and the
        ' calendar is locked, so only the time can be changed.
        MonthCalendar1.SelectionStart = oduedate.Date
        If periodtype = "1" Then
            lbltime.Visible = True
            dtptime.Visible = True
            dtptime.Value = oduedate
            lbldate.Text = MonthCalendar1.SelectionStart.ToLongDateString & " " & BelsaVik.Dates.DateTime.to_LongTime(dtptime.Value.ToString("HHmmss"))
            MonthCalendar1.Enabled = False
            dtptime.Select()
        Else
            lbltime.Visible = False
            dtptime.Visible = False
            lbldate.Text = MonthCalendar1.SelectionStart.ToLongDateString
            MonthCalendar1.Enabled = True
        End If
    End Sub
End Class
