' Builds and refreshes the authority-record worksheet form: loading lookup tables, seeding a new
' record, and setting localized captions. ReloadAuth runs on Load. It rebuilds the scratch tables,
' then fills the type, tag and language lookups from the database; any failure clears
' RefrestConfig and disables the tool panel. It then seeds, views or locks-and-edits the record
' according to AuthorityMode. Refresh relies on those lookups: GetTypeData, GetTagData and
' LoadDropDownTag read Dt_AuthType and Dt_AuthTag, which the Load* functions fill. All DB errors
' share one code shape, "07.formID.FunctionID.n", where n is 1 for a DB error and 2 for an empty
' result.
#Region "Imports"
Imports BelsaVik.Database
Imports System.Reflection
Imports Oracle.ManagedDataAccess.Client
Imports BelsaVik
#End Region
Partial Public Class FrmWorksheet
    Inherits BelsaVik._inheritForm
    Implements BelsaVik.ItfAuthority

    ''' <summary>
    ''' Re-applies captions and combo selections in the current UI language; the localized block
    ''' runs only while RefrestConfig is True, so a failed lookup load during ReloadAuth leaves the
    ''' captions untouched.
    ''' </summary>
    Public Overrides Sub Refresh()
        ' Word_Lang must be set before LoadAuthType, which adds type names only for "en" or "th";
        ' any other value leaves the type combo empty.
        Word_Lang = getMessage("th")

        LoadAuthType()
        LoadDropDownTag(AuthorityTypeID)

        ' Remains True only if every lookup load in ReloadAuth succeeded.
        If RefrestConfig = True Then
            Me.Text = getMessage("หน้าจอจัดการระเบียนหลักฐาน")
            'ลงสถานะ workshhet
            Select Case AuthorityMode
                ' The status icon and text follow AuthorityStatus "0" to "3"; any other status
                ' leaves the status label as it was.
                Case "view", "edit"
                    Select Case AuthorityStatus
                        Case "0"
                            tslStatus.Image = My.Resources.auth_delete16x16
                            tslStatus.Text = getMessage("ระเบียนที่ถูกลบ")
                        Case "1"
                            tslStatus.Image = My.Resources.auth_incomplete16x16
                            tslStatus.Text = getMessage("ระเบียนที่ไม่สมบูรณ์")
                        Case "2"
                            tslStatus.Image = My.Resources.auth_complete16x16
                            tslStatus.Text = getMessage("ระเบียนที่สมบูรณ์")
                        Case "3"
                            tslStatus.Image = My.Resources.auth_merged216x16
                            tslStatus.Text = getMessage("ระเบียนที่ถูกผนวก")
                    End Select
                    tcMainControl.TabPages(0).Text = getMessage("รายการควบคุม")
                    ' TabPages(key) returns Nothing for a key the control lacks, so these Try
                    ' blocks let a missing tab page pass silently instead of stopping the refresh.
                    Try
                        tcMainControl.TabPages("MainTabMerge").Text = getMessage("ผนวกระเบียน")
                    Catch ex As Exception

                    End Try
                    Try
                        tcMainControl.TabPages("MainTabHeading").Text = getMessage("รายการโยง")
                    Catch ex As Exception

                    End Try
                    Try
                        tcMainControl.TabPages("MainTabLinkLang").Text = getMessage("เชื่อมโยงหัวเรื่องต่างภาษา")
                    Catch ex As Exception

                    End Try
                Case "new"
                    tslStatus.Text = getMessage("ระเบียนใหม่")
                    ' A new record has nothing to show in the second panel; DoEvents lets the
                    ' layout change repaint at once.
                    SplitMain.Panel2Collapsed = True
                    Application.DoEvents()
            End Select

            tslTag.Text = getMessage("เขตข้อมูล")
            tslType.Text = getMessage("ประเภท")

            If AuthorityTypeID = "2" Then
                tcMainControl.TabPages("MainTabHeading").Text = getMessage("รายการโยง")
            End If
            If AuthorityTypeID = "4" Then
                ' Tab captions carry the row count when there are linked rows, e.g. three rows
                ' give the localized caption followed by " (3)".
                If dgvLinkAuth.Rows.Count > 0 Then
                    tbcListControl.TabPages("tpListAuth").Text = getMessage("ระเบียนหลักฐาน") & " (" & dgvLinkAuth.Rows.Count.ToString & ")"
                Else
                    tbcListControl.TabPages("tpListAuth").Text = getMessage("ระเบียนหลักฐาน")
                End If
            End If

            If dgvLinkBIB.Rows.Count > 0 Then
                tbcListControl.TabPages("tpListBib").Text = getMessage("ระเบียนบรรณานุกรม") & " (" & dgvLinkBIB.Rows.Count.ToString & ")"
            Else
                tbcListControl.TabPages("tpListBib").Text = getMessage("ระเบียนบรรณานุกรม")
            End If

            If dgvLinkArticle.Rows.Count > 0 Then
                tbcListControl.TabPages("tpListArticle").Text = getMessage("ระเบียนบทความ") & " (" & dgvLinkArticle.Rows.Count.ToString & ")"
            Else
                tbcListControl.TabPages("tpListArticle").Text = getMessage("ระเบียนบทความ")
            End If

            dgvErrorList.Columns("Line").HeaderText = getMessage("บรรทัด")
            dgvErrorList.Columns("Tag").HeaderText = getMessage("เขตข้อมูล")
            dgvErrorList.Columns("Detail").HeaderText = getMessage("รายละเอียดข้อผิดพลาด")

            Alert_Not_Connect_DB = getMessage("ไม่สามารถเชื่อมต่อฐานข้อมูล")
            Alert_Choose_Type = getMessage("กรุณาเลือกประเภทระเบียนก่อนเพิ่มเขตข้อมูล")
            Alert_Save_Complete = getMessage("บันทึกระเบียนเรียบร้อย")
            Alete_Comfirm_Merge = getMessage("คุณต้องการผนวกระเบียนใช่หรือไม่")
            Alert_Not_Allow_Delete_Subdv = getMessage("ไม่อนุญาตให้ลบหัวเรื่องย่อยนี้ เนื่องจากมีผลกระทบกับหัวเรื่องหลักที่ลงรายการ")
            Alert_Delete_Rec1 = getMessage("การลบระเบียนจะทำให้ข้อมูล")
            Alert_Delete_Rec2 = getMessage("ถูกลบออกจากรายการ")
            Alert_Delete_Rec3 = getMessage("ระเบียนหลักฐาน จำนวน")
            Alert_Delete_Rec4 = getMessage("รายการ")
            Alert_Delete_Rec5 = getMessage("ระเบียนบรรณานุกรม จำนวน")
            Alert_Delete_Rec6 = getMessage("บทความ จำนวน")
            Alert_Delete_Complete = getMessage("การลบระเบียนเสร็จสิ้น")

            ' LoadCMBTag is cleared before the type and tag selections below are set.
            LoadCMBTag = False
            tscType.SelectedItem = Me.GetTypeData(AuthorityTypeID)
            tscTag.SelectedItem = Me.GetTagData(AuthorityTypeID, AuthorityTag)
            tslLanguage.Text = getMessage("ภาษา")
            ' In edit mode the type and main tag are shown but locked, so they cannot change on an
            ' existing record.
            If AuthorityMode = "edit" Then
                tscType.Enabled = False
                tscTag.Enabled = False
            End If

            RefreshError()
        End If


    End Sub

    ''' <summary>
    ''' Recreates the scratch tables on each reload, dropping earlier contents. There are four
    ''' relation lists with the same three columns, the field table and the 4XX table.
    ''' </summary>
    Sub PrepareTemp()
        List_See = New DataTable("List_See")
        List_See.Columns.Add("RELATION", GetType(System.String))
        List_See.Columns.Add("CONTENT", GetType(System.String))
        List_See.Columns.Add("REALCONTENT", GetType(System.String))

        List_BT = New DataTable("List_BT")
        List_BT.Columns.Add("RELATION", GetType(System.String))
        List_BT.Columns.Add("CONTENT", GetType(System.String))
        List_BT.Columns.Add("REALCONTENT", GetType(System.String))

        List_NT = New DataTable("List_NT")
        List_NT.Columns.Add("RELATION", GetType(System.String))
        List_NT.Columns.Add("CONTENT", GetType(System.String))
        List_NT.Columns.Add("REALCONTENT", GetType(System.String))

        List_RT = New DataTable("List_RT")
        List_RT.Columns.Add("RELATION", GetType(System.String))
        List_RT.Columns.Add("CONTENT", GetType(System.String))
        List_RT.Columns.Add("REALCONTENT", GetType(System.String))


        DT_TEMP_AUTHORITY = New DataTable("DT_TEMP_AUTHORITY")
        DT_TEMP_AUTHORITY.Columns.Add("TAGID", GetType(System.String))
        DT_TEMP_AUTHORITY.Columns.Add("INDC1", GetType(System.String))
        DT_TEMP_AUTHORITY.Columns.Add("INDC2", GetType(System.String))
        DT_TEMP_AUTHORITY.Columns.Add("SUBFIELD", GetType(System.String))
        DT_TEMP_AUTHORITY.Columns.Add("REALCONTENT", GetType(System.String))

        DT_TEMP_4XX = New DataTable("DT_TEMP_4XX")
        DT_TEMP_4XX.Columns.Add("AUTHID", GetType(System.String))
        DT_TEMP_4XX.Columns.Add("SUBFIELD", GetType(System.String))

    End Sub

    Private Sub FrmWorksheet_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ReloadAuth()

    End Sub
    ''' <summary>
    ''' Clears the grids and rebuilds scratch tables and lookups, then loads the record according to
    ''' AuthorityMode. Each lookup loader is still called after an earlier one fails, so every
    ''' failing one shows its own warning.
    ''' </summary>
    Sub ReloadAuth()
        dgvWorkSheet.Rows.Clear()
        dgvLinkAuth.Rows.Clear()
        dgvLinkBIB.Rows.Clear()
        dgvLinkArticle.Rows.Clear()
        Control.CheckForIllegalCrossThreadCalls = False
        ' Shown before loading, so the form is visible while lookups and the record load.
        Me.Show()

        PrepareTemp()
        If LoadAuthType() = False Then
            RefrestConfig = False
            pnlTool.Enabled = False
        End If

        If LoadListTag() = False Then
            RefrestConfig = False
            pnlTool.Enabled = False
        End If
        If LoadAuthLang() = False Then
            RefrestConfig = False
            pnlTool.Enabled = False
        End If
        Select Case AuthorityMode
            Case "new"
                getAllTemplate()
                ' getAllTemplate sets defaultTemplate when the user has any templates; without
                ' one, four fixed control rows with tags 001, 003, 005 and 008 are seeded instead.
                If defaultTemplate <> "" Then
                    loadDefaultTemplate(defaultTemplate)
                Else
                    dgvWorkSheet.Rows.Add("001", "", "", "a########", "", "1", "")
                    dgvWorkSheet.Rows.Add("003", "", "", OrgCode, "", "2", "")
                    ' The 005 value is the current time as fourteen digits, a dot and tenths of a
                    ' second.
                    dgvWorkSheet.Rows.Add("005", "", "", Format(Now(), "yyyyMMddHHmmss.f"), "", "3", "")
                    ' The 008 value begins with today's date as six digits (yyMMdd), followed by a
                    ' fixed placeholder pattern.
                    dgvWorkSheet.Rows.Add("008", "", "", Format(Now(), "yyMMdd") & "|||a||||||||##########||#|||####||", "", "4", "")
                End If

                LoadCMBTag = True
                ' A new record starts with the tag combo disabled.
                tscTag.Enabled = False  ' ระเบียนใหม่ให้เลือกเขียนระเบียนใหม่เท่านั้น
                splitTopDown.Panel2Collapsed = True

                tslStatus.Image = My.Resources.IncNew16x16
                tslStatus.Text = getMessage("ระเบียนใหม่")

                ' Rows are sorted by TagCompare before numbering, so line numbers follow the
                ' sorted order.
                dgvWorkSheet.Sort(New TagCompare(RecordType.Authority))

                Reload_LineNumber()

                SplitMain.Panel2Collapsed = True
                Application.DoEvents()

            Case "view"
                LoadAuthority(AuthorityID)
            Case "edit"
                ' When checkBibHandle returns False another user holds the record; Exit Sub also
                ' skips OrganizeScreen.
                If checkBibHandle(AuthorityID) = False Then
                    MessageBox.Show(getMessage("ระเบียนกำลังดำเนินการแก้ไขโดยผู้ใช้ท่านอื่น"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                Else
                    ' IsParaell is compared as the string "True"; when set, Conn is replaced by a
                    ' connection to Server2/DB2 before the record is read.
                    If IsParaell = "True" Then
                        Dim constring As String = "Data Source=(DESCRIPTION=(ADDRESS_LIST=(ADDRESS=(PROTOCOL=TCP)(HOST=" & Server2 & ")(PORT=1521)))(CONNECT_DATA=(SERVER=SHARE)(SERVICE_NAME=" & DB2 & ")));User Id=YOUR_DB_USER;Password=YOUR_DB_PASSWORD;"
                        Conn = New OracleConnection(constring)
                    End If
                    LoadAuthority(AuthorityID)
                    Convert_Heading_View()
                End If
        End Select
        OrganizeScreen()
    End Sub

    Private Sub btnAuthTemplate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAuthTemplate.Click
        ' Opens the template menu just below the button's right edge, dropping down to the left.
        cmsTemplate.Show(btnAuthTemplate.Parent, New Point(btnAuthTemplate.Right, btnAuthTemplate.Bottom + 1), ToolStripDropDownDirection.BelowLeft)
    End Sub

    Private Sub cmsTemplate_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles cmsTemplate.ItemClicked
        ' Only the settings entry added last in getAllTemplate has no Tag; every template item
        ' carries its template id.
        If e.ClickedItem.Tag Is Nothing Then
            ' The template-list form lives in PolicyManagement.exe in the application directory
            ' and is found by type name "<assembly name>.FrmTemplateList".
            Dim ass As Assembly = Assembly.LoadFrom(My.Application.Info.DirectoryPath & "\PolicyManagement\PolicyManagement.exe")
            Dim FrmType As Type = ass.GetType(ass.GetName().Name & ".FrmTemplateList")
            If IsNothing(FrmType) Then Exit Sub
            ' An already-open MDI child of that type is brought forward rather than opened twice.
            Dim FrmIns As Form = PublicVar.MainForm.MdiChildren.FirstOrDefault(Function(ins As Form) ins.GetType Is FrmType)
            If IsNothing(FrmIns) Then
                ' The form is created only if it implements ItfTemplateList; otherwise the click
                ' does nothing.
                Dim b As Boolean = GetType(ItfTemplateList).IsAssignableFrom(FrmType)
                If b = True Then
                    Dim ITmpList As ItfTemplateList = Activator.CreateInstance(FrmType)
                    Dim FIns As Form = ITmpList.getForm(BelsaVik.TemplateType.Authority)
                    FIns.MdiParent = PublicVar.MainForm
                    FIns.WindowState = FormWindowState.Maximized
                    FIns.Show()
                End If
            Else
                FrmIns.Select()
            End If
        Else
            loadDefaultTemplate(e.ClickedItem.Tag)
        End If
    End Sub

    Private Sub FrmWorksheet_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Releases the edit handle taken via checkBibHandle, so other users can edit the record
        ' after this form closes.
        If AuthorityMode = "edit" Then DeleteAuthHandle(AuthorityID)
    End Sub

    Private Sub btnSaveRecord_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveRecord.Click
        Application.DoEvents()
        ' EndEdit commits a cell still being edited, so SaveRec sees the latest grid value.
        dgvWorkSheet.EndEdit()
        SaveRec()
        If IsDialog = True Then
            ' Setting DialogResult on a modally shown form closes it, which also runs the
            ' FormClosing handle release.
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub

    ''' <summary>
    ''' Fills Dt_AuthTag with a "0" prompt row followed by every main tag. It returns False on a DB
    ''' error message or an empty result. A Nothing result with no error message returns True but
    ''' leaves the table with columns only.
    ''' </summary>
    Function LoadListTag() As Boolean

        FunctionID = 1
        Dim bResult As Boolean = True

        Dt_AuthTag = New DataTable("Dt_AuthTag")
        Dt_AuthTag.Columns.Add("TAGID", GetType(System.String))
        Dt_AuthTag.Columns.Add("TAGDETAILTHAI", GetType(System.String))
        Dt_AuthTag.Columns.Add("TAGDETAILENG", GetType(System.String))
        Dt_AuthTag.Columns.Add("TYPEID", GetType(System.String))

        strSQL = FCGSQL.SQLGetListAuthMainTag
        Dim dbo As New DbExecute

        dt = dbo.GetRows(strSQL)
        If IsNothing(dt) Then
            Dim ErrorMessage As String = dbo.GetError

            If ErrorMessage <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "07", formID, FunctionID, "1") & vbNewLine & ErrorMessage, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                bResult = False
            End If

            Return bResult
        End If

        If dt.Rows.Count = 0 Then
            Dim NotFoundMessage As String = getMessage("ไม่มีการตั้งค่าเขตข้อมูลหลักสำหรับระเบียนหลักฐาน")
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "07", formID, FunctionID, "2") & vbNewLine & NotFoundMessage, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            bResult = False
            Return bResult
        End If

        ' The prompt row has TAGID and TYPEID "0", so the filters in GetTagData and
        ' LoadDropDownTag match it for every type.
        Dt_AuthTag.Rows.Add("0", "เลือกเขตข้อมูลหลัก", "Select main tag", "0")
        For Each dr As DataRow In dt.Rows
            Dt_AuthTag.Rows.Add(dr.Item("TAGID").ToString, dr.Item("TAGDETAILTHAI").ToString, dr.Item("TAGDETAILENG").ToString, dr.Item("TYPEID").ToString)
        Next

        ' Selects the prompt text, since tag "0" matches regardless of AuthorityTypeID.
        Me.tscTag.SelectedItem = Me.GetTagData(AuthorityTypeID, "0")
        Return True

    End Function


    ''' <summary>
    ''' Fills Dt_AuthType with a "0" prompt row plus all types, then lists them in the type combo in
    ''' Word_Lang's language. The return rules are the same as in LoadListTag.
    ''' </summary>
    Function LoadAuthType() As Boolean

        FunctionID = 2
        Dim bResult As Boolean = True

        Dt_AuthType = New DataTable("Dt_AuthType")
        Dt_AuthType.Columns.Add("TYPEID", GetType(System.String))
        Dt_AuthType.Columns.Add("TYPENAMETHAI", GetType(System.String))
        Dt_AuthType.Columns.Add("TYPENAMEENG", GetType(System.String))

        strSQL = FCGSQL.SQLGetAuthorityType
        Dim dbo As New DbExecute

        dt = dbo.GetRows(strSQL)
        If IsNothing(dt) Then
            Dim ErrorMessage As String = dbo.GetError

            If ErrorMessage <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "07", formID, FunctionID, "1") & vbNewLine & ErrorMessage, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                bResult = False
            End If

            Return bResult
        End If

        If dt.Rows.Count = 0 Then
            Dim NotFoundMessage As String = getMessage("ไม่มีการตั้งค่าประเภทระเบียนหลักฐาน")
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "07", formID, FunctionID, "2") & vbNewLine & NotFoundMessage, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            bResult = False
            Return bResult
        End If

        Dt_AuthType.Rows.Add("0", "เลือกประเภท", "Select Type")
        For Each dr As DataRow In dt.Rows
            Dt_AuthType.Rows.Add(dr.Item("TYPEID").ToString, dr.Item("TYPENAMETHAI").ToString, dr.Item("TYPENAMEENG").ToString)
        Next

        Me.tscType.Items.Clear()
        For Each dr As DataRow In Dt_AuthType.Rows
            Select Case Word_Lang
                Case "en"
                    Me.tscType.Items.Add(dr.Item("TYPENAMEENG").ToString)
                Case "th"
                    Me.tscType.Items.Add(dr.Item("TYPENAMETHAI").ToString)
            End Select
        Next

        ' GetTypeData reads Dt_AuthType without a Nothing check, so it depends on this table
        ' having been built above.
        Me.tscType.SelectedItem = Me.GetTypeData(AuthorityTypeID)

        Return True

    End Function


    ''' <summary>
    ''' Fills Dt_AuthLang with a "0" prompt row plus all languages and lists their English names in
    ''' the language combo, whichever of "en" or "th" is current. The return rules are the same as
    ''' in LoadListTag.
    ''' </summary>
    Function LoadAuthLang() As Boolean
        FunctionID = 3
        Dim bResult As Boolean = True

        Dt_AuthLang = New DataTable("Dt_AuthLang")
        Dt_AuthLang.Columns.Add("LANGCODE", GetType(System.String))
        Dt_AuthLang.Columns.Add("LANGNAMETHAI", GetType(System.String))
        Dt_AuthLang.Columns.Add("LANGNAMEENG", GetType(System.String))

        strSQL = FCGSQL.SQLGetAuthorityLang
        Dim dbo As New DbExecute

        dt = dbo.GetRows(strSQL)
        If IsNothing(dt) Then
            Dim ErrorMessage As String = dbo.GetError

            If ErrorMessage <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "07", formID, FunctionID, "1") & vbNewLine & ErrorMessage, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                bResult = False
            End If

            Return bResult
        End If

        If dt.Rows.Count = 0 Then
            Dim NotFoundMessage As String = getMessage("ไม่มีการตั้งค่าภาษาของระเบียนหลักฐาน")
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "07", formID, FunctionID, "2") & vbNewLine & NotFoundMessage, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            bResult = False
            Return bResult
        End If

        Dt_AuthLang.Rows.Add("0", "เลือกภาษา", "Select language")
        For Each dr As DataRow In dt.Rows
            Dt_AuthLang.Rows.Add(dr.Item("LANGCODE").ToString, dr.Item("LANGNAMETHAI").ToString, dr.Item("LANGNAMEENG").ToString)
        Next

        Dim dTextMember As String = "LANGNAMEENG"
        Dim dValueMember As String = "Select language"
        Select Case Word_Lang
            Case "en"
                dTextMember = "LANGNAMEENG"
            Case "th"
                dTextMember = "LANGNAMEENG"
        End Select

        Me.tscLanguage.Items.Clear()
        For Each dr As DataRow In Dt_AuthLang.Rows
            Me.tscLanguage.Items.Add(dr.Item(dTextMember).ToString)
        Next

        ' "Select language" is the prompt row's English name, so the combo starts on the prompt.
        Me.tscLanguage.SelectedItem = dValueMember


        Return True

    End Function

    ''' <summary>The type combo's text for a type id: its Thai or English name, as LoadAuthType lists it.</summary>
    Function GetTypeData(ByVal type_id As String) As String
        ' Single quotes are doubled so the id stays a literal inside the DataTable.Select filter.
        ' The first match is returned, or "" when none matches.
        For Each dr As DataRow In Dt_AuthType.Select("TYPEID = '" & Replace(type_id, "'", "''") & "'")
            Return dr.Item(If(Word_Lang = "en", "TYPENAMEENG", "TYPENAMETHAI")).ToString
        Next
        Return ""
    End Function

    ''' <summary>The tag combo's text for a main tag of a type, as LoadDropDownTag lists it; "0" is the prompt.</summary>
    Function GetTagData(ByVal type_id As String, ByVal tag_id As String) As String
        If Dt_AuthTag Is Nothing Then Return ""
        ' Tag "0" matches the prompt under any type; any other tag must belong to type_id. For
        ' example, tag "100" returns text only if its row has that TYPEID.
        For Each dr As DataRow In Dt_AuthTag.Select("TAGID = '" & Replace(tag_id, "'", "''") & "' and (TYPEID = '" & Replace(type_id, "'", "''") & "' or TAGID = '0')")
            Return TagText(dr)
        Next
        Return ""
    End Function

    ''' <summary>
    ''' Formats a combo entry as "TAGID : detail" in Word_Lang, such as "100 : &lt;detail&gt;". The
    ''' prompt row shows its detail alone.
    ''' </summary>
    Private Function TagText(ByVal dr As DataRow) As String
        Dim detail As String = dr.Item(If(Word_Lang = "en", "TAGDETAILENG", "TAGDETAILTHAI")).ToString
        If dr.Item("TAGID").ToString = "0" Then Return detail
        Return dr.Item("TAGID").ToString & " : " & detail
    End Function

    ''' <summary>The language combo's text for a language code (LoadAuthLang lists the English names).</summary>
    Function GetLanguageData(ByVal lang_code As String) As String
        If Dt_AuthLang Is Nothing Then Return ""
        For Each dr As DataRow In Dt_AuthLang.Select("LANGCODE = '" & Replace(lang_code, "'", "''") & "'")
            Return dr.Item("LANGNAMEENG").ToString
        Next
        Return ""
    End Function

    ''' <summary>Lists in the tag combo the prompt and the main tags of one authority type.</summary>
    Sub LoadDropDownTag(ByVal type_id As String)
        If Dt_AuthTag Is Nothing Then Exit Sub
        tscTag.Items.Clear()
        ' The prompt first, then this type's tags, in table order; an unknown type leaves only the
        ' prompt.
        For Each dr As DataRow In Dt_AuthTag.Select("TAGID = '0' or TYPEID = '" & Replace(type_id, "'", "''") & "'")
            tscTag.Items.Add(TagText(dr))
        Next
    End Sub

    ''' <summary>
    ''' Rebuilds the template menu from the user's templates, owner and location filtered, and sets
    ''' defaultTemplate from them. A failed query still leaves the menu with its settings entry.
    ''' </summary>
    Private Sub getAllTemplate()
        FunctionID = 4

        strSQL = FCGSQL.SQLGetAllAuthorityTemplate(TemplateType.Authority)
        Dim dbo As New DbExecute
        ' This local dt shadows the shared dt used by the Load* functions.
        Dim dt As DataTable = dbo.GetRows(strSQL, New SQLParam(":OwnerID", Member.Users.UserID, OracleDbType.Varchar2, 100), _
                                       New SQLParam(":LocationID", Library.LibConfig.LocationID, OracleDbType.Varchar2, 100))

        Dim ErrorMessage As String = dbo.GetError
        If ErrorMessage <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "07", formID, FunctionID, "1") & vbNewLine & ErrorMessage, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If

        cmsTemplate.Items.Clear()
        Dim tsiTemplate As ToolStripMenuItem
        ' A Nothing result is iterated as an empty row set, so the menu still gets its settings
        ' entry.
        For Each drv As DataRow In If(IsNothing(dt), New DataTable().Rows, dt.Rows)
            tsiTemplate = New ToolStripMenuItem
            tsiTemplate.Text = drv("templatename").ToString
            tsiTemplate.Tag = drv("templateid").ToString
            ' Image index depends on ownership, sharing and default: another owner's template gets
            ' 1 (4 if default); an own shared one gets 2 (5); an own private one gets 0 (3).
            If drv("ownerid").ToString <> Member.Users.UserID Then
                tsiTemplate.Image = imlTemplate.Images(If(drv("isdefault").ToString = "Y", 4, 1))
            Else
                If drv("shared").ToString = "Y" Then
                    tsiTemplate.Image = imlTemplate.Images(If(drv("isdefault").ToString = "Y", 5, 2))
                Else
                    tsiTemplate.Image = imlTemplate.Images(If(drv("isdefault").ToString = "Y", 3, 0))
                End If
            End If
            cmsTemplate.Items.Add(tsiTemplate)
            ' With several default rows, the last one read wins.
            If drv("isdefault").ToString = "Y" Then
                defaultTemplate = drv("templateid").ToString
            End If
        Next
        ' The separator is added only when at least one template precedes it.
        If cmsTemplate.Items.Count > 0 Then
            cmsTemplate.Items.Add(New ToolStripSeparator)
        End If
        cmsTemplate.Items.Add(getMessage("ตั้งค่า Template"))
        ' Count > 1 means at least one template precedes the settings entry; then the first
        ' template becomes the default when none is flagged.
        If defaultTemplate = "" AndAlso cmsTemplate.Items.Count > 1 Then defaultTemplate = cmsTemplate.Items(0).Tag.ToString
    End Sub

    ''' <summary>
    ''' Numbers worksheet rows from 1 in grid order. A row that fails gets a warning and is skipped
    ''' without using up a number.
    ''' </summary>
    Private Sub Reload_LineNumber()
        'gen เลขบรรทัด
        FunctionID = 5
        Dim iLineNum As Integer = 1

        For Each dgvRow As DataGridViewRow In dgvWorkSheet.Rows
            Try
                dgvRow.Cells("LineNumber").Value = iLineNum.ToString
                iLineNum += 1
            Catch ex As Exception
                Dim ErrorMessage As String = getMessage("Line number มีค่าว่าง")
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "07", formID, FunctionID, "1") & vbNewLine & ErrorMessage, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End Try
        Next
    End Sub

End Class
