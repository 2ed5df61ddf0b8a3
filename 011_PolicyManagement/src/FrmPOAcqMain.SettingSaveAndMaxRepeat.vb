' Maintains the acquisition-document settings for this form across three tables. The save handler
' builds one UPDATE on lib_acqdocumentsetting for the current location: logo size and alignment,
' the two fonts, page and envelope size, and alignment, style and size for the title, document
' number and date. It then reloads the report header layout. A suggested-position grid is backed
' by lib_acqpossuggest and is reloaded after each add or delete. A single max-repeat row in
' lib_acqmaxrepeat is loaded into radio buttons and a text box, saved as an insert or an update,
' or deleted. Every method reuses the shared strSQL field, building and executing a statement
' before the next one starts, and reads DbExecute.GetError after each call.
Imports BelsaVik
Imports BelsaVik.Database
Imports Oracle.ManagedDataAccess.Client
Imports BelsaVik.Report

Partial Public Class FrmPOAcqMain
    Inherits BelsaVik._inheritForm
    Implements BelsaVik.ItfAcqDocumentTemplate

#Region "General"
    ''' <summary>
    ''' Numeric settings are concatenated straight into the statement, while the two font names go
    ''' through bind parameters. The per-element flags and sizes are form-level state that this
    ''' handler only reads, so changes made elsewhere in the designer reach the database only here.
    ''' </summary>
    Private Sub btnSave_Click(sender As System.Object, e As System.EventArgs) Handles btnSave.Click
        'main logo,font,page setting form
        Try
            strSQL = "update lib_acqdocumentsetting set"
            strSQL &= " logoheight=" & nLogoHeight.Value
            strSQL &= " ,logowidth=" & nLogoWidth.Value
            strSQL &= " ,fontname=:fontname"
            strSQL &= " ,fontsize=" & Convert.ToInt32(nFontsize.Value)
            strSQL &= " ,enfontname=:enfontname"
            strSQL &= " ,enfontsize=" & Convert.ToInt32(nEnSize.Value)
            strSQL &= " ,PAGEWIDTH=" & nPageW.Value
            strSQL &= " ,PAGEHEIGHT=" & nPageH.Value
            strSQL &= " ,ENVELOPEWIDTH=" & nEnvelopeW.Value
            strSQL &= " ,ENVELOPEHEIGHT=" & nEnvelopeH.Value
            ' Each alignment group writes all three columns, so the chosen position gets 1 and the
            ' other two get 0. For example, logo_r alone appends " ,logoright=1 ,logoleft=0
            ' ,logocenter=0". If none of a group's flags is true, those columns are not in the
            ' statement and keep their stored values.
            If logo_l = True Then
                strSQL &= " ,logoleft=1"
                strSQL &= " ,logoright=0"
                strSQL &= " ,logocenter=0"
            End If
            If logo_r = True Then
                strSQL &= " ,logoright=1"
                strSQL &= " ,logoleft=0"
                strSQL &= " ,logocenter=0"
            End If
            If logo_c = True Then
                strSQL &= " ,logocenter=1"
                strSQL &= " ,logoright=0"
                strSQL &= " ,logoleft=0"
            End If

            If title_l = True Then
                strSQL &= " ,titleleft=1"
                strSQL &= " ,titleright=0"
                strSQL &= " ,titlecenter=0"
            End If
            If title_c = True Then
                strSQL &= " ,titleleft=0"
                strSQL &= " ,titleright=0"
                strSQL &= " ,titlecenter=1"
            End If
            If title_r = True Then
                strSQL &= " ,titleleft=0"
                strSQL &= " ,titleright=1"
                strSQL &= " ,titlecenter=0"
            End If
            ' Bold and regular are written only when one of their flags is set. Italic and
            ' underline always write 0 or 1 through their Else branches.
            If title_bold = True Then
                strSQL &= " ,TITLEREGULAR=0"
                strSQL &= " ,TITLEBOLD=1"
            End If
            If title_reg = True Then
                strSQL &= " ,TITLEREGULAR=1"
                strSQL &= " ,TITLEBOLD=0"
            End If
            If title_italic = True Then
                strSQL &= " ,TITLEITALIC=1"
            Else
                strSQL &= " ,TITLEITALIC=0"
            End If
            If title_under = True Then
                strSQL &= " ,TITLEUNDERLINE=1"
            Else
                strSQL &= " ,TITLEUNDERLINE=0"
            End If

            If no_l = True Then
                strSQL &= " ,docnoleft=1"
                strSQL &= " ,docnoright=0"
                strSQL &= " ,docnocenter=0"
            End If
            If no_c = True Then
                strSQL &= " ,docnoleft=0"
                strSQL &= " ,docnoright=0"
                strSQL &= " ,docnocenter=1"
            End If
            If no_r = True Then
                strSQL &= " ,docnoleft=0"
                strSQL &= " ,docnoright=1"
                strSQL &= " ,docnocenter=0"
            End If
            If no_bold = True Then
                strSQL &= " ,DOCNOREGULAR=0"
                strSQL &= " ,DOCNOBOLD=1"
            End If
            If no_reg = True Then
                strSQL &= " ,DOCNOREGULAR=1"
                strSQL &= " ,DOCNOBOLD=0"
            End If
            If no_italic = True Then
                strSQL &= " ,DOCNOITALIC=1"
            Else
                strSQL &= " ,DOCNOITALIC=0"
            End If
            If no_under = True Then
                strSQL &= " ,DOCNOUNDERLINE=1"
            Else
                strSQL &= " ,DOCNOUNDERLINE=0"
            End If

            If date_l = True Then
                strSQL &= " ,dateleft=1"
                strSQL &= " ,dateright=0"
                strSQL &= " ,datecenter=0"
            End If
            If date_c = True Then
                strSQL &= " ,dateleft=0"
                strSQL &= " ,dateright=0"
                strSQL &= " ,datecenter=1"
            End If
            If date_r = True Then
                strSQL &= " ,dateleft=0"
                strSQL &= " ,dateright=1"
                strSQL &= " ,datecenter=0"
            End If
            If date_bold = True Then
                strSQL &= " ,DATEREGULAR=0"
                strSQL &= " ,DATEBOLD=1"
            End If
            If date_reg = True Then
                strSQL &= " ,DATEREGULAR=1"
                strSQL &= " ,DATEBOLD=0"
            End If
            If date_italic = True Then
                strSQL &= " ,DATEITALIC=1"
            Else
                strSQL &= " ,DATEITALIC=0"
            End If
            If date_under = True Then
                strSQL &= " ,DATEUNDERLINE=1"
            Else
                strSQL &= " ,DATEUNDERLINE=0"
            End If
            ' These sizes come from the fields that tsbfontsize_SelectedIndexChanged sets.
            strSQL &= " ,titlesize=" & title_size
            strSQL &= " ,docnosize=" & no_size
            strSQL &= " ,datesize=" & date_size
            ' Only the current location's row is updated. No row is inserted here when none
            ' exists.
            strSQL &= " where locationid=" & Library.LibConfig.LocationID
            Dim sql = New DbExecute
            ' The names match the :fontname and :enfontname placeholders above. Each value is
            ' bound as Varchar2 with size 100.
            Dim param() As SQLParam = {New SQLParam(":fontname", txtFontname.Text, OracleDbType.Varchar2, 100), New SQLParam(":enfontname", txtEnFont.Text, OracleDbType.Varchar2, 100)}
            sql.Execute(strSQL, param)
            ' A failed update is reported and the handler returns, so the layout below is rebuilt
            ' only from settings that were written.
            If sql.GetError <> "" Then
                MessageBox.Show(sql.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try

        'create name setting to other form
        Dim doc = New DocumentLayout
        ' docPath must be set before Load_Setting. This runs only when the update above did not
        ' fail.
        doc.docPath = My.Application.Info.DirectoryPath & "\Acquisition\Document\RptReportHeader.rdlc"
        doc.Load_Setting()
        ' Applies the reloaded header settings to printDoc.
        doc.setDocumentLayout(printDoc, False)
        MessageBox.Show(getMessage("บันทึกข้อมูลเรียบร้อย"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub
    ''' <summary>
    ''' FontDialog gives a fractional Font.Size, and CInt rounds it to even on halves, so 10.5
    ''' becomes 10 and 11.5 becomes 12. Only the text box and the numeric control change here. The
    ''' font is saved by btnSave_Click.
    ''' </summary>
    Private Sub btnFont_Click(sender As System.Object, e As System.EventArgs) Handles btnFont.Click
        ' click change default font event
        Dim ctrl As New FontDialog
        If (ctrl.ShowDialog() = DialogResult.OK) Then
            txtFontname.Text = ctrl.Font.Name
            nFontsize.Value = CInt(ctrl.Font.Size)
        End If
    End Sub
    ''' <summary>
    ''' The Name of the selected label decides which of the three size fields receives the chosen
    ''' size. If selectObject is not a Label, DirectCast throws, the empty Catch swallows it, and no
    ''' size changes.
    ''' </summary>
    Private Sub tsbfontsize_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles tsbfontsize.SelectedIndexChanged
        'change font size for each object
        Try
            For Each item As ToolStripItem In tsControl.Items
                Select Case DirectCast(selectObject, Label).Name
                    Case "ชื่อเอกสาร"
                        title_size = tsbfontsize.SelectedItem
                    Case "เลขที่เอกสาร"
                        no_size = tsbfontsize.SelectedItem
                    Case "วันที่พิมพ์"
                        date_size = tsbfontsize.SelectedItem
                End Select
            Next
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Same as btnFont_Click, but it fills the English font name and size controls.
    ''' </summary>
    Private Sub btnEnFont_Click(sender As System.Object, e As System.EventArgs) Handles btnEnFont.Click
        'click change default font event
        Dim ctrl As New FontDialog
        If (ctrl.ShowDialog() = DialogResult.OK) Then
            txtEnFont.Text = ctrl.Font.Name
            nEnSize.Value = CInt(ctrl.Font.Size)
        End If
    End Sub
    ''' <summary>
    ''' Lists the suggested positions for the current location by joining lib_pttype to
    ''' lib_acqpossuggest on the position id, ordered by the Thai type name.
    ''' </summary>
    Private Sub Load_PTPosition()
        strSQL = "select pt.pttypeid,pt.pttypenamethai as positionname,ps.locationid"
        strSQL &= " from lib_pttype pt,lib_acqpossuggest ps "
        strSQL &= " where pt.pttypeid=ps.positionid "
        strSQL &= " and ps.locationid= :locationid"
        strSQL &= " order by pttypenamethai"

        Dim db = New DbExecute
        Dim param() As SQLParam = {New SQLParam(":locationid", Library.LibConfig.LocationID, OracleDbType.Varchar2, 100)}
        Dim dt = db.GetRows(strSQL, param)
        If dt Is Nothing Then
            If db.GetError <> "" Then
                Me.DialogResult = Windows.Forms.DialogResult.Retry
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3} ", "01", 5, 10, "1") & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        Else
            dgvSelectedSugPosition.DataSource = dt
        End If
    End Sub
    ''' <summary>
    ''' Opens the add dialog with the argument 0 and refreshes the grid only when the dialog returns
    ''' OK.
    ''' </summary>
    Private Sub ToolStripButton4_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton4.Click
        Dim frm = New FrmPOAcqAddPosSugg(0)
        If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Load_PTPosition()
        End If
    End Sub
    ''' <summary>
    ''' Collects the Colpositionid value of every row whose first cell is ticked, then deletes them
    ''' all in one statement after confirmation.
    ''' </summary>
    Private Sub ToolStripButton6_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton6.Click
        '---------------------------
        'Delete suggest position
        '---------------------------
        Dim chk As New ArrayList

        Dim strpositionid As String = ""

        For Each row As DataGridViewRow In Me.dgvSelectedSugPosition.Rows
            ' CBool treats an unset checkbox value (Nothing) as False, so rows that were never
            ' ticked are skipped.
            If CBool(row.Cells(0).Value) = True Then
                chk.Add(row.Cells("Colpositionid").Value.ToString)
            End If
        Next

        ' The handler stops before building SQL when nothing is ticked and resets the cursor to
        ' the default.
        If chk.Count = 0 Then
            MessageBox.Show(getMessage("เลือกตำแหน่งที่ต้องการลบ"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        strpositionid = ""
        For Each item As String In chk
            strpositionid &= item.ToString & ","
        Next

        ' Drops the trailing comma. For example, ids 3 and 7 give "3,7," and Mid(…,1,3) leaves
        ' "3,7" for the IN list.
        strpositionid = Mid(strpositionid, 1, Len(strpositionid) - 1)


        If MessageBox.Show(getMessage("ยืนยันการลบตำแหน่งที่เลือกออกจากการเสนอซื้อทรัพยากรหรือไม่ ?"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            Try
                strSQL = "delete from lib_acqpossuggest"
                ' The delete filters on position and the current location, so other locations'
                ' rows for these positions are kept.
                strSQL &= " where positionid in (" & strpositionid & ")"
                strSQL &= " and locationid= :locationid"

                Dim db = New DbExecute
                Dim param() As SQLParam = {New SQLParam(":locationid", Library.LibConfig.LocationID, OracleDbType.Varchar2, 100)}
                ' On success the grid is reloaded, so deleted rows disappear. On failure a generic
                ' message is shown and the grid is left as it was.
                db.Execute(strSQL, param)
                If db.GetError = "" Then
                    MessageBox.Show(getMessage("บันทึกข้อมูลเรียบร้อย"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Load_PTPosition()
                Else
                    MessageBox.Show(getMessage("ไม่สามารถบันทึกข้อมูลได้"), "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            Catch ex As Exception

            End Try
        End If
    End Sub
    ''' <summary>
    ''' Column index 2 works as a per-row delete button. It removes only the CurrentRow's position
    ''' for the current location, and any exception is swallowed silently.
    ''' </summary>
    Private Sub dgvSelectedSugPosition_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvSelectedSugPosition.CellContentClick
        '---------------------------
        'Delete suggest position
        '---------------------------
        If e.ColumnIndex = 2 Then
            If MessageBox.Show(getMessage("ยืนยันการลบตำแหน่งที่เลือกออกจากการเสนอซื้อทรัพยากรหรือไม่"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                Try
                    Dim db = New DbExecute
                    strSQL = "delete from lib_acqpossuggest"
                    ' The IN list holds a single id here, taken as text from the current row.
                    strSQL &= " where positionid in (" & dgvSelectedSugPosition.CurrentRow.Cells("Colpositionid").Value.ToString & ")"
                    strSQL &= " and locationid= :locationid"
                    db.Execute(strSQL, New SQLParam(":locationid", Library.LibConfig.LocationID, OracleDbType.Varchar2, 100))
                    If db.GetError = "" Then
                        MessageBox.Show(getMessage("บันทึกข้อมูลเรียบร้อย"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Load_PTPosition()
                    Else
                        MessageBox.Show(getMessage("ไม่สามารถบันทึกข้อมูลได้"), "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End If
                Catch ex As Exception

                End Try
            End If
        End If
    End Sub

#End Region

#Region "Max Repeat"

    ''' <summary>
    ''' Only the first returned row is used. Its BuyFlag is converted from text to Integer: 0
    ''' selects "not approve" and disables the amount box, 1 selects "approve" and enables it, and
    ''' any other value clears both radio buttons and leaves Enabled unchanged. The delete button is
    ''' enabled only when a row exists.
    ''' </summary>
    Private Sub Load_MaxRepeat()
        strSQL = " select * "
        strSQL &= " from lib_acqmaxrepeat"
        Dim db = New DbExecute
        Dim dt = db.GetRows(strSQL)
        If dt Is Nothing Then
            If db.GetError <> "" Then
                Me.DialogResult = Windows.Forms.DialogResult.Retry
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3} ", "01", 5, 14, "1") & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        Else
            If dt.Rows.Count > 0 Then
                Dim buyflag As Integer = dt.Rows(0)("BuyFlag").ToString()
                txtMaxAmount.Text = dt.Rows(0)("MAXAMOUNT").ToString()
                Select Case buyflag
                    Case 0
                        rbtNotApprove.Checked = True
                        txtMaxAmount.Enabled = False
                    Case 1
                        rbtApprove.Checked = True
                        txtMaxAmount.Enabled = True
                    Case Else
                        rbtApprove.Checked = False
                        rbtNotApprove.Checked = False
                End Select
                btnDeleteMaxRepeat.Enabled = True
            Else
                btnDeleteMaxRepeat.Enabled = False
                rbtApprove.Checked = True
                rbtNotApprove.Checked = False
                txtMaxAmount.Text = "0"
            End If

        End If
    End Sub
    ''' <summary>
    ''' Reloading after the save brings the controls back in line with the table, whether the save
    ''' succeeded, failed or was cancelled.
    ''' </summary>
    Private Sub btnAddMaxRepeat_Click(sender As System.Object, e As System.EventArgs) Handles btnAddMaxRepeat.Click
        SaveMaxRepeat()
        Load_MaxRepeat()
    End Sub
    ''' <summary>
    ''' The reload also runs when the user answers No, so the controls are reset to the stored
    ''' values either way.
    ''' </summary>
    Private Sub btnDeleteMaxRepeat_Click(sender As System.Object, e As System.EventArgs) Handles btnDeleteMaxRepeat.Click
        If MessageBox.Show(getMessage("ยืนยันการลบข้อมูลหรือไม่"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            DeleteMaxRepeat()
        End If
        Load_MaxRepeat()
    End Sub
    ''' <summary>
    ''' Validates the inputs, maps the radio buttons to flag 1 (approve) or 0, asks for
    ''' confirmation, then updates the row if one exists or inserts one otherwise.
    ''' </summary>
    Private Sub SaveMaxRepeat()
        Try
            If rbtApprove.Checked = False AndAlso rbtNotApprove.Checked = False Then
                MessageBox.Show(getMessage("กรุณาระบุความสำคัญของการจัดซื้อ"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            If rbtApprove.Checked = True Then
                If txtMaxAmount.Text = "" Then
                    MessageBox.Show(getMessage("กรุณาระบุจำนวนที่สั่งซื้อได้มากที่สุด"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    txtMaxAmount.Select()
                    Exit Sub
                ElseIf CInt(txtMaxAmount.Text) <= 0 Then
                    MessageBox.Show(getMessage("กรุณาระบุข้อมูลจำนวนการสั่งซื้อให้มากกว่า 0"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    txtMaxAmount.Select()
                    Exit Sub
                End If
            End If

            Dim flag As Integer
            If rbtApprove.Checked = True Then
                flag = 1
            Else
                flag = 0
            End If
            If MessageBox.Show(getMessage("ยืนยันการบันทึกข้อมูลหรือไม่"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then

                ' This existence check runs after confirmation, so the choice between insert and
                ' update uses the table's state at that moment.
                If IsMaxRepeatExist() = True Then
                    UpdateMaxRepeat(flag)
                Else
                    InsertMaxRepeat(flag)
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", 5, 15, "1") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub
    ''' <summary>
    ''' GetResult returns the repeatid of the first row as text. Any non-empty value counts as
    ''' existing. After an exception, ret stays False, so the caller takes the insert path.
    ''' </summary>
    Function IsMaxRepeatExist() As Boolean
        Dim ret As Boolean = False
        Try
            Dim db = New DbExecute
            strSQL = " select repeatid "
            strSQL &= " from lib_acqmaxrepeat"

            Dim getname = db.GetResult(strSQL)

            If getname <> "" Then ret = True Else ret = False

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", 5, 34, "1") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

        Return ret
    End Function
    ''' <summary>
    ''' The row is always inserted with repeatid 1. buyflag is written as a quoted literal such as
    ''' '1', and the amount text is bound as Varchar2 rather than converted first.
    ''' </summary>
    Private Sub InsertMaxRepeat(ByVal buyflag As Integer)
        Dim db = New DbExecute

        strSQL = "insert into lib_acqmaxrepeat(repeatid,buyflag,"
        strSQL &= " maxamount)"
        strSQL &= " values(1,"
        strSQL &= "'" & buyflag & "',"
        strSQL &= ":maxamount)"

        Dim param() As SQLParam = {New SQLParam(":maxamount", txtMaxAmount.Text, OracleDbType.Varchar2, 100)}
        db.Execute(strSQL, param)

        If db.GetError <> "" Then
            Me.DialogResult = Windows.Forms.DialogResult.Retry
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", 5, 35, "2") & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            MessageBox.Show(getMessage("บันทึกข้อมูลเรียบร้อย"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub
    ''' <summary>
    ''' The UPDATE has no WHERE clause, so it sets buyflag and maxamount on every row in
    ''' lib_acqmaxrepeat. buyflag is quoted in the same way as in InsertMaxRepeat.
    ''' </summary>
    Private Sub UpdateMaxRepeat(ByVal buyflag As Integer)
        strSQL = "update lib_acqmaxrepeat"
        strSQL &= " set buyflag='" & buyflag & "',"
        strSQL &= " maxamount=:maxamount"
        Dim db = New DbExecute
        Dim param() As SQLParam = {New SQLParam(":maxamount", txtMaxAmount.Text, OracleDbType.Varchar2, 100)}
        db.Execute(strSQL, param)
        If db.GetError <> "" Then
            Me.DialogResult = Windows.Forms.DialogResult.Retry
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", 5, 36, "2") & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            MessageBox.Show(getMessage("บันทึกข้อมูลเรียบร้อย"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub
    ''' <summary>
    ''' Removes every row in lib_acqmaxrepeat. Load_MaxRepeat then falls back to its empty-table
    ''' defaults and disables the delete button.
    ''' </summary>
    Private Sub DeleteMaxRepeat()
        strSQL = "delete from lib_acqmaxrepeat"
        Dim db = New DbExecute
        db.Execute(strSQL)
        If db.GetError <> "" Then
            Me.DialogResult = Windows.Forms.DialogResult.Retry
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3} ", "01", 5, 16, "1") & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            MessageBox.Show(getMessage("บันทึกข้อมูลเรียบร้อย"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

#End Region

End Class
