' A dialog that shows, creates or edits one row of LIB_AUTHTAG, chosen by the mode string and tag
' ID given to the constructor. On load, view and edit modes read that row by TAGID and fill the
' text boxes and the two checkboxes. The checkbox handlers keep the two boxes opposite and copy
' the choice into Repeatable as "1" or "0", which OK then writes to REPEATABLE. OK inserts after a
' duplicate-ID check, or updates by the original ID, then sets ReturnStatus and DialogResult so
' the caller can act on the result.
Imports BelsaVik.Database

Public Class AuthFrmManagePolicy

    ''' <summary>
    ''' manage_flag is matched against "view", "insert" and "edit"; any other value makes Load do
    ''' nothing and OK save nothing.
    ''' </summary>
    Sub New(ByVal manage_flag As String, ByVal tag_id As String)
        MyBase.New()

        InitializeComponent()
        Flag = manage_flag
        TagID = tag_id
    End Sub

    Private strSQL As String
    Private dt As DataTable
    Private Flag As String = "insert"
    Private TagID As String = ""
    Private ReturnPolicy As Boolean = False
    ''' <summary>
    ''' Holds the value written to REPEATABLE; in insert mode it stays "0" unless a checkbox is
    ''' changed.
    ''' </summary>
    Private Repeatable As String = "0"

    ''' <summary>
    ''' Set True by OK in every mode, including view, so callers can tell OK from Cancel.
    ''' </summary>
    Public ReadOnly Property ReturnStatus() As Boolean
        Get
            Return ReturnPolicy
        End Get
    End Property

    Private Sub AuthFrmManagePolicy_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim strR As String = "1"

        Select Case Flag
            Case "view"
                strSQL = "select TAGID, TAGNAME, REPEATABLE, DESCRIPTION"
                strSQL &= " from LIB_AUTHTAG"
                ' Single quotes are doubled so the ID stays inside the SQL string literal.
                strSQL &= " where TAGID = '" & Replace(TagID, "'", "''") & "'"
                strSQL &= " order by TAGID ASC"

                Dim db As DbExecute
                db = New DbExecute

                dt = db.GetRows(strSQL)

                ' Rows(0) assumes the tag exists; an empty result throws here.
                txtTagID.Text = dt.Rows(0)("TAGID").ToString
                txtTagName.Text = dt.Rows(0)("TAGNAME").ToString
                txtDescription.Text = dt.Rows(0)("DESCRIPTION").ToString
                strR = dt.Rows(0)("REPEATABLE").ToString
                ' A stored value other than "1" or "0" leaves the checkboxes as designed and
                ' Repeatable at its default "0".
                Select Case strR
                    Case "1"
                        cbRepeat.Checked = True
                        cbNotRepeat.Checked = False
                        Repeatable = "1"
                    Case "0"
                        cbNotRepeat.Checked = True
                        cbRepeat.Checked = False
                        Repeatable = "0"
                End Select
                ' View mode is read-only, so every input is disabled.
                txtTagID.Enabled = False
                txtTagName.Enabled = False
                txtDescription.Enabled = False
                cbRepeat.Enabled = False
                cbNotRepeat.Enabled = False
            ' Insert starts from the blank designer form.
            Case "insert"

            Case "edit"
                strSQL = "select TAGID, TAGNAME, REPEATABLE, DESCRIPTION"
                strSQL &= " from LIB_AUTHTAG"
                strSQL &= " where TAGID = '" & Replace(TagID, "'", "''") & "'"
                strSQL &= " order by TAGID ASC"

                Dim db As DbExecute
                db = New DbExecute

                dt = db.GetRows(strSQL)

                txtTagID.Text = dt.Rows(0)("TAGID").ToString
                txtTagName.Text = dt.Rows(0)("TAGNAME").ToString
                txtDescription.Text = dt.Rows(0)("DESCRIPTION").ToString
                strR = dt.Rows(0)("REPEATABLE").ToString
                Select Case strR
                    Case "1"
                        cbRepeat.Checked = True
                        cbNotRepeat.Checked = False
                        Repeatable = "1"
                    Case "0"
                        cbNotRepeat.Checked = True
                        cbRepeat.Checked = False
                        Repeatable = "0"
                End Select
                ' Only the ID is locked because it is the key the update uses; name, description
                ' and repeat flag stay editable.
                txtTagID.Enabled = False
        End Select
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Select Case Flag
            Case "view"
                Me.Close()
            Case "insert"
                strSQL = "select TAGID"
                strSQL &= " from LIB_AUTHTAG"
                strSQL &= " where TAGID = '" & Replace(txtTagID.Text, "'", "''") & "'"
                Dim db1 As DbExecute
                db1 = New DbExecute
                dt = db1.GetRows(strSQL)
                ' A matching TAGID means the tag already exists, so the insert is abandoned and a
                ' warning is shown.
                If dt.Rows.Count > 0 Then
                    MessageBox.Show("มีเขตข้อมูลดังกล่าวแล้ว", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If

                strSQL = "insert into LIB_AUTHTAG(TAGID, TAGNAME, REPEATABLE, DESCRIPTION)"
                ' Repeatable is concatenated without escaping because the handlers only ever set
                ' it to "0" or "1".
                strSQL &= " values('" & Replace(txtTagID.Text, "'", "''") & "', '" & Replace(txtTagName.Text, "'", "''") & "','" & Repeatable & "','" & Replace(txtDescription.Text, "'", "''") & "')"

                Dim db As DbExecute
                db = New DbExecute
                db.Execute(strSQL)
            Case "edit"
                strSQL = "update LIB_AUTHTAG"
                strSQL &= " set TAGNAME = '" & Replace(txtTagName.Text, "'", "''") & "', "
                strSQL &= " DESCRIPTION = '" & Replace(txtDescription.Text, "'", "''") & "', "
                strSQL &= " REPEATABLE = '" & Repeatable & "'"
                ' Keyed on the ID passed in; txtTagID is disabled in edit mode.
                strSQL &= " where TAGID = '" & Replace(TagID, "'", "''") & "' "

                Dim db As DbExecute
                db = New DbExecute
                db.Execute(strSQL)
        End Select
        ' Reached after the view branch calls Close as well.
        ReturnPolicy = True
        ' Setting DialogResult on a modal dialog closes it.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub btnCancle_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancle.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Setting cbNotRepeat raises its handler, which sets cbRepeat to the state it already has, so
    ''' the chain stops: checking cbRepeat gives Repeatable "1" and cbNotRepeat unchecked.
    ''' </summary>
    Private Sub cbRepeat_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbRepeat.CheckedChanged
        If cbRepeat.Checked = True Then
            Repeatable = "1"
            cbNotRepeat.Checked = False
        Else
            Repeatable = "0"
            cbNotRepeat.Checked = True
        End If
    End Sub

    ''' <summary>
    ''' Mirror of cbRepeat's handler, so the two boxes are always opposite and unchecking one checks
    ''' the other.
    ''' </summary>
    Private Sub cbNotRepeat_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbNotRepeat.CheckedChanged
        If cbNotRepeat.Checked = True Then
            Repeatable = "0"
            cbRepeat.Checked = False
        Else
            Repeatable = "1"
            cbRepeat.Checked = True
        End If
    End Sub
End Class
