<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<Global.System.ComponentModel.ToolboxItem(False)> _
Partial Class Usc007FBrailleMusic
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides Dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.cmb1 = New System.Windows.Forms.ComboBox()
        Me.cmb2 = New System.Windows.Forms.ComboBox()
        Me.cmb3 = New System.Windows.Forms.ComboBox()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnSuccess = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(6, 92)
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(162, 31)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.Controls.Add(Me.btnSuccess, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.btnCancel, 1, 0)
        Me.btnSuccess.Name = "btnSuccess"
        Me.btnSuccess.Size = New System.Drawing.Size(75, 25)
        Me.btnSuccess.Text = "OK"
        Me.btnSuccess.UseVisualStyleBackColor = True
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 25)
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        Me.cmb1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb1.Location = New System.Drawing.Point(10, 8)
        Me.cmb1.Size = New System.Drawing.Size(260, 21)
        Me.cmb1.Name = "cmb1"
        Me.cmb1.Items.AddRange(New Object() {"# - No specified braille music format", "a - Bar over bar", "b - Bar by bar", "c - Line over line", "d - Paragraph", "e - Single line", "f - Section by section", "g - Line by line", "h - Open score", "i - Spanner short form scoring", "j - Short form scoring", "k - Outline", "l - Vertical score", "n - Not applicable", "u - Unknown", "z - Other", "| - No attempt to code"})
        Me.Controls.Add(Me.cmb1)
        Me.cmb2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb2.Location = New System.Drawing.Point(10, 36)
        Me.cmb2.Size = New System.Drawing.Size(260, 21)
        Me.cmb2.Name = "cmb2"
        Me.cmb2.Items.AddRange(New Object() {"# - No specified braille music format", "a - Bar over bar", "b - Bar by bar", "c - Line over line", "d - Paragraph", "e - Single line", "f - Section by section", "g - Line by line", "h - Open score", "i - Spanner short form scoring", "j - Short form scoring", "k - Outline", "l - Vertical score", "n - Not applicable", "u - Unknown", "z - Other", "| - No attempt to code"})
        Me.Controls.Add(Me.cmb2)
        Me.cmb3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb3.Location = New System.Drawing.Point(10, 64)
        Me.cmb3.Size = New System.Drawing.Size(260, 21)
        Me.cmb3.Name = "cmb3"
        Me.cmb3.Items.AddRange(New Object() {"# - No specified braille music format", "a - Bar over bar", "b - Bar by bar", "c - Line over line", "d - Paragraph", "e - Single line", "f - Section by section", "g - Line by line", "h - Open score", "i - Spanner short form scoring", "j - Short form scoring", "k - Outline", "l - Vertical score", "n - Not applicable", "u - Unknown", "z - Other", "| - No attempt to code"})
        Me.Controls.Add(Me.cmb3)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "Usc007FBrailleMusic"
        Me.Size = New System.Drawing.Size(280, 132)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnSuccess As System.Windows.Forms.Button
    Friend WithEvents cmb1 As System.Windows.Forms.ComboBox
    Friend WithEvents cmb2 As System.Windows.Forms.ComboBox
    Friend WithEvents cmb3 As System.Windows.Forms.ComboBox

End Class
