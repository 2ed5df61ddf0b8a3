' Lists the templates of one template type that the signed-in user owns or that other users have
' shared, and lets the user create, copy, edit, delete, share, rename and set a default template.
' Refresh builds the "new" menus for the current type and calls loadTemplate, which queries
' lib_template with its joins and refills lvwTemplate. Each action reads the first selected list
' item, whose hidden subitems carry the owner id, template id and leader, writes to the database
' and then calls loadTemplate again. Creating and editing open FrmTemplateEditor as an MDI child
' whose EditCompleted event also calls loadTemplate. currentTemplateType, set by a constructor or
' getForm, decides which rows, menus and titles appear, and selectedItem carries the selected row
' index across Refresh.
Imports BelsaVik

''' <summary>
''' Implements the template-list interface so that other code can take this form through getForm and
''' read its current type back through getTemplateType.
''' </summary>
Public Class FrmTemplateList
    Inherits _inheritForm
    Implements BelsaVik.ItfTemplateList

    Private Const formID As Integer = 66
    ''' <summary>
    ''' Shared SQL buffer for loadTemplate, deleteTemplate, shareTemplate, defaultTemplate and
    ''' renameTemplate; copyTemplate declares its own local of the same name, which hides this
    ''' field.
    ''' </summary>
    Private strSQL As String = ""
    ''' <summary>
    ''' Used when the parameterless constructor builds the form, so the list then shows
    ''' bibliographic templates.
    ''' </summary>
    Private currentTemplateType As TemplateType = TemplateType.Bibliographic
    ''' <summary>
    ''' Position in lvwTemplate.Items, or -1 for no selection; it is written by SelectedIndexChanged
    ''' and reapplied by Refresh after the list is rebuilt.
    ''' </summary>
    Private selectedItem As Integer = -1

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Fixes the template type before Refresh first runs, so the first load already uses the right
    ''' menus and rows.
    ''' </summary>
    Public Sub New(ByVal templateType As TemplateType)

        ' This call is required by the designer.
        InitializeComponent()

        Me.currentTemplateType = templateType
    End Sub

    ''' <summary>
    ''' Rebuilds the title and the "new" menus for the current type, reloads the rows, and then
    ''' reselects the row at the stored position.
    ''' </summary>
    Public Overrides Sub Refresh()
        Select Case currentTemplateType
            Case TemplateType.Bibliographic
                Me.Text = "Bibliographic Template"

                ' One menu item per MatType value except Undefine, with the enum value in Tag and
                ' the Description attribute text as the caption; Distinct keeps one entry where
                ' two enum names share the same value.
                Dim fmts = [Enum].GetValues(GetType(MatType)).Cast(Of MatType).Distinct.Where(Function(itm) itm <> MatType.Undefine) _
                    .Select(Function(itm)
                                Dim menu As New ToolStripMenuItem
                                menu.Tag = itm
                                menu.Text = CType(GetType(MatType).GetField(itm.ToString).GetCustomAttributes(GetType(System.ComponentModel.DescriptionAttribute), False).FirstOrDefault, System.ComponentModel.DescriptionAttribute).Description
                                Return menu
                            End Function)

                tssNew.DropDownItems.Clear()
                ' fmts is a deferred LINQ query, so each loop reruns the Select and builds new
                ' menu items; this lets the split button and the context menu each hold their own
                ' items, because a ToolStripItem can belong to only one owner at a time.
                For Each menu As ToolStripMenuItem In fmts.OrderBy(Function(o) o.Text.ToLower)
                    tssNew.DropDownItems.Add(menu)
                Next
                tssNew.Visible = True
                tsbNew.Visible = False
                cmsSubDetail.Items.Clear()
                ' Fills the context menu that btnSaveRecord opens with the same sorted material
                ' types, so both entry points offer the same choices in the same order.
                For Each menu As ToolStripMenuItem In fmts.OrderBy(Function(o) o.Text.ToLower)
                    cmsSubDetail.Items.Add(menu)
                Next
            Case TemplateType.RDA
                Me.Text = "RDA Template"

                ' Unlike the MatType list, every RDAType value is listed here, with no filter and
                ' no Distinct.
                Dim fmts = [Enum].GetValues(GetType(RDAType)).Cast(Of RDAType) _
                    .Select(Function(itm)
                                Dim menu As New ToolStripMenuItem
                                menu.Tag = itm
                                menu.Text = CType(GetType(RDAType).GetField(itm.ToString).GetCustomAttributes(GetType(System.ComponentModel.DescriptionAttribute), False).FirstOrDefault, System.ComponentModel.DescriptionAttribute).Description
                                Return menu
                            End Function)

                tssNew.DropDownItems.Clear()
                For Each menu As ToolStripMenuItem In fmts.OrderBy(Function(o) o.Text.ToLower)
                    tssNew.DropDownItems.Add(menu)
                Next
                ' For the two types that need a sub-type, the split button with its drop-down
                ' replaces the plain new button.
                tssNew.Visible = True
                tsbNew.Visible = False
                cmsSubDetail.Items.Clear()
                For Each menu As ToolStripMenuItem In fmts.OrderBy(Function(o) o.Text.ToLower)
                    cmsSubDetail.Items.Add(menu)
                Next
            ' Holdings, Article and Authority templates need no sub-type, so the plain button is
            ' shown and it calls newTemplate with both optional types left at Undefine.
            Case TemplateType.Holdings
                Me.Text = "Holdings Template"
                tssNew.Visible = False
                tsbNew.Visible = True
            Case TemplateType.Article
                Me.Text = "Article Template"
                tssNew.Visible = False
                tsbNew.Visible = True
            Case TemplateType.Authority
                Me.Text = "Authority Template"
                tssNew.Visible = False
                tsbNew.Visible = True
        End Select

        Select Case currentTemplateType
            Case TemplateType.Bibliographic
                Me.Text = "Bibliographic Template"
            Case TemplateType.Holdings
                Me.Text = "Holdings Template"
            Case TemplateType.Article
                Me.Text = "Article Template"
            Case TemplateType.Authority
                Me.Text = "Authority Template"
            Case TemplateType.RDA
                Me.Text = "RDA Template"
        End Select

        ' Rows come back sorted by name, so the stored index picks whichever row now sits at that
        ' position.
        loadTemplate()

        If Not selectedItem = -1 Then
            lvwTemplate.Items(Me.selectedItem).Selected = True
        End If

    End Sub

    ''' <summary>
    ''' Only records the type and returns this same instance; menus, title and rows follow the new
    ''' type on the next Refresh.
    ''' </summary>
    Public Function getForm(ByVal templateType As TemplateType) As Form Implements ItfTemplateList.getForm
        Me.currentTemplateType = templateType
        Return Me
    End Function

    Public ReadOnly Property getTemplateType As TemplateType Implements ItfTemplateList.getTemplateType
        Get
            Return currentTemplateType
        End Get
    End Property

    ''' <summary>
    ''' Replaces the list contents with the templates of the current type that the user owns or that
    ''' are shared, placing each one in a group with an image that reflects ownership, sharing and
    ''' default state.
    ''' </summary>
    Public Sub loadTemplate()
        Dim db As Database.DbExecute
        Dim dt As DataTable
        Dim Err As String
        Dim items As ListViewItem

        ' When this parameter is true, the location filter below is dropped and templates from
        ' every location appear.
        Dim globalTemplate As Boolean = Parameters.getParamBool("GlobalTemplateMARC")

        strSQL = "select a.templateid, a.templatename, a.shared, a.ownerid, a.dateact, a.timeact "
        ' decode yields 'Y' only when the left join found a lib_templatedefault row for this
        ' template, and the join condition limits that to the current user, so other users'
        ' defaults never mark a row; location is the initials and the name joined by a space.
        strSQL &= ", decode(b.templateid, null, 'N', 'Y') isdefault, c.username, d.locationinitial||' '||d.locationnamethai location, a.leader "
        strSQL &= "from lib_template a left join lib_templatedefault b on (a.templateid=b.templateid and b.officerid='" & Member.Users.UserID & "') "
        strSQL &= "left join lib_ptofficer c on a.ownerid=c.officerid left join lib_location d on a.locationid=d.locationid "
        ' The enum is converted to text with the same CType form that copyTemplate and
        ' defaultTemplate use when writing templatetype, so reads and writes match.
        strSQL &= "where a.templatetype='" & CType(currentTemplateType, String) & "' "
        strSQL &= "and (a.ownerid='" & Member.Users.UserID & "' or a.shared='Y') "
        If Not globalTemplate Then
            strSQL &= "and a.locationid='" & Library.LibConfig.LocationID & "' "
        End If
        ' Name order fixes the row positions that selectedItem refers to.
        strSQL &= "order by a.templatename"

        db = New Database.DbExecute
        dt = db.GetRows(strSQL)

        ' A Nothing table means the query failed; the old rows stay in the list, and a message
        ' appears only when the database layer reports error text.
        If dt Is Nothing Then
            Err = db.GetError
            If Not Err = "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 1, "1") & vbCrLf & Err, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        Else
            lvwTemplate.Items.Clear()

            Try
                For Each dr As DataRow In dt.Rows
                    ' Another user's shared template goes to group 1 with image 1, or 4 when it is
                    ' the user's default; the user's own shared template goes to group 0 with
                    ' image 2 or 5, and an unshared one to group 0 with image 0 or 3, so an own
                    ' shared default row gets image 5.
                    If Not dr.Item("ownerid").ToString = Member.Users.UserID Then
                        items = New ListViewItem(dr.Item("templatename").ToString, CType(IIf(dr.Item("isdefault").ToString = "Y", 4, 1), Integer))
                        items.Group = lvwTemplate.Groups.Item(1)
                    Else
                        If dr.Item("shared").ToString = "Y" Then
                            items = New ListViewItem(dr.Item("templatename").ToString, CType(IIf(dr.Item("isdefault").ToString = "Y", 5, 2), Integer))
                            items.Group = lvwTemplate.Groups.Item(0)
                        Else
                            items = New ListViewItem(dr.Item("templatename").ToString, CType(IIf(dr.Item("isdefault").ToString = "Y", 3, 0), Integer))
                            items.Group = lvwTemplate.Groups.Item(0)
                        End If
                    End If
                    ' Subitem positions are fixed: 0 name, 1 owner user name, 2 shared flag, 3
                    ' dateact, 4 timeact, 5 isdefault, 6 location, 7 ownerid, 8 templateid, 9
                    ' leader. Every other method reads them by index, so any change in this order
                    ' must be made there too.
                    items.SubItems.Add(dr.Item("username").ToString)
                    items.SubItems.Add(dr.Item("shared").ToString)
                    items.SubItems.Add(dr.Item("dateact").ToString)
                    items.SubItems.Add(dr.Item("timeact").ToString)
                    items.SubItems.Add(dr.Item("isdefault").ToString)
                    items.SubItems.Add(dr.Item("location").ToString)
                    items.SubItems.Add(dr.Item("ownerid").ToString)
                    items.SubItems.Add(dr.Item("templateid").ToString)
                    items.SubItems.Add(dr.Item("leader").ToString)
                    lvwTemplate.Items.Add(items)
                Next
            Catch ex As Exception
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 1, "2") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Opens a non-modal editor for a new template of the current type, passing the chosen material
    ''' or RDA type; only one of the two is set by each caller, and the other stays Undefine.
    ''' </summary>
    Private Sub newTemplate(Optional ByVal selMatType As MatType = MatType.Undefine, Optional ByVal selRdaType As RDAType = RDAType.Undefine)
        Dim frmTemp As FrmTemplateEditor

        frmTemp = New FrmTemplateEditor(currentTemplateType, selMatType, selRdaType)
        ' Each call wires the new editor's completion event to loadTemplate, so the list reloads
        ' when the editor finishes while this method has already returned.
        AddHandler frmTemp.EditCompleted, AddressOf loadTemplate
        frmTemp.Text = getMessage("สร้าง template ใหม่")
        frmTemp.MdiParent = PublicVar.MainForm
        frmTemp.Show()
    End Sub

    ''' <summary>
    ''' Copies the selected template's header and all of its data lines under a new name owned by
    ''' the current user; callers make sure a row is selected first.
    ''' </summary>
    Private Sub copyTemplate()
        Dim items As ListViewItem
        Dim newName As String
        Dim strSQL As String
        Dim db As Database.DbExecute
        Dim iCount As String
        Dim tmpDateTime As String
        Dim strDateTime As String()

        items = lvwTemplate.SelectedItems.Item(0)

        ' The prompt is prefilled with the current name, and an empty answer, which is also what
        ' Cancel returns, stops the copy.
        newName = InputBox(getMessage("กรุณากรอกชื่อ template ใหม่"), "", items.SubItems.Item(0).Text)
        If newName = "" Then Exit Sub

        ' The name check is case-insensitive and covers every template the user owns, of any type;
        ' single quotes are doubled so the name fits inside the SQL literal.
        strSQL = "select nvl(count(templatename), 0) from lib_template "
        strSQL &= "where upper(templatename)='" & newName.ToUpper.Replace("'", "''") & "' and ownerid='" & Member.Users.UserID & "' "
        db = New Database.DbExecute
        iCount = db.GetResult(strSQL)
        ' An empty result means the count query failed; otherwise the count is compared as text,
        ' where any count other than "0" sorts after "0", so one or more matches stops the copy.
        If iCount = "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 3, "1") & vbCrLf & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        Else
            If iCount > "0" Then
                MessageBox.Show(getMessage("ชื่อ template ""{0}"" มีอยู่แล้วไม่สามารถซ้ำได้", newName), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
        End If

        tmpDateTime = Dates.DateTime.GetServerDateTime("yyyyMMdd HH24MISS")
        If tmpDateTime = "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 3, "2") & vbCrLf & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        ' The server time comes back as date and time text separated by a space, which is split
        ' into the dateact and timeact values.
        strDateTime = tmpDateTime.Split(" "c)

        If db.OpenConn Then
            Dim dbTran As Oracle.ManagedDataAccess.Client.OracleTransaction
            Dim dbComm As Oracle.ManagedDataAccess.Client.OracleCommand
            Dim newTemplateID As Integer

            dbComm = db.Conn.CreateCommand
            ' Parameters bind by their :name rather than by position, so the order in which they
            ' are added does not matter.
            dbComm.BindByName = True
            dbTran = db.Conn.BeginTransaction
            dbComm.Transaction = dbTran

            Try
                ' The new id is max plus one, read inside the same transaction as the inserts.
                ' The table lock holds other writers until commit, so two copies cannot take
                ' the same id.
                dbComm.CommandText = "lock table lib_template in exclusive mode"
                dbComm.ExecuteNonQuery()
                ' nvl makes the first id 1 when the table is empty.
                strSQL = "select nvl(max(templateid), 0)+1 from lib_template"
                dbComm.CommandText = strSQL
                newTemplateID = CInt(dbComm.ExecuteScalar)

                strSQL = "insert into lib_template(templateid, templatename, leader, shared, templatetype "
                strSQL &= ", ownerid, locationid, dateact, timeact) "
                ' The copy is always unshared and is stamped with the current user, the configured
                ' location and the server time, whatever the source's owner or location were.
                strSQL &= "values(:templateid, :templatename, :leader, 'N', '" & CType(currentTemplateType, String) & "' "
                strSQL &= ", '" & Member.Users.UserID & "', '" & Library.LibConfig.LocationID & "', '" & strDateTime(0) & "', '" & strDateTime(1) & "') "
                dbComm.CommandText = strSQL
                dbComm.Parameters.Add(New Oracle.ManagedDataAccess.Client.OracleParameter("templateid", CType(newTemplateID, String)))
                dbComm.Parameters.Add(New Oracle.ManagedDataAccess.Client.OracleParameter("templatename", newName))
                ' The leader text is taken from list subitem 9, not re-read from the database.
                dbComm.Parameters.Add(New Oracle.ManagedDataAccess.Client.OracleParameter("leader", items.SubItems.Item(9).Text))
                dbComm.ExecuteNonQuery()
                ' Clearing here means the next statement carries only its own two parameters.
                dbComm.Parameters.Clear()

                strSQL = "insert into lib_templatedata(templateid, linenumber, tagid, indicator1, indicator2, subfield, require) "
                ' An insert-select copies every data line of the source template, found through
                ' the id in subitem 8, keeping line numbers, tags, indicators, subfields and the
                ' require flag.
                strSQL &= "select :newtemplateid, linenumber, tagid, indicator1, indicator2, subfield, require "
                strSQL &= "from lib_templatedata "
                strSQL &= "where templateid=:sourcetemplateid"
                dbComm.CommandText = strSQL
                dbComm.Parameters.Add(New Oracle.ManagedDataAccess.Client.OracleParameter("newtemplateid", CType(newTemplateID, String)))
                dbComm.Parameters.Add(New Oracle.ManagedDataAccess.Client.OracleParameter("sourcetemplateid", items.SubItems.Item(8).Text))
                dbComm.ExecuteNonQuery()
                dbComm.Parameters.Clear()

                ' Commit makes the header and lines visible together and ends the table lock.
                dbTran.Commit()

                db.CloseConn()
                loadTemplate()
            Catch ex As Exception
                ' Rollback removes both inserts, so a failure leaves no header without its lines.
                dbTran.Rollback()
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 3, "4") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Finally
                db.CloseConn()
            End Try
        Else
            Dim Err As String = db.GetError
            If Not Err = "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 3, "3") & vbCrLf & Err, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        End If

        items = Nothing
    End Sub

    ''' <summary>
    ''' Only the owner, matched through subitem 7, may edit; the editor opens in Edit mode on the
    ''' template id in subitem 8 and reloads the list through EditCompleted when it finishes.
    ''' </summary>
    Private Sub editTemplate()
        Dim items As ListViewItem
        Dim frmTemp As FrmTemplateEditor

        items = lvwTemplate.SelectedItems.Item(0)
        If items.SubItems.Item(7).Text = Member.Users.UserID Then
            frmTemp = New FrmTemplateEditor(currentTemplateType, items.SubItems.Item(8).Text, OpenBibMode.Edit)
            AddHandler frmTemp.EditCompleted, AddressOf loadTemplate
            frmTemp.Text = getMessage("แก้ไข template")
            frmTemp.MdiParent = PublicVar.MainForm
            frmTemp.Show()
        Else
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 4, "1") & vbCrLf & getMessage("ไม่สามารถแก้ไขได้ เนื่องจาก แก้ไขได้เฉพาะ Template ที่สร้างเองเท่านั้น"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

        items = Nothing
    End Sub

    Private Sub deleteTemplate()
        Dim items As ListViewItem
        Dim db As Database.DbExecute
        Dim Err As String

        items = lvwTemplate.SelectedItems.Item(0)
        ' Only the owner may delete, and only after answering Yes to the confirmation.
        If items.SubItems.Item(7).Text = Member.Users.UserID Then
            If MessageBox.Show(getMessage("ท่านต้องการลบ template ""{0}"" ใช่หรือไม่", items.SubItems.Item(0).Text), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = vbNo Then Exit Sub

            db = New Database.DbExecute

            If db.OpenConn Then
                Dim dbTran As Oracle.ManagedDataAccess.Client.OracleTransaction
                Dim dbComm As Oracle.ManagedDataAccess.Client.OracleCommand

                dbComm = db.Conn.CreateCommand
                dbTran = db.Conn.BeginTransaction
                dbComm.Transaction = dbTran

                ' The header, all of its data lines and every user's default entry for this id are
                ' removed in one transaction, so all three go or none do.
                Try
                    strSQL = "delete from lib_template where templateid='" & items.SubItems(8).Text & "'"
                    dbComm.CommandText = strSQL
                    dbComm.ExecuteNonQuery()

                    strSQL = "delete from lib_templatedata where templateid='" & items.SubItems(8).Text & "'"
                    dbComm.CommandText = strSQL
                    dbComm.ExecuteNonQuery()

                    strSQL = "delete from lib_templatedefault where templateid='" & items.SubItems(8).Text & "'"
                    dbComm.CommandText = strSQL
                    dbComm.ExecuteNonQuery()

                    dbTran.Commit()

                    db.CloseConn()
                    loadTemplate()
                Catch ex As Exception
                    dbTran.Rollback()
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 5, "2") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Finally
                    db.CloseConn()
                End Try
            Else
                Err = db.GetError
                If Not Err = "" Then
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 5, "1") & vbCrLf & Err, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
            End If
        Else
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 5, "3") & vbCrLf & getMessage("ไม่สามารถลบได้ เนื่องจาก ลบได้เฉพาะ Template ที่สร้างเองเท่านั้น"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

        items = Nothing
    End Sub

    ''' <summary>
    ''' Flips the shared flag according to the value shown in the list: "Y" becomes "N", and
    ''' anything else becomes "Y".
    ''' </summary>
    Private Sub shareTemplate()
        Dim items As ListViewItem
        Dim db As Database.DbExecute
        Dim Err As String

        items = lvwTemplate.SelectedItems.Item(0)
        If items.SubItems.Item(7).Text = Member.Users.UserID Then
            strSQL = "update lib_template set shared='" & IIf(items.SubItems.Item(2).Text = "Y", "N", "Y").ToString & "' "
            strSQL &= "where templateid='" & items.SubItems.Item(8).Text & "'"
            db = New Database.DbExecute
            ' A result of 0 from Execute counts as failure, and a message appears only when error
            ' text exists; otherwise the list reloads, and the next selection change updates the
            ' share caption.
            If db.Execute(strSQL) = 0 Then
                Err = db.GetError
                If Not Err = "" Then
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 6, "1") & vbCrLf & Err, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
            Else
                loadTemplate()
            End If
        Else
            MessageBox.Show(getMessage("ไม่สามารถแชร์ได้ vbCrLf เนื่องจาก แชร์ได้เฉพาะ Template ที่สร้างเองเท่านั้น"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

        items = Nothing
    End Sub

    ''' <summary>
    ''' Makes the selected template the user's default for the current type; no ownership check
    ''' applies, so a template another user shared can be chosen too.
    ''' </summary>
    Private Sub defaultTemplate()
        Dim items As ListViewItem
        Dim db As Database.DbExecute
        Dim Err As String

        items = lvwTemplate.SelectedItems.Item(0)
        ' A row already marked default needs no work.
        If items.SubItems.Item(5).Text = "Y" Then Exit Sub
        db = New Database.DbExecute

        If db.OpenConn Then
            Dim dbTran As Oracle.ManagedDataAccess.Client.OracleTransaction
            Dim dbComm As Oracle.ManagedDataAccess.Client.OracleCommand

            dbComm = db.Conn.CreateCommand
            dbTran = db.Conn.BeginTransaction
            dbComm.Transaction = dbTran

            ' Deleting the user's default for this type before inserting the new one, inside one
            ' transaction, leaves this form writing only one default row per user and type.
            Try
                strSQL = "delete from lib_templatedefault "
                strSQL &= "where templatetype='" & CType(currentTemplateType, String) & "' and officerid='" & Member.Users.UserID & "'"
                dbComm.CommandText = strSQL
                dbComm.ExecuteNonQuery()

                strSQL = "insert into lib_templatedefault(templateid, templatetype, officerid) "
                strSQL &= "values('" & items.SubItems(8).Text & "', '" & CType(currentTemplateType, String) & "', '" & Member.Users.UserID & "')"
                dbComm.CommandText = strSQL
                dbComm.ExecuteNonQuery()

                dbTran.Commit()

                db.CloseConn()
                loadTemplate()
            Catch ex As Exception
                dbTran.Rollback()
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 7, "2") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Finally
                db.CloseConn()
            End Try
        Else
            Err = db.GetError
            If Not Err = "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 7, "1") & vbCrLf & Err, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        End If

        items = Nothing
    End Sub

    ''' <summary>
    ''' Renames a template the user owns after checking that none of the user's other templates
    ''' already has that name.
    ''' </summary>
    Private Sub renameTemplate()
        Dim items As ListViewItem
        Dim newName As String
        Dim db As Database.DbExecute
        Dim Err As String
        Dim iCount As String

        items = lvwTemplate.SelectedItems.Item(0)
        If items.SubItems.Item(7).Text = Member.Users.UserID Then
            newName = InputBox(getMessage("ชื่อ template เดิม : ""{0}"" vbCrLf vbCrLf vbCrLf vbCrLf กรุณากรอกชื่อ template ใหม่", items.SubItems.Item(0).Text), "", items.SubItems.Item(0).Text)
            If newName = "" Then Exit Sub

            strSQL = "select nvl(count(templatename), 0) from lib_template "
            strSQL &= "where upper(templatename)='" & newName.ToUpper.Replace("'", "''") & "' and ownerid='" & Member.Users.UserID & "' "
            ' The template itself is excluded from the check, so keeping the same name or changing
            ' only its case is accepted.
            strSQL &= "and templateid<>'" & items.SubItems.Item(8).Text & "'"
            db = New Database.DbExecute
            iCount = db.GetResult(strSQL)
            If iCount = "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 8, "1") & vbCrLf & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            Else
                If iCount > "0" Then
                    MessageBox.Show(getMessage("ชื่อ template ""{0}"" มีอยู่แล้วไม่สามารถซ้ำได้", newName), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If
            End If

            ' The new name is written with single quotes doubled, matching the escaping used in
            ' the check.
            strSQL = "update lib_template set templatename='" & newName.Replace("'", "''") & "' "
            strSQL &= "where templateid='" & items.SubItems.Item(8).Text & "'"
            If db.Execute(strSQL) = 0 Then
                Err = db.GetError
                If Not Err = "" Then
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 8, "2") & vbCrLf & Err, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
            Else
                loadTemplate()
            End If
        Else
            MessageBox.Show(getMessage("ไม่สามารถเปลี่ยนชื่อ Template ได้ vbCrLf เนื่องจาก เปลี่ยนชื่อได้เฉพาะ Template ที่สร้างเองเท่านั้น"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

        items = Nothing
    End Sub

    ''' <summary>
    ''' Double-click opens the editor on the clicked row, under the same ownership rule as the edit
    ''' buttons.
    ''' </summary>
    Private Sub lvwTemplate_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwTemplate.DoubleClick
        If lvwTemplate.SelectedItems.Count = 0 Then Exit Sub

        editTemplate()
    End Sub

    ''' <summary>
    ''' Fills the detail labels from the selected row and records its position for Refresh.
    ''' </summary>
    Private Sub lvwTemplate_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles lvwTemplate.SelectedIndexChanged
        Dim items As ListViewItem

        ' Every label is reset to the placeholder text first, so fields left empty, or an emptied
        ' selection, show the placeholder instead of values from the previous row.
        lblName.Text = getMessage("ไม่มีข้อมูล")
        lblOwner.Text = getMessage("ไม่มีข้อมูล")
        lblLocation.Text = getMessage("ไม่มีข้อมูล")
        lblLastUpdate.Text = getMessage("ไม่มีข้อมูล")
        lblShared.Text = getMessage("ไม่มีข้อมูล")
        lblDefault.Text = getMessage("ไม่มีข้อมูล")

        If lvwTemplate.SelectedItems.Count = 0 Then
            selectedItem = -1
        Else
            selectedItem = lvwTemplate.SelectedItems.Item(0).Index
            items = lvwTemplate.SelectedItems.Item(0)

            If Not items.SubItems.Item(0).Text = "" Then
                lblName.Text = items.SubItems.Item(0).Text
            End If

            If Not items.SubItems.Item(1).Text = "" Then
                lblOwner.Text = items.SubItems.Item(1).Text
            End If

            If Not items.SubItems.Item(6).Text = "" Then
                lblLocation.Text = items.SubItems.Item(6).Text
            End If

            If Not items.SubItems.Item(3).Text = "" Then
                ' The date is formatted first and the time is appended only when present; with no
                ' date, the time is not shown either.
                lblLastUpdate.Text = Dates.DateTime.to_ShortDate(items.SubItems.Item(3).Text) & " "
                If Not items.SubItems.Item(4).Text = "" Then
                    lblLastUpdate.Text &= Dates.DateTime.to_LongTime(items.SubItems.Item(4).Text)
                End If
            End If

            If Not items.SubItems.Item(2).Text = "" Then
                lblShared.Text = getMessage(IIf(items.SubItems.Item(2).Text = "Y", "ใช่", "ไม่"))
            End If

            If Not items.SubItems.Item(5).Text = "" Then
                lblDefault.Text = getMessage(IIf(items.SubItems.Item(5).Text = "Y", "ใช่", "ไม่"))
            End If

            ' The share caption follows the row's flag, so a shared row offers unsharing, and the
            ' toolbar tooltip copies it.
            cmiShare.Text = IIf(items.SubItems.Item(2).Text = "Y", "Unshare template", "Share template")
            tsbShare.ToolTipText = cmiShare.Text

            items = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Clicking the main part of the split button acts as picking the first drop-down item, which
    ''' is the first type in alphabetical caption order.
    ''' </summary>
    Private Sub tssNew_ButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tssNew.ButtonClick
        tssNew_DropDownItemClicked(tssNew, New ToolStripItemClickedEventArgs(tssNew.DropDownItems(0)))
    End Sub

    ''' <summary>
    ''' Tag holds the enum value set in Refresh, and the named argument passes it as the material or
    ''' the RDA type to suit the current template type.
    ''' </summary>
    Private Sub tssNew_DropDownItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles tssNew.DropDownItemClicked
        Select Case currentTemplateType
            Case TemplateType.Bibliographic
                newTemplate(selMatType:=CType(e.ClickedItem.Tag, MatType))
            Case TemplateType.RDA
                newTemplate(selRdaType:=CType(e.ClickedItem.Tag, RDAType))
        End Select
    End Sub

    ''' <summary>
    ''' Both the context menu and toolbar new entries create a template with no sub-type.
    ''' </summary>
    Private Sub mnuNew_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmiNew.Click, tsbNew.Click
        newTemplate()
    End Sub

    ''' <summary>
    ''' Every action below reads SelectedItems(0) without checking it, so each handler returns early
    ''' when nothing is selected.
    ''' </summary>
    Private Sub mnuCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmiCopy.Click, tsbCopy.Click
        If lvwTemplate.SelectedItems.Count = 0 Then Exit Sub
        copyTemplate()
    End Sub

    Private Sub mnuEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmiEdit.Click, tsbEdit.Click
        If lvwTemplate.SelectedItems.Count = 0 Then Exit Sub
        editTemplate()
    End Sub

    Private Sub mnuDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmiDelete.Click, tsbDelete.Click
        If lvwTemplate.SelectedItems.Count = 0 Then Exit Sub
        deleteTemplate()
    End Sub

    Private Sub mnuDefault_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmiDefault.Click, tsbDefault.Click
        If lvwTemplate.SelectedItems.Count = 0 Then Exit Sub
        defaultTemplate()
    End Sub

    Private Sub mnuShare_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmiShare.Click, tsbShare.Click
        If lvwTemplate.SelectedItems.Count = 0 Then Exit Sub
        shareTemplate()
    End Sub

    ''' <summary>
    ''' Rename is reached only from the context menu.
    ''' </summary>
    Private Sub mnuRename_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmiRename.Click
        If lvwTemplate.SelectedItems.Count = 0 Then Exit Sub
        renameTemplate()
    End Sub

    Private Sub template_EditCompleted()
        loadTemplate()
    End Sub

    ''' <summary>
    ''' Shows a modal legend that pairs each toolbar image with its caption.
    ''' </summary>
    Private Sub tsbSymbol_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSymbol.Click
        Dim scr As New FrmSymbolDesc

        scr.Add(tsbNew.Image, getMessage("สร้าง Template ใหม่"))
        scr.Add(tsbCopy.Image, getMessage("คัดลอก Template"))
        scr.Add(tsbEdit.Image, getMessage("แก้ไข Template"))
        scr.Add(tsbDelete.Image, getMessage("ลบ Template"))
        scr.Add(tsbDefault.Image, getMessage("ตั้งค่า Template เป็นค่าปริยาย"))
        scr.Add(tsbShare.Image, getMessage("ใช้ Template ร่วมกับผู้ใช้อื่น"))
        scr.ShowDialog()
    End Sub

    Private Sub btnSaveRecord_Click(sender As System.Object, e As System.EventArgs) Handles btnSaveRecord.Click
        Select Case currentTemplateType
            Case TemplateType.Bibliographic, TemplateType.RDA
                ' For sub-typed templates the material menu opens under the button: X works out to
                ' width minus width, that is 0, the left edge, and Y equals the height, just below
                ' it; other types create a template directly.
                cmsSubDetail.Show(btnSaveRecord, New Point(btnSaveRecord.Width - btnSaveRecord.Width, btnSaveRecord.Height))
            Case Else
                newTemplate()
        End Select
    End Sub

    Private Sub cmsSubDetail_ItemClicked(sender As Object, e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles cmsSubDetail.ItemClicked
        ' The menu is hidden before the editor opens, so it does not stay open over the new
        ' window.
        cmsSubDetail.Hide()
        Select Case currentTemplateType
            Case TemplateType.Bibliographic
                newTemplate(selMatType:=CType(e.ClickedItem.Tag, MatType))
            Case TemplateType.RDA
                newTemplate(selRdaType:=CType(e.ClickedItem.Tag, RDAType))
        End Select
    End Sub

    ''' <summary>
    ''' These buttons duplicate the toolbar and menu actions and route to the same methods with the
    ''' same selection guard.
    ''' </summary>
    Private Sub btnCopyTemplate_Click(sender As System.Object, e As System.EventArgs) Handles btnCopyTemplate.Click
        If lvwTemplate.SelectedItems.Count = 0 Then Exit Sub
        copyTemplate()
    End Sub

    Private Sub btnEditTemplate_Click(sender As System.Object, e As System.EventArgs) Handles btnEditTemplate.Click
        If lvwTemplate.SelectedItems.Count = 0 Then Exit Sub
        editTemplate()
    End Sub

    Private Sub btnDeleteTemplate_Click(sender As System.Object, e As System.EventArgs) Handles btnDeleteTemplate.Click
        If lvwTemplate.SelectedItems.Count = 0 Then Exit Sub
        deleteTemplate()
    End Sub

    Private Sub btnSetDefaultTemplate_Click(sender As System.Object, e As System.EventArgs) Handles btnSetDefaultTemplate.Click
        If lvwTemplate.SelectedItems.Count = 0 Then Exit Sub
        defaultTemplate()
    End Sub

    Private Sub btnShareTemplate_Click(sender As System.Object, e As System.EventArgs) Handles btnShareTemplate.Click
        If lvwTemplate.SelectedItems.Count = 0 Then Exit Sub
        shareTemplate()
    End Sub

    ''' <summary>
    ''' Reloads the rows only, without rebuilding the menus or restoring the stored selection as
    ''' Refresh does.
    ''' </summary>
    Private Sub btnRefresh_Click(sender As System.Object, e As System.EventArgs) Handles btnRefresh.Click
        loadTemplate()
    End Sub
End Class
