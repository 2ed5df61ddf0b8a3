' Builds a data-entry dialog at run time: each add method makes a caption label and an input
' control, keeps the input in listControl and places both in a new row of TableLayoutPanel1
' through AddControl, which then regrows the form. Text boxes given a checker carry it and its
' arguments in their Tag. On OK, checkInputData runs those checkers row by row, and the dialog
' closes only if all pass. Callers read results from getResultControl by the order of their add
' calls, after the constructor has emptied the table.
Imports BelsaVik
Public NotInheritable Class FrmInputBox
    Inherits _inheritForm

    ''' <summary>
    ''' A checker gets the field's required flag, its label and the control; returning False keeps
    ''' the dialog open.
    ''' </summary>
    Delegate Function FuncCheck(ByVal require As Boolean, ByVal label As String, ByVal ctrl As Control) As Boolean
    Const formID As Integer = 27

    ''' <summary>
    ''' Holds only the input controls, not their labels, one per row in add order; getResultControl
    ''' hands out this live list itself.
    ''' </summary>
    Private listControl As New List(Of Control)
    Public ReadOnly Property getResultControl() As List(Of Control)
        Get
            Return listControl
        End Get
    End Property


    Public Sub New(ByVal titlebar As String, ByVal header As String)

        ' This call is required by the designer.
        InitializeComponent()
        Me.Text = titlebar
        lblHeader.Text = header
        ' An empty header hides the label rather than leaving a blank line.
        lblHeader.Visible = (header <> "")
        'remove default row
        TableLayoutPanel1.SuspendLayout()
        ' Removing the designer's default row and zeroing RowCount lets AddControl put the first
        ' field at row 0 with no empty row above it.
        TableLayoutPanel1.RowStyles.RemoveAt(0)
        TableLayoutPanel1.RowCount = 0
        TableLayoutPanel1.ResumeLayout(False)
        TableLayoutPanel1.PerformLayout()

        resizeForm()

    End Sub

    Public Property dialogWidth() As Integer
        Get
            dialogWidth = MyBase.Width
        End Get
        Set(ByVal value As Integer)
            MyBase.Width = value
        End Set
    End Property
    Public Sub addTextBox(ByVal label As String, Optional ByVal defaultValue As String = "", Optional ByVal require As Boolean = False, Optional ByVal checkFunc As FuncCheck = Nothing, Optional ByVal isPassword As Boolean = False)
        Dim l As New Label() With {
            .AutoSize = True,
            .Padding = New Padding(0, 6, 0, 0),
            .Text = label
        }

        Dim tb As New TextBox() With {
            .Dock = DockStyle.Top,
            .Text = defaultValue,
            .UseSystemPasswordChar = isPassword
        }

        ' The Tag shape {checkFunc, {require, label, tb}} is what checkInputData unpacks. Without
        ' a checker the Tag stays Nothing, so the field is never checked even when require is
        ' True.
        If checkFunc IsNot Nothing Then
            Dim param() As Object = {require, label, tb}
            tb.Tag = New Object() {checkFunc, param}
        End If

        listControl.Add(tb)
        AddControl(l, tb)

    End Sub
    Public Sub addRadioButton(ByVal label As String, ByVal defaultValue As Boolean)
        Dim l As New Label() With {
           .AutoSize = True,
           .Padding = New Padding(0, 6, 0, 0),
           .Text = " "
       }
        Dim rad As New RadioButton() With {
            .AutoSize = True,
            .Checked = defaultValue,
            .Text = label
        }

        ' All radio buttons share TableLayoutPanel1 as parent, so they act as one group in which
        ' checking one clears the others.
        listControl.Add(rad)
        AddControl(l, rad)

    End Sub
    Public Sub addTextBoxMultiLine(ByVal label As String, ByVal defaultValue As String, ByVal require As Boolean, ByVal checkFunc As FuncCheck, ByVal height As Integer)
        Dim l As New Label() With {
           .AutoSize = True,
           .Padding = New Padding(0, 6, 0, 0),
           .Text = label
       }

        Dim tb As New TextBox() With {
            .Dock = DockStyle.Top,
            .Text = defaultValue,
            .Multiline = True,
            .Height = height,
            .ScrollBars = ScrollBars.Vertical
        }

        If checkFunc IsNot Nothing Then
            Dim param() As Object = {require, label, tb}
            tb.Tag = New Object() {checkFunc, param}
        End If

        listControl.Add(tb)
        AddControl(l, tb)

    End Sub
    Public Sub addComboBox(ByVal label As String, ByVal expectValue As List(Of String), Optional ByVal defaultValue As String = "")

        Dim l As New Label() With {
            .AutoSize = True,
            .Padding = New Padding(0, 6, 0, 0),
            .Text = label
        }

        Dim cb As New ComboBox() With {
            .Dock = DockStyle.Top,
            .DropDownStyle = ComboBoxStyle.DropDownList
        }
        cb.Items.AddRange(expectValue.ToArray())
        If defaultValue <> "" Then
            ' FindString picks the first item that starts with the default, ignoring case: with
            ' items "Book" and "Booklet", "Boo" selects index 0. No match gives -1, and the next
            ' line then falls back to the first item. An empty list fails there.
            cb.SelectedIndex = cb.FindString(defaultValue)
        End If
        If cb.SelectedIndex = -1 Then cb.SelectedIndex = 0
        listControl.Add(cb)
        AddControl(l, cb)

    End Sub
    ''' <summary>
    ''' The same combo with the default before the list, the order Cataloging's callers (and
    ''' Authority's own copy of this form) pass them in.
    ''' </summary>
    Public Sub addComboBox(ByVal label As String, ByVal defaultValue As String, ByVal expectValue As List(Of String))
        addComboBox(label, expectValue, defaultValue)
    End Sub

