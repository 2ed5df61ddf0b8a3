' A window for choosing a review file and sending its record keys to listeners. The constructor
' fills a toolbar combo with review-file types. Picking a type fills dgvRvf with that type's
' review files. Viewing one loads its records into dgvRvfRecords through Loading.Show and the
' worker overload of getReviewFileRecords. The send button then raises SendDataClick with column 1
' of every record row. The query methods share the strSQL field, and each overwrites it before
' use.
Imports BelsaVik
Imports Oracle.ManagedDataAccess.Client

Partial Public NotInheritable Class FrmGBSearchRvf

    Private Const formID As Integer = 17

#Region "Event(s)"

    ''' <summary>
    ''' Listeners receive the selected type converted to GlobalUpdateType, plus the column-1 value
    ''' of every loaded record row.
    ''' </summary>
    Public Event SendDataClick(type As GlobalUpdateType, selectedList As List(Of String))

#End Region

#Region "Constructor(s)"

    ''' <summary>
    ''' getRvfType must follow InitializeComponent because it binds to tscRvfType, which only exists
    ''' afterwards.
    ''' </summary>
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        getRvfType()

    End Sub

#End Region

#Region "Method(s)"

    Private strSQL As String = ""
    Private Sub getRvfType()
        ' Only types flagged gbflag=1 with status "1" are offered, sorted case-insensitively by
        ' name.
        strSQL = "select typeid, typename from lib_crltype where gbflag=1 and typestatus=:TypeStatus order by lower(typename)"

        Dim da As New Database.DbExecute
        Dim dt As DataTable = da.GetRows(strSQL, New Database.SQLParam(":TypeStatus", "1", OracleDbType.Varchar2, 100))
        If dt Is Nothing Then
            Dim err As String = da.GetError
            ' A Nothing result with an empty error text is silent, and the combo stays unbound.
            If err <> "" Then
                Windows.Forms.MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "11", formID, 1, "1") & vbNewLine & err, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        Else
            tscRvfType.ComboBox.DisplayMember = "typename"
            tscRvfType.ComboBox.ValueMember = "typeid"
            ' DataSource is set after DisplayMember and ValueMember so the combo binds to the
            ' intended columns.
            tscRvfType.ComboBox.DataSource = dt
        End If
    End Sub
    Private Sub getReviewFile(ByVal typeid As String)
        dgvRvf.Rows.Clear()
        strSQL = " select LIB_CRLREVIEWFILE.RVFID, LIB_CRLREVIEWFILE.RVFNAME, lib_crltype.TYPEID,lib_crltype.TYPENAME ,LIB_CRLREVIEWFILE.RVFSUMRECORD ,"
        strSQL &= "  LIB_PTMEMBER.FNAMETHAI || ' ' || LIB_PTMEMBER.LNAMETHAI as officer ,LIB_CRLRVFHISTORY.RVFHISDATE,LIB_CRLRVFHISTORY.RVFHISTIME"
        strSQL &= "   from lib_crlreviewfile left join LIB_CRLRVFHISTORY on LIB_CRLREVIEWFILE.RVFID = LIB_CRLRVFHISTORY.RVFID "
        strSQL &= "   left join lib_crl  on LIB_CRLREVIEWFILE.CRLID = lib_crl.CRLID "
        strSQL &= "   left join lib_crltype  on lib_crl.TYPEID = lib_crltype.TYPEID "
        strSQL &= "   left join LIB_PTOFFICER  on  LIB_CRLRVFHISTORY.OFFICERID = LIB_PTOFFICER.OFFICERID"
        strSQL &= "   left join LIB_PTMEMBER  on  LIB_PTMEMBER.MEMBERID = LIB_PTOFFICER.MEMBERID"
        ' A file is listed if it is public (rvfprivacy=1) or belongs to the logged-in officer.
        strSQL &= "  where rvfstatus=1 and (rvfprivacy=1 or LIB_CRLREVIEWFILE.officerid=:OfficerID) "
        ' Only history rows with action id 4 join in, and they supply the date and officer shown.
        strSQL &= "   and LIB_CRLRVFHISTORY.CRLACTIONID = 4"
        strSQL &= " and lib_crltype.TYPEID=:TypeID"
        strSQL &= "  order by lower(rvfname)"
        Dim pc(3) As Database.SQLParam
        pc(0) = New Database.SQLParam(":OfficerID", Member.Users.UserID, OracleDbType.Varchar2, 100)
        pc(1) = New Database.SQLParam(":TypeID", typeid, OracleDbType.Varchar2, 100)
        pc(2) = New Database.SQLParam(":Privacy", "1", OracleDbType.Varchar2, 100)
        pc(3) = New Database.SQLParam(":Status", "1", OracleDbType.Varchar2, 100)

        Dim da As New Database.DbExecute
        Dim dt As DataTable = da.GetRows(strSQL, pc)
        If dt Is Nothing Then
            Dim err As String = da.GetError
            If err <> "" Then
                Windows.Forms.MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "11", formID, 2, "1") & vbNewLine & err, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return
            End If
        End If

        For Each dr As DataRow In dt.Rows
            dgvRvf.Rows.Add(1)
            With dgvRvf.Rows(dgvRvf.Rows.Count - 1)
                ' The count is read after Add, so the first row gets 1, the second 2, and so on.
                .Cells(ColRvfNo.Name).Value = dgvRvf.Rows.Count
                .Cells(ColRvfName.Name).Value = dr("rvfname").ToString()
                .Cells(colRvftypename.Name).Value = dr("TYPENAME").ToString()
                .Cells(colRvfCreator.Name).Value = dr("officer").ToString()
                ' A sum of 12345 displays as "12,345".
                .Cells(ColRvfTotal.Name).Value = CInt(dr("rvfsumrecord")).ToString("#,##0")
                ' The raw date text goes through to_ShortDate, then is parsed and shown as day,
                ' abbreviated month and four-digit year.
                .Cells(ColRvfDate.Name).Value = CDate(BelsaVik.Dates.DateTime.to_ShortDate(dr("RVFHISDATE").ToString())).ToString("dd MMM yyyy")
                .Cells(ColRvfID.Name).Value = dr("rvfid").ToString()
                .Cells(colRvftypeID.Name).Value = dr("TYPEID").ToString()
            End With
        Next

    End Sub
    Private Sub getReviewFileRecords(ByVal rvfid As String)
        ' Passes the worker overload below and rvfid to Loading.Show. Whatever that worker puts in
        ' e.Result comes back here as an Object.
        Dim dt As Object = Loading.Show(AddressOf getReviewFileRecords, "Load a review file ...", rvfid)

        Dim dataTable As DataTable = CType(dt, DataTable)
        If dataTable IsNot Nothing Then
            lblRvfTotal.Text = "Total " + dataTable.Rows.Count.ToString("#,##0") & " record(s)"
        Else
            ' Also the outcome when the worker returned early with e.Result still Nothing.
            lblRvfTotal.Text = "Total 0 record"
        End If

        dgvRvfRecords.DataSource = dataTable

        ' Column 1 holds the record key that btnSend collects. It is sorted and hidden, and
        ' skipped when no table loaded.
        If dgvRvfRecords.Columns.Count > 1 Then
            dgvRvfRecords.Sort(dgvRvfRecords.Columns(1), System.ComponentModel.ListSortDirection.Ascending)
            dgvRvfRecords.Columns(1).Visible = False
        End If
    End Sub
    Private Sub getReviewFileRecords(sender As Object, e As LoadingEventArgs)
        ' Preset so every early return hands Nothing back to the caller.
        e.Result = Nothing
        e.Window.ProgressStyle = ProgressBarStyle.Marquee

        ' Loading.Show delivers the arguments as a List(Of Object); the review-file id is its
        ' first item.
        Dim rvfid As String = CStr(CType(e.Arguments, List(Of Object))(0))
        ' The header is aliased "data" so both halves of the UNION ALL share one column name. Row
        ' 0 is then read as the header.
        strSQL = "select rvfheader data from lib_crlreviewfile where rvfid=:RvfID1 "
        strSQL &= "union all "
        strSQL &= "select rvfrecdata from lib_crlreviewfilerec where rvfid=:RvfID2 "

        Dim da As New Database.DbExecute
        Dim dt As DataTable = da.GetRows(strSQL, New Database.SQLParam(":RvfID1", rvfid, OracleDbType.Varchar2, 100), New Database.SQLParam(":RvfID2", rvfid, OracleDbType.Varchar2, 100))
        If dt Is Nothing Then
            Dim err As String = da.GetError
            If err <> "" Then
                Windows.Forms.MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "11", formID, 3, "1") & vbNewLine & err, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return
            End If
        Else
            If dt.Rows.Count = 0 Then
                Return
            End If
        End If

        Dim dtResult As New DataTable
        ' Header and record rows are delimited by Chr(18). Each header piece becomes one string
        ' column, in order.
        Dim header() As String = dt.Rows(0)("data").ToString().Split(Chr(18))
        For i As Integer = 0 To header.Length - 1
            dtResult.Columns.Add(header(i))
        Next
        ' Removes the header row so the loop below only sees records.
        dt.Rows.RemoveAt(0)
        For Each dr As DataRow In dt.Rows
            ' Each record's pieces fill columns left to right. A record with more pieces than
            ' header columns makes Add throw.
            dtResult.Rows.Add((dr("data").ToString()).Split(Chr(18)))
        Next
        e.Result = dtResult

    End Sub

    Private Sub dgvRvfRecords_RowPrePaint(sender As Object, e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles dgvRvfRecords.RowPrePaint, dgvRvf.RowPrePaint
        Dim dgv As DataGridView = CType(sender, DataGridView)
        ' Renumbers column 0 of both grids from 1 in display order, which keeps numbers right
        ' after sorting or filtering. It only writes on a mismatch, so an already-correct cell is
        ' not set again.
        If Not Equals(dgv.Rows(e.RowIndex).Cells(0).Value, e.RowIndex + 1) Then dgv.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
    End Sub

#End Region

#Region "Control(s) Events"

    Private Sub tscRvfType_SelectedIndexChanged(sender As Object, e As EventArgs) Handles tscRvfType.SelectedIndexChanged
        ' Skips the reload while the combo has no selected value, such as an empty or unbound
        ' list.
        If tscRvfType.ComboBox.SelectedValue Is Nothing Then Return
        dgvRvf.Rows.Clear()
        getReviewFile(tscRvfType.ComboBox.SelectedValue.ToString())

    End Sub

    Private Sub tsbRvfSearch_Click(sender As Object, e As EventArgs) Handles tsbRvfSearch.Click

        If tstRvfSearch.Text.Trim() = "" Then
            For Each r As DataGridViewRow In dgvRvf.Rows
                r.Visible = True
            Next
        Else
            For Each r As DataGridViewRow In dgvRvf.Rows
                ' Whole-name, case-insensitive match: "report" shows "Report" but hides "Report
                ' 2".
                If CStr(r.Cells(ColRvfName.Name).Value).ToLower() = tstRvfSearch.Text.Trim.ToLower() Then
                    r.Visible = True
                Else
                    r.Visible = False
                End If
            Next
        End If

    End Sub

    Private Sub tsbViewRvf_Click(sender As Object, e As EventArgs) Handles tsbViewRvf.Click
        If dgvRvf.CurrentRow Is Nothing Then Return
        getReviewFileRecords(CStr(dgvRvf.CurrentRow.Cells(ColRvfID.Name).Value()))
    End Sub

    Private Sub btnSend_Click(sender As Object, e As EventArgs) Handles btnSend.Click
        ' Takes column 1 of every grid row, including hidden ones. This is the key column that
        ' getReviewFileRecords hides.
        Dim query = From r As DataGridViewRow In dgvRvfRecords.Rows.Cast(Of DataGridViewRow)() Select CStr(r.Cells(1).Value)
        Dim list As List(Of String) = query.ToList()

        If list Is Nothing OrElse list.Count = 0 Then
            ' Warns the user in Thai that no records to edit were found.
            MessageBox.Show("ไม่พบระเบียนที่ต้องการแก้ไข", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        Else
            ' The combo's selected typeid is cast straight to GlobalUpdateType.
            RaiseEvent SendDataClick(CType(tscRvfType.ComboBox.SelectedValue, GlobalUpdateType), list)
        End If
    End Sub

#End Region

End Class
