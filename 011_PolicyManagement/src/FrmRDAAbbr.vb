' Maintains the lib_rdaabbreviations table of abbreviations and full names through a grid and two
' text boxes. The constructor loads all rows into dgvAbbr. Selecting a row copies it into txtAbbr
' and txtFull and locks TableLayoutPanel1; the Insert and Edit buttons unlock it after setting
' editmode to "a" or "e". Save dispatches on editmode to insAbbr or edtAbbr, each of which runs
' isAbbrRepeat first, then reloads the grid and reselects the saved abbreviation. Delete asks for
' confirmation, calls delAbbr and reselects a nearby row, and every database failure shows an
' error code built from formID plus the DbExecute error text.
Option Explicit On
Option Strict On

Imports BelsaVik.Database
Imports Oracle.ManagedDataAccess.Client

Public NotInheritable Class FrmRDAAbbr
    Inherits BelsaVik._inheritForm

    ''' <summary>
    ''' Second part of every error code this form shows; for the loader's step 1 the code reads
    ''' 01.110.1.1.
    ''' </summary>
    Const formID As Integer = 110

    ''' <summary>
    ''' Scratch SQL text that each database method overwrites before use, so it carries nothing
    ''' between calls.
    ''' </summary>
    Private strSQL As String = ""
    Private lastAbbr As String = ""
    ''' <summary>
    ''' Set to "a" by Insert and "e" by Edit; while it is still empty, Save passes validation and
    ''' then does nothing.
    ''' </summary>
    Private editmode As String = ""

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        loadAbbreviations()
    End Sub

    Private Sub loadAbbreviations()

        strSQL = "select abbreviation, fullname from lib_rdaabbreviations order by abbreviation"
        Dim db As DbExecute = New DbExecute
        Dim abbrs As DataTable = db.GetRows(strSQL)
        ' A Nothing table with an error text stops here; a Nothing table with no error text falls
        ' through and is bound, leaving the grid empty.
        If abbrs Is Nothing Then
            Dim err As String = db.GetError
            If err <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", New Object() {"01", formID, 1, "1"}) + ControlChars.CrLf + err, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return
            End If
        End If

        ' Columns are bound by field name, so these must match the column names in the select
        ' above.
        Me.ColAbbr.DataPropertyName = "abbreviation"
        Me.ColFull.DataPropertyName = "fullname"
        Me.dgvAbbr.DataSource = abbrs
    End Sub

    Private Function delAbbr(ByVal abbr As String) As Boolean

        strSQL = "delete from lib_rdaabbreviations where abbreviation=:Abbr "
        Dim db As DbExecute = New DbExecute
        db.Execute(strSQL, New SQLParam(":Abbr", abbr, OracleDbType.Varchar2, 100))
        Dim err As String = db.GetError
        If err <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", New Object() {"01", formID, 2, "1"}) + ControlChars.CrLf + err, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If
        Return True
    End Function

    Private Function insAbbr(ByVal abbr As String, ByVal fullname As String) As Boolean

        ' A duplicate, or a failed count query, refuses the insert before the insert statement
        ' runs.
        If isAbbrRepeat(abbr) = True Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", New Object() {"01", formID, 3, "1"}) + ControlChars.CrLf + "ไม่สามารถบันทึกได้ เนื่องจากตัวย่อซ้ำ", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If

        strSQL = "insert into lib_rdaabbreviations(abbreviation, fullname) values(:Abbr, :Full)"
        Dim db As DbExecute = New DbExecute
        db.Execute(strSQL, New SQLParam(":Abbr", abbr, OracleDbType.Varchar2, 100), New SQLParam(":Full", fullname, OracleDbType.Varchar2, 100))
        Dim err As String = db.GetError
        If err <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", New Object() {"01", formID, 3, "1"}) + ControlChars.CrLf + err, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Updates the row keyed by oldAbbr, which the caller takes from the grid rather than from
    ''' txtAbbr, so the key itself can be renamed. The duplicate check runs only when the key
    ''' changes ignoring case: keeping "abc" skips it, so the edited row is not counted as its own
    ''' duplicate, and "abc" to "ABC" also goes straight to the update.
    ''' </summary>
    Private Function edtAbbr(ByVal oldAbbr As String, ByVal newAbbr As String, ByVal fullname As String) As Boolean
        'ก่อนแก้ไต้องเช็คก่อนว่าตัวย่อซ้ำหรือป่าว
        If oldAbbr.ToLower <> newAbbr.ToLower Then
            If isAbbrRepeat(newAbbr) = True Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", New Object() {"01", formID, 4, "1"}) + ControlChars.CrLf + "ไม่สามารถบันทึกได้ เนื่องจากตัวย่อซ้ำ", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            End If
        End If

        strSQL = "update lib_rdaabbreviations set abbreviation=:NewAbbr, fullname=:Full where abbreviation=:OldAbbr"
        Dim db As DbExecute = New DbExecute
        db.Execute(strSQL, New SQLParam(":NewAbbr", newAbbr, OracleDbType.Varchar2, 100), New SQLParam(":Full", fullname, OracleDbType.Varchar2, 100), New SQLParam(":OldAbbr", oldAbbr, OracleDbType.Varchar2, 100))
        Dim err As String = db.GetError
        If err <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", New Object() {"01", formID, 4, "1"}) + ControlChars.CrLf + err, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If
        Return True
    End Function

    Private Function isAbbrRepeat(ByVal abbr As String) As Boolean
        strSQL = "select count(abbreviation) from lib_rdaabbreviations where abbreviation=:Abbr"
        Dim db As DbExecute = New DbExecute
        Dim count As Integer = db.ExecuteScalar(strSQL, New SQLParam(":Abbr", abbr, OracleDbType.Varchar2, 100))
        Dim err As String = db.GetError
        If err <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", New Object() {"01", formID, 5, "1"}) + ControlChars.CrLf + err, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ' Returning True on a query error makes both callers refuse the save, since they
            ' cannot tell whether the key is free.
            Return True
        End If

        Return count > 0
    End Function

    Private Sub dgvAbbr_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvAbbr.SelectionChanged

        If dgvAbbr.CurrentRow Is Nothing Then Return
        ' Moving to another row locks TableLayoutPanel1 again, so Edit or Insert must be pressed
        ' again before saving.
        Me.TableLayoutPanel1.Enabled = False

        With dgvAbbr.CurrentRow
            Me.txtAbbr.Text = CType(.Cells(Me.ColAbbr.Name).Value, String)
            Me.txtFull.Text = CType(.Cells(Me.ColFull.Name).Value, String)
        End With
    End Sub

    Private Sub tsbEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbEdit.Click
        ' Edit needs a current row because Save takes the old key from it.
        If dgvAbbr.CurrentRow Is Nothing Then Return

        editmode = "e"
        Me.TableLayoutPanel1.Enabled = True
    End Sub

    Private Sub tsbIns_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbIns.Click
        ' Insert clears the text boxes but keeps the grid selection; changing rows afterwards
        ' refills them and locks the panel.
        Me.txtAbbr.Text = ""
        Me.txtFull.Text = ""

        editmode = "a"
        Me.TableLayoutPanel1.Enabled = True
    End Sub

    'Delete data
    Private Sub tsbDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbDel.Click
        If dgvAbbr.CurrentRow Is Nothing Then Return

        ' The index is kept before the reload because rebinding replaces the rows.
        Dim selectedIndex As Integer = dgvAbbr.CurrentRow.Index

        If MessageBox.Show("ท่านต้องการลบตัวย่อ """ + CType(dgvAbbr.CurrentRow.Cells(Me.ColAbbr.Name).Value, String) + """ ใช่หรือไม่", "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            If delAbbr(CType(dgvAbbr.CurrentRow.Cells(Me.ColAbbr.Name).Value, String)) = True Then
                loadAbbreviations()

                ' Reselects the same index, which now holds the next row. If the last row was
                ' deleted, for example index 2 with 2 rows left, the index equals Rows.Count and
                ' wraps to the first row.
                If selectedIndex = dgvAbbr.Rows.Count Then
                    selectedIndex = 0
                End If
                If dgvAbbr.Rows.Count > 0 Then
                    dgvAbbr.CurrentCell = dgvAbbr.Rows(selectedIndex).Cells(0)
                    ' Called directly so the text boxes follow the new current row even if setting
                    ' CurrentCell raised no SelectionChanged.
                    dgvAbbr_SelectionChanged(Nothing, EventArgs.Empty)
                End If
            End If
        End If
    End Sub

    'Save or insert data
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' Both fields must be non-blank, and the trimmed values are what get saved and compared.
        If Me.txtAbbr.Text.Trim = "" OrElse Me.txtFull.Text.Trim = "" Then
            MessageBox.Show("กรุณากรอกข้อมูลให้ครบ", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If

        Dim ok As Boolean = False
        Select Case editmode
            Case "a"
                ok = insAbbr(Me.txtAbbr.Text.Trim, Me.txtFull.Text.Trim)
            Case "e"
                ok = edtAbbr(CType(dgvAbbr.CurrentRow.Cells(Me.ColAbbr.Name).Value, String), Me.txtAbbr.Text.Trim, Me.txtFull.Text.Trim)
        End Select

        If ok = True Then
            ' The key is read before reloading because rebinding the grid can raise
            ' SelectionChanged and overwrite txtAbbr with another row.
            Dim key As String = Me.txtAbbr.Text.Trim
            loadAbbreviations()

            'set grid cursor to saved record
            For Each row As DataGridViewRow In dgvAbbr.Rows
                ' Exact, case-sensitive match on the trimmed text; if nothing matches, the grid
                ' keeps whichever row the reload left current.
                If CType(row.Cells(Me.ColAbbr.Name).Value, String) = key Then
                    dgvAbbr.CurrentCell = dgvAbbr.Rows(row.Index).Cells(0)
                    dgvAbbr_SelectionChanged(Nothing, EventArgs.Empty)
                    Exit For
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Cancel restores the text boxes from the current row and locks the panel; editmode keeps its
    ''' value until the next Edit or Insert.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        If dgvAbbr.CurrentRow Is Nothing Then Return

        With dgvAbbr.CurrentRow
            Me.txtAbbr.Text = CType(.Cells(Me.ColAbbr.Name).Value, String)
            Me.txtFull.Text = CType(.Cells(Me.ColFull.Name).Value, String)
        End With
        Me.TableLayoutPanel1.Enabled = False
    End Sub
End Class
