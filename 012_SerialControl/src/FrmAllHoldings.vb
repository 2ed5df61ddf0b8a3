' Lists every holding record linked to one bibliographic record and lets the user pick one that is
' not deleted. The constructor stores the bibliographic ID and fills the grid at once, so the list
' is ready before the form is shown. Double-clicking a row or pressing the add button copies that
' row's holding ID into the read-only selection property and ends the dialog with OK.
Imports BelsaVik.Database

Public Class FrmAllHoldings
    Inherits BelsaVik._inheritForm

    Private Const formID As Integer = 65
    Private _bibid As String
    ''' <summary>
    ''' Stays Nothing until a non-deleted row has been chosen.
    ''' </summary>
    Public ReadOnly Property _selecthid() As String
        Get
            Return _selectHoldid
        End Get
    End Property
    Private strSQL As String
    Private _selectHoldid As String

#Region "method"
    Public Sub New(ByVal Bibid As String)
        ' This call is required by the designer.
        InitializeComponent()
        ' Must be set before LoadData, which filters on this ID.
        _bibid = Bibid
        LoadData()
    End Sub

    Private Sub LoadData()
        Dim dbExec As New DbExecute()
        Dim Sts As String
        Dim strLeader As String

        dgvLhold.Rows.Clear()
        ' substr is 1-based here, so it takes the sixth leader character, the MARC record status,
        ' where "d" marks a deleted record.
        strSQL = "select a.holdingid, b.locationinitial||' - '||b.locationnamethai locationnamethai,substr(a.leader,6,1) as leader "
        strSQL &= "from lib_srlmarcholding a, lib_location b "
        ' Single quotes in the ID are doubled so the value stays inside the SQL string literal.
        strSQL &= "where a.locationid = b.locationid and a.bibid = '" & Replace(_bibid, "'", "''") & "'"
        strSQL &= "order by a.holdingid"

        Dim dt As DataTable = dbExec.GetRows(strSQL)

        If dt Is Nothing Then
            Dim errS As String = dbExec.GetError()
            If errS <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "05", formID, 1, "1") & vbCrLf & errS, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        End If

        For i = 0 To dt.Rows.Count - 1
            strLeader = dt.Rows(i)("leader").ToString()
            If strLeader = "d" Then Sts = "ถูกลบ" Else Sts = "ปกติ"
            ' Cell positions are row number from 1, holding ID, location, status; both handlers
            ' read cells 1 and 3 by position.
            dgvLhold.Rows.Add(i + 1, dt.Rows(i)("holdingid").ToString(), dt.Rows(i)("locationnamethai").ToString(), Sts)
        Next

        ' 1234 rows display as "1,234".
        LblAmount.Text = getMessage(("จำนวนระเบียนที่เชื่อมโยง {0} รายการ "), dgvLhold.Rows.Count.ToString("#,##0"))

    End Sub
#End Region

#Region "Event"
    Private Sub dgvLhold_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvLhold.CellDoubleClick
        If dgvLhold.CurrentRow Is Nothing Then Exit Sub

        If CStr(dgvLhold.CurrentRow.Cells(3).Value) = "ถูกลบ" Then
            MessageBox.Show(getMessage("ไม่สามารถแสดงระเบียนได้ เนื่องจากมีสถานะเป็นถูกลบ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        _selectHoldid = CStr(dgvLhold.CurrentRow.Cells(1).Value)
        DialogResult = DialogResult.OK
    End Sub

    Private Sub BtnAdd_Click(sender As Object, e As EventArgs) Handles BtnAdd.Click
        If dgvLhold.CurrentRow Is Nothing Then Exit Sub

        If CStr(dgvLhold.CurrentRow.Cells(3).Value) = "ถูกลบ" Then
            MessageBox.Show(getMessage("ไม่สามารถแสดงระเบียนได้ เนื่องจากมีสถานะเป็นถูกลบ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        _selectHoldid = CStr(dgvLhold.CurrentRow.Cells(1).Value)

        DialogResult = DialogResult.OK
        Close()
    End Sub
#End Region
End Class
