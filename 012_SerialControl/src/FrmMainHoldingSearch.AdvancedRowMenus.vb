' Opens the owning search form's shared drop-down menus beneath the textboxes of one
' advanced-search row, one handler per row button. Each handler stores the row's target textbox in
' the menu's Tag before showing it, so the menu records which box it was opened for. SearchForm
' and Row must both be set before any handler runs.
Imports BelsaVik
Partial Public NotInheritable Class FrmMainHoldingSearch
    Inherits BelsaVik._inheritForm
    Implements BelsaVik.ItfHoldingsSearch

    Partial Friend NotInheritable Class AdvancedRowMenus

        Public SearchForm As FrmMainHoldingSearch
        ''' <summary>
        ''' The row whose textboxes the handlers anchor to and tag the menus with.
        ''' </summary>
        Public Row As AdvancedControl

        ''' <summary>
        ''' Creating with Nothing leaves both fields unset.
        ''' </summary>
        Public Sub New(ByVal other As AdvancedRowMenus)
            ' Only Row is copied, so SearchForm must be set separately.
            If other IsNot Nothing Then Row = other.Row
        End Sub

        ''' <summary>
        ''' สำหรับปุ่ม Boolean สำหรับแยกใส่ใส่พื้นที่สำหรับการค้นหา
        ''' </summary>
        Friend Sub cmdBoolean_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
            Dim tb As TextBox = Me.Row.TextboxBoolean
            Me.SearchForm.cmsBoolean.Tag = Me.Row.TextboxBoolean
            ' Point.Add offsets the box's location by its height, so the menu opens at its
            ' bottom-left corner; a box at (10,40) that is 20 high gives (10,60) in the parent's
            ' coordinates.
            Me.SearchForm.cmsBoolean.Show(tb.Parent, Point.Add(tb.Location, New Size(0, tb.Height)), ToolStripDropDownDirection.BelowRight)
        End Sub
        ''' <summary>
        ''' สำหรับปุ่ม Field สำหรับแยกใส่ใส่พื้นที่สำหรับการค้นหา
        ''' </summary>
        Friend Sub cmdField_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
            Dim tb As TextBox = Me.Row.TextboxField
            Me.SearchForm.cmsField.Tag = Me.Row.TextboxField
            ' Same placement as the Boolean menu, but with the field menu and box.
            Me.SearchForm.cmsField.Show(tb.Parent, Point.Add(tb.Location, New Size(0, tb.Height)), ToolStripDropDownDirection.BelowRight)
        End Sub
        ''' <summary>
        ''' สำหรับปุ่ม Operation สำหรับแยกใส่ใส่พื้นที่สำหรับการค้นหา
        ''' </summary>
        Friend Sub cmdOperation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
            Dim tb As TextBox = Me.Row.TextboxOperation
            Me.SearchForm.cmsOperation.Tag = Me.Row.TextboxOperation
            ' Same placement, using the operation menu and this row's operation box.
            Me.SearchForm.cmsOperation.Show(tb.Parent, Point.Add(tb.Location, New Size(0, tb.Height)), ToolStripDropDownDirection.BelowRight)
        End Sub
        ''' <summary>
        ''' สำหรับปุ่ม Value สำหรับแยกใส่ใส่พื้นที่สำหรับการค้นหา
        ''' </summary>
        Friend Sub cmdValue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
            Dim tb As TextBox = Me.Row.TextboxValue
            Me.SearchForm.cmsValue.Tag = Me.Row.TextboxValue
            ' Sibling boxes are found by the value box's last two name characters, e.g.
            ' "txtValue03" gives "03" and looks up "txtOperation03"; both must sit in
            ' TableLayoutPanel3 with matching suffixes.
            Dim txt As Control = Me.SearchForm.TableLayoutPanel3.Controls("txtOperation" & Microsoft.VisualBasic.Right(tb.Name, 2))
            Select Case txt.Text
                ' A null test takes no value, so the box is cleared and no menu opens.
                Case "Is null", "Is not null"
                    tb.Text = ""
                    Exit Sub
            End Select
            txt = Me.SearchForm.TableLayoutPanel3.Controls("txtField" & Microsoft.VisualBasic.Right(tb.Name, 2))
            ' The chosen field's Tag decides the source: locations or languages fill the menu,
            ' with entries whose ID is "0" skipped.
            Select Case CType(txt.Tag, BelsaVik.AdvSearchFrom)
                Case BelsaVik.AdvSearchFrom.Locations
                    Me.SearchForm.cmsValue.Items.AddRange(Me.SearchForm.listLocation.Where(Function(r) r.LocationID <> "0").Select(Function(r) New ToolStripMenuItem(r.LocationName) With {.Tag = r.LocationID}).ToArray())
                    Me.SearchForm.cmsValue.Show(tb.Parent, Point.Add(tb.Location, New Size(0, tb.Height)), ToolStripDropDownDirection.BelowRight)
                Case BelsaVik.AdvSearchFrom.Language
                    Me.SearchForm.cmsValue.Items.AddRange(Me.SearchForm.listLanguage.Where(Function(r) r.LangCode <> "0").Select(Function(r) New ToolStripMenuItem(r.LangName) With {.Tag = r.LangCode}).ToArray())
                    Me.SearchForm.cmsValue.Show(tb.Parent, Point.Add(tb.Location, New Size(0, tb.Height)), ToolStripDropDownDirection.BelowRight)
                ' Other fields get no menu; the value box becomes editable for typing.
                Case Else
                    Me.Row.TextboxValue.ReadOnly = False
            End Select
        End Sub
        ''' <summary>
        ''' สำหรับปุ่ม Group สำหรับแยกใส่ใส่พื้นที่สำหรับการค้นหา
        ''' </summary>
        Friend Sub cmdGroup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
            Dim tb As TextBox = Me.Row.TextboxGroup
            Me.SearchForm.cmsGroup.Tag = Me.Row.TextboxGroup
            ' Same placement, using the group menu and this row's group box.
            Me.SearchForm.cmsGroup.Show(tb.Parent, Point.Add(tb.Location, New Size(0, tb.Height)), ToolStripDropDownDirection.BelowRight)
        End Sub
    End Class

End Class
