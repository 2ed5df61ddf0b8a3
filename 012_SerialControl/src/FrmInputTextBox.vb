' A dialog that collects one or more values, laid out one row per input: a prompt label in column
' 0, a TextBox or ComboBox in column 1, and for TextBoxes a loading image in column 2. Callers
' build it with a title and header, call addInput once per value before showing it, and read
' getResult after it closes with OK. On load the inputs are widened and a background worker
' queries lib_bibdirdf for each TextBox that carries a lookup Tag. The worker reports each
' suggestion list back by row index, and the UI thread installs it and hides that row's image.
Imports BelsaVik.Database
Imports Oracle.ManagedDataAccess.Client
Public NotInheritable Class FrmInputTextBox
    Private Const formID As Integer = 20
    ''' <summary>
    ''' controlList keeps the input controls in the order they were added, which is the order of the
    ''' getResult array. promptTextList only receives TextBox prompts and is used solely to build
    ''' the warning message.
    ''' </summary>
    Private controlList As New List(Of Control), promptTextList As New List(Of String)
    ''' <summary>
    ''' strSQL is rebuilt on every addAutoCompleteSource call, and those calls run on the background
    ''' worker thread.
    ''' </summary>
    Private currentText As String = "", strSQL As String = ""

    ''' <summary>
    ''' สร้างหน้าจอ InputTextBox
    ''' </summary>
    ''' <param name="titlebar">ชื่อของหน้าจอ</param>
    ''' <param name="header">รายละเอียด</param>
    ''' <remarks></remarks>
    Public Sub New(ByVal titlebar As String, ByVal header As String)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.Text = titlebar
        Me.lblHeader.Text = header
        ' The starting height holds the header and buttons, and each addInput call adds 28 pixels
        ' for its row.
        Me.Height = 96 + 8

    End Sub

    ''' <summary>
    ''' ค่าที่ได้จากการ Input
    ''' </summary>
    ''' <value>array ของค่าที่ได้จากการ input</value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property getResult() As String()
        Get
            ' With no inputs added, the upper bound is -1, so the result is an empty array.
            Dim output(controlList.Count - 1) As String
            For i As Integer = 0 To controlList.Count - 1
                ' A ComboBox with no selection has empty Text, so its slot comes back as "".
                output(i) = controlList(i).Text.Trim()
            Next
            Return output
        End Get
    End Property


    ''' <summary>
    ''' การเพิ่ม input สำหรับกำหนดค่าที่จะ input
    ''' </summary>
    ''' <param name="prompt">ข้อความที่จะแสดง</param>
    ''' <param name="value">ค่าเริ่มต้น</param>
    ''' <param name="expectValue">array ของค่าที่จะให้เลือก</param>
    ''' <remarks></remarks>
    Public Sub addInput(ByVal prompt As String, ByVal value As String, ByVal expectValue As String())
        Me.Height += 28

        ' The first call reuses the table's existing first row and only sets its height. Every
        ' later call finds earlier controls and appends a new 28-pixel absolute row.
        If Me.TableLayoutPanel1.Controls.Count > 1 Then
            Me.TableLayoutPanel1.RowCount += 1
            Me.TableLayoutPanel1.RowStyles.Add(New RowStyle(SizeType.Absolute, 28))
        Else
            Me.TableLayoutPanel1.RowStyles(0).Height = 28
        End If

        '========================== สร้าง ชื่อ control หลัก ==============================
        Dim lbl As New Label
        lbl.AutoSize = True
        lbl.Text = prompt
        lbl.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left
        lbl.Padding = New Padding(0, 8, 0, 0)
        ' RowCount - 1 is always the newest row, so each input lands below the previous one.
        Me.TableLayoutPanel1.Controls.Add(lbl, 0, Me.TableLayoutPanel1.RowCount - 1)

        Dim cmbvalue As New ComboBox
        cmbvalue.Items.AddRange(expectValue)
        ' FindString does a case-insensitive prefix match, so value "ab" with items {"Abc","x"}
        ' selects index 0. When nothing matches it returns -1, and the box is left unselected.
        cmbvalue.SelectedIndex = cmbvalue.FindString(value)
        cmbvalue.DropDownStyle = ComboBoxStyle.DropDownList
        cmbvalue.Width = 100
        Me.TableLayoutPanel1.Controls.Add(cmbvalue, 1, Me.TableLayoutPanel1.RowCount - 1)

        ' The prompt is not added to promptTextList, so ComboBox prompts never appear in the
        ' validation warning.
        controlList.Add(cmbvalue)

    End Sub

    ''' <summary>
    ''' การเพิ่ม input สำหรับกำหนดค่าที่จะ input
    ''' </summary>
    ''' <param name="prompt">ข้อความที่จะแสดง</param>
    ''' <param name="value">ค่าเริ่มต้น</param>
    ''' <param name="attr">ประเภท Marc21</param>
    ''' <param name="subfield">ค่าของ Tag ย่อย</param>
    ''' <remarks></remarks>
    Public Sub addInput(ByVal prompt As String, ByVal value As String, ByVal attr As NonMarcAttr, ByVal subfield As String)
        Me.Height += 28

        If Me.TableLayoutPanel1.Controls.Count > 1 Then
            Me.TableLayoutPanel1.RowCount += 1
            Me.TableLayoutPanel1.RowStyles.Add(New RowStyle(SizeType.Absolute, 28))
        Else
            Me.TableLayoutPanel1.RowStyles(0).Height = 28
        End If

        Dim lbl As New Label
        lbl.AutoSize = True
        lbl.Text = prompt
        lbl.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left
        lbl.Padding = New Padding(0, 8, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(lbl, 0, Me.TableLayoutPanel1.RowCount - 1)

        Dim pic As New PictureBox()
        pic.BackColor = Color.Transparent
        ' The image stays visible until ProgressChanged hides it once this row's suggestions
        ' arrive.
        pic.Image = My.Resources.Resources.loading_snake
        pic.Size = New Size(16, 16)
        pic.SizeMode = PictureBoxSizeMode.Zoom
        pic.Dock = DockStyle.Fill
        Me.TableLayoutPanel1.Controls.Add(pic, 2, Me.TableLayoutPanel1.RowCount - 1)

        ' With no attribute or no subfield no lookup will run, so the image is cleared right away.
        ' The PictureBox still occupies column 2, and the Load handler measures it.
        If attr = 0 OrElse subfield = "" Then
            pic.Image = Nothing
        End If

        Dim txtvalue As New TextBox
        txtvalue.Text = value
        txtvalue.Width = 100
        If (attr <> 0) AndAlso (subfield <> "") Then
            ' The Tag marks this TextBox for the background lookup and carries its arguments.
            ' DoWork reads it back as attr and subfield.
            txtvalue.Tag = New Object() {attr, subfield}
            txtvalue.AutoCompleteMode = AutoCompleteMode.Suggest
            txtvalue.AutoCompleteSource = AutoCompleteSource.CustomSource
        End If
        Me.TableLayoutPanel1.Controls.Add(txtvalue, 1, Me.TableLayoutPanel1.RowCount - 1)

        controlList.Add(txtvalue)
        promptTextList.Add(prompt)

    End Sub

    ''' <summary>
    ''' ตรวจสอบแบบฟอร์มว่ามีการกรอกข้อมูลมาหรือเปล่า
    ''' </summary>
    ''' <returns>การตรวจสอบแบบฟอร์ม</returns>
    ''' <remarks></remarks>
    Private Function checkInputData() As Boolean
        For Each ctrl As Control In controlList
            ' Only a TextBox with non-blank text counts, so ComboBoxes are ignored. The first such
            ' TextBox ends the check successfully.
            If TypeOf ctrl Is TextBox And ctrl.Text.Trim() <> "" Then
                Return True
            End If
        Next
        ' Prompts are quoted and joined with หรือ, so prompts A and B give กรุณากรอก "A" หรือ "B".
        MessageBox.Show("กรุณากรอก """ + String.Join(""" หรือ """, promptTextList.ToArray()) + """", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Return False
    End Function


    ''' <summary>
    ''' เพิ่มข้อความอัตถโนมัติ
    ''' </summary>
    ''' <param name="txt">TextBox เป้าหมาย</param>
    ''' <param name="attr">ประเภท Marc21</param>
    ''' <param name="subfield">ค่าของ Tag ย่อย</param>
    ''' <remarks></remarks>
    Private Function addAutoCompleteSource(ByVal txt As TextBox, _
                                           ByVal attr As NonMarcAttr, _
                                           ByVal subfield As String) As AutoCompleteStringCollection
        Dim output As New AutoCompleteStringCollection

        ' กำหนด tag ตาม attr
        Dim tagid As String() = {""}
        Select Case attr
            Case NonMarcAttr.Author
                tagid = New String() {"700", "710", "711", "730"}
                Exit Select
            Case NonMarcAttr.Edition
                tagid = New String() {"250"}
                Exit Select
            Case NonMarcAttr.ISBN
                tagid = New String() {"020", "022"}
                Exit Select
            Case NonMarcAttr.Note
                tagid = New String() {"500", "504", "505", "520", "536", "546", "586"}
                Exit Select
            Case NonMarcAttr.Physical
                tagid = New String() {"300"}
                Exit Select
            Case NonMarcAttr.Publication
                tagid = New String() {"260"}
                Exit Select
            Case NonMarcAttr.Subject
                tagid = New String() {"600", "610", "630", "650", "651"}
                Exit Select
            Case NonMarcAttr.SubTitle
                tagid = New String() {"246"}
                Exit Select
        End Select

        Dim param As New List(Of SQLParam)
        ' REGEXP_SUBSTR takes Chr(31), the subfield code and the printable run after it, and
        ' replace then strips the Chr(31)+code prefix. Chr(31) is not printable, so the match
        ' stops at the next subfield. For example, code "a" on Chr(31)+"aSmith"+Chr(31)+"d1900"
        ' yields "Smith". Each placeholder gets its own parameter, which is why the same value is
        ' bound twice.
        strSQL = "select distinct trim(replace(REGEXP_SUBSTR(to_char(subfield), Chr(31)||:Sub0||'[[:print:]]+'), Chr(31)||:Sub1, '')) data "
        param.Add(New SQLParam(":Sub0", subfield, OracleDbType.Varchar2, 100))
        param.Add(New SQLParam(":Sub1", subfield, OracleDbType.Varchar2, 100))
        strSQL += "from lib_bibdirdf where tagid in ("
        ' One placeholder per tag: Author produces "tagid in (:Tag0, :Tag1, :Tag2, :Tag3)", bound
        ' to 700, 710, 711 and 730.
        For tagidx As Integer = 0 To tagid.Length - 1
            strSQL += ":Tag" + tagidx.ToString()
            If tagidx < tagid.Length - 1 Then
                strSQL += ", "
            End If
            param.Add(New SQLParam(":Tag" + tagidx.ToString(), tagid(tagidx), OracleDbType.Varchar2, 100))
        Next
        strSQL += ")"
        Dim db As New DbExecute
        Dim dt As DataTable = db.GetRows(strSQL, param.ToArray())

        ' distinct already removes duplicate values, so each suggestion appears once.
        For Each dr As DataRow In dt.Rows
            output.Add(dr.Item("data").ToString())
        Next

        Return output

    End Function

#Region "pubic events"


    Private Sub btnSuccess_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSuccess.Click
        ' When validation fails, DialogResult stays unset and the dialog remains open.
        If checkInputData() Then
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub FrmInputTextBox_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' ปรับขนาด TextBox ให้กว้างขึ้น
        Dim pnlImage As Control = TableLayoutPanel1.GetControlFromPosition(2, 0)
        For irow As Integer = 1 To TableLayoutPanel1.RowCount - 1
            If pnlImage IsNot Nothing Then Exit For
            pnlImage = TableLayoutPanel1.GetControlFromPosition(2, irow)
        Next
        Dim adjwidth As Integer = If(pnlImage Is Nothing, 0, pnlImage.Width - 16)

        For irow As Integer = 0 To TableLayoutPanel1.RowCount - 1
            With TableLayoutPanel1.GetControlFromPosition(1, irow)
                .Width += adjwidth
            End With
        Next

        ' run auto complete
        bgwAutoComplete.RunWorkerAsync()
    End Sub
#End Region

#Region "background"
    Private Sub bgwAutoComplete_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles bgwAutoComplete.DoWork
        Dim list As AutoCompleteStringCollection = Nothing
        Dim ctrl As Control
        ' Rows are scanned top to bottom, and only TextBoxes carrying a Tag trigger a query.
        For irow As Integer = 0 To TableLayoutPanel1.RowCount - 1
            ctrl = TableLayoutPanel1.GetControlFromPosition(1, irow)
            If TypeOf ctrl Is TextBox AndAlso (ctrl.Tag IsNot Nothing) Then
                Dim objTxt As Object() = DirectCast(ctrl.Tag, Object())
                Try
                    list = addAutoCompleteSource(DirectCast(ctrl, TextBox), CType(CInt(objTxt(0)), NonMarcAttr), CStr(objTxt(1)))
                Catch ex As Exception
                    ' Without suggestions the row still works; an empty list hides its spinner.
                    list = New AutoCompleteStringCollection
                End Try
                ' The row index travels as the progress value, and the list as UserState. This
                ' lets ProgressChanged, which runs on the UI thread, find the matching row.
                bgwAutoComplete.ReportProgress(irow, list)
            End If
        Next
    End Sub

    Private Sub bgwAutoComplete_ProgressChanged(sender As Object, e As System.ComponentModel.ProgressChangedEventArgs) Handles bgwAutoComplete.ProgressChanged
        ' The form may be closed before a result arrives, and a missing list leaves the row
        ' unchanged.
        If IsDisposed OrElse e.UserState Is Nothing Then
            Return
        End If

        Dim list As AutoCompleteStringCollection = CType(e.UserState, AutoCompleteStringCollection)
        Dim cControl As Control = TableLayoutPanel1.GetControlFromPosition(1, e.ProgressPercentage)
        If TypeOf cControl Is TextBox Then
            SyncLock DirectCast(cControl, TextBox).AutoCompleteCustomSource.SyncRoot
                ' The whole custom source is replaced, not merged, so a failed lookup installs an
                ' empty list.
                DirectCast(cControl, TextBox).AutoCompleteCustomSource = list
            End SyncLock
            ' Hiding column 2 of the same row tells the user this input's lookup has finished.
            TableLayoutPanel1.GetControlFromPosition(2, e.ProgressPercentage).Visible = False
        End If
    End Sub
#End Region

End Class
