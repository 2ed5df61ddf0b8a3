' Builds the list of cross-reference (4xx) entries for one authority heading. The constructor
' shows the heading in dgvHeading and pre-fills dgvSee from a supplied table. Add_See looks up
' each typed term in LIB_AUTHMAIN and adds, creates or rejects entries. Clicking column 6 removes
' a row. btnOK copies every grid row into DtTag4, which callers read through GetData. DtTag4 is
' created in the Load handler, so btnOK depends on Load having run first.
Imports System.Data
Imports System.Windows.Forms

Imports BelsaVik.Database

Public Class AuthFrmManage4xx2
    Inherits BelsaVik._inheritForm 'Superclass

    Dim FCCV As New fcConvertView 'ConvertView
    Dim FCGAR As New FcGenerateAuthRec 'GenerateAuthRec
    Dim AuthorityID As String = "" 'AuthorityID
    Dim SubfieldCode As String = BelsaVik.Library.LibConfig.SubfieldCode 'SubfieldCode
    ''' <summary>
    ''' Default only; the constructor replaces it with auth_type_id, and Add_See passes it to
    ''' Generate_Authority when creating a new record.
    ''' </summary>
    Dim AuthorityTypeID As String = "2" 'AuthorityTypeID
    ''' <summary>
    ''' Default only; the constructor overwrites it with heading_tag. Add_See derives each new 4xx
    ''' tag from it and also uses it to filter matches when several are found.
    ''' </summary>
    Dim AuthorityTag As String = "150" 'Heading tag
    Dim strSQL As String = ""
    Dim dt As DataTable 'สำหรับเก็บแถวข้อมูล
    Dim Alert_Create_See1 As String = "ไม่มีรายการ" 'text ในการ alert user
    Dim Alert_Create_See2 As String = "คุณต้องการบันทึกรายการดังกล่าวเป็นรายการที่ไม่ใช้หรือไม่" 'text ในการ alert user
    Dim Alert_Create_Sim_See1 As String = "รายการ " 'text ในการ alert user
    Dim Alert_Create_Sim_See2 As String = " ถูกสร้างเป็นรายการที่ไม่ใช้ให้กับระเบียนอื่นๆ คุณสามารถสร้างรายการที่ซ้ำกันเพื่อเป็นรายการที่ไม่ใช้ให้กับระเบียน คุณต้องการสร้างรายการที่ไม่ใช้ใหม่หรือไม่" 'text ในการ alert user
    Dim Alert_Not_Create_See As String = "ไม่สามารถสร้างรายการไม่ใช้ดังกล่าวได้ เนื่องจากมีการนำไปใช้เป็นรายการหลักแล้ว" 'text ในการ alert user
    Dim Alert_Create_Sim_See_Rec As String = "พบระเบียนที่เป็นระเบียนหลัก คุณต้องการปรับเปลี่ยนระเบียนให้เป็นรายการที่ไม่ใช้ (Undefined heading) หรือไม่" 'text ในการ alert user
    Dim DtTag4 As DataTable
    ''' <summary>
    ''' Returns Nothing until Load runs. Each OK click appends every grid row again.
    ''' </summary>
    Public ReadOnly Property GetData() As DataTable
        Get
            Return DtTag4
        End Get
    End Property

    Public Sub New(ByVal heading_tag As String, ByVal heading_indc1 As String, ByVal heading_indc2 As String, _
                   ByVal heading_data As String, _
                   ByVal heading_auth_id As String, _
                   ByVal dt_crossref As DataTable, ByVal auth_type_id As String)
        ' This call is required by the designer.
        InitializeComponent()
        ' Heading grid columns in order: tag, indicator 1, indicator 2, data, authority id.
        dgvHeading.Rows.Add(heading_tag, heading_indc1, heading_indc2, heading_data, heading_auth_id)
        AuthorityID = heading_auth_id
        AuthorityTypeID = auth_type_id
        AuthorityTag = heading_tag
        ' dt_crossref must have at least five columns in this order: tag, indicator 1, indicator
        ' 2, content, authority id.
        LoadSee(dt_crossref)
        Me.Text = "จัดการรายการไม่ใช้"
    End Sub

    Private Sub LoadSee(ByVal dt_crossref As DataTable)
        For Each dr1 As DataRow In dt_crossref.Rows
            ' Columns are read by position, and the leading False fills the checkbox column. A
            ' table with fewer than five columns throws here.
            Me.dgvSee.Rows.Add(False, dr1.Item(0).ToString, dr1.Item(1).ToString, dr1.Item(2).ToString, dr1.Item(3).ToString, dr1.Item(4).ToString)
        Next
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click ' add see from
        Call Add_See()
    End Sub

    Protected Sub Add_See()
        strSQL = "select authid, authindc1, authindc2, authtag, authviewcatalog, seestatus, seeid"
        strSQL += " from LIB_AUTHMAIN"
        ' Spaces are removed and case is lowered on both sides, so "New  York" and "new york" both
        ' compare as "newyork". Single quotes are doubled to keep the text a valid SQL literal.
        strSQL += " where (lower(replace(authviewcatalog,' ','')) = '" & Me.txtAddSee.Text.Replace(" ", "").ToString.ToLower.ToString.Replace("'", "''") & "'" 'because not allow space character
        strSQL += " or lower(replace(authviewopac,' ','')) = '" & Me.txtAddSee.Text.Replace(" ", "").ToString.ToLower.ToString.Replace("'", "''") & "')" 'because not allow space character
        ' The parentheses group the two OR tests, so this exclusion of the current heading applies
        ' to a match on either view column.
        strSQL += " and authid <> '" & Replace(AuthorityID, "'", "''") & "' " 'not take current record
        strSQL += " order by authviewcatalog asc"
        Dim FDBS As New BelsaVik.Database.DbExecute 'DbExecute
        dt = FDBS.GetRows(strSQL) 'Get Data
        ' No match: after confirmation, a new authority record is generated and shown as a
        ' cross-reference.
        If dt.Rows.Count = 0 Then 'if not found any record
            Select Case MessageBox.Show(Alert_Create_See1 & Me.txtAddSee.Text & Alert_Create_See2, "", Windows.Forms.MessageBoxButtons.OKCancel, Windows.Forms.MessageBoxIcon.Question)
                Case Windows.Forms.DialogResult.OK
                    Dim newauthid As String = FCGAR.Generate_Authority(AuthorityTypeID, AuthorityTag, " ", " ", Me.txtAddSee.Text, "1", "", "", True, "2")
                    ' The tag swaps the first digit of the heading tag for 4, so 150 becomes 450.
                    ' "#" stands for blank indicators.
                    Me.dgvSee.Rows.Add(False, "4" & AuthorityTag.Substring(1).ToString, "#", "#", Me.txtAddSee.Text, newauthid)
                Case Windows.Forms.DialogResult.Cancel
                    'nothing 
            End Select
        ElseIf dt.Rows.Count = 1 Then 'if found 1 record
            ' One match: seestatus "1" with an empty seeid is added straight away. A non-empty
            ' seeid only shows a message and adds nothing. Any other seestatus asks for
            ' confirmation first.
            If dt.Rows(0).Item("seestatus").ToString = "1" Then 'Is see or not see (0 = not see, 1 = see)
                If dt.Rows(0).Item("seeid").ToString = "" Then 'Is undefine
                    Me.dgvSee.Rows.Add(False, "4" & dt.Rows(0).Item("authtag").ToString.Substring(1).ToString, dt.Rows(0).Item("authindc1").ToString, dt.Rows(0).Item("authindc2").ToString, dt.Rows(0).Item("authviewcatalog").ToString, dt.Rows(0).Item("authid").ToString)
                Else 'not Is undefine
                    MessageBox.Show("รายการดังกล่าวถูกสร้างเป็นรายการที่ไม่ใช้ของระเบียนอื่น")
                End If
            Else 'not see and is primary record (seestatus = 0)
                'alert user
                Select Case MessageBox.Show(Alert_Create_Sim_See_Rec & Me.txtAddSee.Text & Alert_Create_See2, "", Windows.Forms.MessageBoxButtons.OKCancel, Windows.Forms.MessageBoxIcon.Question)
                    Case Windows.Forms.DialogResult.OK
                        Me.dgvSee.Rows.Add(False, "4" & dt.Rows(0).Item("authtag").ToString.Substring(1).ToString, dt.Rows(0).Item("authindc1").ToString, dt.Rows(0).Item("authindc2").ToString, dt.Rows(0).Item("authviewcatalog").ToString, dt.Rows(0).Item("authid").ToString)
                    Case Windows.Forms.DialogResult.Cancel
                        'nothing 
                End Select
            End If
        Else 'alert more than 1 record
            'alert user
            Dim type_hd As Boolean = False
            ' Several matches: a row is added only if its tag equals the heading tag and no
            ' records link to it. One lookup can therefore add several rows.
            For Each dr As DataRow In dt.Rows
                If dr.Item("authtag").ToString = AuthorityTag Then 'ต้องเป็น heading ประเภทเดียวกัน
                    strSQL = "select count(authlink) From LIB_BIBDIRDF WHERE AUTHLINK = '" & dr.Item("authid").ToString.Replace("'", "''") & "'"

                    Dim FDBSBB As DbExecute = New DbExecute
                    ' GetResult returns the count as one value; CInt turns it into a number.
                    Dim COUNTAUTHIDINBIBDIRDF As Integer = CInt(FDBSBB.GetResult(strSQL))


                    strSQL = "select count(authlink) From LIB_SRLJTAGLIST WHERE AUTHLINK = '" & dr.Item("authid").ToString.Replace("'", "''") & "'"

                    Dim FDBSSR As DbExecute = New DbExecute
                    Dim COUNTAUTHIDINSRLJTAGLIST As Integer = CInt(FDBSSR.GetResult(strSQL))


                    ' Links from both tables are summed, so 0 in LIB_BIBDIRDF plus 2 in
                    ' LIB_SRLJTAGLIST gives 2 and the row is skipped.
                    Dim COUNTAUTHID As Integer = COUNTAUTHIDINBIBDIRDF + COUNTAUTHIDINSRLJTAGLIST

                    If COUNTAUTHID = 0 Then
                        Me.dgvSee.Rows.Add(False, "4" & dr.Item("authtag").ToString.Substring(1).ToString, dr.Item("authindc1").ToString, dr.Item("authindc2").ToString, dr.Item("authviewcatalog").ToString, dr.Item("authid").ToString)
                        type_hd = True
                    End If
                End If
            Next
            ' type_hd stays False when no match passed both tests, so the user is told nothing was
            ' added.
            If Not type_hd Then
                MessageBox.Show(Alert_Not_Create_See, "", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Exclamation)
            End If
        End If
    End Sub

    Private Sub dgvSee_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvSee.CellClick
        'Dell
        Try
            ' Column 6 follows the checkbox column and the five data columns and acts as the
            ' delete column. Any exception in this handler, such as no current row, is silently
            ' ignored.
            Dim col As Integer = Me.dgvSee.CurrentCell.ColumnIndex
            Select Case col
                Case 6
                    Dim dr As DialogResult = MessageBox.Show("Confirm to detele record:" & Me.dgvSee.CurrentRow.Cells("SeeContent").Value.ToString, "", Windows.Forms.MessageBoxButtons.OKCancel, Windows.Forms.MessageBoxIcon.Question)
                    'perform delete 
                    If dr = Windows.Forms.DialogResult.OK Then
                        ' Only the grid row goes; no database record is touched.
                        Me.dgvSee.Rows.RemoveAt(Me.dgvSee.CurrentRow.Index)
                    End If
            End Select
        Catch ex As Exception
        End Try
    End Sub

    Private Sub AuthFrmManage4xx2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Column order matches the btnOK row layout. ColContent always receives an empty string
        ' there.
        DtTag4 = New DataTable("DtTag4")
        DtTag4.Columns.Add("ColTag", GetType(String))
        DtTag4.Columns.Add("ColI1", GetType(String))
        DtTag4.Columns.Add("ColI2", GetType(String))
        DtTag4.Columns.Add("ColData", GetType(String))
        DtTag4.Columns.Add("ColContent", GetType(String))
        DtTag4.Columns.Add("ColAID", GetType(String))
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        For Each drv As DataGridViewRow In Me.dgvSee.Rows
            ' SeeContent goes into ColData; the authority id goes into ColAID.
            DtTag4.Rows.Add(drv.Cells("SeeTag").Value.ToString, _
                            drv.Cells("SeeIndc1").Value.ToString, _
                            drv.Cells("SeeIndc2").Value.ToString, _
                            drv.Cells("SeeContent").Value.ToString, _
                            "", _
                            drv.Cells("SeeAuthID").Value.ToString)
        Next
        ' Setting DialogResult tells the caller to read GetData.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub btnCancle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancle.Click
        ' Closes without filling DtTag4, so GetData stays empty for this session.
        Me.Close()
    End Sub

    Private Sub txtAddSee_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtAddSee.KeyDown
        ' Enter runs the same lookup as Button1, so typing and pressing Enter adds the term
        ' without clicking.
        If e.KeyCode = Windows.Forms.Keys.Enter Then
            Call Add_See()
        End If
    End Sub
End Class
