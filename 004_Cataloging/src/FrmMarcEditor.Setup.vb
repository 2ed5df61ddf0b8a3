' Sets up the MARC bibliographic editor form and switches it between modes such as new, edit, copy
' and view. The constructor loads MARC support data, worksheet style, authority tags and the
' officer's templates, then fills the worksheet from the default template. Each getForm overload
' or NewBib records the mode, updates the title and context menu, loads or resets the record, and
' ends with SetEditorMenu so the menu control shows the same BibID and mode. For stored records,
' background workers fetch union, index and status data, while history and OPAC status are read
' directly from the database.
Imports System.Text.RegularExpressions
Imports BelsaVik
Imports BelsaVik.Database
Imports System.Globalization
Imports Oracle.ManagedDataAccess.Client

Partial Public Class FrmMarcEditor
    Inherits _inheritForm
    Implements ItfMarcEditor

#Region "Members"

    Private draftFilename As String = ""
    Private _BibID As String
    Public ReadOnly Property BibID As String Implements ItfMarcEditor.BibID
        Get
            Return _BibID
        End Get
    End Property

    Private _SaveCompleted As Boolean
    Public ReadOnly Property SaveCompleted As Boolean Implements ItfMarcEditor.SaveCompleted
        Get
            Return _SaveCompleted
        End Get
    End Property

    ''' <summary>
    ''' Starts as AddNew, so style and template loading in the constructor always run as for a new
    ''' record; getForm or NewBib changes it later.
    ''' </summary>
    Private _mode As OpenBibMode = OpenBibMode.AddNew
    Private _source As RecordSource = RecordSource.LocalOPAC
    ''' <summary>
    ''' A working folder name of the user ID followed by a 14-digit timestamp; getForm replaces it
    ''' with the BibID for Edit and DefaultAddNew.
    ''' </summary>
    Private tmpFolder As String = Member.Users.UserID & Now.ToString("yyyyMMddhhmmss")
    Private HtAuthControl As New Hashtable

#End Region

    Public Sub New()
        ' The parameterless form opens records from the local OPAC.
        Me.New(RecordSource.LocalOPAC)
    End Sub

    Public Sub New(ByVal source As RecordSource)
        InitializeComponent()
        _source = source
        tmpFolder = Member.Users.UserID & Now.ToString("yyyyMMddhhmmss")
        ' The order matters: setMARCData runs before VerifyTag reads mngfile.Data, and
        ' getAllTemplate sets defaultTemplate before loadTemplate uses it.
        mngfile = New ManageFile
        setMARCData()
        verify = New VerifyTag(mngfile.Data)
        setWebPattern()

        setWorksheetStyle()
        LoadAuthControlTag()
        getAllTemplate()
        loadTemplate(defaultTemplate)
        SetEditorMenu()
    End Sub

