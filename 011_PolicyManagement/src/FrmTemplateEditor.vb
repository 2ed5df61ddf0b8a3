Imports BelsaVik.Database
Imports Oracle.ManagedDataAccess.Client

''' <summary>
''' Creates or edits one cataloguing template (lib_template, its lines in lib_templatedata): its
''' name, its leader and the fields a new record starts with, each with its indicators, its
''' subfields ($a ..., stored with the MARC subfield delimiter) and whether it is required. A new
''' template starts from the built-in worksheet of its type (lib_initemplate) and a leader for its
''' material type. The name must be given and may not repeat among the owner's templates; each
''' tag has three characters. EditCompleted is raised after a save.
''' </summary>
Public Class FrmTemplateEditor
    Inherits BelsaVik._inheritForm

    Public Event EditCompleted()

    Private Const FormID As Integer = 67
    Private ReadOnly templateType As TemplateType
    Private templateID As String = ""
    Private ReadOnly subtype As Integer

    Private ReadOnly tlpHead As New TableLayoutPanel With {.Dock = DockStyle.Top, .ColumnCount = 2, .RowCount = 2, .AutoSize = True, .Padding = New Padding(4)}
    Friend ReadOnly txtName As New TextBox With {.Name = "txtName", .Width = 360}
    Friend ReadOnly txtLeader As New TextBox With {.Name = "txtLeader", .Width = 220, .MaxLength = 24, .Font = New Font(FontFamily.GenericMonospace, 9)}
    Private ReadOnly tsLine As New ToolStrip With {.GripStyle = ToolStripGripStyle.Hidden}
    Friend ReadOnly dgvLine As New DataGridView With {.Dock = DockStyle.Fill, .AllowUserToAddRows = False, .RowHeadersVisible = False, .Name = "dgvLine",
        .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill, .BackgroundColor = Color.White, .SelectionMode = DataGridViewSelectionMode.CellSelect}
    Private ReadOnly pnlButton As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .FlowDirection = FlowDirection.RightToLeft, .Height = 36}
    Friend ReadOnly btnSave As New Button With {.Name = "btnSave", .AutoSize = True}
    Private ReadOnly btnClose As New Button With {.Name = "btnClose", .AutoSize = True}

    ''' <summary>A new template of a type, for a material (bibliographic) or RDA format.</summary>
    Public Sub New(ByVal type As TemplateType, ByVal selMatType As MatType, ByVal selRdaType As RDAType)
        Me.New(type)
        subtype = CInt(type) * 100 + If(type = TemplateType.Bibliographic, CInt(selMatType), If(type = TemplateType.RDA, CInt(selRdaType), 1))
        If type = TemplateType.Bibliographic AndAlso selMatType = MatType.Unknown Then subtype = 101
        txtLeader.Text = NewLeader(type, selMatType)
        LoadLines("select tagid, indicator1, indicator2, subfield, ""require"" as req from lib_initemplate where type = :type and subtype = :subtype order by tagid",
                  New SQLParam(":type", CInt(type).ToString), New SQLParam(":subtype", subtype.ToString))
    End Sub

    ''' <summary>An existing template, by its id.</summary>
    Public Sub New(ByVal type As TemplateType, ByVal templateID As String, ByVal mode As OpenBibMode)
        Me.New(type)
        Me.templateID = templateID
        Dim dt = New DbExecute().GetRows("select templatename, leader from lib_template where templateid = :templateid", New SQLParam(":templateid", templateID))
        If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
            txtName.Text = dt.Rows(0)("templatename").ToString
            txtLeader.Text = dt.Rows(0)("leader").ToString
        End If
        LoadLines("select tagid, indicator1, indicator2, subfield, ""require"" as req from lib_templatedata where templateid = :templateid order by linenumber",
                  New SQLParam(":templateid", templateID))
    End Sub

    Private Sub New(ByVal type As TemplateType)
        templateType = type
        Size = New Size(760, 560)
        btnSave.Text = getMessage("บันทึก")
        btnClose.Text = getMessage("ปิด")
        tlpHead.Controls.Add(New Label With {.Text = getMessage("ชื่อ template"), .AutoSize = True, .Anchor = AnchorStyles.Left}, 0, 0)
        tlpHead.Controls.Add(txtName, 1, 0)
        tlpHead.Controls.Add(New Label With {.Text = "Leader", .AutoSize = True, .Anchor = AnchorStyles.Left}, 0, 1)
        tlpHead.Controls.Add(txtLeader, 1, 1)
        tsLine.Items.Add(New ToolStripButton(getMessage("เพิ่มเขตข้อมูล"), My.Resources.Add24, Sub() AddLine()))
        tsLine.Items.Add(New ToolStripButton(getMessage("ลบเขตข้อมูล"), My.Resources.Delete24, Sub() DeleteLine()))
        tsLine.Items.Add(New ToolStripButton(getMessage("เลื่อนขึ้น"), My.Resources.Up32, Sub() MoveLine(-1)))
        tsLine.Items.Add(New ToolStripButton(getMessage("เลื่อนลง"), My.Resources.Down32, Sub() MoveLine(1)))
        dgvLine.Columns.Add(New DataGridViewTextBoxColumn With {.Name = "ColTag", .HeaderText = getMessage("เขตข้อมูล"), .MaxInputLength = 3, .FillWeight = 12})
        dgvLine.Columns.Add(New DataGridViewTextBoxColumn With {.Name = "ColInd1", .HeaderText = "Ind1", .MaxInputLength = 1, .FillWeight = 8})
        dgvLine.Columns.Add(New DataGridViewTextBoxColumn With {.Name = "ColInd2", .HeaderText = "Ind2", .MaxInputLength = 1, .FillWeight = 8})
        dgvLine.Columns.Add(New DataGridViewTextBoxColumn With {.Name = "ColSubfield", .HeaderText = getMessage("เขตข้อมูลย่อย"), .FillWeight = 60})
        dgvLine.Columns.Add(New DataGridViewCheckBoxColumn With {.Name = "ColRequire", .HeaderText = getMessage("บังคับ"), .FillWeight = 10})
        pnlButton.Controls.AddRange({btnClose, btnSave})
        pnlBackground.Controls.Add(dgvLine)
        pnlBackground.Controls.Add(tsLine)
        pnlBackground.Controls.Add(tlpHead)
        pnlBackground.Controls.Add(pnlButton)
        AddHandler btnSave.Click, Sub() Save()
        AddHandler btnClose.Click, Sub() Close()
    End Sub

    ''' <summary>The leader of a new template: a blank record of the type, bibliographic ones by material (leader/06-07).</summary>
    Public Shared Function NewLeader(ByVal type As TemplateType, ByVal mat As MatType) As String
        Select Case type
            Case TemplateType.Holding
                Return "#####nx###22#####1n#4500"
            Case TemplateType.Authority
                Return "#####nz###22#####n##4500"
        End Select
        Dim typeLevel As String
        Select Case mat
            Case MatType.Serial
                typeLevel = "as"
            Case MatType.Music
                typeLevel = "jm"
            Case MatType.Map
                typeLevel = "em"
            Case MatType.Visual
                typeLevel = "gm"
            Case MatType.ComputerFile
                typeLevel = "mm"
            Case MatType.Mixed
                typeLevel = "pc"
            Case Else
                typeLevel = "am"
        End Select
        Return "#####n" & typeLevel & "##22#####ua#4500"
    End Function

    ''' <summary>The sign the library shows for the MARC subfield delimiter (LibConfig.SubfieldCode, $ when unset).</summary>
    Private Shared ReadOnly Property Sign As String
        Get
            Dim code As String = BelsaVik.Library.LibConfig.SubfieldCode
            Return If(String.IsNullOrEmpty(code), "$", code)
        End Get
    End Property

    ''' <summary>A stored subfield text as the grid shows it: each delimiter as the library's sign.</summary>
    Public Shared Function ToScreen(ByVal stored As String) As String
        Return stored.Replace(ChrW(Constants.US), Sign)
    End Function

    ''' <summary>The grid's subfield text as it is stored: each sign as the MARC subfield delimiter.</summary>
    Public Shared Function ToStored(ByVal screen As String) As String
        Return screen.Replace(Sign, ChrW(Constants.US))
    End Function

    Private Sub LoadLines(ByVal sql As String, ParamArray ByVal params() As SQLParam)
        Dim dt = New DbExecute().GetRows(sql, params)
        dgvLine.Rows.Clear()
        If dt Is Nothing Then Return
        For Each r As DataRow In dt.Rows
            dgvLine.Rows.Add(r("tagid").ToString, r("indicator1").ToString, r("indicator2").ToString, ToScreen(r("subfield").ToString), r("req").ToString = "1")
        Next
    End Sub

    Private Sub AddLine()
        Dim i = If(dgvLine.CurrentRow Is Nothing, dgvLine.Rows.Count, dgvLine.CurrentRow.Index + 1)
        dgvLine.Rows.Insert(i, "", "", "", Sign & "a", False)
        dgvLine.CurrentCell = dgvLine.Rows(i).Cells(0)
        dgvLine.BeginEdit(True)
    End Sub

    Private Sub DeleteLine()
        If dgvLine.CurrentRow IsNot Nothing Then dgvLine.Rows.Remove(dgvLine.CurrentRow)
    End Sub

    Private Sub MoveLine(ByVal offset As Integer)
        If dgvLine.CurrentRow Is Nothing Then Return
        Dim i = dgvLine.CurrentRow.Index, j = i + offset
        If j < 0 OrElse j >= dgvLine.Rows.Count Then Return
        Dim row = dgvLine.Rows(i)
        dgvLine.Rows.RemoveAt(i)
        dgvLine.Rows.Insert(j, row)
        dgvLine.CurrentCell = dgvLine.Rows(j).Cells(0)
    End Sub

    ''' <summary>The first line whose tag is not three characters, or -1.</summary>
    Public Shared Function BadTagLine(ByVal tags As IList(Of String)) As Integer
        For i As Integer = 0 To tags.Count - 1
            If tags(i) Is Nothing OrElse tags(i).Trim.Length <> 3 Then Return i
        Next
        Return -1
    End Function

    Private Sub Save()
        dgvLine.EndEdit()
        Dim name As String = txtName.Text.Trim
        If name = "" Then
            MessageBox.Show(getMessage("กรุณากรอกชื่อ template"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txtName.Focus()
            Return
        End If
        Dim bad = BadTagLine((From r As DataGridViewRow In dgvLine.Rows Select CStr(r.Cells(0).Value)).ToList)
        If bad >= 0 Then
            MessageBox.Show(getMessage("เขตข้อมูลบรรทัดที่ {0} ต้องมี 3 ตัวอักษร", bad + 1), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            dgvLine.CurrentCell = dgvLine.Rows(bad).Cells(0)
            Return
        End If
        Dim db As New DbExecute
        Dim same = db.GetResult("select count(*) from lib_template where upper(templatename) = :name and ownerid = :ownerid and templateid <> :templateid",
                                New SQLParam(":name", name.ToUpper, OracleDbType.Varchar2, 255), New SQLParam(":ownerid", Member.Users.UserID), New SQLParam(":templateid", If(templateID = "", "0", templateID)))
        If Val(same) > 0 Then
            MessageBox.Show(getMessage("ชื่อ template ""{0}"" มีอยู่แล้วไม่สามารถซ้ำได้", name), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If
        Dim stamp() As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd HH24MISS").Split(" "c)
        If Not db.OpenConn Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 1, "1") & vbCrLf & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If
        Dim cmd As OracleCommand = db.Conn.CreateCommand
        Dim tran As OracleTransaction = db.Conn.BeginTransaction
        cmd.Transaction = tran
        cmd.BindByName = True
        Try
            If templateID = "" Then
                cmd.CommandText = "select nvl(max(templateid), 0) + 1 from lib_template"
                templateID = cmd.ExecuteScalar.ToString
                cmd.CommandText = "insert into lib_template(templateid, templatename, leader, shared, templatetype, ownerid, locationid, dateact, timeact)" &
                                  " values(:templateid, :templatename, :leader, 'N', :templatetype, :ownerid, :locationid, :dateact, :timeact)"
                cmd.Parameters.Add(":templatetype", CInt(templateType).ToString)
                cmd.Parameters.Add(":ownerid", Member.Users.UserID)
                cmd.Parameters.Add(":locationid", BelsaVik.Library.LibConfig.LocationID)
            Else
                cmd.CommandText = "update lib_template set templatename = :templatename, leader = :leader, dateact = :dateact, timeact = :timeact where templateid = :templateid"
            End If
            cmd.Parameters.Add(":templateid", templateID)
            cmd.Parameters.Add(":templatename", name)
            cmd.Parameters.Add(":leader", txtLeader.Text)
            cmd.Parameters.Add(":dateact", stamp(0))
            cmd.Parameters.Add(":timeact", If(stamp.Length > 1, stamp(1), ""))
            cmd.ExecuteNonQuery()
            cmd.Parameters.Clear()
            cmd.CommandText = "delete from lib_templatedata where templateid = :templateid"
            cmd.Parameters.Add(":templateid", templateID)
            cmd.ExecuteNonQuery()
            For i As Integer = 0 To dgvLine.Rows.Count - 1
                Dim r = dgvLine.Rows(i)
                cmd.Parameters.Clear()
                cmd.CommandText = "insert into lib_templatedata(templateid, linenumber, tagid, indicator1, indicator2, subfield, ""require"")" &
                                  " values(:templateid, :linenumber, :tagid, :indicator1, :indicator2, :subfield, :req)"
                cmd.Parameters.Add(":templateid", templateID)
                cmd.Parameters.Add(":linenumber", (i + 1).ToString)
                cmd.Parameters.Add(":tagid", CStr(r.Cells(0).Value).Trim)
                cmd.Parameters.Add(":indicator1", If(CStr(r.Cells(1).Value), ""))
                cmd.Parameters.Add(":indicator2", If(CStr(r.Cells(2).Value), ""))
                cmd.Parameters.Add(":subfield", ToStored(If(CStr(r.Cells(3).Value), "")))
                cmd.Parameters.Add(":req", If(CBool(r.Cells(4).Value), "1", "0"))
                cmd.ExecuteNonQuery()
            Next
            tran.Commit()
        Catch ex As Exception
            tran.Rollback()
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 1, "2") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        Finally
            db.CloseConn()
        End Try
        MessageBox.Show(getMessage("บันทึกเรียบร้อยแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
        RaiseEvent EditCompleted()
        Close()
    End Sub
End Class
