' Edits a 006 fixed-field string in a dialog grid that has one row per character position range.
' getForm fills in a missing leading code and passes the string to set006. set006 picks a material
' abbreviation from the first character and builds the rows from the tag "006" entries in
' ManageFile's CodePosition data. The grid's text editor is read-only, so values change only
' through the cmsCode menu or a per-range popup control. getValue rebuilds the string from
' whatever the grid holds when it is read.
Imports BelsaVik
Imports System.Windows.Forms
Imports System.Linq.Enumerable

Public NotInheritable Class Frm006
    Inherits _inheritForm
    Implements ItfCatControlField

    Private Const formID As Integer = 11

    ''' <summary>
    ''' Set by getForm from the caller's material type; only there is it used, to choose the leading
    ''' code for short input.
    ''' </summary>
    Private _mType As MatType = Nothing

    ''' <summary>
    ''' Material abbreviation chosen by set006 from the first character. It selects which
    ''' CodePosition entries apply (those with a blank Material or a matching one) and which popups
    ''' CellClick opens.
    ''' </summary>
    Private mAbbr As String = ""
    ''' <summary>
    ''' Source of the CodePosition lookup data that drives the rows, the default values and the menu
    ''' items.
    ''' </summary>
    Private mngFile As ManageFile

    Public Sub New()
        InitializeComponent()

        mngFile = New ManageFile
    End Sub

    ''' <summary>
    ''' Input shorter than 18 characters is treated as lacking its leading form-of-material
    ''' character, which is prepended from the material type. For example, a 17-character Books
    ''' string becomes "a" plus those 17 characters. If the type matches no case, the string is
    ''' passed on unchanged. The form itself is returned so the caller can show it.
    ''' </summary>
    Public Function getForm(ByVal data As String, ByVal materialType As MatType) As System.Windows.Forms.Form Implements ItfCatControlField.getForm
        Me._mType = materialType

        If data.Length < 18 Then
            Select Case _mType
                Case MatType.Books
                    data = "a" & data
                Case MatType.ContinuingResources
                    data = "s" & data
                Case MatType.ComputerFiles
                    data = "m" & data
                Case MatType.MapsAndGlobes
                    data = "e" & data
                Case MatType.GraphicMaterial
                    data = "g" & data
                Case MatType.Music
                    data = "c" & data
                Case MatType.Machineresources
                    data = "p" & data
            End Select
        End If

        Me.set006(data)
        Return Me
    End Function

    Public ReadOnly Property getValue() As String Implements ItfCatControlField.getValue
        Get
            Return Me.marshal006()
        End Get
    End Property

#Region "METHOD"

    ''' <summary>
    ''' _006 must hold at least one character, since First throws on an empty string. An unmatched
    ''' first character leaves mAbbr blank and the caption unchanged, so only entries with a blank
    ''' Material are used.
    ''' </summary>
    Private Sub set006(ByVal _006 As String)
        mAbbr = ""

        Select Case First(_006).ToString
            Case "a", "t"
                Me.mAbbr = "BK"
                Me.Text = Me.getMessage("เขตข้อมูล 006 - Books")
            Case "m"
                Me.mAbbr = "CF"
                Me.Text = Me.getMessage("เขตข้อมูล 006 - Computer Files")
            Case "e", "f"
                Me.mAbbr = "MP"
                Me.Text = Me.getMessage("เขตข้อมูล 006 - Maps")
            Case "p"
                Me.mAbbr = "MX"
                Me.Text = Me.getMessage("เขตข้อมูล 006 - Mixed Materials")
            Case "c", "d", "i", "j"
                Me.mAbbr = "MU"
                Me.Text = Me.getMessage("เขตข้อมูล 006 - Music")
            Case "s"
                Me.mAbbr = "CR"
                Me.Text = Me.getMessage("เขตข้อมูล 006 - Continuing Resources")
            Case "g", "k", "o", "r"
                Me.mAbbr = "VM"
                Me.Text = Me.getMessage("เขตข้อมูล 006 - Visual Materials")
        End Select

        ' Grouping by Position and taking the first entry of each group gives exactly one row per
        ' range, however many codes that range has.
        Me.dgvData.Rows.Clear()
        For Each codePos In (mngFile.Data.CodePosition.Where(Function(o) o.TagID = "006").Where(Function(o) o.Material = "" OrElse o.Material = mAbbr).GroupBy(Function(o) o.Position).Select(Function(o) o.First))
            Me.dgvData.Rows.Add(codePos.Position, codePos.PosDesc)
            With Me.dgvData.Rows(Me.dgvData.Rows.Count - 1)

                ' A Position such as "07-10" yields start 7 and end 10, so Mid(_006, 8, 4) is
                ' read; the +1 turns the zero-based position into Mid's one-based index. A
                ' Position with no dash, such as "00", gives start = end = 0 and reads the first
                ' character.
                Dim tempPos = codePos.Position.Split("-")
                Dim temp006 As String = Mid(_006, CInt(First(tempPos)) + 1, CInt(Last(tempPos)) - CInt(First(tempPos)) + 1)

                ' Every code defined for this range. It is a deferred query, so each Count or
                ' index runs it again.
                Dim codeCollection = From c In mngFile.Data.CodePosition.Where(Function(o) o.TagID = "006").Where(Function(o) o.Material = "" OrElse o.Material = mAbbr) Where c.Position = codePos.Position AndAlso c.Code <> ""
                ' A range with exactly one code is locked: its cell is grayed, which CellClick
                ' treats as not editable, and it always shows that code whatever the input held.
                If codeCollection.Count = 1 Then
                    .Cells(Me.ColData.Name).Style.BackColor = Color.LightGray
                    temp006 = codeCollection(0).Code
                Else
                    ' A blank slice with several choices gets a default of the range's width. An
                    ' all-"#" code of that width is preferred, then an all-"|" one, then the first
                    ' code listed. For "07-10" the candidates are "####" and "||||".
                    If temp006.Trim = "" AndAlso codeCollection.Count > 1 Then
                        If (From o In codeCollection Where o.Code = (New String("#"c, CInt(Last(tempPos)) - CInt(First(tempPos)) + 1))).Any Then
                            temp006 = (New String("#"c, CInt(Last(tempPos)) - CInt(First(tempPos)) + 1))
                        ElseIf (From o In codeCollection Where o.Code = (New String("|"c, CInt(Last(tempPos)) - CInt(First(tempPos)) + 1))).Any Then
                            temp006 = (New String("|"c, CInt(Last(tempPos)) - CInt(First(tempPos)) + 1))
                        Else
                            temp006 = codeCollection(0).Code
                        End If
                    End If
                End If

                ' A value that matches a known code is shown as "code - description". marshal006
                ' later keeps only the leading width characters, so the description is dropped
                ' again.
                Dim chkObj = (From o In codeCollection Where o.Code = temp006).FirstOrDefault
                If chkObj IsNot Nothing Then
                    temp006 = chkObj.Code & " - " & chkObj.CodeDesc
                End If
                .Cells(Me.ColData.Name).Value = temp006
            End With
        Next

        ' The positions are zero-padded strings, so ascending string order matches their order in
        ' the field. marshal006 depends on this order when it joins the rows.
        Me.dgvData.Sort(Me.ColPos, System.ComponentModel.ListSortDirection.Ascending)
    End Sub

    ''' <summary>
    ''' Joins, in grid order, the first width characters of each data cell. For row "00" holding "a
    ''' - Books" this takes "a". A shorter or empty cell adds fewer characters, so the result can be
    ''' shorter than the widths add up to.
    ''' </summary>
    Private Function marshal006() As String
        Dim str As String = ""

        For Each row As DataGridViewRow In Me.dgvData.Rows
            Dim keyPos As String() = CStr(row.Cells(Me.ColPos.Name).Value).Split("-")
            Dim currentStr As String = Mid(CStr(row.Cells(Me.ColData.Name).Value), 1, CInt(Last(keyPos)) - CInt(First(keyPos)) + 1)
            str &= currentStr
        Next

        Return str
    End Function

#End Region

#Region "Control Event"

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCancel.Click
        ' Both buttons only set DialogResult, which closes a modal form. Reading the value is left
        ' to the caller through getValue.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub btnSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSave.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub dgvData_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles dgvData.EditingControlShowing
        ' Typing is blocked, so cell values can only come from the menu or the popups below. The
        ' cast expects the column to use a text box editor.
        CType(e.Control, DataGridViewTextBoxEditingControl).ReadOnly = True
    End Sub

    Private Sub dgvData_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvData.CellClick

        '1 Check Row,Column is not Header
        If e.RowIndex = -1 OrElse e.ColumnIndex = -1 Then Exit Sub
        '2 Check Column is ColData
        If e.ColumnIndex <> Me.ColData.Index Then Exit Sub
        '3 Check Disable Current Cell
        If Me.dgvData.CurrentRow.Cells(Me.ColData.Name).Style.BackColor = Color.LightGray Then Exit Sub

        '--- Begin Check Material Class ---
        If mAbbr = "BK" Then
            ' These material and range pairs use a dedicated popup instead of the flat code menu.
            ' Each is passed the cell's first N characters, where N is the range's width.
            If CStr(Me.dgvData.CurrentRow.Cells(Me.ColPos.Name).Value) = "01-04" Then
                Me.BK01_04(Mid(CStr(Me.dgvData.CurrentRow.Cells(Me.ColData.Name).Value), 1, 4))
                Exit Sub
            ElseIf CStr(Me.dgvData.CurrentRow.Cells(Me.ColPos.Name).Value) = "07-10" Then
                Me.BK07_10(Mid(CStr(Me.dgvData.CurrentRow.Cells(Me.ColData.Name).Value), 1, 4))
                Exit Sub
            End If
        ElseIf mAbbr = "CR" Then
            If CStr(Me.dgvData.CurrentRow.Cells(Me.ColPos.Name).Value) = "08-10" Then
                Me.CR08_10(Mid(CStr(Me.dgvData.CurrentRow.Cells(Me.ColData.Name).Value), 1, 3))
                Exit Sub
            End If
        ElseIf mAbbr = "MU" Then
            If CStr(Me.dgvData.CurrentRow.Cells(Me.ColPos.Name).Value) = "07-12" Then
                Me.MU07_12(Mid(CStr(Me.dgvData.CurrentRow.Cells(Me.ColData.Name).Value), 1, 6))
                Exit Sub
            ElseIf CStr(Me.dgvData.CurrentRow.Cells(Me.ColPos.Name).Value) = "13-14" Then
                Me.MU13_14(Mid(CStr(Me.dgvData.CurrentRow.Cells(Me.ColData.Name).Value), 1, 2))
                Exit Sub
            End If
        ElseIf mAbbr = "MP" Then
            If CStr(Me.dgvData.CurrentRow.Cells(Me.ColPos.Name).Value) = "01-04" Then
                Me.MP01_04(Mid(CStr(Me.dgvData.CurrentRow.Cells(Me.ColData.Name).Value), 1, 4))
                Exit Sub
            ElseIf CStr(Me.dgvData.CurrentRow.Cells(Me.ColPos.Name).Value) = "16-17" Then
                Me.MP16_17(Mid(CStr(Me.dgvData.CurrentRow.Cells(Me.ColData.Name).Value), 1, 2))
                Exit Sub
            End If
        ElseIf mAbbr = "VM" Then
            If CStr(Me.dgvData.CurrentRow.Cells(Me.ColPos.Name).Value) = "01-03" Then
                Me.VM01_03(Mid(CStr(Me.dgvData.CurrentRow.Cells(Me.ColData.Name).Value), 1, 3))
                Exit Sub
            End If
        End If
        '--- End Check Material Class ---

        Me.cmsCode.Items.Clear()
        ' All other editable ranges list every code for the current row's position as "code -
        ' description" items, the same text the cells display.
        Me.cmsCode.Items.AddRange((From c In mngFile.Data.CodePosition Where c.TagID = "006" AndAlso (c.Material = "" OrElse c.Material = mAbbr) AndAlso c.Position = CStr(Me.dgvData.CurrentRow.Cells(Me.ColPos.Name).Value) Select New ToolStripMenuItem(c.Code & " - " & c.CodeDesc)).ToArray)

        Me.cmsCode.Show(Me.dgvData, FixedFieldGrid.belowCell(Me.dgvData))
    End Sub

    Private Sub cmsCode_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cmsCode.Opening
        ' Highlights the item whose full text equals the current cell, so the current value is
        ' preselected. A cell holding a raw, unmatched value selects nothing.
        Dim selectItem = (From item As ToolStripMenuItem In Me.cmsCode.Items Where item.Text = CStr(Me.dgvData.CurrentRow.Cells(Me.ColData.Name).Value)).FirstOrDefault

        If selectItem IsNot Nothing Then
            selectItem.Select()
        End If
    End Sub

    Private Sub cmsCode_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles cmsCode.ItemClicked
        ' Ranges starting with "00" hold the leading form-of-material code. Choosing a different
        ' one rebuilds the whole grid from that single character. Every other range then reads
        ' past the end of the string, gets a blank slice and takes its default. Choosing "m - ..."
        ' this way switches the grid to the CF rows with default values.
        If CStr(Me.dgvData.CurrentRow.Cells(Me.ColPos.Name).Value).StartsWith("00") Then
            If CStr(Me.dgvData.CurrentRow.Cells(Me.ColData.Name).Value) <> e.ClickedItem.Text Then
                set006(First(e.ClickedItem.Text))
            End If
        Else
            ' Any other range simply takes the chosen item's text. RefreshEdit updates the
            ' displayed cell.
            Me.dgvData.CurrentRow.Cells(Me.ColData.Name).Value = e.ClickedItem.Text
            Me.dgvData.RefreshEdit()
        End If
    End Sub

#End Region

#Region "Usercontrol"

    ''' <summary>
    ''' Opens the popup for this range, seeded with the current value. When the control raises
    ''' Success, the returned string is written into the data cell of whichever row is current at
    ''' that moment.
    ''' </summary>
    Private Sub BK01_04(ByVal data As String)
        Dim uscCtrl As New Usc006BkIllustration(data)
        Dim popup = New PopupPanel(uscCtrl)

        AddHandler uscCtrl.Success, Sub(values As String)
                                        Me.dgvData.CurrentRow.Cells(Me.ColData.Name).Value = values
                                        Me.dgvData.RefreshEdit()
                                    End Sub

        popup.Show(Me.dgvData, FixedFieldGrid.belowCell(Me.dgvData))
    End Sub

    ''' <summary>
    ''' Same pattern as BK01_04, with a different control for this range's four characters.
    ''' </summary>
    Private Sub BK07_10(ByVal data As String)
        Dim uscCtrl As New Usc006BkContent(data)
        Dim popup = New PopupPanel(uscCtrl)

        AddHandler uscCtrl.Success, Sub(values As String)
                                        Me.dgvData.CurrentRow.Cells(Me.ColData.Name).Value = values
                                        Me.dgvData.RefreshEdit()
                                    End Sub

        popup.Show(Me.dgvData, FixedFieldGrid.belowCell(Me.dgvData))
    End Sub

    ''' <summary>
    ''' Same popup pattern, for the three-character range of continuing resources.
    ''' </summary>
    Private Sub CR08_10(ByVal data As String)
        Dim uscCtrl As New Usc006CrContent(data)
        Dim popup = New PopupPanel(uscCtrl)

        AddHandler uscCtrl.Success, Sub(values As String)
                                        Me.dgvData.CurrentRow.Cells(Me.ColData.Name).Value = values
                                        Me.dgvData.RefreshEdit()
                                    End Sub

        popup.Show(Me.dgvData, FixedFieldGrid.belowCell(Me.dgvData))
    End Sub

    ''' <summary>
    ''' Same popup pattern, for the six-character music range.
    ''' </summary>
    Private Sub MU07_12(ByVal data As String)
        Dim uscCtrl As New Usc006MuAccompany(data)
        Dim popup = New PopupPanel(uscCtrl)

        AddHandler uscCtrl.Success, Sub(values As String)
                                        Me.dgvData.CurrentRow.Cells(Me.ColData.Name).Value = values
                                        Me.dgvData.RefreshEdit()
                                    End Sub

        popup.Show(Me.dgvData, FixedFieldGrid.belowCell(Me.dgvData))
    End Sub

    ''' <summary>
    ''' Same popup pattern, for the two-character music range.
    ''' </summary>
    Private Sub MU13_14(ByVal data As String)
        Dim uscCtrl As New Usc006MuLiterary(data)
        Dim popup = New PopupPanel(uscCtrl)

        AddHandler uscCtrl.Success, Sub(values As String)
                                        Me.dgvData.CurrentRow.Cells(Me.ColData.Name).Value = values
                                        Me.dgvData.RefreshEdit()
                                    End Sub

        popup.Show(Me.dgvData, FixedFieldGrid.belowCell(Me.dgvData))
    End Sub

    ''' <summary>
    ''' Same popup pattern, for the first four-character map range.
    ''' </summary>
    Private Sub MP01_04(ByVal data As String)
        Dim uscCtrl As New Usc006MpRelief(data)
        Dim popup = New PopupPanel(uscCtrl)

        AddHandler uscCtrl.Success, Sub(values As String)
                                        Me.dgvData.CurrentRow.Cells(Me.ColData.Name).Value = values
                                        Me.dgvData.RefreshEdit()
                                    End Sub

        popup.Show(Me.dgvData, FixedFieldGrid.belowCell(Me.dgvData))
    End Sub

    ''' <summary>
    ''' Same popup pattern, for the two-character map range.
    ''' </summary>
    Private Sub MP16_17(ByVal data As String)
        Dim uscCtrl As New Usc006MpSpecialForm(data)
        Dim popup = New PopupPanel(uscCtrl)

        AddHandler uscCtrl.Success, Sub(values As String)
                                        Me.dgvData.CurrentRow.Cells(Me.ColData.Name).Value = values
                                        Me.dgvData.RefreshEdit()
                                    End Sub

        popup.Show(Me.dgvData, FixedFieldGrid.belowCell(Me.dgvData))
    End Sub

    ''' <summary>
    ''' Same popup pattern, for the three-character visual materials range.
    ''' </summary>
    Private Sub VM01_03(ByVal data As String)
        Dim uscCtrl As New Usc006VmRunning(data)
        Dim popup = New PopupPanel(uscCtrl)

        AddHandler uscCtrl.Success, Sub(values As String)
                                        Me.dgvData.CurrentRow.Cells(Me.ColData.Name).Value = values
                                        Me.dgvData.RefreshEdit()
                                    End Sub

        popup.Show(Me.dgvData, FixedFieldGrid.belowCell(Me.dgvData))
    End Sub

#End Region

End Class
