' Handles the compliment-resource list and its detail pane. Update_Serial writes an edited
' serial's fields back to LIB_ACQCMPRESOURCE in one Oracle transaction. ClearControl rebuilds the
' detail editor to suit the material type and edit mode. The grid and button handlers check rows,
' give completeness tooltips, create compliment documents and toggle the split panel. Selecting a
' grid row sets ACQBIBID and curQTY and reloads the detail, and a later Update_Serial uses that
' ACQBIBID as the SGID key, so the grid selection decides which record a save overwrites.
Imports BelsaVik.Database
Imports BelsaVik.MessageLanguage
Imports BelsaVik.Member
Imports BelsaVik.Resources
Imports BelsaVik.SolrNET
Imports BelsaVik.Document
Imports BelsaVik.SerialControl
Imports BelsaVik.Dates

Partial Public Class UcComplimentResource
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Returns True after the update commits and False after a rollback. If OpenConn fails, no
    ''' statement runs and control falls to End Function with no Return, so the caller gets the
    ''' Boolean default of False.
    ''' </summary>
    Private Function Update_Serial(ByVal _book As AcqResourceType.Serial) As Boolean
        ' cmbMatType must have a selected value; a Nothing SelectedValue makes ToString throw
        ' before any database work starts.
        Dim mattype As String = cmbMatType.SelectedValue.ToString
        Dim jk As String = ""
        Dim ACQuserID As String = ""
        ' With no memberid held, the member id is looked up from the logged-in officer's user id.
        If memberid = "" Then
            ACQuserID = objClass.GetMemberidByOfficerid(BelsaVik.Member.Users.UserID)
        Else
            ACQuserID = memberid
        End If
        Dim buyer As String = "CR"
        Dim classification As Integer = 0
        Dim sort As Integer = 0
        Dim dbsyspublisherid As Integer = 0
        Dim syslocationid As String = BelsaVik.Library.LibConfig.LocationID
        Dim package As Integer = 0
        Dim reasonid As String = BelsaVik.Member.Users.UserID
        Dim recordstatus As Integer = 0
        Dim suggestdate As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd", True)
        Dim suggesttime As String = objClass.GetServerTime
        Dim BIBID As String = objSuggestion._BIBID
        Dim suggestACQBIBID As String = objSuggestion._ACQBIBID
        Dim ACQITEMID As Integer = -1
        Dim flag As Boolean = False

        Dim yyyymmddffff As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMddhh24miss.ff1", False)
        Dim yymmdd As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyMMdd", True)
        Dim server_date_time() As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd hh24miss", True).Split(" "c)

        Me.Cursor = Cursors.WaitCursor
        Dim cnStr As Boolean = False
        Dim ex As New DbExecute
        ' The connection is opened fresh for each call, and the transaction bound to the command
        ' makes the single UPDATE commit or roll back as a whole.
        Dim cnWu_Serial = New Oracle.ManagedDataAccess.Client.OracleConnection
        If ex.OpenConn(cnWu_Serial) Then
            Dim cmWu_Serial As Oracle.ManagedDataAccess.Client.OracleCommand = cnWu_Serial.CreateCommand
            Dim traWu_Serial As Oracle.ManagedDataAccess.Client.OracleTransaction
            traWu_Serial = cnWu_Serial.BeginTransaction
            cmWu_Serial.Transaction = traWu_Serial

            Try
                ' MATTYPEID, SGQUANTITY, PRIOID and the SGTYPE filter are joined into the text as
                ' literal values, while the other columns are bound as named parameters.
                strSQL = "UPDATE LIB_ACQCMPRESOURCE SET"
                strSQL &= " SGTITLE=:SGTITLE"
                strSQL &= ",SGAUTHOR=:SGAUTHOR"
                strSQL &= ",SGISBN=:SGISBN"
                strSQL &= ",SGEDITION=:SGEDITION"
                strSQL &= ",MATTYPEID=" & _book.MATTYPEID
                strSQL &= ",SGPUBLISHER=:SGPUBLISHER"
                strSQL &= ",VDID=:VDID"
                strSQL &= ",SGQUANTITY=" & _book.QUANTITY
                strSQL &= ",LANGCODE=:LANGCODE"
                strSQL &= ",PRIOID=" & _book.PRIOID
                strSQL &= ",SGREASON=:SGREASON"
                strSQL &= ",SUGGESTUSERID=:SUGGESTUSERID"
                strSQL &= ",STARTISSUE=:STARTISSUE"
                strSQL &= ",FREQ=:FREQ"
                strSQL &= " WHERE SGID=:SGID"
                strSQL &= " and SGTYPE=" & SGType
                cmWu_Serial.CommandText = strSQL
                ' The Oracle managed provider binds by position unless BindByName is set, so this
                ' lets the Parameters.Add calls follow a different order from the placeholders in
                ' the text.
                cmWu_Serial.BindByName = True
                cmWu_Serial.Parameters.Add("SGTITLE", ParamValue(_book.TITLE))
                cmWu_Serial.Parameters.Add("SGAUTHOR", ParamValue(_book.AUTHOR))
                cmWu_Serial.Parameters.Add("SGISBN", ParamValue(_book.ISSN))
                cmWu_Serial.Parameters.Add("SGEDITION", ParamValue(_book.STARTISSUE))
                cmWu_Serial.Parameters.Add("SGPUBLISHER", ParamValue(_book.PUBLISHERID))
                cmWu_Serial.Parameters.Add("VDID", ParamValue(_book.VDID))
                cmWu_Serial.Parameters.Add("LANGCODE", ParamValue(_book.LANGCODE))
                cmWu_Serial.Parameters.Add("SGREASON", ParamValue(_book.REASON))
                cmWu_Serial.Parameters.Add("SUGGESTUSERID", ParamValue(_book.PATRONID))
                cmWu_Serial.Parameters.Add("STARTISSUE", ParamValue(_book.STARTISSUE))
                cmWu_Serial.Parameters.Add("FREQ", ParamValue(_book.FREQ))
                ' The row key comes from ACQBIBID, which the grid's selection handler sets, not
                ' from any field of _book.
                cmWu_Serial.Parameters.Add("SGID", ParamValue(ACQBIBID))
                cmWu_Serial.ExecuteNonQuery()
                ' The Finally block also closes the connection, so the connection is closed on
                ' both the success and the failure path.
                traWu_Serial.Commit()
                ex.CloseConn(cnWu_Serial)
                Return True
            Catch ex1 As Exception
                traWu_Serial.Rollback()
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 10, 1) & vbNewLine & ex1.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            Finally
                ex.CloseConn(cnWu_Serial)
            End Try
        End If
        Me.Cursor = Cursors.Default
    End Function

    ''' <summary>
    ''' Maps Nothing, and any value whose text is empty, to DBNull.Value so that the column is
    ''' stored as NULL. For example, "" becomes DBNull, while 0 is kept because its text "0" is not
    ''' empty.
    ''' </summary>
    Private Shared Function ParamValue(ByVal value As Object) As Object
        If value Is Nothing OrElse value.ToString = "" Then Return DBNull.Value
        Return value
    End Function

    ''' <summary>
    ''' Material type 1 gets UcCMPBook, 4 gets UcCMPMap, and 3, 5, 6 and 7 get UcCMPMedia. Any other
    ''' type, such as 2, matches no case and leaves pnlDetail as it was. Each case passes "edit",
    ''' "new" or "view" to the editor's constructor according to mode.
    ''' </summary>
    Private Sub ClearControl(ByVal mode As GlobalVar.EditMode)
        Select Case CInt(cmbMatType.SelectedValue.ToString)

            Case 1 ' หนังสือ
                Try
                    ' The panel is emptied before the previous editor is disposed, so the disposed
                    ' control is no longer hosted.
                    pnlDetail.Controls.Clear()
                    If objBook IsNot Nothing Then
                        objBook.Dispose()
                    End If

                    If mode = GlobalVar.EditMode.Edit Then objBook = New UcCMPBook("edit")
                    If mode = GlobalVar.EditMode.[New] Then objBook = New UcCMPBook("new")
                    If mode = GlobalVar.EditMode.View Then objBook = New UcCMPBook("view")

                    ' The panel first takes the editor's own size, then the editor is docked to
                    ' fill the panel, so from then on it follows the panel's size.
                    pnlDetail.Size = objBook.Size
                    pnlDetail.Controls.Add(objBook)
                    objBook.Dock = DockStyle.Fill
                Catch ex As Exception
                End Try

            Case 4 ' แผนที่
                Try
                    pnlDetail.Controls.Clear()
                    If objMap IsNot Nothing Then
                        objMap.Dispose()
                    End If
                    If mode = GlobalVar.EditMode.Edit Then objMap = New UcCMPMap("edit")
                    If mode = GlobalVar.EditMode.[New] Then objMap = New UcCMPMap("new")
                    If mode = GlobalVar.EditMode.View Then objMap = New UcCMPMap("view")

                    pnlDetail.Size = objMap.Size
                    pnlDetail.Controls.Add(objMap)
                    objMap.Dock = DockStyle.Fill
                Catch ex As Exception

                End Try

            Case 3, 5, 6, 7
                Try
                    pnlDetail.Controls.Clear()
                    If objMedia IsNot Nothing Then
                        objMedia.Dispose()
                    End If
                    If mode = GlobalVar.EditMode.Edit Then objMedia = New UcCMPMedia("edit")
                    If mode = GlobalVar.EditMode.[New] Then objMedia = New UcCMPMedia("new")
                    If mode = GlobalVar.EditMode.View Then objMedia = New UcCMPMedia("view")

                    pnlDetail.Size = objMedia.Size
                    pnlDetail.Controls.Add(objMedia)
                    objMedia.Dock = DockStyle.Fill
                Catch ex As Exception

                End Try
        End Select

    End Sub

    ''' <summary>
    ''' After an OK from the add dialog, the list is queried again with the current status and
    ''' SGType, and the current page is reloaded so the new entry can appear.
    ''' </summary>
    Private Sub tsbNew_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbNew.Click
        Dim frm As New DlgAddCompliment(DlgAddCompliment.CMPTYPE.cmp)
        frm.ShowDialog()
        If frm.DialogResult = Windows.Forms.DialogResult.OK Then
            Query_CMP(status, SGType, "", "9999", "9999", 999, "")
            Load_ComplimentItem(pageNo)
        End If
    End Sub

    ''' <summary>
    ''' Sets the check cell in column 0 of every row to ckbAll's state. DoEvents handles pending
    ''' window messages between rows of a long list.
    ''' </summary>
    Private Sub ckbAll_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ckbAll.Click
        If dgvSuggestion.RowCount > 0 Then
            Try
                Me.Cursor = Cursors.WaitCursor
                If ckbAll.Checked = True Then
                    For i = 0 To dgvSuggestion.RowCount - 1
                        dgvSuggestion.Rows(i).Cells(0).Value = True
                        Application.DoEvents()
                    Next
                Else
                    For i = 0 To dgvSuggestion.RowCount - 1
                        dgvSuggestion.Rows(i).Cells(0).Value = False
                        Application.DoEvents()
                    Next
                End If
                Me.Cursor = Cursors.Default
            Catch ex As Exception
                MessageBox.Show("Error while checking all items", "", MessageBoxButtons.OK)
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    ''' <summary>
    ''' For cells in ColPic, this shows a one-second tooltip at the mouse position. The text is
    ''' taken from the current row's ColComplete value, with one message for "No", another for "Yes"
    ''' and no tooltip for any other value, and the row's ColCompleteComment is added on the next
    ''' line.
    ''' </summary>
    Private Sub dgvSuggestion_CellFormatting(ByVal sender As Object, ByVal e As DataGridViewCellFormattingEventArgs) Handles dgvSuggestion.CellFormatting
        Dim pnt As Point = Me.PointToClient(Control.MousePosition)
        If dgvSuggestion.Columns(e.ColumnIndex).Name = "ColPic" Then
            If dgvSuggestion.CurrentRow.Cells("ColComplete").Value.ToString = "No" Then
                ToolTip1.Show("ข้อมูลทรัพยากรไม่สมบูรณ์" & vbNewLine & dgvSuggestion.CurrentRow.Cells("ColCompleteComment").Value.ToString, Me, pnt, 1000)
            ElseIf dgvSuggestion.CurrentRow.Cells("ColComplete").Value.ToString = "Yes" Then
                ToolTip1.Show("ข้อมูลทรัพยากรสมบูรณ์" & vbNewLine & dgvSuggestion.CurrentRow.Cells("ColCompleteComment").Value.ToString, Me, pnt, 1000)
            End If
        End If
    End Sub

    ''' <summary>
    ''' A click anywhere in a non-empty grid flips ColCheck on the current row; the cell value is
    ''' read directly as a Boolean condition.
    ''' </summary>
    Private Sub dgvSuggestion_Click(ByVal sender As Object, ByVal e As EventArgs) Handles dgvSuggestion.Click
        If dgvSuggestion.RowCount > 0 Then
            If dgvSuggestion.CurrentRow.Cells("ColCheck").Value Then
                dgvSuggestion.CurrentRow.Cells("ColCheck").Value = False
            Else
                dgvSuggestion.CurrentRow.Cells("ColCheck").Value = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Goes on only when there are rows, the user holds the ACQCOMPLIMENTFLAG privilege and
    ''' Select_ACQITEMIDList returns True. The wait cursor stays on while FrmCreateComplimentDoc is
    ''' open.
    ''' </summary>
    Private Sub btnCompliment_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCompliment.Click
        If dgvSuggestion.RowCount = 0 Then Exit Sub
        If BelsaVik.Member.UserPrivilege.Permission("ACQCOMPLIMENTFLAG") = False Then
            MessageBox.Show("คุณไม่มีสิทธิ์ในการทำรายการขออภินันทนาการ" & vbNewLine & "โปรดติดต่อผู้ดูแลระบบ", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        If Select_ACQITEMIDList() Then
            Me.Cursor = Cursors.WaitCursor
            Dim frm As New FrmCreateComplimentDoc(SGIDList, List, dgvSuggestion.CurrentRow.Cells("ColPUBLISHERID").Value.ToString)
            If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                Query_CMP(status, SGType, "", "9999", "9999", 999, "")
                Load_ComplimentItem(pageNo)
                ' When hosted in FrmCompliment, TabPage1 is refilled with a fresh
                ' UcComplimentDocument and the tab at index 1 is selected.
                If Me.ParentForm.Name = "FrmCompliment" Then
                    CType(Me.ParentForm, FrmCompliment).TabPage1.Controls.Clear()
                    Dim uc As New UcComplimentDocument
                    uc.Dock = DockStyle.Fill
                    CType(Me.ParentForm, FrmCompliment).TabPage1.Controls.Add(uc)
                    CType(Me.ParentForm, FrmCompliment).TabControl1.SelectTab(1)
                End If
            End If
            Me.Cursor = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' Stores the publisher id of the first checked row in SelectDoner. Only while ckbAll is
    ''' checked, it then checks every row with the same publisher. For example, if row 0 is checked
    ''' with publisher "P1", rows 2 and 5 with "P1" also become checked. When no row is checked,
    ''' SelectDoner keeps its earlier value.
    ''' </summary>
    Private Sub ckbVendor_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ckbVendor.Click
        If dgvSuggestion.RowCount > 0 Then
            Me.Cursor = Cursors.WaitCursor
            For i = 0 To dgvSuggestion.RowCount - 1
                If dgvSuggestion.Rows(i).Cells(0).Value Then
                    SelectDoner = dgvSuggestion.Rows(i).Cells("ColPUBLISHERID").Value.ToString
                    Exit For
                End If
            Next
            If ckbAll.Checked = True Then
                For i = 0 To dgvSuggestion.RowCount - 1
                    If dgvSuggestion.Rows(i).Cells("ColPUBLISHERID").Value.ToString = SelectDoner Then
                        dgvSuggestion.Rows(i).Cells(0).Value = True
                        Application.DoEvents()
                    End If
                Next
            End If
            Me.Cursor = Cursors.Default
        End If
    End Sub

    Private Sub lblSplit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles lblSplit.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            ' With unsaved edits, answering Yes leaves everything as it is so the user can go back
            ' and save. Answering No drops the edits: the editor is rebuilt in Edit mode, the
            ' panel is toggled and editmode is cleared.
            If editmode Then
                If MessageBox.Show(getMessage(Me.GetType(), "คุณยังไม่ได้บันทึกการแก้ไขข้อมูล ต้องการกลับไปบันทึกก่อนหรือไม่"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    Me.Cursor = Cursors.Default
                    Exit Sub
                Else
                    Me.Cursor = Cursors.Default
                End If
                ClearControl(GlobalVar.EditMode.Edit)
                ' Panel2 collapses with image index 1 and expands with image index 0; each click
                ' flips between the two states.
                If SplitContainer1.Panel2Collapsed = False Then
                    SplitContainer1.Panel2Collapsed = True
                    lblSplit.ImageIndex = 1
                Else
                    SplitContainer1.Panel2Collapsed = False
                    lblSplit.ImageIndex = 0
                End If
                editmode = False
            Else
                ClearControl(GlobalVar.EditMode.View)
                If SplitContainer1.Panel2Collapsed = False Then
                    SplitContainer1.Panel2Collapsed = True
                    lblSplit.ImageIndex = 1
                Else
                    SplitContainer1.Panel2Collapsed = False
                    lblSplit.ImageIndex = 0
                End If
            End If
            ' Load_Detail runs after either rebuild, so the new editor is filled for the selected
            ' record.
            Load_Detail()
            Me.Cursor = Cursors.Default
        Catch ex As Exception

        End Try

    End Sub

    Private Sub dgvSuggestion_SelectionChanged(ByVal sender As Object, ByVal e As EventArgs) Handles dgvSuggestion.SelectionChanged
        ' Mono raises a selection change while the list is cleared for a reload, with no current
        ' row, and as it adds a row, before the row holds its values.
        If dgvSuggestion.CurrentRow Is Nothing OrElse dgvSuggestion.CurrentRow.Cells("ColACQBIBID").Value Is Nothing Then Exit Sub
        ' ACQBIBID is set before Load_Detail, and Update_Serial later binds it as SGID.
        ACQBIBID = dgvSuggestion.CurrentRow.Cells("ColACQBIBID").Value.ToString
        Load_Detail()
        ' The row's Colquantity cell must hold a value, because ToString on Nothing throws here
        ' after the detail has already loaded.
        curQTY = dgvSuggestion.CurrentRow.Cells("Colquantity").Value.ToString
    End Sub
End Class
