' Hosts the serial check-in screen as a user control: the constructor stores the holding and ISSN,
' then runs Current853, SetVisible, loadHold and loadCheck in that order to fill the view. Toolbar
' items (tsm*), context-menu items (smi*) and buttons call shared operation methods, so several
' entry points trigger the same work. A page combo box and the check-in tab control mirror each
' other's selected index, so combo items and tab pages must be kept in the same order. Bind-item
' defaults come from an XML file, with fixed fallback values when it cannot be read.
Imports System.Data
Imports System.Xml
Imports System.Xml.XPath
Imports System.Data.SqlClient
Imports BelsaVik
Imports BelsaVik.Library
Partial Public Class MCheckin
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Copied from LibConfig when the control is created, so a later change to
    ''' LibConfig.SubfieldCode does not reach an existing instance.
    ''' </summary>
    Private SubfieldCode As String = LibConfig.SubfieldCode
    Private CIC As New SRLCreateCIC
    ''' <summary>
    ''' Holds the "AllCheck" table, which the row-colour handler clears before calling loadCheck
    ''' again.
    ''' </summary>
    Private SrlDS As New DataSet
    Private Fc As New SRLFunction
    Private StrList As String = ""
    Private StrIssue As String = ""
    Private StrStatus As String = ""

    Private IntNoChk As Integer = 0
    Private PageLoad As String = ""
    ''' <summary>
    ''' Starts as a two-element array of empty strings, so indexes 0 and 1 can be read before
    ''' anything is assigned.
    ''' </summary>
    Private LabelLev1() As String = {"", ""}
    ''' <summary>
    ''' The control starts in grid display mode.
    ''' </summary>
    Private Disp As SRLFunction.DisplayMode = SRLFunction.DisplayMode.Grid

    ''' <summary>
    ''' The second panel is collapsed before any data loads, which matches BtnHide's collapsed image
    ''' (index 0). Hold, _ISSN and isAdd are assigned before the four load calls so they are set
    ''' when those calls run. isAdd is optional and defaults to False.
    ''' </summary>
    Public Sub New(ByVal holding As String, ByVal issn As String, Optional ByVal isAdd As Boolean = False)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        SplitContainer1.Panel2Collapsed = True

        Hold = holding
        _ISSN = issn
        Me.isAdd = isAdd
        Current853()
        SetVisible()
        loadHold()
        loadCheck()
    End Sub
    ''' <summary>
    ''' Each operation is reachable from both the toolbar (tsm*) and the context menu (smi*). Both
    ''' handlers in a pair call the same method, so the behaviour cannot drift between menus.
    ''' </summary>
    Private Sub tsmCheckin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmCheckin.Click
        Checkin()
    End Sub

    Private Sub tsmUndoCheck_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmUndoCheck.Click
        UndoCheckin()
    End Sub

    Private Sub tsmAddList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmAddList.Click
        AddList()
    End Sub

    Private Sub tsmReplace_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmReplace.Click
        Replace()
    End Sub
    Private Sub tsmCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmCopy.Click
        Copy()
    End Sub

    Private Sub tsmSupplement_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmSupplement.Click
        Supplement()
    End Sub

    Private Sub tsmIndex_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmIndex.Click
        Index()
    End Sub

    Private Sub tsmDelList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmDelList.Click
        DelList()
    End Sub

    Private Sub tsmModList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmModList.Click
        ModList()
    End Sub

    Private Sub tsmCancelList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmCancelList.Click
        CancelList()
    End Sub

    Private Sub tsmMergeList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmMergeList.Click
        MergeList()
    End Sub

    Private Sub tsmDonate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmDonate.Click
        DonateList()
    End Sub

    Private Sub tsmCancelClaim_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmCancelClaim.Click
        CancelClaim()
    End Sub

    Private Sub smiDonate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles smiDonate.Click
        DonateList()
    End Sub

    Private Sub tsmAddAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmAddAll.Click
        AddAll()
    End Sub

    Private Sub tsmEditPat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmEditPat.Click
        EditPat()
    End Sub

    Private Sub tsmEditCaption_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmEditCaption.Click
        EditCaption()
    End Sub

    ''' <summary>
    ''' tsmLink and tsmMarcBib both call MarcBib, so the two items do the same thing.
    ''' </summary>
    Private Sub tsmLink_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmLink.Click
        MarcBib()
    End Sub

    Private Sub tsmMarcBib_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmMarcBib.Click
        MarcBib()
    End Sub

    Private Sub cmdCheckin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCheckin.Click
        Checkin()
    End Sub


    Private Sub cmdItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdItem.Click
        Item()
    End Sub


    Private Sub smiCheckin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles smiCheckin.Click
        Checkin()
    End Sub

    Private Sub smiUndoCheck_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles smiUndoCheck.Click
        UndoCheckin()
    End Sub

    Private Sub smiItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles smiItem.Click
        Item()
    End Sub


    Private Sub smiAddList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles smiAddList.Click
        AddList()
    End Sub

    Private Sub smiReplace_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles smiReplace.Click
        Replace()
    End Sub

    Private Sub smiSupplement_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles smiSupplement.Click
        Supplement()
    End Sub

    Private Sub smiIndex_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles smiIndex.Click
        Index()
    End Sub

    Private Sub smiCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles smiCopy.Click
        Copy()
    End Sub

    Private Sub smiDelList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles smiDelList.Click
        DelList()
    End Sub

    Private Sub smiModList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles smiModList.Click
        ModList()
    End Sub

    Private Sub smiCancelList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles smiCancelList.Click
        CancelList()
    End Sub

    Private Sub smiCancelMergeList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles smiCancelMergeList.Click
        CancelMerge()
    End Sub
    Private Sub smiMergeList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles smiMergeList.Click
        MergeList()
    End Sub
    Private Sub tsmCancelMergeList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmCancelMergeList.Click
        CancelMerge()
    End Sub

    Private Sub smiCancelClaim_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles smiCancelClaim.Click
        CancelClaim()
    End Sub

    Private Sub smiShowindex_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles smiShowindex.Click
        Me.showindex()
    End Sub

    Private Sub smiLinkImpIndex_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles smiLinkImpIndex.Click
        LinkArticel()
    End Sub

    Private Sub smiSendbind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles smiSendbind.Click
        BindfromCk()
    End Sub

    Private Sub smiCCBind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles smiCCBind.Click
        CancelBind()
    End Sub

    Private Sub smiViewdoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles smiViewdoc.Click
        viewBinddata()
    End Sub

    Private Sub smiEditbind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles smiEditbind.Click
        editbind()
    End Sub

    Private Sub smiCancelBindPrepare_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles smiCancelBindPrepare.Click
        CancelBindPrepare()
    End Sub

    ''' <summary>
    ''' The context-menu path always passes an empty string to CreateBind.
    ''' </summary>
    Private Sub smiCreateBind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles smiCreateBind.Click
        CreateBind("")
    End Sub

    ''' <summary>
    ''' The check-in grid is rebuilt only when the colour dialog returns OK. The AllCheck rows are
    ''' cleared first so the reload starts from an empty table; Cancel leaves the grid untouched.
    ''' </summary>
    Private Sub tsmRowColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmRowColor.Click
        Dim frm As New FrmRowColor
        If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
            SrlDS.Tables("AllCheck").Rows.Clear()
            loadCheck()
        End If
    End Sub

    Private Sub tsmCkReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmCkReport.Click
        ' Both print dialogs receive the holding stored by the constructor, not the page currently
        ' selected.
        Dim frm As New FrmPrintAllCheckin(Hold)
        frm.ShowDialog()

    End Sub

    Private Sub tsmPrintallBind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmPrintallBind.Click
        Dim frm As New FrmPrintAllBind(Hold)
        frm.ShowDialog()
    End Sub

    ''' <summary>
    ''' KeyDown fires before the pressed key changes the text, so typedString is the text as it was
    ''' before this keystroke. The list is dropped down on every key.
    ''' </summary>
    Private Sub CmbGotoPage_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CmbGotoPage.KeyDown
        Dim typedString As String = CmbGotoPage.Text
        CmbGotoPage.DroppedDown = True
        If e.KeyCode = Keys.Back Then
            ' With Backspace, only an exact match counts. In that case itemText equals
            ' typedString, so suggestedText is empty and nothing is appended.
            Dim index As Integer = CmbGotoPage.FindStringExact(typedString)
            If index >= 0 AndAlso CmbGotoPage.Text <> "" Then
                Dim item As Object = CmbGotoPage.Items(index)
                Dim itemText As String = CmbGotoPage.GetItemText(item)
                Dim suggestedText As String = itemText.Substring(typedString.Length)
                CmbGotoPage.Text = typedString & suggestedText
                CmbGotoPage.SelectionStart = typedString.Length
                CmbGotoPage.SelectionLength = suggestedText.Length
                If e.KeyCode = Keys.Enter Then
                    index = CmbGotoPage.FindStringExact(CmbGotoPage.Text)
                    CmbGotoPage.SelectedIndex = index
                    SendKeys.Send(vbTab)
                End If
            Else
                If e.KeyCode = Keys.Enter Then
                    CmbGotoPage.SelectedIndex = -1
                    If LocalSettings.Default.SysCulture.ToLower = "en" Then
                        MessageBox.Show("Can not found checkin page!", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Else
                        MessageBox.Show("ไม่พบรายการที่ต้องการลงทะเบียน", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    End If
                End If
            End If
        Else
            ' FindString returns the first item that starts with the typed text. Example: typed
            ' "Pa" with the item "Page 10" gives suggestedText "ge 10", SelectionStart 2 and
            ' SelectionLength 5. The appended part stays selected, so the next typed character
            ' replaces it.
            Dim index As Integer = CmbGotoPage.FindString(typedString)
            If index >= 0 AndAlso CmbGotoPage.Text <> "" Then
                Dim item As Object = CmbGotoPage.Items(index)
                Dim itemText As String = CmbGotoPage.GetItemText(item)
                Dim suggestedText As String = itemText.Substring(typedString.Length)

                CmbGotoPage.Text = typedString & suggestedText
                CmbGotoPage.SelectionStart = typedString.Length
                CmbGotoPage.SelectionLength = suggestedText.Length
                ' Enter commits only when the full text exactly matches an item. SendKeys then
                ' sends Tab to move focus off the combo box.
                If e.KeyCode = Keys.Enter Then
                    index = CmbGotoPage.FindStringExact(CmbGotoPage.Text)
                    CmbGotoPage.SelectedIndex = index
                    SendKeys.Send(vbTab)
                End If
            Else
                ' Enter with no matching item clears the selection and warns the user. The message
                ' is English when SysCulture is "en" and the local-language text otherwise.
                If e.KeyCode = Keys.Enter Then
                    CmbGotoPage.SelectedIndex = -1
                    If LocalSettings.Default.SysCulture.ToLower = "en" Then
                        MessageBox.Show("Can not found checkin page!", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Else
                        MessageBox.Show("ไม่พบรายการที่ต้องการลงทะเบียน", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    End If
                End If
            End If

        End If

    End Sub

    ''' <summary>
    ''' Combo index N selects tab page N. This relies on the combo items being listed in the same
    ''' order as the tab pages.
    ''' </summary>
    Private Sub CmbGotoPage_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbGotoPage.SelectedIndexChanged
        If tbpCheckin.TabPages.Count > 0 Then
            tbpCheckin.SelectedIndex = CmbGotoPage.SelectedIndex
        End If
    End Sub

    ''' <summary>
    ''' The reverse direction of the sync. The Count check avoids setting an index on an empty combo
    ''' box. Focus goes back to the tab control after the change.
    ''' </summary>
    Private Sub tbpCheckin_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbpCheckin.SelectedIndexChanged
        If CmbGotoPage.Items.Count > 0 Then CmbGotoPage.SelectedIndex = tbpCheckin.SelectedIndex
        tbpCheckin.Focus()
    End Sub

    ''' <summary>
    ''' Toggles the second panel and keeps the button image in step with it: 0 means collapsed, 1
    ''' means shown. The Catch block restores the default cursor if the toggle throws.
    ''' </summary>
    Private Sub BtnHide_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnHide.Click
        Try
            Me.Cursor = Cursors.WaitCursor

            If SplitContainer1.Panel2Collapsed = False Then
                SplitContainer1.Panel2Collapsed = True
                BtnHide.ImageIndex = 0
            Else
                SplitContainer1.Panel2Collapsed = False
                BtnHide.ImageIndex = 1
            End If

            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' Set on mouse-down and cleared on mouse-up, so it is True only while the button is held.
    ''' MouseMove does not read it.
    ''' </summary>
    Dim isMouseDown As Boolean = False

    Private Sub BtnHide_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles BtnHide.MouseDown
        isMouseDown = True
        ' The press point is stored in the button's own coordinates, taken from the mouse event.
        PosX = e.X
        PosY = e.Y
    End Sub

    Private Sub BtnHide_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles BtnHide.MouseMove
    End Sub

    Private Sub BtnHide_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles BtnHide.MouseUp
        isMouseDown = False
    End Sub


    ''' <summary>
    ''' Loads the default item class, collection, location, current location and status for bind
    ''' items. The file path is fixed, relative to the application's directory.
    ''' </summary>
    Private Sub ReadSelectedFile()
        Dim strPathfile As String = My.Application.Info.DirectoryPath
        Dim strfile As String = "\SerialControl\SrlBindItemParamiter.xml"

        Dim objReader As New XmlTextReader(strPathfile & strfile)
        ' With no resolver, external entities and DTDs referenced by the file are not fetched.
        objReader.XmlResolver = Nothing

        Try
            ' The four Read calls advance the reader past the leading nodes so that it sits on the
            ' ItemClass element. ReadElementString then requires ItemClass, Collection, Location,
            ' CurrLocation and Status_Bib as consecutive elements in exactly this order.
            objReader.Read()
            objReader.Read()
            objReader.Read()
            objReader.Read()

            ItemClassSelected = objReader.ReadElementString("ItemClass")
            CollectionSelected = objReader.ReadElementString("Collection")
            LocationSelected = objReader.ReadElementString("Location")
            CurrLocationSelected = objReader.ReadElementString("CurrLocation")
            Status = objReader.ReadElementString("Status_Bib")

            objReader.Close()

        Catch ex As Exception
            objReader.Close()
            ItemClassSelected = "23"
            CollectionSelected = "9"
            LocationSelected = "1"
            CurrLocationSelected = "1"
            Status = "34"
        End Try
    End Sub
End Class
