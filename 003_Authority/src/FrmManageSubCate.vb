''' <summary>
''' Shows, adds or edits one sub category row in LIB_AUTHCATEGROUP that belongs to a parent
''' category. The constructor stores the mode and the ids. Load fills the text boxes from the
''' database in view and edit mode. The OK handler first looks for a duplicate name and then runs an
''' update or an insert. Refresh swaps the caption, the button texts and the two alert strings
''' through getMessage, so any alert shown later uses the text it set. After the dialog closes,
''' callers read ReturnStatus to learn whether OK got past its checks.
''' </summary>
Public Class FrmManageSubCate

    Private strSQL As String
    ''' <summary>
    ''' Holds the mode: "view", "insert" or "edit". With any other value, Refresh leaves the caption
    ''' unchanged, Load fills nothing, and OK writes nothing but still reports success.
    ''' </summary>
    Private Flag As String = "insert"
    Private CateID As String = ""
    Private CateName As String = ""
    Private SubCateName As String = ""
    Private SubCateID As String = ""
    Private SubCateDetail As String = ""

    ''' <summary>
    ''' Becomes True only once OK passes the empty-name check and no duplicate makes it exit early.
    ''' Cancel never sets it.
    ''' </summary>
    Private ReturnSubCate As Boolean = False
    Private dt As DataTable

    Private dict As Dictionary(Of String, String)

    'multilanguage
    Private Alert_Insert As String = "Please insert sub category name"
    Private Alert_Repeatable As String = "Sub category is repeated"

    ''' <summary>
    ''' Calls the base Refresh first, then relabels the form for the current mode. btnOK_Click shows
    ''' the alert texts assigned at the end.
    ''' </summary>
    Public Overrides Sub Refresh()
        MyBase.Refresh()
        Select Case Flag
            Case "view"
                Me.Text = getMessage("ข้อมูลหมวดหมู่ย่อย")
                btnCancle.Text = getMessage("ปิด")

            Case "insert"
                Me.Text = getMessage("เพิ่มหมวดหมู่ย่อย")
                btnCancle.Text = getMessage("ยกเลิก")

            Case "edit"
                Me.Text = getMessage("แก้ไขหมวดหมู่ย่อย")
                btnCancle.Text = getMessage("ยกเลิก")
        End Select
        Me.grpSubCateName.Text = getMessage("ชื่อหมวดหมู่ย่อย")
        Me.lblCategory.Text = getMessage("หมวดหมู่")
        Me.lblThaiName.Text = getMessage("ชื่อภาษาไทย")
        Me.lblEngName.Text = getMessage("ชื่อภาษาอังกฤษ")
        Me.grpSubCateDetail.Text = getMessage("รายละเอียด")
        Me.btnOK.Text = getMessage("ตกลง")

        Me.Alert_Insert = getMessage("กรุณากรอกชื่อหมวดหมู่ย่อยภาษาไทย")
        Me.Alert_Repeatable = getMessage("หมวดหมู่ย่อยซ้ำ")
    End Sub

    ''' <summary>
    ''' Only stores the arguments. Nothing is read from the database until Load runs.
    ''' </summary>
    Public Sub New(ByVal sub_cate_flag As String, ByVal sub_cate_id As String, ByVal cate_id As String, ByVal cate_name As String)
        InitializeComponent()
        Me.Flag = sub_cate_flag
        Me.SubCateID = sub_cate_id
        Me.CateID = cate_id
        Me.CateName = cate_name

    End Sub

    Public ReadOnly Property ReturnStatus() As Boolean
        Get
            Return ReturnSubCate

        End Get
    End Property
    ''' <summary>
    ''' In view and edit mode, loads the row whose CATEGRPID equals SubCateID. Insert mode leaves
    ''' the boxes empty.
    ''' </summary>
    Private Sub FrmManageSubCate_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.lblCateName.Text = Me.CateName

        Select Case Flag
            Case "view"

                Me.txtCateGrpNameThai.ReadOnly = True
                Me.txtCateGrpNameEng.ReadOnly = True
                Me.txtGrpDescription.ReadOnly = True
                Me.btnOK.Visible = False

                strSQL = "select CATEGRPNAMETHAI, CATEGRPNAMEENG, CATEGRPDESC"
                strSQL &= " from LIB_AUTHCATEGROUP"
                ' QuoteText doubles any single quote in the id so it stays inside the quoted
                ' literal.
                strSQL &= " where CATEGRPID = '" & QuoteText(Me.SubCateID) & "'"
                Dim db As New BelsaVik.Database.DbExecute
                Dim dt As DataTable = db.GetRows(strSQL)

                ' Expects the id to match a row; if the result is empty, Rows(0) throws.
                Me.SubCateDetail = dt.Rows(0)("CATEGRPDESC").ToString()


                ' Turns doubled quotes back into single ones for display, so a stored O''Brien
                ' shows as O'Brien. The edit branch shows values as stored.
                Me.txtCateGrpNameThai.Text = dt.Rows(0)("CATEGRPNAMETHAI").ToString().Replace("''", "'").ToString()
                Me.txtCateGrpNameEng.Text = dt.Rows(0)("CATEGRPNAMEENG").ToString().Replace("''", "'").ToString()
                Me.txtGrpDescription.Text = dt.Rows(0)("CATEGRPDESC").ToString().Replace("''", "'").ToString()
                Me.lblCateName.Text = Me.CateName

            Case "insert"


            Case "edit"

                strSQL = "select CATEGRPNAMETHAI, CATEGRPNAMEENG, CATEGRPDESC"
                strSQL &= " from LIB_AUTHCATEGROUP"
                strSQL &= " where CATEGRPID = '" & QuoteText(Me.SubCateID) & "'"
                Dim db As New BelsaVik.Database.DbExecute
                Dim dt As DataTable = db.GetRows(strSQL)

                Me.SubCateDetail = dt.Rows(0)("CATEGRPDESC").ToString()

                Me.txtCateGrpNameThai.Text = dt.Rows(0)("CATEGRPNAMETHAI").ToString()
                Me.txtCateGrpNameEng.Text = dt.Rows(0)("CATEGRPNAMEENG").ToString()
                Me.txtGrpDescription.Text = dt.Rows(0)("CATEGRPDESC").ToString()

                Me.lblCateName.Text = Me.CateName

        End Select


    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' Only the Thai name is required. A name made only of spaces passes this check, because
        ' Trim is applied only when the SQL is built.
        If Me.txtCateGrpNameThai.Text = "" Then
            MessageBox.Show(Me.Alert_Insert, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Else
            Select Case Flag
                Case "edit"
                    strSQL = "select CATEGRPID"
                    strSQL &= " from LIB_AUTHCATEGROUP"
                    ' In edit mode, a row counts as a duplicate only if both names match, ignoring
                    ' case and outer spaces, in the same category and with a different id.
                    ' Example: renaming id 7 to "A"/"b" collides with id 9 named "a"/"B", but not
                    ' with a row where only one name matches.
                    strSQL &= " where lower(CATEGRPNAMETHAI) = '" & Trim(Me.txtCateGrpNameThai.Text.Replace("'", "''").ToString.ToLower) & "'"
                    strSQL &= " and lower(CATEGRPNAMEENG) = '" & Trim(Me.txtCateGrpNameEng.Text.Replace("'", "''").ToString.ToLower) & "' "
                    strSQL &= " and CATEGRPID <> '" & QuoteText(Me.SubCateID) & "'"
                    strSQL &= " and CATEID = '" & QuoteText(Me.CateID) & "'"
                    Dim db As New BelsaVik.Database.DbExecute
                    Me.dt = db.GetRows(strSQL)
                    If dt.Rows.Count > 0 Then
                        MessageBox.Show(Me.Alert_Repeatable, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Exit Sub
                    Else

                        strSQL = "update LIB_AUTHCATEGROUP"
                        strSQL &= " set CATEGRPNAMETHAI = '" & Trim(Me.txtCateGrpNameThai.Text.Replace("'", "''").ToString) & "'"
                        strSQL &= " , CATEGRPNAMEENG = '" & Trim(Me.txtCateGrpNameEng.Text.Replace("'", "''").ToString) & "' "
                        ' The description is written untrimmed here, while the insert trims it.
                        strSQL &= " , CATEGRPDESC = '" & Me.txtGrpDescription.Text.Replace("'", "''").ToString & "'"
                        strSQL &= " where CATEGRPID = '" & QuoteText(Me.SubCateID) & "'"

                        db = New BelsaVik.Database.DbExecute
                        db.Execute(strSQL)
                    End If


                Case "insert"
                    strSQL = "select CATEGRPID"
                    strSQL &= " from LIB_AUTHCATEGROUP"
                    ' In insert mode, a match on either name is enough to block the row, which is
                    ' stricter than the edit check.
                    strSQL &= " where (lower(CATEGRPNAMETHAI) = '" & Trim(Me.txtCateGrpNameThai.Text.Replace("'", "''").ToString.ToLower) & "'"
                    strSQL &= " or lower(CATEGRPNAMEENG) = '" & Trim(Me.txtCateGrpNameEng.Text.Replace("'", "''").ToString.ToLower) & "') "
                    ' A new sub category has no id, and '' is NULL, which no row would pass.
                    If Me.SubCateID <> "" Then strSQL &= " and CATEGRPID <> '" & QuoteText(Me.SubCateID) & "'"
                    strSQL &= " and CATEID = '" & QuoteText(Me.CateID) & "'"

                    Dim db As New BelsaVik.Database.DbExecute
                    Me.dt = db.GetRows(strSQL)
                    If dt.Rows.Count > 0 Then
                        MessageBox.Show(Me.Alert_Repeatable, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Exit Sub
                    Else

                        ' The insert leaves CATEGRPID out of the column list and sets
                        ' CATEGRPSTATUS to '1'.
                        strSQL = "insert into LIB_AUTHCATEGROUP(CATEGRPNAMETHAI, CATEGRPNAMEENG, CATEGRPDESC, CATEGRPSTATUS, CATEID)"
                        strSQL &= " values('" & Trim(Me.txtCateGrpNameThai.Text.Replace("'", "''").ToString) & "', "
                        strSQL &= " '" & Trim(Me.txtCateGrpNameEng.Text.Replace("'", "''").ToString) & "', "
                        strSQL &= " '" & Trim(Me.txtGrpDescription.Text.Replace("'", "''").ToString) & "', "
                        strSQL &= " '1', "
                        strSQL &= " '" & QuoteText(Me.CateID) & "' )"
                        db = New BelsaVik.Database.DbExecute
                        db.Execute(strSQL)
                    End If

            End Select
            ' Both Exit Sub paths above skip this, so the dialog stays open after a duplicate
            ' alert. Setting DialogResult closes a modal dialog.
            Me.ReturnSubCate = True
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
        End If


    End Sub

    ''' <summary>
    ''' Closes the dialog without touching ReturnSubCate, so ReturnStatus stays False.
    ''' </summary>
    Private Sub btnCancle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancle.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Maps Nothing to an empty string, then doubles each single quote, so "a'b" becomes "a''b".
    ''' </summary>
    Private Shared Function QuoteText(ByVal value As String) As String
        Return If(value, "").Replace("'", "''")
    End Function
End Class
