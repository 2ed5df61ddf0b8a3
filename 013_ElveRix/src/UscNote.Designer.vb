<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UscNote
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UscNote))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.dtpExpire = New System.Windows.Forms.DateTimePicker()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtSearch = New System.Windows.Forms.TextBox()
        Me.cmbFilter = New System.Windows.Forms.ComboBox()
        Me.btnSearch = New System.Windows.Forms.Button()
        Me.txtNote = New System.Windows.Forms.TextBox()
        Me.rdbPrivate = New System.Windows.Forms.RadioButton()
        Me.btnAdd = New System.Windows.Forms.Button()
        Me.rdbPublic = New System.Windows.Forms.RadioButton()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.lnkPublic = New System.Windows.Forms.LinkLabel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.rdbAsc = New System.Windows.Forms.RadioButton()
        Me.rdbDesc = New System.Windows.Forms.RadioButton()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Padding = New System.Windows.Forms.Padding(0, 4, 0, 0)
        Me.Label1.Size = New System.Drawing.Size(467, 20)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Insert note text and select public/privacy access the note and it will show belo" & _
    "w."
        '
        'dtpExpire
        '
        Me.TableLayoutPanel3.SetColumnSpan(Me.dtpExpire, 3)
        Me.dtpExpire.Dock = System.Windows.Forms.DockStyle.Top
        Me.dtpExpire.Location = New System.Drawing.Point(422, 3)
        Me.dtpExpire.Name = "dtpExpire"
        Me.dtpExpire.Size = New System.Drawing.Size(156, 23)
        Me.dtpExpire.TabIndex = 0
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(344, 3)
        Me.Label3.Margin = New System.Windows.Forms.Padding(3)
        Me.Label3.Name = "Label3"
        Me.Label3.Padding = New System.Windows.Forms.Padding(0, 4, 0, 0)
        Me.Label3.Size = New System.Drawing.Size(72, 20)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Expire date"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Silver
        Me.TableLayoutPanel2.SetColumnSpan(Me.Label2, 5)
        Me.Label2.Cursor = System.Windows.Forms.Cursors.SizeNESW
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label2.Location = New System.Drawing.Point(3, 4)
        Me.Label2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(575, 1)
        Me.Label2.TabIndex = 2
        '
        'txtSearch
        '
        Me.txtSearch.Dock = System.Windows.Forms.DockStyle.Top
        Me.txtSearch.Location = New System.Drawing.Point(3, 8)
        Me.txtSearch.Name = "txtSearch"
        Me.txtSearch.Size = New System.Drawing.Size(259, 23)
        Me.txtSearch.TabIndex = 1
        '
        'cmbFilter
        '
        Me.cmbFilter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFilter.FormattingEnabled = True
        Me.cmbFilter.Items.AddRange(New Object() {"All"})
        Me.cmbFilter.Location = New System.Drawing.Point(268, 8)
        Me.cmbFilter.Name = "cmbFilter"
        Me.cmbFilter.Size = New System.Drawing.Size(153, 24)
        Me.cmbFilter.TabIndex = 2
        '
        'btnSearch
        '
        Me.btnSearch.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me.btnSearch.Image = CType(resources.GetObject("btnSearch.Image"), System.Drawing.Image)
        Me.btnSearch.Location = New System.Drawing.Point(546, 7)
        Me.btnSearch.Margin = New System.Windows.Forms.Padding(3, 2, 3, 3)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(32, 26)
        Me.btnSearch.TabIndex = 1
        Me.btnSearch.UseVisualStyleBackColor = False
        '
        'txtNote
        '
        Me.txtNote.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtNote.Location = New System.Drawing.Point(3, 3)
        Me.txtNote.Multiline = True
        Me.txtNote.Name = "txtNote"
        Me.TableLayoutPanel3.SetRowSpan(Me.txtNote, 2)
        Me.txtNote.Size = New System.Drawing.Size(335, 55)
        Me.txtNote.TabIndex = 1
        '
        'rdbPrivate
        '
        Me.rdbPrivate.AutoSize = True
        Me.rdbPrivate.Checked = True
        Me.rdbPrivate.Location = New System.Drawing.Point(344, 35)
        Me.rdbPrivate.Margin = New System.Windows.Forms.Padding(3, 6, 3, 3)
        Me.rdbPrivate.Name = "rdbPrivate"
        Me.rdbPrivate.Size = New System.Drawing.Size(65, 20)
        Me.rdbPrivate.TabIndex = 1
        Me.rdbPrivate.TabStop = True
        Me.rdbPrivate.Text = "Private"
        Me.rdbPrivate.UseVisualStyleBackColor = True
        '
        'btnAdd
        '
        Me.btnAdd.Location = New System.Drawing.Point(486, 32)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(91, 26)
        Me.btnAdd.TabIndex = 1
        Me.btnAdd.Text = "Fill note"
        Me.btnAdd.UseVisualStyleBackColor = True
        '
        'rdbPublic
        '
        Me.rdbPublic.AutoSize = True
        Me.rdbPublic.Location = New System.Drawing.Point(422, 39)
        Me.rdbPublic.Margin = New System.Windows.Forms.Padding(3, 10, 0, 3)
        Me.rdbPublic.Name = "rdbPublic"
        Me.rdbPublic.Size = New System.Drawing.Size(14, 13)
        Me.rdbPublic.TabIndex = 2
        Me.rdbPublic.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.AutoScroll = True
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 117)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(581, 285)
        Me.Panel2.TabIndex = 2
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.AutoSize = True
        Me.TableLayoutPanel3.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel3.ColumnCount = 5
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.Controls.Add(Me.lnkPublic, 3, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.dtpExpire, 2, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.btnAdd, 4, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.Label3, 1, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.rdbPublic, 2, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.rdbPrivate, 1, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.txtNote, 0, 0)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(0, 20)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 2
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(581, 61)
        Me.TableLayoutPanel3.TabIndex = 0
        '
        'lnkPublic
        '
        Me.lnkPublic.AutoSize = True
        Me.lnkPublic.Location = New System.Drawing.Point(439, 37)
        Me.lnkPublic.Margin = New System.Windows.Forms.Padding(3, 8, 3, 3)
        Me.lnkPublic.Name = "lnkPublic"
        Me.lnkPublic.Size = New System.Drawing.Size(41, 16)
        Me.lnkPublic.TabIndex = 13
        Me.lnkPublic.TabStop = True
        Me.lnkPublic.Text = "Public"
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.AutoSize = True
        Me.TableLayoutPanel2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel2.ColumnCount = 5
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.Controls.Add(Me.rdbAsc, 2, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.rdbDesc, 3, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Label2, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.cmbFilter, 1, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.txtSearch, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.btnSearch, 4, 1)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(0, 81)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 2
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(581, 36)
        Me.TableLayoutPanel2.TabIndex = 0
        '
        'rdbAsc
        '
        Me.rdbAsc.AutoSize = True
        Me.rdbAsc.Location = New System.Drawing.Point(427, 8)
        Me.rdbAsc.Name = "rdbAsc"
        Me.rdbAsc.Padding = New System.Windows.Forms.Padding(0, 4, 0, 0)
        Me.rdbAsc.Size = New System.Drawing.Size(50, 24)
        Me.rdbAsc.TabIndex = 2
        Me.rdbAsc.Text = "ASC"
        Me.rdbAsc.UseVisualStyleBackColor = True
        '
        'rdbDesc
        '
        Me.rdbDesc.AutoSize = True
        Me.rdbDesc.Checked = True
        Me.rdbDesc.Location = New System.Drawing.Point(483, 8)
        Me.rdbDesc.Name = "rdbDesc"
        Me.rdbDesc.Padding = New System.Windows.Forms.Padding(0, 4, 0, 0)
        Me.rdbDesc.Size = New System.Drawing.Size(57, 24)
        Me.rdbDesc.TabIndex = 3
        Me.rdbDesc.TabStop = True
        Me.rdbDesc.Text = "DESC"
        Me.rdbDesc.UseVisualStyleBackColor = True
        '
        'UscNote
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.TableLayoutPanel2)
        Me.Controls.Add(Me.TableLayoutPanel3)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "UscNote"
        Me.Padding = New System.Windows.Forms.Padding(0, 0, 2, 0)
        Me.Size = New System.Drawing.Size(583, 402)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtNote As System.Windows.Forms.TextBox
    Friend WithEvents rdbPrivate As System.Windows.Forms.RadioButton
    Friend WithEvents rdbPublic As System.Windows.Forms.RadioButton
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents btnSearch As System.Windows.Forms.Button
    Friend WithEvents cmbFilter As System.Windows.Forms.ComboBox
    Friend WithEvents txtSearch As System.Windows.Forms.TextBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dtpExpire As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents rdbAsc As System.Windows.Forms.RadioButton
    Friend WithEvents rdbDesc As System.Windows.Forms.RadioButton
    Friend WithEvents lnkPublic As System.Windows.Forms.LinkLabel

End Class
