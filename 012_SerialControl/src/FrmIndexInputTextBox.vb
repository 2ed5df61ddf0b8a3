' Builds a modal dialog with one labelled input row per addInput call, laid out in a
' TableLayoutPanel, and returns the trimmed values in the order added through getResult. Each row
' holds either a fixed-choice drop-down or a text box. A text box with a non-Sql attribute and a
' non-empty subfield gets a Tag and a spinner. When the form loads, a background worker queries
' distinct subfield values for each tagged text box and reports them back, so the UI thread can
' install them as suggestions and hide that row's spinner. OK closes the dialog only when some
' text box holds non-blank text.
Imports Oracle.ManagedDataAccess.Client

Public NotInheritable Class FrmIndexInputTextBox
    Inherits BelsaVik._inheritForm

    Private Const formID As Integer = 60
    ''' <summary>
    ''' Input controls in the order they were added, so index i of getResult belongs to the i-th
    ''' addInput call.
    ''' </summary>
    Private controlList As New List(Of Control)
    ''' <summary>
    ''' Only text-box prompts are collected, so the validation warning never names a drop-down row.
    ''' </summary>
    Private promptTextList As New List(Of String)

    Public Sub New(titlebar As String, header As String)
        MyBase.New()

        ' This call is required by the designer.
        InitializeComponent()

        ' The height set below starts at 104 pixels (three 28-pixel rows plus 20), and each
        ' addInput adds 28, so two inputs give 160.
        Me.Text = titlebar
        Me.lblHeader.Text = header

        ' Add any initialization after the InitializeComponent() call.
        Me.Height = 28 * 3 + 20
    End Sub

    ''' <summary>
    ''' Returns one entry per input; a drop-down with nothing selected gives an empty string, and a
    ''' form with no inputs gives a zero-length array.
    ''' </summary>
    Public ReadOnly Property getResult As String()
        Get
            Dim bufferText(controlList.Count - 1) As String
            For idx As Integer = 0 To controlList.Count - 1
                bufferText(idx) = controlList(idx).Text.Trim
            Next
            Return bufferText
        End Get
    End Property
    Public Sub addInput(prompt As String, value As String, expectValue As String())
        Me.Height += 28

        ' While the panel holds at most one control, the existing first row is reused at 28
        ' pixels; later calls append a new 28-pixel row. Both the label and the input then go into
        ' the last row.
        If TableLayoutPanel1.Controls.Count > 1 Then
            TableLayoutPanel1.RowCount += 1
            TableLayoutPanel1.RowStyles.Add(New RowStyle(SizeType.Absolute, 28))
        Else
            TableLayoutPanel1.RowStyles(0).Height = 28
        End If

        'Label control
        Dim lbl As New Label
        With lbl
            .AutoSize = True
            .Text = prompt
            .Anchor = AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Top
            .Padding = New Padding(0, 8, 0, 0)
        End With
        TableLayoutPanel1.Controls.Add(lbl, 0, TableLayoutPanel1.RowCount - 1)

        'Control input

        Dim cbo As New ComboBox
        cbo.Items.AddRange(expectValue)
        ' FindString does a case-insensitive prefix match and returns -1 when no item matches,
        ' which leaves nothing selected; the DropDownList style then limits the user to the listed
        ' items.
        cbo.SelectedIndex = cbo.FindString(value)
        cbo.DropDownStyle = ComboBoxStyle.DropDownList
        cbo.Width = 100
        TableLayoutPanel1.Controls.Add(cbo, 1, TableLayoutPanel1.RowCount - 1)

        controlList.Add(cbo)
    End Sub
    Public Sub addInput(prompt As String, value As String, attr As NonMarcAttr, subfield As String)
        Me.Height += 28

        If TableLayoutPanel1.Controls.Count > 1 Then
            TableLayoutPanel1.RowCount += 1
            TableLayoutPanel1.RowStyles.Add(New RowStyle(SizeType.Absolute, 28))
        Else
            TableLayoutPanel1.RowStyles(0).Height = 28
        End If

        'Label control
        Dim lbl As New Label
        With lbl
            .AutoSize = True
            .Text = prompt
            .Anchor = AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Top
            .Padding = New Padding(0, 8, 0, 0)
        End With
        TableLayoutPanel1.Controls.Add(lbl, 0, TableLayoutPanel1.RowCount - 1)

        'spinning 
        Dim spin As New PictureBox
        With spin
            .BackColor = Color.Transparent
            .Image = My.Resources.loading_snake
            .Size = New Size(16, 16)
            .SizeMode = PictureBoxSizeMode.Zoom
            .Dock = DockStyle.Fill
        End With
        TableLayoutPanel1.Controls.Add(spin, 2, TableLayoutPanel1.RowCount - 1)
        ' The spinner stays in column 2 even without an image, so Load can still measure that
        ' column's width.
        If attr = NonMarcAttr.Sql OrElse subfield = "" Then
            spin.Image = Nothing
        End If

        'introduce autoCompleteSource data in others thread
        Dim txt As New TextBox
        txt.Text = value
        txt.Width = 100
        If attr <> NonMarcAttr.Sql AndAlso subfield <> "" Then
            ' The {attr, subfield} pair marks this box for the background lookup and supplies its
            ' arguments; its suggestion list stays empty until ProgressChanged replaces it.
            txt.Tag = {attr, subfield}
            txt.AutoCompleteMode = AutoCompleteMode.Suggest
            txt.AutoCompleteSource = AutoCompleteSource.CustomSource
        End If
        TableLayoutPanel1.Controls.Add(txt, 1, TableLayoutPanel1.RowCount - 1)

        controlList.Add(txt)
        promptTextList.Add(prompt)
    End Sub

    Private currentText As String = ""
    Private strSQL As String = ""

    Private Function checkInputData() As Boolean
        For Each fld As Control In controlList
            ' Only text boxes count toward validation, so a form whose inputs are all drop-downs
            ' always shows the warning.
            If TypeOf fld Is TextBox And fld.Text.Trim <> "" Then
                'อย่างน้อย 1 ความคุม มีข้อมูล OK แล้ว
                Return True
            End If
        Next
        MessageBox.Show("กรุณากรอก """ & String.Join(""" หรือ """, promptTextList.ToArray) & """", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Return False
    End Function
    ''' <summary>
    ''' Maps the attribute to its tag ids, queries lib_srljtaglist and returns the distinct matching
    ''' values. It runs on the worker thread.
    ''' </summary>
    Private Function addAutoCompleteSource(txt As TextBox, attr As NonMarcAttr, subfield As String) As AutoCompleteStringCollection
        Dim result As New AutoCompleteStringCollection

        Dim tagids As String() = {""}
        Select Case attr
            Case NonMarcAttr.Author
                tagids = {"700", "710", "711", "730"}
            Case NonMarcAttr.Edition
                tagids = {"250"}
            Case NonMarcAttr.ISBN
                tagids = {"020", "022"}
            Case NonMarcAttr.Note
                tagids = {"500", "504", "505", "520", "536", "546", "586"}
            Case NonMarcAttr.Physical
                tagids = {"300"}
            Case NonMarcAttr.Publication
                tagids = {"260"}
            Case NonMarcAttr.Subject
                tagids = {"600", "610", "630", "650", "651"}
            Case NonMarcAttr.SubTitle
                tagids = {"246"}
        End Select

        'ใส่พารามิเตอร์ และประกาศชื่อตัวแปรเพื่อใช้ใน sql 
        Dim param As New List(Of BelsaVik.Database.SQLParam)
        ' REGEXP_SUBSTR finds Chr(31) followed by the subfield code and the printable run after
        ' it, which stops at the next Chr(31); replace strips the separator and code. For subfield
        ' "a", a stored run Chr(31)&"aSmith" yields "Smith". The same subfield is bound twice
        ' because each placeholder gets its own parameter.
        strSQL = "select distinct trim(replace(REGEXP_SUBSTR(to_char(subfield), Chr(31)||:Sub0||'[[:print:]]+'), Chr(31)||:Sub1, '')) data "
        param.Add(New BelsaVik.Database.SQLParam(":Sub0", subfield, OracleDbType.Varchar2, 100))
        param.Add(New BelsaVik.Database.SQLParam(":Sub1", subfield, OracleDbType.Varchar2, 100))
        strSQL &= "from lib_srljtaglist where tagid in ("
        ' For Author this produces "in (:Tag0, :Tag1, :Tag2, :Tag3)", with one bound parameter per
        ' tag id.
        For idx As Integer = 0 To tagids.Length - 1
            strSQL &= ":Tag" & idx
            If idx < tagids.Length - 1 Then
                strSQL &= ", "
            End If
            param.Add(New BelsaVik.Database.SQLParam(":Tag" & idx, tagids(idx), OracleDbType.Varchar2, 100))
        Next
        strSQL &= ")"

        Dim db As New BelsaVik.Database.DbExecute()

        Dim queryDs As DataTable = db.GetRows(strSQL, param.ToArray)
        For Each r As DataRow In queryDs.Rows
            ' A null data value becomes an empty string through DBNull.ToString.
            result.Add(r("data").ToString)
        Next

        Return result
    End Function

    Private Sub btnSuccess_Click(sender As Object, e As EventArgs) Handles btnSuccess.Click
        ' A failed check leaves DialogResult unset, so the dialog stays open for correction.
        If checkInputData Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub FrmInputTextBox_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Only the text-field overload fills column 2, so the first row that has a control there is
        ' used. At least one addInput call must come before Load.
        Dim ctrl = TableLayoutPanel1.GetControlFromPosition(2, 0) 'สับให้ถูก column
        For row As Integer = 1 To TableLayoutPanel1.RowCount - 1
            If ctrl IsNot Nothing Then Exit For
            ctrl = TableLayoutPanel1.GetControlFromPosition(2, row)
        Next
        ' Each input widens by the spinner cell's width less 16; a 40-pixel cell grows every input
        ' by 24.
        Dim spinWidth As Integer = If(ctrl Is Nothing, 0, ctrl.Width - 16)

        For idx As Integer = 0 To TableLayoutPanel1.RowCount - 1
            'ปรับขนาดความกว้า textbox เพื่อให้พอดีกับ ตาราง TableLayoutPanel1
            With TableLayoutPanel1.GetControlFromPosition(1, idx)
                .Width += spinWidth
            End With
        Next
        ' The worker starts only after the widths are final.
        bgwAutoComplete.RunWorkerAsync()
    End Sub

    Private Sub bgwAutoComplete_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles bgwAutoComplete.DoWork
        Dim result As AutoCompleteStringCollection = Nothing
        Dim ctrl As Control
        ' Runs one query per tagged text box and reports the row index in place of a percentage,
        ' so ProgressChanged can find the same cell.
        For idx As Integer = 0 To TableLayoutPanel1.RowCount - 1
            ctrl = TableLayoutPanel1.GetControlFromPosition(1, idx) 'สับให้ถูก column
            If TypeOf ctrl Is TextBox AndAlso ctrl.Tag IsNot Nothing Then
                Dim format As Object() = ctrl.Tag
                result = addAutoCompleteSource(ctrl, format(0), format(1))
                bgwAutoComplete.ReportProgress(idx, result)
            End If
        Next
    End Sub

    Private Sub bgwAutoComplete_ProgressChanged(sender As Object, e As System.ComponentModel.ProgressChangedEventArgs) Handles bgwAutoComplete.ProgressChanged
        ' Reports that arrive after the form has closed are dropped.
        If Me.IsDisposed OrElse e.UserState Is Nothing Then
            Return
        End If
        Dim result As AutoCompleteStringCollection = e.UserState
        ' After the suggestions are installed, the spinner in column 2 of the same row is hidden.
        Dim txt As Control = TableLayoutPanel1.GetControlFromPosition(1, e.ProgressPercentage)
        If TypeOf txt Is TextBox Then
            SyncLock DirectCast(txt, TextBox).AutoCompleteCustomSource.SyncRoot
                ' The whole collection is replaced rather than added into.
                DirectCast(txt, TextBox).AutoCompleteCustomSource = result
            End SyncLock
            'หยุดหมุนเว้ยยยยย
            TableLayoutPanel1.GetControlFromPosition(2, e.ProgressPercentage).Visible = False
        End If
    End Sub

    Private Sub bgwAutoComplete_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgwAutoComplete.RunWorkerCompleted
        ' On success every tagged row has already hidden its spinner. On error, all column-2
        ' controls are hidden, because rows after the failing one will never get a report.
        If Me.IsDisposed OrElse e.Error Is Nothing Then
            Return
        End If
        For idx As Integer = 0 To TableLayoutPanel1.RowCount - 1
            Dim spin As Control = TableLayoutPanel1.GetControlFromPosition(2, idx)
            If spin IsNot Nothing Then
                spin.Visible = False
            End If
        Next
        MessageBox.Show(e.Error.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Sub
End Class
