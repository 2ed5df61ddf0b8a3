' Partial form code that fills the linked-bibliographic and linked-article grids, loads a default
' template into the worksheet grid, and builds the heading view from the worksheet's tags. The
' list loaders query either through FCGSQL text run by DbExecute or through an OracleDataAdapter
' on the shared Conn, then add one grid row per result row and put the row count into the matching
' tab caption. Every method writes the shared strSQL, and all but LoadLinkArticle2 also set
' FunctionID. On a failure each method shows a warning coded "07.formID.FunctionID.n" and returns.
' loadDefaultTemplate replaces the worksheet rows and sets the type and tag selectors.
' Convert_Heading_View then reads the worksheet rows to fill dgvHeadingView.
Imports Oracle.ManagedDataAccess.Client
Imports BelsaVik
Imports BelsaVik.Database
Imports BelsaVik.Control

Partial Public Class FrmWorksheet
    Inherits BelsaVik._inheritForm

    '------------------------------
    '------------------------------
    '------------------------------

    Public Sub LoadLinkBibBelongMH(ByVal auth_id As String)
        ' FunctionID is the third part of the error code, so a failure here shows as
        ' "07.<formID>.8.1".
        FunctionID = 8
        strSQL = FCGSQL.SQLGetBibControledByAuthBelongMH(auth_id)
        Dim dbExec As DbExecute = New DbExecute
        Dim dt As DataTable = dbExec.GetRows(strSQL)
        Dim strError As String = dbExec.GetError
        If strError <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "07", formID, FunctionID, "1") & vbCrLf & strError _
                            , "" _
                            , MessageBoxButtons.OK _
                            , MessageBoxIcon.Warning)
            Exit Sub
        End If
        ' The grid is not cleared first, so these rows are added after any rows already there and
        ' the tab count includes them.
        For Each dr As DataRow In dt.Rows
            dgvLinkBIB.Rows.Add(dr.Item("BIBID").ToString _
                                , dr.Item("BIBTITLE").ToString _
                                , dr.Item("CPID").ToString)
            ' The shaded background sets these rows apart from the rows added by LoadLinkBib2,
            ' which keep the default colour.
            dgvLinkBIB.Rows(dgvLinkBIB.Rows.Count - 1).DefaultCellStyle.BackColor = Color.WhiteSmoke
        Next
        ' The caption changes only when there is at least one row; with none, the tab keeps
        ' whatever text it had before.
        If dgvLinkBIB.Rows.Count > 0 Then tbcListControl.TabPages("tpListBib").Text = "Bibliographic (" + dgvLinkBIB.Rows.Count.ToString + ")"

    End Sub
    Public Sub LoadLinkBib2(ByVal auth_id As String)
        FunctionID = 8
        ' Unlike LoadLinkBibBelongMH, this empties the grid first, so it should run before any
        ' appending loader.
        dgvLinkBIB.Rows.Clear()
        Dim dt As New DataTable
        Dim strError As String = ""
        Try
            strSQL = "select BIBID, BIBTITLE"
            strSQL &= " from VIEW_LINKBIB "
            strSQL &= " where AUTHID = :AUTHID"
            strSQL &= " order by BIBTITLE ASC"
            ' The shared connection is opened only when closed and is closed again right after
            ' Fill.
            If Conn.State = ConnectionState.Closed Then Conn.Open()
            Da = New OracleDataAdapter(strSQL, Conn)
            ' The value bound to :AUTHID is the form's AuthorityID, or an empty string when that
            ' is Nothing, not the auth_id argument.
            Da.SelectCommand.Parameters.Add("AUTHID", OracleDbType.Varchar2).Value = If(AuthorityID, "")
            Dim ds As New DataSet
            Da.Fill(ds, "ListBib")
            Conn.Close()
            ' Any exception while opening, filling or reading lands in strError, which the check
            ' below turns into the warning and early exit.
            dt = ds.Tables("ListBib")
        Catch ex As Exception
            strError = ex.Message
        End Try
        If strError <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "07", formID, FunctionID, "1") & vbCrLf & strError _
                            , "" _
                            , MessageBoxButtons.OK _
                            , MessageBoxIcon.Warning)
            Exit Sub
        End If
        For Each dr As DataRow In dt.Rows
            ' Because the query returns only two columns, auth_id fills the third grid column.
            dgvLinkBIB.Rows.Add(dr.Item("BIBID").ToString _
                                , dr.Item("BIBTITLE").ToString _
                                , auth_id)
        Next
        If dgvLinkBIB.Rows.Count > 0 Then tbcListControl.TabPages("tpListBib").Text = "Bibliographic (" + dgvLinkBIB.Rows.Count.ToString + ")"
    End Sub
    Public Sub LoadLinkArticle2(ByVal auth_id As String)
        dgvLinkArticle.Rows.Clear()
        Dim dt As New DataTable
        Dim strError As String = ""
        Try
            ' The join keeps only linked articles that also have a row in LIB_SRLJFILTER, and the
            ' title comes from that table.
            strSQL = "select a.JMARCID, a.TITLE"
            strSQL &= " from LIB_SRLJFILTER a, VIEW_LINKARTICLE b"
            strSQL &= " where b.AUTHID = :AUTHID "
            strSQL &= " and a.JMARCID = b.JMARCID"
            strSQL &= " order by a.TITLE ASC"
            If Conn.State = ConnectionState.Closed Then Conn.Open()
            Da = New OracleDataAdapter(strSQL, Conn)
            ' As in LoadLinkBib2, the parameter comes from AuthorityID, and auth_id is only
            ' written into the grid's third column.
            Da.SelectCommand.Parameters.Add("AUTHID", OracleDbType.Varchar2).Value = If(AuthorityID, "")
            Dim ds As New DataSet
            Da.Fill(ds, "ListBib")
            Conn.Close()
            dt = ds.Tables("ListBib")
        Catch ex As Exception
            strError = ex.Message
        End Try
        If strError <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "07", formID, FunctionID, "1") & vbCrLf & strError _
                            , "" _
                            , MessageBoxButtons.OK _
                            , MessageBoxIcon.Warning)
            Exit Sub
        End If
        For Each dr As DataRow In dt.Rows
            dgvLinkArticle.Rows.Add(dr.Item("JMARCID").ToString _
                                    , dr.Item("TITLE").ToString _
                                    , auth_id)
        Next
        If dgvLinkArticle.Rows.Count > 0 Then tbcListControl.TabPages("tpListArticle").Text = "Article (" + dgvLinkArticle.Rows.Count.ToString + ")"
    End Sub
    ''' <summary>
    ''' Clearing first makes this the base article list, and LoadLinkArticleBelongMH can append
    ''' shaded rows after it.
    ''' </summary>
    Public Sub LoadLinkArticle(ByVal auth_id As String)
        FunctionID = 9
        dgvLinkArticle.Rows.Clear()
        strSQL = FCGSQL.SQLGetArticleControlByAuth(auth_id)
        Dim dbExec As DbExecute = New DbExecute
        Dim dt As DataTable = dbExec.GetRows(strSQL)
        Dim strError As String = dbExec.GetError
        If strError <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "07", formID, FunctionID, "1") & vbCrLf & strError _
                            , "" _
                            , MessageBoxButtons.OK _
                            , MessageBoxIcon.Warning)
            Exit Sub
        End If
        For Each dr As DataRow In dt.Rows
            dgvLinkArticle.Rows.Add(dr.Item("JMARCID").ToString _
                                    , dr.Item("TITLE").ToString _
                                    , auth_id)
        Next
        If dgvLinkArticle.Rows.Count > 0 Then tbcListControl.TabPages("tpListArticle").Text = "Article (" + dgvLinkArticle.Rows.Count.ToString + ")"

    End Sub
    ''' <summary>
    ''' Appends without clearing and reads ARTICLETITLE and CPID, so the third column holds the CPID
    ''' from the result, not auth_id.
    ''' </summary>
    Public Sub LoadLinkArticleBelongMH(ByVal auth_id As String)
        FunctionID = 9
        strSQL = FCGSQL.SQLGetArticleControlByAuthBelongMH(auth_id)
        Dim dbExec As DbExecute = New DbExecute
        Dim dt As DataTable = dbExec.GetRows(strSQL)
        Dim strError As String = dbExec.GetError
        If strError <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "07", formID, FunctionID, "1") & vbCrLf & strError _
                            , "" _
                            , MessageBoxButtons.OK _
                            , MessageBoxIcon.Warning)
            Exit Sub
        End If
        For Each dr As DataRow In dt.Rows
            dgvLinkArticle.Rows.Add(dr.Item("JMARCID").ToString _
                                    , dr.Item("ARTICLETITLE").ToString _
                                    , dr.Item("CPID").ToString)
            ' The same WhiteSmoke shading as the bibliographic variant marks these appended rows.
            dgvLinkArticle.Rows(dgvLinkArticle.Rows.Count - 1).DefaultCellStyle.BackColor = Color.WhiteSmoke
        Next
        If dgvLinkArticle.Rows.Count > 0 Then tbcListControl.TabPages("tpListArticle").Text = "Article (" + dgvLinkArticle.Rows.Count.ToString + ")"
    End Sub
    Public Sub LoadSimilarity(ByVal auth_id As String _
                      , ByVal opac_view As String _
                      , ByVal auth_tag As String _
                      , ByVal auth_type As String)
        FunctionID = 10

        ' opac_view goes into SQL text, so each single quote is doubled to stay a literal: O'Neil
        ' becomes O''Neil.
        strSQL = FCGSQL.SQLGetSimilarityRecInType(auth_id, auth_type, opac_view.Replace("'", "''").ToString)
        Dim dbExec As DbExecute = New DbExecute
        Dim dt As DataTable = dbExec.GetRows(strSQL)
        Dim strError As String = dbExec.GetError
        If strError <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "07", formID, FunctionID, "1") & vbCrLf & strError _
                            , "" _
                            , MessageBoxButtons.OK _
                            , MessageBoxIcon.Warning)
            Exit Sub
        End If
        For Each dr As DataRow In dt.Rows

        Next
    End Sub
    Private Sub loadDefaultTemplate(ByVal templateid As String)
        FunctionID = 11
        Dim strError As String = ""
        ' In view mode the template must not overwrite the record being shown, so nothing is
        ' loaded.
        If AuthorityMode = "view" Then
            Exit Sub
        End If

        Dim dbExec As DbExecute = New DbExecute

        strSQL = FCGSQL.SQLGetAuthDefaultTemplateData(templateid)
        ' The same template id is bound to both named parameters, :DTempID and :LTempID.
        Dim dt As DataTable = dbExec.GetRows(strSQL, New SQLParam(":DTempID", templateid, OracleDbType.Varchar2, 100) _
                                                , New SQLParam(":LTempID", templateid, OracleDbType.Varchar2, 100))
        ' Nothing from GetRows is taken as a failed query, and the error code ends in 1; an empty
        ' table instead ends in 2.
        If dt Is Nothing Then
            strError = dbExec.GetError
            If strError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "07", formID, FunctionID, "1") & vbCrLf & strError _
                                , "" _
                                , MessageBoxButtons.OK _
                                , MessageBoxIcon.Warning)
                Exit Sub
            End If
        Else
            If (dt.Rows.Count = 0) Then
                strError = getMessage("ไม่พบข้อมูลในเท็มเพลทตั้งต้น")
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "07", formID, FunctionID, "2") & vbCrLf & strError _
                                , "" _
                                , MessageBoxButtons.OK _
                                , MessageBoxIcon.Warning)
                Exit Sub
            End If
        End If
        ' Committing any pending cell edit first means the edited value is not lost or left
        ' half-written when the rows are read and then cleared.
        dgvWorkSheet.EndEdit()
        ' Resetting requireTags leaves no required-tag list from earlier content in place once the
        ' template replaces the worksheet.
        requireTags = New List(Of String)
        Dim dgvTags As List(Of String) = (From r As DataGridViewRow In dgvWorkSheet.Rows Select (CStr(r.Cells(Me.TagID.Name).Value))).Distinct().ToList()

        ' The worksheet is wholly replaced by the template's rows; existing rows are not merged.
        dgvWorkSheet.Rows.Clear()

        Dim tagCode, ind1, ind2, subf As String
        For i As Integer = 0 To dt.Rows.Count - 1
            tagCode = dt.Rows(i).Item("tagid").ToString
            ind1 = dt.Rows(i).Item("indicator1").ToString
            ind2 = dt.Rows(i).Item("indicator2").ToString
            ' The 0x1F subfield delimiter stored in the data is swapped for SubfieldCode before
            ' the text reaches the grid.
            subf = dt.Rows(i).Item("subfield").ToString.Replace(Chr(31), SubfieldCode).ToString
            '-----------
            If tagCode.ToLower = "ldr" Then Continue For
            ' This is a string comparison, so "245" keeps indicators while "001" to "009" have
            ' them blanked; the leader row was already skipped above.
            If (tagCode > "009") Then
                ' Appending a space before taking the first character gives exactly one character:
                ' "" becomes " " and "12" becomes "1".
                ind1 = CStr((ind1 & " ").First)
                ind2 = CStr((ind2 & " ").First)
            Else
                ind1 = ""
                ind2 = ""
            End If

            ' The seventh value is one more than the row count before the add, so rows are
            ' numbered in template order.
            dgvWorkSheet.Rows.Add(tagCode, ind1, ind2, subf, "", "", dgvWorkSheet.Rows.Count + 1, "")
        Next

        ' The link query supplies the authority type and main tag that the template's rows belong
        ' to.
        strSQL = FCGSQL.SQLGetAuthDefaultTemplateLink(templateid)
        Dim dbExecuteLink As DbExecute = New DbExecute
        Dim dtLink As DataTable = dbExecuteLink.GetRows(strSQL)
        strError = dbExecuteLink.GetError
        If strError <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "07", formID, FunctionID, "3") & vbCrLf & strError _
                            , "" _
                            , MessageBoxButtons.OK _
                            , MessageBoxIcon.Warning)
            Exit Sub
        End If
        ' Only the first link row is used, and a failure here comes after the worksheet has
        ' already been replaced.
        If dtLink.Rows.Count > 0 Then
            AuthorityTypeID = dtLink.Rows(0).Item("authtype").ToString
            AuthorityTag = dtLink.Rows(0).Item("authtag").ToString
            ' The type is selected and the tag drop-down is rebuilt for it before the tag is
            ' chosen, because the tag list depends on the type.
            tscType.SelectedItem = GetTypeData(AuthorityTypeID)
            LoadDropDownTag(AuthorityTypeID)
            tscTag.SelectedItem = GetTagData(AuthorityTypeID, AuthorityTag)
        Else
            ' With no link row the worksheet keeps the template data, but the type and tag
            ' selectors are left unchanged.
            strError = getMessage("ไม่พบการกำหนดค่าประเภทระเบียนและเขตข้อมูลหลัก")
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "07", formID, FunctionID, "3") & vbCrLf & strError _
                          , "" _
                          , MessageBoxButtons.OK _
                          , MessageBoxIcon.Warning)
        End If

    End Sub


    ''' <summary>
    ''' Produces either a single USE reference or, from the worksheet tags, the heading, UF, BT, NT,
    ''' RT and SA lines.
    ''' </summary>
    Private Sub Convert_Heading_View()
        FunctionID = 12
        ' The heading grid and the three BT/NT/RT tables are rebuilt from scratch each call, so
        ' repeated calls do not duplicate lines.
        dgvHeadingView.Rows.Clear()
        dgvHeadingView.CellBorderStyle = DataGridViewCellBorderStyle.None
        List_BT.Rows.Clear()
        List_NT.Rows.Clear()
        List_RT.Rows.Clear()
        Dim Dview As DataView
        Dim dt As DataTable
        '------------------------------------------------------------
        Dim ListRelastion As Boolean = False
        Dim SeeAlso As Boolean = False
        Dim List_Relate As DataTable
        ' List_Relate collects 260/360 see-also lines so they can be written after the BT, NT and
        ' RT groups.
        List_Relate = New DataTable("List_RT")
        List_Relate.Columns.Add("RELATION", GetType(String))
        List_Relate.Columns.Add("CONTENT", GetType(String))
        List_Relate.Columns.Add("REALCONTENT", GetType(String))
        Dim Header As String = ""
        ' When the record is flagged with status "1", the heading view shows only a USE line
        ' pointing to the heading of AuthoritySeeID, and the worksheet is not read.
        If AuthoritySeeStatus = "1" Then
            strSQL = FCGSQL.SQLGetDefinedHeading(AuthoritySeeID)
            Dim dbExec As DbExecute = New DbExecute
            Dim dtx As DataTable = dbExec.GetRows(strSQL)
            lblHeading.Text = AuthorityHeading
            If dtx IsNot Nothing AndAlso dtx.Rows.Count > 0 Then
                ' The catalog text of the target heading is converted for display, while the raw
                ' text stays in the fourth column.
                Dim HeadingData As String = FCCV.ConvertToAuthHeading(dtx.Rows(0).Item("AUTHVIEWCATALOG").ToString, dtx.Rows(0).Item("TYPEID").ToString, dtx.Rows(0).Item("AUTHTAG").ToString)
                dgvHeadingView.Rows.Add("", "USE", HeadingData, dtx.Rows(0).Item("AUTHVIEWCATALOG").ToString)
            End If
        Else
            '------------------------------------------------------------
            For Each wRow As DataGridViewRow In dgvWorkSheet.Rows
                Dim TagInSeq As String = ""
                Dim TagField As String = ""
                Dim TagSub As String() = {}
                ' Column 0 holds the tag and column 3 the field content. Ranges are string
                ' comparisons, so "150" falls in "100" To "199".
                Select Case wRow.Cells(0).Value.ToString
                    Case "100" To "199"
                        Try
                            ' Each 1XX row overwrites AuthorityHeading and AuthorityHeadingData,
                            ' so with several 1XX rows the last one wins.
                            AuthorityHeading = FCCV.ConvertToAuthHeading(wRow.Cells(3).Value.ToString, AuthorityTypeID, wRow.Cells(0).Value.ToString)
                            lblHeading.Text = AuthorityHeading
                            AuthorityHeadingData = wRow.Cells(3).Value.ToString
                            lblHeading.Font = New Font("Tahoma", 9.75, FontStyle.Bold, GraphicsUnit.Point)
                        Catch ex As Exception
                            Dim strError As String = getMessage("การแปลงเขตข้อมูล 1XX ผิดพลาด")
                            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "07", formID, FunctionID, "1") & vbCrLf & strError _
                                            , "" _
                            , MessageBoxButtons.OK _
                            , MessageBoxIcon.Warning)
                        End Try
                    ' The first see-also row gets the "SA" label and later ones a blank label, so
                    ' the label appears once at the top of the group.
                    Case "260", "360"
                        Try
                            Dim ViewData As String = FCCV.ConvertToSeeAlso(wRow.Cells("Content").Value.ToString)
                            If SeeAlso = False Then
                                List_Relate.Rows.Add("SA", ViewData, wRow.Cells("Content").Value.ToString)
                                SeeAlso = True
                            Else
                                List_Relate.Rows.Add(" ", ViewData, wRow.Cells("Content").Value.ToString)
                            End If

                        Catch ex As Exception
                            Dim strError As String = getMessage("การแปลงเขตข้อมูล 260/360 ผิดพลาด")
                            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "07", formID, FunctionID, "2") & vbCrLf & strError _
                           , "" _
                           , MessageBoxButtons.OK _
                           , MessageBoxIcon.Warning)
                        End Try
                    ' This case has no Try, so a conversion error here leaves the whole method
                    ' instead of showing a coded warning.
                    Case "400" To "499"
                        ' The grid has four columns: Mono throws on values past them (.NET dropped them).
                        dgvHeadingView.Rows.Add("", _
                                                "UF", _
                                                FCCV.ConvertToAuthHeading(wRow.Cells(3).Value.ToString, AuthorityTypeID, wRow.Cells(0).Value.ToString), _
                                                  wRow.Cells(3).Value.ToString)

                    ' ConvertToSeeAlsoHeading returns a relation code in column 0 and display text
                    ' in column 1. Only its first row is used, and codes other than BT, NT and RT
                    ' are dropped.
                    Case "500" To "599"
                        Try
                            ' A failed 5XX conversion shows warning 4 and the loop goes on with
                            ' the next worksheet row.
                            dt = FCCV.ConvertToSeeAlsoHeading(wRow.Cells(3).Value.ToString, AuthorityTypeID, wRow.Cells(0).Value.ToString)
                            If (dt.Rows.Count() > 0) Then
                                Select Case dt.Rows(0).Item(0).ToString
                                    Case "BT"
                                        List_BT.Rows.Add(dt.Rows(0).Item(0).ToString, dt.Rows(0).Item(1).ToString, wRow.Cells("Content").Value.ToString)
                                    Case "NT"
                                        List_NT.Rows.Add(dt.Rows(0).Item(0).ToString, dt.Rows(0).Item(1).ToString, wRow.Cells("Content").Value.ToString)
                                    Case "RT"
                                        List_RT.Rows.Add(dt.Rows(0).Item(0).ToString, dt.Rows(0).Item(1).ToString, wRow.Cells("Content").Value.ToString)

                                End Select
                            End If
                        Catch ex As Exception
                            Dim strError As String = getMessage("การแปลงข้อมูล 5XX ผิดพลาด")
                            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "07", formID, FunctionID, "4") & vbCrLf & strError _
                           , "" _
                           , MessageBoxButtons.OK _
                           , MessageBoxIcon.Warning)
                        End Try
                End Select
            Next

            '---------------------------------------------------------------------
            Dview = New DataView(List_BT)
            ' Each relation group is sorted by its CONTENT column, so the lines are shown
            ' alphabetically rather than in worksheet order.
            Dview.Sort = "CONTENT ASC"
            Dim r1 As Boolean = False
            For Each rowv As DataRowView In Dview
                Dim row As DataRow = rowv.Row
                ' Only the first line of each group shows the relation code; for example, two BT
                ' rows show "BT" once and then a blank label.
                If Not r1 Then
                    dgvHeadingView.Rows.Add("", _
                                      row(0).ToString, _
                                      row(1).ToString, _
                                      row(2).ToString)
                    r1 = True
                Else
                    dgvHeadingView.Rows.Add("", "", _
                        row(1).ToString, _
                        row(2).ToString)
                End If
                ' Column 2, the display text, is bolded for each BT, NT and RT line, but not for
                ' the USE, UF or SA lines.
                dgvHeadingView.Rows(dgvHeadingView.Rows.Count - 1).Cells(2).Style.Font = New Font("Tahoma", 9, FontStyle.Bold)
            Next
            '----------------------------------------------------------------------
            Dview = New DataView(List_NT)
            Dview.Sort = "CONTENT ASC"
            Dim r2 As Boolean = False
            For Each rowv As DataRowView In Dview
                Dim row As DataRow = rowv.Row
                If Not r2 Then
                    dgvHeadingView.Rows.Add("", _
                                      row(0).ToString,
                                      row(1).ToString,
                                      row(2).ToString)
                    r2 = True
                Else
                    dgvHeadingView.Rows.Add("", "", _
                                      row(1).ToString,
                                      row(2).ToString)
                End If
                dgvHeadingView.Rows(dgvHeadingView.Rows.Count - 1).Cells(2).Style.Font = New Font("Tahoma", 9, FontStyle.Bold)
            Next
            '-----------------------------------------------------------------------
            Dview = New DataView(List_RT)
            Dview.Sort = "CONTENT ASC"
            Dim r3 As Boolean = False
            For Each rowv As DataRowView In Dview
                Dim row As DataRow = rowv.Row
                If Not r3 Then
                    dgvHeadingView.Rows.Add("", _
                                      row(0).ToString, _
                                      row(1).ToString, _
                                      row(2).ToString)
                    r3 = True
                Else
                    dgvHeadingView.Rows.Add("", "", row(1).ToString, row(2).ToString)
                End If
                dgvHeadingView.Rows(dgvHeadingView.Rows.Count - 1).Cells(2).Style.Font = New Font("Tahoma", 9, FontStyle.Bold)
            Next
            '-----------------------------------------------------------------------
            For Each row1 As DataRow In List_Relate.Rows
                ' See-also lines keep the order they had in the worksheet and always come last,
                ' after the BT, NT and RT groups.
                dgvHeadingView.Rows.Add("", row1("RELATION").ToString, row1("CONTENT").ToString, row1("REALCONTENT").ToString)
            Next
            ' Every row is deselected so no line of the heading view shows as highlighted after
            ' the rebuild.
            For Each wRow As DataGridViewRow In dgvHeadingView.Rows
                wRow.Selected = False
            Next
        End If
    End Sub


End Class
