' A dialog that lists the stored pattern templates for one tag from lib_srltemplate, lets the user
' filter them by enumeration and chronology level, and hands the chosen template's data and
' indicators back to the caller. Loading fills both the grid and the in-memory table DTmp, which
' also records the computed levels for each row; searching rebuilds the grid from DTmp without a
' new query. Choosing a row by the OK button, the context menu or a double-click runs Selected,
' which sets Data, Indicator1 and Indicator2, sets DialogResult to OK and closes the form. In
' holding mode the returned data is prefixed with a subfield 8 entry numbered one past the highest
' already found.
Option Strict On
Option Explicit On
Option Infer Off

Imports System.Runtime.InteropServices
Imports Oracle.ManagedDataAccess.Client
Imports BelsaVik.Database.clsDataBase
Imports BelsaVik.Database
Imports BelsaVik.Library
Imports System.Windows.Forms
Imports BelsaVik

Public Class FrmExistPattern
    Inherits BelsaVik._inheritForm

    Const formID As Integer = 3

    Private _holdID As String
    Private _mode As BelsaVik.SerialMode
    Private _tagid As Integer

    Private StrSQL As String
    Private DT As DataTable
    Private DTmp As DataTable
    Private Drow As DataRow
    ''' <summary>
    ''' Read once when the form is built; it replaces the ChrW(31) delimiter in the data shown at
    ''' load and prefixes the subfield 8 entry built in Selected.
    ''' </summary>
    Private SubfieldCode As String = LibConfig.SubfieldCode

    Private subfield As String
    Private ind1, ind2 As String

    ''' <summary>
    ''' Levels of the template row being read in loadData; both are reset to 0 for each row.
    ''' </summary>
    Private eLev As Integer = 0
    Private cLev As Integer = 0
    Private Line As Integer

    Private Fc As New SRLFunction

    ''' <summary>
    ''' Stays Nothing until Selected runs, so callers should read it only after an OK dialog result.
    ''' </summary>
    Public ReadOnly Property Data As String
        Get
            Return subfield
        End Get
    End Property

    Public ReadOnly Property TagLine As Integer
        Get
            Return Line
        End Get
    End Property

    Public ReadOnly Property Indicator1 As String
        Get
            Return ind1
        End Get
    End Property

    Public ReadOnly Property Indicator2 As String
        Get
            Return ind2
        End Get
    End Property

    ''' <summary>
    ''' SRLGlobalVar.dsVerify is shared state, and it is replaced with an empty DataSet here;
    ''' Selected reads its Subfields table only after calling SearchSubfields.
    ''' </summary>
    Public Sub New(ByVal HoldID As String, ByVal Tagid As Integer, ByVal Mode As BelsaVik.SerialMode)
        InitializeComponent()

        _holdID = HoldID
        _tagid = Tagid
        _mode = Mode

        SRLGlobalVar.dsVerify = New DataSet
        loadData()
    End Sub

    ''' <summary>
    ''' num starts at 0, so with no existing rows the new entry gets 1; CInt throws if a value
    ''' extracted by SplitSubF is not numeric.
    ''' </summary>
    Private Sub Selected(ByVal RowID As Integer)
        Dim num As Integer = 0

        If _mode = BelsaVik.SerialMode.Holding Then
            Fc.SearchSubfields(_tagid.ToString, _holdID, SRLFunction.MarcType.Holding)
            For Each subRow As DataRow In SRLGlobalVar.dsVerify.Tables("Subfields").Rows
                If num < CInt(Fc.SplitSubF(subRow("subfield").ToString, "8", 2)) Then
                    num = CInt(Fc.SplitSubF(subRow("subfield").ToString, "8", 2))
                End If
            Next
            ' For example, if the existing values are 1 and 3, num ends at 3 and the result is
            ' SubfieldCode & "84 " & the pattern text.
            subfield = SubfieldCode & "8" & (num + 1) & " " & CStr(Me.dgvPattern.Rows(RowID).Cells("ColPattern").Value)
        Else
            subfield = CStr(Me.dgvPattern.Rows(RowID).Cells("ColPattern").Value)
        End If

        ind1 = CStr(Me.dgvPattern.Rows(RowID).Cells("ColI1").Value)
        ind2 = CStr(Me.dgvPattern.Rows(RowID).Cells("ColI2").Value)

        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub loadData()
        ' Holds every loaded template with its levels, so a search can filter and refill the grid
        ' without going back to the database.
        DTmp = New DataTable("pattern")
        DTmp.Columns.Add(New DataColumn("tmpid", GetType(String)))
        DTmp.Columns.Add(New DataColumn("tmpname", GetType(String)))
        DTmp.Columns.Add(New DataColumn("tmpind1", GetType(String)))
        DTmp.Columns.Add(New DataColumn("tmpind2", GetType(String)))
        DTmp.Columns.Add(New DataColumn("tmpdata", GetType(String)))
        DTmp.Columns.Add(New DataColumn("tmpeLev", GetType(String)))
        DTmp.Columns.Add(New DataColumn("tmpcLev", GetType(String)))

        Dim DbE As New DbExecute()
        With DbE
            If .OpenConn Then
                Dim Rd As OracleDataReader
                Dim dbc As OracleCommand = .Conn.CreateCommand

                ' _tagid is an Integer, so it is concatenated as digits; ordering by name keeps
                ' the grid and DTmp in the same order.
                StrSQL = "select * from lib_srltemplate "
                StrSQL &= "where tmptagid=" & _tagid & " order by tmpname"

                dbc.CommandText = StrSQL
                Rd = dbc.ExecuteReader

                Do While Rd.Read
                    ' The leading False fills the unticked ColChk check column.
                    Me.dgvPattern.Rows.Add(False, Rd("tmpname").ToString, Rd("indicator1").ToString, Rd("indicator2").ToString, Rd("tmpdata").ToString.Replace(ChrW(31), SubfieldCode))

                    Dim s As String = Rd("tmpdata").ToString
                    eLev = 0
                    cLev = 0

                    ' Enumeration level is the highest of subfields a to f present, tested from f
                    ' downward; data containing a and c gives 3, and none gives 0.
                    If s.IndexOf(ChrW(31) & "f") <> -1 Then
                        eLev = 6
                    ElseIf s.IndexOf(ChrW(31) & "e") <> -1 Then
                        eLev = 5
                    ElseIf s.IndexOf(ChrW(31) & "d") <> -1 Then
                        eLev = 4
                    ElseIf s.IndexOf(ChrW(31) & "c") <> -1 Then
                        eLev = 3
                    ElseIf s.IndexOf(ChrW(31) & "b") <> -1 Then
                        eLev = 2
                    ElseIf s.IndexOf(ChrW(31) & "a") <> -1 Then
                        eLev = 1
                    End If
                    ' Chronology level works the same way over i to l; data containing i and j
                    ' gives 2.
                    If s.IndexOf(ChrW(31) & "l") <> -1 Then
                        cLev = 4
                    ElseIf s.IndexOf(ChrW(31) & "k") <> -1 Then
                        cLev = 3
                    ElseIf s.IndexOf(ChrW(31) & "j") <> -1 Then
                        cLev = 2
                    ElseIf s.IndexOf(ChrW(31) & "i") <> -1 Then
                        cLev = 1
                    End If
                    s = Nothing
                    Drow = DTmp.NewRow
                    Drow("tmpid") = Rd("tmpid").ToString
                    Drow("tmpname") = Rd("tmpname").ToString
                    Drow("tmpind1") = Rd("indicator1").ToString
                    Drow("tmpind2") = Rd("indicator2").ToString
                    Drow("tmpdata") = Rd("tmpdata").ToString
                    ' The columns are String, so the levels are stored as text and later compared
                    ' as text in the search.
                    Drow("tmpeLev") = eLev
                    Drow("tmpcLev") = cLev
                    DTmp.Rows.Add(Drow)
                Loop
                .CloseConn()
            End If
        End With
    End Sub

    Private Sub cmdSeach_Click(sender As Object, e As EventArgs) Handles cmdSeach.Click
        If rdb1.Checked Then
            ' Filtering happens only when at least one level is nonzero; with both at zero the
            ' grid is left as it is.
            If nudEnum.Value <> 0 Or nudChro.Value <> 0 Then
                dgvPattern.Rows.Clear()
                For Each Drow In DTmp.Rows
                    ' A row matches only when both levels are equal; for example, enumeration 3
                    ' with chronology 0 keeps just the templates computed as 3 and 0.
                    If Drow("tmpeLev").ToString = nudEnum.Value.ToString And Drow("tmpcLev").ToString = nudChro.Value.ToString Then
                        dgvPattern.Rows.Add(False, Drow("tmpname").ToString, Drow("tmpind1").ToString, Drow("tmpind2").ToString, Drow("tmpdata").ToString)
                    End If
                Next
                ' When nothing matches, the user is warned and the full list is restored so the
                ' grid is never left empty.
                If dgvPattern.Rows.Count = 0 Then
                    Windows.Forms.MessageBox.Show(Me.getMessage("ไม่มีข้อมูล"), String.Empty, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    For Each Drow In DTmp.Rows
                        dgvPattern.Rows.Add(False, Drow("tmpname").ToString, Drow("tmpind1").ToString, Drow("tmpind2").ToString, Drow("tmpdata").ToString)
                    Next
                End If
            End If
        Else
            ' Any other radio choice shows every loaded template again.
            dgvPattern.Rows.Clear()
            For Each Drow In DTmp.Rows
                dgvPattern.Rows.Add(False, Drow("tmpname").ToString, Drow("tmpind1").ToString, Drow("tmpind2").ToString, Drow("tmpdata").ToString)
            Next
        End If
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

    Private Sub cmdOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdOK.Click
        ' Counts the ticked rows; CheckRow keeps the last ticked index, which is used only when
        ' exactly one row is ticked.
        Dim CheckQty As Integer = 0
        Dim CheckRow As Integer
        Dim r As DataGridViewRow

        For Each r In Me.dgvPattern.Rows
            If CType(r.Cells("ColChk").Value, Boolean) = True Then
                CheckQty += 1
                CheckRow = r.Index
            End If
        Next
        Select Case CheckQty
            Case Is < 1
                MessageBox.Show(Me.getMessage("กรุณาเลือกรายการที่ต้องการนำไปใช้"), String.Empty, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Case Is > 1
                MessageBox.Show(Me.getMessage("สามารถเลือกรายการที่ต้องการนำไปใช้ได้เพียงรายการเดียว"), String.Empty, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Case 1
                Selected(CheckRow)
        End Select
    End Sub

    Private Sub cmdDel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdDel.Click
        Dim n As Integer = 0
        If MessageBox.Show("ต้องการลบรายการที่คุณเลือกใช่หรือไม่", String.Empty, MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.Yes Then
            ' The loop walks backward so that removing a row does not shift the indexes still to
            ' be checked. Only grid rows are removed, not DTmp or the database, so the next search
            ' shows them again.
            Dim numrows As Integer = Me.dgvPattern.Rows.Count - 1
            For i As Integer = numrows To 0 Step -1
                If CType(Me.dgvPattern.Rows(i).Cells("ColChk").Value, Boolean) = True Then
                    Me.dgvPattern.Rows.RemoveAt(i)
                    n += 1
                End If
            Next i

            If n = 0 Then
                MessageBox.Show(Me.getMessage("ไม่พบรายการที่คุณเลือก"), String.Empty, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            MessageBox.Show(Me.getMessage("ลบรายการเรียบร้อยแล้ว"), String.Empty, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    Private Sub tmiOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tmiOK.Click
        ' The context menu acts on the current row, which the right-click handler below moves to
        ' the clicked row.
        If Me.dgvPattern.CurrentRow Is Nothing Then
            Exit Sub
        End If
        Selected(Me.dgvPattern.CurrentRow.Index)
    End Sub

    Private Sub tmiCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tmiCancel.Click
        Me.Close()
    End Sub

    Private Sub dgvPattern_CellContentDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgvPattern.CellContentDoubleClick
        Selected(Me.dgvPattern.CurrentRow.Index)
    End Sub

    Private Sub dgvPattern_CellMouseDown(ByVal sender As Object, ByVal e As DataGridViewCellMouseEventArgs) Handles dgvPattern.CellMouseDown
        If Me.dgvPattern.Rows.Count = 0 Then
            Exit Sub
        End If

        If e.Button = System.Windows.Forms.MouseButtons.Right Then
            If Not e.RowIndex = -1 Then
                ' Math.Max turns the row-header column index of -1 into 0 so that a valid cell
                ' becomes current.
                Me.dgvPattern.CurrentCell = Me.dgvPattern.Rows(e.RowIndex).Cells(Math.Max(e.ColumnIndex, 0))
            End If
        End If
    End Sub

    Private _EditingControl As DataGridViewTextBoxEditingControl
    Private Sub dgvPattern_EditingControlShowing(ByVal sender As Object, ByVal e As DataGridViewEditingControlShowingEventArgs) Handles dgvPattern.EditingControlShowing
        _EditingControl = TryCast(e.Control, DataGridViewTextBoxEditingControl)
        ' Cells open for editing are made read-only, so the grid cannot change the template text
        ' that Selected returns.
        _EditingControl.ReadOnly = True
    End Sub

    Private Sub ExistPattern_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown
        ' The form opens with rdb3 checked, and focus goes to the search button.
        rdb3.Checked = True
        cmdSeach.Select()
    End Sub

    Private Sub nudEnum_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles nudEnum.Enter
        ' Entering either level box switches to rdb1, so the next search applies the level filter.
        If Not rdb1.Checked Then
            rdb1.Checked = True
        End If
    End Sub

    Private Sub nudChro_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles nudChro.Enter
        If Not rdb1.Checked Then
            rdb1.Checked = True
        End If
    End Sub
End Class
