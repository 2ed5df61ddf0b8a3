' Provides a dialog that adds or edits a Document Delivery service location in the lib_ddlocation
' table. The constructor stores the mode and ID, and Refresh sets the title and, in edit mode,
' fills the name and status controls through Load_Edit. On save, a name is required. In new mode
' ISExist first looks for the same name and may switch the form into edit mode on a matching
' inactive row, so the following Save issues an update instead of an insert. The strSQL field is
' shared and overwritten by each query method, and errors are shown with codes built as
' 01.FormID.step.variant.
Imports Oracle.ManagedDataAccess.Client

Public Class FrmAddDDLocation
    ''' <summary>
    ''' Used as the second part of every error code, e.g. a database error in Save shows 01.93.3.1.
    ''' </summary>
    Const FormID As Integer = 93
    Dim DbExecute As BelsaVik.Database.DbExecute
    Dim _mode As PolicyManagement.OpenMode
    Dim strSQL As String = ""
    ''' <summary>
    ''' Kept as a string and bound as Varchar2; empty means no record to edit, which Load_Edit
    ''' rejects. ISExist may replace it with the ID of a found inactive row.
    ''' </summary>
    Dim _DDLocationID As String

    Public Sub New(ByVal mode As PolicyManagement.OpenMode, Optional ByVal DDLocationID As String = "")

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        _mode = mode
        _DDLocationID = DDLocationID
        ' Only sets focus; edit-mode data is loaded later by Refresh, not here.
        txtName.Select()
    End Sub

    ''' <summary>
    ''' Must be called after construction for edit mode to show existing data, since Load_Edit runs
    ''' only from here.
    ''' </summary>
    Public Overrides Sub Refresh()
        If _mode = PolicyManagement.OpenMode.New_Record Then
            Me.Text = getMessage("เพิ่มจุดให้บริการ Document Delivery")
        End If
        If _mode = PolicyManagement.OpenMode.Edit_Record Then
            Me.Text = getMessage("แก้ไขจุดให้บริการ Document Delivery")
            Me.Load_Edit()
        End If
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        If txtName.Text.Trim = "" Then
            MessageBox.Show("กรุณาระบุจุดให้บริการ", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If

        If _mode = PolicyManagement.OpenMode.New_Record Then
            ' Only new records are checked for a duplicate name; edits save whatever name is
            ' typed. A True result cancels the save, while False may also mean ISExist switched
            ' _mode to Edit_Record.
            If Me.ISExist(txtName.Text.Trim) = True Then
                Exit Sub
            End If
        End If

        ' Setting DialogResult to OK closes the modal dialog; on failure it stays open for
        ' correction.
        If Save() = True Then Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub Load_Edit()
        If _DDLocationID = "" Then
            MessageBox.Show("กรุณาระบุจุดบริการที่ต้องการแก้ไขข้อมูล")
            Exit Sub
        End If

        Try
            strSQL = "select ddlocationname, ddlocationstatus from lib_ddlocation where ddlocationid = :ddlocationid"
            Dim SQLParam() As BelsaVik.Database.SQLParam = _
                {New BelsaVik.Database.SQLParam(":ddlocationid", _DDLocationID, OracleDbType.Varchar2, 100)}

            Dim db As New BelsaVik.Database.DbExecute
            Dim dt As DataTable = db.GetRows(strSQL, SQLParam)
            If db.GetError <> "" Then
                MessageBox.Show(db.GetError)
                ' Retry signals to the caller that loading failed; for a modal dialog this also
                ' closes it.
                Me.DialogResult = Windows.Forms.DialogResult.Retry
                Exit Sub
            End If

            If dt.Rows.Count > 0 Then
                txtName.Text = dt.Rows(0).Item("ddlocationname").ToString
                ' Status 1 checks Active and 0 checks Inactive; any other value leaves both radio
                ' buttons as designed.
                Select Case CInt(dt.Rows(0).Item("ddlocationstatus"))
                    Case 1
                        rbtActive.Checked = True
                    Case 0
                        rbtInactive.Checked = True
                End Select
            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 1, "1") + vbNewLine + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try
    End Sub

    ''' <summary>
    ''' Returns True when saving must stop: a lookup error, an exception, an active row with the
    ''' same name, or a declined restore. Returns False when no row matches, when the user agrees to
    ''' restore an inactive row, or when the status is neither 0 nor 1.
    ''' </summary>
    Public Function ISExist(ByVal name As String) As Boolean
        Dim result As Boolean = False

        Try
            strSQL = " select * from lib_ddlocation where ddlocationname = :ddlocationname"
            Dim SQLParam() As BelsaVik.Database.SQLParam = _
                {New BelsaVik.Database.SQLParam(":ddlocationname", name, OracleDbType.Varchar2, 100)}

            Dim db As New BelsaVik.Database.DbExecute
            Dim dt As DataTable = db.GetRows(strSQL, SQLParam)
            If db.GetError <> "" Then
                MessageBox.Show(db.GetError)
                Return True
            End If

            If dt.Rows.Count > 0 Then
                ' Only the first matching row is examined if several share the name.
                If dt.Rows(0).Item("ddlocationstatus").ToString = "0" Then
                    If MessageBox.Show("มีจุดบริการตามชื่อที่ระบุอยู่แล้ว ต้องการกู้ข้อมูลกลับมาใช้หรือไม่", "", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.Yes Then
                        ' Switching to edit with the found ID makes the next Save update that row
                        ' instead of inserting a duplicate; the saved status still comes from the
                        ' radio buttons, so Active must be chosen for the row to become active.
                        _mode = PolicyManagement.OpenMode.Edit_Record
                        _DDLocationID = dt.Rows(0).Item("ddlocationid").ToString
                        result = False
                    Else
                        txtName.Select()
                        result = True
                    End If
                ElseIf dt.Rows(0).Item("ddlocationstatus").ToString = "1" Then
                    MessageBox.Show("มีจุดบริการตามชื่อที่ระบุอยู่แล้ว")
                    result = True
                End If
            Else
                result = False
            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 2, "1") + vbNewLine + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            result = True
        End Try

        Return result
    End Function

    Public Function Save() As Boolean
        Dim result As Boolean = False
        Dim status As Integer

        Try
            ' Any state other than Active checked is saved as 0.
            If rbtActive.Checked = True Then
                status = 1
            Else
                status = 0
            End If

            Dim SQLParam() As BelsaVik.Database.SQLParam = Nothing
            Select Case _mode
                Case PolicyManagement.OpenMode.New_Record
                    strSQL = "insert into lib_ddlocation (ddlocationname, ddlocationstatus)"
                    strSQL += " values (:ddlocationname, :ddlocationstatus)"
                    ' Status is bound as the text 1 or 0, and no ID column is given in the insert.
                    SQLParam = _
                        {New BelsaVik.Database.SQLParam(":ddlocationname", txtName.Text.Trim, OracleDbType.Varchar2, 100), _
                        New BelsaVik.Database.SQLParam(":ddlocationstatus", status.ToString, OracleDbType.Varchar2, 100)}

                Case PolicyManagement.OpenMode.Edit_Record
                    strSQL = "update lib_ddlocation set ddlocationname = :ddlocationname,"
                    strSQL += " ddlocationstatus = :ddlocationstatus where ddlocationid = :ddlocationid"
                    SQLParam = _
                        {New BelsaVik.Database.SQLParam(":ddlocationname", txtName.Text.Trim, OracleDbType.Varchar2, 100), _
                        New BelsaVik.Database.SQLParam(":ddlocationstatus", status.ToString, OracleDbType.Varchar2, 100), _
                        New BelsaVik.Database.SQLParam(":ddlocationid", _DDLocationID, OracleDbType.Varchar2, 100)}
            End Select

            Dim DbExecute As New BelsaVik.Database.DbExecute
            ' Database failures are reported through GetError rather than thrown; the Catch below
            ' handles other exceptions and leaves result False.
            DbExecute.Execute(strSQL, SQLParam)
            If DbExecute.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 3, "1") + vbNewLine + DbExecute.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                result = False
            Else
                result = True
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 3, "2") + vbNewLine + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        Return result
    End Function

End Class
