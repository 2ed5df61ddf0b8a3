' Lets the user pick one element of the report header and restyle it from the tsControl toolbar.
' When control_MouseDown runs for the logo picture box or a header label, it stores that control
' in selectObject. It clears the background of the other header and logo controls and paints the
' chosen one light sky blue; for a label it also shows that label's stored font size in
' tsbfontsize. Toolbar clicks then act on whatever selectObject holds. The logo gets a dock
' position, while three known labels get text alignment and font style changes. Each change is
' mirrored in per-element boolean fields (logo_, title_, no_, date_) that record alignment and
' style.
Imports BelsaVik
Imports BelsaVik.CommonUtil
Imports Microsoft.Reporting.WinForms
Partial Public Class FrmPOAcqMain
    Inherits BelsaVik._inheritForm

#Region "Property"

#End Region

#Region "Method"
    ''' <summary>
    ''' Makes the pressed element the current selection. Any exception is swallowed by the empty
    ''' Catch. In the label branch the Label cast is the first statement, so a sender that is
    ''' neither the logo nor a Label throws before anything changes, and the previous selection and
    ''' highlighting stay as they were.
    ''' </summary>
    Private Sub control_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Try
            ' Compares by reference against the logo field itself, not by Name; every other sender
            ' goes to the Label branch.
            If CType(sender, Control) Is โลโก้หน่วยงาน Then
                selectObject = CType(sender, PictureBox)
                ' Resets the highlight on the children of pnlHeader and pnlLogo so only one
                ' element looks selected. The pnlLogo children are cleared inside the header loop,
                ' so they are reset once per header child, and not at all if pnlHeader has no
                ' children.
                For Each c As Control In Me.pnlHeader.Controls
                    c.BackColor = Color.Transparent
                    For Each m As Control In Me.pnlLogo.Controls
                        m.BackColor = Color.Transparent
                    Next
                Next
                ' Set after the clearing loops; if the selected control is one of the panels'
                ' children, setting it earlier would be overwritten by the reset to Transparent.
                CType(sender, PictureBox).BackColor = Color.LightSkyBlue


            Else
                ' selectObject keeps the Label typed as Object, so tsControl_Click has to cast it
                ' back before using it.
                selectObject = CType(sender, Label)
                For Each c As Control In Me.pnlHeader.Controls
                    c.BackColor = Color.Transparent
                    For Each m As Control In Me.pnlLogo.Controls
                        m.BackColor = Color.Transparent
                    Next
                Next
                CType(sender, Label).BackColor = Color.LightSkyBlue
                ' Shows the selected label's remembered size in the size box. For example,
                ' selecting "เลขที่เอกสาร" puts no_size into tsbfontsize.Text. A label with any
                ' other name leaves the box showing what it showed before.
                Select Case CType(selectObject, Label).Name
                    Case "ชื่อเอกสาร"
                        tsbfontsize.Text = title_size

                    Case "เลขที่เอกสาร"
                        tsbfontsize.Text = no_size

                    Case "วันที่พิมพ์"
                        tsbfontsize.Text = date_size
                End Select

            End If

        Catch ex As Exception

        End Try
    End Sub


#End Region

