' Backs the delivery settings tab pages of FrmPOCirRD: delivery types, request types, logistics
' companies, item classes, patron types and locations. Each page is filled by copying rows from a
' form-level DataTable into a grid, using shared underscore fields as per-row scratch values. Edit
' cells open a dialog whose returned Hashtable updates both the grid row and the matching
' DataTable row, and then the page's count label is recomputed. Add, remove and move actions go
' through cirfunc, then re-fetch the tables and rebuild the grids, so the Get methods must run
' before the page builders.
Imports System.Data.OleDb
Imports System.IO
Imports System.Drawing
Imports PolicyManagement.ManageGrouppatrons
Imports Oracle.ManagedDataAccess.Client
Imports BelsaVik.WU_UserPermission


Partial Public Class FrmPOCirRD
    Inherits BelsaVik._inheritForm

    'ประเภทบริการ สำหรับจัดส่ง
    Private Sub dgvDeType_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvDeType.CellClick
        ' Header clicks report RowIndex -1 and are ignored, so every lookup below refers to a real
        ' data row.
        If e.RowIndex = -1 Then Exit Sub
        ' Only the edit column at index 5 opens the dialog; clicks on other cells do nothing.
        If e.ColumnIndex = 5 Then
            Dim fm As New FrmPOCirRDManage
            Dim ht As New Hashtable
            fm.LDtType.Text = dgvDeType.Rows(e.RowIndex).Cells(ColDDTYPENAME.Name).Value.ToString
            fm.tbDeSC.Text = dgvDeType.Rows(e.RowIndex).Cells(ColDefCost.Name).Value.ToString
            fm.DDTYPEID = dgvDeType.Rows(e.RowIndex).Cells(ColDDTYPEID.Name).Value.ToString
            ' The hidden status cell holds the text "1" for an active type; any other value,
            ' including an empty one, is shown as inactive.
            If dgvDeType.Rows(e.RowIndex).Cells(ColStFlag.Name).Value.ToString = "1" Then
                fm.ckOpen.Checked = True
                fm.defaultstatus = "1"
            Else
                fm.ckOpen.Checked = False
                fm.defaultstatus = "0"
            End If
            ' The dialog is modal, so the grid is not touched until the user closes it, and only
            ' an OK result applies changes.
            fm.ShowDialog()
            If fm.DialogResult = Windows.Forms.DialogResult.OK Then
                ht = fm.ht
                ' An empty or missing Hashtable means nothing was returned, so the grid and the
                ' table stay as they were.
                If ht IsNot Nothing AndAlso ht.Count <> 0 Then
                    With dgvDeType.Rows(e.RowIndex)
                        ' DEFAULTCOST must parse as an integer; "1500" is shown as "1,500", while
                        ' a non-numeric value would throw here.
                        .Cells(ColDefCost.Name).Value = Format(CInt(ht.Item("DEFAULTCOST").ToString), "#,##0")
                        .Cells(ColStFlag.Name).Value = ht.Item("STATUSID").ToString
                        If ht.Item("STATUSID").ToString = "1" Then
                            .Cells(ColSt.Name).Value = New Bitmap(My.Resources.Complete16)
                        Else
                            .Cells(ColSt.Name).Value = New Bitmap(My.Resources.IsBlock16)
                        End If
                    End With
                    ' The DataTable is kept in step with the grid so that later recounts and
                    ' rebuilds see the edited values; every row whose ID matches is updated.
                    For Each dr As DataRow In NDDTYPE.Rows
                        If dr.Item("DDTYPEID").ToString = ht.Item("DDTYPEID").ToString Then
                            dr.Item("DEFAULTCOST") = ht.Item("DEFAULTCOST").ToString
                            dr.Item("STATUSID") = ht.Item("STATUSID").ToString
                        End If
                    Next
                End If
                ' The recount runs after any OK result, even one that returned no changes.
                CountDtType()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Walks the whole table and counts rows whose STATUSID is "1"; for example, statuses "1", "0",
    ''' "1" give 2. NDDTYPE must not be Nothing when this is called.
    ''' </summary>
    Private Sub CountDtType()
        Dim flag As String = ""
        Dim k As Integer = 0
        For Each dr As DataRow In NDDTYPE.Rows
            flag = dr.Item("STATUSID").ToString
            If flag = "1" Then
                k = k + 1
                _STATUSIMG = New Bitmap(My.Resources.Complete16)
            Else
                _STATUSIMG = New Bitmap(My.Resources.IsBlock16)
            End If
        Next
        ' The number is formatted with a thousands separator, so 1200 active types appear as
        ' "1,200".
        lblpttype.Text = String.Format("ประเภทการจัดส่งที่ให้บริการ ทั้งหมด {0} รายการ", k.ToString("#,##0"))
    End Sub
    'ประเภท การขอ  
    Private Sub ReqType()
        ' The grid is cleared first, so an empty or missing table leaves the page with no rows.
        dgvReqType.Rows.Clear()
        If NDDREQUESTTYPE Is Nothing OrElse NDDREQUESTTYPE.Rows.Count = 0 Then Exit Sub
        For Each dr As DataRow In NDDREQUESTTYPE.Rows
            _DDREQTYPEID = dr.Item("DDREQTYPEID").ToString
            _DDREQTYPE = dr.Item("DDREQTYPE").ToString
            _DDREQTYPEDESC = dr.Item("DDREQTYPEDESC").ToString
            _DDAGREEMENT = dr.Item("DDAGREEMENT").ToString
            _DDREQSTATUSID = dr.Item("STATUSID").ToString
            If _DDREQSTATUSID = "1" Then
                _STATUSIMG = New Bitmap(My.Resources.Complete16)
            Else
                _STATUSIMG = New Bitmap(My.Resources.IsBlock16)
            End If
            ' An empty COSTRATE becomes a blank cell rather than "0.00", and non-empty values are
            ' shown with two decimals, so 1234.5 becomes "1,234.50".
            If dr.Item("COSTRATE").ToString.Length <> 0 Then
                _COSTRATE = Format(CDec(dr.Item("COSTRATE")), "#,##0.00")
            Else
                _COSTRATE = ""
            End If
            If dr.Item("MAXTOTALCOST").ToString.Length <> 0 Then
                _MAXTOTALCOST = Format(CDec(dr.Item("MAXTOTALCOST")), "#,##0.00")
            Else
                _MAXTOTALCOST = ""
            End If
            ' The values must follow the grid's column order; imgEdit fills the clickable edit
            ' column at index 6, and the description and agreement sit in the trailing columns.
            dgvReqType.Rows.Add({_DDREQTYPEID, _DDREQTYPE, _DDREQSTATUSID, _STATUSIMG, _COSTRATE, _MAXTOTALCOST, imgEdit, _DDREQTYPEDESC, _DDAGREEMENT})
        Next
        CountReqType()
    End Sub
    ''' <summary>
    ''' Opens the request-type editor for a row and writes the returned values back to the grid and
    ''' to NDDREQUESTTYPE.
    ''' </summary>
    Private Sub dgvReqType_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvReqType.CellClick
        If e.RowIndex = -1 Then Exit Sub
        If e.ColumnIndex = 6 Then
            Dim fm As New FrmPOCirRDManageReqType
            Dim ht As New Hashtable
            fm.LReqType.Text = dgvReqType.Rows(e.RowIndex).Cells(ColReqType.Name).Value.ToString
            fm.LReqDesc.Text = dgvReqType.Rows(e.RowIndex).Cells(ColReqDesc.Name).Value.ToString
            fm.DDREQTYPEID = dgvReqType.Rows(e.RowIndex).Cells(ColReqID.Name).Value.ToString
            fm.tbxAgr.Text = dgvReqType.Rows(e.RowIndex).Cells(ColAgr.Name).Value.ToString
            ' A blank cost cell left by ReqType cannot be converted, so the exception is caught
            ' and the dialog starts at "0.00"; the same applies to the maximum total cost below.
            Try
                fm.tbxCRate.Text = Format(CDec(dgvReqType.Rows(e.RowIndex).Cells(ColCostR.Name).Value.ToString), "#,##0.00")
            Catch ex As Exception
                fm.tbxCRate.Text = "0.00"
            End Try
            Try
                fm.tbxMTC.Text = Format(CDec(dgvReqType.Rows(e.RowIndex).Cells(ColMaxTcost.Name).Value.ToString), "#,##0.00")
            Catch ex As Exception
                fm.tbxMTC.Text = "0.00"
            End Try
            If dgvReqType.Rows(e.RowIndex).Cells(ColReqSuFlag.Name).Value.ToString = "1" Then
                fm.ckReqOpen.Checked = True
                fm.defaultstatus = "1"
            Else
                fm.ckReqOpen.Checked = False
                fm.defaultstatus = "0"
            End If
            ' Label8 on the dialog is shown for every request type except the one whose ID is "1".
            If dgvReqType.Rows(e.RowIndex).Cells(ColReqID.Name).Value.ToString <> "1" Then
                fm.Label8.Visible = True
            Else
                fm.Label8.Visible = False
            End If
            fm.ShowDialog()
            If fm.DialogResult = Windows.Forms.DialogResult.OK Then
                ht = fm.ht
                If ht IsNot Nothing AndAlso ht.Count <> 0 Then
                    With dgvReqType.Rows(e.RowIndex)
                        .Cells(ColAgr.Name).Value = ht.Item("DDAGREEMENT").ToString
                        ' The dialog's COSTRATE and MAXTOTALCOST must parse as decimals; they are
                        ' shown with two decimals in the grid but stored in the DataTable as the
                        ' raw strings.
                        .Cells(ColCostR.Name).Value = Format(CDec(ht.Item("COSTRATE").ToString), "#,##0.00")
                        .Cells(ColMaxTcost.Name).Value = Format(CDec(ht.Item("MAXTOTALCOST").ToString), "#,##0.00")
                        .Cells(ColReqSuFlag.Name).Value = ht.Item("STATUSID").ToString
                        If ht.Item("STATUSID").ToString = "1" Then
                            .Cells(ColReqSu.Name).Value = New Bitmap(My.Resources.Complete16)
                        Else
                            .Cells(ColReqSu.Name).Value = New Bitmap(My.Resources.IsBlock16)
                        End If
                    End With
                    For Each dr As DataRow In NDDREQUESTTYPE.Rows
                        If dr.Item("DDREQTYPEID").ToString = ht.Item("DDREQTYPEID").ToString Then
                            dr.Item("DDAGREEMENT") = ht.Item("DDAGREEMENT").ToString
                            dr.Item("COSTRATE") = ht.Item("COSTRATE").ToString
                            dr.Item("MAXTOTALCOST") = ht.Item("MAXTOTALCOST").ToString
                            dr.Item("STATUSID") = ht.Item("STATUSID").ToString
                        End If
                    Next
                End If
                ' Unlike CountDtType, this count covers only active request types, so switching a
                ' type off lowers the label by one.
                CountReqType()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Counts only rows with STATUSID "1"; inactive request types stay in the grid but are left out
    ''' of the total.
    ''' </summary>
    Private Sub CountReqType()
        Dim flag As String = ""
        Dim k As Integer = 0
        For Each dr As DataRow In NDDREQUESTTYPE.Rows
            flag = dr.Item("STATUSID").ToString
            If flag = "1" Then
                k = k + 1
            End If
        Next
        LRequestType.Text = String.Format("ประเภทการขอร้องที่ให้บริการ ทั้งหมด {0} รายการ", k.ToString("#,##0"))
    End Sub
    'บริษัทขนส่ง 
    Private Sub LOGISTICCOMP()
        ' The running number k fills the first column and also becomes the total, so three
        ' companies are numbered 1 to 3 and the label reads 3.
        dgvLogCo.Rows.Clear()
        Dim k As Integer = 0
        ' When the table is empty the method exits before the label line, so the label is not
        ' rewritten.
        If NDDLOGISTICCOMP Is Nothing OrElse NDDLOGISTICCOMP.Rows.Count = 0 Then Exit Sub
        For Each dr As DataRow In NDDLOGISTICCOMP.Rows
            _LOGISTICCOMPID = dr.Item("LOGISTICCOMPID").ToString
            _LOGISTICCOMPNAME = dr.Item("LOGISTICCOMPNAME").ToString
            _TRACKINGLINK = dr.Item("TRACKINGLINK").ToString
            k = k + 1
            dgvLogCo.Rows.Add({k, _LOGISTICCOMPID, _LOGISTICCOMPNAME, _TRACKINGLINK, imgEdit, imgDel})
        Next
        lblLoc.Text = String.Format("บริษัทขนส่งที่ให้บริการ ทั้งหมด {0} รายการ", Format(k, "#,##0"))
    End Sub
    ''' <summary>
    ''' Column 4 edits the company in place and column 5 deletes it after confirmation.
    ''' </summary>
    Private Sub dgvLogCo_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvLogCo.CellClick
        If e.RowIndex = -1 Then Exit Sub
        If e.ColumnIndex = 4 Then 'Edit
            Dim fm As New FrmPOCirRDManageLogCo
            Dim ht As New Hashtable
            ' A flag of 2 puts the shared dialog in edit mode, with the current name, tracking
            ' link and ID preloaded; tsbAddLogCo uses 1 for a new company.
            fm.PCRMLFlag = 2
            fm.tbxLogCOName.Text = dgvLogCo.Rows(e.RowIndex).Cells(ColLOGISTICCOMPNAME.Name).Value.ToString
            fm.tbxLogCOLink.Text = dgvLogCo.Rows(e.RowIndex).Cells(ColTRACKINGLINK.Name).Value.ToString
            fm.LOGISTICCOMPID = dgvLogCo.Rows(e.RowIndex).Cells(ColLOGISTICCOMPID.Name).Value.ToString
            fm.ShowDialog()
            If fm.DialogResult = Windows.Forms.DialogResult.OK Then
                ht = fm.ht
                If ht IsNot Nothing AndAlso ht.Count <> 0 Then
                    With dgvLogCo.Rows(e.RowIndex)
                        .Cells(ColLOGISTICCOMPNAME.Name).Value = ht.Item("LOGISTICCOMPNAME").ToString
                        .Cells(ColTRACKINGLINK.Name).Value = ht.Item("TRACKINGLINK").ToString
                    End With
                    For Each dr As DataRow In NDDLOGISTICCOMP.Rows
                        If dr.Item("LOGISTICCOMPID").ToString = ht.Item("LOGISTICCOMPID").ToString Then
                            dr.Item("LOGISTICCOMPNAME") = ht.Item("LOGISTICCOMPNAME").ToString
                            dr.Item("TRACKINGLINK") = ht.Item("TRACKINGLINK").ToString
                        End If
                    Next
                End If
            End If
        ElseIf e.ColumnIndex = 5 Then 'DEL
            ' The delete runs only after the user answers Yes in the confirmation box.
            If MessageBox.Show("ยืนยันการลบรายการ หรือไม่", "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                ' After the delete the page is rebuilt from a fresh fetch instead of removing the
                ' grid row directly, so the row numbers and the total are recomputed.
                cirfunc.DelNDDLOGISTICCOMP(dgvLogCo.Rows(e.RowIndex).Cells(ColLOGISTICCOMPID.Name).Value.ToString)
                ReLoc()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Opens the company dialog in add mode; on OK the list is reloaded from the data source so the
    ''' new company appears with its assigned ID.
    ''' </summary>
    Private Sub tsbAddLogCo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbAddLogCo.Click
        Dim fm2 As New FrmPOCirRDManageLogCo
        Dim ht As New Hashtable
        fm2.PCRMLFlag = 1
        fm2.ShowDialog()
        If fm2.DialogResult = Windows.Forms.DialogResult.OK Then
            ht = fm2.ht
            If ht Is Nothing OrElse ht.Count <> 0 Then
                ReLoc()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Fetches first and rebuilds second; running LOGISTICCOMP alone would redraw the old table
    ''' contents.
    ''' </summary>
    Private Sub ReLoc()
        GetLOGISTICCOMP()
        LOGISTICCOMP()
    End Sub
    ''' <summary>
    ''' Fills the left grid with item classes from ITEMCLASS; the right grid is filled separately by
    ''' NItemclassPage.
    ''' </summary>
    Private Sub ItemclassPage()
        DgvIC.Rows.Clear()
        ' The label counts NDDITEMCLASS, the right-hand list, and is set even when ITEMCLASS is
        ' empty, so NDDITEMCLASS must already be loaded.
        CountNDDITEMCLASS()
        If ITEMCLASS Is Nothing OrElse ITEMCLASS.Rows.Count = 0 Then Exit Sub
        For Each dr As DataRow In ITEMCLASS.Rows
            _ITEMCLASSID = dr.Item("ITEMCLASSID").ToString
            _ITEMCLASSNAME = dr.Item("ITEMCLASSNAME").ToString
            DgvIC.Rows.Add({_ITEMCLASSID, _ITEMCLASSNAME})
        Next
    End Sub
    ''' <summary>
    ''' Fills the right grid; each of the three flags is stored twice, once as the raw "1" or "0"
    ''' text and once as a Boolean for its checkbox column.
    ''' </summary>
    Private Sub NItemclassPage()
        DgvNIC.Rows.Clear()
        If NDDITEMCLASS Is Nothing OrElse NDDITEMCLASS.Rows.Count = 0 Then Exit Sub
        For Each dr As DataRow In NDDITEMCLASS.Rows
            _ITEMCLASSID = dr.Item("ITEMCLASSID").ToString
            _ITEMCLASSNAME = dr.Item("ITEMCLASSNAME").ToString
            _REALITEMFLAG = dr.Item("REALITEMFLAG").ToString
            ' Only "1" ticks the box; "0", an empty value or anything else leaves it unticked.
            If _REALITEMFLAG = "1" Then
                _ckREALITEMFLAG = True
            Else
                _ckREALITEMFLAG = False
            End If
            _COPYFLAG = dr.Item("COPYFLAG").ToString
            If _COPYFLAG = "1" Then
                _ckCOPYFLAG = True
            Else
                _ckCOPYFLAG = False
            End If
            _FILEFLAG = dr.Item("FILEFLAG").ToString
            If _FILEFLAG = "1" Then
                _ckFILEFLAG = True
            Else
                _ckFILEFLAG = False
            End If
            ' The checkbox values land in columns 3, 5 and 7, which are the indexes
            ' DgvNIC_CellClick reacts to.
            DgvNIC.Rows.Add({_ITEMCLASSID, _ITEMCLASSNAME, _REALITEMFLAG, _ckREALITEMFLAG, _COPYFLAG, _ckCOPYFLAG, _FILEFLAG, _ckFILEFLAG})
        Next
    End Sub
    Private Sub btnICInAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnICInAll.Click

    End Sub
    Private Sub btnICIn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnICIn.Click
        Try
            ' With no current row, CurrentRow is Nothing and the exception is swallowed by the
            ' empty Catch, so the click silently does nothing.
            Dim idx As Integer = DgvIC.CurrentRow.Index
            If idx = -1 Then Exit Sub
            ' The page is rebuilt only when the insert reports success; on False both grids keep
            ' their current rows.
            If cirfunc.InsertNDDITEMCLASS(DgvIC.Rows(idx).Cells(ColICID.Name).Value.ToString) Then
                RePageItemClass()
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Mirrors btnICIn_Click on the right-hand grid, passing the selected item class ID for
    ''' removal.
    ''' </summary>
    Private Sub btnICOut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnICOut.Click
        Try
            Dim idx As Integer = DgvNIC.CurrentRow.Index
            If idx = -1 Then Exit Sub
            If cirfunc.DelNDDITEMCLASS(DgvNIC.Rows(idx).Cells(ColNICID.Name).Value.ToString) Then
                RePageItemClass()
            End If
        Catch ex As Exception

        End Try
    End Sub
    Private Sub btnICOutAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnICOutAll.Click

    End Sub
    ''' <summary>
    ''' Both tables are re-fetched before either grid is rebuilt, because ItemclassPage reads
    ''' NDDITEMCLASS for its count label.
    ''' </summary>
    Private Sub RePageItemClass()
        GetITEMCLASS()
        GetNITEMCLASS()
        ItemclassPage()
        NItemclassPage()
    End Sub
    ''' <summary>
    ''' Toggles one of the three item class flags in place and saves that single column through
    ''' cirfunc.
    ''' </summary>
    Private Sub DgvNIC_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DgvNIC.CellClick
        If e.RowIndex = -1 Then Exit Sub
        If e.ColumnIndex = 3 Then
            ' When RealItemSTATUSID is "0" the checkbox cannot be changed; Copy and File are gated
            ' in the same way by their own status fields.
            If RealItemSTATUSID = "0" Then Exit Sub
            ' The cell may hold a Boolean from NItemclassPage or the text "True" or "False" from
            ' an earlier toggle; both are converted to Boolean here, so a repeated click flips it
            ' back.
            If DgvNIC.Rows(e.RowIndex).Cells(e.ColumnIndex).Value Then
                DgvNIC.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = CStr(False)
                cirfunc.UpdateNDDITEMCLASS(DgvNIC.Rows(e.RowIndex).Cells(ColNICID.Name).Value.ToString, "realitemflag", "0")
            Else
                DgvNIC.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = CStr(True)
                cirfunc.UpdateNDDITEMCLASS(DgvNIC.Rows(e.RowIndex).Cells(ColNICID.Name).Value.ToString, "realitemflag", "1")
            End If
        ElseIf e.ColumnIndex = 5 Then 'Copy
            ' Column 5 is the copy flag checkbox; it stores "0" or "1" under copyflag.
            If CopySTATUSID = "0" Then Exit Sub
            If DgvNIC.Rows(e.RowIndex).Cells(e.ColumnIndex).Value Then
                DgvNIC.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = CStr(False)
                cirfunc.UpdateNDDITEMCLASS(DgvNIC.Rows(e.RowIndex).Cells(ColNICID.Name).Value.ToString, "copyflag", "0")
            Else
                DgvNIC.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = CStr(True)
                cirfunc.UpdateNDDITEMCLASS(DgvNIC.Rows(e.RowIndex).Cells(ColNICID.Name).Value.ToString, "copyflag", "1")
            End If
        ElseIf e.ColumnIndex = 7 Then 'File
            ' Column 7 is the file flag checkbox; it stores "0" or "1" under fileflag.
            If FileSTATUSID = "0" Then Exit Sub
            If DgvNIC.Rows(e.RowIndex).Cells(e.ColumnIndex).Value Then
                DgvNIC.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = CStr(False)
                cirfunc.UpdateNDDITEMCLASS(DgvNIC.Rows(e.RowIndex).Cells(ColNICID.Name).Value.ToString, "fileflag", "0")
            Else
                DgvNIC.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = CStr(True)
                cirfunc.UpdateNDDITEMCLASS(DgvNIC.Rows(e.RowIndex).Cells(ColNICID.Name).Value.ToString, "fileflag", "1")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Counts every row of NDDITEMCLASS regardless of its flags; NDDITEMCLASS must not be Nothing
    ''' when this is called.
    ''' </summary>
    Private Sub CountNDDITEMCLASS()
        Dim flag As String = ""
        Dim k As Integer = 0
        For Each dr As DataRow In NDDITEMCLASS.Rows
            k = k + 1
        Next
        lblItemClass.Text = String.Format("ประเภททรัพยากรที่ให้บริการ ทั้งหมด {0} รายการ", k.ToString("#,##0"))

    End Sub
    'ประเภทสมาชิก
    Private Sub PATRONTYPE()
        ' Follows the same layout as the item class page: the left grid shows PTTYPE, while the
        ' count label reflects NDDPATRONTYPE.
        DgvPaType.Rows.Clear()
        CountNDDPATRONTYPE()
        ' The count is set before this check, so an empty PTTYPE still leaves the right-hand total
        ' correct.
        If PTTYPE Is Nothing OrElse PTTYPE.Rows.Count = 0 Then Exit Sub
        For Each dr As DataRow In PTTYPE.Rows
            _PTTYPEID = dr.Item("PTTYPEID").ToString
            _PTTYPENAMETHAI = dr.Item("PTTYPENAMETHAI").ToString
            DgvPaType.Rows.Add({_PTTYPEID, _PTTYPENAMETHAI})
        Next
    End Sub
    ''' <summary>
    ''' Right-hand rows use PATRONTYPEID, while the left grid uses PTTYPEID; both identify a patron
    ''' type for the move buttons.
    ''' </summary>
    Private Sub NPATRONTYPE()
        DgvNPaType.Rows.Clear()
        If NDDPATRONTYPE Is Nothing OrElse NDDPATRONTYPE.Rows.Count = 0 Then Exit Sub
        For Each dr As DataRow In NDDPATRONTYPE.Rows
            _PATRONTYPEID = dr.Item("PATRONTYPEID").ToString
            _PTTYPENAMETHAI = dr.Item("PTTYPENAMETHAI").ToString
            DgvNPaType.Rows.Add({_PATRONTYPEID, _PTTYPENAMETHAI})
        Next
    End Sub
    ''' <summary>
    ''' Same fetch-then-rebuild order as RePageItemClass, because PATRONTYPE counts NDDPATRONTYPE.
    ''' </summary>
    Private Sub RePatronPage()
        GetPTTYPE()
        GetNDDPATRONTYPE()
        PATRONTYPE()
        NPATRONTYPE()
    End Sub
    ''' <summary>
    ''' There is no -1 check here; a missing current row raises an exception that the empty Catch
    ''' absorbs.
    ''' </summary>
    Private Sub btnPaTypeIn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPaTypeIn.Click
        Try
            Dim idx As Integer = DgvPaType.CurrentRow.Index
            If cirfunc.InsertNDDPATRONTYPE(DgvPaType.Rows(idx).Cells(ColPatypeID.Name).Value.ToString) Then
                RePatronPage()
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Removes the selected right-hand patron type and refreshes both lists only if the delete
    ''' reports success.
    ''' </summary>
    Private Sub btnPaTypeOut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPaTypeOut.Click
        Try
            Dim idx As Integer = DgvNPaType.CurrentRow.Index
            If cirfunc.DelNDDPATRONTYPE(DgvNPaType.Rows(idx).Cells(ColNPatypeID.Name).Value.ToString) Then
                RePatronPage()
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Counts all rows of NDDPATRONTYPE; NDDPATRONTYPE must not be Nothing when this is called.
    ''' </summary>
    Private Sub CountNDDPATRONTYPE()
        Dim flag As String = ""
        Dim k As Integer = 0
        For Each dr As DataRow In NDDPATRONTYPE.Rows
            k = k + 1
        Next
        lblPaType.Text = String.Format("ประเภทสมาชิกที่ให้บริการ ทั้งหมด {0} รายการ", k.ToString("#,##0"))

    End Sub
    'สถานที่
    Private Sub LocationPage()
        ' Clears the grid before the empty check, so an empty _LOCATION leaves no stale rows.
        DgvLocation.Rows.Clear()
        ' CountLocation runs before the rows are added, so it cannot depend on the grid contents.
        CountLocation()
        If _LOCATION Is Nothing OrElse _LOCATION.Rows.Count = 0 Then Exit Sub
        For Each dr As DataRow In _LOCATION.Rows
            _LOCATIONID = dr.Item("LOCATIONID").ToString
            _LOCATIONNAMETHAI = dr.Item("LOCATIONNAMETHAI").ToString
            DgvLocation.Rows.Add({_LOCATIONID, _LOCATIONNAMETHAI})
        Next
    End Sub
End Class
