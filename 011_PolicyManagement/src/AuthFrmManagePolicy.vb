''' <summary>
''' A dialog that adds, edits or shows one row of LIB_AUTHTAG, with the mode string and tag id
''' passed to the constructor. On load, edit and view modes read that row into the text boxes and
''' the repeat radio buttons, and view also disables those inputs. The radio handlers keep the
''' Repeatable field in step with the chosen option. btnOK_Click writes the fields back as an insert
''' or an update. After it finishes, ReturnStatus becomes True and DialogResult is set to OK for the
''' caller to read.
''' </summary>
Public Class AuthFrmManagePolicy
    Inherits BelsaVik._inheritForm

    Private strSQL As String
    Private dt As DataTable
    ''' <summary>
    ''' Mode string: Refresh, Load and btnOK_Click each branch on "insert", "edit" or "view".
    ''' </summary>
    Private Flag As String = "insert"
    Private TagID As String = ""

    ''' <summary>
    ''' Set True only at the end of btnOK_Click. It stays False when Cancel is pressed or an insert
    ''' finds a duplicate id.
    ''' </summary>
    Private ReturnPolicy As Boolean = False
    Public ReadOnly Property ReturnStatus() As Boolean
        Get
            Return ReturnPolicy
        End Get
    End Property
    ''' <summary>
    ''' Value written to REPEATABLE, either "1" or "0". It starts at "0", so an insert saves "0"
    ''' unless a radio handler changes it.
    ''' </summary>
    Private Repeatable As String = "0"


    Public Sub New(ByVal manage_flag As String, ByVal tag_id As String)

        ' This call is required by the designer.
        Me.InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.Flag = manage_flag
        Me.TagID = tag_id
    End Sub


    ''' <summary>
    ''' Sets captions through getMessage and picks the title from Flag. A Flag outside the three
    ''' modes leaves lblTitle unchanged.
    ''' </summary>
    Public Overrides Sub Refresh()
        lblTagID.Text = getMessage("เขตข้อมูล")
        lblTagName.Text = getMessage("คำอธิบาย")
        lblRepeatable.Text = getMessage("การซ้ำ")
        rbRepeat.Text = getMessage("ซ้ำ")
        rbNotRepeat.Text = getMessage("ไม่ซ้ำ")
        lblDescription.Text = getMessage("รายละเอียด")
        btnOK.Text = getMessage("ตกลง")
        btnCancle.Text = getMessage("ยกเลิก")

        Select Case Me.Flag
            Case "insert"
                lblTitle.Text = getMessage("เพิ่มเขตข้อมูล")
            Case "edit"
                lblTitle.Text = getMessage("แก้ไขเขตข้อมูล")
            Case "view"
                lblTitle.Text = getMessage("แสดงข้อมูลเขตข้อมูล")
        End Select

    End Sub


    ''' <summary>
    ''' Edit and view read row 0 of the result directly, so TagID must match an existing row.
    ''' </summary>
    Private Sub AuthFrmManagePolicy_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim db As New BelsaVik.Database.DbExecute
        Dim ck_repeat As String = "1"

        Select Case Flag
            Case "view"
                strSQL = "select TAGID, TAGNAME, REPEATABLE, DESCRIPTION"
                strSQL &= " from LIB_AUTHTAG"
                ' Single quotes are doubled so the id stays inside the SQL literal; for example,
                ' A'B becomes 'A''B'.
                strSQL &= " where TAGID = '" & Replace(TagID, "'", "''") & "'"
                strSQL &= " order by TAGID ASC"
                dt = db.GetRows(strSQL)

                txtTagID.Text = dt.Rows(0).Item("TAGID").ToString()
                txtTagName.Text = dt.Rows(0).Item("TAGNAME").ToString()
                txtDescription.Text = dt.Rows(0).Item("DESCRIPTION").ToString()
                ck_repeat = dt.Rows(0).Item("REPEATABLE").ToString()
                ' A REPEATABLE value other than "1" or "0" leaves both radios and Repeatable as
                ' they were.
                Select Case ck_repeat
                    Case "1"
                        rbRepeat.Checked = True
                        rbNotRepeat.Checked = False
                        Repeatable = "1"
                    Case "0"
                        rbNotRepeat.Checked = True
                        rbRepeat.Checked = False
                        Repeatable = "0"
                End Select
                txtTagID.Enabled = False
                txtTagName.Enabled = False
                txtDescription.Enabled = False
                rbRepeat.Enabled = False
                rbNotRepeat.Enabled = False

            ' Insert starts with empty inputs and the default Repeatable of "0".
            Case "insert"

            Case "edit"
                strSQL = "select TAGID, TAGNAME, REPEATABLE, DESCRIPTION"
                strSQL &= " from LIB_AUTHTAG"
                strSQL &= " where TAGID = '" & Replace(TagID, "'", "''") & "'"
                strSQL &= " order by TAGID ASC"
                dt = db.GetRows(strSQL)

                txtTagID.Text = dt.Rows(0).Item("TAGID").ToString()
                txtTagName.Text = dt.Rows(0).Item("TAGNAME").ToString()
                txtDescription.Text = dt.Rows(0).Item("DESCRIPTION").ToString()
                ck_repeat = dt.Rows(0).Item("REPEATABLE").ToString()
                Select Case ck_repeat
                    Case "1"
                        rbRepeat.Checked = True
                        rbNotRepeat.Checked = False
                        Repeatable = "1"
                    Case "0"
                        rbNotRepeat.Checked = True
                        rbRepeat.Checked = False
                        Repeatable = "0"
                End Select
                ' Only the id is locked, because the update matches on it; name, description and
                ' repeat stay editable.
                txtTagID.Enabled = False
        End Select
    End Sub

    ''' <summary>
    ''' Acts according to Flag. DialogResult is set only when execution reaches the end of this
    ''' method.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim db As New BelsaVik.Database.DbExecute

        Select Case Flag
            Case "view"
                Me.Close()
            Case "insert"
                '-- check insert
                strSQL = "select TAGID"
                strSQL &= " from LIB_AUTHTAG"
                strSQL &= " where TAGID = '" & Replace(txtTagID.Text, "'", "''") & "'"
                dt = db.GetRows(strSQL)
                ' A duplicate id shows a warning and returns early, so DialogResult is not set and
                ' ReturnStatus stays False.
                If dt.Rows.Count > 0 Then
                    MessageBox.Show(getMessage("มีเขตข้อมูลดังกล่าวแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                Else
                    strSQL = "insert into LIB_AUTHTAG(TAGID, TAGNAME, REPEATABLE, DESCRIPTION)"
                    ' Repeatable is set only by this class to "1" or "0", not typed by the user,
                    ' so it skips Replace.
                    strSQL &= " values('" & Replace(txtTagID.Text, "'", "''") & "', '" & Replace(txtTagName.Text, "'", "''") & "','" & Repeatable & "','" & Replace(txtDescription.Text, "'", "''") & "')"
                    db.Execute(strSQL)
                End If

            Case "edit"
                strSQL = "update LIB_AUTHTAG"
                strSQL &= " set TAGNAME = '" & Replace(txtTagName.Text, "'", "''") & "', "
                strSQL &= " DESCRIPTION = '" & Replace(txtDescription.Text, "'", "''") & "', "
                strSQL &= " REPEATABLE = '" & Repeatable & "'"
                ' Matches on the TagID given to the constructor, not on the text box, so this form
                ' cannot change the key.
                strSQL &= " where TAGID = '" & Replace(TagID, "'", "''") & "' "
                db.Execute(strSQL)

        End Select
        ' View mode also reaches this line after Me.Close, so viewing also returns True.
        ReturnPolicy = True
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub btnCancle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancle.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Uses the same pairing logic as the radio handlers below, applied to cbRepeat and
    ''' cbNotRepeat.
    ''' </summary>
    Private Sub cbRepeat_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbRepeat.CheckedChanged
        If cbRepeat.Checked = True Then
            Repeatable = "1"
            cbNotRepeat.Checked = False
        Else
            Repeatable = "0"
            cbNotRepeat.Checked = True
        End If
    End Sub

    Private Sub cbNotRepeat_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbNotRepeat.CheckedChanged
        If cbNotRepeat.Checked = True Then
            Repeatable = "0"
            cbRepeat.Checked = False
        Else
            Repeatable = "1"
            cbRepeat.Checked = True
        End If
    End Sub

    ''' <summary>
    ''' Checking sets "1" and unchecks rbNotRepeat. That handler's Else branch then sets "1" again
    ''' and finds rbRepeat already checked.
    ''' </summary>
    Private Sub rbRepeat_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbRepeat.CheckedChanged
        If rbRepeat.Checked = True Then
            Repeatable = "1"
            rbNotRepeat.Checked = False
        Else
            Repeatable = "0"
            rbNotRepeat.Checked = True
        End If
    End Sub

    ''' <summary>
    ''' Mirrors rbRepeat_CheckedChanged with "0" and "1" swapped. Setting Checked to the value it
    ''' already has raises no event, which ends the chain after one hop.
    ''' </summary>
    Private Sub rbNotRepeat_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbNotRepeat.CheckedChanged
        If rbNotRepeat.Checked = True Then
            Repeatable = "0"
            rbRepeat.Checked = False
        Else
            Repeatable = "1"
            rbRepeat.Checked = True
        End If
    End Sub

End Class
