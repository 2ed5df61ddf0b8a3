''' <summary>
''' Shows the subfields defined for one authority tag in a grid and lets the user pick one, which
''' the caller reads through ReturnSubfield after the dialog closes. The constructor loads
''' everything once through ShowSubfield. ShowSubfield first reads the tag name from LIB_AUTHTAG for
''' the caption label, then reads LIB_AUTHSUBFIELD rows filtered by a flag column chosen from the
''' authority type. A click records a subfield, and a double click or OK closes with OK.
''' </summary>
Public Class AuthFrmSubfield
    Dim strSQL As String
    Dim dt As DataTable
    Dim Return_Subfield As String

    Public Sub New(ByVal auth_type As String, ByVal auth_tag As String)
        InitializeComponent()
        ShowSubfield(auth_type, auth_tag)

        Me.Text = "รายการเขตข้อมูลย่อย"
    End Sub

    Public ReadOnly Property ReturnSubfield As String
        Get
            Return Return_Subfield
        End Get
    End Property

    Private Sub ShowSubfield(ByVal auth_type As String, ByVal auth_tag As String)
        Dim db As BelsaVik.Database.DbExecute

        strSQL = "select tagid, tagname, repeatable, description "
        strSQL &= " from LIB_AUTHTAG"
        ' Single quotes in the tag are doubled so the value stays inside the SQL string literal.
        strSQL &= " where  tagid = '" & Replace(auth_tag, "'", "''") & "'"

        db = New BelsaVik.Database.DbExecute
        dt = db.GetRows(strSQL)

        If dt.Rows.Count > 0 Then
            Me.lblDescription.Text = "Tag " & auth_tag & ": " & dt.Rows(0).Item("tagname").ToString
        End If

        grdSubfield.Rows.Clear()

        Dim tagFlag As String = "SUBJECTFLAG"

        ' Types 1 to 4 each pick a flag column, for example type "3" filters on SERIESFLAG = '1';
        ' any other value keeps the SUBJECTFLAG default.
        Select Case auth_type
            Case "1" 'Name Authority
                tagFlag = "AUTHORFLAG"
            Case "2" 'Subject Authority
                tagFlag = "SUBJECTFLAG"
            Case "3"
                tagFlag = "SERIESFLAG"
            Case "4"
                tagFlag = "SUBDIVISIONFLAG"
        End Select

        strSQL = "select tagid, subfield, repeatable, description "
        strSQL &= " from LIB_AUTHSUBFIELD"
        strSQL &= " where " & tagFlag & " = '1' and tagid = '" & Replace(auth_tag, "'", "''") & "'"
        strSQL &= " order by subfield ASC"

        db = New BelsaVik.Database.DbExecute
        dt = db.GetRows(strSQL)

        Dim rnpt As String = ""

        For Each dr As DataRow In dt.Rows
            Select Case dr.Item("repeatable").ToString
                Case "0"
                    rnpt = "No"
                Case "1"
                    rnpt = "Yes"
            End Select
            ' Values are added in grid column order: subfield code, description, then the Yes/No
            ' repeatable text.
            grdSubfield.Rows.Add(dr.Item("subfield").ToString, dr.Item("description").ToString, rnpt)
        Next

    End Sub

    Private Sub grdSubfield_CellClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdSubfield.CellClick
        ' Reads the Subfield column of the current row, so a click on any cell selects it;
        ' ReturnSubfield stays Nothing until a row is clicked.
        Return_Subfield = grdSubfield.CurrentRow.Cells("Subfield").Value.ToString
    End Sub

    Private Sub grdSubfield_CellDoubleClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdSubfield.CellDoubleClick
        Return_Subfield = grdSubfield.CurrentRow.Cells("Subfield").Value.ToString

        DialogResult = Windows.Forms.DialogResult.OK

        Me.Close()
    End Sub

    Private Sub btnOK_Click(sender As Object, e As System.EventArgs) Handles btnOK.Click
        DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
End Class
