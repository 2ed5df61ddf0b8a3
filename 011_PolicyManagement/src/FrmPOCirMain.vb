' Hosts the circulation-policy settings screen as nested tab pages, where picking a tab builds a
' new user control for that page, docked to fill it, after disposing the control held from the
' last visit. The claim-policy page is handled in this class: a grid of (time, claimperiod) rows
' is loaded from lib_claimpolicy, resized from the count in txtTime, saved row by row as an update
' or insert, and emptied by deleting every table row. Two radio buttons switch the "grpsumcir"
' parameter in lib_parameter after a Yes/No prompt. That parameter decides whether the group
' control sits in pnlGrpsumcir and which max-occupancy control fills tpMaxOccup. The
' CheckedChanged handler is attached in Refresh and detached around programmatic radio changes so
' that restoring a choice does not prompt again.
Imports Oracle.ManagedDataAccess.Client
Imports BelsaVik.Database
Imports BelsaVik

Public Class FrmPOCirMain
    Inherits BelsaVik._inheritForm
    ''' <summary>
    ''' Used as the second part of the error codes shown in messages, which take the form
    ''' "01.11.step.sub".
    ''' </summary>
    Private Const FormID As Integer = 11
    Private DbExecute As DbExecute
    ''' <summary>
    ''' Each of these fields holds the control currently placed in its page, so that the next
    ''' selection of that page can dispose it before building a fresh one.
    ''' </summary>
    Private ucBlock As UcPOCirBlock
    Private ucItemclass As UcPOCirAddItemclassFineType
    Private ucPatron As UcPOCirPatron
    Private ucCirrule As UcPOCirPolicy
    Private ucCirmaxOccup As UcMaxOccupied
    Private ucCirmaxOccupgroup As UcMaxOccupiedGroup
    Private ucFinerate As UcPOFinerate
    Private UcCirGroupSumcir As UcCirGroupSumcir
    Private UcCirBorOtherLocation As UcCirBorOtherLocation
    Private UcCirSelfcir As UcCirSelfcir
    ''' <summary>
    ''' Shared by the claim-policy methods. UpdateClaimPolicy assigns it only after IsExitsclaim
    ''' returns, because IsExitsclaim overwrites it with its own query.
    ''' </summary>
    Private strSQL As String

    Public Sub New()

        InitializeComponent()

        Me.Text = getMessage("นโยบายยืม-คืน")

        ' ตรวจสอบระบบควบคุม เพื่อที่จะสามารถแสดง แท็บการยืมตนเอง ได้หรือไม่ 
        Dim strSQL As String = "select sysid from lib_systemcontrol"
        strSQL &= " where useflag=1 and sysid = '27' "
        Dim dt As DataTable = (New DbExecute).GetRows(strSQL)
        ' A failed query (Nothing) and an empty result are treated alike: the self-circulation
        ' page is removed in the constructor, so it never shows.
        If dt Is Nothing OrElse dt.Rows.Count = 0 Then
            tbCirculation.TabPages.Remove(tpSelfcir)
        End If
    End Sub

    Public Overrides Sub Refresh()
        Me.Text = getMessage("นโยบายยืม-คืน")
        ' The radio buttons are set before the handler is added, so on the first call setting them
        ' here does not raise the confirmation prompt.
        If Not BelsaVik.Parameters.getParamBool("grpsumcir") Then
            rbtGrpSumcirClose.Checked = True
            pnlGrpsumcir.Controls.Clear()
        Else
            rbtGrpSumCir.Checked = True
        End If
        AddHandler rbtGrpSumCir.CheckedChanged, AddressOf rbtGrpSumcir_CheckedChanged
    End Sub

    Private Sub tbCirculation_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbCirculation.SelectedIndexChanged
        Try
            ' Every tab switch disposes the page's control and builds a new one, so unsaved edits
            ' on a page are lost and its data is reloaded. Errors here are shown in a message.
            Dim strName As String = tbCirculation.TabPages(tbCirculation.SelectedIndex).Name
            ' Pages are matched by Name, so each Case compares against the designer name of a page
            ' of tbCirculation.
            Select Case strName

                Case tpPatronPolicy.Name
                    If ucPatron IsNot Nothing Then
                        tpPatronPolicy.Controls.Clear()
                        ucPatron.Dispose()
                    End If
                    ucPatron = New UcPOCirPatron
                    tpPatronPolicy.Controls.Add(ucPatron)
                    ucPatron.Dock = DockStyle.Fill

                ' Selecting the outer circulation page fills tpPTcirPolicy, a page of the nested
                ' TCCir control, and shares the ucCirrule field with TCCir's handler.
                Case tpCirculationPolicy.Name
                    If ucCirrule IsNot Nothing Then
                        tpPTcirPolicy.Controls.Clear()
                        ucCirrule.Dispose()
                    End If
                    ucCirrule = New UcPOCirPolicy
                    tpPTcirPolicy.Controls.Add(ucCirrule)
                    ucCirrule.Dock = DockStyle.Fill

                ' The fine page fills its first nested page, tpFinetype, using the same field as
                ' tcFinepolicy's handler.
                Case tpFinePolicy.Name
                    If ucItemclass IsNot Nothing Then
                        tpFinetype.Controls.Clear()
                        ucItemclass.Dispose()
                    End If
                    ucItemclass = New UcPOCirAddItemclassFineType
                    tpFinetype.Controls.Add(ucItemclass)
                    ucItemclass.Dock = DockStyle.Fill

                Case tpClaimpolicy.Name
                    ' The claim page has no user control. Its grid is refilled from the database
                    ' on every visit.
                    LoadClaimPolicy()

                Case tpblockpolicy.Name
                    If ucBlock IsNot Nothing Then
                        tpblockpolicy.Controls.Clear()
                        ucBlock.Dispose()
                    End If
                    ucBlock = New UcPOCirBlock
                    tpblockpolicy.Controls.Add(ucBlock)
                    ucBlock.Dock = DockStyle.Fill

                Case tpBorOtherLoc.Name     'BorOtherLoc              
                    If UcCirBorOtherLocation IsNot Nothing Then
                        tpBorOtherLoc.Controls.Clear()
                        UcCirBorOtherLocation.Dispose()
                    End If
                    UcCirBorOtherLocation = New UcCirBorOtherLocation()
                    tpBorOtherLoc.Controls.Add(UcCirBorOtherLocation)
                    UcCirBorOtherLocation.Dock = DockStyle.Fill

                Case tpSelfcir.Name
                    If UcCirSelfcir IsNot Nothing Then
                        tpSelfcir.Controls.Clear()
                        UcCirSelfcir.Dispose()
                    End If
                    UcCirSelfcir = New UcCirSelfcir()
                    tpSelfcir.Controls.Add(UcCirSelfcir)
                    UcCirSelfcir.Dock = DockStyle.Fill

            End Select
        Catch ex As Exception
            MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub TCCir_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TCCir.SelectedIndexChanged
        ' Handles the nested tab control inside the circulation page.
        Dim strName As String = TCCir.TabPages(TCCir.SelectedIndex).Name

        Select Case strName
            Case tpGrpsumcir.Name
                If UcCirGroupSumcir IsNot Nothing Then
                    pnlGrpsumcir.Controls.Clear()
                    UcCirGroupSumcir.Dispose()
                End If
                ' The group control is always rebuilt, but it goes into the panel only while the
                ' parameter is on. rbtGrpSumcir_CheckedChanged adds this same instance later if
                ' the user switches the setting on.
                UcCirGroupSumcir = New UcCirGroupSumcir
                If BelsaVik.Parameters.getParamBool("grpsumcir") Then
                    pnlGrpsumcir.Controls.Add(UcCirGroupSumcir)
                End If
                UcCirGroupSumcir.Dock = DockStyle.Fill

            Case tpPTcirPolicy.Name
                If ucCirrule IsNot Nothing Then
                    tpPTcirPolicy.Controls.Clear()
                    ucCirrule.Dispose()
                End If
                ucCirrule = New UcPOCirPolicy
                tpPTcirPolicy.Controls.Add(ucCirrule)
                ucCirrule.Dock = DockStyle.Fill

            Case tpMaxOccup.Name
                ' The parameter picks which of two controls fills tpMaxOccup. Each has its own
                ' field, and clearing the page removes whichever one is shown.
                If Not BelsaVik.Parameters.getParamBool("grpsumcir") Then   '=== 0 จำนวนการยืมสูงสุด (บอกเลยว่าให้ยืมกี่อัน)
                    If ucCirmaxOccup IsNot Nothing Then
                        tpMaxOccup.Controls.Clear()
                        ucCirmaxOccup.Dispose()
                    End If
                    ucCirmaxOccup = New UcMaxOccupied
                    tpMaxOccup.Controls.Add(ucCirmaxOccup)
                    ucCirmaxOccup.Dock = DockStyle.Fill
                Else                                                '=== 1 จำนวนรายการยืมสูงสุด (บอกเลยว่าให้ได้กี่รายการ)
                    If ucCirmaxOccupgroup IsNot Nothing Then
                        tpMaxOccup.Controls.Clear()
                        ucCirmaxOccupgroup.Dispose()
                    End If
                    ucCirmaxOccupgroup = New UcMaxOccupiedGroup
                    tpMaxOccup.Controls.Add(ucCirmaxOccupgroup)
                    ucCirmaxOccupgroup.Dock = DockStyle.Fill
                End If
        End Select
    End Sub

    Private Sub tcFinepolicy_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tcFinepolicy.SelectedIndexChanged
        ' Handles the nested fine-policy tabs, which switch between fine types and fine rates.
        Dim strName As String = tcFinepolicy.TabPages(tcFinepolicy.SelectedIndex).Name
        Select Case strName
            Case tpFinetype.Name
                If ucItemclass IsNot Nothing Then
                    tpFinetype.Controls.Clear()
                    ucItemclass.Dispose()
                End If
                ucItemclass = New UcPOCirAddItemclassFineType
                tpFinetype.Controls.Add(ucItemclass)
                ucItemclass.Dock = DockStyle.Fill

            Case tpFinerate.Name
                If ucFinerate IsNot Nothing Then
                    tpFinerate.Controls.Clear()
                    ucFinerate.Dispose()
                End If
                ucFinerate = New UcPOFinerate
                tpFinerate.Controls.Add(ucFinerate)
                ucFinerate.Dock = DockStyle.Fill
        End Select
    End Sub

