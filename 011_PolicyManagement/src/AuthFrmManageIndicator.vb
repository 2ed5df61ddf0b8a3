''' <summary>
''' A dialog that inserts, edits or displays one row of LIB_AUTHINDICATOR, chosen by the mode string
''' passed to the constructor. The constructor stores the key values and the mode. Load uses them to
''' fill the controls, reading the existing row for "view" and "edit". OK uses the same mode to
''' build and run an insert or update, then marks success through ReturnStatus and DialogResult. The
''' caller opens the form, then reads ReturnStatus afterwards.
''' </summary>
Public Class AuthFrmManageIndicator
    Inherits BelsaVik._inheritForm

    Private strSQL As String
    Private dt As DataTable
    Private TagID As String = ""
    Private IndcCode As String = ""
    Private IndcPosition As String = ""
    ''' <summary>
    ''' The mode is expected to be "insert", "edit" or "view". With any other value, Load fills
    ''' nothing and OK runs no SQL, yet still reports success.
    ''' </summary>
    Private Flag As String = "insert"
    ''' <summary>
    ''' This only becomes True in btnOK_Click. Closing through Cancel leaves it False.
    ''' </summary>
    Private ReturnIndc As Boolean = False

    ''' <summary>
    ''' position and indc are the row's original key parts. Edit mode later uses them in its WHERE
    ''' clause, even if the user changes the matching fields.
    ''' </summary>
    Public Sub New(ByVal manage_flag As String, ByVal tag_id As String, ByVal position As String, ByVal indc As String)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        TagID = tag_id
        IndcCode = indc
        IndcPosition = position
        Flag = manage_flag

    End Sub

    Public ReadOnly Property ReturnStatus() As Boolean
        Get
            Return ReturnIndc
        End Get
    End Property

    ''' <summary>
    ''' Every value put into the SQL text passes through this first. It doubles single quotes and
    ''' turns Nothing into an empty string. For example, O'Neil becomes O''Neil, and Nothing becomes
    ''' ''.
    ''' </summary>
    Private Shared Function SqlText(ByVal value As String) As String
        Return If(value, "").Replace("'", "''")
    End Function

    Public Overrides Sub Refresh()
        Select Case Flag
            Case "insert"
                lblTitle.Text = getMessage("เพิ่มตัวบ่งชี้")
            Case "edit"
                lblTitle.Text = getMessage("ปรับปรุงข้อมูลตัวบ่งชี้")
            Case "view"
                lblTitle.Text = getMessage("แสดงข้อมูลตัวบ่งชี้")

        End Select
        lblTagID.Text = getMessage("เขตข้อมูล")
        lblIndcNo.Text = getMessage("ลำดับ")
        lblIndicatorCode.Text = getMessage("รหัส")
        lblDescription.Text = getMessage("คำอธิบาย")
        btnOK.Text = getMessage("ตกลง")
        btnCancle.Text = getMessage("ยกเลิก")
    End Sub

    Private Sub AuthFrmManageIndicator_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim db As New BelsaVik.Database.DbExecute

        Select Case Flag
            Case "insert"
                txtTagID.Text = TagID
                txtTagID.Enabled = False
                ' New indicators start with position 1 shown in the combo's text.
                cmbIndcNo.SelectedText = "1"

            Case "view"
                strSQL = "select tagid, indicatorno, indicatorcode, description"
                strSQL &= " from LIB_AUTHINDICATOR"
                strSQL &= " where tagid = '" & SqlText(TagID) & "'"
                strSQL &= " and  indicatorno = '" & SqlText(IndcPosition) & "' "
                strSQL &= " and indicatorcode = '" & SqlText(IndcCode) & "'  "
                strSQL &= " order by TAGID, INDICATORNO, INDICATORCODE ASC"
                    ' The query must return at least one row, because the next lines read Rows(0)
                    ' without checking.
                    dt = db.GetRows(strSQL)

                    txtTagID.Text = dt.Rows(0).Item("tagid").ToString
                    cmbIndcNo.SelectedText = dt.Rows(0).Item("indicatorno").ToString
                    txtIndcCode.Text = dt.Rows(0).Item("indicatorcode").ToString
                    txtDescription.Text = dt.Rows(0).Item("description").ToString
                    txtTagID.Enabled = False
                    cmbIndcNo.Enabled = False
                    txtIndcCode.Enabled = False
                    txtDescription.Enabled = False

            ' Unlike view, edit mode leaves the position, code and description fields editable.
            ' Only the tag stays locked.
            Case "edit"
                strSQL = "select tagid, indicatorno, indicatorcode, description"
                strSQL &= " from LIB_AUTHINDICATOR"
                strSQL &= " where tagid = '" & SqlText(TagID) & "'"
                strSQL &= " and  indicatorno = '" & SqlText(IndcPosition) & "' "
                strSQL &= " and indicatorcode = '" & SqlText(IndcCode) & "'  "
                strSQL &= " order by TAGID, INDICATORNO, INDICATORCODE ASC"
                    dt = db.GetRows(strSQL)

                    txtTagID.Text = dt.Rows(0).Item("tagid").ToString
                    cmbIndcNo.SelectedText = dt.Rows(0).Item("indicatorno").ToString
                    txtIndcCode.Text = dt.Rows(0).Item("indicatorcode").ToString
                    txtDescription.Text = dt.Rows(0).Item("description").ToString
                    txtTagID.Enabled = False
        End Select
    End Sub

    Private Sub btnCancle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancle.Click
        Me.Close()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim db As New BelsaVik.Database.DbExecute
        Select Case Flag
            Case "insert"
                strSQL = "insert into LIB_AUTHINDICATOR(TAGID, INDICATORNO, INDICATORCODE, DESCRIPTION)"
                ' Insert takes the tag from the constructor value rather than the textbox, which
                ' is disabled anyway.
                strSQL &= " values('" & SqlText(TagID) & "', '" & SqlText(cmbIndcNo.Text) & "', '" & SqlText(txtIndcCode.Text) & "', '" & SqlText(txtDescription.Text) & "')"
                db.Execute(strSQL)

            Case "edit"
                strSQL = "update LIB_AUTHINDICATOR"
                ' The new values come from the controls, while the WHERE clause below still
                ' matches the original key. This lets the user change the position or code of the
                ' row itself.
                strSQL &= " set INDICATORNO = '" & SqlText(cmbIndcNo.Text) & "',"
                strSQL &= " INDICATORCODE = '" & SqlText(txtIndcCode.Text) & "',"
                strSQL &= " DESCRIPTION = '" & SqlText(txtDescription.Text) & "'"
                strSQL &= " where TAGID = '" & SqlText(TagID) & "'"
                strSQL &= " and INDICATORNO = '" & SqlText(IndcPosition) & "' "
                strSQL &= " and INDICATORCODE = '" & SqlText(IndcCode) & "' "
                db.Execute(strSQL)

        End Select
        ' Both flags are set after any mode, including "view", where no SQL runs. Setting
        ' DialogResult also closes a modally shown form.
        ReturnIndc = True
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub
End Class
