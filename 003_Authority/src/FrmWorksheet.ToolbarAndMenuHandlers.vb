Imports System.Drawing.Printing

''' <summary>
''' The worksheet's tool buttons, toolbar combos and context menu: record type, main tag and
''' language of the record, leader, the see and see-also managers, history, similar records, merge,
''' the linked-record lists, error filters and the display settings.
''' </summary>
Partial Public Class FrmWorksheet

#Region "Type, tag, language and leader"
    ''' <summary>A new record takes its type from the combo (LoadAuthType lists Dt_AuthType in order); its main tags follow.</summary>
    Private Sub tscType_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles tscType.SelectedIndexChanged
        If Not LoadCMBTag OrElse AuthorityMode <> "new" OrElse tscType.SelectedIndex < 0 Then Exit Sub
        Dim typeID As String = Dt_AuthType.Rows(tscType.SelectedIndex)("TYPEID").ToString
        If typeID = AuthorityTypeID Then Exit Sub
        AuthorityTypeID = typeID
        LoadDropDownTag(AuthorityTypeID)
        tscTag.SelectedItem = GetTagData(AuthorityTypeID, "0")
        tscTag.Enabled = AuthorityTypeID <> "0"
    End Sub

    ''' <summary>A new record takes its main (1XX) tag from the combo; the prompt leaves it unset.</summary>
    Private Sub tscTag_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles tscTag.SelectedIndexChanged
        If Not LoadCMBTag OrElse AuthorityMode <> "new" OrElse tscTag.SelectedIndex < 0 Then Exit Sub
        Dim tag As String = Dt_AuthTag.Select("TAGID = '0' or TYPEID = '" & Replace(AuthorityTypeID, "'", "''") & "'")(tscTag.SelectedIndex)("TAGID").ToString
        AuthorityTag = If(tag = "0", "", tag)
    End Sub

    Private Sub tscLanguage_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles tscLanguage.SelectedIndexChanged
        If tscLanguage.SelectedIndex <= 0 Then Exit Sub
        Dim dr As DataRow = Dt_AuthLang.Rows(tscLanguage.SelectedIndex)
        AuthorityLangCode = dr("LANGCODE").ToString
        AuthorityLangName = dr(If(Word_Lang = "en", "LANGNAMEENG", "LANGNAMETHAI")).ToString
    End Sub

    ''' <summary>A click in the leader box opens the leader editor: the box's own text box raises the click, as Mono's toolbar
    ''' host passes none on to the ToolStripTextBox.</summary>
    Private Sub FrmWorksheet_LeaderClick(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        AddHandler tstLeader.TextBox.Click, AddressOf tstLeader_Click
    End Sub

    Private Sub tstLeader_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim frm As New AuthFrmManageLeader(tstLeader.Text)
        If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then tstLeader.Text = frm.ReturnLeaderData
    End Sub
#End Region

#Region "Record"
    Private Sub btnNewRec_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnNewRec.Click
        Dim f As New FrmWorksheet("new", "a########", False)
        f.MdiParent = BelsaVik.PublicVar.MainForm
        f.WindowState = FormWindowState.Maximized
        f.Show()
    End Sub

    Private Sub btnRefresh_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnRefresh.Click
        ReloadAuth()
        Refresh()
    End Sub

    Private Sub btnHistory_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnHistory.Click
        Dim frm As New AuthFrmHistory(AuthorityID)
        frm.ShowDialog()
    End Sub

    Private Sub btnShowSim_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnShowSim.Click
        Dim frm As New AuthFrmSimilarityRec(AuthorityID, AuthorityTypeID, AuthorityTag, AuthorityOPACContent, "view")
        frm.ShowDialog()
    End Sub

    Private Sub btnMergeAuthRec_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnMergeAuthRec.Click
        Dim frm As New AuthFrmMergeRec(AuthorityID, AuthorityTypeID, tscType.Text, AuthorityTag, tscTag.Text, AuthorityOPACContent, AuthorityMainContent, AuthorityIndc1, AuthorityIndc2, AuthorityMHStatus)
        frm.ShowDialog()
        ReloadAuth()
        Refresh()
    End Sub

    Private Sub btnViewOPAC_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnViewOPAC.Click
        ' As the catalogue's preview: the OPAC address of lib_parameter PreviewUrl with the record's id.
        Process.Start(BelsaVik.Parameters.getParam("PreviewUrl") & "?AuthID=" & AuthorityID)
    End Sub

    Private Sub Button31_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button31.Click
        Process.Start("https://www.loc.gov/marc/authority/")
    End Sub
#End Region

#Region "References"
    ''' <summary>The worksheet's rows of one tag group ("4" see from, "5" see also) as tag, indicators, data and linked id.</summary>
    Private Function CrossRef(ByVal group As String) As DataTable
        Dim dt As New DataTable("CrossRef")
        For Each c As String In {"TagID", "Indc1", "Indc2", "Data", "AuthID"}
            dt.Columns.Add(c, GetType(String))
        Next
        For Each row As DataGridViewRow In dgvWorkSheet.Rows
            If row.Cells("TagID").Value.ToString.StartsWith(group) Then
                dt.Rows.Add(row.Cells("TagID").Value.ToString, row.Cells("Indc1").Value.ToString, row.Cells("Indc2").Value.ToString, row.Cells("Content").Value.ToString, row.Cells("RealContent").Value.ToString)
            End If
        Next
        Return dt
    End Function

    Private Function HeadingRow() As DataGridViewRow
        Return dgvWorkSheet.Rows.Cast(Of DataGridViewRow).FirstOrDefault(Function(r) r.Cells("TagID").Value.ToString.StartsWith("1"))
    End Function

    ''' <summary>Puts the rows a reference manager returns in place of the worksheet's rows of that group.</summary>
    Private Sub ReplaceCrossRef(ByVal group As String, ByVal data As DataTable)
        For i As Integer = dgvWorkSheet.Rows.Count - 1 To 0 Step -1
            If dgvWorkSheet.Rows(i).Cells("TagID").Value.ToString.StartsWith(group) Then dgvWorkSheet.Rows.RemoveAt(i)
        Next
        For Each dr As DataRow In data.Rows
            dgvWorkSheet.Rows.Add(dr("ColTag").ToString, dr("ColI1").ToString, dr("ColI2").ToString, dr("ColData").ToString, dr("ColAID").ToString)
        Next
        dgvWorkSheet.Sort(New BelsaVik.TagCompare(BelsaVik.RecordType.Authority))
        Reload_LineNumber()
        Convert_Heading_View()
    End Sub

    Private Sub Button2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button2.Click
        Dim heading As DataGridViewRow = HeadingRow()
        If heading Is Nothing Then
            MessageBox.Show(Alert_Choose_Type, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        Dim frm As New AuthFrmManage4xx2(heading.Cells("TagID").Value.ToString, heading.Cells("Indc1").Value.ToString, heading.Cells("Indc2").Value.ToString,
                                         heading.Cells("Content").Value.ToString, AuthorityID, CrossRef("4"), AuthorityTypeID)
        If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then ReplaceCrossRef("4", frm.GetData)
    End Sub

    Private Sub Button3_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button3.Click
        Dim heading As DataGridViewRow = HeadingRow()
        If heading Is Nothing Then
            MessageBox.Show(Alert_Choose_Type, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        Dim frm As New AuthFrmManage5XX2(heading.Cells("TagID").Value.ToString, heading.Cells("Indc1").Value.ToString, heading.Cells("Indc2").Value.ToString,
                                         heading.Cells("Content").Value.ToString, AuthorityID, CrossRef("5"), AuthorityTypeID)
        If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then ReplaceCrossRef("5", frm.GetData)
    End Sub

    Private Sub btnLCSH_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnLCSH.Click
        Convert_Heading_View()
        Dim dt As New DataTable("CrossRef")
        For Each c As String In {"Col1", "Col2", "Col3", "Col4"}
            dt.Columns.Add(c, GetType(String))
        Next
        For Each row As DataGridViewRow In dgvHeadingView.Rows
            dt.Rows.Add(CStr(row.Cells(0).Value), CStr(row.Cells(1).Value), CStr(row.Cells(2).Value), CStr(row.Cells(3).Value))
        Next
        Dim frm As New AuthFrmLCSH(AuthorityHeading, AuthoritySeeStatus, dt)
        frm.ShowDialog()
    End Sub

    Private Sub btnAuthControl_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAuthControl.Click
        Dim frm As New AuthFrmBibliographicControl("auth", AuthorityID, AuthorityTypeID)
        frm.ShowDialog()
    End Sub

    Private Sub btnArticleControl_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnArticleControl.Click
        Dim frm As New AuthFrmBibliographicControl("article", AuthorityID, AuthorityTypeID)
        frm.ShowDialog()
    End Sub
#End Region

#Region "Worksheet context menu"
    Private Sub myContextMenuStrip_ItemClicked(ByVal sender As Object, ByVal e As ToolStripItemClickedEventArgs) Handles myContextMenuStrip.ItemClicked
        myContextMenuStrip.Close()
        If e.ClickedItem Is cmiAddTag Then
            btnInsertTag_Click(sender, e)
        ElseIf dgvWorkSheet.CurrentRow Is Nothing Then
            Exit Sub
        ElseIf e.ClickedItem Is cmiRemTag Then
            btnRemoveTag_Click(sender, e)
        ElseIf e.ClickedItem Is cmiRepTag Then
            btnRepeatTag_Click(sender, e)
        ElseIf e.ClickedItem Is cmiSymbol Then
            Dim frm As New BelsaVik.FrmUnicodeSymbol
            If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then dgvWorkSheet.CurrentRow.Cells("Content").Value &= frm.getSymbol
        ElseIf e.ClickedItem Is cmiSubfield Then
            Dim frm As New AuthFrmSubfield(AuthorityTypeID, dgvWorkSheet.CurrentRow.Cells("TagID").Value.ToString)
            If frm.ShowDialog() = Windows.Forms.DialogResult.OK AndAlso frm.ReturnSubfield <> "" Then
                dgvWorkSheet.CurrentRow.Cells("Content").Value &= SubfieldCode & frm.ReturnSubfield
            End If
        End If
    End Sub
#End Region

#Region "Error list"
    ''' <summary>Shows the error list's rows of one kind: status "1" are warnings (as RefreshError counts them), the rest errors.</summary>
    Private Sub ShowErrors(ByVal warnings As Boolean?)
        dgvErrorList.CurrentCell = Nothing
        For Each row As DataGridViewRow In dgvErrorList.Rows
            row.Visible = Not warnings.HasValue OrElse (row.Cells("ErrorStatus").Value.ToString = "1") = warnings.Value
        Next
    End Sub

    Private Sub tsbAllError_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbAllError.Click
        ShowErrors(Nothing)
    End Sub

    Private Sub tsbShowError_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbShowError.Click
        ShowErrors(False)
    End Sub

    Private Sub tsbShowWarining_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbShowWarining.Click
        ShowErrors(True)
    End Sub

    Private Sub ToolStripButton1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripButton1.Click
        HideErrorListSt = True
        splitTopDown.Panel2Collapsed = True
    End Sub