#Region "claim policy"

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        DeleteClaimPolicy()
    End Sub

    ''' <summary>
    ''' Holds the parsed row count between txtTime_Leave and Addrow. LoadClaimPolicy also sets it to
    ''' the number of rows loaded.
    ''' </summary>
    Private times As Integer = 0
    Private Sub txtTime_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTime.Leave
        ' The text must be a whole number. Empty or non-numeric text is ignored and the grid is
        ' left as it is.
        If Not Integer.TryParse(txtTime.Text, times) Then Exit Sub
        ' Example: with 3 rows in the grid, "5" adds rows numbered 4 and 5, and "1" removes rows
        ' at index 2 and 1, keeping the first. The field is reset afterwards.
        Addrow(times)
        times = 0
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        UpdateClaimPolicy()
    End Sub

    ' Add row
    Private Sub Addrow(ByVal t As Integer)
        Try
            ' create Rows and initial value
            If t > dgvClaim.Rows.Count Then
                For i As Integer = dgvClaim.Rows.Count + 1 To t
                    dgvClaim.Rows.Add(i, "")
                Next
            ElseIf t < dgvClaim.Rows.Count Then
                ' Removes from the end down to index t, so the first t rows stay. A count of 0
                ' removes every row.
                For i As Integer = dgvClaim.Rows.Count - 1 To t Step -1
                    dgvClaim.Rows.RemoveAt(i)
                Next
            End If
        Catch ex As Exception
            ' Marks the form's DialogResult as Retry and shows the error with code 01.11.1.1.
            DialogResult = Windows.Forms.DialogResult.Retry
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 1, "1") & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub LoadClaimPolicy()
        ' Clear dgv on last time
        dgvClaim.Rows.Clear()

        Try
            strSQL = "select time, claimperiod from lib_claimpolicy order by time"
            Dim dbe As New DbExecute
            Dim dt As DataTable = dbe.GetRows(strSQL)
            ' A Nothing result with no error text from DbExecute shows no message and leaves the
            ' grid empty.
            If dt Is Nothing Then
                If dbe.GetError <> "" Then
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}: ", "01", FormID, 2, "1") & vbCrLf & dbe.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Else
                End If
            ElseIf dt.Rows.Count = 0 Then
                ' With no stored rows the textbox shows "0", which matches the empty grid.
                times = dt.Rows.Count
                txtTime.Text = times.ToString
            Else
                times = dt.Rows.Count
                txtTime.Text = times.ToString
                ' Rows come in ascending time order, so grid row j carries the table row with the
                ' j-th smallest time.
                For j As Integer = 0 To dt.Rows.Count - 1
                    dgvClaim.Rows.Add(dt.Rows(j)("TIME"), dt.Rows(j)("CLAIMPERIOD"))
                Next
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 2, "2") & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            DialogResult = Windows.Forms.DialogResult.Retry
        End Try
    End Sub

    ' Update Claim Policy in Claim Policy table
    Private Sub UpdateClaimPolicy()
        Dim param() As SQLParam = Nothing
        Dim dbe As DbExecute = New DbExecute
        Try
            With dgvClaim
                ' Every row is checked before anything is written, so an empty period in any row
                ' stops the whole save. The message reports the row's 1-based position.
                For i As Integer = 0 To dgvClaim.Rows.Count - 1
                    If .Rows(i).Cells(1).Value.ToString = "" Then
                        MessageBox.Show(getMessage("กรุณากรอกข้อมูลให้ครบ {0}", i + 1), "")
                        Exit Sub
                    End If
                Next

            End With

            ' Each grid row is written on its own. Table rows whose time is beyond the grid's
            ' count are not touched here; only DeleteClaimPolicy removes table rows.
            For Each dgr As DataGridViewRow In dgvClaim.Rows
                ' Condition of insert and update data in claimpolicy table
                Dim action As Integer
                ' The existence check picks update or insert for each row. The time and period are
                ' both bound as Varchar2 text.
                If IsExitsclaim(CInt(dgr.Cells(0).Value)) Then
                    strSQL = "update lib_claimpolicy"
                    strSQL &= " set claimperiod = :claimperiod"
                    strSQL &= " where time = :time"
                    param = New SQLParam() {New SQLParam(":claimperiod", dgr.Cells(1).Value.ToString, OracleDbType.Varchar2, 100), _
                                            New SQLParam(":time", dgr.Cells(0).Value.ToString, OracleDbType.Varchar2, 100)}
                Else
                    strSQL = "insert into lib_claimpolicy( time, claimperiod)"
                    strSQL &= " values( :time, :claimperiod)"
                    param = New SQLParam() {New SQLParam(":time", dgr.Cells(0).Value.ToString, OracleDbType.Varchar2, 100), _
                                            New SQLParam(":claimperiod", dgr.Cells(1).Value.ToString, OracleDbType.Varchar2, 100)}
                End If
                action = dbe.Execute(strSQL, param)
                ' A return of 0 counts as a failure for that row. The loop carries on, so rows
                ' already written stay written.
                If action = 0 Then
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 3, "1") & dbe.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ' กรณี insert,update ไม่ผ่าน
                    DialogResult = Windows.Forms.DialogResult.Retry
                End If
            Next
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 3, "1") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ' Check Exist Claim Policy in Claim Policy table
    Private Function IsExitsclaim(ByVal t As Integer) As Boolean
        ' return result
        Dim ret As Boolean = True

        Try
            strSQL = "select time from lib_claimpolicy where time = :time"
            Dim dbe As New DbExecute
            Dim obj As String = dbe.GetResult(strSQL, New SQLParam() {
                                              New SQLParam(":time", t.ToString, OracleDbType.Varchar2, 100)
                                              })
            ' Only a clean Nothing (no error text) or an empty string means the time is absent.
            If obj Is Nothing Then
                If dbe.GetError = "" Then
                    ret = False ' ไม่พบข้อมูลใน Database
                End If
            ElseIf obj = "" Then
                ret = False
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 4, "1") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        Return ret
    End Function

    ' Delete Claim Policy in Claim Policy table
    Private Sub DeleteClaimPolicy()
        ' Removes every claim-policy row, not only those shown in the grid.
        strSQL = "delete from lib_claimpolicy"
        Try
            Dim dbe As New DbExecute
            Dim action As Integer = dbe.Execute(strSQL)
            If action = 0 Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 5, "1") & dbe.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                ' กรณี delete ไม่ผ่าน
                DialogResult = Windows.Forms.DialogResult.Retry
            End If
            ' Reloads the grid even after a failure message, so it shows what is actually in the
            ' table.
            LoadClaimPolicy()
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 5, "1") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Attached only to rbtGrpSumCir, yet it runs for both choices, because checking the other
    ''' radio button unchecks this one.
    ''' </summary>
    Private Sub rbtGrpSumcir_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim cf As Boolean = True
        Dim msg As String = "ต้องการเปลี่ยนการจัดกลุ่มการยืมทรัพยากรเป็น "
        ' The handle check skips the prompt while the control is not yet shown. In that case the
        ' flow falls to the Else branch.
        If rbtGrpSumCir.Checked And rbtGrpSumCir.IsHandleCreated Then
            If MessageBox.Show(msg & rbtGrpSumCir.Text, "", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                pnlGrpsumcir.Controls.Add(UcCirGroupSumcir)
            Else
                ' The user declined, so the old radio state and panel are restored with the
                ' handler detached, and nothing is saved.
                RestoreGrpSumcirChoice(False)
                Exit Sub
            End If
        Else
            ' Since cf is always True, this sets the other radio button's Checked to whether its
            ' handle exists.
            rbtGrpSumcirClose.Checked = cf And rbtGrpSumcirClose.IsHandleCreated
            If MessageBox.Show(msg & rbtGrpSumcirClose.Text, "", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                pnlGrpsumcir.Controls.Clear()
            Else
                RestoreGrpSumcirChoice(True)
                Exit Sub
            End If
        End If

        ' Saves the choice as Boolean text ("True" or "False") and matches the key without regard
        ' to its case in the table.
        strSQL = "update lib_parameter set value = :value where lower(key) = :key"
        Try
            Dim dbe As New DbExecute
            Dim action As Integer = dbe.Execute(strSQL, New SQLParam() {
                                                New SQLParam(":value", rbtGrpSumCir.Checked.ToString, OracleDbType.Varchar2, 100),
                                                New SQLParam(":key", "grpsumcir", OracleDbType.Varchar2, 100)
                                                })
            ' When the update fails, the radios and panel go back to the opposite of the current
            ' choice, which is the previous state.
            If action = 0 Then
                MessageBox.Show(dbe.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                RestoreGrpSumcirChoice(Not rbtGrpSumCir.Checked)
                Exit Sub
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            RestoreGrpSumcirChoice(Not rbtGrpSumCir.Checked)
            Exit Sub
        End Try

        ' Rebuilds the max-occupancy page from the parameter as Parameters.getParamBool reports
        ' it, so the page follows the stored value rather than the radio button.
        If Not BelsaVik.Parameters.getParamBool("grpsumcir") Then   '=== 0 จำนวนการยืมสูงสุด (บอกเลยว่าให้ยืมกี่อัน)
            If ucCirmaxOccup IsNot Nothing Then
                tpMaxOccup.Controls.Clear()
                ucCirmaxOccup.Dispose()
            End If
            ucCirmaxOccup = New UcMaxOccupied
            tpMaxOccup.Controls.Add(ucCirmaxOccup)
            ucCirmaxOccup.Dock = DockStyle.Fill
        Else                                                '=== 1 จำนวนรายการยืมสูงสุด (บอกเลยว่าให้ได้กี่รายการ)
            If ucCirmaxOccupgroup IsNot Nothing Then
                tpMaxOccup.Controls.Clear()
                ucCirmaxOccupgroup.Dispose()
            End If
            ucCirmaxOccupgroup = New UcMaxOccupiedGroup
            tpMaxOccup.Controls.Add(ucCirmaxOccupgroup)
            ucCirmaxOccupgroup.Dock = DockStyle.Fill
        End If
    End Sub

    ''' <summary>
    ''' Detaches the handler while setting both radios, so these assignments do not re-enter
    ''' rbtGrpSumcir_CheckedChanged and prompt again. Re-adds it after.
    ''' </summary>
    Private Sub RestoreGrpSumcirChoice(ByVal grpsumcir As Boolean)
        RemoveHandler rbtGrpSumCir.CheckedChanged, AddressOf rbtGrpSumcir_CheckedChanged
        rbtGrpSumCir.Checked = grpsumcir
        rbtGrpSumcirClose.Checked = Not grpsumcir
        If grpsumcir Then
            pnlGrpsumcir.Controls.Add(UcCirGroupSumcir)
        Else
            pnlGrpsumcir.Controls.Clear()
        End If
        AddHandler rbtGrpSumCir.CheckedChanged, AddressOf rbtGrpSumcir_CheckedChanged
    End Sub

    ''' <summary>
    ''' Fills the patron page on load, since no tab switch has happened yet to build it.
    ''' </summary>
    Private Sub FrmPOCirMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            If ucPatron IsNot Nothing Then
                tpPatronPolicy.Controls.Clear()
                ucPatron.Dispose()
            End If

            ucPatron = New UcPOCirPatron
            tpPatronPolicy.Controls.Add(ucPatron)
            ucPatron.Dock = DockStyle.Fill

        Catch ex As Exception
            MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
End Class