#Region "Underline"
    ''' <summary>
    ''' resize ความสูงให้พอดี
    ''' </summary>
    Private Sub resizeForm()
        ' The height follows TableLayoutPanel2's bottom plus a fixed margin, so it must be rerun
        ' after each row is added.
        Me.Height = TableLayoutPanel2.Bottom + 62
    End Sub
    ''' <summary>
    ''' ตรวจสอบข้อมูลใน textBox ว่าครบถ้วนไหม
    ''' </summary>
    Private Function checkInputData() As Boolean
        Dim ctrl As Control = Nothing

        ' Column 1 of each row holds the input control. Controls without a checker are skipped.
        ' The first False stops the loop, so later checkers do not run.
        For i As Integer = 0 To TableLayoutPanel1.RowCount - 1
            ctrl = TableLayoutPanel1.GetControlFromPosition(1, i)
            If ctrl.Tag IsNot Nothing Then
                Dim ctrlInfo() As Object = ctrl.Tag
                If ctrlInfo(0) Is Nothing Then Continue For
                Dim checkFunc As FuncCheck = ctrlInfo(0)
                Dim param() As Object = ctrlInfo(1)
                ' DynamicInvoke spreads the stored array as the checker's three arguments.
                If Not CType(checkFunc.DynamicInvoke(param), Boolean) Then Return False
            End If
        Next

        Return True
    End Function

    Private Sub AddControl(ByVal lbl As Label, ByVal ctrl As Control)
        ' The current count is the new row's index: after two fields, row is 2 and RowCount
        ' becomes 3.
        Dim row As Integer = TableLayoutPanel1.RowCount
        TableLayoutPanel1.SuspendLayout()
        TableLayoutPanel1.RowCount += 1
        TableLayoutPanel1.RowStyles.Insert(row, New RowStyle(SizeType.AutoSize))
        TableLayoutPanel1.Controls.Add(lbl, 0, row)
        TableLayoutPanel1.Controls.Add(ctrl, 1, row)
        TableLayoutPanel1.ResumeLayout(False)
        TableLayoutPanel1.PerformLayout()
        resizeForm()
    End Sub

    Private Sub btnSuccess_Click(sender As Object, e As EventArgs) Handles btnSuccess.Click
        ' On failure DialogResult is left unset, so the form stays open.
        If checkInputData() Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        ' Cancel closes the dialog without running any checker.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub
#End Region

End Class
