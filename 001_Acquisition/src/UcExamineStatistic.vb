' A user control that counts, for each officer, the examination records they took part in within a
' date range, and can print that table. Its constructor calls Refresh, which fills the officer
' combo box before running the statistics query, because the query reads the combo's selected
' value. Each query is built in the shared strSQL field, run through DbExecute, and copied row by
' row into dgvSuggestion. Printing turns that grid back into a DataTable, adds title and date
' columns, and hands it to FrmShowDocument. Errors appear in message boxes whose code joins "06",
' formId and a per-method number.
Imports BelsaVik
Imports BelsaVik.Dates
Imports BelsaVik.Database

Public Class UcExamineStatistic
    Private formId As Integer = GlobalVar._UcExamineStatistic
    Private objResource As New Resource
    Private objClass As New AcqClass
    ''' <summary>
    ''' Shared by Load_Patron and QueryStatistic, and overwritten by whichever of them runs.
    ''' </summary>
    Private strSQL As String = ""

    Public Sub New()
        InitializeComponent()
        ' Must follow InitializeComponent because Refresh binds and reads controls.
        Refresh()
    End Sub

    ''' <summary>
    ''' Order matters: the combo has to be loaded and set to "9999" before QueryStatistic reads its
    ''' value.
    ''' </summary>
    Public Overrides Sub Refresh()
        Call Load_Patron()
        Call QueryStatistic()
    End Sub

    Private Sub Load_Patron()
        Dim dbExc As DbExecute
        Dim dt As DataTable
        Dim row As DataRow

        Try
            dbExc = New DbExecute
            dt = New DataTable

            ' DISTINCT keeps each member once even when they sit on several teams.
            strSQL = "SELECT DISTINCT M.MEMBERID "
            strSQL += " FROM LIB_PTMEMBER M,LIB_ACQINTEAM I"
            strSQL += " WHERE M.MEMBERID = I.OFFICERID"

            dt = dbExc.GetRows(strSQL)

            ' On an empty result the combo stays unbound, so QueryStatistic finds no selected
            ' value and falls back to all officers.
            If dt Is Nothing OrElse dt.Rows.Count = 0 Then
                Exit Sub
            End If

            dt.Columns.Add("NAME", GetType(String))

            ' Names are looked up one officer at a time, with one call per row.
            For Each dr As DataRow In dt.Rows
                dr("NAME") = objClass.GetUserNameByMemberid(dr("MEMBERID").ToString)
            Next

            ' Sentinel row "9999" stands for all officers; QueryStatistic drops the officer filter
            ' when it sees this value.
            row = dt.NewRow
            row("MEMBERID") = "9999"
            row("NAME") = MessageLanguage.getMessage(Me.GetType, "[ทั้งหมด]")
            dt.Rows.Add(row)

            cmbPatron.DataSource = dt
            cmbPatron.DisplayMember = dt.Columns("NAME").ToString
            cmbPatron.ValueMember = dt.Columns("MEMBERID").ToString
            SelectValue(cmbPatron, "9999")

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 1, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub QueryStatistic()
        Try
            Dim dtb As New DataTable
            Dim dbExc As DbExecute
            ' With no selection, the query covers every officer.
            Dim strPatron As String = If(Me.cmbPatron.SelectedValue Is Nothing, "9999", Me.cmbPatron.SelectedValue.ToString)


            ' The English branch prefers English prefix, name and position and falls back to Thai;
            ' its output aliases keep the Thai column names so the loop that fills the grid reads
            ' the same columns in both branches.
            If LocalSettings.Default.SysCulture.ToString = "en" Then
                strSQL = "SELECT OFFICERID,COUNT(TOTAL) AS C,NVL(PREFIXNAMEENG,PREFIXNAMETHAI) || FNAMETHAI || ' ' || LNAMETHAI AS PATRONNAME,NVL(POSITIONNAMEENG,POSITIONNAMETHAI) as POSITIONNAMETHAI FROM "
                ' The inner query yields one row for each distinct mix of exam number, team,
                ' officer, position and name fields, and the outer COUNT counts those rows. Three
                ' history rows for EXCNO 10 plus one for EXCNO 11 in the same team give C = 2, not
                ' 4.
                strSQL &= " (SELECT I.EXCNO, COUNT(I.EXCNO) AS TOTAL ,I.EXCTEAMID,I.OFFICERID,A.MEMBERID,nvl(A.FNAMEENG,A.FNAMETHAI) as FNAMETHAI,nvl(A.LNAMEENG,A.LNAMETHAI) as LNAMETHAI,B.PREFIXNAMETHAI,P.POSITIONNAMETHAI,A.FNAMEENG,A.LNAMEENG,P.POSITIONNAMEENG,B.PREFIXNAMEENG"
                strSQL &= " FROM LIB_ACQINTEAMHISTORY I,LIB_ACQPOSITION P,LIB_PTMEMBER A,LIB_PREFIX B"
                strSQL &= " WHERE I.POSITION = P.POSITIONID"
                strSQL &= " AND A.PREFIXID = B.PREFIXID"
                strSQL &= " AND I.OFFICERID=A.MEMBERID"

                If strPatron <> "9999" Then
                    ' Doubling single quotes keeps the officer id inside the SQL string literal.
                    strSQL &= " AND I.OFFICERID = '" & strPatron.Replace("'", "''") & "'"
                End If

                ' Dates are compared as yyyyMMdd text, whose sort order matches calendar order,
                ' and BETWEEN includes both ends; a From date later than the To date returns no
                ' rows.
                strSQL &= " AND I.EXCDATE BETWEEN  '" & Me.dtpFrom.Value.ToString("yyyyMMdd") & "' AND '" & Me.dtpTo.Value.ToString("yyyyMMdd") & "'"
                strSQL &= " GROUP BY I.EXCNO  ,I.EXCTEAMID,I.OFFICERID,A.MEMBERID,nvl(A.FNAMEENG,A.FNAMETHAI),nvl(A.LNAMEENG,A.LNAMETHAI),B.PREFIXNAMETHAI,P.POSITIONNAMETHAI,A.FNAMEENG,A.LNAMEENG,P.POSITIONNAMEENG,B.PREFIXNAMEENG"
                strSQL &= ")"
                ' Grouping also by name and position means an officer who held two positions gets
                ' two grid rows.
                strSQL &= " GROUP BY OFFICERID,NVL(PREFIXNAMEENG,PREFIXNAMETHAI) || FNAMETHAI || ' ' || LNAMETHAI,NVL(POSITIONNAMEENG,POSITIONNAMETHAI)"

            Else
                ' The Thai branch has the same shape, with Thai names preferred and English as the
                ' fallback.
                strSQL = "SELECT OFFICERID,COUNT(TOTAL) AS C,PREFIXNAMETHAI || FNAMETHAI || ' ' || LNAMETHAI AS PATRONNAME,POSITIONNAMETHAI FROM "
                strSQL &= " (SELECT I.EXCNO, COUNT(I.EXCNO) AS TOTAL ,I.EXCTEAMID,I.OFFICERID,A.MEMBERID,nvl(A.FNAMETHAI,A.FNAMEENG) as FNAMETHAI,nvl(A.LNAMETHAI,A.LNAMEENG) as LNAMETHAI,B.PREFIXNAMETHAI,P.POSITIONNAMETHAI"
                strSQL &= " FROM LIB_ACQINTEAMHISTORY I,LIB_ACQPOSITION P,LIB_PTMEMBER A,LIB_PREFIX B"
                strSQL &= " WHERE I.POSITION = P.POSITIONID"
                strSQL &= " AND A.PREFIXID = B.PREFIXID"
                strSQL &= " AND I.OFFICERID=A.MEMBERID"

                If strPatron <> "9999" Then
                    strSQL &= " AND I.OFFICERID = '" & strPatron.Replace("'", "''") & "'"
                End If

                strSQL &= " AND I.EXCDATE BETWEEN  '" & Me.dtpFrom.Value.ToString("yyyyMMdd") & "' AND '" & Me.dtpTo.Value.ToString("yyyyMMdd") & "'"
                strSQL &= " GROUP BY I.EXCNO  ,I.EXCTEAMID,I.OFFICERID,A.MEMBERID,nvl(A.FNAMETHAI,A.FNAMEENG),nvl(A.LNAMETHAI,A.LNAMEENG),B.PREFIXNAMETHAI,P.POSITIONNAMETHAI"
                strSQL &= ")"
                strSQL &= " GROUP BY OFFICERID,PREFIXNAMETHAI || FNAMETHAI || ' ' || LNAMETHAI,POSITIONNAMETHAI"

            End If

            dbExc = New DbExecute
            dtb = dbExc.GetRows(strSQL)
            Dim intDisplay As Integer = 0

            ' Clearing the grid here stops earlier results from staying on screen after a search
            ' that finds nothing.
            If dtb Is Nothing OrElse dtb.Rows.Count = 0 Then
                Me.dgvSuggestion.Rows.Clear()
                Exit Sub
            End If
            Me.dgvSuggestion.Rows.Clear()
            For intLoop As Integer = 0 To dtb.Rows.Count - 1
                ' The first cell is a 1-based running number, and the officer id goes in the last
                ' cell.
                dgvSuggestion.Rows.Add((intLoop + 1).ToString, dtb.Rows(intLoop)("patronname").ToString, dtb.Rows(intLoop)("POSITIONNAMETHAI").ToString, dtb.Rows(intLoop)("C").ToString, dtb.Rows(intLoop)("OFFICERID").ToString)

            Next

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 2, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub btnSearch_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSearch.Click
        Call QueryStatistic()
    End Sub

    Private Sub tsbSearch_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbSearch.Click
        ' Shows or hides the search condition panel.
        If Me.pnCondition.Visible Then
            Me.pnCondition.Visible = False
        Else
            Me.pnCondition.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Each column takes its name from the grid column and keeps DataColumn's default String type.
    ''' On error it shows a message and returns Nothing.
    ''' </summary>
    Private Function DataGridViewToDataTable(ByVal dtg As DataGridView, Optional ByVal DataTableName As String = "myDataTable") As DataTable
        Try

            Dim table As New DataTable(DataTableName)

            Dim intCellCount As Integer

            intCellCount = dtg.ColumnCount - 1

            For Each column As DataGridViewColumn In dtg.Columns
                Dim dataColumn As New DataColumn
                dataColumn.ColumnName = column.Name
                table.Columns.Add(dataColumn)
            Next

            For Each row As DataGridViewRow In dtg.Rows
                Dim dr As DataRow = table.NewRow

                For i As Integer = 0 To intCellCount
                    dr(i) = row.Cells(i).Value
                Next

                table.Rows.Add(dr)
            Next

            Return table

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 3, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return Nothing
        End Try
    End Function

    Private Sub tsbPrint_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbPrint.Click
        Cursor = Cursors.WaitCursor
        Dim dtPrint As New DataTable
        Dim isPopup As Boolean = False
        Dim strName As String = MessageLanguage.getMessage(Me.GetType, "สถิติการการเป็นคณะกรรมการตรวจรับทรัพยากร")
        dtPrint = DataGridViewToDataTable(dgvSuggestion)

        ' The title and print date are written on every row so the report can read them from any
        ' row.
        dtPrint.Columns.Add("docname", GetType(String))
        dtPrint.Columns.Add("serverdate", GetType(String))

        For Each dr As DataRow In dtPrint.Rows
            dr("docname") = strName
            ' The English culture gets a short date; other cultures get the long-date form from
            ' ConvertLongDate.
            If LocalSettings.Default.SysCulture.ToString = "en" Then
                dr("serverdate") = Dates.DateTime.to_ShortDate(Dates.DateTime.GetServerDateTime("yyyyMMdd", False))
            Else
                dr("serverdate") = objClass.ConvertLongDate(Dates.DateTime.GetServerDateTime("yyyyMMdd", True))
            End If
        Next
        ' The dialog is modal, its result is not used, and Using disposes it before the cursor is
        ' restored.
        Using popup As New FrmShowDocument(dtPrint, FrmShowDocument.Doc.statexamine)
            If popup.ShowDialog() = DialogResult.OK Then
            End If
        End Using
        Cursor = Cursors.Default
    End Sub
End Class