#Region "Interface"

    ''' <summary>
    ''' Copies the current BibID and mode into the editor menu; every mode change ends with a call
    ''' here so the menu and the form agree.
    ''' </summary>
    Public Sub SetEditorMenu() Implements ItfMarcEditor.SetEditorMenu
        mnuEditor.BibID = _BibID
        mnuEditor.WorkMode = _mode

    End Sub

    ''' <summary>
    ''' Resets to a blank new record from the local OPAC and clears the delete, union and index
    ''' flags, but leaves the worksheet rows as they are; returns the form itself so a caller can
    ''' show it at once.
    ''' </summary>
    Public Function NewBib() As Form Implements ItfMarcEditor.NewBib
        _BibID = ""
        _mode = OpenBibMode.AddNew
        _source = RecordSource.LocalOPAC
        chkDelete.Checked = False
        chkUnion.Checked = False
        chkIndex.Checked = False

        updateMode(_mode)
        setMenu(_mode)
        SetEditorMenu()
        Return Me
    End Function

    Public Function getForm(ByVal bibid As String, ByVal m As OpenBibMode) As Form Implements ItfMarcEditor.getForm
        ' A record opened for edit is held (lib_bibhandle) until the editor closes; one that
        ' another officer holds opens for view only.
        If m = OpenBibMode.Edit AndAlso Not GlobalFunction.checkBibHandle(bibid) Then m = OpenBibMode.Reference
        _mode = m
        ' Only modes that open an existing record keep the ID; AddNew and CopyNew leave _BibID
        ' unchanged. Each worker starts only when idle, because RunWorkerAsync throws on a busy
        ' BackgroundWorker.
        If bibid <> "" AndAlso m <> OpenBibMode.AddNew AndAlso m <> OpenBibMode.CopyNew Then
            _BibID = bibid
            If Parameters.getParamBool("EnableUC") Then If Not bgwUnion.IsBusy Then bgwUnion.RunWorkerAsync(bibid)
            If Not bgwIndex.IsBusy Then bgwIndex.RunWorkerAsync(bibid)
            If Not bgwStatus.IsBusy Then bgwStatus.RunWorkerAsync(bibid)
        End If

        updateMode(_mode)
        setMenu(_mode)
        loadMARC(bibid, m)

        ' History and OPAC status are shown only for Edit, DefaultAddNew or Reference, and only
        ' when the record comes from the local OPAC.
        Dim isReference As Boolean
        Select Case m
            Case OpenBibMode.Edit, OpenBibMode.DefaultAddNew, OpenBibMode.Reference
                isReference = _source = RecordSource.LocalOPAC
            Case Else
                isReference = False
        End Select

        If isReference Then
            txtBibID.Text = _BibID
            getBibHistory(_BibID)
            getBibStatus(_BibID)
        End If

        ' Edit and DefaultAddNew name the working folder after the record, so repeated opens of
        ' one record share it; other modes get a fresh user-and-time name.
        If _mode = OpenBibMode.Edit OrElse _mode = OpenBibMode.DefaultAddNew Then
            tmpFolder = _BibID
        Else
            tmpFolder = Member.Users.UserID & Now.ToString("yyyyMMddhhmmss")
        End If
        SetEditorMenu()

        Return Me
    End Function
    ''' <summary>
    ''' Loads a record from raw MARC bytes. Unlike the ID overload, it does not set _BibID: it keeps
    ''' the ID from an earlier load, and it skips the workers only for AddNew.
    ''' </summary>
    Public Function getForm(ByVal marc As Byte(), ByVal m As OpenBibMode) As Form Implements ItfMarcEditor.getForm
        _mode = m
        If Me.BibID <> "" AndAlso m <> OpenBibMode.AddNew Then
            If Parameters.getParamBool("EnableUC") Then If Not bgwUnion.IsBusy Then bgwUnion.RunWorkerAsync(Me.BibID)
            If Not bgwIndex.IsBusy Then bgwIndex.RunWorkerAsync(Me.BibID)
            If Not bgwStatus.IsBusy Then bgwStatus.RunWorkerAsync(Me.BibID)
        End If


        updateMode(_mode)
        setMenu(_mode)
        loadMARC(marc, m)

        Dim isReference As Boolean
        Select Case m
            Case OpenBibMode.Edit, OpenBibMode.DefaultAddNew, OpenBibMode.Reference
                isReference = _source = RecordSource.LocalOPAC
            Case Else
                isReference = False
        End Select

        If isReference Then
            txtBibID.Text = _BibID
            getBibHistory(_BibID)
            getBibStatus(_BibID)
        End If

        If _mode = OpenBibMode.Edit OrElse _mode = OpenBibMode.DefaultAddNew Then
            tmpFolder = _BibID
        Else
            tmpFolder = Member.Users.UserID & Now.ToString("yyyyMMddhhmmss")
        End If
        SetEditorMenu()
        Return Me
    End Function


    ''' <summary>
    ''' Reads the lib_fileurl row for a group as "url|download" and splits it into the two ByRef
    ''' paths; for example "a|b" gives picPath "a" and dwnPath "b". On a query error or no row, both
    ''' arguments stay unchanged.
    ''' </summary>
    Private Sub getUrlPath(group As String, ByRef picPath As String, ByRef dwnPath As String)

        Dim [lib] As New DbExecute
        Dim script As String = "select url||'|'||download from lib_fileurl where groupname=:GroupName "
        Dim param As SQLParam() = {New SQLParam(":GroupName", group, OracleDbType.Varchar2, 100)}
        Dim pid As String = [lib].GetResult(script, param)
        If pid = "" AndAlso [lib].GetError <> "" Then
            ' Error messages begin with a four-part code built from a prefix, formID and a step
            ' number, followed by the database error text.
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "00", formID, 1, "1") & vbCrLf & [lib].GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        If pid = "" Then Exit Sub
        picPath = pid.Split("|"c)(0)
        dwnPath = pid.Split("|"c)(1)
    End Sub

    ''' <summary>
    ''' Sets the window title and the mode label for each mode; edit, copy and view titles include
    ''' the current BibID.
    ''' </summary>
    Private Sub updateMode(ByVal m As OpenBibMode)
        Select Case m
            Case OpenBibMode.AddNew
                Me.Text = getMessage("สร้างระเบียนบรรณานุกรมใหม่")
                lblMode.Text = getMessage("โหมด : สร้างระเบียนใหม่")
            Case OpenBibMode.Edit
                Me.Text = getMessage("แก้ไขระเบียนบรรณานุกรม {0}", _BibID)
                lblMode.Text = getMessage("โหมด : แก้ไขระเบียน")
            Case OpenBibMode.CopyNew
                Me.Text = getMessage("คัดลอกระเบียนบรรณานุกรม {0}", _BibID)
                lblMode.Text = getMessage("โหมด : คัดลอกระเบียน")
            Case OpenBibMode.DefaultAddNew
                Me.Text = getMessage("ลงทะะเบียนบรรณานุกรมเบื้องต้น")
                lblMode.Text = getMessage("โหมด : ลงทะะเบียนเบื้องต้น")
            Case OpenBibMode.Reference
                Me.Text = getMessage("แสดงระเบียนบรรณานุกรม {0}", _BibID)
                lblMode.Text = getMessage("โหมด : แสดงระเบียน")
            Case OpenBibMode.Unknown
                Me.Text = getMessage("เปิดแฟ้มข้อมูลระเบียนบรรณานุกรม")
                lblMode.Text = getMessage("โหมด : เปิดแฟ้มข้อมูล")
        End Select
    End Sub

    Private Sub setMenu(ByVal m As OpenBibMode)
        ' View mode disables adding, removing and replacing tags and inserting symbols; every
        ' other mode enables them.
        Dim isenabled As Boolean = m <> OpenBibMode.Reference
        cmiAddTag.Enabled = isenabled
        cmiRemTag.Enabled = isenabled
        cmiRepTag.Enabled = isenabled
        cmiSymbol.Enabled = isenabled
    End Sub

    ''' <summary>
    ''' Maps a display-format name to a regex for one line of tagged MARC text in that layout. Every
    ''' pattern except "INNOPAC UnNormalform", which matches a line starting with a space, is
    ''' anchored at ^ and begins with a three-digit tag.
    ''' </summary>
    Private Sub setWebPattern()
        webPattern = New Dictionary(Of String, String)
        webPattern.Add("Magic", "^\d{3}[ ][ ][\t].{2,5}[^\t][\t].+[^\t]")
        webPattern.Add("INNOPAC UnNormalform", "^[ ].+")
        webPattern.Add("INNOPAC", "^\d{3}[ ][ ][ ][ ]+[0-9A-Za-z_. ]+[\n]|^\d{3}[ ][^\t].+[^\t].[ ]")
        webPattern.Add("Horizon", "^\d{3}[:][ ][\t][\n\r]")
        webPattern.Add("LC", "^\d{3}[ ][\t]+[0-9A-Za-z_. ]+\n|^\d{3}[ ][\t]..[ ].+[\n]|^\d{3}[ ][\t]..[ ].+")
        webPattern.Add("VTLS", "^\d{3}[ ][\t]..[\t]..[\t].+[\n]|^\d{3}[ ][\t]..[\t]..[\t].+")
        webPattern.Add("NORVILOR AutoLib", "^\d{3}[\t].[\t].[\t].+[\n]|^\d{3}[\t].[\t].[\t].+")
    End Sub

    ''' <summary>
    ''' Applies the saved font, background colour and grid setting, and syncs the sort and grid
    ''' buttons. Any failure is shown as a warning so the constructor still finishes.
    ''' </summary>
    Private Sub setWorksheetStyle()
        Try

            dgvWorkSheet.Font = LocalSettings.Default.WorksheetFont
            dgvWorkSheet.BackgroundColor = LocalSettings.Default.WorksheetBackColor
            dgvWorkSheet.DefaultCellStyle.BackColor = LocalSettings.Default.WorksheetBackColor

            If LocalSettings.Default.WorksheetGrid Then
                dgvWorkSheet.CellBorderStyle = DataGridViewCellBorderStyle.Single
            Else
                dgvWorkSheet.CellBorderStyle = DataGridViewCellBorderStyle.None
            End If

            'Tag Sorting 
            mnuEditor.btnSort.SelectState = LocalSettings.Default.WorksheetSort
            mnuEditor.btnGrid.SelectState = LocalSettings.Default.WorksheetGrid
            ' Move up and move down are off while sorting is on or in Reference mode. During
            ' construction _mode is still AddNew, so only the sort setting counts there.
            If LocalSettings.Default.WorksheetSort OrElse _mode = OpenBibMode.Reference Then
                mnuEditor.btnMoveDown.Enabled = False
                mnuEditor.btnMoveUp.Enabled = False
            Else
                mnuEditor.btnMoveDown.Enabled = True
                mnuEditor.btnMoveUp.Enabled = True
            End If
        Catch ex As Exception
            MessageBox.Show(getMessage("ไม่สามารถเรียกใช้รูปแบบที่กำหนดได้ เนื่องจาก {0}", ex.ToString), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try

    End Sub

    Private Sub getBibHistory(ByVal bibid As String)
        Dim [lib] As New DbExecute, script As String = ""
        ' The decode puts catalog actions 1, 23 and 32 in group 1, shown as the creation date, and
        ' all other actions in group 2, shown as the last update. Each group keeps the latest
        ' date-time string.
        script = "select max(dateact||' '||timeact) lastdate, decode(catactid,1,1,23,1,32,1,2) action from lib_bibhistory "
        script += "where bibid=:BibID group by decode(catactid,1,1,23,1,32,1,2)"
        Dim param As SQLParam() = {New SQLParam(":BibID", bibid, OracleDbType.Varchar2, 100)}
        Dim dt As DataTable = [lib].GetRows(script, param)
        If dt Is Nothing Then
            Dim msg As String = [lib].GetError
            If msg <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "00", formID, 6, "1") & vbCrLf & msg, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
            Exit Sub
        End If
        For Each r As DataRow In dt.Rows
            Select Case r.Item("action").ToString
                Case "1"
                    ' The stored "yyyyMMdd HHmmss" text is parsed with th-TH culture, whose
                    ' default calendar is Thai Buddhist, so the stored year is read in that era.
                    lblCreate.Text = "วันที่สร้าง :  " & Date.ParseExact(r.Item("lastdate").ToString, "yyyyMMdd HHmmss", New CultureInfo("th-TH")).ToString("dd/MM/yyyy HH:mm:ss")
                Case "2"
                    lblUpdate.Text = "ปรับปรุงล่าสุด : " & Date.ParseExact(r.Item("lastdate").ToString, "yyyyMMdd HHmmss", New CultureInfo("th-TH")).ToString("dd/MM/yyyy HH:mm:ss")
            End Select
        Next
    End Sub

    Private Sub getBibStatus(ByVal bibid As String)
        Dim [lib] As New DbExecute, script As String = ""
        script = "select bibstatusid from lib_bibinfo where bibid=:BibID "
        Dim param As SQLParam() = {New SQLParam(":BibID", bibid, OracleDbType.Varchar2, 100)}

        Dim sid As String = [lib].GetResult(script, param)
        If sid = "" Then
            Dim msg As String = [lib].GetError
            If msg <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "02", formID, 7, "1") & vbCrLf & msg, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        End If
        ' The OPAC box is cleared only when the status ID is "2"; a missing row with no error
        ' leaves sid empty and the box checked.
        chkOpac.Checked = sid <> "2"

    End Sub

    Private Sub getAllTemplate()
        Dim [lib] As New DbExecute, script As String = ""
        ' Lists MARC templates that the officer owns or that are shared, left-joined to the
        ' officer's default choice. The sort key starts with '0' for the default and '1' for
        ' others, so the default comes first and the rest follow by lower-cased name.
        script = "select a.templateid, a.templatename, decode(b.templateid, null, 'N', 'Y') isdefault, a.ownerid, a.shared from "
        script += "(select templateid, templatename, ownerid, shared from lib_template "
        script += "where templatetype=:templatetype1 and (ownerid=:ownerid or shared='Y')) a left join "
        script += "(select templateid from lib_templatedefault where templatetype=:templatetype2 and officerid=:officerid) b on a.templateid=b.templateid "
        script += "order by decode(b.templateid, null, '1', '0')||lower(a.templatename) "
        Dim param As SQLParam() = {New SQLParam(":templatetype1 ", CStr(EnumTemplateType.MARC), OracleDbType.Varchar2, 100), New SQLParam(":ownerid", Member.Users.UserID, OracleDbType.Varchar2, 100),
                                   New SQLParam(":templatetype2", CStr(EnumTemplateType.MARC), OracleDbType.Varchar2, 100), New SQLParam(":officerid", Member.Users.UserID, OracleDbType.Varchar2, 100)}
        Dim dt As DataTable = [lib].GetRows(script, param)
        Dim msg As String = [lib].GetError
        If msg <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "02", formID, 8, "1") & vbCrLf & msg, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' With no templates, defaultTemplate keeps its prior value; otherwise it is the row
        ' flagged "Y", or else the first row.
        If dt.Rows.Count = 0 Then Exit Sub
        Dim defaultRow As DataRow = dt.AsEnumerable.FirstOrDefault(Function(r) r.Item("isdefault").ToString = "Y")
        If defaultRow IsNot Nothing Then defaultTemplate = defaultRow.Item("templateid").ToString Else defaultTemplate = dt.Rows(0).Item("templateid").ToString
        mnuEditor.Templates = dt
    End Sub

    ''' <summary>
    ''' Does nothing in Reference mode. The union adds the template's leader as a pseudo-row with
    ''' tagid "ldr", its text in the subfield column and require set to 1.
    ''' </summary>
    Private Sub loadTemplate(ByVal templateid As String)
        If _mode = OpenBibMode.Reference Then Exit Sub
        Dim [lib] As New DbExecute, script As String = ""
        script = "select tagid, indicator1, indicator2, subfield, require from lib_templatedata where templateid=:DTempID "
        script += "union all "
        script += "select 'ldr', '', '', leader, 1 from lib_template where templateid=:LTempID "
        Dim param As SQLParam() = {New SQLParam(":DTempID", templateid, OracleDbType.Varchar2, 100), New SQLParam(":LTempID", templateid, OracleDbType.Varchar2, 100)}
        Dim dt As DataTable = [lib].GetRows(script, param)

        If dt Is Nothing Then
            Dim msg As String = [lib].GetError
            If msg <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "02", formID, 9, "1") & vbCrLf & msg, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        End If
        ' If the template has no rows, the fixed rows of lib_initemplate with type 1 and subtype
        ' 101 are used instead.
        If dt Is Nothing OrElse dt.Rows.Count = 0 Then
            script = "select tagid, indicator1, indicator2, subfield, require from lib_initemplate where type=1 and subtype=101 "
            dt = [lib].GetRows(script)
            If dt Is Nothing Then
                Dim msg As String = [lib].GetError
                If msg <> "" Then
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "02", formID, 9, "2") & vbCrLf & msg, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If
            End If
        End If

        'Load leader
        Dim leader As String = dt.AsEnumerable.First(Function(r) r.Item("tagid").ToString.ToLower = "ldr")("subfield").ToString
        txtLeader.Text = leader

        ' Mid is 1-based, so position 7 is leader byte 06 and position 8 is byte 07. FindString
        ' returns -1 when nothing matches, and Math.Max turns that into the first entry.
        cmbLeader06.SelectedIndex = Math.Max(cmbLeader06.FindString(Mid(txtLeader.Text, 7, 1)), 0)
        cmbLeader07.SelectedIndex = Math.Max(cmbLeader07.FindString(Mid(txtLeader.Text, 8, 1)), 0)

        ' Commits any cell still being edited before the rows are cleared and rebuilt.
        dgvWorkSheet.EndEdit()

        requireTags = New List(Of String)
        dgvWorkSheet.Rows.Clear()
        For dr As Integer = 0 To dt.Rows.Count - 1
            Dim tagid As String = dt.Rows(dr).Item("tagid").ToString
            Dim ind1 As String = dt.Rows(dr).Item("indicator1").ToString
            Dim ind2 As String = dt.Rows(dr).Item("indicator2").ToString
            Dim text As String = dt.Rows(dr).Item("subfield").ToString

            If tagid.ToLower = "ldr" Then Continue For
            ' Tags are compared as strings, so three-digit tags "001" to "009" count as control
            ' fields and take no indicators; "010" and higher keep them.
            If tagid <= "009" Then
                ind1 = ""
                ind2 = ""
            Else
                ' An empty indicator becomes a single space and a longer one is cut to its first
                ' character; "" gives " " and "1" stays "1".
                ind1 = (ind1 & " ").First
                ind2 = (ind2 & " ").First
            End If

            performAddTag(tagid, ind1, ind2, text, "", dgvWorkSheet.Rows.Count + 1)
            ' Each required tag is added to requireTags once, even when the template repeats it.
            If dt.Rows(dr).Item("require").ToString = "1" And requireTags.Contains(tagid) = False Then requireTags.Add(tagid)
        Next
    End Sub

#End Region


End Class
