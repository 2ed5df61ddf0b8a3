''' <summary>
''' Builds an input dialog at runtime. Each add method creates a label and an input control, appends
''' the control to a list returned to the caller, and places both in a new auto-sized row of a
''' two-column table before growing the form. Text boxes can carry a check delegate with its
''' arguments in Tag. The confirm button runs those checks in row order and returns OK only if every
''' one passes. Callers read values by indexing the returned list in the order they called the add
''' methods.
''' </summary>
Public NotInheritable Class FrmInputBox
    ''' <summary>
    ''' The check gets the field's require flag, its label and the control itself, and returns False
    ''' to keep the dialog open.
    ''' </summary>
    Public Delegate Function FuncCheck(require As Boolean, label As String, ctrl As Control) As Boolean
    Private Const formID As Integer = 27
    ''' <summary>
    ''' Holds the controls in the order they were added, and is handed back as is by
    ''' getResultControl.
    ''' </summary>
    Private listControl As New List(Of Control)

    Public Sub New(titlebar As String, header As String)
        InitializeComponent()

        Me.Text = titlebar
        Me.lblHeader.Text = header
        ' An empty header hides the label rather than leaving a blank line.
        Me.lblHeader.Visible = (header <> "")

        Me.TableLayoutPanel1.SuspendLayout()
        ' Removes the design-time row so that the row index AddControl takes from RowCount starts
        ' at 0.
        Me.TableLayoutPanel1.RowStyles.RemoveAt(0)
        Me.TableLayoutPanel1.RowCount = 0
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.resizeForm()

    End Sub

    Public ReadOnly Property getResultControl() As List(Of Control)
        Get
            Return listControl
        End Get
    End Property

    Public Property dialogWidth() As Integer
        Get
            Return Me.Width
        End Get
        Set(value As Integer)
            Me.Width = value
        End Set
    End Property


    'ประกาศ textbox สำหรับการ input text
    Public Sub addTextBox(label As String, defaultValue As String, require As Boolean, checkFunc As FuncCheck, Optional isPassword As Boolean = False)
        Dim lbl = New Label() With {.Text = label, .AutoSize = True, .Padding = New Padding(0, 6, 0, 0)}
        Dim txt As New TextBox() With {.Dock = DockStyle.Top, .Text = defaultValue, .UseSystemPasswordChar = isPassword}

        If checkFunc IsNot Nothing Then
            Dim param As Object() = {require, label, txt}
            ' Tag holds {checkFunc, {require, label, txt}}, and checkInputData unpacks exactly
            ' this layout, so the argument order must match FuncCheck's parameters.
            txt.Tag = New Object() {checkFunc, param}
        End If

        listControl.Add(txt)
        AddControl(lbl, txt)
    End Sub

    'ประกาศ RadioButton สำหรับการ เลือกรับ ที่เกี่ยวกับ boolean
    Public Sub addRadioButton(label As String, defaultValue As Boolean)
        ' A blank label keeps column 0 filled while the radio button shows its own text.
        Dim lbl = New Label() With {.Text = " ", .AutoSize = True, .Padding = New Padding(0, 6, 0, 0)}
        Dim rdo As New RadioButton() With {.Text = label, .AutoSize = True, .Checked = defaultValue}

        listControl.Add(rdo)
        AddControl(lbl, rdo)
    End Sub

    'ประกาศ textbox สำหรับ text หลายบรรทัด 
    Public Sub addTextBoxMultiLine(label As String, defaultValue As String, require As Boolean, checkFunc As FuncCheck, height As Integer)
        Dim lbl = New Label() With {.Text = label, .AutoSize = True, .Padding = New Padding(0, 6, 0, 0)}
        Dim txt As New TextBox() With {.Dock = DockStyle.Top, .Text = defaultValue, .Multiline = True, .Height = height, .ScrollBars = ScrollBars.Vertical}

        If checkFunc IsNot Nothing Then
            Dim param As Object() = {require, label, txt}
            txt.Tag = New Object() {checkFunc, param}
        End If

        listControl.Add(txt)
        AddControl(lbl, txt)
    End Sub

    Public Sub addComboBox(label As String, defaultValue As String, expectValue As List(Of String))
        Dim lbl As New Label() With {.Text = label, .AutoSize = True, .Padding = New Padding(0, 6, 0, 0)}
        Dim cmb As New ComboBox() With {.Dock = DockStyle.Top, .DropDownStyle = ComboBoxStyle.DropDownList}
        ' Set ค่าใน combobox 
        cmb.Items.AddRange(expectValue.ToArray)
        ' FindString returns -1 when no item starts with defaultValue, and the next line then
        ' selects the first item, so expectValue must hold at least one entry.
        cmb.SelectedIndex = cmb.FindString(defaultValue)
        If cmb.SelectedIndex = -1 Then cmb.SelectedIndex = 0

        listControl.Add(cmb)
        AddControl(lbl, cmb)
    End Sub

    ''set form height auto
    Private Sub resizeForm()
        ' Recomputed after every added row, so the form height follows the bottom of Panel1 plus a
        ' fixed margin.
        Me.Height = Me.Panel1.Bottom + 62
    End Sub

    'checkdata input
    Private Function checkInputData() As Boolean
        Dim xctrl As Control = Nothing
        ' Scans column 1 of each row, skipping controls without a Tag, such as radio buttons and
        ' combo boxes. DynamicInvoke spreads the stored array into the delegate's three arguments,
        ' and the first failing check ends the scan.
        For i As Integer = 0 To TableLayoutPanel1.RowCount - 1
            xctrl = TableLayoutPanel1.GetControlFromPosition(1, i)
            If xctrl.Tag IsNot Nothing Then
                Dim obj As Object() = CType(xctrl.Tag, Object())
                If obj(0) IsNot Nothing Then
                    Dim func As FuncCheck = CType(obj(0), FuncCheck)
                    Dim par As Object() = CType(obj(1), Object())

                    If Not CBool(func.DynamicInvoke(par)) Then
                        Return False
                    End If
                End If
            End If
        Next

        Return True
    End Function

    ''เพิ่ม controlเข้า tableLayoutPanel1
    Private Sub AddControl(lbl As Label, ctrl As Control)
        ' The new row index is the current RowCount: after two fields RowCount is 2, so the third
        ' field goes to row 2.
        Dim xRow = TableLayoutPanel1.RowCount

        TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel1.RowCount += 1
        TableLayoutPanel1.RowStyles.Insert(xRow, New RowStyle(SizeType.AutoSize))
        TableLayoutPanel1.Controls.Add(lbl, 0, xRow)
        TableLayoutPanel1.Controls.Add(ctrl, 1, xRow)
        TableLayoutPanel1.ResumeLayout(False)
        TableLayoutPanel1.PerformLayout()
        Me.resizeForm()
    End Sub

    Private Sub btnSuccess_Click(sender As System.Object, e As System.EventArgs) Handles btnSuccess.Click
        ' If a check fails, DialogResult stays unset and the form stays open for correction.
        If Me.checkInputData() Then
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
        End If
    End Sub

    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub
End Class
