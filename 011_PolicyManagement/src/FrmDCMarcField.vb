' Implements a dialog that creates or edits one lib_dccrosswalk row, which maps the element passed
' to the constructor to a MARC tag (the leader, 008, or a three-digit tag) plus a comma-separated
' list of subfields or positions. The radio buttons pick the tag kind, and each change refills the
' grid from lib_bibctrlpos or lib_bibsubfield with every row unticked. In edit mode the
' constructor then calls loadFieldInfo, which selects the stored tag, lets that refill the grid,
' and only afterwards ticks the stored codes. OK runs saveField and closes with DialogResult.OK
' only when it returns True.
Imports BelsaVik
Imports Oracle.ManagedDataAccess.Client
Public Class FrmDCMarcField
    Const formID As Integer = 107
    ''' <summary>
    ''' Shared SQL text, overwritten by each method just before it runs a query.
    ''' </summary>
    Dim strSQL As String = ""
    Dim isnew As Boolean = True
    ''' <summary>
    ''' Primary key of the edited row, or "" for a new row; saveField compares it against the
    ''' current main rows.
    ''' </summary>
    Dim _fieldid As String = ""
    Dim _elementid As String = ""

    Public Sub New(elementid As String, Optional fieldid As String = "")
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        _elementid = elementid
        _fieldid = fieldid
        
        ' The custom header cell puts a checkbox in the tick column's header.
        ColChk.HeaderCell = New BelsaVik.DatagridViewCheckBoxHeader()
        AddHandler rdbLeader.CheckedChanged, AddressOf rdb_CheckedChanged
        AddHandler rdbT008.CheckedChanged, AddressOf rdb_CheckedChanged
        AddHandler rdbTagID.CheckedChanged, AddressOf rdb_CheckedChanged
        ' Called directly so the grid starts with the leader positions before any stored row is
        ' loaded.
        rdb_CheckedChanged(rdbLeader, New EventArgs)
        ' An empty field id means insert, any other value means update that dccrswkid.
        isnew = (fieldid = "")
        If Not isnew Then
            loadFieldInfo(fieldid)
        End If
    End Sub

    ''' <summary>
    ''' Validates the form, inserts or updates the row, then clears the main flag on the element's
    ''' other rows. Returns False on any stop so the dialog stays open.
    ''' </summary>
    Private Function saveField() As Boolean
        Dim db As New Database.DbExecute
        If rdbTagID.Checked Then
            If txtTagID.Text.Trim.Length <> 3 AndAlso Not IsNumeric(txtTagID.Text) Then
                Return False
            End If
        End If
        Dim subfieldslist As New List(Of String)
        ' Collects the hidden value column of ticked rows; the display column is never saved.
        For Each row As DataGridViewRow In dgvSubfield.Rows
            If CType(row.Cells(ColChk.Name).Value, Boolean) = True Then
                subfieldslist.Add(CStr(row.Cells(ColValue.Name).Value))
            End If
        Next

        ' The message asks the user to pick at least one subfield or position.
        If subfieldslist.Count = 0 Then
            MessageBox.Show("กรุณาเลือก Subfield / Position", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If
        '====================update mainconvert first========================
        Dim strError As String = ""
        ' The mappings of this element that are currently main are noted first and reset to "0"
        ' only after the row below is saved, so only the saved row ends up marked main. If the
        ' save below fails, the existing main mapping is kept.
        Dim oldMain As DataTable = Nothing
        If chkMain.Checked Then
            'find rows whose MainConvert field is set
            strSQL = "select dccrswkid from lib_dccrosswalk where dcelid=:EID and mainconvert=:MainConv"
            ' Read before the save so the rows can be reset afterwards; with the main box unticked
            ' nothing is read and no other row changes.
            oldMain = db.GetRows(strSQL, New Database.SQLParam(":EID", _elementid, OracleDbType.Varchar2, 100), _
                                 New Database.SQLParam(":MainConv", "1", OracleDbType.Varchar2, 100))
            strError = db.GetError
            If strError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 1, "1") & vbNewLine & strError, _
                                "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            End If
        End If

        Dim tagid As String = ""
        Dim subfieldcheck As String = ""
        ' The kind code stored with the row is "3" for the leader, "2" for 008 and "1" for a
        ' numeric tag.
        Select Case True
            Case rdbLeader.Checked
                tagid = "LDR"
                subfieldcheck = "3"
            Case rdbT008.Checked
                tagid = "008"
                subfieldcheck = "2"
            Case rdbTagID.Checked
                tagid = txtTagID.Text
                subfieldcheck = "1"
        End Select
        Dim sqlList As New List(Of Database.SQLParam)
        If isnew Then
            strSQL = "insert into lib_dccrosswalk(tagid, subfield, dcelid, subfieldcheck, mainconvert) values(:TagID, :Subfield, :EID, :CheckType, :MainConv)"
            sqlList.Add(New Database.SQLParam(":TagID", tagid, OracleDbType.Varchar2, 100))
            ' Codes are joined with no spaces, e.g. ticked "a" and "c" are stored as "a,c".
            sqlList.Add(New Database.SQLParam(":Subfield", String.Join(",", subfieldslist.ToArray), OracleDbType.Varchar2, 100))
            sqlList.Add(New Database.SQLParam(":EID", _elementid, OracleDbType.Varchar2, 100))
            sqlList.Add(New Database.SQLParam(":CheckType", subfieldcheck, OracleDbType.Varchar2, 100))
            sqlList.Add(New Database.SQLParam(":MainConv", If(chkMain.Checked, "1", "0"), OracleDbType.Varchar2, 100))
        Else
            ' The element id is not updated, so an edited row stays on the element it was created
            ' for.
            strSQL = "update lib_dccrosswalk set tagid=:TagID, subfield=:Subfield, subfieldcheck=:CheckType, mainconvert=:MainConv where dccrswkid=:FID"
            sqlList.Add(New Database.SQLParam(":TagID", tagid, OracleDbType.Varchar2, 100))
            sqlList.Add(New Database.SQLParam(":Subfield", String.Join(",", subfieldslist.ToArray), OracleDbType.Varchar2, 100))
            sqlList.Add(New Database.SQLParam(":CheckType", subfieldcheck, OracleDbType.Varchar2, 100))
            sqlList.Add(New Database.SQLParam(":MainConv", If(chkMain.Checked, "1", "0"), OracleDbType.Varchar2, 100))
            sqlList.Add(New Database.SQLParam(":FID", _fieldid, OracleDbType.Varchar2, 100))
        End If
        db.Execute(strSQL, sqlList.ToArray)

        strError = db.GetError
        If strError <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 1, "1") & vbNewLine & strError, _
                            "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If
        ' Runs only after the insert or update succeeded.
        If oldMain IsNot Nothing Then
            For Each row As DataRow In oldMain.Rows
                ' Skips the row just saved when editing. For a new row _fieldid is "", so every
                ' previously main row is reset to "0".
                If row("dccrswkid").ToString <> _fieldid Then
                    'update only MainConvert field
                    strSQL = "update lib_dccrosswalk set mainconvert=:MainConv where dccrswkid=:FID"
                    db.Execute(strSQL, New Database.SQLParam(":MainConv", "0", OracleDbType.Varchar2, 100), _
                               New Database.SQLParam(":FID", row("dccrswkid").ToString, OracleDbType.Varchar2, 100))
                    strError = db.GetError
                    If strError <> "" Then
                        MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 1, "1") & vbNewLine & strError, _
                                        "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        ' Stops at the first row whose reset fails; rows after it keep their main
                        ' flag.
                        Exit For
                    End If
                End If
            Next
        End If
        Return True
    End Function

    ''' <summary>
    ''' Loads the stored row into the controls: main flag, tag kind, tag text and ticked codes. A
    ''' missing row leaves the form in its new-row state.
    ''' </summary>
    Private Sub loadFieldInfo(fieldid As String)
        strSQL = "select tagid, subfield, mainconvert from lib_dccrosswalk where dccrswkid=:FID"
        Dim db As New Database.DbExecute
        Dim rData As DataTable = db.GetRows(strSQL, New Database.SQLParam(":FID", fieldid, OracleDbType.Varchar2, 100))
        If rData Is Nothing Then
            Dim strError As String = db.GetError
            If strError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 2, "1") & vbNewLine & strError, _
                                "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
        ElseIf rData.Rows.Count = 0 Then
            Exit Sub
        End If

        ' Only the exact text "1" ticks the main box.
        chkMain.Checked = (rData.Rows(0)("mainconvert").ToString = "1")
        ' Spaces are removed before splitting, so a stored "a, c" gives {"a","c"} and matches the
        ' grid values.
        Dim fieldList() As String = rData.Rows(0)("subfield").ToString.Replace(" ", "").Split(","c)

        Select Case rData.Rows(0)("tagid").ToString
            Case "LDR"
                ' Checking the radio already fires rdb_CheckedChanged, which fills the grid; the
                ' explicit call below fills it again.
                rdbLeader.Checked = True
                getLdrField()
            Case "008"
                rdbT008.Checked = True
                getCtrlField(rData.Rows(0)("tagid").ToString)
            Case Else
                ' Checking this radio clears the grid through txtTagID_TextChanged; setting the
                ' text on the next line fires TextChanged again, which loads the subfields before
                ' the tick loop runs.
                rdbTagID.Checked = True
                txtTagID.Text = rData.Rows(0)("tagid").ToString
        End Select

        ' Ticks are set as the strings "True"/"False"; saveField converts them back with CType.
        ' Stored codes no longer in the grid are dropped on the next save.
        For Each row As DataGridViewRow In dgvSubfield.Rows
            If fieldList.Contains(row.Cells(ColValue.Name).Value.ToString) Then
                row.Cells(ColChk.Name).Value = "True"
            Else
                row.Cells(ColChk.Name).Value = "False"
            End If
        Next
    End Sub

    ''' <summary>
    ''' Fills the grid with one unticked row per subfield of the tag: the cells are tick, "code -
    ''' description" for display, and the bare code used for matching and saving.
    ''' </summary>
    Private Sub getSubfield(tagid As String)
        'query from lib_bibsubfield; tagid = txtTagID.Text
        dgvSubfield.Rows.Clear()

        ' Oracle's || concatenation builds the display text in the query itself.
        strSQL = "select subfield||' - '||description data, subfield from lib_bibsubfield where tagid=:TagID order by subfield"
        Dim db As New Database.DbExecute
        Dim rData As DataTable = db.GetRows(strSQL, New Database.SQLParam(":TagID", tagid, OracleDbType.Varchar2, 100))
        If rData Is Nothing Then
            Dim strError As String = db.GetError
            If strError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 3, "1") & vbNewLine & strError, _
                                "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
        End If

        For Each row As DataRow In rData.Rows
            dgvSubfield.Rows.Add("False", row("data").ToString, row("subfield").ToString)
        Next
    End Sub

    ''' <summary>
    ''' Same as getSubfield but lists the leader's positions from lib_bibctrlpos.
    ''' </summary>
    Private Sub getLdrField()
        dgvSubfield.Rows.Clear()

        strSQL = "select position||' - '||description data, position from lib_bibctrlpos where tagid=:TagID order by position"
        Dim db As New Database.DbExecute
        Dim rData As DataTable = db.GetRows(strSQL, New Database.SQLParam(":TagID", "LDR", OracleDbType.Varchar2, 100))
        If rData Is Nothing Then
            Dim strError As String = db.GetError
            If strError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 4, "1") & vbNewLine & strError, _
                                "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
        End If

        For Each row As DataRow In rData.Rows
            dgvSubfield.Rows.Add("False", row("data").ToString, row("position").ToString)
        Next
    End Sub

    ''' <summary>
    ''' Lists the 008 positions; the query always binds "008".
    ''' </summary>
    Private Sub getCtrlField(tagid As String)
        dgvSubfield.Rows.Clear()

        strSQL = "select position||' - '||description data, position from lib_bibctrlpos where tagid=:TagID order by position"
        Dim db As New Database.DbExecute
        Dim rData As DataTable = db.GetRows(strSQL, New Database.SQLParam(":TagID", "008", OracleDbType.Varchar2, 100))
        If rData Is Nothing Then
            Dim strError As String = db.GetError
            If strError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 5, "1") & vbNewLine & strError, _
                                "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
        End If

        For Each row As DataRow In rData.Rows
            dgvSubfield.Rows.Add("False", row("data").ToString, row("position").ToString)
        Next
    End Sub

    ''' <summary>
    ''' Shared by all three radios. Whichever radio is currently checked decides the action, so both
    ''' the unchecked and the checked radio firing run the same branch.
    ''' </summary>
    Private Sub rdb_CheckedChanged(sender As Object, e As EventArgs)
        Select Case True
            Case rdbLeader.Checked
                txtTagID.Enabled = False
                getLdrField()
            Case rdbT008.Checked
                txtTagID.Enabled = False
                getCtrlField("008")
            Case rdbTagID.Checked
                txtTagID.Enabled = True
                ' Reuses the text handler so switching to the tag option immediately shows the
                ' subfields of any tag already typed.
                txtTagID_TextChanged(Nothing, EventArgs.Empty)
        End Select
    End Sub

    Private Sub txtTagID_TextChanged(sender As Object, e As EventArgs) Handles txtTagID.TextChanged
        ' Loads only for a three-character numeric tag; "245" fills the grid, while "24" or "24a"
        ' empties it.
        If txtTagID.Text.Trim.Length = 3 AndAlso IsNumeric(txtTagID.Text) Then
            getSubfield(txtTagID.Text)
        Else
            dgvSubfield.Rows.Clear()
        End If
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        ' A False result keeps the dialog open so the user can correct the input.
        If saveField() Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub
End Class
