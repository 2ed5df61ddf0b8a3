Imports BelsaVik
Partial Public NotInheritable Class FrmMainHoldingSearch
    Inherits BelsaVik._inheritForm
    Implements BelsaVik.ItfHoldingsSearch

    Partial Friend NotInheritable Class ab

        Public iv As FrmMainHoldingSearch
        Public iu As AdvancedControl

        Public Sub New(ByVal arg0 As ab)
            ' Only iu is copied, so iv must be set separately.
            If arg0 IsNot Nothing Then iu = arg0.iu
        End Sub

        ''' <summary>
        ''' สำหรับปุ่ม Boolean สำหรับแยกใส่ใส่พื้นที่สำหรับการค้นหา
        ''' </summary>
        Friend Sub cmdBoolean_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
            Dim tb As TextBox = Me.iu.TextboxBoolean
            ' The menu is shared by all rows, so its Tag records which row's box it fills.
            Me.iv.cmsBoolean.Tag = Me.iu.TextboxBoolean
            Me.iv.cmsBoolean.Show(tb.Parent, Point.Add(tb.Location, New Size(0, tb.Height)), ToolStripDropDownDirection.BelowRight)
        End Sub
        ''' <summary>
        ''' สำหรับปุ่ม Field สำหรับแยกใส่ใส่พื้นที่สำหรับการค้นหา
        ''' </summary>
        Friend Sub cmdField_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
            Dim tb As TextBox = Me.iu.TextboxField
            Me.iv.cmsField.Tag = Me.iu.TextboxField
            Me.iv.cmsField.Show(tb.Parent, Point.Add(tb.Location, New Size(0, tb.Height)), ToolStripDropDownDirection.BelowRight)
        End Sub
        ''' <summary>
        ''' สำหรับปุ่ม Operation สำหรับแยกใส่ใส่พื้นที่สำหรับการค้นหา
        ''' </summary>
        Friend Sub cmdOperation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
            Dim tb As TextBox = Me.iu.TextboxOperation
            Me.iv.cmsOperation.Tag = Me.iu.TextboxOperation
            Me.iv.cmsOperation.Show(tb.Parent, Point.Add(tb.Location, New Size(0, tb.Height)), ToolStripDropDownDirection.BelowRight)
        End Sub
        ''' <summary>
        ''' สำหรับปุ่ม Value สำหรับแยกใส่ใส่พื้นที่สำหรับการค้นหา
        ''' </summary>
        Friend Sub cmdValue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
            Dim tb As TextBox = Me.iu.TextboxValue
            Me.iv.cmsValue.Tag = Me.iu.TextboxValue
            ' Row controls share a two-character suffix at the end of their names, so "txtValue03"
            ' finds "txtOperation03" and, below, "txtField03". Names that break this pattern break
            ' the lookup.
            Dim txt As Control = Me.iv.TableLayoutPanel3.Controls("txtOperation" & Microsoft.VisualBasic.Right(tb.Name, 2))
            Select Case txt.Text
                ' These operators take no value, so any value is cleared and no menu opens.
                Case "Is null", "Is not null"
                    tb.Text = ""
                    Exit Sub
            End Select
            txt = Me.iv.TableLayoutPanel3.Controls("txtField" & Microsoft.VisualBasic.Right(tb.Name, 2))
            ' The field box's Tag holds the AdvSearchFrom source that decides which lookup list,
            ' if any, feeds the value menu.
            Select Case CType(txt.Tag, BelsaVik.AdvSearchFrom)
                Case BelsaVik.AdvSearchFrom.Locations
                    ' Entries with ID "0" are left out. Each item's Tag keeps the ID, while its
                    ' text shows the name.
                    Me.iv.cmsValue.Items.AddRange(Me.iv.listLocation.Where(Function(r) r.LocationID <> "0").Select(Function(r) New ToolStripMenuItem(r.LocationName) With {.Tag = r.LocationID}).ToArray())
                    Me.iv.cmsValue.Show(tb.Parent, Point.Add(tb.Location, New Size(0, tb.Height)), ToolStripDropDownDirection.BelowRight)
                Case BelsaVik.AdvSearchFrom.Language
                    Me.iv.cmsValue.Items.AddRange(Me.iv.listLanguage.Where(Function(r) r.LangCode <> "0").Select(Function(r) New ToolStripMenuItem(r.LangName) With {.Tag = r.LangCode}).ToArray())
                    Me.iv.cmsValue.Show(tb.Parent, Point.Add(tb.Location, New Size(0, tb.Height)), ToolStripDropDownDirection.BelowRight)
                Case Else
                    ' Fields without a lookup list take a typed value instead.
                    Me.iu.TextboxValue.ReadOnly = False
            End Select
        End Sub
        ''' <summary>
        ''' สำหรับปุ่ม Group สำหรับแยกใส่ใส่พื้นที่สำหรับการค้นหา
        ''' </summary>
        Friend Sub cmdGroup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
            Dim tb As TextBox = Me.iu.TextboxGroup
            Me.iv.cmsGroup.Tag = Me.iu.TextboxGroup
            Me.iv.cmsGroup.Show(tb.Parent, Point.Add(tb.Location, New Size(0, tb.Height)), ToolStripDropDownDirection.BelowRight)
        End Sub
    End Class

End Class
