' Runs a circulation screen for in-house use of library items, with three tabs: lending an item to
' a patron for use inside the library, taking it back, and logging a use that has no patron. A
' patron is chosen by code, by search or by scanning a card, loaded through PreparePatron, and
' that patron's open records are listed by ShowInhouseNotReturn. Each scanned barcode goes to one
' of the Find methods. That method reads the item row from Oracle and passes a filled sInhouse
' value to a Transac function, which writes lib_inhouseuse and lib_item inside one transaction.
' The current patron id lives in the Patronid field and is mirrored into the shared
' CirMod.LinkPatronID, which Refresh reads back; clearing the form resets both.
Imports System.Windows.Forms
Imports System.Drawing
Imports BelsaVik.Database
Imports BelsaVik.Dates
Imports BelsaVik
Imports System.Collections.Generic

Public Class FrmCirInhouse
    Inherits BelsaVik._inheritForm
    ''' <summary>
    ''' Carries one item's in-house record from a Find method to a Transac function. Each path fills
    ''' only the fields it needs: the return path sets oldItemstatus so the item can be restored,
    ''' and it receives returndate back from TransacReturnInhouse.
    ''' </summary>
    Public Structure sInhouse
        Dim patronid As String
        Dim barcode As String
        Dim itemid As String
        Dim checkoutdate As String
        Dim checkouttime As String
        Dim officercheckout As String
        Dim officerreturn As String
        Dim itemstatus As String
        Dim oldItemstatus As String
        Dim returndate As String
        Dim returntime As String
    End Structure

    ''' <summary>
    ''' Second part of every error code this form shows. Codes read 03.Formid.method.step, so the
    ''' first database error in FindBarcodeborrow shows as 03.37.2.1.
    ''' </summary>
    Private Const Formid As Integer = 37
    ''' <summary>
    ''' Patron panel hosted in gbxPatron. Refresh disposes and replaces it, so code must not keep
    ''' references to an older instance.
    ''' </summary>
    Dim objUcPatron As UscPatron
    ''' <summary>
    ''' The loaded patron, or Nothing when none is selected. FindBarcodeborrow refuses to lend while
    ''' it is Nothing.
    ''' </summary>
    Dim objPatron As CirPatron
    Dim rPatronid As String
    ''' <summary>
    ''' Id of the current patron. Every selection path sets it, btnClear_Click and ClearData clear
    ''' it, and ShowInhouseNotReturn queries with it.
    ''' </summary>
    Dim Patronid As String
    ''' <summary>
    ''' True opens the form on the lending tab and False on the return tab; see Refresh.
    ''' </summary>
    Dim IsBorrow As Boolean = False
    ''' <summary>
    ''' SQL text shared by all queries and transactions. Each method rebuilds it completely before
    ''' use.
    ''' </summary>
    Dim strSQL As String
    Dim objItem As CirItem
    ''' <summary>
    ''' Each Find method resets it to its default value before filling it, so fields from an earlier
    ''' scan do not carry over.
    ''' </summary>
    Dim objInhouse As sInhouse

    ''' <summary>
    ''' GetIsBorrow defaults to True, so a plain New opens in lending mode.
    ''' </summary>
    Public Sub New(Optional ByVal GetIsBorrow As Boolean = True)
        InitializeComponent()
        IsBorrow = GetIsBorrow
    End Sub

    Public Sub unloadMe()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Rebuilds the patron panel, then chooses the starting state. In lending mode it loads the
    ''' patron left in CirMod.LinkPatronID, if there is one, and otherwise waits for a patron code.
    ''' In return mode it switches to the second tab.
    ''' </summary>
    Public Overrides Sub Refresh()
        ' The old panel is disposed before the group box is cleared so its resources are released
        ' and the fresh panel starts empty.
        If objUcPatron IsNot Nothing Then objUcPatron.Dispose()
        gbxPatron.Controls.Clear()
        objUcPatron = New UscPatron
        gbxPatron.Controls.Add(objUcPatron)
        objUcPatron.Dock = DockStyle.Fill
        objUcPatron.Show()

        ' When the ShowPatronBefore setting is NO or FALSE, in any letter case, the shared patron
        ' id is dropped so the form does not open on a patron carried over from elsewhere.
        If UCase(CirMod.ShowPatronBefore) = "NO" OrElse UCase(CirMod.ShowPatronBefore) = "FALSE" Then CirMod.LinkPatronID = ""

        If IsBorrow Then
            If CirMod.LinkPatronID <> "" Then
                Patronid = CirMod.LinkPatronID
                ' Shows the code for the carried-over id, so the box matches the patron that
                ' PreparePatron loads.
                txtPatroncode.Text = CirPatron.GetpatronCode(Patronid)
                Dim isComplete As Boolean = True
                isComplete = PreparePatron(Patronid)
                If isComplete Then
                    ShowInhouseNotReturn()
                End If
            Else
                txtPatroncode.Select()
            End If
        Else
            ' Index 1 is the return tab. Its barcode box gets focus so a scan can be entered
            ' straight away.
            TabControl2.SelectedIndex = 1
            txtbarcodecheckin.Select()
        End If
    End Sub

    ''' <summary>
    ''' Enter in a non-empty patron code box converts the code to an id and loads that patron. If
    ''' GetpatronID returns an empty string, PreparePatron reports that the patron was not found.
    ''' </summary>
    Private Sub txtPatroncode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPatroncode.KeyDown
        If txtPatroncode.Text <> "" Then
            If e.KeyCode = Keys.Enter Then
                Patronid = CirPatron.GetpatronID(txtPatroncode.Text.Trim)

                Dim isComplete As Boolean = True
                isComplete = PreparePatron(Patronid)
                If isComplete Then
                    ShowInhouseNotReturn()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same path as pressing Enter in the patron code box, started from the button.
    ''' </summary>
    Private Sub btnPatronOk_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPatronOk.Click
        If txtPatroncode.Text <> "" Then
            Patronid = CirPatron.GetpatronID(txtPatroncode.Text.Trim)

            Dim isComplete As Boolean = True
            isComplete = PreparePatron(Patronid)
            If isComplete Then
                ShowInhouseNotReturn()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Loads the patron with the given id into the panel and returns True only when the patron can
    ''' be served. A deleted patron, or an expired patron whose renewal prompt is answered No,
    ''' clears the form and returns False. Callers list open records only on True.
    ''' </summary>
    Public Function PreparePatron(ByVal _Patronid As String) As Boolean
        ' Clearing first empties the grids and resets Patronid and CirMod.LinkPatronID. The id
        ' survives because it was passed ByVal, which is why Patronid is assigned again from the
        ' parameter afterwards; callers often pass the Patronid field itself.
        btnClear_Click(Nothing, New EventArgs)
        Patronid = _Patronid
        ' An empty id, for example from an unknown patron code, stops here with a message and puts
        ' focus back in the code box.
        If Patronid = "" Then
            lblresult.Text = getMessage("ไม่พบสมาชิกที่ระบุ")
            txtPatroncode.Select()
            Return False
        End If

        objPatron = New CirPatron(Patronid, True)
        objUcPatron.setPatron(objPatron)
        objUcPatron.Refresh()
        ' Published to the shared field only after the id is known to be non-empty.
        CirMod.LinkPatronID = Patronid

        ' A deleted patron is shown and then cleared again; btnClear_Click also resets the
        ' LinkPatronID set just above.
        If objPatron.ISDeleted Then
            MessageBox.Show(getMessage("สมาชิกชื่อ {0} ถูกลบข้อมูลแล้ว", objPatron.Patronname), _
                        "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Me.btnClear_Click(Nothing, New EventArgs)
            objPatron = Nothing
            txtPatroncode.Text = ""
            txtPatroncode.Select()
            Return False
        End If

        ' For an expired patron, a Yes answer rebuilds the CirPatron from its rPatronid and
        ' refreshes the panel. If the new object has any error text, the function returns False
        ' without clearing the panel. A No answer clears everything, as in the deleted case.
        If objPatron.ISExpired Then
            If MessageBox.Show(getMessage("สมาชิกชื่อ {0} หมดอายุการเป็นสมาชิกห้องสมุด" & vbCrLf & _
                                          "ต้องการต่ออายุการเป็นสมาชิก ใช่หรือไม่", objPatron.Patronname), _
                        "", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then

                Dim objPatronID As String = objPatron.rPatronid
                objPatron = New CirPatron(objPatronID, True)
                If objPatron.geterror <> "" Then Return False
                objUcPatron.setPatron(objPatron)
                objUcPatron.Refresh()

            Else
                Me.btnClear_Click(Nothing, New EventArgs)
                objPatron = Nothing
                txtPatroncode.Text = ""
                txtPatroncode.Select()
                Return False

            End If
        End If

        ' On success, focus is left in the item barcode box, ready for scanning.
        txtBarcode.Select()
        Return True
    End Function

    ''' <summary>
    ''' Resets the lending tab and the patron state. PreparePatron calls it directly, and
    ''' FindBarcodeReturn and TabControl2_Click reach it through PerformClick.
    ''' </summary>
    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click
        rPatronid = ""
        Patronid = ""
        tpBorrow.Select()
        objPatron = Nothing
        txtPatroncode.Text = ""
        txtPatroncode.Focus()
        txtBarcode.Text = ""
        txtBarcode.Enabled = True
        lblresult.Text = ""
        ClearData()
    End Sub

    ''' <summary>
    ''' Empties every field of the patron panel and restores the default picture and a deposit of 0.
    ''' It then drops both patron ids and the shared link, and clears all three grids.
    ''' </summary>
    Public Sub ClearData()
        objUcPatron.txtPatronName.Text = ""
        objUcPatron.txtPatronCode.Text = ""
        objUcPatron.txtPatrontype.Text = ""
        objUcPatron.txtLastContactDate.Text = ""
        objUcPatron.txtLastContactAct.Text = ""
        objUcPatron.txtexpiredate.Text = ""
        objUcPatron.txtagenciesname.Text = ""
        objUcPatron.txtemail.Text = ""
        objUcPatron.pbPatron.Image = My.Resources.User
        objUcPatron.lblcurrentDeposit.Text = "0"
        rPatronid = ""
        CirMod.LinkPatronID = ""
        Patronid = ""
        ClearDGV()
    End Sub

    ''' <summary>
    ''' Clears the lending, return and usage grids and resets the two tab titles, with the count
    ''' filling each title's placeholder.
    ''' </summary>
    Private Sub ClearDGV()
        dgvBorrow.Rows.Clear()
        tpBorrow.Text = getMessage("รายการยืม ({0})", dgvBorrow.RowCount)
        dgvReturn.Rows.Clear()
        tpHistory.Text = getMessage("รายการคืน ({0})", dgvBorrow.RowCount)
        dgvStatBorrow.Rows.Clear()
    End Sub

    ''' <summary>
    ''' Clears only the usage-log tab; the patron and the other grids are untouched.
    ''' </summary>
    Private Sub btnclearstat_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnclearstat.Click
        dgvStatBorrow.Rows.Clear()
        TxtStatBarcode.Text = ""
        TxtStatBarcode.Select()
    End Sub

    ''' <summary>
    ''' Clears only the return list and resets its tab title count to zero.
    ''' </summary>
    Private Sub btnclearreturn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnclearreturn.Click
        dgvReturn.Rows.Clear()
        txtbarcodecheckin.Text = ""
        txtbarcodecheckin.Select()
        tpHistory.Text = getMessage("รายการคืน (0)")
    End Sub

    Private Sub txtpatroncode_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPatroncode.GotFocus
        ChangeKeyBoard("E")
    End Sub

    Private Sub FrmCirInhouse_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
    End Sub

    ''' <summary>
    ''' Moves focus to the input that fits the chosen tab. On the lending tab, focus goes to the
    ''' patron code box until a code is present, then to the item barcode box.
    ''' </summary>
    Private Sub TabControl2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl2.Click
        If TabControl2.SelectedIndex = 0 Then
            If txtPatroncode.Text = "" Then txtPatroncode.Focus() Else txtBarcode.Focus()
        ElseIf TabControl2.SelectedIndex = 1 Then
            txtbarcodecheckin.Focus()
        ElseIf TabControl2.SelectedIndex = 2 Then
            ' The usage-log tab records uses without a patron, so the current patron is cleared
            ' before scanning there.
            btnClear.PerformClick()
            TxtStatBarcode.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Numbers rows from 1 in the second column of all three grids as they paint, so rows added
    ''' with an empty number cell show their position: row index 0 shows 1 and index 4 shows 5. The
    ''' value is written only when it differs, so the write does not repeat on every repaint.
    ''' </summary>
    Private Sub datagridview_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles dgvReturn.RowPrePaint, dgvBorrow.RowPrePaint, dgvStatBorrow.RowPrePaint
        Dim grd As DataGridView = CType(sender, DataGridView)
        If Not Equals(grd.Rows(e.RowIndex).Cells(1).Value, e.RowIndex + 1) Then grd.Rows(e.RowIndex).Cells(1).Value = e.RowIndex + 1
    End Sub

    Private Sub dgvBorrow_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvBorrow.CellDoubleClick
        ' Double-clicks on headers report index -1 and are ignored. Otherwise the item and its
        ' bibliographic record open in view mode.
        If e.RowIndex = -1 OrElse e.ColumnIndex = -1 Then Exit Sub
        Dim itemid As String = "", bibid As String = ""
        itemid = dgvBorrow("ColBorrowItemID", e.RowIndex).Value.ToString()
        bibid = dgvBorrow("colBorrowBibid", e.RowIndex).Value.ToString()
        CirItfCat.LoadItem(bibid, itemid, BelsaVik.OpenMode.View)
    End Sub

    Private Sub dgvreturn_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvReturn.CellDoubleClick
        ' Same as the lending grid, but reading the return grid's own column names.
        If e.RowIndex = -1 OrElse e.ColumnIndex = -1 Then Exit Sub
        Dim itemid As String = "", bibid As String = ""
        itemid = dgvReturn("ColReturnitemid", e.RowIndex).Value.ToString()
        bibid = dgvReturn("colReturnBibid", e.RowIndex).Value.ToString()
        CirItfCat.LoadItem(bibid, itemid, BelsaVik.OpenMode.View)
    End Sub

    ''' <summary>
    ''' Enter with a barcode present first checks the service hours through CirUtil.InTimeBorrow.
    ''' Outside those hours nothing is looked up and focus stays in the box.
    ''' </summary>
    Private Sub txtBarcode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtBarcode.KeyDown
        If txtBarcode.Text <> "" Then
            If e.KeyCode = Keys.Enter Then
                If CirUtil.InTimeBorrow() = False Then
                    txtBarcode.Select()
                    MessageBox.Show(getMessage("ไม่อยู่ในช่วงเวลาให้บริการยืมคืน"))
                    Exit Sub
                End If
                FindBarcodeborrow()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same service-hours check as the lending box, followed by the return lookup.
    ''' </summary>
    Private Sub txtbarcodecheckin_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtbarcodecheckin.KeyDown
        If txtbarcodecheckin.Text <> "" Then
            If e.KeyCode = Keys.Enter Then
                If CirUtil.InTimeBorrow() = False Then
                    txtbarcodecheckin.Select()
                    MessageBox.Show(getMessage("ไม่อยู่ในช่วงเวลาให้บริการยืมคืน"))
                    Exit Sub
                End If
                FindBarcodeReturn()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same service-hours check as the lending box, followed by the usage-log lookup.
    ''' </summary>
    Private Sub TxtStatBarcode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtStatBarcode.KeyDown
        If TxtStatBarcode.Text <> "" Then
            If e.KeyCode = Keys.Enter Then
                If CirUtil.InTimeBorrow() = False Then
                    TxtStatBarcode.Select()
                    MessageBox.Show(getMessage("ไม่อยู่ในช่วงเวลาให้บริการยืมคืน"))
                    Exit Sub
                End If
                FindStatBarcodeborrow()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Refills the lending grid with the current patron's records that have no return date, oldest
    ''' checkout first, then by class and collection name, and updates the tab title count.
    ''' </summary>
    Private Sub ShowInhouseNotReturn()
        dgvBorrow.Rows.Clear()
        Try
            ' Left joins keep a record even when its item, class, title or collection row is
            ' missing; those columns then come back empty.
            strSQL = " select lib_item.itemid,lib_inhouseuse.userid,lib_item.barcode,lib_item.bibid,"
            strSQL &= " lib_inhouseuse.checkoutdate, lib_inhouseuse.checkouttime,"
            strSQL &= "  lib_bibinfo.title,"
            strSQL &= "  lib_item.callno, lib_item.bibid,lib_item.itemclassid,"
            strSQL &= "  lib_item.locationid, lib_item.unit, lib_item.itemstatusid,"
            strSQL &= "  lib_itemclass.itemclassname,collectionname"
            strSQL &= "   from lib_inhouseuse " _
                    & " left join lib_item  on lib_inhouseuse.itemid=lib_item.itemid"
            strSQL &= "   left join lib_itemclass on lib_item.itemclassid=lib_itemclass.itemclassid"
            strSQL &= "   left join  lib_bibinfo on lib_item.bibid=lib_bibinfo.bibid"
            strSQL &= "   left join  lib_collection on lib_item.collectionid=lib_collection.collectionid"
            ' Only open records are listed. TransacReturnInhouse fills returndate, so a null value
            ' means the item has not been returned yet.
            strSQL &= "   where(lib_inhouseuse.userid= :userid )"
            strSQL &= "   and(lib_inhouseuse.returndate is null)"
            strSQL &= "  order by checkoutdate,checkouttime,itemclassname,collectionname"

            ' The patron id is bound as a Varchar2 parameter of size 100 rather than concatenated
            ' into the SQL.
            Dim SQLParam() As SQLParam = {New SQLParam(":userid", _
                                                       Patronid, _
                                                       Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, _
                                                       100)}
            Dim exec As New DbExecute
            Dim dt As DataTable = exec.GetRows(strSQL, SQLParam)
            ' Database errors are read from GetError and shown with code 03.37.1.1. Thrown
            ' exceptions show 03.37.1.2.
            If exec.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", Formid, 1, "1") & vbCrLf & exec.GetError, _
                                "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ElseIf dt.Rows.Count = 0 Then
                dgvBorrow.Rows.Clear()
            ElseIf dt.Rows.Count > 0 Then
                Dim rd As DataRow
                For Each rd In dt.Rows
                    ' Values must follow the grid's column order: checkbox unchecked, then an
                    ' empty number cell that RowPrePaint fills, item id, barcode, call number,
                    ' title with unit, class with collection in parentheses, and checkout date.
                    ' The stored checkout date goes through to_ShortDate, is parsed with CDate and
                    ' is shown as day, short month name and year in the UI culture.
                    dgvBorrow.Rows.Add(New Object() {False, _
                                                     "", _
                                                     rd("itemid").ToString, _
                                                     rd("Barcode").ToString, _
                                                     rd("CALLNO").ToString, _
                                                     rd("TITLE").ToString & " " & rd("unit").ToString, _
                                                     rd("itemclassname").ToString & " ( " & _
                                                           rd("CollectionName").ToString & " )", _
                                                     CDate(BelsaVik.Dates.DateTime.to_ShortDate( _
                                                            rd("CheckOutDate").ToString)).ToString("dd MMM yyyy", Threading.Thread.CurrentThread.CurrentUICulture), _
                                                     "", _
                                                     rd("BibID").ToString()})
                Next
            End If
            tpBorrow.Text = getMessage("รายการยืม ({0})", dgvBorrow.RowCount)
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", Formid, 1, "2") & vbCrLf & ex.Message, _
                                "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub FindBarcodeborrow()
        ' Only items whose status id is in this list can be lent for in-house use.
        Dim lstItemstatus As New List(Of String)(New String() {"1", "6", "17", "28", "34"})
        objInhouse = Nothing
        Try
            strSQL = " select lib_item.itemid,lib_item.barcode,lib_item.callno,"
            strSQL &= "  lib_item.bibid,lib_item.itemclassid,lib_item.chkoutalert,"
            strSQL &= "   lib_item.unit,lib_bibinfo.title,"
            strSQL &= "   lib_item.itemstatusid,lib_item.locationid, lib_item.chkoutalert,"
            strSQL &= "   lib_itemclass.itemclassname,itemstatusdesc"
            strSQL &= "   from lib_item left join lib_itemclass on lib_item.itemclassid=lib_itemclass.itemclassid"
            strSQL &= "   left join lib_bibinfo on lib_item.bibid=lib_bibinfo.bibid"
            strSQL &= "   left join lib_itemstatus on lib_item.itemstatusid=lib_itemstatus.itemstatusid"
            strSQL &= "   where lib_item.barcode= :barcode "
            ' Only items with controlstatus 1 are found. Any other barcode falls through to the
            ' patron-card check below.
            strSQL &= "   and lib_item.controlstatus='1'"

            Dim SQLParam() As SQLParam = {New SQLParam(":barcode", _
                                                       txtBarcode.Text.Trim, _
                                                       Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, _
                                                       100)}
            Dim exec As New DbExecute
            Dim dt As DataTable = exec.GetRows(strSQL, SQLParam)
            If exec.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", Formid, 2, "1") & vbCrLf & exec.GetError, _
                                "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            ' Only the first matching row is used.
            If dt.Rows.Count > 0 Then
                objInhouse.itemid = dt.Rows(0)("Itemid").ToString
                objInhouse.barcode = dt.Rows(0)("barcode").ToString
                objInhouse.itemstatus = dt.Rows(0)("ItemStatusID").ToString
                ' Records the patron id current at scan time; TransacAddInhouse writes it as the
                ' record's userid.
                objInhouse.patronid = Patronid

                ' TransacAddInhouse sets status 30 on lending, so an item already at 30 is
                ' reported with its status description and is not lent again.
                If objInhouse.itemstatus = "30" Then
                    MessageBox.Show(getMessage("ทรัพยากรอยู่ในสถานะ {0} ให้คืน", dt.Rows(0)("ItemStatusDesc").ToString), _
                                "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                ElseIf lstItemstatus.Contains(objInhouse.itemstatus) Then
                    ' A lendable item still needs a loaded patron. Without one, the method exits
                    ' before the barcode box is cleared.
                    If objPatron Is Nothing Then
                        MessageBox.Show(getMessage("โปรดระบุข้อมูลสมาชิก"), _
                                        "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Exit Sub
                    End If
                    ' Any checkout alert text on the item is shown before lending.
                    If dt.Rows(0)("chkoutalert").ToString <> "" Then
                        MessageBox.Show(dt.Rows(0)("chkoutalert").ToString)
                    End If

                    ' The result is not checked here. The grid reload that follows shows the
                    ' outcome either way.
                    TransacAddInhouse(objInhouse)
                Else
                    MessageBox.Show(getMessage("ทรัพยากรไม่อยู่ในสถานะที่ให้ยืมอ่านภายในห้องสมุด"), _
                                    "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
                ShowInhouseNotReturn()
            Else
                ' No item matched, so the text is looked up as a patron code. An empty id means
                ' neither an item nor a patron exists for it.
                If CirPatron.GetpatronID(txtBarcode.Text) = "" Then
                    MessageBox.Show(getMessage("ไม่พบข้อมูลทรัพยากรที่ระบุ"), _
                                        "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    txtBarcode.Text = ""
                    txtBarcode.Focus()
                Else
                    Patronid = CirPatron.GetpatronID(txtBarcode.Text)
                    ' The scanned code moves to the patron box and the barcode box is cleared
                    ' before PreparePatron loads that patron.
                    txtPatroncode.Text = txtBarcode.Text
                    txtBarcode.Text = ""
                    Dim isComplete As Boolean = True
                    isComplete = PreparePatron(Patronid)
                    If isComplete Then
                        ShowInhouseNotReturn()
                    End If
                    ' Returns to the lending tab so the next scan lends to the new patron.
                    TabControl2.SelectedIndex = 0
                    txtBarcode.Select()
                End If
            End If
            ' The box is cleared after every outcome that reaches here, ready for the next scan.
            txtBarcode.Text = ""
            txtBarcode.Select()
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", Formid, 2, "2") & vbCrLf & ex.Message, _
                                "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Handles a scan on the return tab. It finds the item's open in-house record, closes it
    ''' through TransacReturnInhouse and reloads the lending grid; on success it also adds the item
    ''' to the return grid with its return date.
    ''' </summary>
    Private Sub FindBarcodeReturn()
        objInhouse = Nothing
        Try
            strSQL = " select lib_item.itemid,lib_item.barcode,lib_item.callno,"
            strSQL &= "  lib_item.bibid,lib_item.itemclassid,lib_item.chkoutalert,"
            strSQL &= "  lib_item.unit,lib_bibinfo.title,lib_inhouseuse.userid,"
            strSQL &= "  lib_item.itemstatusid,lib_item.locationid,lib_item.chkinalert, olditemstatusid,collectionname,"
            strSQL &= "  lib_itemclass.itemclassname,lib_inhouseuse.checkoutdate"
            strSQL &= "  from lib_item left join lib_itemclass on lib_item.itemclassid=lib_itemclass.itemclassid"
            strSQL &= "  left join  lib_bibinfo on lib_item.bibid=lib_bibinfo.bibid"
            ' Joined with lib_inhouseuse and filtered below to a null returndate, so the row
            ' carries the userid and olditemstatusid of the open record.
            strSQL &= "  left join  lib_inhouseuse on lib_inhouseuse.itemid=lib_item.itemid"
            strSQL &= "  left join lib_collection on lib_item.collectionid=lib_collection.collectionid"
            strSQL &= "  where lib_item.barcode= :barcode "
            strSQL &= " and lib_item.controlstatus = '1' "
            strSQL &= "    and lib_inhouseuse.returndate is null"

            Dim SQLParam() As SQLParam = {New SQLParam(":barcode", _
                                                       txtbarcodecheckin.Text, _
                                                       Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, _
                                                       100)}
            Dim exec As New DbExecute
            Dim dt As DataTable = exec.GetRows(strSQL, SQLParam)
            If exec.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", Formid, 3, "1") & vbCrLf & exec.GetError, _
                                "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            If dt.Rows.Count > 0 Then
                Dim bibid As String
                objInhouse.barcode = txtbarcodecheckin.Text
                ' The patron comes from the open record, not from the patron selected on the form,
                ' so any patron's item can be returned here.
                objInhouse.patronid = dt.Rows(0)("userid").ToString
                objInhouse.itemid = dt.Rows(0)("ItemID").ToString
                objInhouse.itemstatus = dt.Rows(0)("ITEMSTATUSID").ToString
                bibid = dt.Rows(0)("ItemClassID").ToString
                ' The status saved at lending time; TransacReturnInhouse writes it back to the
                ' item.
                objInhouse.oldItemstatus = dt.Rows(0)("OldItemStatusID").ToString

                ' Any check-in alert text is shown before the return is written.
                If dt.Rows(0)("chkinalert").ToString <> "" Then
                    MessageBox.Show(dt.Rows(0)("chkinalert").ToString)
                End If

                ' objInhouse is passed ByRef, so after the call its returndate holds the server
                ' date used for the return, which feeds the date column below.
                Dim isReturned As Boolean = TransacReturnInhouse(objInhouse)
                ' The reload uses Patronid, the patron on screen, which may differ from the
                ' record's patron.
                ShowInhouseNotReturn()
                If isReturned Then
                dgvReturn.Rows.Add(New Object() {False, _
                                                "", _
                                                objInhouse.itemid, _
                                                dt.Rows(0)("Barcode").ToString, _
                                                dt.Rows(0)("CALLNO").ToString, _
                                                dt.Rows(0)("TITLE").ToString & " " & dt.Rows(0)("unit").ToString, _
                                                dt.Rows(0)("itemclassname").ToString & " ( " & _
                                                      dt.Rows(0)("CollectionName").ToString & " )", _
                                                 CDate(BelsaVik.Dates.DateTime.to_ShortDate( _
                                                            objInhouse.returndate)).ToString("dd MMM yyyy", Threading.Thread.CurrentThread.CurrentUICulture), _
                                                dt.Rows(0)("BibID").ToString()})
                End If
            Else
                ' When no open record is found, the patron side of the form is cleared before the
                ' message is shown.
                btnClear.PerformClick()
                MessageBox.Show(getMessage("ไม่พบข้อมูลการยืมทรัพยากรที่ระบุ"), _
                                "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
            ' The tab title is refreshed after every scan; for example, three returns in this
            ' session fill the placeholder with 3.
            tpHistory.Text = getMessage("รายการคืน ({0})", dgvReturn.RowCount)
            txtbarcodecheckin.Text = ""
            txtbarcodecheckin.Select()
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", Formid, 3, "2") & vbCrLf & ex.Message, _
                                "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Handles a scan on the usage-log tab. Any item found with controlstatus 1 gets a closed
    ''' in-house record through TransacStatInhouse, whatever its status, and is added to the usage
    ''' grid.
    ''' </summary>
    Private Sub FindStatBarcodeborrow()
        objInhouse = Nothing
        Try
            strSQL = "  select lib_item.itemid,lib_item.barcode,lib_item.callno,"
            strSQL &= "  lib_item.bibid,lib_item.itemclassid,lib_item.chkoutalert,"
            strSQL &= "   lib_item.unit,lib_bibinfo.title,"
            strSQL &= "   lib_item.itemstatusid,lib_item.locationid,"
            strSQL &= "   lib_itemclass.itemclassname,itemstatusdesc,collectionname"
            strSQL &= "   from lib_item left join lib_itemclass on lib_item.itemclassid=lib_itemclass.itemclassid"
            strSQL &= "   left join lib_bibinfo on lib_item.bibid=lib_bibinfo.bibid"
            strSQL &= "   left join lib_itemstatus on lib_item.itemstatusid=lib_itemstatus.itemstatusid"
            strSQL &= "   left join lib_collection on  lib_item.collectionid=lib_collection.collectionid"
            strSQL &= "   where lib_item.barcode= :barcode "
            strSQL &= "   and lib_item.controlstatus = '1'"

            Dim SQLParam() As SQLParam = {New SQLParam(":barcode", _
                                                       TxtStatBarcode.Text, _
                                                       Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, _
                                                       100)}
            Dim exec As New DbExecute
            Dim dt As DataTable = exec.GetRows(strSQL, SQLParam)
            If exec.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", Formid, 4, "1") & vbCrLf & exec.GetError, _
                                "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            If dt.Rows.Count > 0 Then
                Dim bibid As String
                objInhouse.itemid = dt.Rows(0)("ItemID").ToString
                objInhouse.itemstatus = dt.Rows(0)("ITEMSTATUSID").ToString
                bibid = dt.Rows(0)("ItemClassID").ToString

                ' The grid row is added only when the insert committed.
                If TransacStatInhouse(objInhouse) Then
                ' The date column uses the local date from Now, while the record holds the server
                ' date.
                dgvStatBorrow.Rows.Add(New Object() {False, _
                                                     "", _
                                                     dt.Rows(0)("itemid").ToString, _
                                                     dt.Rows(0)("Barcode").ToString, _
                                                     dt.Rows(0)("CALLNO").ToString, _
                                                dt.Rows(0)("TITLE").ToString & " " & dt.Rows(0)("unit").ToString, _
                                                dt.Rows(0)("itemclassname").ToString & " ( " & _
                                                      dt.Rows(0)("CollectionName").ToString & " )", _
                                                     Now.Date.ToString("dd MMM yyyy", Threading.Thread.CurrentThread.CurrentUICulture), _
                                                     dt.Rows(0)("BibID").ToString()})
                End If
            Else
                ' An unknown barcode only shows a message; the patron-card fallback of the lending
                ' tab does not apply here.
                MessageBox.Show(getMessage("ไม่พบข้อมูลทรัพยากรที่ระบุ"), _
                                "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            TxtStatBarcode.Text = ""
            TxtStatBarcode.Select()
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", Formid, 4, "2") & vbCrLf & ex.Message, _
                                "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Writes a lending in one transaction. It inserts an open lib_inhouseuse record with the
    ''' server date and time, the item's current status as olditemstatusid and the officer, then
    ''' sets the item status to 30. It returns False if the connection cannot open, or if either
    ''' statement fails, in which case both are rolled back.
    ''' </summary>
    Private Function TransacAddInhouse(ByVal inhouse As sInhouse) As Boolean
        Dim ret As Boolean = True
        Dim xe As Integer = 0
        ' Server time is read in the format yyyyMMdd hh24miss and split on its single space, so
        ' index 0 is the eight-digit date and index 1 the six-digit time.
        Dim strDateTime() As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd hh24miss", True).Split(" "c)
        Dim db As New DbExecute
        With db
            If .OpenConn Then
                Dim cmd As Oracle.ManagedDataAccess.Client.OracleCommand = db.Conn.CreateCommand
                Dim trans As Oracle.ManagedDataAccess.Client.OracleTransaction = db.Conn.BeginTransaction
                ' Both statements share the transaction through this command, so Commit or
                ' Rollback applies to them together.
                cmd.Transaction = trans
                Try
                    strSQL = "insert into lib_inhouseuse(userid, itemid, checkoutdate,"
                    strSQL &= " checkouttime, olditemstatusid, officeridcheckout)"
                    strSQL &= " values(:userid, :itemid, :checkoutdate,"
                    strSQL &= " :checkouttime, :olditemstatusid, :officeridcheckout)"

                    ' Parameters are added in the order their placeholders appear, because
                    ' OracleCommand binds by position unless BindByName is set.
                    cmd.Parameters.Add(":userid", CObj(inhouse.patronid))
                    cmd.Parameters.Add(":itemid", CObj(inhouse.itemid))
                    cmd.Parameters.Add(":checkoutdate", CObj(strDateTime(0)))
                    cmd.Parameters.Add(":checkouttime", CObj(strDateTime(1)))
                    ' The current status is stored so the return can restore it.
                    cmd.Parameters.Add(":olditemstatusid", CObj(inhouse.itemstatus))
                    cmd.Parameters.Add(":officeridcheckout", CObj(CirMod.UserOfficer))
                    cmd.CommandText = strSQL
                    cmd.ExecuteNonQuery()

                    strSQL = " update lib_item"
                    strSQL &= " set itemstatusid= :itemstatusid "
                    strSQL &= " where itemid = :itemid"
                    ' Cleared so the update gets only its own two parameters.
                    cmd.Parameters.Clear()
                    cmd.Parameters.Add(":itemstatusid", CObj("30"))
                    cmd.Parameters.Add(":itemid", CObj(inhouse.itemid))
                    cmd.CommandText = strSQL
                    cmd.ExecuteNonQuery()

                    trans.Commit()
                Catch ex As Exception
                    trans.Rollback()
                    ret = False
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", Formid, 5, "1") & vbCrLf & ex.Message, _
                                    "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Finally
                    ' The connection is closed in every case, after commit or rollback.
                    .CloseConn()
                End Try
            Else
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", Formid, 5, "2") & vbCrLf & .GetError, _
                                    "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                ret = False
            End If
        End With
        Return ret
    End Function

    ''' <summary>
    ''' Closes a lending in one transaction. It stamps the open record for the item and patron with
    ''' the server return date and time and the officer, then restores the item's saved status and
    ''' adds 1 to its countcheckout. The return date and time are also written into the caller's
    ''' structure.
    ''' </summary>
    Private Function TransacReturnInhouse(ByRef inhouse As sInhouse) As Boolean
        Dim ret As Boolean = True
        Dim xe As Integer = 0
        Dim strDateTime() As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd hh24miss", True).Split(" "c)
        ' Set before the connection opens, so the caller's structure holds the date even when the
        ' transaction fails.
        inhouse.returndate = strDateTime(0)
        inhouse.returntime = strDateTime(1)
        Dim db As New DbExecute
        With db
            If .OpenConn Then
                Dim cmd As Oracle.ManagedDataAccess.Client.OracleCommand = db.Conn.CreateCommand
                Dim trans As Oracle.ManagedDataAccess.Client.OracleTransaction = db.Conn.BeginTransaction
                cmd.Transaction = trans
                Try
                    strSQL = " update lib_inhouseuse"
                    strSQL &= " set returndate= :returndate,"
                    strSQL &= " returntime= :returntime,"
                    strSQL &= " officeridreturn= :officeridreturn"
                    ' Only records with a null returndate change, so a record that is already
                    ' closed keeps its original return data.
                    strSQL &= " where(itemid= :itemid)"
                    strSQL &= " and(userid= :userid)"
                    strSQL &= " and(returndate is null)"

                    cmd.Parameters.Clear()
                    cmd.Parameters.Add(":returndate", CObj(strDateTime(0)))
                    cmd.Parameters.Add(":returntime", CObj(strDateTime(1)))
                    cmd.Parameters.Add(":officeridreturn", CObj(CirMod.UserOfficer))
                    cmd.Parameters.Add(":itemid", CObj(inhouse.itemid))
                    cmd.Parameters.Add(":userid", CObj(inhouse.patronid))
                    cmd.CommandText = strSQL
                    cmd.ExecuteNonQuery()

                    strSQL = " update lib_item"
                    ' For example, an item at countcheckout 4 reads 5 after this return, so the
                    ' count grows on returns rather than on lending.
                    strSQL &= " set countcheckout=  countcheckout + 1,"
                    strSQL &= " itemstatusid= :itemstatusid"
                    strSQL &= " where(itemid = :itemid)"
                    cmd.Parameters.Clear()
                    ' Writes back the olditemstatusid read from the open record, undoing the
                    ' status 30 set on lending.
                    cmd.Parameters.Add(":itemstatusid", CObj(inhouse.oldItemstatus))
                    cmd.Parameters.Add(":itemid", CObj(inhouse.itemid))
                    cmd.CommandText = strSQL
                    cmd.ExecuteNonQuery()

                    trans.Commit()
                Catch ex As Exception
                    trans.Rollback()
                    ret = False
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", Formid, 6, "1") & vbCrLf & ex.Message, _
                                                        "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Finally
                    .CloseConn()
                End Try
            Else
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", Formid, 6, "2") & vbCrLf & .GetError, _
                                    "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                ret = False
            End If
        End With
        Return ret
    End Function

    ''' <summary>
    ''' Logs one use without a patron. It inserts a single record with checkout and return both set
    ''' to the same server date and time and the officer in both officer columns. The item status is
    ''' left unchanged, so nothing needs restoring later.
    ''' </summary>
    Private Function TransacStatInhouse(ByVal inhouse As sInhouse) As Boolean
        Dim ret As Boolean = True
        Dim xe As Integer = 0
        Dim strDateTime() As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd hh24miss", True).Split(" "c)
        Dim db As New DbExecute
        With db
            If .OpenConn Then
                Dim cmd As Oracle.ManagedDataAccess.Client.OracleCommand = db.Conn.CreateCommand
                Dim trans As Oracle.ManagedDataAccess.Client.OracleTransaction = db.Conn.BeginTransaction
                cmd.Transaction = trans
                Try
                    strSQL = "insert into lib_inhouseuse(userid, itemid, checkoutdate,"
                    strSQL &= " checkouttime, returndate, returntime, olditemstatusid, officeridcheckout, officeridreturn)"
                    strSQL &= " values(:userid, :itemid, :checkoutdate,"
                    strSQL &= " :checkouttime, :returndate, :returntime, :olditemstatusid, :officeridcheckout, :officeridreturn)"
                    cmd.Parameters.Clear()
                    ' These records use userid 0 instead of a patron. Because their returndate is
                    ' already filled, no lending list shows them as open.
                    cmd.Parameters.Add(":userid", CObj("0"))
                    cmd.Parameters.Add(":itemid", CObj(inhouse.itemid))
                    cmd.Parameters.Add(":checkoutdate", CObj(strDateTime(0)))
                    cmd.Parameters.Add(":checkouttime", CObj(strDateTime(1)))
                    cmd.Parameters.Add(":returndate", CObj(strDateTime(0)))
                    cmd.Parameters.Add(":returntime", CObj(strDateTime(1)))
                    cmd.Parameters.Add(":olditemstatusid", CObj(inhouse.itemstatus))
                    cmd.Parameters.Add(":officeridcheckout", CObj(CirMod.UserOfficer))
                    cmd.Parameters.Add(":officeridreturn", CObj(CirMod.UserOfficer))
                    cmd.CommandText = strSQL
                    cmd.ExecuteNonQuery()

                    trans.Commit()
                Catch ex As Exception
                    trans.Rollback()
                    ret = False
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", Formid, 7, "1") & vbCrLf & ex.Message, _
                                    "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Finally
                    .CloseConn()
                End Try
            Else
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", Formid, 7, "2") & vbCrLf & .GetError, _
                                    "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                ret = False
            End If
        End With
        Return ret
    End Function

    ''' <summary>
    ''' Opens the patron search. An empty id leaves the form unchanged; otherwise the code box shows
    ''' the chosen patron's code and the patron is loaded as from the code box.
    ''' </summary>
    Private Sub lnkSearchPatron_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkSearchPatron.LinkClicked
        Dim searchid As String = CirItfPatron.LoadSearchUser()
        If searchid <> "" Then
            Patronid = searchid
            txtPatroncode.Text = CirPatron.GetpatronCode(Patronid)
            Dim IsComplete As Boolean = True
            IsComplete = PreparePatron(Patronid)
            If IsComplete Then
                ShowInhouseNotReturn()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Only fills the barcode box with the chosen item's barcode. Lending still waits for Enter,
    ''' which applies the service-hours check.
    ''' </summary>
    Private Sub lnkSearchItem_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkSearchItem.LinkClicked
        Dim BibItemID As String = ""
        BibItemID = CirItfCat.LoadCatSearchItem()
        If BibItemID = "" Then
            Exit Sub
        End If

        txtBarcode.Text = CirItem.GetItemBarcode(BibItemID)
    End Sub

    ''' <summary>
    ''' Reloads the current patron from the database along with the open list, so the deleted and
    ''' expired checks run again. Nothing happens when no patron is selected.
    ''' </summary>
    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        If Patronid = "" Then Exit Sub
        Dim isComplete As Boolean = True
        isComplete = PreparePatron(Patronid)
        If isComplete Then
            ShowInhouseNotReturn()
        End If
    End Sub

End Class
