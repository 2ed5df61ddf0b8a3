Imports BelsaVik.Database
Imports System.Windows.Forms
Imports BelsaVik.Common
Imports BelsaVik.FILE
Partial Public Class FrmWorksheet
    Inherits BelsaVik._inheritForm
    Implements BelsaVik.ItfAuthority


    Private Sub genLeader()
        FunctionID = 21
        Try

            Dim newLeader As String
            Dim LenRecord As String
            Dim LenBaseAdrr As String
            Dim StartChar As Integer = 0

            Dim Leader As String
            Dim strx As String

            LenBaseAdrr = Format(dgvWorkSheet.Rows.Count * 12 + 1 + 24, "00000")
            For Each row As DataGridViewRow In dgvWorkSheet.Rows
                If CInt(row.Cells("TagID").Value) > 9 Then
                    strx = CStr(row.Cells("Indc1").Value) & CStr(row.Cells("Indc2").Value) & CStr(row.Cells("Content").Value)
                    StartChar += Len(strx) + 1
                Else
                    strx = CStr(row.Cells("Content").Value)
                    StartChar += Len(strx) + 1
                End If
            Next
            StartChar += CInt(LenBaseAdrr) + 1

            LenRecord = Format(StartChar, "00000")

            Leader = tstLeader.Text

            newLeader = LenRecord & "c" & Leader.Substring(6, 6) & LenBaseAdrr & Leader.Substring(17)
            tstLeader.Text = newLeader
            dgvWorkSheet.Refresh()

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "07", formID, FunctionID, "1") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Public Function GetAuthInfo(auth_id As String) As DataTable
        Dim CurRel, ToShowRel As String
        Dim strSQL As String
        CurRel = ""
        ToShowRel = ""

        Dim dt, dtresult As DataTable
        dtresult = New DataTable("DtAuthView")
        dtresult.Columns.Add("Symbol", GetType(System.String))
        dtresult.Columns.Add("Data", GetType(System.String))
        dtresult.Columns.Add("Link", GetType(System.String))

        strSQL = " SELECT A.HEADING, A.MARC, A.AUTHLANG, A.SEEID, A.SEESTATUS, A.TAGID, A.TYPEID, C.TYPENAMEENG AS AUTHTYPE, B.TAGDETAILENG AS TAGNAME, A.SEEALSOSTATUS, A.LINKLANGSTATUS, A.COMPLEXRELATIONSTATUS, A.SETCATEGORYSTATUS"
        strSQL += " FROM (SELECT AUTHVIEWOPAC AS HEADING, AUTHVIEWCATALOG AS MARC, AUTHLANG, SEEID, SEESTATUS, AUTHTAG AS TAGID, TYPEID, SEEALSOSTATUS,LINKLANGSTATUS, COMPLEXRELATIONSTATUS,  SETCATEGORYSTATUS "
        strSQL = strSQL & " FROM LIB_AUTHMAIN WHERE AUTHID = '" & Replace(auth_id, "'", "''") & "'  ) A, LIB_AUTHLINKTYPE B, LIB_AUTHTYPE C "
        strSQL += " WHERE A.TYPEID = C.TYPEID AND A.TAGID = B.TAGID"

        Dim db As New DbExecute
        dt = db.GetRows(strSQL)
        If dt.Rows.Count = 0 Then
            Return dtresult
        End If

        Dim SeeStatus, SeeAlsoStatus, LinkLangStatus, ComplexRelationStatus, SetCategoryStatus As String
        Dim SeeID As String
        SeeStatus = dt.Rows(0)("SEESTATUS").ToString
        SeeAlsoStatus = dt.Rows(0)("SEEALSOSTATUS").ToString
        LinkLangStatus = dt.Rows(0)("LINKLANGSTATUS").ToString
        ComplexRelationStatus = dt.Rows(0)("COMPLEXRELATIONSTATUS").ToString
        SetCategoryStatus = dt.Rows(0)("SETCATEGORYSTATUS").ToString

        SeeID = dt.Rows(0)("SEEID").ToString

        dtresult.Rows.Add("Heading", dt.Rows(0)("HEADING").ToString)
        dtresult.Rows.Add("Type", dt.Rows(0)("AUTHTYPE").ToString & ": " & dt.Rows(0)("TAGNAME").ToString)

        If SeeStatus = "1" Then
            strSQL = "select AUTHID, AUTHVIEWOPAC as HEADING"
            strSQL = strSQL & " from LIB_AUTHMAIN where AUTHID = '" & Replace(SeeID, "'", "''") & "'"
            Dim db01 As New DbExecute
            dt = db01.GetRows(strSQL)

            ToShowRel = "Use"
            dtresult.Rows.Add(ToShowRel, dt.Rows(0)("HEADING").ToString, "<a href = '../AuthorityData.aspx?AuthID=" & System.Net.WebUtility.HtmlEncode(Uri.EscapeDataString(dt.Rows(0)("AUTHID").ToString)) & "'>" & System.Net.WebUtility.HtmlEncode(dt.Rows(0)("HEADING").ToString) & "</a>")
        ElseIf SeeStatus = "2" Then
            strSQL = "select AUTHID , AUTHVIEWOPAC as UNHEADING"
            strSQL = strSQL & " from LIB_AUTHMAIN where SEEID = '" & Replace(auth_id, "'", "''") & "'"

            Dim db02 As New DbExecute
            dt = db02.GetRows(strSQL)
            For Each drow As DataRow In dt.Rows
                If CurRel <> "Use for" Then
                    ToShowRel = "Use for"
                Else
                    ToShowRel = ""
                End If
                CurRel = "Use for"

                dtresult.Rows.Add(ToShowRel, drow("UNHEADING").ToString, System.Net.WebUtility.HtmlEncode(drow("UNHEADING").ToString))
            Next
        End If

        If SeeAlsoStatus = "1" Then
            strSQL = "select REFID, REFSYMBOL, B.AUTHVIEWOPAC AS REFHEADING"
            strSQL += " from LIB_AUTHSEEALSO A, LIB_AUTHMAIN B"
            strSQL = strSQL & " where A.AUTHID = '" & Replace(auth_id, "'", "''") & "' AND A.REFID = B.AUTHID "
            strSQL += "order by REFSYMBOL ASC, lower(REFHEADING) ASC"

            Dim db03 As New DbExecute
            dt = db03.GetRows(strSQL)

            Dim curRelType As String = "Related term"
            For Each drow As DataRow In dt.Rows
                Select Case drow("REFSYMBOL").ToString
                    Case "BT"
                        curRelType = "Broader term"

                    Case "NT"
                        curRelType = "Narrower term"

                    Case "RT"
                        curRelType = "Related term"

                End Select

                If CurRel <> curRelType Then
                    ToShowRel = curRelType
                Else
                    ToShowRel = ""
                End If
                CurRel = curRelType

                dtresult.Rows.Add(ToShowRel, drow("REFHEADING").ToString, "<a href = '../AuthorityData.aspx?AuthID=" & System.Net.WebUtility.HtmlEncode(Uri.EscapeDataString(drow("REFID").ToString)) & "'>" & System.Net.WebUtility.HtmlEncode(drow("REFHEADING").ToString) & "</a>")

            Next
        End If

        '--- Add Module Language Variants ---
        If LinkLangStatus = "1" Then
            strSQL = "SELECT LINKID, LANGNAME, LINKSUBJECT"
            strSQL += " FROM LIB_AUTHLINKLANG"
            strSQL = strSQL & " WHERE AUTHID = '" & Replace(auth_id, "'", "''") & "'"

            Dim db04 As New DbExecute
            dt = db04.GetRows(strSQL)

            For Each drow As DataRow In dt.Rows
                If CurRel <> "Language Variants" Then
                    ToShowRel = "Language Variants"
                Else
                    ToShowRel = ""
                End If
                CurRel = "Language Variants"

                dtresult.Rows.Add(ToShowRel, drow("LINKSUBJECT").ToString, "<b>" & System.Net.WebUtility.HtmlEncode(drow("LANGNAME").ToString) & "</b>" & "<a href = '../AuthorityData.aspx?AuthID=" & System.Net.WebUtility.HtmlEncode(Uri.EscapeDataString(drow("LINKID").ToString)) & "'>" & System.Net.WebUtility.HtmlEncode(drow("LINKSUBJECT").ToString) & "</a>")
            Next

        End If
        Return dtresult
        '--- End ---
    End Function

    Private Function CheckUpdate() As Boolean
        Dim result As Boolean

        result = False
        If AuthorityLangCode <> AuthorityLangCodeBefore Then
            result = True
        End If
        If AuthorityTag <> AuthorityTagBefore Then
            result = True
        End If
        If ViewCatalogBefore <> ViewCatalogAfter Then
            result = True
        End If
        If AuthoritySeeStatus <> AuthoritySeeStatusAfter Then
            result = True
        End If
        If AuthoritySeeAlsoStatus <> AuthoritySeeAlsoStatusAfter Then
            result = True
        End If
        If AuthorityLinkLang <> AuthorityLinkLangAfter Then
            result = True
        End If
        If AuthorityIndc1 <> NewAuthINDC1 Then
            result = True
        End If
        If AuthorityIndc2 <> NewAuthINDC2 Then
            result = True
        End If
        If AuthorityOPACContent <> AuthorityHeading Then
            result = True
        End If
        If AuthorityStatus <> AuthorityStatusAfter Then
            result = True
        End If

        CheckUpdate = result
    End Function

    Private Function HasTag(ByVal tagid As String) As Boolean
        Dim result As Boolean
        result = False

        For Each rowtag As DataGridViewRow In dgvWorkSheet.Rows
            If rowtag.Cells("TagID").Value.ToString = tagid Then
                result = True
            End If
        Next

        HasTag = result
    End Function

    Private Sub dgvWorkSheet_CellClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgvWorkSheet.CellClick
        Select Case dgvWorkSheet.CurrentRow.Cells(0).Value.ToString
            Case "008" ' Fix 008
                Dim frmtemp As New AuthFrmManage008(dgvWorkSheet.CurrentRow.Cells(3).Value.ToString)
                If frmtemp.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    dgvWorkSheet.CurrentRow.ReadOnly = False
                    dgvWorkSheet.CurrentRow.Cells("Content").Value = frmtemp.ReturnTag.ToString
                    ' The cell is in edit mode (EditOnEnter): its editor takes the new value, or EndEdit below puts the old one back.
                    dgvWorkSheet.RefreshEdit()
                End If
            Case "915" ' Encoding id

        End Select

        If dgvWorkSheet.CurrentRow.Cells(0).Value.ToString > "009" Then
            Select Case e.ColumnIndex
                Case 1
                    dgvWorkSheet.CurrentRow.Cells(1).ReadOnly = False
                    strSQL = "Select INDICATORCODE, Description from LIB_AUTHINDICATOR "
                    strSQL += "where(INDICATORNO=1) And (TAGID='" & dgvWorkSheet.CurrentRow.Cells(0).Value.ToString & "')"
                    Try
                        Dim db01 As New DbExecute
                        dt = db01.GetRows(strSQL)
                        mnuInd.Items.Clear()
                        mnuInd.Items.Add("    ")
                        For Each datarow As DataRow In dt.Rows
                            mnuInd.Items.Add(datarow(0).ToString & "  " & datarow(1).ToString)
                        Next
                    Catch ex As Exception
                        MessageBox.Show(Alert_Not_Connect_DB, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    End Try

                    mnuInd.Show(dgvWorkSheet, dgvWorkSheet.GetCellDisplayRectangle(e.ColumnIndex, e.RowIndex, False).Location)
                    dgvWorkSheet.CurrentRow.Cells(1).ReadOnly = True
                Case 2
                    dgvWorkSheet.CurrentRow.Cells(2).ReadOnly = False
                    strSQL = "select INDICATORCODE, DESCRIPTION from LIB_AUTHINDICATOR "
                    strSQL += "where(INDICATORNO=2) and (TAGID='" & dgvWorkSheet.CurrentRow.Cells(0).Value.ToString & "')"
                    Try
                        Dim db02 As New DbExecute
                        dt = db02.GetRows(strSQL)
                        mnuInd.Items.Clear()
                        For Each datarow As DataRow In dt.Rows
                            mnuInd.Items.Add(datarow(0).ToString & "  " & datarow(1).ToString)
                        Next
                    Catch ex As Exception
                        MessageBox.Show(Alert_Not_Connect_DB, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    End Try
                    mnuInd.Show(dgvWorkSheet, dgvWorkSheet.GetCellDisplayRectangle(e.ColumnIndex, e.RowIndex, False).Location)
                    dgvWorkSheet.CurrentRow.Cells(2).ReadOnly = True
            End Select
        End If
        dgvWorkSheet.EndEdit()
        Windows.Forms.Application.DoEvents()
    End Sub

    Private Sub dgvLinkBIB_CellDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs)
        Dim frm As New FrmShowControlRec("bib", dgvLinkBIB.CurrentRow.Cells("Bib_ID").Value.ToString, AuthorityID)
        frm.WindowState = FormWindowState.Normal
        frm.ShowDialog()
    End Sub

    Private Sub tbBtInsTag_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If AuthorityTag = "" Then
            MessageBox.Show(Alert_Choose_Type, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        Dim dtRela As New DataTable("Relation")
        dtRela.Columns.Add("TagID", GetType(System.String))
        For Each tagitm As DataGridViewRow In dgvWorkSheet.Rows
            dtRela.Rows.Add(tagitm.Cells(0).Value.ToString)
        Next
        Dim frm As New AuthFrmAddTag(AuthorityTag, dtRela)
        If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim rtnTag As DataTable
            Dim rtnTagID, rpRepeat As String
            rtnTag = frm.ReturnTag
            rtnTagID = rtnTag.Rows(0)(0).ToString
            rpRepeat = rtnTag.Rows(0)("REPEAT").ToString
            If rpRepeat = "1" Then
                For Each rowx As DataGridViewRow In dgvWorkSheet.Rows
                    If rowx.Cells("TagID").Value.ToString = rtnTagID Then
                        MessageBox.Show(Alert_Repeat_Tag, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    End If
                Next
            End If

            Select Case rtnTag.Rows(0)(0).ToString
                Case "400" To "499" ' Relation Ship do "4xx"
                    Dim dtRel4xx As New DataTable("Relation")
                    dtRel4xx.Columns.Add("TagID", GetType(System.String))
                    dtRel4xx.Columns.Add("Indc1", GetType(System.String))
                    dtRel4xx.Columns.Add("indc2", GetType(System.String))
                    dtRel4xx.Columns.Add("Data", GetType(System.String))
                    dtRel4xx.Columns.Add("SeeID", GetType(System.String))
                    For Each row4xx As DataGridViewRow In dgvWorkSheet.Rows
                        If row4xx.Cells(0).Value.ToString.Substring(0, 1).ToString = "4" Then
                            dtRel4xx.Rows.Add(row4xx.Cells("TagID").Value.ToString, row4xx.Cells("Indc1").Value.ToString, row4xx.Cells("Indc2").Value.ToString, row4xx.Cells("Content").Value.ToString, row4xx.Cells("RealContent").Value.ToString)
                        End If
                    Next
                    Dim frm4xx As New AuthFrmManage4xx(AuthorityID, AuthorityTypeID, rtnTagID, dtRel4xx)
                    If frm4xx.ShowDialog = Windows.Forms.DialogResult.OK Then
                        Dim rowcnt As Integer = dgvWorkSheet.Rows.Count - 1
                        For r As Integer = rowcnt To 0 Step -1
                            If dgvWorkSheet.Rows(r).Cells(0).Value.ToString = rtnTagID Then
                                dgvWorkSheet.Rows.RemoveAt(r)
                            End If
                        Next
                        For Each datarow4xx As DataRow In frm4xx.GetData.Rows
                            dgvWorkSheet.Rows.Add(rtnTagID, datarow4xx("ColI1").ToString, datarow4xx("ColI2").ToString, datarow4xx("ColData").ToString, datarow4xx("ColAID").ToString)
                        Next
                    End If
                    dgvWorkSheet.EndEdit()
                    Windows.Forms.Application.DoEvents()
                    Convert_Heading_View()
                Case "500" To "599"
                    Dim dtRel5xx As New DataTable("Relation")
                    dtRel5xx.Columns.Add("TagID", GetType(System.String))
                    dtRel5xx.Columns.Add("Indc1", GetType(System.String))
                    dtRel5xx.Columns.Add("indc2", GetType(System.String))
                    dtRel5xx.Columns.Add("Data", GetType(System.String))
                    dtRel5xx.Columns.Add("AlsoID", GetType(System.String))
                    For Each row5xx As DataGridViewRow In dgvWorkSheet.Rows
                        If row5xx.Cells(0).Value.ToString.Substring(0, 1).ToString = "5" Then
                            dtRel5xx.Rows.Add(row5xx.Cells("TagID").Value.ToString, row5xx.Cells("Indc1").Value.ToString, row5xx.Cells("Indc2").Value.ToString, row5xx.Cells("Content").Value.ToString, row5xx.Cells("RealContent").Value.ToString)
                        End If
                    Next
                    Dim frm5xx As New AuthFrmManage5xx(AuthorityID, AuthorityTypeID, rtnTag.Rows(0)(0).ToString, dtRel5xx, "")
                    If frm5xx.ShowDialog = Windows.Forms.DialogResult.OK Then
                        Dim rowcnt As Integer = dgvWorkSheet.Rows.Count - 1
                        For r As Integer = rowcnt To 0 Step -1
                            If dgvWorkSheet.Rows(r).Cells(0).Value.ToString = rtnTag.Rows(0)(0).ToString Then
                                dgvWorkSheet.Rows.RemoveAt(r)
                            End If
                        Next
                        For Each datarow5xx As DataRow In frm5xx.GetData.Rows
                            dgvWorkSheet.Rows.Add(rtnTag.Rows(0)(0).ToString, datarow5xx("ColI1").ToString, datarow5xx("ColI2").ToString, datarow5xx("ColData").ToString, datarow5xx("ColAID").ToString)
                        Next
                    End If
                    dgvWorkSheet.EndEdit()
                    Windows.Forms.Application.DoEvents()
                    Convert_Heading_View()
                Case Else


                    dgvWorkSheet.Rows.Add(rtnTag.Rows(0)(0).ToString, rtnTag.Rows(0)(1).ToString, rtnTag.Rows(0)(2).ToString, rtnTag.Rows(0)(3).ToString, "")

            End Select
        End If
        dgvWorkSheet.Sort(New BelsaVik.TagCompare(BelsaVik.RecordType.Authority))
        Reload_LineNumber()
    End Sub

    Private Sub mnuInd_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles mnuInd.ItemClicked
        dgvWorkSheet.CurrentCell.Value = Mid(e.ClickedItem.Text, 1, 1)
        dgvWorkSheet.RefreshEdit()
    End Sub


End Class