#Region "Event"

    ''' <summary>
    ''' Applies the clicked toolbar button to selectObject. The Handles clause wires it to the
    ''' alignment buttons and the bold, italic, underline and undo buttons. The sender is cast to
    ''' ToolStripButton and dispatched by its Name.
    ''' </summary>
    Private Sub tsControl_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bold.Click, italic.Click, _
    underline.Click, undo.Click, a_right.Click, a_left.Click, a_center.Click
        Try
            ' The loop variable c is never read, so the body runs once per tsControl item. Each
            ' pass assigns values rather than toggling them, so the repeats end on the same font,
            ' alignment and flags as a single pass.
            For Each c As ToolStripItem In Me.tsControl.Items
                ' When selectObject holds a Label, this PictureBox cast throws
                ' InvalidCastException. As a result, label formatting actually happens in the
                ' Catch block below, which is also where the per-label state fields are kept.
                If CType(Me.selectObject, PictureBox).Name = "โลโก้หน่วยงาน" Then
                    ' For the logo, only the three alignment buttons do anything; bold, italic,
                    ' underline and undo leave it unchanged. Each alignment sets exactly one of
                    ' logo_l, logo_c and logo_r to True.
                    If CType(sender, ToolStripButton).Name = "a_left" Then
                        CType(Me.selectObject, PictureBox).Dock = DockStyle.Left
                        logo_l = True
                        logo_c = False
                        logo_r = False
                    End If
                    If CType(sender, ToolStripButton).Name = "a_right" Then
                        CType(Me.selectObject, PictureBox).Dock = DockStyle.Right
                        logo_l = False
                        logo_c = False
                        logo_r = True
                    End If
                    If CType(sender, ToolStripButton).Name = "a_center" Then
                        ' Centre is expressed as DockStyle.Fill, so the picture box takes all the
                        ' remaining space of its parent rather than a fixed centred slot.
                        CType(Me.selectObject, PictureBox).Dock = DockStyle.Fill
                        logo_l = False
                        logo_c = True
                        logo_r = False
                    End If
                Else
                    If CType(sender, ToolStripButton).Name = "a_left" Then
                        CType(Me.selectObject, Label).TextAlign = ContentAlignment.TopLeft

                    End If
                    If CType(sender, ToolStripButton).Name = "a_right" Then
                        CType(Me.selectObject, Label).TextAlign = ContentAlignment.TopRight

                    End If
                    If CType(sender, ToolStripButton).Name = "a_center" Then
                        CType(Me.selectObject, Label).TextAlign = ContentAlignment.TopCenter

                    End If
                    If CType(sender, ToolStripButton).Name = "bold" Then
                        ' New Font(prototype, style) keeps the family and size but replaces the
                        ' whole style. So in this branch bold is applied alone and any italic or
                        ' underline is dropped; no state fields are updated here.
                        CType(Me.selectObject, Label).Font = New Font(CType(Me.selectObject, Label).Font, FontStyle.Bold)

                    End If
                    If CType(sender, ToolStripButton).Name = "italic" Then
                        CType(Me.selectObject, Label).Font = New Font(CType(Me.selectObject, Label).Font, FontStyle.Italic)

                    End If
                    If CType(sender, ToolStripButton).Name = "underline" Then
                        CType(Me.selectObject, Label).Font = New Font(CType(Me.selectObject, Label).Font, FontStyle.Underline)

                    End If
                    If CType(sender, ToolStripButton).Name = "undo" Then
                        CType(Me.selectObject, Label).Font = New Font(CType(Me.selectObject, Label).Font, FontStyle.Regular)

                    End If
                End If
            Next
        Catch ex As Exception
            ' Label path, reached through the failed PictureBox cast above. As in the Try loop,
            ' the body repeats once per toolbar item with the same result each time.
            For Each c As ToolStripItem In Me.tsControl.Items
                ' Each of the three recognised label names has its own fields: alignment flags
                ' ending _l, _c and _r, style flags ending _reg, _bold, _italic and _under, and a
                ' stored size. A label with any other name falls through the Select and is not
                ' changed.
                Select Case CType(selectObject, Label).Name
                    Case "ชื่อเอกสาร"
                        ' Each alignment button sets TextAlign on the top row and leaves exactly
                        ' one of title_l, title_c and title_r True, so later code can read the
                        ' chosen alignment from the flags.
                        If CType(sender, ToolStripButton).Name = "a_left" Then
                            CType(Me.selectObject, Label).TextAlign = ContentAlignment.TopLeft
                            title_l = True
                            title_c = False
                            title_r = False
                        End If

                        If CType(sender, ToolStripButton).Name = "a_right" Then
                            CType(Me.selectObject, Label).TextAlign = ContentAlignment.TopRight
                            title_l = False
                            title_c = False
                            title_r = True
                        End If

                        If CType(sender, ToolStripButton).Name = "a_center" Then
                            CType(Me.selectObject, Label).TextAlign = ContentAlignment.TopCenter
                            title_l = False
                            title_c = True
                            title_r = False
                        End If

                        ' Each New Font replaces the style, so the three checks run in order and
                        ' the last one that matches wins. With only italic set, the result is
                        ' Bold|Italic. With only underline set, the first check gives Bold and the
                        ' second gives Bold|Underline. With both set, the third check gives
                        ' Bold|Italic|Underline.
                        If CType(sender, ToolStripButton).Name = "bold" Then
                            If title_italic Then
                                CType(Me.selectObject, Label).Font = New Font(CType(Me.selectObject, Label).Font, FontStyle.Bold Or FontStyle.Italic)
                            Else
                                CType(Me.selectObject, Label).Font = New Font(CType(Me.selectObject, Label).Font, FontStyle.Bold)
                            End If

                            If title_under Then
                                CType(Me.selectObject, Label).Font = New Font(CType(Me.selectObject, Label).Font, FontStyle.Bold Or FontStyle.Underline)
                            End If
                            If title_italic And title_under Then
                                CType(Me.selectObject, Label).Font = New Font(CType(Me.selectObject, Label).Font, FontStyle.Bold Or FontStyle.Italic Or FontStyle.Underline)
                            End If
                            ' Clicking bold again leaves the label bold. No button removes a
                            ' single style; only undo clears them, and only this bold branch
                            ' clears title_reg.
                            title_reg = False
                            title_bold = True
                        End If

                        ' Same pattern keyed on title_bold and title_under. With only bold set,
                        ' the result is Bold|Italic. With only underline set, it is Italic then
                        ' Italic|Underline. With both set, it is all three styles.
                        If CType(sender, ToolStripButton).Name = "italic" Then
                            If title_bold Then
                                CType(Me.selectObject, Label).Font = New Font(CType(Me.selectObject, Label).Font, FontStyle.Bold Or FontStyle.Italic)
                            Else
                                CType(Me.selectObject, Label).Font = New Font(CType(Me.selectObject, Label).Font, FontStyle.Italic)
                            End If
                            If title_under Then
                                CType(Me.selectObject, Label).Font = New Font(CType(Me.selectObject, Label).Font, FontStyle.Italic Or FontStyle.Underline)
                            End If
                            If title_bold And title_under Then
                                CType(Me.selectObject, Label).Font = New Font(CType(Me.selectObject, Label).Font, FontStyle.Bold Or FontStyle.Italic Or FontStyle.Underline)
                            End If
                            ' Unlike the bold branch, title_reg is not touched here, so it can
                            ' stay True after italic is applied.
                            title_italic = True
                        End If

                        ' The flags checked here are bold and italic, and the final check again
                        ' produces all three styles when both are set. With only italic set, the
                        ' second check gives Italic|Underline.
                        If CType(sender, ToolStripButton).Name = "underline" Then
                            If title_bold Then
                                CType(Me.selectObject, Label).Font = New Font(CType(Me.selectObject, Label).Font, FontStyle.Bold Or FontStyle.Underline)
                            Else
                                CType(Me.selectObject, Label).Font = New Font(CType(Me.selectObject, Label).Font, FontStyle.Underline)
                            End If
                            If title_italic Then
                                CType(Me.selectObject, Label).Font = New Font(CType(Me.selectObject, Label).Font, FontStyle.Italic Or FontStyle.Underline)
                            End If
                            If title_bold And title_italic Then
                                CType(Me.selectObject, Label).Font = New Font(CType(Me.selectObject, Label).Font, FontStyle.Bold Or FontStyle.Italic Or FontStyle.Underline)
                            End If
                            title_under = True
                        End If

                        ' The one way to drop styles: it sets the font to Regular and resets all
                        ' four style flags. Alignment flags and the stored size are kept.
                        If CType(sender, ToolStripButton).Name = "undo" Then
                            CType(Me.selectObject, Label).Font = New Font(CType(Me.selectObject, Label).Font, FontStyle.Regular)
                            title_reg = True
                            title_bold = False
                            title_italic = False
                            title_under = False

                        End If
                        ' Compares against the size box's name. None of the buttons in the Handles
                        ' clause has that name, so for those clicks this block does nothing.
                        If CType(sender, ToolStripButton).Name = "tsbfontsize" Then

                            Me.tsbfontsize.SelectedItem = title_size

                        End If

                    ' Same logic as the "ชื่อเอกสาร" case, with every state change written to the
                    ' no_ fields instead of the title_ fields.
                    Case "เลขที่เอกสาร"
                        If CType(sender, ToolStripButton).Name = "a_left" Then
                            CType(Me.selectObject, Label).TextAlign = ContentAlignment.TopLeft
                            no_l = True
                            no_c = False
                            no_r = False
                        End If

                        If CType(sender, ToolStripButton).Name = "a_right" Then
                            CType(Me.selectObject, Label).TextAlign = ContentAlignment.TopRight
                            no_l = False
                            no_c = False
                            no_r = True
                        End If

                        If CType(sender, ToolStripButton).Name = "a_center" Then
                            CType(Me.selectObject, Label).TextAlign = ContentAlignment.TopCenter
                            no_l = False
                            no_c = True
                            no_r = False
                        End If

                        ' With no_italic False and no_under True, the label first becomes Bold and
                        ' then Bold|Underline. no_bold becomes True, so a later italic click
                        ' produces all three styles.
                        If CType(sender, ToolStripButton).Name = "bold" Then
                            If no_italic Then
                                CType(Me.selectObject, Label).Font = New Font(CType(Me.selectObject, Label).Font, FontStyle.Bold Or FontStyle.Italic)
                            Else
                                CType(Me.selectObject, Label).Font = New Font(CType(Me.selectObject, Label).Font, FontStyle.Bold)
                            End If

                            If no_under Then
                                CType(Me.selectObject, Label).Font = New Font(CType(Me.selectObject, Label).Font, FontStyle.Bold Or FontStyle.Underline)
                            End If
                            If no_italic And no_under Then
                                CType(Me.selectObject, Label).Font = New Font(CType(Me.selectObject, Label).Font, FontStyle.Bold Or FontStyle.Italic Or FontStyle.Underline)
                            End If
                            no_reg = False
                            no_bold = True
                        End If

                        ' The checks read no_bold and no_under as they stand before this click;
                        ' no_italic is set only after the font is built.
                        If CType(sender, ToolStripButton).Name = "italic" Then
                            If no_bold Then
                                CType(Me.selectObject, Label).Font = New Font(CType(Me.selectObject, Label).Font, FontStyle.Bold Or FontStyle.Italic)
                            Else
                                CType(Me.selectObject, Label).Font = New Font(CType(Me.selectObject, Label).Font, FontStyle.Italic)
                            End If
                            If no_under Then
                                CType(Me.selectObject, Label).Font = New Font(CType(Me.selectObject, Label).Font, FontStyle.Italic Or FontStyle.Underline)
                            End If
                            If no_bold And no_under Then
                                CType(Me.selectObject, Label).Font = New Font(CType(Me.selectObject, Label).Font, FontStyle.Bold Or FontStyle.Italic Or FontStyle.Underline)
                            End If
                            no_italic = True
                        End If

                        ' Here no_bold and no_italic decide the combination; no_under is set
                        ' afterwards, so repeated clicks give the same font.
                        If CType(sender, ToolStripButton).Name = "underline" Then
                            If no_bold Then
                                CType(Me.selectObject, Label).Font = New Font(CType(Me.selectObject, Label).Font, FontStyle.Bold Or FontStyle.Underline)
                            Else
                                CType(Me.selectObject, Label).Font = New Font(CType(Me.selectObject, Label).Font, FontStyle.Underline)
                            End If
                            If no_italic Then
                                CType(Me.selectObject, Label).Font = New Font(CType(Me.selectObject, Label).Font, FontStyle.Italic Or FontStyle.Underline)
                            End If
                            If no_bold And no_italic Then
                                CType(Me.selectObject, Label).Font = New Font(CType(Me.selectObject, Label).Font, FontStyle.Bold Or FontStyle.Italic Or FontStyle.Underline)
                            End If
                            no_under = True
                        End If

                        ' Resets the four no_ style flags together, so the next bold, italic or
                        ' underline click starts from a single style.
                        If CType(sender, ToolStripButton).Name = "undo" Then
                            CType(Me.selectObject, Label).Font = New Font(CType(Me.selectObject, Label).Font, FontStyle.Regular)
                            no_reg = True
                            no_bold = False
                            no_italic = False
                            no_under = False

                        End If

                        ' Would restore no_size into the size box, but no button in the Handles
                        ' clause carries this name.
                        If CType(sender, ToolStripButton).Name = "tsbfontsize" Then

                            Me.tsbfontsize.SelectedItem = no_size

                        End If

                    ' Same logic as the other two label cases, with the state kept in the date_
                    ' fields.
                    Case "วันที่พิมพ์"
                        If CType(sender, ToolStripButton).Name = "a_left" Then
                            CType(Me.selectObject, Label).TextAlign = ContentAlignment.TopLeft
                            date_l = True
                            date_c = False
                            date_r = False
                        End If

                        If CType(sender, ToolStripButton).Name = "a_right" Then
                            CType(Me.selectObject, Label).TextAlign = ContentAlignment.TopRight
                            date_l = False
                            date_c = False
                            date_r = True
                        End If

                        If CType(sender, ToolStripButton).Name = "a_center" Then
                            CType(Me.selectObject, Label).TextAlign = ContentAlignment.TopCenter
                            date_l = False
                            date_c = True
                            date_r = False
                        End If

                        ' For example, with date_italic True and date_under True, the font steps
                        ' through Bold|Italic and Bold|Underline and ends as
                        ' Bold|Italic|Underline. Then date_bold is set and date_reg cleared.
                        If CType(sender, ToolStripButton).Name = "bold" Then
                            If date_italic Then
                                CType(Me.selectObject, Label).Font = New Font(CType(Me.selectObject, Label).Font, FontStyle.Bold Or FontStyle.Italic)
                            Else
                                CType(Me.selectObject, Label).Font = New Font(CType(Me.selectObject, Label).Font, FontStyle.Bold)
                            End If

                            If date_under Then
                                CType(Me.selectObject, Label).Font = New Font(CType(Me.selectObject, Label).Font, FontStyle.Bold Or FontStyle.Underline)
                            End If
                            If date_italic And date_under Then
                                CType(Me.selectObject, Label).Font = New Font(CType(Me.selectObject, Label).Font, FontStyle.Bold Or FontStyle.Italic Or FontStyle.Underline)
                            End If
                            date_reg = False
                            date_bold = True
                        End If

                        ' With date_bold True and date_under False, only the first check applies,
                        ' giving Bold|Italic. date_reg is left unchanged.
                        If CType(sender, ToolStripButton).Name = "italic" Then
                            If date_bold Then
                                CType(Me.selectObject, Label).Font = New Font(CType(Me.selectObject, Label).Font, FontStyle.Bold Or FontStyle.Italic)
                            Else
                                CType(Me.selectObject, Label).Font = New Font(CType(Me.selectObject, Label).Font, FontStyle.Italic)
                            End If
                            If date_under Then
                                CType(Me.selectObject, Label).Font = New Font(CType(Me.selectObject, Label).Font, FontStyle.Italic Or FontStyle.Underline)
                            End If
                            If date_bold And date_under Then
                                CType(Me.selectObject, Label).Font = New Font(CType(Me.selectObject, Label).Font, FontStyle.Bold Or FontStyle.Italic Or FontStyle.Underline)
                            End If
                            date_italic = True
                        End If

                        ' With date_bold False and date_italic False, the label becomes Underline
                        ' alone. date_under is then set, so a later bold click produces
                        ' Bold|Underline.
                        If CType(sender, ToolStripButton).Name = "underline" Then
                            If date_bold Then
                                CType(Me.selectObject, Label).Font = New Font(CType(Me.selectObject, Label).Font, FontStyle.Bold Or FontStyle.Underline)
                            Else
                                CType(Me.selectObject, Label).Font = New Font(CType(Me.selectObject, Label).Font, FontStyle.Underline)
                            End If
                            If date_italic Then
                                CType(Me.selectObject, Label).Font = New Font(CType(Me.selectObject, Label).Font, FontStyle.Italic Or FontStyle.Underline)
                            End If
                            If date_bold And date_italic Then
                                CType(Me.selectObject, Label).Font = New Font(CType(Me.selectObject, Label).Font, FontStyle.Bold Or FontStyle.Italic Or FontStyle.Underline)
                            End If
                            date_under = True
                        End If

                        ' Returns the date label to Regular and clears all four date_ style flags,
                        ' leaving date_l, date_c and date_r as they were.
                        If CType(sender, ToolStripButton).Name = "undo" Then
                            CType(Me.selectObject, Label).Font = New Font(CType(Me.selectObject, Label).Font, FontStyle.Regular)
                            date_reg = True
                            date_bold = False
                            date_italic = False
                            date_under = False

                        End If

                        ' Would restore date_size into the size box, but the buttons in the
                        ' Handles clause have other names, so this block does nothing for them.
                        If CType(sender, ToolStripButton).Name = "tsbfontsize" Then

                            Me.tsbfontsize.SelectedItem = date_size

                        End If

                End Select
            Next
        End Try
    End Sub

#End Region
End Class
