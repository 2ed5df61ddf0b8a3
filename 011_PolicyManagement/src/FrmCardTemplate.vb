' Lets the user edit the layout of the บัตรสมาชิก card panel and store it as a named, typed
' template row in lib_ptcardtemplate. A constructor fills the card-type list, optionally applies a
' stored layout through LayoutSerializer, and then wires mouse handlers and the object list to the
' card's controls. Choosing an object, either from cmbObject or by clicking it, points fpgCard at
' that control, limits the properties it shows and outlines the control. Dragging moves only the
' control fpgCard currently shows, and saving serializes the panel and writes it together with a
' lib_ptcardhistory row in one transaction. Errors show codes of the form "01.46.method.step".
Imports BelsaVik
Imports BelsaVik.Database
Imports BelsaVik.Dates
Imports Oracle.ManagedDataAccess.Client
Imports System.Reflection
Imports System.ComponentModel

Public Class FrmCardTemplate
    ''' <summary>
    ''' Second part of every error code shown by this form, so a reported code names both the form
    ''' and the failing step.
    ''' </summary>
    Private Const formID As Integer = 46
    Private strSQL As String = ""
    ''' <summary>
    ''' Id of the template row being edited. An insert fills it from the value returned by the
    ''' database, and later updates in Edit mode target that id.
    ''' </summary>
    Private cardid As String = ""

    ''' <summary>
    ''' Chooses between the insert path (New_Record, Copy_Record) and the update path (Edit_Record)
    ''' in saveTemplate.
    ''' </summary>
    Private mode As OpenMode = OpenMode.New_Record

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.

        mode = OpenMode.New_Record
        ' The blank form keeps the layout built into the designer, so no template is read here.
        loadCardType()
        getControl()
    End Sub

    Public Sub New(ByVal _cardid As String, ByVal _mode As OpenMode)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        cardid = _cardid
        mode = _mode

        ' Card types must be bound before loadTemplate, because loadTemplate selects the stored
        ' type by setting cmbType.SelectedValue.
        loadCardType()

        loadTemplate(cardid)

        ' Runs after the layout is applied, so the object list and the mouse handlers match the
        ' card's controls as they stand at that point.
        getControl()
    End Sub

    ''' <summary>
    ''' Reads one template row and applies its layout to the card. Any failure shows a message and
    ''' leaves the form as it was. Step codes: 1 is a query error, 2 is no row, 3 is a layout that
    ''' cannot be applied.
    ''' </summary>
    Private Sub loadTemplate(ByVal cardid As String)
        Dim db As New BelsaVik.Database.DbExecute
        Dim dt As DataTable

        Try
            ' An empty id loads the row whose cardname is 'cardefault'. This is also how
            ' btnDefault restores the default layout.
            If cardid = "" Then
                strSQL = "select template, cardname, cardtypeid from lib_ptcardtemplate where cardname = 'cardefault' "

                dt = db.GetRows(strSQL)
            Else
                strSQL = "select template, cardname, cardtypeid " & _
                               "from lib_ptcardtemplate " & _
                               "where cardid = :cardid"

                dt = db.GetRows(strSQL, New SQLParam() {New SQLParam(":cardid", cardid, OracleDbType.Varchar2, 100)})
            End If

            Dim errstr As String = db.GetError

            If errstr <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 1, "1") + vbCrLf + errstr, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return
            End If

            ' Only the first row returned is used.
            If dt.Rows.Count = 0 Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 1, "2") + vbCrLf + getMessage("ไม่พบเท็มเพลต"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return
            End If

            Try
                LayoutSerializer.LoadLayout(Me.บัตรสมาชิก, dt.Rows(0)("template").ToString, LayoutSerializer.LoadMode.UserDefault)
            Catch ex As Exception
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 1, "3") + vbCrLf + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return
            End Try

            ' The name and type are filled only for a named template. Loading the default keeps
            ' whatever the user has already typed.
            If cardid <> "" Then
                txtName.Text = dt.Rows(0)("cardname").ToString()

                cmbType.SelectedValue = dt.Rows(0)("cardtypeid").ToString()

                If mode = OpenMode.Copy_Record Then
                    cardid = ""
                End If
            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 1, "1") + vbCrLf + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Inserts or updates the template according to mode, checking first that no other row has the
    ''' same name, case ignored. The name is taken from txtName rather than from the argument and is
    ''' stored lowercased and trimmed.
    ''' </summary>
    Private Sub saveTemplate(ByVal cardname As String)

        Dim db As New BelsaVik.Database.DbExecute
        Dim template As String

        ' Clears the selection outline set by cmbObject_SelectedIndexChanged so that the outline
        ' is not serialized into the template.
        For Each c As Control In Me.บัตรสมาชิก.Controls
            If TypeOf c Is Label Then
                DirectCast(c, Label).BorderStyle = BorderStyle.None
            ElseIf TypeOf c Is PictureBox Then
                DirectCast(c, PictureBox).BorderStyle = BorderStyle.None
            End If
        Next

        Try
            template = LayoutSerializer.SaveLayout(Me.บัตรสมาชิก)
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 2, "1") + vbCrLf + getMessage("ชื่อเท็มเพลต ไม่สามารถซ้ำได้"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End Try

        If Me.mode = OpenMode.New_Record OrElse Me.mode = OpenMode.Copy_Record Then
            ' Element 0 is the yyyyMMdd part and element 1 the hh24miss part; they go to the date
            ' and time columns of the history row.
            Dim currdate As String() = Dates.DateTime.GetServerDateTime("yyyyMMdd hh24miss", True).Split(" "c)
            Dim cnt As Integer

            strSQL = "select count(cardid) from lib_ptcardtemplate where lower(cardname) = :cardname"
            ' Both sides are lowercased, so names that differ only in case count as duplicates.
            cnt = db.ExecuteScalar(strSQL, New SQLParam() {New SQLParam(":cardname", txtName.Text.Trim.ToLower, OracleDbType.Varchar2, 100)})

            If cnt > 0 Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 2, "2") + vbCrLf + getMessage("ชื่อเท็มเพลต ไม่สามารถซ้ำได้"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return
            End If

            If db.OpenConn Then
                Dim cmd As OracleCommand = db.Conn.CreateCommand
                ' The template insert and its history row share this transaction, so either both
                ' are stored or neither is.
                Dim trans As OracleTransaction = db.Conn.BeginTransaction
                cmd.Transaction = trans

                Try
                    strSQL = "insert into lib_ptcardtemplate( cardid, cardname, cardtypeid, createdate, template)"
                    strSQL &= " values( lib_ptcardtemplate_seq.nextval, :cardname, :cardtypeid, :createdate, :template) returning cardid into :ocardid"

                    ' ODP.NET binds parameters by position unless BindByName is set, so the Add
                    ' calls must follow the order of the placeholders in the SQL text.
                    cmd.Parameters.Clear()

                    cmd.Parameters.Add(":cardname", txtName.Text.ToLower.Trim)
                    cmd.Parameters.Add(":cardtypeid", cmbType.SelectedValue.ToString)
                    cmd.Parameters.Add(":createdate", currdate(0))
                    cmd.Parameters.Add(New OracleParameter(":template", OracleDbType.Clob, CType(template, Object), ParameterDirection.Input))
                    ' Receives the id produced by lib_ptcardtemplate_seq.nextval through the
                    ' RETURNING clause.
                    cmd.Parameters.Add(":ocardid", OracleDbType.Int32).Direction = ParameterDirection.ReturnValue

                    cmd.CommandText = strSQL
                    cmd.ExecuteNonQuery()

                    ' Saving the new id here lets a second press of Save take the update branch
                    ' against this same row.
                    cardid = cmd.Parameters(":ocardid").Value.ToString

                    strSQL = "insert into lib_ptcardhistory( officerid, cardid, cardactionid, actdate, acttime)"
                    strSQL &= " values( :officerid, :cardid, :cardactionid, :actdate, :acttime)"

                    cmd.Parameters.Clear()

                    cmd.Parameters.Add(":officerid", Member.Users.UserID)
                    cmd.Parameters.Add(":cardid", cardid)
                    ' Action "1" records a creation in the history table; the update branch writes
                    ' "2".
                    cmd.Parameters.Add(":cardactionid", "1")
                    cmd.Parameters.Add(":actdate", currdate(0))
                    cmd.Parameters.Add(":acttime", currdate(1))

                    cmd.CommandText = strSQL
                    cmd.ExecuteNonQuery()

                    trans.Commit()

                    MessageBox.Show(getMessage("บันทึกเรียบร้อยแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)

                    ' After a successful insert the form switches to editing, so the same name is
                    ' not checked or inserted again.
                    Me.mode = OpenMode.Edit_Record

                Catch ex As Exception
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 2, "3") + vbCrLf + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    trans.Rollback()
                    Return
                Finally
                    db.CloseConn()
                End Try
            End If
        ElseIf Me.mode = OpenMode.Edit_Record Then
            Dim currdate As String() = Dates.DateTime.GetServerDateTime("yyyyMMdd hh24miss", True).Split(" "c)
            Dim cnt As Integer

            ' The row being edited is excluded, so keeping its own name does not count as a
            ' duplicate.
            strSQL = "select count(cardid) from lib_ptcardtemplate where lower(cardname) = :cardname and cardid <> :cardid"
            cnt = db.ExecuteScalar(strSQL, New SQLParam() {New SQLParam(":cardname", txtName.Text.Trim.ToLower, OracleDbType.Varchar2, 100), _
                                                           New SQLParam(":cardid", cardid, OracleDbType.Varchar2, 100)})

            If cnt > 0 Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 2, "4") + vbCrLf + getMessage("ชื่อเท็มเพลต ไม่สามารถซ้ำได้"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return
            End If

            If db.OpenConn Then
                Dim cmd As OracleCommand = db.Conn.CreateCommand
                Dim trans As OracleTransaction = db.Conn.BeginTransaction
                cmd.Transaction = trans

                Try
                    strSQL = "update lib_ptcardtemplate set"
                    strSQL &= " cardname = :cardname,"
                    strSQL &= " cardtypeid = :cardtypeid,"
                    strSQL &= " template = :Template"
                    strSQL &= " where cardid = :cardid"

                    cmd.Parameters.Clear()

                    cmd.Parameters.Add(":cardname", txtName.Text.ToLower.Trim)
                    cmd.Parameters.Add(":cardtypeid", cmbType.SelectedValue.ToString)
                    ' Bound by position like the other parameters, so this name differing from the
                    ' ":Template" placeholder does not affect binding.
                    cmd.Parameters.Add(New OracleParameter("Template", OracleDbType.Clob, CType(template, Object), ParameterDirection.Input))
                    cmd.Parameters.Add(":cardid", cardid)

                    cmd.CommandText = strSQL
                    cmd.ExecuteNonQuery()

                    ' The update parameters are cleared before the history insert reuses the same
                    ' command inside the same transaction.
                    cmd.Parameters.Clear()

                    strSQL = "insert into lib_ptcardhistory( officerid, cardid, cardactionid, actdate, acttime)"
                    strSQL &= "values( :officerid, :cardid, :cardactionid, :actdate, :acttime)"

                    cmd.Parameters.Clear()

                    cmd.Parameters.Add(":officerid", Member.Users.UserID)
                    cmd.Parameters.Add(":cardid", cardid)
                    cmd.Parameters.Add(":cardactionid", "2")
                    cmd.Parameters.Add(":actdate", currdate(0))
                    cmd.Parameters.Add(":acttime", currdate(1))

                    cmd.CommandText = strSQL
                    cmd.ExecuteNonQuery()

                    trans.Commit()

                    MessageBox.Show(getMessage("บันทึกเรียบร้อยแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)

                Catch ex As Exception
                    trans.Rollback()
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 2, "5") + vbCrLf + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Finally
                    db.CloseConn()
                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' Binds lib_pttype to cmbType, sorted by Thai name, with pttypeid as the value. On error the
    ''' combo stays unbound.
    ''' </summary>
    Private Sub loadCardType()
        Dim db As New DbExecute
        Dim dt As DataTable

        strSQL = "select pttypeid, pttypenamethai from lib_pttype order by pttypenamethai"
        dt = db.GetRows(strSQL)

        Dim errstr As String = db.GetError

        If errstr <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 3, "1") + vbCrLf + errstr, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If

        cmbType.DisplayMember = "pttypenamethai"
        cmbType.ValueMember = "pttypeid"
        cmbType.DataSource = dt
    End Sub

    ''' <summary>
    ''' Builds the list cmbObject offers, with each control's name as the text and its parent's name
    ''' as the value. The card itself gets an empty parent, which cmbObject_SelectedIndexChanged
    ''' uses to tell it apart from the controls on it.
    ''' </summary>
    Private Sub getControl()
        Dim dt As New DataTable

        dt.Columns.Add("Name")
        dt.Columns.Add("Parent")

        dt.Rows.Add(บัตรสมาชิก.Name, "")

        ' The card only needs MouseDown, to select itself; it is never dragged.
        AddHandler บัตรสมาชิก.MouseDown, AddressOf control_MouseDown

        ' Only direct children of the card are listed and made draggable. Handlers are added each
        ' time this runs, so it runs once per form.
        For Each c As Control In บัตรสมาชิก.Controls
            dt.Rows.Add(c.Name, c.Parent.Name)

            AddHandler c.MouseDown, AddressOf control_MouseDown
            AddHandler c.MouseMove, AddressOf control_MouseMove
            AddHandler c.MouseUp, AddressOf control_MouseUp
            AddHandler c.LocationChanged, AddressOf control_LocationChanged
        Next

        Dim dv As DataView = dt.DefaultView
        ' Sorting by name places an exact name before longer names that start with it, so
        ' FindString in control_MouseDown lands on the clicked control.
        dv.Sort = "Name"

        Me.cmbObject.DisplayMember = "Name"
        Me.cmbObject.ValueMember = "Parent"
        Me.cmbObject.DataSource = dv
    End Sub

    Const pixelsPerCm As Double = 37.795275593333

    ''' <summary>
    ''' Converts centimetres to pixels at the fixed ratio, e.g. 2 cm gives about 75.59 px.
    ''' </summary>
    Private Function cm2px(ByVal cm As Double) As Double
        Dim px As Double

        px = cm * pixelsPerCm

        Return px
    End Function

    ''' <summary>
    ''' Inverse of cm2px, e.g. 75.59 px gives about 2 cm.
    ''' </summary>
    Private Function px2cm(ByVal px As Double) As Double

        Dim cm As Double

        cm = px / pixelsPerCm

        Return cm
    End Function

    Private Sub cmbObject_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbObject.SelectedIndexChanged

        ' An empty parent marks the card itself, which is looked up among Panel1's controls. Any
        ' other entry is looked up among the card's controls by name.
        If cmbObject.SelectedValue.ToString = "" Then
            fpgCard.SelectedObject = Panel1.Controls(cmbObject.Text)
        Else
            fpgCard.SelectedObject = บัตรสมาชิก.Controls(cmbObject.Text)
        End If

        ' Removes the outline from every control first, so only the newly selected one keeps one.
        For Each c As Control In บัตรสมาชิก.Controls
            If TypeOf c Is Label Then
                DirectCast(c, Label).BorderStyle = BorderStyle.None
            ElseIf TypeOf c Is PictureBox Then
                DirectCast(c, PictureBox).BorderStyle = BorderStyle.None
            End If
        Next

        ' Clears the hidden list and refreshes before the new one is set, so a list left from the
        ' previous object's type does not carry over.
        fpgCard.HiddenProperties = Nothing
        fpgCard.Refresh()

        Dim props As New List(Of String)

        If TypeOf fpgCard.SelectedObject Is Label Then
            DirectCast(fpgCard.SelectedObject, Label).BorderStyle = BorderStyle.FixedSingle
            props = New List(Of String)({"Anchor", "BackColor", "Font", "ForeColor", "Location", "SizeCm", "Text", "TextAlign", "Visible"})
        ElseIf TypeOf fpgCard.SelectedObject Is PictureBox Then
            DirectCast(fpgCard.SelectedObject, PictureBox).BorderStyle = BorderStyle.FixedSingle
            props = New List(Of String)({"Anchor", "Location", "SizeCm"})
        ElseIf TypeOf fpgCard.SelectedObject Is Panel Then
            props = New List(Of String)({"BackColor", "BackgroundImage", "SizeCm"})
        End If

        Dim h As New List(Of String)

        ' Every public property outside the whitelist for this type is hidden.
        For Each p As PropertyInfo In fpgCard.SelectedObject.GetType.GetProperties
            If Not props.Contains(p.Name) Then
                h.Add(p.Name)
            End If
        Next

        fpgCard.HiddenProperties = h.ToArray()

        fpgCard.Refresh()
    End Sub

    Private Sub fpgCard_PropertyValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.PropertyValueChangedEventArgs) Handles fpgCard.PropertyValueChanged

    End Sub

    Dim dragging As Boolean
    Dim mousex, mousey As Integer

    ''' <summary>
    ''' Selecting through cmbObject triggers cmbObject_SelectedIndexChanged, which sets
    ''' fpgCard.SelectedObject. The check below then passes for the control that was clicked.
    ''' </summary>
    Private Sub control_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        cmbObject.SelectedIndex = cmbObject.FindString(DirectCast(sender, Control).Name)

        If DirectCast(sender, Control) Is บัตรสมาชิก Then
            Return
        End If

        Dim ctrl As Control = sender

        If sender Is fpgCard.SelectedObject Then
            If e.Button = MouseButtons.Left Then
                dragging = True

                ' Stores the negated grab point inside the control. control_MouseMove adds it to
                ' the cursor position so the same point stays under the cursor.
                mousex = -e.X
                mousey = -e.Y

                ' Cursor position relative to the control's top-left, in card coordinates, i.e.
                ' the grab offset.
                Dim x As Integer = บัตรสมาชิก.PointToClient(Control.MousePosition).X - ctrl.Location.X
                Dim y As Integer = บัตรสมาชิก.PointToClient(Control.MousePosition).Y - ctrl.Location.Y

                Dim width As Integer = บัตรสมาชิก.ClientSize.Width - ctrl.Width
                Dim height As Integer = บัตรสมาชิก.ClientSize.Height - ctrl.Height

                ' Confines the cursor so the control's top-left can only range from 0 to
                ' ClientSize minus the control size. Example: card 300 wide, control 50 wide,
                ' grabbed at x 5: the cursor stays in 5..255, so Location.X stays in 0..250.
                Cursor.Clip = บัตรสมาชิก.RectangleToScreen(New Rectangle(x, y, width, height))

                ctrl.Invalidate()
            End If
        End If
    End Sub

    Private Sub control_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If sender Is fpgCard.SelectedObject Then
            Dim ctrl As Control = sender

            If dragging Then
                Dim p As New Point
                ' Example: grabbed at (5,3) with the cursor at (100,50) in the card, the control
                ' moves to (95,47).
                p = บัตรสมาชิก.PointToClient(Control.MousePosition)

                p.Offset(mousex, mousey)

                ctrl.Location = p
            End If
        End If
    End Sub

    Private Sub control_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If sender Is fpgCard.SelectedObject Then
            Dim ctrl As Control = sender

            If dragging Then
                dragging = False
                ' An empty rectangle releases the cursor clip set in control_MouseDown.
                Cursor.Clip = New Rectangle()
                ctrl.Invalidate()

                fpgCard.Refresh()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Keeps the Location shown in fpgCard current while a control is dragged.
    ''' </summary>
    Private Sub control_LocationChanged(ByVal sender As Object, ByVal e As EventArgs)
        fpgCard.Refresh()
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' An empty or blank name never reaches saveTemplate.
        If txtName.Text.Trim = "" Then
            MessageBox.Show(getMessage("กรุณากรอกชื่อเท็มเพลต"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If

        saveTemplate(txtName.Text.Trim)
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        MyBase.Close()
    End Sub

    Private Sub btnDefault_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDefault.Click

        loadTemplate("")

        ' Re-applies selection, outline and property filtering to the object named in cmbObject
        ' after the default layout has been loaded.
        cmbObject_SelectedIndexChanged(cmbObject, New System.EventArgs)
    End Sub
End Class
