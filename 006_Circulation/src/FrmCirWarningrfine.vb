' Lists patrons who owe unpaid fines, read from the Oracle circulation tables, and lets staff
' print warning notices and send warning e-mails; under the ELNOVIK organisation code it can also
' export per-patron PDF notices and mail them in bulk. A search handler picks a filter: all
' patrons, one patron, or total fine compared with an amount. Showdata then runs
' showWarningfineList into the shared dtdata table and fills dgvrfine, either page by page through
' ShowDataPage or all at once through ShowDataAll. Row clicks and toolbar batches read the patron
' id from grid cells and call getWarningPatronrfine for the item rows that feed notices and mail
' bodies. Exported notices are saved as <patron code>.pdf in the warningpath folder, and the mail
' code looks for them there to attach.
Imports BelsaVik
Imports System.IO
Imports System.Text.RegularExpressions
Imports Oracle.ManagedDataAccess.Client

Public Class FrmCirWarningRfine
    Inherits BelsaVik._inheritForm
    Implements BelsaVik.ItfCirWarning
    Private Const FormID = 7
    Private strSQL As String
    Private dtdata As DataTable
    ''' <summary>
    ''' Paging state shared by ShowDataPage and the navigation handlers; pageNo is zero-based, and
    ''' rowCount is set by Showdata rather than read from dtdata.
    ''' </summary>
    Private pageRow As Integer
    Private pageCount As Integer
    Private rowCount As Integer
    Private pageNo As Integer
    ''' <summary>
    ''' Records which filter produced the current grid; each search handler sets it before calling
    ''' Showdata.
    ''' </summary>
    Private Currentsearch As filtertype = filtertype.searchall
    Private userid As String
    ''' <summary>
    ''' True when ORGCODE is ELNOVIK. It switches the grid to show every row at once and enables PDF
    ''' export, batch mail and the amount filter.
    ''' </summary>
    Private ELNOVIKWarning As Boolean = False
    ''' <summary>
    ''' Despite its name, this holds the amount typed in txtdatediff, which the list query compares
    ''' against each patron's total fine.
    ''' </summary>
    Private ftdiffdate As String = ""
    Private ftdiffcondition As String = ""
    Private cbHeader As DatagridViewCheckBoxHeader
    Private dtcon As DataTable
    ''' <summary>
    ''' Folder for the per-patron PDF notices. Refresh loads it from the registry only under
    ''' ELNOVIK, and the settings dialog can replace it in memory.
    ''' </summary>
    Private warningpath As String
    ''' <summary>
    ''' Set by the stop buttons. The batch loops see them because Application.DoEvents lets the
    ''' click be handled between rows.
    ''' </summary>
    Private cancelGenpdf As Boolean = False
    Private cancelsendmail As Boolean = False
    Public Function getForm(ByVal Value As Boolean) As System.Windows.Forms.Form Implements BelsaVik.ItfCirWarning.getForm
        Return Me
    End Function
    Sub New()
        InitializeComponent()
        ' The filter table's column widths (Mono reads no table layout settings from resources),
        ' and free cells for the two controls that the spans beside them cover.
        For Each w In {60, 110, 40, 270, 10, 130}
            TableLayoutPanel1.ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, w))
        Next
        TableLayoutPanel1.SetCellPosition(btnSearchMember, New TableLayoutPanelCellPosition(5, 1))
        TableLayoutPanel1.SetCellPosition(pnlfilterdiffdate, New TableLayoutPanelCellPosition(3, 3))
        cbHeader = New DatagridViewCheckBoxHeader
        colrfineCheck.HeaderCell = cbHeader
        ' UCase makes the organisation code comparison case-insensitive.
        ELNOVIKWarning = UCase(BelsaVik.Parameters.getParam("ORGCODE")).Equals("ELNOVIK")
        If ELNOVIKWarning Then
            setKKUdisplay()
        End If
        ' The header check box starts checked, which matches ShowDataAll adding every row already
        ' checked.
        cbHeader.CheckState = True
    End Sub

    Public Overrides Sub Refresh()
        ' Changing the index can raise cboRowPerPage_SelectedIndexChanged, which redraws the page
        ' from whatever dtdata holds at that moment.
        cboRowPerPage.SelectedIndex = 0
        rbtViewSelected.Checked = True
        If ELNOVIKWarning Then
            warningpath = GetSetting("belsavik3_0", "cirsetting", "CIRWARNRFINE", "")
        End If

        ' The value column holds the SQL comparison operator that showWarningfineList places after
        ' z.totalfine; the display column holds the Thai label the user sees.
        dtcon = New DataTable
        dtcon.Columns.Add("display")
        dtcon.Columns.Add("value")
        dtcon.Rows.Add("มากกว่า", ">")
        dtcon.Rows.Add("น้อยกว่า", "<")
        dtcon.Rows.Add("เท่ากับ", "=")
        cbocondition.DataSource = dtcon
        cbocondition.DisplayMember = "display"
        cbocondition.ValueMember = "value"
        cbocondition.SelectedIndex = 0

    End Sub
    ''' <summary>
    ''' Under ORGCODE ELNOVIK all rows are shown at once; otherwise paging restarts at page 1.
    ''' Exceptions are swallowed, and the cursor is always restored.
    ''' </summary>
    Private Sub Showdata(ByVal type As Integer, ByVal ParamArray args As String())
        Try
            Me.Cursor = Cursors.WaitCursor
            showWarningfineList(type, args)
            If ELNOVIKWarning Then
                ShowDataAll()
            Else
                ' rowCount has to be set before ShowDataPage runs, because it computes pageCount
                ' and the row range from this field.
                rowCount = dtdata.Rows.Count
                pageNo = 0
                ShowDataPage(pageNo)
            End If
        Catch ex As Exception
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    Private Enum filtertype
        searchall = 0
        searchpatron = 1
        searchdiffdate = 2
    End Enum
    ''' <summary>
    ''' Builds and runs the patron-level query and replaces dtdata. On a database error dtdata is
    ''' Nothing and the coded error message is shown.
    ''' </summary>
    Private Sub showWarningfineList(ByVal type As Integer, ByVal ParamArray args As String())
        Dim intstep As Integer = 1

        dtdata = New DataTable
        Dim lstparam As New List(Of Database.SQLParam)

        ' The filter arguments are copied into fields so they outlive the call; searchall reads no
        ' arguments.
        Select Case type
            Case filtertype.searchall
            Case filtertype.searchpatron
                userid = args(0)
            Case filtertype.searchdiffdate
                ftdiffcondition = args(0)
                ftdiffdate = args(1)
        End Select

        strSQL = " Select u.userid, u.barcode As patroncode ,  m.email,  m.mobile ,  z.totalfine, z.cirrecord  "
        ' English culture prefers the English name parts and falls back to Thai; any other culture
        ' does the reverse.
        If LocalSettings.Default.SysCulture.ToString = "en" Then
            strSQL &= " ,nvl(f.prefixabbnameeng,f.prefixabbnamethai) || ' ' || nvl(m.fnameeng, m.fnamethai)  || ' ' || nvl(m.lnameeng, m.lnamethai)  as patronname"
            strSQL &= "  ,y.pttypenameeng  as patrontype"
        Else
            strSQL &= " ,nvl(f.prefixabbnamethai,f.prefixabbnameeng) || nvl(m.fnamethai, m.fnameeng)  || ' ' || nvl(m.lnamethai, m.lnameeng)  as patronname"
            strSQL &= "  , y.pttypenamethai as patrontype"
        End If
        ' The inner query sums totalmoney and counts circulation records per user over uninvoiced
        ' transactions with a positive amount, so each patron appears once with totalfine and
        ' cirrecord.
        strSQL &= "  from (select c.userid , sum(totalmoney)as totalfine,count(c.cirid) as cirrecord  from "
        strSQL &= "  lib_circulation c join  lib_cirtransac t  on c.cirid = t.cirid  "
        strSQL &= "  where t.invoiceid   is null"
        strSQL &= "  and cirtransactypeid = 0"
        strSQL &= "  and cirfintypeid    <> 2"
        strSQL &= "  and c.returntype    <> 4 and totalmoney > 0 "
        strSQL &= "  group by c.userid ) z"
        ' Left joins keep a fined user in the list even when the member, prefix or patron type row
        ' is absent; those columns then come back null.
        strSQL &= "  left join lib_ptuser u on z.userid = u.userid"
        strSQL &= "  left join lib_ptmember m on u.memberid = m.memberid"
        strSQL &= "  left join lib_prefix f on m.prefixid = f.prefixid "
        strSQL &= "  left join lib_pttype y  on u.pttypeid        = y.pttypeid"
        Select Case type
            Case filtertype.searchpatron
                strSQL &= " where u.userid = :userid "
                lstparam.Add(New Database.SQLParam(":userid", userid, OracleDbType.Varchar2, 100))
            Case filtertype.searchdiffdate
                ' Only the operator is placed into the SQL text, falling back to ">" when none is
                ' set; the amount is bound as :diffval. For example, "<" with 50 keeps patrons
                ' whose total fine is below 50.
                strSQL &= " where z.totalfine " & If(ftdiffcondition = "", ">", ftdiffcondition) & " :diffval"
                lstparam.Add(New Database.SQLParam(":diffval", ftdiffdate, OracleDbType.Varchar2, 100))
        End Select
        ' Oracle accepts the select-list alias patronname in ORDER BY.
        strSQL &= "  order by patronname "
        Dim ddata As New BelsaVik.Database.DbExecute
        If lstparam.Count > 0 Then
            dtdata = ddata.GetRows(strSQL, lstparam.ToArray)
        Else
            dtdata = ddata.GetRows(strSQL)
        End If

        If dtdata Is Nothing Then
            If ddata.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, intstep, "0") & vbCrLf & ddata.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        End If

    End Sub
    ''' <summary>
    ''' Returns one row per fined transaction for a single user, with the item, title and patron
    ''' details, using the same unpaid-fine conditions as the list query. If an exception occurs
    ''' before the query returns, the result is Nothing.
    ''' </summary>
    Private Function getWarningPatronrfine(ByVal patronid As String) As DataTable
        Dim intstep As Integer = 3
        Dim dtwarning As DataTable = Nothing
        Try
            strSQL = " select c.cirid ,c.duedate,c.returndate, u.barcode as patroncode, m.email ,m.mobile, t.totalmoney as itemfine  "
            strSQL &= " ,i.itemid, i.barcode, b.title, i.callno "
            If LocalSettings.Default.SysCulture.ToString = "en" Then
                strSQL &= " ,nvl(f.prefixabbnameeng,f.prefixabbnamethai) || ' ' || nvl(m.fnameeng, m.fnamethai) || ' ' || nvl(m.lnameeng, m.lnamethai) as patronname "
                strSQL &= " ,y.pttypenameeng  as patrontype"
            Else
                strSQL &= " ,nvl(f.prefixabbnamethai,f.prefixabbnameeng) || m.fnamethai || ' ' || m.lnamethai as patronname "
                strSQL &= " ,y.pttypenamethai  as patrontype"
            End If
            strSQL &= " from lib_circulation c join lib_cirtransac t on c.cirid = t.cirid "
            strSQL &= " left join lib_ptuser u on c.userid = u.userid "
            strSQL &= " left join lib_ptmember m on u.memberid = m.memberid "
            strSQL &= " left join lib_prefix f on m.prefixid = f.prefixid "
            strSQL &= " left join lib_pttype y on u.pttypeid = y.pttypeid "
            strSQL &= " left join lib_item i on c.itemid = i.itemid "
            strSQL &= " left join lib_bibinfo b on  i.bibid = b.bibid "
            strSQL &= " where t.invoiceid   is null"
            strSQL &= " and cirtransactypeid = 0"
            strSQL &= " and cirfintypeid    <> 2"
            strSQL &= " and t.totalmoney > 0"
            strSQL &= " and c.returntype    <> 4"
            strSQL &= " and c.userid = :userid  "
            Dim lstparam As Database.SQLParam() = New Database.SQLParam() {New Database.SQLParam(":userid", patronid, OracleDbType.Varchar2, 100)}
            Dim ddata As New BelsaVik.Database.DbExecute
            dtwarning = ddata.GetRows(strSQL, lstparam)
            If ddata.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, intstep, "1") & vbCrLf & ddata.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, intstep, "2") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
        Return dtwarning
    End Function

    ''' <summary>
    ''' Loads the mail template row or rows for mailid. When the CirPartMailLocation parameter is
    ''' on, only templates for the current library location are returned.
    ''' </summary>
    Private Function GetEmaildata(ByVal mailid As String) As DataTable
        Dim intstep As Integer = 4
        Dim dtdata As New DataTable
        Dim strSQL As String
        Dim lstparam As New List(Of Database.SQLParam)
        lstparam.Add(New Database.SQLParam(":mailid", mailid, OracleDbType.Varchar2, 100))
        Try
            strSQL = "select * from lib_sendmail s, lib_sendmailtype t  "
            strSQL &= " where s.mailtypeid = t.mailtypeid and  mailid = :mailid "
            If BelsaVik.Parameters.getParamBool("CirPartMailLocation") Then
                strSQL &= " and s.locationid =:locationid "
                lstparam.Add(New Database.SQLParam(":locationid", BelsaVik.Library.LibConfig.LocationID, OracleDbType.Varchar2, 100))
            End If
            Dim ddata As New Database.DbExecute
            dtdata = ddata.GetRows(strSQL, lstparam.ToArray)
            If ddata.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, intstep, "1") & vbCrLf & ddata.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, intstep, "2") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
        Return dtdata
    End Function
    Private Sub dgvrfine_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvrfine.CellDoubleClick
        ' A header row or header column gives an index of -1, and those clicks are ignored.
        If e.RowIndex = -1 OrElse e.ColumnIndex = -1 Then Return
        ' EndEdit commits a pending check-box edit before the row is read.
        dgvrfine.EndEdit()
        Try
            Dim frm As New FrmCirPatronPay
            frm.displayPatronid = dgvrfine.Rows(e.RowIndex).Cells("Colpatronid").Value.ToString
            frm.Show()
        Catch ex As Exception

        End Try


    End Sub


    Private Sub dgvrfine_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvrfine.CellContentClick
        If e.RowIndex = -1 OrElse e.ColumnIndex = -1 Then Return
        dgvrfine.EndEdit()
        Try
            ' The column clicked decides the action: a printed notice, a single e-mail, or opening
            ' the exported PDF.
            Select Case dgvrfine.Columns(e.ColumnIndex).Name
                Case colPrint.Name
                    Dim strmsg As String = getMessage("ท่านต้องการออกใบแจ้งเตือน ใช่หรือไม่")
                    If MessageBox.Show(strmsg, "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                        Dim dttmp As New DataTable
                        Dim intpatronid As String = dgvrfine.Rows(e.RowIndex).Cells("Colpatronid").Value.ToString
                        Dim dt As DataTable = getWarningPatronrfine(intpatronid)
                        ' An empty printdate text column is added to every row before the table
                        ' goes to FrmCirDoc with the WARNINGRFINE document type.
                        dt.Columns.Add("printdate", GetType(System.String))
                        Dim frm As New FrmCirDoc("WARNINGRFINE", dt)
                        frm.Show()
                    End If
                Case colsendmail.Name
                    If MessageBox.Show(getMessage("ท่านต้องการส่งอีเมลแจ้งเตือนค่าปรับ ใช่หรือไม่"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                        sendWarningmail(dgvrfine.Rows(e.RowIndex).Cells("Colpatronid").Value.ToString, dgvrfine.Rows(e.RowIndex).Cells("ColSumFine").Value.ToString)
                    End If
                Case Colexpstatus.Name
                    ' The path is built from the current row's patron code, the same name that
                    ' tsbexportpdf_Click saves under. Process.Start opens it with the program
                    ' associated with .pdf, and a missing file ends in the empty Catch.
                    Dim savepath As String = warningpath.TrimEnd("\") & "\" & dgvrfine.CurrentRow.Cells("ColPatroncode").Value.ToString & ".pdf"
                    Process.Start(savepath)
            End Select
        Catch ex As Exception

        End Try
    End Sub



    Private Sub tsbSendmail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSendmail.Click
        Dim lstpatronid As New List(Of String)
        dgvrfine.EndEdit()
        If dgvrfine.RowCount = 0 Then Return
        Dim rowpatron As New DataGridViewRow
        ' Checked rows are unchecked as they are collected, so the checks are cleared even when
        ' the selection is then refused.
        For Each r As DataGridViewRow In dgvrfine.Rows
            If r.Cells("colrfineCheck").Value Then
                rowpatron = r
                lstpatronid.Add(r.Cells("Colpatronid").Value.ToString)
                r.Cells("colrfineCheck").Value = False
            End If
        Next
        ' Exactly one checked row is required; rowpatron is the last checked row found.
        If lstpatronid.Count = 0 Then
            MessageBox.Show(getMessage("กรุณาเลือกรายการที่ต้องการส่งอีเมล"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        ElseIf lstpatronid.Count > 1 Then
            MessageBox.Show(getMessage("กรุณาเลือกครั้งละ 1 รายการ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If
        Dim strmsg As String = ""
        strmsg &= getMessage("ท่านต้องการส่งอีเมลแจ้งเตือนค่าปรับ ใช่หรือไม่", lstpatronid.Count)
        If MessageBox.Show(strmsg, "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            sendWarningmail(rowpatron.Cells("Colpatronid").Value.ToString, rowpatron.Cells("ColSumFine").Value.ToString)
        End If
    End Sub

    ''' <summary>
    ''' Fills FrmCirSendmail from mail template "7" and the patron's fined items, then shows it
    ''' modally. The template and patron queries must each return at least one row, because Rows(0)
    ''' is read from both.
    ''' </summary>
    Public Sub sendWarningmail(ByVal patronid As String, ByVal sumfine As String)
        Dim dt As DataTable = GetEmaildata("7")

        Dim frm As New FrmCirSendmail

        Dim dtdata As New DataTable
        dtdata = getWarningPatronrfine(patronid)

        Dim strbody As String = dt.Rows(0)("body").ToString
        ' The item list starts with a line break and numbers each title, as in a CRLF followed by
        ' "1. Title A", CRLF, "2. Title B", CRLF.
        Dim strItemname As String = vbCrLf
        For i As Integer = 0 To dtdata.Rows.Count - 1
            strItemname &= (1 + i).ToString & ". " & dtdata.Rows(i)("title").ToString & vbCrLf
        Next
        ' The placeholders are matched without regard to case. For example, a body "Dear
        ' PatronName, you owe ItemFine<br>" with fine "120.00" becomes "Dear <name>, you owe
        ' 120.00" followed by CRLF.
        strbody = Regex.Replace(strbody, "PatronName", dtdata.Rows(0)("patronname").ToString, RegexOptions.IgnoreCase)
        strbody = Regex.Replace(strbody, "ItemName", strItemname, RegexOptions.IgnoreCase)
        strbody = Regex.Replace(strbody, "ItemFine", sumfine, RegexOptions.IgnoreCase)
        strbody = Regex.Replace(strbody, "LocationTel", CirUtil.GetLocationTel(BelsaVik.Library.LibConfig.LocationID), RegexOptions.IgnoreCase)
        strbody = Regex.Replace(strbody, "<br>", vbCrLf, RegexOptions.IgnoreCase)
        strbody = Regex.Replace(strbody, "<tab>", vbTab, RegexOptions.IgnoreCase)
        frm.mailtype = dt.Rows(0)("MAILTYPENAME").ToString
        frm.mailto = dtdata.Rows(0)("email").ToString
        frm.subject = dt.Rows(0)("subject").ToString
        frm.Body = strbody
        frm.sender = dt.Rows(0)("mailfrom").ToString
        ' A notice is attached only under ELNOVIK, and only when <folder>\<patron code>.pdf
        ' already exists.
        If ELNOVIKWarning Then
            Dim savepath As String = warningpath.TrimEnd("\") & "\" & dtdata.Rows(0)("patroncode").ToString & ".pdf"
            If IO.File.Exists(savepath) Then
                frm.attachment = savepath
            End If
        End If
        Dim rst As DialogResult = frm.ShowDialog
        If rst <> Windows.Forms.DialogResult.OK Then Return
    End Sub

    Private Sub tsbPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbPrint.Click

        Dim lstpatronid As New List(Of String)
        dgvrfine.EndEdit()
        Dim rowpatron As New DataGridViewRow
        For Each dgvr As DataGridViewRow In dgvrfine.Rows
            ' The check cell's value is converted to Boolean implicitly. Unlike tsbSendmail_Click,
            ' this loop leaves the checks set.
            If dgvr.Cells("colrfineCheck").Value Then
                rowpatron = dgvr
                lstpatronid.Add(dgvr.Cells("colPatronid").Value.ToString)
            End If
        Next
        If lstpatronid.Count = 0 Then
            MessageBox.Show(getMessage("กรุณาเลือกรายการที่ออกใบแจ้งเตือน"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub

        ElseIf lstpatronid.Count > 1 Then
            MessageBox.Show(getMessage("กรุณาเลือกครั้งละ 1 รายการ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        Dim strmsg As String = getMessage("ท่านต้องการออกใบแจ้งเตือน ใช่หรือไม่")
        If MessageBox.Show(strmsg, "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            Dim dttmp As New DataTable
            Dim dt As DataTable = getWarningPatronrfine(rowpatron.Cells("colpatronid").Value.ToString)
            dt.Columns.Add("printdate", GetType(System.String))
            Dim frm As New FrmCirDoc("WARNINGRFINE", dt)
            frm.Show()
        End If
    End Sub

    Private Sub btnSearchMember_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearchMember.Click
        rbtViewSelected.Checked = True
        Currentsearch = filtertype.searchpatron
        ' An empty result means no patron was chosen, and the grid is left as it is.
        Dim patronid As String = CirItfPatron.LoadSearchUser
        If patronid <> "" Then
            Showdata(Currentsearch, patronid)
        End If
    End Sub

    ''' <summary>
    ''' This runs on both checking and unchecking, and each time it clears every filter field and
    ''' the grid. Only becoming checked reloads all patrons; otherwise focus moves to the input of
    ''' whichever other option is checked.
    ''' </summary>
    Private Sub rbtViewAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtViewAll.CheckedChanged
        ftdiffdate = ""
        ftdiffcondition = ""
        userid = ""
        tsbresult.Text = ""
        txtdatediff.Text = ""
        txtPatroncode.Text = ""
        dgvrfine.Rows.Clear()
        cbocondition.SelectedIndex = 0
        If rbtViewAll.Checked Then
            Currentsearch = filtertype.searchall
            Showdata(Currentsearch)
        ElseIf rbtViewSelected.Checked Then
            txtPatroncode.Select()
        ElseIf rbtdiffdate.Checked Then
            txtdatediff.Select()
        End If
    End Sub

    Private Sub txtPatroncode_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPatroncode.KeyDown
        ' Any key in the patron box selects the single-patron option; only Enter runs the search.
        rbtViewSelected.Checked = True
        If e.KeyCode = Keys.Enter Then
            If txtPatroncode.Text <> "" Then
                ' The typed code is looked up with CirPatron.GetpatronID; an empty result means no
                ' match, and nothing is searched.
                Dim patronid As String = CirPatron.GetpatronID(txtPatroncode.Text.Trim)
                If patronid <> "" Then
                    Currentsearch = filtertype.searchpatron
                    Showdata(Currentsearch, patronid)
                End If
            End If
        End If
    End Sub

    Private Sub cboRowPerPage_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboRowPerPage.SelectedIndexChanged
        pageNo = 0
        ShowDataPage(pageNo)
    End Sub
    Private Sub btnFirstPage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFirstPage.Click
        pageNo = 0
        ShowDataPage(pageNo)
    End Sub

    Private Sub btnPrv_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrv.Click
        pageNo -= 1
        ShowDataPage(pageNo)
    End Sub

    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click

        pageNo += 1
        ShowDataPage(pageNo)
    End Sub

    Private Sub btnLastPage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLastPage.Click
        ' pageCount comes from the last ShowDataPage call, so this jumps to the final zero-based
        ' page.
        pageNo = pageCount - 1
        ShowDataPage(pageNo)
    End Sub

    Private Sub txtPage_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPage.KeyDown
        ' pgno stays 0 for an entry of 0 or below, which shows the first page. A page past the end
        ' gives a row range whose start is beyond its end, so the loop adds no rows.
        Dim pgno As Integer
        If e.KeyCode = Keys.Enter Then
            Dim pageValue As Integer
            If Not Integer.TryParse(txtPage.Text, pageValue) Then
                Return
            Else
                If pageValue > 0 Then
                    pgno = pageValue - 1
                End If
            End If
            Me.Cursor = Cursors.WaitCursor
            ShowDataPage(pgno)
            Me.Cursor = Cursors.Default
        End If
    End Sub
    ''' <summary>
    ''' Shows one page of dtdata and updates the navigation controls. Example: with rowCount 45 and
    ''' 20 rows per page, pageCount is Ceiling(2.25) = 3; page index 2 gives rowBegin 40 and rowEnd
    ''' 44, because 59 is not below 45, and Next and Last are disabled since 60 is not below 45.
    ''' </summary>
    Private Sub ShowDataPage(ByVal page As Integer)
        Dim rowBegin As Integer
        Dim rowEnd As Integer
        pageNo = page
        pageRow = CInt(cboRowPerPage.SelectedItem)
        pageCount = Math.Ceiling(rowCount / pageRow)
        Dim fine As Double = 0
        If dtdata Is Nothing OrElse dtdata.Rows.Count = 0 Then
            dgvrfine.Rows.Clear()
        Else
            dgvrfine.Rows.Clear()
            With dtdata
                If ((pageRow * (pageNo + 1)) - 1) < rowCount Then
                    rowEnd = (pageRow * (pageNo + 1)) - 1
                Else
                    rowEnd = (rowCount - 1)
                End If
                rowBegin = pageRow * pageNo
                For i = rowBegin To rowEnd
                    ' The values must follow the grid's column order: an unchecked check box, the
                    ' row number, the patron fields, the fine formatted N2, four icons, two empty
                    ' status cells, and the user id last.
                    dgvrfine.Rows.Add( _
                   False, _
                   (i + 1).ToString, _
                   dtdata.Rows(i)("patroncode").ToString, _
                   dtdata.Rows(i)("patronname").ToString, _
                   dtdata.Rows(i)("patrontype").ToString, _
                   dtdata.Rows(i)("email").ToString, _
                   dtdata.Rows(i)("MOBILE").ToString, _
                   dtdata.Rows(i)("cirrecord").ToString, _
                   CDbl(dtdata.Rows(i)("totalfine")).ToString("N2"), _
                   My.Resources.GridPrint16, My.Resources.SendMail16, My.Resources.FileDraft16, My.Resources.ignore16, "", "", _
                   dtdata.Rows(i)("userid").ToString)


                Next
            End With
        End If
        ' When rowCount is 0, pageCount is 0, so the label reads "/0" while txtPage still shows 1.
        lblallpage.Text = "/" & pageCount
        If pageCount > 1 Then
            txtPage.Text = pageNo + 1
            txtPage.Enabled = True
        Else
            txtPage.Text = pageNo + 1
            txtPage.Enabled = False
        End If

        If pageNo = 0 Then
            btnFirstPage.Enabled = False
            btnPrv.Enabled = False
        Else
            btnFirstPage.Enabled = True
            btnPrv.Enabled = True
        End If

        ' Next and Last stay enabled only while rows remain after this page.
        If (pageRow * (pageNo + 1)) < rowCount Then
            btnLastPage.Enabled = True
            btnNext.Enabled = True
        Else
            btnLastPage.Enabled = False
            btnNext.Enabled = False
        End If

    End Sub


    Private Sub txtPage_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPage.KeyPress
        Dim KeyAscii As Short = CShort(Asc(e.KeyChar))
        KeyAscii = CheckDigitOnly(KeyAscii)
        e.Handled = CBool(KeyAscii)
    End Sub
    Private Sub txtPage_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPage.GotFocus
        CirMod.ChangeKeyBoard("E")
    End Sub
    ''' <summary>
    ''' Returns True for keys to block: digits 48–57, backspace, Enter and "." (46) are allowed. The
    ''' KeyPress handlers store the result in a Short (True becomes -1) and turn it back into
    ''' Handled; "5" (53) gives False and is typed, while "a" (97) gives True and is swallowed.
    ''' </summary>
    Public Function CheckDigitOnly(ByVal index As Integer) As Boolean
        Select Case index
            Case 48 To 57
                Return False
            Case vbKeyBack, vbKeyReturn
                Return False
            Case 46
                Return False
            Case Else
                Return True
        End Select
    End Function
    Private Sub txtPatroncode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPatroncode.Click
        rbtViewSelected.Checked = True

    End Sub

    ''' <summary>
    ''' Called once from the constructor under ELNOVIK. It shows the batch status columns, the
    ''' export, batch-mail and settings buttons and the amount filter, and hides the single-row
    ''' print and send buttons.
    ''' </summary>
    Public Sub setKKUdisplay()
        ToolStrip2.Visible = False
        Colexpstatus.Visible = True
        Colsendmailstatus.Visible = True
        Colmailresult.Visible = True
        Column1.Visible = False
        colnote.Visible = False
        tsbsetting.Visible = True
        tsbbatchmail.Visible = True
        tsbexportpdf.Visible = True
        rbtdiffdate.Visible = True
        pnlfilterdiffdate.Visible = True
        btnsearchdatediff.Visible = True
        tsbPrint.Visible = False
        tsbSendmail.Visible = False
        tss1.Visible = False
        tss2.Visible = False
    End Sub
    ''' <summary>
    ''' Adds every row of dtdata with the check box set, so the batch actions apply to all listed
    ''' patrons unless they are unchecked. An exception stops filling and leaves the rows added so
    ''' far.
    ''' </summary>
    Public Sub ShowDataAll()
        tsbresult.Visible = True
        ' N0 adds group separators, as in "Total 1,234 record(s)".
        tsbresult.Text = String.Format("Total {0} record(s)", dtdata.Rows.Count.ToString("N0"))
        dgvrfine.Rows.Clear()

        Try
            For i As Integer = 0 To dtdata.Rows.Count - 1
                dgvrfine.Rows.Add( _
                True, _
                (i + 1).ToString, _
               dtdata.Rows(i)("patroncode").ToString, _
               dtdata.Rows(i)("patronname").ToString, _
               dtdata.Rows(i)("patrontype").ToString, _
               dtdata.Rows(i)("email").ToString, _
               dtdata.Rows(i)("MOBILE").ToString, _
               dtdata.Rows(i)("cirrecord").ToString, _
               CDbl(dtdata.Rows(i)("totalfine")).ToString("N2"), _
               My.Resources.GridPrint16, My.Resources.SendMail16, My.Resources.FileDraft16, My.Resources.ignore16, "", "", _
               dtdata.Rows(i)("userid").ToString)

            Next
        Catch ex As Exception

        End Try
    End Sub

    Private Sub tsbsetting_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbsetting.Click
        Dim frm As New FrmCirWarningsetting(FrmCirWarningsetting.Pathfiletype.Fine)
        If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' Only the field is updated here; tsbexportpdf_Click reads the registry setting itself
            ' rather than warningpath.
            warningpath = frm.Pathfile
        End If
    End Sub

    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbstopexport.Click
        cancelGenpdf = True
    End Sub

    Private Sub tsbstopsendmail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbstopsendmail.Click
        cancelsendmail = True
    End Sub


    Private Sub txtdatediff_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtdatediff.KeyDown
        If e.KeyCode = Keys.Enter Then
            If txtdatediff.Text <> "" Then
                btnsearchdatediff.PerformClick()
            End If
        End If
    End Sub

    Private Sub btnsearchdatediff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsearchdatediff.Click
        If txtdatediff.Text.Trim = "" Then
            txtdatediff.Select()
            Return
        End If
        Currentsearch = filtertype.searchdiffdate
        ' The operator and amount go to Showdata in the order showWarningfineList reads them:
        ' args(0), then args(1).
        ftdiffcondition = cbocondition.SelectedValue.ToString
        ftdiffdate = txtdatediff.Text
        Showdata(Currentsearch, ftdiffcondition, ftdiffdate)

    End Sub

    Private Sub txtdatediff_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtdatediff.KeyPress
        Dim KeyAscii As Short = CShort(Asc(e.KeyChar))
        KeyAscii = CheckDigitOnly(KeyAscii)
        e.Handled = CBool(KeyAscii)
    End Sub

    ''' <summary>
    ''' Saves a WARNINGRFINE PDF for each checked row as &lt;patron code&gt;.pdf in the registry
    ''' folder. An early Return still runs Finally to restore the buttons, but it skips the summary
    ''' message at the end.
    ''' </summary>
    Private Sub tsbexportpdf_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbexportpdf.Click
        cancelGenpdf = False
        tsbexportpdf.Visible = False
        tsbstopexport.Visible = True
        Dim lst As New Dictionary(Of String, String)
        Dim errLst As New List(Of String)
        Try
            dgvrfine.EndEdit()
            If dgvrfine.Rows.Count = 0 Then Return
            For Each r As DataGridViewRow In dgvrfine.Rows
                If r.Cells("colrfineCheck").Value Then
                    ' The dictionary only counts distinct checked patrons for the empty check; the
                    ' export loop walks the grid rows again.
                    If Not lst.ContainsKey(r.Cells("colPatronid").Value.ToString) Then
                        lst.Add(r.Cells("colPatronid").Value.ToString, r.Cells("ColPatroncode").Value.ToString)
                    End If
                End If
            Next
            If lst.Count = 0 Then
                MessageBox.Show(getMessage("กรุณาเลือกรายการที่ต้องการบันทึก"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return
            End If

            Dim savepath As String
            savepath = GetSetting("belsavik3_0", "cirsetting", "CIRWARNRFINE", "")
            If savepath = "" Then
                MessageBox.Show("กรุณาตั้งค่า Path ที่จัดเก็บไฟล์")
                Return
            End If

            For Each dr As DataGridViewRow In dgvrfine.Rows
                ' The stop flag is checked before each row. Answering No leaves the flag set, so
                ' the question comes back on the next row.
                If cancelGenpdf Then
                    If MessageBox.Show("ยกเลิกการสร้าง pdf ใช่หรือไม่", "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                        Exit For
                    End If
                End If
                If Not dr.Cells("colrfineCheck").Value Then Continue For
                dgvrfine.CurrentCell = dr.Cells(1)
                Dim dt As DataTable = getWarningPatronrfine(dr.Cells("colpatronid").Value.ToString)
                Dim doc As New Cirdocument("WARNINGRFINE", dt)
                If Not doc.SavePDF(savepath, dr.Cells("colpatroncode").Value.ToString & ".pdf") Then
                    errLst.Add(dr.Cells("colpatronid").Value.ToString)
                End If
                ' The status icon is set whether or not SavePDF succeeded; failures are counted
                ' only in errLst.
                dr.Cells("Colexpstatus").Value = My.Resources.ShowReport16
                ' DoEvents repaints the grid and lets a stop-button click set cancelGenpdf before
                ' the next row.
                Application.DoEvents()
            Next

      
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            tsbexportpdf.Visible = True
            tsbstopexport.Visible = False
        End Try
        


        If errLst.Count > 0 Then
            MessageBox.Show("บันทึกไม่สำเร็จ " & errLst.Count & " รายการ")
        Else
            MessageBox.Show("บันทึกไฟล์เรียบร้อยแล้ว")
        End If
    End Sub

    ''' <summary>
    ''' Sends the fine warning through CirMailMsg to each checked row and marks each row with a
    ''' complete or incomplete icon and a reason. The summary counts only send failures; rows with
    ''' no e-mail address are marked but not counted.
    ''' </summary>
    Private Sub tsbbatchmail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbbatchmail.Click
        cancelsendmail = False
        tsbbatchmail.Visible = False
        tsbstopsendmail.Visible = True
        Dim lst As New List(Of String)
        Dim errLst As New List(Of String)
        Dim patronid As String
        Dim strmsg As String = ""
        Dim lstitemid As List(Of String) = New List(Of String)
        Dim sendok As Boolean = False
        Dim strresult As String = ""
        Try
            dgvrfine.EndEdit()
            If dgvrfine.Rows.Count = 0 Then Return
            For Each r As DataGridViewRow In dgvrfine.Rows
                If r.Cells("colrfineCheck").Value Then
                    lst.Add(r.Cells("colPatronid").Value.ToString)
                End If
            Next
            If lst.Count = 0 Then
                MessageBox.Show(getMessage("กรุณาเลือกรายการที่ต้องการส่งเมล"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return
            End If

            For Each dr As DataGridViewRow In dgvrfine.Rows
                If cancelsendmail Then
                    If MessageBox.Show("ยกเลิกการส่งอีเมล ใช่หรือไม่", "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                        Exit For
                    End If
                End If
                ' The per-row result is reset before the check test, so unchecked rows skip on
                ' with clean values.
                sendok = True
                strresult = ""
                If Not dr.Cells("colrfineCheck").Value Then Continue For
                patronid = dr.Cells("colPatronid").Value.ToString
                dgvrfine.CurrentCell = dr.Cells(1)
                ' A row with no address is recorded through AddSendmailResult and then jumps to
                ' the status update without querying items.
                If dr.Cells("Colpatronemail").Value.ToString = "" Then
                    CirMailMsg.AddSendmailResult("0", "", patronid, "แจ้งเตือนค่าปรับค้างจ่าย")
                    sendok = False
                    strresult = "ไม่มีอีเมลสมาชิก"
                    GoTo complete
                End If

                Dim dtItemList As DataTable = getWarningPatronrfine(dr.Cells("colpatronid").Value.ToString)
                lstitemid = New List(Of String)
                strmsg = ""
                For i As Integer = 0 To dtItemList.Rows.Count - 1
                    lstitemid.Add(dtItemList.Rows(i)("itemid").ToString)
                    strmsg &= (i + 1).ToString & ". " & dtItemList.Rows(i)("title").ToString
                    strmsg &= vbCrLf
                Next
                Dim msgsender As New CirMailMsg("3", "7", BelsaVik.Library.LibConfig.LocationID)
                msgsender.Patronid = patronid
                msgsender.patronname = dr.Cells("Colpatronname").Value.ToString
                msgsender.PatronMail = dr.Cells("Colpatronemail").Value.ToString
                msgsender.ItemName = strmsg
                ' Only the first fined item's id is passed, so the item query must return at least
                ' one row.
                msgsender.Itemid = lstitemid(0)
                msgsender.ItemFine = dr.Cells("ColSumfine").Value.ToString


                ' CurrentRow is dr here because CurrentCell was moved to this row above; the PDF
                ' is attached only if exported earlier.
                Dim savepath As String = warningpath.TrimEnd("\") & "\" & dgvrfine.CurrentRow.Cells("ColPatroncode").Value.ToString & ".pdf"
                If IO.File.Exists(savepath) Then
                    msgsender.attachment = savepath
                End If
                If Not msgsender.Send Then
                    'ทำเครื่องหมายสีแดง
                    errLst.Add(patronid)
                    sendok = False
                    strresult = msgsender.errmsg
                Else

                End If
' Both the normal path and the no-address jump meet here to write the row's status.
complete:
                If sendok Then
                    dr.Cells("Colsendmailstatus").Value = My.Resources.Complete16
                Else
                    dr.Cells("Colmailresult").Value = strresult
                    dr.Cells("Colsendmailstatus").Value = My.Resources.Incomplete16
                End If

                Application.DoEvents()
            Next

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            tsbbatchmail.Visible = True
            tsbstopsendmail.Visible = False
        End Try

        If errLst.Count > 0 Then
            MessageBox.Show("ส่งไม่สำเร็จ " & errLst.Count & " รายการ")
        Else
            MessageBox.Show("ส่งเมลเรียบร้อยแล้ว")
        End If

    End Sub

End Class
