<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<Global.System.ComponentModel.ToolboxItem(False)> _
Partial Class Usc007CBitDepth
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
        Me.rdb1 = New System.Windows.Forms.RadioButton()
        Me.rdb2 = New System.Windows.Forms.RadioButton()
        Me.rdb3 = New System.Windows.Forms.RadioButton()
        Me.rdb4 = New System.Windows.Forms.RadioButton()
        Me.rdb5 = New System.Windows.Forms.RadioButton()
        Me.nud06_08c = New System.Windows.Forms.NumericUpDown()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnSuccess = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(6, 136)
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
        Me.rdb1.Location = New System.Drawing.Point(10, 8)
        Me.rdb1.Size = New System.Drawing.Size(70, 22)
        Me.rdb1.Name = "rdb1"
        Me.rdb1.Text = "---"
        Me.Controls.Add(Me.rdb1)
        Me.rdb2.Location = New System.Drawing.Point(10, 34)
        Me.rdb2.Size = New System.Drawing.Size(70, 22)
        Me.rdb2.Name = "rdb2"
        Me.rdb2.Text = "|||"
        Me.Controls.Add(Me.rdb2)
        Me.rdb3.Location = New System.Drawing.Point(10, 60)
        Me.rdb3.Size = New System.Drawing.Size(70, 22)
        Me.rdb3.Name = "rdb3"
        Me.rdb3.Text = "mmm"
        Me.Controls.Add(Me.rdb3)
        Me.rdb4.Location = New System.Drawing.Point(10, 86)
        Me.rdb4.Size = New System.Drawing.Size(70, 22)
        Me.rdb4.Name = "rdb4"
        Me.rdb4.Text = "nnn"
        Me.Controls.Add(Me.rdb4)
        Me.rdb5.Location = New System.Drawing.Point(10, 112)
        Me.rdb5.Size = New System.Drawing.Size(70, 22)
        Me.rdb5.Name = "rdb5"
        Me.rdb5.Text = ""
        Me.Controls.Add(Me.rdb5)
        Me.nud06_08c.Location = New System.Drawing.Point(84, 112)
        Me.nud06_08c.Size = New System.Drawing.Size(70, 20)
        Me.nud06_08c.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nud06_08c.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.nud06_08c.Name = "nud06_08c"
        Me.Controls.Add(Me.nud06_08c)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "Usc007CBitDepth"
        Me.Size = New System.Drawing.Size(180, 176)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnSuccess As System.Windows.Forms.Button
    Friend WithEvents rdb1 As System.Windows.Forms.RadioButton
    Friend WithEvents rdb2 As System.Windows.Forms.RadioButton
    Friend WithEvents rdb3 As System.Windows.Forms.RadioButton
    Friend WithEvents rdb4 As System.Windows.Forms.RadioButton
    Friend WithEvents rdb5 As System.Windows.Forms.RadioButton
    Friend WithEvents nud06_08c As System.Windows.Forms.NumericUpDown

End Class
