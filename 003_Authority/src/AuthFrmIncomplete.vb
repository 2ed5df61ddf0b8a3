' Lists authority records that count as incomplete, grouped by type, and lets the user open one
' type and then edit a record from it. On load and on every Refresh, the upper grid is filled from
' lib_authincomplete. Double-clicking a type row queries LIB_AUTHMAIN joined to LIB_AUTHTYPE for
' that type and fills the lower result grid. Clicking the edit column, or double-clicking a result
' row, opens FrmWorksheet in edit mode under the parent MDI form. Word_Lang chooses which
' type-name column is shown, and every query reuses the fields strSQL and dt.
Imports BelsaVik.Database
Imports System.Data

Public Class AuthFrmIncomplete
    Dim strSQL As String = ""
    Dim dt As DataTable
    Dim dict As Dictionary(Of String, String)

    ''' <summary>
    ''' Starts as "th", so the first ShowIncomplete call on Load, which runs before Refresh, shows
    ''' Thai type names. Refresh then replaces it with whatever getMessage returns.
    ''' </summary>
    Dim Word_Lang As String = "th"
    ''' <summary>
    ''' Relabels the captions and grid headers through getMessage, then refills the type grid so it
    ''' uses the language just read into Word_Lang.
    ''' </summary>
    Public Overrides Sub Refresh()
        MyBase.Refresh()

        Me.Text = dict("Me")

        Word_Lang = getMessage("th")
        grpIncompleteType.Text = getMessage("ระเบียนที่ไม่สมบูรณ์จำแนกตามประเภท")
        dbvIncompleteType.Columns("incompRec").HeaderText = getMessage("ประเภท")
        dbvIncompleteType.Columns("incompNumber").HeaderText = getMessage("จำนวน")

        dgvSearchAuth.Columns("ColAuthType").HeaderText = getMessage("ประเภท")
        dgvSearchAuth.Columns("ColAuthTag").HeaderText = getMessage("เขตข้อมูล")
        dgvSearchAuth.Columns("ColAuthID").HeaderText = getMessage("หมายเลขระเบียน")
        dgvSearchAuth.Columns("ColAuthDisplay").HeaderText = getMessage("ระเบียน")
        grpResult.Text = getMessage("ผลการสืบค้น")

        ShowIncomplete()
    End Sub
