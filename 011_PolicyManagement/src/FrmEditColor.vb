' Dialog that adds or edits one node of a three-level call-number hierarchy kept in the Oracle
' tables lib_callnofirst, lib_callnosecond and lib_callnothird, each node holding a code, Thai and
' English names and an HTML color. The constructor records the level and the new-or-edit mode and,
' when editing, looks up the parent id. getCallNoColor then loads the node and its ancestors'
' codes and colors into the controls, and setInterface hides unused rows and derives code prefixes
' from those ancestor codes, so that order must stay. On Save, saveData picks the routine for the
' level, which validates the code format, checks for a duplicate code and then inserts with a
' max-plus-one id or updates. After the dialog returns OK the caller reads getID, getCode, getName
' and getColor.
Imports BelsaVik
Imports OracleClient = Oracle.ManagedDataAccess.Client

Public NotInheritable Class FrmEditColor
    Private Const formID As Integer = 89
    ''' <summary>
    ''' Id of the node being edited; for a new node it stays empty until a successful insert assigns
    ''' the max-plus-one id.
    ''' </summary>
    Private _id As String
    ''' <summary>
    ''' Parent id: for a new node it is the id passed in, and when editing it comes from
    ''' getParentID; for Classes it holds the callnotypeid written into lib_callnofirst.
    ''' </summary>
    Private _pid As String
    Private _type As CallNoType
    Private _part As CallNoPart
    ''' <summary>
    ''' Selects insert versus update in each save routine and the new-or-existing query in
    ''' getCallNoColor.
    ''' </summary>
    Private _isnew As Boolean = True
    Public Sub New(ByVal type As CallNoType, ByVal part As CallNoPart, ByVal id As String, ByVal isnew As Boolean)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        _part = part
        _type = type
        _isnew = isnew
        ' _part must already be set at this point because getParentID picks its table by _part.
        If isnew Then
            _pid = id
        Else
            _id = id
            _pid = getParentID(id)
        End If
        ' getCallNoColor must run before setInterface, because setInterface takes Substring of
        ' txtClasses and txtDivision, which only the loaded parent codes fill; Substring throws on
        ' text that is still empty.
        getCallNoColor()
        setInterface()
    End Sub
    ''' <summary>
    ''' For a new node this is meaningful only after a successful save, when it holds the generated
    ''' id.
    ''' </summary>
    ReadOnly Property getID As String
        Get
            Return _id
        End Get
    End Property
    ReadOnly Property getCode As String
        Get
            Select Case _part
                Case CallNoPart.Classes
                    Return txtClasses.Text.Trim
                Case CallNoPart.Division
                    Return txtDivision.Text.Trim
                Case CallNoPart.Section
                    ' The two section parts are joined with a dash only when the second is filled:
                    ' "12" and "5" give "12-5", while "12" and "" give "12".
                    Return txtSection1.Text.Trim + If(txtSection2.Text.Trim = "", "", "-" + txtSection2.Text.Trim)
            End Select
            Return ""
        End Get
    End Property
    ReadOnly Property getName As String
        Get
            Return txtNameEn.Text
        End Get
    End Property
    ReadOnly Property getColor As String
        Get
            ' ToHtml gives "#RRGGBB" for a custom color and a name such as "White" for a named
            ' one, the same form the save routines write to the color columns.
            Return System.Drawing.ColorTranslator.ToHtml(lblColor.BackColor)
        End Get
    End Property

    ''' <summary>
    ''' The column aliases are shared across levels (mycode, mynameen, mynameth, mycolor for the
    ''' node; pcode/pcolor for a Division's class; p1/p2 for a Section's class and division), so one
    ''' fill block below reads every case.
    ''' </summary>
    Private Sub getCallNoColor()
        Dim sql = ""
        Select Case _part
            Case CallNoPart.Classes
                ' A new Classes node has no parent row to read, so sql stays empty and nothing is
                ' queried.
                If _isnew Then
                Else
                    sql = "select cnfirstcode mycode, cnfirstnameen mynameen, cnfirstnameth mynameth, cnfirstcolor mycolor from lib_callnofirst where cnfirstid=:ID"
                End If
            Case CallNoPart.Division
                If _isnew Then
                    ' Empty literals stand in for the node's own fields so a new node returns the
                    ' same column names as an edit, with only the parent code and color filled.
                    sql = "select '' mycode, '' mynameen, '' mynameth, '' mycolor, cnfirstcode pcode, cnfirstcolor pcolor "
                    sql += "from lib_callnofirst where cnfirstid=:PID"
                Else
                    sql = "select cnseccode mycode, cnsecnameen mynameen, cnsecnameth mynameth, cnseccolor mycolor, cnfirstcode pcode, cnfirstcolor pcolor "
                    sql += "from lib_callnosecond a, lib_callnofirst b where a.cnfirstid=b.cnfirstid and cnsecid=:ID"
                End If
            Case CallNoPart.Section
                If _isnew Then
                    sql = "select '' mycode, '' mynameen, '' mynameth, '' mycolor "
                    sql += ", cnfirstcode p1code, cnfirstcolor p1color, cnseccode p2code, cnseccolor p2color "
                    sql += "from lib_callnosecond b, lib_callnofirst c "
                    sql += "where b.cnfirstid=c.cnfirstid and cnsecid=:ID"
                Else
                    sql = "select cnthirdcode mycode, cnthirdnameen mynameen, cnthirdnameth mynameth, cnthirdcolor mycolor "
                    sql += ", cnfirstcode p1code, cnfirstcolor p1color, cnseccode p2code, cnseccolor p2color "
                    sql += "from lib_callnothird a, lib_callnosecond b, lib_callnofirst c "
                    sql += "where a.cnsecid=b.cnsecid and b.cnfirstid=c.cnfirstid and cnthirdid=:ID"
                End If
        End Select
        ' Reached only for a new Classes node; the dialog color starts from the label's current
        ' color.
        If sql = "" Then
            dlgColor.Color = lblColor.BackColor
            Exit Sub
        End If
        Dim db As New Database.DbExecute
        Dim tb = db.GetRows(sql, _
                            {New Database.SQLParam(":ID", If(_isnew, _pid, _id), OracleClient.OracleDbType.Varchar2, 100)})
        If tb Is Nothing Then
            Dim Error_Desc = db.GetError
            If Error_Desc <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 1, "1") + vbNewLine + Error_Desc, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        End If
        ' Only the first row is read, since each query keys on a single id.
        If tb.Rows.Count > 0 Then
            Dim haveData = tb.Rows.Count > 0
            Select Case _part
                Case CallNoPart.Classes
                    txtClasses.Text = tb.Rows(0)("mycode").ToString
                Case CallNoPart.Division
                    txtClasses.Text = tb.Rows(0)("pcode").ToString
                    txtDivision.Text = tb.Rows(0)("mycode").ToString
                    ' Ancestor color swatches show the parent class color next to the read-only
                    ' parent code.
                    lblCColor.BackColor = ColorTranslator.FromHtml(tb.Rows(0)("pcolor").ToString)
                Case CallNoPart.Section
                    txtClasses.Text = tb.Rows(0)("p1code").ToString
                    txtDivision.Text = tb.Rows(0)("p2code").ToString
                    ' Section codes are stored as "a-b" and split back here: "12-5" fills "12" and
                    ' "5", and a code with no dash fills only the first box.
                    Dim sect = tb.Rows(0)("mycode").ToString.Split("-")
                    txtSection1.Text = sect(0)
                    If sect.Length > 1 Then txtSection2.Text = sect(1)
                    lblCColor.BackColor = ColorTranslator.FromHtml(tb.Rows(0)("p1color").ToString)
                    lblDColor.BackColor = ColorTranslator.FromHtml(tb.Rows(0)("p2color").ToString)
            End Select

            txtNameTh.Text = tb.Rows(0)("mynameth").ToString
            txtNameEn.Text = tb.Rows(0)("mynameen").ToString
            ' An empty stored color is shown as white instead of being passed to FromHtml.
            If tb.Rows(0)("mycolor").ToString = "" Then
                lblColor.BackColor = Color.White
            Else
                lblColor.BackColor = ColorTranslator.FromHtml(tb.Rows(0)("mycolor").ToString)
            End If
            ' The save routines read dlgColor.Color, not the label, so syncing here makes an
            ' unchanged color save back as loaded.
            dlgColor.Color = lblColor.BackColor
        End If
    End Sub
    Private Sub setInterface()
        txtType.Text = _type.ToString
        Select Case _part
            Case CallNoPart.Classes
                Dim spaceHeight As Single = 0
                ' Each hidden row accounts for its textbox height plus 6 pixels, and the form
                ' shrinks by that total so no blank space remains; Classes hides both the Division
                ' and Section rows.
                spaceHeight += txtDivision.Height + 3 + 3
                spaceHeight += txtSection1.Height + 3 + 3
                ' An Absolute height of 0 collapses table rows 2 and 3.
                TableLayoutPanel1.RowStyles(2).SizeType = SizeType.Absolute
                TableLayoutPanel1.RowStyles(2).Height = 0
                TableLayoutPanel1.RowStyles(3).SizeType = SizeType.Absolute
                TableLayoutPanel1.RowStyles(3).Height = 0
                lblCColor.Visible = False
                Me.Height -= spaceHeight
                ' The hint label under the code box describes the expected format for each
                ' call-number type.
                If _type = CallNoType.Number Then
                    lblCSamp.Text = "ตัวเลข 3 หลัก"
                ElseIf _type = CallNoType.Letter Then
                    lblCSamp.Text = "อักษรตัวใหญ่ 1 ตัว"
                Else
                    lblCSamp.Text = ""
                End If
            Case CallNoPart.Division
                Dim spaceHeight As Single = 0
                spaceHeight += txtSection1.Height + 3 + 3
                TableLayoutPanel1.RowStyles(3).SizeType = SizeType.Absolute
                TableLayoutPanel1.RowStyles(3).Height = 0
                lblDColor.Visible = False
                Me.Height -= spaceHeight
                ' The parent code is shown read-only; only the node's own code is editable.
                txtClasses.ReadOnly = True
                lblCSamp.Visible = False
                If _type = CallNoType.Number Then
                    ' For class "300" the prefix is "3", so the hint ends with "3" and a new
                    ' division starts as "3" for the user to complete, for example "340";
                    ' saveDivision checks the same prefix.
                    lblDSamp.Text = "ตัวเลข 3 หลักขึ้นต้นด้วย " + txtClasses.Text.Substring(0, 1)
                    If _isnew Then txtDivision.Text = txtClasses.Text.Substring(0, 1)
                ElseIf _type = CallNoType.Letter Then
                    lblDSamp.Text = "อักษรตัวใหญ่ 2-3 ตัวขึ้นต้นด้วย " + txtClasses.Text.Substring(0, 1)
                    If _isnew Then txtDivision.Text = txtClasses.Text.Substring(0, 1)
                Else
                    ' Types other than Number and Letter use the whole class code as the prefix,
                    ' matching the pattern saveDivision builds for them.
                    lblDSamp.Text = "ตัวอักษรขึ้นต้นด้วย " + txtClasses.Text
                    If _isnew Then txtDivision.Text = txtClasses.Text
                End If
            Case CallNoPart.Section
                ' Number sections have a single part, so the second box and its label are hidden.
                If _type = CallNoType.Number Then
                    Label5.Visible = False
                    txtSection2.Visible = False
                End If
                txtClasses.ReadOnly = True
                txtDivision.ReadOnly = True
                lblCSamp.Visible = False
                lblDSamp.Visible = False
                If _type = CallNoType.Number Then
                    ' For division "340" the prefix is "34" and a new section starts as "34";
                    ' saveSection then expects exactly one more digit.
                    lblSSamp.Text = "ตัวเลข 3 หลักขึ้นต้นด้วย " + txtDivision.Text.Substring(0, 2)
                    If _isnew Then txtSection1.Text = txtDivision.Text.Substring(0, 2)
                ElseIf _type = CallNoType.Letter Then
                    ' Letter and the remaining types both take numeric parts from 1 to 9999, as
                    ' saveSection's pattern enforces.
                    lblSSamp.Text = "ตัวเลข 1-9999 "
                Else
                    lblSSamp.Text = "ตัวเลข 1-9999 "
                End If
        End Select
    End Sub
    ''' <summary>
    ''' Returns False for a level not listed, which keeps the dialog open.
    ''' </summary>
    Private Function saveData() As Boolean
        Select Case _part
            Case CallNoPart.Classes
                Return saveClasses()
            Case CallNoPart.Division
                Return saveDivision()
            Case CallNoPart.Section
                Return saveSection()
        End Select
        Return False
    End Function
    ''' <summary>
    ''' Steps run as validate, duplicate check, then insert or update; each failure shows a message
    ''' and returns False before any later statement runs.
    ''' </summary>
    Private Function saveClasses() As Boolean
        If _type = CallNoType.Number Then
            ' A Number class is one digit followed by "00": "300" passes and "310" fails.
            If System.Text.RegularExpressions.Regex.IsMatch(txtClasses.Text.Trim, "^[0-9]00$") = False Then
                MessageBox.Show("หมวดใหญ่รูปแบบไม่ถูกต้อง", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            End If
        ElseIf _type = CallNoType.Letter Then
            ' A Letter class is exactly one uppercase letter; "Q" passes and "q" fails, since no
            ' IgnoreCase option is given.
            If System.Text.RegularExpressions.Regex.IsMatch(txtClasses.Text.Trim, "^[A-Z]$") = False Then
                MessageBox.Show("หมวดใหญ่รูปแบบไม่ถูกต้อง", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            End If
        Else
            ' With no end anchor only the start is checked, so "KF12" passes while "1KF" fails.
            If System.Text.RegularExpressions.Regex.IsMatch(txtClasses.Text.Trim, "^[A-Zก-ฮ\.]+", System.Text.RegularExpressions.RegexOptions.IgnoreCase) = False Then
                MessageBox.Show("หมวดใหญ่รูปแบบไม่ถูกต้อง", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            End If
        End If
        Dim sql = ""
        If _isnew Then
            'เพิ่ม
            sql = "select count(cnfirstid) from lib_callnofirst where lower(cnfirstcode)=:Code"
            Dim pa(0) As Database.SQLParam
            ' lower() on the column and ToLower on the value make the duplicate check
            ' case-insensitive; classes are compared across the whole table, not per type.
            pa(0) = New Database.SQLParam(":Code", txtClasses.Text.Trim.ToLower, OracleClient.OracleDbType.Varchar2, 100)
            Dim db As New Database.DbExecute
            Dim c = db.ExecuteScalar(sql, pa)
            Dim Err = db.GetError
            If Err <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 2, "1") + vbNewLine + Err, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            Else
                If c > 0 Then
                    MessageBox.Show("หมวดใหญ่ไม่สามารถซ้ำได้", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Return False
                End If
            End If
            ' The next id is the largest existing id plus one; nvl makes an empty table yield 1,
            ' and a maximum of 41 gives 42. It is kept in _id so getID returns it.
            sql = "select nvl(max(cnfirstid),0)+1 from lib_callnofirst"
            _id = db.GetResult(sql, {})
            Err = db.GetError
            If Err <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 2, "2") + vbNewLine + Err, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            End If
            sql = "insert into lib_callnofirst(cnfirstid, cnfirstcode, cnfirstnameth, cnfirstnameen, cnfirstcolor, callnotypeid) "
            sql += "values(:ID, :Code, :NameTh, :NameEn, :Color, :PID) "
            ' callnotypeid receives _pid, which for a new class is the type id given to the
            ' constructor.
            pa = {New Database.SQLParam(":ID", _id, OracleClient.OracleDbType.Varchar2, 100), _
               New Database.SQLParam(":Code", txtClasses.Text.Trim, OracleClient.OracleDbType.Varchar2, 100), _
               New Database.SQLParam(":NameTh", txtNameTh.Text.Trim, OracleClient.OracleDbType.Varchar2, 100), _
               New Database.SQLParam(":NameEn", txtNameEn.Text.Trim, OracleClient.OracleDbType.Varchar2, 100), _
               New Database.SQLParam(":Color", System.Drawing.ColorTranslator.ToHtml(dlgColor.Color), OracleClient.OracleDbType.Varchar2, 100), _
               New Database.SQLParam(":PID", _pid, OracleClient.OracleDbType.Varchar2, 100)}
            db.Execute(sql, pa)
            Err = db.GetError
            If Err <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 2, "3") + vbNewLine + Err, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            End If
        Else
            'แก้ไข
            sql = "select count(cnfirstid) from lib_callnofirst where lower(cnfirstcode)=:Code and cnfirstid<>:ID"
            ' The edit check excludes the record itself through cnfirstid<>:ID, so saving with an
            ' unchanged code is allowed.
            Dim pa(1) As Database.SQLParam
            pa(0) = New Database.SQLParam(":Code", txtClasses.Text.Trim.ToLower, OracleClient.OracleDbType.Varchar2, 100)
            pa(1) = New Database.SQLParam(":ID", _id, OracleClient.OracleDbType.Varchar2, 100)
            Dim db As New Database.DbExecute
            Dim c = db.ExecuteScalar(sql, pa)
            Dim Err = db.GetError
            If Err <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 2, "4") + vbNewLine + Err, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            Else
                If c > 0 Then
                    MessageBox.Show("หมวดใหญ่ไม่สามารถซ้ำได้", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Return False
                End If
            End If
            ' callnotypeid is not updated, so the class stays under its type.
            sql = "update lib_callnofirst set cnfirstcode=:Code, cnfirstnameth=:NameTh, cnfirstnameen=:NameEn, cnfirstcolor=:Color "
            sql += "where cnfirstid=:ID"
            pa = {New Database.SQLParam(":Code", txtClasses.Text.Trim, OracleClient.OracleDbType.Varchar2, 100), _
               New Database.SQLParam(":NameTh", txtNameTh.Text.Trim, OracleClient.OracleDbType.Varchar2, 100), _
               New Database.SQLParam(":NameEn", txtNameEn.Text.Trim, OracleClient.OracleDbType.Varchar2, 100), _
               New Database.SQLParam(":Color", System.Drawing.ColorTranslator.ToHtml(dlgColor.Color), OracleClient.OracleDbType.Varchar2, 100), _
               New Database.SQLParam(":ID", _id, OracleClient.OracleDbType.Varchar2, 100)}
            db.Execute(sql, pa)
            Err = db.GetError
            If Err <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 2, "5") + vbNewLine + Err, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            End If
        End If
        Return True
    End Function
    ''' <summary>
    ''' Follows saveClasses' sequence, but duplicates are checked only among divisions of the same
    ''' parent class.
    ''' </summary>
    Private Function saveDivision() As Boolean
        If _type = CallNoType.Number Then
            ' The pattern is built from the class's first character: class "300" gives
            ' "^3[0-9]0$", which accepts "340" and rejects "345" and "400".
            If System.Text.RegularExpressions.Regex.IsMatch(txtDivision.Text.Trim, "^" + txtClasses.Text.Substring(0, 1) + "[0-9]0$") = False Then
                MessageBox.Show("หมวดย่อยรูปแบบไม่ถูกต้อง", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            End If
        ElseIf _type = CallNoType.Letter Then
            ' Class "Q" gives "^Q[A-Z]{0,2}$", which accepts "Q", "QA" and "QAB".
            If System.Text.RegularExpressions.Regex.IsMatch(txtDivision.Text.Trim, "^" + txtClasses.Text.Substring(0, 1) + "[A-Z]{0,2}$") = False Then
                MessageBox.Show("หมวดย่อยรูปแบบไม่ถูกต้อง", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            End If
        Else
            ' The whole class text becomes part of the pattern: class "KF" gives "^KF[A-Z]*$"
            ' ignoring case, so "KFA" and "kf" pass.
            If System.Text.RegularExpressions.Regex.IsMatch(txtDivision.Text.Trim, "^" + txtClasses.Text + "[A-Z]*$", System.Text.RegularExpressions.RegexOptions.IgnoreCase) = False Then
                MessageBox.Show("หมวดย่อยรูปแบบไม่ถูกต้อง", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            End If
        End If
        Dim sql = ""
        If _isnew Then
            'เพิ่ม
            sql = "select count(cnsecid) from lib_callnosecond where lower(cnseccode)=:Code and cnfirstid=:PID"
            ' Scoping the count by cnfirstid lets the same division code exist under different
            ' classes.
            Dim pa(1) As Database.SQLParam
            pa(0) = New Database.SQLParam(":Code", txtDivision.Text.Trim.ToLower, OracleClient.OracleDbType.Varchar2, 100)
            pa(1) = New Database.SQLParam(":PID", _pid, OracleClient.OracleDbType.Varchar2, 100)
            Dim db As New Database.DbExecute
            Dim c = db.ExecuteScalar(sql, pa)
            Dim Err = db.GetError
            If Err <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 3, "1") + vbNewLine + Err, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            Else
                If c > 0 Then
                    MessageBox.Show("หมวดย่อยไม่สามารถซ้ำได้", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Return False
                End If
            End If
            ' Same max-plus-one id scheme as for classes, over lib_callnosecond.
            sql = "select nvl(max(cnsecid),0)+1 from lib_callnosecond"
            _id = db.GetResult(sql, {})
            Err = db.GetError
            If Err <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 3, "2") + vbNewLine + Err, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            End If
            sql = "insert into lib_callnosecond(cnsecid, cnseccode, cnsecnameth, cnsecnameen, cnseccolor, cnfirstid) "
            sql += "values(:ID, :Code, :NameTh, :NameEn, :Color, :PID) "
            pa = {New Database.SQLParam(":ID", _id, OracleClient.OracleDbType.Varchar2, 100), _
                   New Database.SQLParam(":Code", txtDivision.Text.Trim, OracleClient.OracleDbType.Varchar2, 100), _
                   New Database.SQLParam(":NameTh", txtNameTh.Text.Trim, OracleClient.OracleDbType.Varchar2, 100), _
                   New Database.SQLParam(":NameEn", txtNameEn.Text.Trim, OracleClient.OracleDbType.Varchar2, 100), _
                   New Database.SQLParam(":Color", System.Drawing.ColorTranslator.ToHtml(dlgColor.Color), OracleClient.OracleDbType.Varchar2, 100), _
                   New Database.SQLParam(":PID", _pid, OracleClient.OracleDbType.Varchar2, 100)}
            db.Execute(sql, pa)
            Err = db.GetError
            If Err <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 3, "3") + vbNewLine + Err, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            End If
        Else
            'แก้ไข
            sql = "select count(cnsecid) from lib_callnosecond where lower(cnseccode)=:Code and cnfirstid=:PID and cnsecid<>:ID"
            ' As with classes, the edit check excludes the record's own id.
            Dim pa(2) As Database.SQLParam
            pa(0) = New Database.SQLParam(":Code", txtDivision.Text.Trim.ToLower, OracleClient.OracleDbType.Varchar2, 100)
            pa(1) = New Database.SQLParam(":PID", _pid, OracleClient.OracleDbType.Varchar2, 100)
            pa(2) = New Database.SQLParam(":ID", _id, OracleClient.OracleDbType.Varchar2, 100)
            Dim db As New Database.DbExecute
            Dim c = db.ExecuteScalar(sql, pa)
            Dim Err = db.GetError
            If Err <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 3, "4") + vbNewLine + Err, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            Else
                If c > 0 Then
                    MessageBox.Show("หมวดย่อยไม่สามารถซ้ำได้", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Return False
                End If
            End If
            ' cnfirstid is not updated, so the division stays under its class.
            sql = "update lib_callnosecond set cnseccode=:Code, cnsecnameth=:NameTh, cnsecnameen=:NameEn, cnseccolor=:Color "
            sql += "where cnsecid=:ID"
            pa = {New Database.SQLParam(":Code", txtDivision.Text.Trim, OracleClient.OracleDbType.Varchar2, 100), _
                   New Database.SQLParam(":NameTh", txtNameTh.Text.Trim, OracleClient.OracleDbType.Varchar2, 100), _
                   New Database.SQLParam(":NameEn", txtNameEn.Text.Trim, OracleClient.OracleDbType.Varchar2, 100), _
                   New Database.SQLParam(":Color", System.Drawing.ColorTranslator.ToHtml(dlgColor.Color), OracleClient.OracleDbType.Varchar2, 100), _
                   New Database.SQLParam(":ID", _id, OracleClient.OracleDbType.Varchar2, 100)}
            db.Execute(sql, pa)
            Err = db.GetError
            If Err <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 3, "5") + vbNewLine + Err, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            End If
        End If
        Return True
    End Function
    ''' <summary>
    ''' Follows the same sequence, with duplicates counted only among sections of the same division,
    ''' and a code that may be stored as "first-second".
    ''' </summary>
    Private Function saveSection() As Boolean
        If _type = CallNoType.Number Then
            ' Division "340" gives "^34[0-9]$", which accepts "345".
            If System.Text.RegularExpressions.Regex.IsMatch(txtSection1.Text.Trim, "^" + txtDivision.Text.Substring(0, 2) + "[0-9]$") = False Then
                MessageBox.Show("หมู่ย่อยรูปแบบไม่ถูกต้อง", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            End If
        ElseIf _type = CallNoType.Letter Then
            ' One to four digits not starting with 0, with an optional decimal part: "1", "9999"
            ' and "76.25" pass, while "0" and "10000" fail.
            If System.Text.RegularExpressions.Regex.IsMatch(txtSection1.Text.Trim, "^[1-9][0-9]{0,3}(\.[0-9]+)?$") = False Then
                MessageBox.Show("หมู่ย่อยรูปแบบไม่ถูกต้อง", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            End If
            ' The second part is optional, and when given it follows the same rule.
            If txtSection2.Text.Trim <> "" Then
                If System.Text.RegularExpressions.Regex.IsMatch(txtSection2.Text.Trim, "^[1-9][0-9]{0,3}(\.[0-9]+)?$") = False Then
                    MessageBox.Show("หมู่ย่อยรูปแบบไม่ถูกต้อง", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Return False
                End If
            End If
        Else
            If System.Text.RegularExpressions.Regex.IsMatch(txtSection1.Text.Trim, "^[1-9][0-9]{0,3}(\.[0-9]+)?$") = False Then
                MessageBox.Show("หมู่ย่อยรูปแบบไม่ถูกต้อง", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            End If
            If txtSection2.Text.Trim <> "" Then
                If System.Text.RegularExpressions.Regex.IsMatch(txtSection2.Text.Trim, "^[1-9][0-9]{0,3}(\.[0-9]+)?$") = False Then
                    MessageBox.Show("หมู่ย่อยรูปแบบไม่ถูกต้อง", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Return False
                End If
            End If

        End If
        Dim db As New Database.DbExecute
        Dim sql = ""
        If _isnew Then
            'เพิ่ม
            sql = "select count(cnthirdid) from lib_callnothird where lower(cnthirdcode)=:Code and cnsecid=:PID"
            ' The duplicate count is scoped to the parent division through cnsecid.
            Dim pa(1) As Database.SQLParam
            pa(0) = New Database.SQLParam(":Code", txtSection1.Text.Trim.ToLower, OracleClient.OracleDbType.Varchar2, 100)
            pa(1) = New Database.SQLParam(":PID", _pid, OracleClient.OracleDbType.Varchar2, 100)

            ' For the Letter and LetterNumber types with a second part, the combined code "a-b" is
            ' what gets checked for duplicates.
            If _type = CallNoType.Letter OrElse _type = CallNoType.LetterNumber Then
                If txtSection2.Text.Trim <> "" Then
                    pa(0) = New Database.SQLParam(":Code", txtSection1.Text.Trim.ToLower + "-" + txtSection2.Text.Trim.ToLower, OracleClient.OracleDbType.Varchar2, 100)
                End If
            End If
            Dim c = db.ExecuteScalar(sql, pa)
            Dim Err = db.GetError
            If Err <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 4, "1") + vbNewLine + Err, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            Else
                If c > 0 Then
                    MessageBox.Show("หมู่ย่อยไม่สามารถซ้ำได้", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Return False
                End If
            End If
            ' Same max-plus-one id scheme over lib_callnothird.
            sql = "select nvl(max(cnthirdid),0)+1 from lib_callnothird"
            _id = db.GetResult(sql, {})
            Err = db.GetError
            If Err <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 4, "2") + vbNewLine + Err, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            End If
            sql = "insert into lib_callnothird(cnthirdid, cnthirdcode, cnthirdnameth, cnthirdnameen, cnthirdcolor, cnsecid) "
            sql += "values(:ID, :Code, :NameTh, :NameEn, :Color, :PID) "
            ' The code starts as the first part only; the block below may replace it with the
            ' combined code.
            pa = {New Database.SQLParam(":ID", _id, OracleClient.OracleDbType.Varchar2, 100), _
               New Database.SQLParam(":Code", txtSection1.Text.Trim, OracleClient.OracleDbType.Varchar2, 100), _
               New Database.SQLParam(":NameTh", txtNameTh.Text.Trim, OracleClient.OracleDbType.Varchar2, 100), _
               New Database.SQLParam(":NameEn", txtNameEn.Text.Trim, OracleClient.OracleDbType.Varchar2, 100), _
               New Database.SQLParam(":Color", System.Drawing.ColorTranslator.ToHtml(dlgColor.Color), OracleClient.OracleDbType.Varchar2, 100), _
               New Database.SQLParam(":PID", _pid, OracleClient.OracleDbType.Varchar2, 100)}
            ' In this insert array :Code sits at index 1, after :ID, and the stored "12-5" form is
            ' what getCallNoColor splits back.
            If _type = CallNoType.Letter OrElse _type = CallNoType.LetterNumber Then
                If txtSection2.Text.Trim <> "" Then
                    pa(1) = New Database.SQLParam(":Code", txtSection1.Text.Trim + "-" + txtSection2.Text.Trim, OracleClient.OracleDbType.Varchar2, 100)
                End If
            End If
            db.Execute(sql, pa)
            Err = db.GetError
            If Err <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 4, "3") + vbNewLine + Err, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            End If
        Else
            'แก้ไข
            sql = "select count(cnthirdid) from lib_callnothird where lower(cnthirdcode)=:Code and cnsecid=:PID and cnthirdid<>:ID"
            ' The edit check excludes the record's own id.
            Dim pa(2) As Database.SQLParam
            pa(0) = New Database.SQLParam(":Code", txtSection1.Text.Trim.ToLower, OracleClient.OracleDbType.Varchar2, 100)
            pa(1) = New Database.SQLParam(":PID", _pid, OracleClient.OracleDbType.Varchar2, 100)
            pa(2) = New Database.SQLParam(":ID", _id, OracleClient.OracleDbType.Varchar2, 100)


            ' When a second part is present the combined code replaces the first part alone, for
            ' example "12" and "5" give "12-5".
            If _type = CallNoType.Letter OrElse _type = CallNoType.LetterNumber Then
                If txtSection2.Text.Trim <> "" Then
                    pa(0) = New Database.SQLParam(":Code", txtSection1.Text.Trim + "-" + txtSection2.Text.Trim, OracleClient.OracleDbType.Varchar2, 100)
                End If
            End If

            Dim c = db.ExecuteScalar(sql, pa)
            Dim Err = db.GetError
            If Err <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 4, "4") + vbNewLine + Err, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            Else
                If c > 0 Then
                    MessageBox.Show("หมู่ย่อยไม่สามารถซ้ำได้", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Return False
                End If
            End If
            sql = "update lib_callnothird set cnthirdcode=:Code, cnthirdnameth=:NameTh, cnthirdnameen=:NameEn, cnthirdcolor=:Color "
            sql += "where cnthirdid=:ID"
            pa = {New Database.SQLParam(":Code", txtSection1.Text.Trim, OracleClient.OracleDbType.Varchar2, 100), _
               New Database.SQLParam(":NameTh", txtNameTh.Text.Trim, OracleClient.OracleDbType.Varchar2, 100), _
               New Database.SQLParam(":NameEn", txtNameEn.Text.Trim, OracleClient.OracleDbType.Varchar2, 100), _
               New Database.SQLParam(":Color", System.Drawing.ColorTranslator.ToHtml(dlgColor.Color), OracleClient.OracleDbType.Varchar2, 100), _
               New Database.SQLParam(":ID", _id, OracleClient.OracleDbType.Varchar2, 100)}

            ' Here :Code is at index 0, so that element takes the combined code.
            If _type = CallNoType.Letter OrElse _type = CallNoType.LetterNumber Then
                If txtSection2.Text.Trim <> "" Then
                    pa(0) = New Database.SQLParam(":Code", txtSection1.Text.Trim + "-" + txtSection2.Text.Trim, OracleClient.OracleDbType.Varchar2, 100)
                End If
            End If

            db.Execute(sql, pa)
            Err = db.GetError
            If Err <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 4, "5") + vbNewLine + Err, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            End If
        End If
        Return True
    End Function
    Private Function getParentID(ByVal id As String) As String
        Dim sql = ""
        Select Case _part
            Case CallNoPart.Classes
                sql = "select callnotypeid from lib_callnofirst where cnfirstid=:ID"
            Case CallNoPart.Division
                sql = "select cnfirstid from lib_callnosecond where cnsecid=:ID"
            Case CallNoPart.Section
                sql = "select cnsecid from lib_callnothird where cnthirdid=:ID"
        End Select
        Dim db As New Database.DbExecute
        Dim rethid = db.GetResult(sql, {New Database.SQLParam(":ID", id, OracleClient.OracleDbType.Varchar2, 100)})
        Dim Err = db.GetError
        If Err <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 5, "1") + vbNewLine + Err, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return ""
        End If
        Return rethid
    End Function

    Private Sub lblColor_Click(sender As Object, e As System.EventArgs) Handles lblColor.Click
        ' The picker opens at the label's current color, and only OK copies the choice back to the
        ' label.
        dlgColor.Color = lblColor.BackColor
        If dlgColor.ShowDialog = Windows.Forms.DialogResult.OK Then
            lblColor.BackColor = dlgColor.Color
        End If
    End Sub

    Private Sub btnSave_Click(sender As System.Object, e As System.EventArgs) Handles btnSave.Click
        ' OK is set only on success; on failure a message has already been shown and the form
        ' stays open for correction.
        If saveData() Then Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click
        ' Closes without writing anything.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

End Class
