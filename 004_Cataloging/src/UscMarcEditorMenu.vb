' Acts as the toolbar of a MARC record editor tied to one BibID. Some buttons only raise events
' for the hosting editor, while others open dialogs or MDI child forms for the current record
' directly. The upload button sends the record's MARC text to a union catalog after a logon
' dialog. The holdings button loads a serial-control form by reflection from an external
' executable. The grid button saves its toggle in local settings before notifying the host.
Imports BelsaVik

Partial Public Class UscMarcEditorMenu
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Each event forwards a command to the host editor, which owns the record. Of these, only the
    ''' help event is raised by a handler below.
    ''' </summary>
    Public Event MenuOpenDraftFile As MenuOpenDraftFileEventHandler
    Public Event MenuOpenNonMarc As MenuOpenNonMarcEventHandler
    Public Event MenuMoveAuto As MenuMoveAutoEventHandler
    Public Event MenuMoveUp As MenuMoveUpEventHandler
    Public Event MenuMoveDown As MenuMoveDownEventHandler
    Public Event MenuMediaUpload As MenuMediaUploadEventHandler
    Public Event MenuTagInsert As MenuTagInsertEventHandler
    Public Event MenuTagRemove As MenuTagRemoveEventHandler
    Public Event MenuTagRepeat As MenuTagRepeatEventHandler
    Public Event MenuInsertSymbol As MenuInsertSymbolEventHandler
    Public Event MenuTemplateChange As MenuTemplateChangeEventHandler
    Public Event MenuNewRecord As MenuNewRecordEventHandler
    Public Event MenuDeleteRecord As MenuDeleteRecordEventHandler
    Public Event MenuSaveRecord As MenuSaveRecordEventHandler
    Public Event MenuExportRecord As MenuExportRecordEventHandler
    Public Event MenuHelpMarc As MenuHelpMarcEventHandler

    Private Sub btnHistory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHistory.Click
        ' The history dialog is modal and is disposed when it closes.
        Using frm As New FrmBibHistory(Me.BibID)
            frm.ShowDialog(Me)
        End Using
    End Sub
    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        RaiseEvent MenuHelpMarc()
    End Sub
    Private Sub btnUCUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUCUp.Click
        Using frm As New FrmInputBox("ระบบสหบรรณานุกรม", "โปรดกรอกชื่อผู้ใช้และรหัสผ่าน")
        frm.addTextBox("ชื่อผู้ใช้", "", True, New FrmInputBox.FuncCheck(AddressOf GlobalFunction.requireValue), False)
        frm.addTextBox("รหัสผ่าน", "", True, New FrmInputBox.FuncCheck(AddressOf GlobalFunction.requireValue), True)
        If frm.ShowDialog <> Windows.Forms.DialogResult.OK Then Return

        Dim uc As New UnionCatalog
        ' Returns silently if the connection fails, or if logon gives no object or an empty
        ' SessionID.
        If uc.OpenConnection() = False Then Return
        Dim objLogon As lmsservice.LibrarianInfo = uc.getLogon(frm.getResultControl(0).Text, frm.getResultControl(1).Text)
        If objLogon Is Nothing OrElse objLogon.SessionID = "" Then Return

        Dim marcText As String = GlobalFunction.getMarcRecord(Me.BibID, False)

        ' The cursor is restored in Finally even if the save throws.
        Me.Cursor = Cursors.WaitCursor
        Try
        Dim rectype As lmsservice.RecordType
        Dim SystemMessage As String = ""
        Dim bibID2 As String = ""
        ' save2UC reports the record type, a server message and the union-catalog BibID through
        ' its ByRef arguments. Success shows the new BibID and type, and failure shows the server
        ' message.
        If uc.save2UC(objLogon.SessionID, objLogon.LocationID, System.Text.Encoding.UTF8.GetBytes(marcText), rectype, SystemMessage, bibID2) Then
            Dim msg As String = MessageLanguage.getMessage(GetType(FrmMarcEditor), "บันทึกข้อมูลเรียบร้อยแล้ว") & vbNewLine & vbNewLine
            msg &= "UC BibID : " & bibID2 & vbNewLine
            msg &= MessageLanguage.getMessage(GetType(FrmMarcEditor), "ประเภท : {0}", rectype.ToString)
            MessageBox.Show(msg, "", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            MessageBox.Show(SystemMessage, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
        Finally
            Me.Cursor = Cursors.Default
        End Try
        End Using
    End Sub
    Private Sub btnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreview.Click
        ' Does nothing without a BibID. For BibID "B1" it opens the PreviewUrl parameter followed
        ' by "?BibID=B1" with the system's default handler.
        If Me.BibID <> "" Then
            Dim url As String = Parameters.getParam("PreviewUrl")
            System.Diagnostics.Process.Start(url & "?BibID=" + Me.BibID)
        End If
    End Sub
    Private Sub btnHolding_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHolding.Click
        ' Holdings can be edited only for periodical records. Any other material type stops here
        ' with a warning.
        If GlobalFunction.getMatType(Me.BibID) <> MatType.Periodical Then
            MessageBox.Show(MessageLanguage.getMessage(GetType(FrmMarcEditor), "ไม่สามารถแก้ไขได้ เนื่องจากระเบียน ""{0}"" ไม่ใช่วารสารหรือสิ่งพิมพ์ต่อเนื่อง", Me.BibID), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If

        Using frmHoldingList As New FrmHoldingList(Me.BibID)
        ' Cancelling the holding list ends the command.
        If frmHoldingList.ShowDialog <> Windows.Forms.DialogResult.OK Then Return

        ' The assembly is loaded at run time from the SerialControl folder. The form type is named
        ' from the assembly name plus ".FrmMainCheckin".
        Dim ass As System.Reflection.Assembly = System.Reflection.Assembly.LoadFrom(My.Application.Info.DirectoryPath & "\SerialControl\SerialControl.exe")
        Dim tp As System.Type = ass.GetType(ass.GetName.Name & ".FrmMainCheckin")
        ' If the type does not implement ItfMainCheckin, no form opens.
        Dim impl As Boolean = GetType(ItfMainCheckin).IsAssignableFrom(tp)

        If impl Then
            ' Any open instance of the same form type among the main form's MDI children is disposed
            ' before a new one is created.
            For Each con As Form In PublicVar.MainForm.MdiChildren
                If con.GetType Is tp Then
                    con.Dispose()
                End If
            Next

            Dim obj As ItfMainCheckin = Activator.CreateInstance(tp)
            ' An empty holding ID opens the form in Create mode, and any selected holding opens it
            ' in Control mode.
            Dim frm As Form = obj.getForm(Me.BibID, frmHoldingList.getHoldingID, If(frmHoldingList.getHoldingID = "", SerialMode.Create, SerialMode.Control))
            frm.MdiParent = PublicVar.MainForm
            frm.WindowState = FormWindowState.Maximized
            frm.Show()
        End If
        End Using
    End Sub
    Private Sub btnItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnItem.Click
        ' The item list opens as a maximized, non-modal MDI child.
        Dim frm As New FrmItemList
        frm.getForm(Me.BibID)
        frm.MdiParent = PublicVar.MainForm
        frm.WindowState = FormWindowState.Maximized
        frm.Show()
    End Sub
    Private Sub btnGrid_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGrid.Click
        Try
            ' Flips the button's selected state on each click.
            If btnGrid.SelectState Then
                btnGrid.SelectState = False
            Else
                btnGrid.SelectState = True
            End If
            LocalSettings.Default.WorksheetGrid = btnGrid.SelectState
            LocalSettings.Default.Save()
            ' Raised after saving, so the host receives the persisted value. Any exception in this
            ' handler is shown as a warning.
            RaiseEvent MenuGridLineChange(LocalSettings.Default.WorksheetGrid)
        Catch ex As Exception
            MessageBox.Show(MessageLanguage.getMessage(GetType(FrmMarcEditor), "ไม่สามารถกำหนดเส้นตารางได้ เนื่องจาก {0}", ex.ToString), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
End Class