#End Region

#Region "Display"
    Private Sub tsbHideMenu_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbHideMenu.Click
        pnlTool.Visible = Not pnlTool.Visible
        tsbHideMenu.Image = If(pnlTool.Visible, My.Resources.ToUp24, My.Resources.ToDown241)
    End Sub

    Private Sub btnSetFont_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSetFont.Click
        Dim dlg As New FontDialog With {.Font = dgvWorkSheet.Font}
        If dlg.ShowDialog() = Windows.Forms.DialogResult.OK Then dgvWorkSheet.Font = dlg.Font
    End Sub

    Private Sub btnBackgroundColor_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnBackgroundColor.Click
        Dim dlg As New ColorDialog With {.Color = dgvWorkSheet.DefaultCellStyle.BackColor}
        If dlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
            dgvWorkSheet.DefaultCellStyle.BackColor = dlg.Color
            dgvWorkSheet.BackgroundColor = dlg.Color
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button1.Click
        ShowGrid = Not ShowGrid
        dgvWorkSheet.CellBorderStyle = If(ShowGrid, DataGridViewCellBorderStyle.Single, DataGridViewCellBorderStyle.None)
    End Sub

    ''' <summary>Previews and prints the worksheet as its lines: tag, indicators and data, the leader first.</summary>
    Private Sub btnPrintPreview_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnPrintPreview.Click
        Dim lines As New List(Of String) From {"LDR    " & tstLeader.Text}
        For Each row As DataGridViewRow In dgvWorkSheet.Rows
            lines.Add(row.Cells("TagID").Value.ToString & " " & (row.Cells("Indc1").Value.ToString & "  ").Substring(0, 1) & (row.Cells("Indc2").Value.ToString & "  ").Substring(0, 1) & "  " & row.Cells("Content").Value.ToString)
        Next
        Dim line As Integer = 0
        Dim doc As New PrintDocument With {.DocumentName = AuthorityID}
        AddHandler doc.PrintPage, Sub(s As Object, pe As PrintPageEventArgs)
                                      Dim y As Single = pe.MarginBounds.Top
                                      Do While line < lines.Count AndAlso y < pe.MarginBounds.Bottom
                                          Dim size As SizeF = pe.Graphics.MeasureString(lines(line), dgvWorkSheet.Font, pe.MarginBounds.Width)
                                          pe.Graphics.DrawString(lines(line), dgvWorkSheet.Font, Brushes.Black, New RectangleF(pe.MarginBounds.Left, y, pe.MarginBounds.Width, size.Height))
                                          y += size.Height
                                          line += 1
                                      Loop
                                      pe.HasMorePages = line < lines.Count
                                  End Sub
        AddHandler doc.BeginPrint, Sub() line = 0
        Dim dlg As New PrintPreviewDialog With {.Document = doc, .WindowState = FormWindowState.Maximized}
        dlg.ShowDialog()
    End Sub
#End Region

End Class
