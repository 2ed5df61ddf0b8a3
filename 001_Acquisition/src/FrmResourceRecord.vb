Imports System.Reflection
Imports System.Linq

''' <summary>
''' Search screen that shows one keyword search at a branch as three grids: web suggestions,
''' acquisition records and catalogue records.
''' </summary>
Public Class FrmResourceRecord
    Inherits BelsaVik._inheritForm

    Dim db As New ACQ_RECORD()
    ''' <summary>
    ''' QueryResult replaces these three tables on every search, and DisplayResult only reads them.
    ''' </summary>
    Private Property dtWeb As New DataTable
    Private Property dtAcq As New DataTable
    Private Property dtDb As New DataTable

    Private Sub FrmResourceRecord_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Call GetLocation()
        Call Getkey()
    End Sub

    Private Sub GetLocation()
        Dim dt As DataTable = db.GetLocation
        ' With no branches returned, the combo is left unbound.
        If dt.Rows.Count <> 0 Then
            cbbLocation.DisplayMember = "locationname"
            cbbLocation.ValueMember = "locationid"
            cbbLocation.DataSource = dt
        End If
    End Sub

    Private Sub Getkey()
        Dim dt As New DataTable
        dt.Columns.Add("id", GetType(Integer))
        dt.Columns.Add("Name", GetType(String))
        ' The ids stay 1 to 3 in both languages, so the search key sent to the queries does not
        ' depend on the culture.
        If BelsaVik.LocalSettings.Default.SysCulture.ToString = "en" Then
            dt.Rows.Add(1, "Name")
            dt.Rows.Add(2, "Author")
            dt.Rows.Add(3, "ISN")
        Else
            dt.Rows.Add(1, "ชื่อเรื่อง")
            dt.Rows.Add(2, "ชื่อผู้แต่ง")
            dt.Rows.Add(3, "ISN")
        End If

        ' The members are set before DataSource so the list binds once, with the right display and
        ' value columns.
        cbbKeys.DisplayMember = "Name"
        cbbKeys.ValueMember = "id"
        cbbKeys.DataSource = dt

        ' This must come after DataSource, because SelectedValue can only match an id once the
        ' list is bound.
        SelectValue(cbbKeys, (ValueGrobal.keyvalue.Name))
    End Sub

    Private Sub tbxKeyword_KeyUp(sender As Object, e As KeyEventArgs) Handles tbxKeyword.KeyUp
        Select Case e.KeyCode
            Case Keys.Enter
                Call btSearch_Click(sender, e)
                Exit Sub
        End Select
    End Sub

    Private Sub btSearch_Click(sender As Object, e As EventArgs) Handles btSearch.Click
        Dim keycode As String = cbbKeys.SelectedValue.ToString
        Dim testsearch As String = tbxKeyword.Text
        Dim locationid As String = cbbLocation.SelectedValue.ToString
        ' Only an empty keyword is refused; a keyword of spaces still runs the search.
        If testsearch.Length = 0 Then
            MessageBox.Show(getMessage("โปรดระบุคำค้น"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        ' QueryResult reads these three values by position, so this order must match Arguments(0),
        ' (1) and (2) there.
        If BelsaVik.Loading.Show(AddressOf QueryResult, "กำลังสืบค้นทรัพยากร...", keycode, testsearch, locationid) Then
            Call DisplayResult()
            MessageBox.Show(getMessage("สืบค้นสำเร็จ"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Else
            ' The grids are cleared so results from the previous search are not left on screen.
            dgvWeb.Rows.Clear()
            dgvAcq.Rows.Clear()
            dgvDb.Rows.Clear()
            MessageBox.Show(getMessage("ไม่พบข้อมูล"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

    End Sub

    ''' <summary>
    ''' Fills only the three tables and never touches controls. The grids are filled later by
    ''' DisplayResult.
    ''' </summary>
    Public Sub QueryResult(sender As Object, e As BelsaVik.LoadingEventArgs)
        ' The result stays False if any query throws, so the caller treats a failure as no data
        ' found.
        e.Result = False
        Dim l_str As String
        l_str = e.Arguments(0).ToString
        Dim keycode As String = e.Arguments(0).ToString
        Dim testsearch As String = e.Arguments(1).ToString
        Dim locationid As String = e.Arguments(2).ToString
        Dim lst As New List(Of String)

        Try
            _dtDb = db.GetDbRecord(CInt(keycode), testsearch, locationid)
            _dtAcq = db.GetAcqRecord(CInt(keycode), testsearch, locationid)
            _dtWeb = db.GetWebRecord(CInt(keycode), testsearch, locationid)

            ' The result is True when at least one of the three sources returned a row.
            If dtDb.Rows.Count = 0 And dtAcq.Rows.Count = 0 And dtWeb.Rows.Count = 0 Then
                e.Result = False
            Else
                e.Result = True
            End If
        Catch ex As Exception
        End Try
    End Sub

    Public Sub DisplayResult()
        Try
            ' The grids are cleared first so a repeat search replaces rows instead of adding to
            ' them.
            dgvWeb.Rows.Clear()
            dgvAcq.Rows.Clear()
            dgvDb.Rows.Clear()

            If dtWeb.Rows.Count <> 0 Then
                For Each row As DataRow In dtWeb.Rows
                    Dim rowID = dgvWeb.Rows.Add()
                    Dim webRow As DataGridViewRow = dgvWeb.Rows(rowID)
                    ' Each source table uses its own column names, and these must match what the
                    ' record methods return.
                    webRow.Cells(ColWebID.Name).Value = row("sgid").ToString
                    webRow.Cells(ColWebName.Name).Value = row("sgtitle").ToString
                    webRow.Cells(ColWebAuthor.Name).Value = row("sgauthor").ToString
                    webRow.Cells(ColWebISN.Name).Value = row("sgisbn").ToString
                Next
            End If

            If dtAcq.Rows.Count <> 0 Then
                For Each row As DataRow In dtAcq.Rows
                    Dim rowID = dgvAcq.Rows.Add()
                    Dim acqRow As DataGridViewRow = dgvAcq.Rows(rowID)
                    acqRow.Cells(ColAcqCODE.Name).Value = row("acqreccode").ToString
                    acqRow.Cells(ColAcqName.Name).Value = row("title").ToString
                    acqRow.Cells(ColAcqAuthor.Name).Value = row("author").ToString
                    acqRow.Cells(ColAcqISN.Name).Value = row("isbnissn").ToString
                Next
            End If

            If dtDb.Rows.Count <> 0 Then
                For Each row As DataRow In dtDb.Rows
                    Dim rowID = dgvDb.Rows.Add()
                    Dim DbRow As DataGridViewRow = dgvDb.Rows(rowID)
                    DbRow.Cells(ColDbBIBID.Name).Value = row("bibid").ToString
                    DbRow.Cells(ColDbName.Name).Value = row("title").ToString
                    DbRow.Cells(ColDbAuthor.Name).Value = row("author").ToString
                    DbRow.Cells(ColDbISN.Name).Value = row("isn").ToString
                Next
            End If
        Catch ex As Exception
        End Try


    End Sub

    Private Sub dgvWeb_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvWeb.CellDoubleClick
        ' A double-click on the header row gives -1.
        If e.RowIndex < 0 Then Exit Sub
        Dim Frm As Form
        ' Only MDI children of the main form are checked. If one editor is already open it is
        ' brought forward, whatever id it shows.
        Frm = (From m As Form In BelsaVik.PublicVar.MainForm.MdiChildren Where TypeOf m Is DlgWebSuggestionManage).FirstOrDefault

        If Frm Is Nothing Then

            Dim id As String
            id = dgvWeb.Rows(e.RowIndex).Cells(ColWebID.Name).Value.ToString
            Dim dlg As New DlgWebSuggestionManage(id)
            dlg.WindowState = FormWindowState.Normal
            dlg.StartPosition = FormStartPosition.CenterParent
            dlg.Show()
            Exit Sub
        End If
        Frm.Select()
        Exit Sub
    End Sub

    Private Sub dgvAcq_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvAcq.CellDoubleClick
        If e.RowIndex < 0 Then Exit Sub
        Dim Frm As Form
        Frm = (From m As Form In BelsaVik.PublicVar.MainForm.MdiChildren Where TypeOf m Is DlgCreateRecord).FirstOrDefault

        If Frm Is Nothing Then
            Dim acqcode As String
            acqcode = dgvAcq.Rows(e.RowIndex).Cells(ColAcqCODE.Name).Value.ToString
            Dim dlg As New DlgCreateRecord(2, acqcode)
            dlg.WindowState = FormWindowState.Normal
            dlg.StartPosition = FormStartPosition.CenterParent
            dlg.Show()
            Exit Sub
        End If
        Frm.Select()
        Exit Sub

    End Sub

    Private Sub dgvDb_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvDb.CellDoubleClick
        If dgvDb.CurrentRow Is Nothing Then Exit Sub

        Dim assFull As Assembly = Assembly.LoadFrom(My.Application.Info.DirectoryPath & "\Cataloging\Cataloging.exe")
        ' For example, an assembly named Cataloging gives the type name Cataloging.FrmMarcEditor.
        Dim ty As Type = assFull.GetType(assFull.GetName().Name & ".FrmMarcEditor")
        Dim bInterface As Boolean
        ' If the type is not found, ty is Nothing and IsAssignableFrom returns False, so nothing
        ' opens.
        bInterface = GetType(BelsaVik.ItfMarcEditor).IsAssignableFrom(ty)
        Dim index As Integer = dgvDb.CurrentRow.Index

        Dim bibid As String = dgvDb.Rows(index).Cells(ColDbBIBID.Name).Value.ToString

        Try
            If bInterface Then
                ' CreateInstance needs a public parameterless constructor on the editor type.
                Dim frm As BelsaVik.ItfMarcEditor = Activator.CreateInstance(ty)
                Dim n As Form = frm.getForm(bibid, BelsaVik.OpenBibMode.preview)
                n.WindowState = FormWindowState.Normal
                n.StartPosition = FormStartPosition.CenterParent
                n.Show()
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", 0, FunctionFormID.Fu_Worksheet, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

    End Sub
End Class
