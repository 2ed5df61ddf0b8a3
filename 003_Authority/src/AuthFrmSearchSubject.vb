' Lets the user look up authority subject headings of one authority type and return the chosen
' ones to the calling form, creating a new authority record when nothing matches and creation is
' allowed. SearchSubject builds a SQL query from the search text, fills dgvListSubject with one
' row per hit, and uses the status icons that the Load handler puts in dt_st_pic. With SelectFlag
' 0, clicking a row fills the Return fields read through the ReturnID, ReturnAuthSubject,
' ReturnAuthSubjectMARC and ReturnAuthSubjectTag properties. With SelectFlag 1, OK copies every
' checked row into ReturnRecord, read through ReturnListRec. The caller reads these after the
' dialog ends with OK.
Imports BelsaVik
Imports BelsaVik.Member
Public Class AuthFrmSearchSubject
    Dim strSQL As String
    Dim dt As DataTable

    'Variable
    Dim Alert_Not_Found As String = "Search result not found"
    Dim Alert_Insert As String = "Please insert subject"
    Dim ReturnAuthID As String = "", ReturnSubject As String = "", ReturnAuthTag As String = "", ReturnSubjectMARC As String = ""    'ใช้เก็บค่าของหัวเรื่องที่ถูกเลือกไว้สำหรับส่งค่ากลับไป
    Dim AuthorityTypeID As String = ""  'ใช้เก็บรหัสประเภทของระเบียน
    ''' <summary>
    ''' These defaults are what the caller gets until a grid row is clicked in single-select mode.
    ''' </summary>
    Dim ReturnINDC1 As String = " ", ReturnINDC2 As String = " ", ReturnLangCode As String = "oth"
    Dim SelectFlag As Integer = 0       'ใช้มาจากหน้าเพิ่ม\แก้ไขข้อมูลรายการ
    Dim CreateFlag As Integer = 0       'สำหรับตรวจสอบว่าจะให้มีการสร้างระเบียนนี้ได้หรือไม่
    ''' <summary>
    ''' Stays Nothing unless OK is pressed with SelectFlag 1.
    ''' </summary>
    Dim ReturnRecord As DataTable       'ใช้ในการส่งค่ากลับ เมื่อเลือก
    ''' <summary>
    ''' Excluded from the search results, so the record being edited is never offered as its own
    ''' match.
    ''' </summary>
    Dim AuthorityID As String           'ใช้เก็บรหัสของ Authority
    'Select flag, 0=Return id and subject in control
    'Select flag, 1=Return id and subject in datagrid view
    Dim AuthorityTag As String = "150"
    Dim FCCV As New fcConvertView
    Dim FCGAR As New FcGenerateAuthRec
    Dim FCP As New FcProcess
    Dim dt_st_pic As New DataTable

    ''' <summary>
    ''' type_id limits the search to one TYPEID, and auth_id is the record to leave out of results.
    ''' A nonzero auto_create_flag shows Button1 and lets an empty search offer to create a record.
    ''' auth_tag is passed on when a new record is generated.
    ''' </summary>
    Public Sub New(ByVal type_id As String, ByVal select_flag As Integer, ByVal auth_id As String, ByVal auto_create_flag As Integer, ByVal auth_tag As String)
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        AuthorityTypeID = type_id
        SelectFlag = select_flag
        AuthorityID = auth_id
        CreateFlag = auto_create_flag
        AuthorityTag = auth_tag
        Me.Text = "สืบค้นระเบียนหลักฐานหัวเรื่อง"
    End Sub

    Private Sub AuthFrmSearchSubject_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If CreateFlag = 0 Then
            Me.Button1.Visible = False
        End If

        ' Row index equals the AUTHSTATUS value 0 to 3, so SearchSubject can pick an icon with
        ' Rows(i).
        dt_st_pic.Columns.Add("authid", GetType(String))
        dt_st_pic.Columns.Add("authsymbol", GetType(Bitmap))
        dt_st_pic.Rows.Add("0", My.Resources.auth_delete16x16)
        dt_st_pic.Rows.Add("1", My.Resources.auth_incomplete16x16)
        dt_st_pic.Rows.Add("2", My.Resources.auth_complete16x161)
        dt_st_pic.Rows.Add("3", My.Resources.auth_merged16x16)

    End Sub

    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        SearchSubject("search")
    End Sub

    ''' <summary>
    ''' event_flag "add" asks for an exact match and stays silent when nothing is found. Any other
    ''' value asks for a prefix match, and only "search" may then show a message or create a record.
    ''' </summary>
    Sub SearchSubject(ByVal event_flag As String)
        ' An empty box leaves the grid as it was, because the clear below is skipped.
        If txtSearchSubject.Text = "" Then
            MessageBox.Show(Alert_Insert, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        Me.dgvListSubject.Rows.Clear()

        strSQL = "select a.AUTHID, a.AUTHVIEWOPAC, a.AUTHVIEWCATALOG, a.AUTHTAG, a.AUTHINDC1, a.AUTHINDC2, a.AUTHLANG, a.AUTHSTATUS, a.HEADINGSTATUS, b.TYPENAMEENG"
        strSQL += " from LIB_AUTHMAIN a, LIB_AUTHTYPE b"

        If event_flag = "add" Then
            ' Both sides are lowercased and stripped of spaces before comparing, so "World War"
            ' becomes "worldwar" and equals a stored "World  war". Quotes are doubled to keep the
            ' literal intact.
            strSQL += " where (lower(replace(a.AUTHVIEWOPAC,' ','')) = '" + txtSearchSubject.Text.ToLower.Replace(" ", "").Replace("'", "''").ToString() + "' "
            strSQL += " or lower(replace(a.AUTHVIEWCATALOG,' ','')) = '" + txtSearchSubject.Text.ToLower.Replace(" ", "").Replace("'", "''").ToString() + "') "
        Else
            ' Prefix match on the same normalized form: "worldwar" also finds "World War II".
            strSQL += " where (lower(replace(a.AUTHVIEWOPAC,' ','')) like '" + txtSearchSubject.Text.ToLower.Replace(" ", "").Replace("'", "''").ToString() + "%' "
            strSQL += " or lower(replace(a.AUTHVIEWCATALOG,' ','')) like '" + txtSearchSubject.Text.ToLower.Replace(" ", "").Replace("'", "''").ToString() + "%') "
        End If

        strSQL += " and a.typeid = '" & QuoteLiteral(AuthorityTypeID) & "'"
        strSQL += " and a.AUTHID <> '" + QuoteLiteral(AuthorityID) + "' "
        ' Joins each authority to its type so TYPENAMEENG can be shown.
        strSQL += " and a.TYPEID = b.TYPEID "
        strSQL += " order by lower(a.AUTHVIEWOPAC) ASC"

        Dim db As New BelsaVik.Database.DbExecute
        dt = db.GetRows(strSQL)

        If dt.Rows.Count > 0 Then
            ' Declared outside the loop, so a status other than 0 to 3 reuses the previous row's
            ' icon, or icon 0 on the first row.
            Dim i As Integer = 0
            For Each dr As DataRow In dt.Rows
                Dim authstatus As String = dr.Item("AUTHSTATUS").ToString()
                Select Case authstatus
                    Case "0"
                        i = 0
                    Case "1"
                        i = 1
                    Case "2"
                        i = 2
                    Case "3"
                        i = 3
                End Select

                ' Values are added by position, so their order must match the grid's designer
                ' column order: check box, icon, tag, id, then the OPAC and catalog views,
                ' indicators, language, heading status and type name.
                Me.dgvListSubject.Rows.Add(False, dt_st_pic.Rows(i).Item("authsymbol"), dr.Item("AUTHTAG").ToString(), dr.Item("AUTHID").ToString(), dr.Item("AUTHVIEWOPAC").ToString(), dr.Item("AUTHVIEWCATALOG").ToString(), dr.Item("AUTHINDC1").ToString(), dr.Item("AUTHINDC2").ToString(), dr.Item("AUTHLANG").ToString(), dr.Item("HEADINGSTATUS").ToString(), dr.Item("TYPENAMEENG").ToString())
            Next
        Else
            If event_flag = "search" Then
                If CreateFlag = 0 Then
                    MessageBox.Show(Alert_Not_Found, "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Else
                    Select Case MessageBox.Show("Not found record, do you want to create authority record?", "", MessageBoxButtons.OKCancel, MessageBoxIcon.Question)
                        Case Windows.Forms.DialogResult.OK
                            ' The text is reformatted for the tag before the record is generated,
                            ' so the grid shows the stored form.
                            Me.txtSearchSubject.Text = FCCV.Verify_Format(Me.txtSearchSubject.Text, AuthorityTag)

                            ' The first argument pairs are the type and tag, then blank indicators
                            ' and the heading text. The returned id becomes the new row's AUTHID.
                            Dim new_id As String = FCGAR.Generate_Authority(AuthorityTypeID, AuthorityTag, " ", " ", txtSearchSubject.Text, "0", "", "", True, "2")
                            ' The history entry is held before the row is added and is updated
                            ' right after, using the id it returns.
                            Dim new_id2 As String = FCP.HoldAuthHistory(new_id, Users.UserID, "6")

                            Dim newLCSH As String = FCCV.ConvertToAuthHeading(Me.txtSearchSubject.Text, AuthorityTypeID, AuthorityTag)
                            Dim AuthLang As String = FCGAR.GetAuthLang(new_id)
                            ' The new row is pre-checked. Its tag swaps the first digit for 5, so
                            ' "150" shows as "550". Indicators show "#", and the type-name column
                            ' is left empty.
                            Me.dgvListSubject.Rows.Add(True, dt_st_pic.Rows(1).Item("authsymbol"), "5" + AuthorityTag.Substring(1).ToString(), new_id, newLCSH, Me.txtSearchSubject.Text, "#", "#", AuthLang, "0")
                            FCP.UpdateAuthHistory(new_id2, "")

                        Case Windows.Forms.DialogResult.Cancel

                    End Select
                End If
            End If
        End If

    End Sub

    Private Function QuoteLiteral(ByVal value As String) As String
        ' Lets a Nothing type or id still produce a valid empty literal.
        If value Is Nothing Then Return ""
        Return value.Replace("'", "''")
    End Function

    Private Sub cbHeadingView_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbHeadingView.CheckedChanged
        CheckShow("HDNG")
    End Sub

    Private Sub cbMARCView_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbMARCView.CheckedChanged
        CheckShow("MARC")
    End Sub

    Private Sub CheckShow(ByVal change_flag As String)
        ' Any failure, such as a missing column name, is ignored so toggling a check box never
        ' raises an error.
        Try
            If change_flag = "HDNG" Then
                If cbHeadingView.Checked Then
                    Me.dgvListSubject.Columns("subject_LCSH").Visible = True
                Else
                    Me.dgvListSubject.Columns("subject_LCSH").Visible = False
                End If
            End If

            If change_flag = "MARC" Then
                If cbMARCView.Checked Then
                    Me.dgvListSubject.Columns("subject_MARC").Visible = True
                Else
                    Me.dgvListSubject.Columns("subject_MARC").Visible = False
                End If
            End If
        Catch ex As Exception

        End Try

        ' Lets the grid repaint at once after the column change.
        Application.DoEvents()
    End Sub

    Private Sub txtSearchSubject_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSearchSubject.KeyDown
        If e.KeyCode = Keys.Enter Then
            SearchSubject("search")
        End If
    End Sub

    Private Sub btnCancle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancle.Click
        Me.Close()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' Only multi-select mode builds a table. In single-select mode the caller uses the fields
        ' set by the cell click.
        If SelectFlag = 1 Then
            ReturnRecord = New DataTable("ReturnRecord")
            ReturnRecord.Columns.Add("AuthID", GetType(String))
            ReturnRecord.Columns.Add("TagID", GetType(String))
            ReturnRecord.Columns.Add("ViewCatalog", GetType(String))
            ReturnRecord.Columns.Add("ViewOpac", GetType(String))
            ReturnRecord.Columns.Add("Indc1", GetType(String))
            ReturnRecord.Columns.Add("Indc2", GetType(String))
            ReturnRecord.Columns.Add("LangCode", GetType(String))
            ReturnRecord.Columns.Add("HSt", GetType(String))  '17/11/2015
            For Each rowview As DataGridViewRow In dgvListSubject.Rows
                ' CBool turns an unset check cell into False, so unchecked rows are skipped.
                If CBool(rowview.Cells(0).Value) = True Then
                    ' The catalog view is read from subject_MARC and the OPAC view from
                    ' subject_LCSH, matching the order SearchSubject uses.
                    ReturnRecord.Rows.Add(rowview.Cells("subject_id").Value.ToString, rowview.Cells("subject_Tag").Value.ToString, rowview.Cells("subject_MARC").Value.ToString, rowview.Cells("subject_LCSH").Value.ToString, rowview.Cells("subject_INDC1").Value.ToString, rowview.Cells("subject_INDC2").Value.ToString, rowview.Cells("AuthLang").Value.ToString, rowview.Cells("HSt").Value.ToString)
                End If
            Next
        End If

        ' Setting DialogResult closes a form shown with ShowDialog and reports OK to the caller.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK


    End Sub

    Private Sub dgvListSubject_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvListSubject.CellClick
        ' Single-select mode keeps at most one row checked: it clears every box, then checks the
        ' clicked row and copies its values.
        If SelectFlag = 0 Then
            For Each Rowview As DataGridViewRow In dgvListSubject.Rows
                Rowview.Cells(0).Value = False
            Next

            ' A click on the header with no current row leaves all boxes cleared and the Return
            ' fields unchanged.
            If dgvListSubject.CurrentRow Is Nothing Then Exit Sub

            dgvListSubject.CurrentRow.Cells(0).Value = True
            ReturnAuthID = dgvListSubject.CurrentRow.Cells("subject_id").Value.ToString
            ReturnSubject = dgvListSubject.CurrentRow.Cells("subject_LCSH").Value.ToString
            ReturnSubjectMARC = dgvListSubject.CurrentRow.Cells("subject_MARC").Value.ToString
            ReturnAuthTag = dgvListSubject.CurrentRow.Cells("subject_Tag").Value.ToString
            ReturnINDC1 = dgvListSubject.CurrentRow.Cells("subject_INDC1").Value.ToString
            ReturnINDC2 = dgvListSubject.CurrentRow.Cells("subject_INDC2").Value.ToString
            ReturnLangCode = dgvListSubject.CurrentRow.Cells("AuthLang").Value.ToString
        End If
    End Sub

    ''' <summary>
    ''' Empty until a row is clicked with SelectFlag 0.
    ''' </summary>
    Public ReadOnly Property ReturnID() As String
        Get
            Return ReturnAuthID
        End Get
    End Property

    Public ReadOnly Property ReturnAuthSubject() As String
        Get
            Return ReturnSubject
        End Get
    End Property

    Public ReadOnly Property ReturnAuthSubjectMARC() As String
        Get
            Return ReturnSubjectMARC
        End Get
    End Property

    Public ReadOnly Property ReturnAuthSubjectTag() As String
        Get
            Return ReturnAuthTag
        End Get
    End Property

    ''' <summary>
    ''' Nothing unless OK was pressed with SelectFlag 1.
    ''' </summary>
    Public ReadOnly Property ReturnListRec() As DataTable
        Get
            Return ReturnRecord
        End Get
    End Property

    ''' <summary>
    ''' The record is created only when an exact search finds nothing, so an existing heading is not
    ''' created twice.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        SearchSubject("add")

        ' The text check stops creation when SearchSubject exited early on an empty box.
        If Me.dgvListSubject.Rows.Count = 0 AndAlso Me.txtSearchSubject.Text <> "" Then
            Me.txtSearchSubject.Text = FCCV.Verify_Format(Me.txtSearchSubject.Text, AuthorityTag)
            Dim new_id As String = FCGAR.Generate_Authority(AuthorityTypeID, AuthorityTag, " ", " ", txtSearchSubject.Text, "0", "", "", True, "2")
            Dim new_id2 As String = FCP.HoldAuthHistory(new_id, Users.UserID, "6")

            Dim AuthLang As String = FCGAR.GetAuthLang(new_id)
            Dim newLCSH As String = FCCV.ConvertToAuthHeading(Me.txtSearchSubject.Text, AuthorityTypeID, AuthorityTag)
            ' Unlike the search path, this row keeps AuthorityTag unchanged, for example "150".
            Me.dgvListSubject.Rows.Add(True, dt_st_pic.Rows(1).Item("authsymbol"), Me.AuthorityTag, new_id, newLCSH, Me.txtSearchSubject.Text, "#", "#", AuthLang, "0")
            FCP.UpdateAuthHistory(new_id2, "")
        End If
    End Sub

    ''' <summary>
    ''' Affects only rows already in the grid. Rows added later start with their own check value.
    ''' </summary>
    Private Sub cbCheckAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbCheckAll.CheckedChanged
        If cbCheckAll.Checked Then
            For Each Rowview As DataGridViewRow In dgvListSubject.Rows
                Rowview.Cells(0).Value = True
            Next
        Else
            For Each Rowview As DataGridViewRow In dgvListSubject.Rows
                Rowview.Cells(0).Value = False
            Next
        End If
    End Sub
End Class