#Region "Show Infomation"
    Private Sub ShowIncomplete()
        ' Clearing first means the second call, made by Load through Refresh, replaces the rows
        ' instead of doubling them.
        dbvIncompleteType.Rows.Clear()
        strSQL = " select typeid, countauth as count, typenamethai, typenameeng"
        strSQL &= " from lib_authincomplete"
        Dim dbconn As New DbExecute
        dt = dbconn.GetRows(strSQL)
        Dim num As Integer = 0
        ' Only "en" and "th" add rows, so any other value of Word_Lang leaves the grid empty. The
        ' third cell holds typeid, which is read back as incompTypeID when a row is
        ' double-clicked.
        Select Case Word_Lang
            Case "en"
                For Each dr As DataRow In dt.Rows
                    ' The count text is converted implicitly to Integer so that it can be
                    ' formatted below.
                    num = dr("count").ToString
                    ' The "#,##0" format groups thousands, so 1234 shows as "1,234", and a count
                    ' of 0 shows as "0".
                    dbvIncompleteType.Rows.Add(dr("typenameeng").ToString, num.ToString("#,##0"), dr("typeid").ToString)
                Next

            Case "th"
                For Each dr As DataRow In dt.Rows
                    num = dr("count").ToString
                    dbvIncompleteType.Rows.Add(dr("typenamethai").ToString, num.ToString("#,##0"), dr("typeid").ToString)
                Next
        End Select

    End Sub
    Private Sub dbvIncompleteType_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dbvIncompleteType.CellDoubleClick
        strSQL = "select a.AUTHID, a.AUTHVIEWCATALOG, a.AUTHVIEWOPAC as SEARCHRESULT, a.AUTHVIEWINDEX, a.AUTHTAG, b.TYPENAMETHAI, b.TYPENAMEENG, a.AUTHSTATUS, a.SEEALSOSTATUS, a.SEESTATUS, a.SEEID"
        strSQL &= " from LIB_AUTHMAIN a, LIB_AUTHTYPE b"
        ' With no selected row the handler stops before querying, so the result grid keeps its old
        ' contents.
        If dbvIncompleteType.CurrentRow Is Nothing Then Exit Sub
        ' Single quotes in the type id are doubled so they stay inside the SQL string literal; for
        ' example, O'B becomes O''B.
        strSQL &= " where a.typeid = '" & dbvIncompleteType.CurrentRow.Cells("incompTypeID").Value.ToString.Replace("'", "''") & "'"
        ' Because only status '1' is selected, this query reaches only the "1" branches below.
        strSQL &= " and authstatus = '1'"
        strSQL &= " and a.TYPEID = b.TYPEID"
        ' Sorting uses at most the first 200 characters of AUTHVIEWOPAC.
        strSQL &= " order by substr(AUTHVIEWOPAC, 0, 200) ASC"

        Dim dbconn As New DbExecute
        dt = dbconn.GetRows(strSQL)
        dgvSearchAuth.Rows.Clear()
        ' i numbers the result rows from 1. It increments for every data row, so a row skipped by
        ' an unmatched language or status leaves a gap in the numbering.
        Dim i As Integer = 1
        Dim Str As String = "Not completed"
        Dim RefStr As String = ""
        For Each dr As DataRow In dt.Rows
            RefStr = ""
            ' A record is marked "Ref" when its see-also status is 1 or its see status is 1 or 2;
            ' otherwise the cell is blank.
            If dr("SEEALSOSTATUS").ToString = "1" Or dr("SEESTATUS").ToString = "1" Or dr("SEESTATUS").ToString = "2" Then
                RefStr = "Ref"
            Else
                RefStr = ""
            End If
            Select Case Word_Lang
                Case "th"
                    Select Case dr("AUTHSTATUS").ToString
                        Case "0"

                            Str = "deleted"
                            ' Cells go in grid column order: number, type name, tag, id, an empty
                            ' cell, OPAC view text, reference mark, status word, then see status,
                            ' see id and see-also status.
                            dgvSearchAuth.Rows.Add(i.ToString, dr("TYPENAMETHAI").ToString, dr("AUTHTAG").ToString, dr("AUTHID").ToString, "", dr("SEARCHRESULT").ToString, RefStr, Str, dr("SEESTATUS").ToString, dr("SEEID").ToString, dr("SEEALSOSTATUS").ToString)
                        Case "1"

                            Str = "incompleted"
                            dgvSearchAuth.Rows.Add(i.ToString, dr("TYPENAMETHAI").ToString, dr("AUTHTAG").ToString, dr("AUTHID").ToString, "", dr("SEARCHRESULT").ToString, RefStr, Str, dr("SEESTATUS").ToString, dr("SEEID").ToString, dr("SEEALSOSTATUS").ToString)
                        Case "2"
                            Str = "completed"

                            dgvSearchAuth.Rows.Add(i.ToString, dr("TYPENAMETHAI").ToString, dr("AUTHTAG").ToString, dr("AUTHID").ToString, "", dr("SEARCHRESULT").ToString, RefStr, Str, dr("SEESTATUS").ToString, dr("SEEID").ToString, dr("SEEALSOSTATUS").ToString)
                        Case "3"
                            Str = "merged"

                            dgvSearchAuth.Rows.Add(i.ToString, dr("TYPENAMETHAI").ToString, dr("AUTHTAG").ToString, dr("AUTHID").ToString, "", dr("SEARCHRESULT").ToString, RefStr, Str, dr("SEESTATUS").ToString, dr("SEEID").ToString, dr("SEEALSOSTATUS").ToString)
                    End Select

                Case "en"
                    Select Case dr("AUTHSTATUS").ToString
                        Case "0"

                            Str = "deleted"

                            dgvSearchAuth.Rows.Add(i.ToString, dr("TYPENAMEENG").ToString, dr("AUTHTAG").ToString, dr("AUTHID").ToString, "", dr("SEARCHRESULT").ToString, RefStr, Str, dr("SEESTATUS").ToString, dr("SEEID").ToString, dr("SEEALSOSTATUS").ToString)
                        Case "1"

                            Str = "incompleted"

                            dgvSearchAuth.Rows.Add(i.ToString, dr("TYPENAMEENG").ToString, dr("AUTHTAG").ToString, dr("AUTHID").ToString, "", dr("SEARCHRESULT").ToString, RefStr, Str, dr("SEESTATUS").ToString, dr("SEEID").ToString, dr("SEEALSOSTATUS").ToString)
                        Case "2"
                            Str = "completed"

                            dgvSearchAuth.Rows.Add(i.ToString, dr("TYPENAMEENG").ToString, dr("AUTHTAG").ToString, dr("AUTHID").ToString, "", dr("SEARCHRESULT").ToString, RefStr, Str, dr("SEESTATUS").ToString, dr("SEEID").ToString, dr("SEEALSOSTATUS").ToString)
                        Case "3"
                            Str = "merged"

                            dgvSearchAuth.Rows.Add(i.ToString, dr("TYPENAMEENG").ToString, dr("AUTHTAG").ToString, dr("AUTHID").ToString, "", dr("SEARCHRESULT").ToString, RefStr, Str, dr("SEESTATUS").ToString, dr("SEEID").ToString, dr("SEEALSOSTATUS").ToString)
                    End Select
            End Select

            i += 1
        Next
    End Sub
    Private Sub dgvSearchAuth_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvSearchAuth.CellClick

        ' Clicks on the header row have RowIndex -1 and are mapped to -1, so they never match the
        ' edit column.
        Dim cindex As Integer = If(e.RowIndex < 0, -1, e.ColumnIndex)
        Select Case cindex
            Case 11 ' Edit
                Dim frm As New FrmWorksheet("edit", dgvSearchAuth.CurrentRow.Cells("ColAuthID").Value.ToString, False)
                frm.Text = "แก้ไขระเบียน : " & dgvSearchAuth.CurrentRow.Cells("ColAuthID").Value.ToString
                ' The worksheet is shown as a non-top-level child of this form's MDI parent, not
                ' as a separate top-level window.
                frm.TopLevel = False
                frm.MdiParent = Me.ParentForm
                frm.Show()
            Case Else
                ' nothing to do
        End Select
    End Sub
#End Region
    Private Sub dgvSearchAuth_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvSearchAuth.CellDoubleClick
        ' Any double-click on a result row opens the same edit worksheet as the edit column, keyed
        ' by ColAuthID.
        Dim frm As New FrmWorksheet("edit", dgvSearchAuth.CurrentRow.Cells("ColAuthID").Value.ToString, False)
        frm.Text = "แก้ไขระเบียน : " & dgvSearchAuth.CurrentRow.Cells("ColAuthID").Value.ToString
        frm.TopLevel = False
        frm.MdiParent = Me.ParentForm
        frm.Show()

    End Sub

    Private Sub AuthFrmIncomplete_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' ShowIncomplete runs here with the current Word_Lang, then Refresh relabels the form and
        ' runs it again.
        ShowIncomplete()
        Refresh()
    End Sub
End Class
