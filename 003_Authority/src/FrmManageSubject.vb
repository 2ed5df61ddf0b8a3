' Lets the user look up subject authority records by name prefix and link the checked ones to a
' subcategory. The constructor stores the category and subcategory ids and names, then applies
' localized captions. Load shows the names and builds a status-icon table that SearchSubject
' indexes by AUTHSTATUS. SearchSubject runs on Enter or from btnHistory and lists records not yet
' linked to SubCateID. btnOK writes a link row and a tag 072 row for each checked record, then
' closes with OK.
Imports BelsaVik

Public Class FrmManageSubject
    Inherits BelsaVik._inheritForm

    Private Flag As String
    Private CateID As String
    Private SubCateID As String
    Private CateName As String
    Private SubCateName As String

    Private strSQL As String
    Private dt As DataTable
    ''' <summary>
    ''' Set only in btnOK_Click and read by the caller through ReturnStatus.
    ''' </summary>
    Private ReturnSubject As Boolean = False

    Private dict As Dictionary(Of String, String)

    Private Alert_Not_Found As String = "Search result not found"
    Private Alert_Insert As String = "Please insert subject"

    ''' <summary>
    ''' The row index equals the status code 0 to 3. It is filled in Load, so searches only work
    ''' after the form has loaded.
    ''' </summary>
    Private dt_st_pic As New DataTable

    ''' <summary>
    ''' Runs from the constructor after InitializeComponent, so the controls already exist. It also
    ''' replaces the default alert texts with localized ones.
    ''' </summary>
    Public Overrides Sub Refresh()

        MyBase.Refresh()

        Me.Text = getMessage("เพิ่มหัวเรื่อง")

        grpCateName.Text = getMessage("ชื่อหมวดหมู่")
        lblCategoryName.Text = getMessage("หมวดหมู่")
        lblSubCategoryName.Text = getMessage("หมวดหมู่ย่อย")
        grpSubject.Text = getMessage("หัวเรื่อง")
        lblSearchSubject.Text = getMessage("ค้นหาหัวเรื่อง")

        dgvListSubject.Columns("subject_detail").HeaderText = getMessage("หัวเรื่อง")

        btnOK.Text = getMessage("ตกลง")
        btnCancle.Text = getMessage("ยกเลิก")

        Alert_Not_Found = getMessage("ไม่พบผลลัพธ์ที่สืบค้น")
        Alert_Insert = getMessage("กรุณากรอกหัวเรื่อง")
    End Sub

    Public Sub New(ByVal subject_flag As String, ByVal cate_id As String, ByVal cate_name As String, ByVal sub_cate_id As String, ByVal sub_cate_name As String)

        InitializeComponent()
        Me.Flag = subject_flag
        Me.CateID = cate_id
        Me.CateName = cate_name
        Me.SubCateID = sub_cate_id
        Me.SubCateName = sub_cate_name

        Refresh()

    End Sub

    Public ReadOnly Property ReturnStatus As Boolean
        Get
            Return ReturnSubject
        End Get
    End Property

    Public Sub SearchSubject()

        If txtSearchSubject.Text = "" Then
            MessageBox.Show(Alert_Insert, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If

        ' The grid is cleared before querying, so a search that finds nothing leaves the grid
        ' empty.
        dgvListSubject.Rows.Clear()
        strSQL = "select AUTHID, AUTHVIEWOPAC, AUTHSTATUS"
        strSQL += " from lIB_AUTHMAIN"
        ' Spaces and case are stripped on both sides and the input is matched as a prefix, with
        ' single quotes doubled. For example, "Thai Art" becomes "thaiart%", which matches a
        ' stored "thai  art history".
        strSQL += " where lower(replace(AUTHVIEWOPAC,' ','')) like '" & txtSearchSubject.Text.ToLower.Replace(" ", "").Replace("'", "''").ToString & "%' "
        strSQL += " and typeid = '2' and AUTHSTATUS IN ('1','2') and SEESTATUS <> '1'"
        ' Records already linked to this subcategory are excluded, so OK cannot insert a second
        ' identical link.
        strSQL += " and AUTHID not in (select authid from LIB_AUTHLINKCATE"
        strSQL += " where CATEGRPID = '" & SubCateID & "')"

        strSQL += " order by AUTHVIEWOPAC ASC"

        Dim db As New Database.DbExecute
        dt = db.GetRows(strSQL)
        Dim int_status As Integer = 0

        ' The query only admits AUTHSTATUS 1 or 2, so each row takes icon row 1 or 2.
        If dt.Rows.Count > 0 Then
            For Each dr As DataRow In dt.Rows
                Dim strStatus As String = dr("AUTHSTATUS").ToString
                Select Case strStatus
                    Case "0"
                        int_status = 0
                    Case "1"
                        int_status = 1
                    Case "2"
                        int_status = 2
                    Case "3"
                        int_status = 3
                End Select

                ' Columns are check box, icon, id and text. btnOK reads the id through the
                ' "subject_id" column.
                dgvListSubject.Rows.Add(False, dt_st_pic.Rows(int_status).Item("authsymbol"), dr("AUTHID").ToString, dr("AUTHVIEWOPAC").ToString)
            Next
        Else
            MessageBox.Show(Alert_Not_Found, "", MessageBoxButtons.OK, MessageBoxIcon.Information)

            Return
        End If

    End Sub

    Private Sub btnCancle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancle.Click
        Me.Close()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        For Each dgvRows As DataGridViewRow In dgvListSubject.Rows
            ' The check box value's text is converted to Boolean, so only ticked rows are written.
            If dgvRows.Cells(0).Value.ToString Then

                strSQL = "insert into LIB_AUTHLINKCATE(AUTHID, CATEGRPID)"
                strSQL += " values('" & dgvRows.Cells("subject_id").Value.ToString & "' , '" & SubCateID & "')"

                Dim db As New Database.DbExecute
                db.Execute(strSQL)

                ' Each subfield code is preceded by the control character 0x1F: a with CateID, x
                ' with SubCateID, then 2 with WU. With CateID "5" and SubCateID "12", the parts
                ' are a5, x12 and 2WU.
                Dim tag072 As String = ChrW(&H1F) & "a" & CateID & ChrW(&H1F) & "x" & SubCateID & ChrW(&H1F) & "2WU"

                strSQL = "insert into LIB_AUTHACCESSORY(ACCTAG, ACCINDC1, ACCINDC2, ACCCONTENT, ACCLINENUM, AUTHID)"
                strSQL += " values ('072', '#', '#', '" & tag072 & "', '', '" & dgvRows.Cells("subject_id").Value.ToString & "')"

                Dim db2 As New Database.DbExecute
                db2.Execute(strSQL)

            End If
        Next

        ' Set even when no row was ticked.
        ReturnSubject = True
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub txtSearchSubject_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSearchSubject.KeyDown
        If e.KeyCode = Keys.Enter Then
            SearchSubject()
        End If
    End Sub

    Private Sub FrmManageSubject_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblCateName.Text = CateName
        lblSubCateName.Text = SubCateName

        dt_st_pic.Columns.Add("authid", GetType(String))
        dt_st_pic.Columns.Add("authsymbol", GetType(System.Drawing.Bitmap))

        dt_st_pic.Rows.Add("0", My.Resources.auth_delete16x16)
        dt_st_pic.Rows.Add("1", My.Resources.auth_incomplete16x16)
        dt_st_pic.Rows.Add("2", My.Resources.auth_complete16x161)
        dt_st_pic.Rows.Add("3", My.Resources.auth_merged16x16)
    End Sub

    ''' <summary>
    ''' Runs the same search as pressing Enter in the search box.
    ''' </summary>
    Private Sub btnHistory_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnHistory.Click
        SearchSubject()
    End Sub
End Class
