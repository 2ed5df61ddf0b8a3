<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmNoteViewer
    Inherits BelsaVik._inheritForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <Global.System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmNoteViewer))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnInUse = New System.Windows.Forms.Button()
        Me.btnUnUse = New System.Windows.Forms.Button()
        Me.btnInUseAll = New System.Windows.Forms.Button()
        Me.btnUnUseAll = New System.Windows.Forms.Button()
        Me.lsbAll = New System.Windows.Forms.ListBox()
        Me.lsbSelect = New System.Windows.Forms.ListBox()
        Me.pnlBackground.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.TableLayoutPanel2)
        Me.pnlBackground.Controls.Add(Me.TableLayoutPanel1)
        Me.pnlBackground.Controls.Add(Me.Label1)
        Me.pnlBackground.Size = New System.Drawing.Size(400, 417)
        '
        'lblTitle
        '
        Me.lblTitle.Size = New System.Drawing.Size(308, 20)
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label1.Location = New System.Drawing.Point(2, 2)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(290, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Select a officer group who can see this message."
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.AutoSize = True
        Me.TableLayoutPanel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel1.ColumnCount = 4
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.btnCancel, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.btnOK, 1, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(2, 385)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(396, 30)
        Me.TableLayoutPanel1.TabIndex = 1
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(201, 3)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 24)
        Me.btnCancel.TabIndex = 3
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(120, 3)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 24)
        Me.btnOK.TabIndex = 2
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 3
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.btnInUse, 1, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.btnUnUse, 1, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.btnInUseAll, 1, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.btnUnUseAll, 1, 5)
        Me.TableLayoutPanel2.Controls.Add(Me.lsbAll, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.lsbSelect, 2, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(2, 18)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 7
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(396, 367)
        Me.TableLayoutPanel2.TabIndex = 2
        '
        'btnInUse
        '
        Me.btnInUse.BackgroundImage = CType(resources.GetObject("btnInUse.BackgroundImage"), System.Drawing.Image)
        Me.btnInUse.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnInUse.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnInUse.Location = New System.Drawing.Point(182, 116)
        Me.btnInUse.Name = "btnInUse"
        Me.btnInUse.Size = New System.Drawing.Size(32, 24)
        Me.btnInUse.TabIndex = 3
        Me.btnInUse.UseVisualStyleBackColor = True
        '
        'btnUnUse
        '
        Me.btnUnUse.BackgroundImage = CType(resources.GetObject("btnUnUse.BackgroundImage"), System.Drawing.Image)
        Me.btnUnUse.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnUnUse.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnUnUse.Location = New System.Drawing.Point(182, 146)
        Me.btnUnUse.Name = "btnUnUse"
        Me.btnUnUse.Size = New System.Drawing.Size(32, 24)
        Me.btnUnUse.TabIndex = 4
        Me.btnUnUse.UseVisualStyleBackColor = True
        '
        'btnInUseAll
        '
        Me.btnInUseAll.BackgroundImage = CType(resources.GetObject("btnInUseAll.BackgroundImage"), System.Drawing.Image)
        Me.btnInUseAll.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnInUseAll.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnInUseAll.Location = New System.Drawing.Point(182, 196)
        Me.btnInUseAll.Name = "btnInUseAll"
        Me.btnInUseAll.Size = New System.Drawing.Size(32, 24)
        Me.btnInUseAll.TabIndex = 5
        Me.btnInUseAll.UseVisualStyleBackColor = True
        '
        'btnUnUseAll
        '
        Me.btnUnUseAll.BackgroundImage = CType(resources.GetObject("btnUnUseAll.BackgroundImage"), System.Drawing.Image)
        Me.btnUnUseAll.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnUnUseAll.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnUnUseAll.Location = New System.Drawing.Point(182, 226)
        Me.btnUnUseAll.Name = "btnUnUseAll"
        Me.btnUnUseAll.Size = New System.Drawing.Size(32, 24)
        Me.btnUnUseAll.TabIndex = 6
        Me.btnUnUseAll.UseVisualStyleBackColor = True
        '
        'lsbAll
        '
        Me.lsbAll.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lsbAll.FormattingEnabled = True
        Me.lsbAll.IntegralHeight = False
        Me.lsbAll.ItemHeight = 16
        Me.lsbAll.Location = New System.Drawing.Point(3, 3)
        Me.lsbAll.Name = "lsbAll"
        Me.TableLayoutPanel2.SetRowSpan(Me.lsbAll, 7)
        Me.lsbAll.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lsbAll.Size = New System.Drawing.Size(173, 361)
        Me.lsbAll.Sorted = True
        Me.lsbAll.TabIndex = 7
        '
        'lsbSelect
        '
        Me.lsbSelect.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lsbSelect.FormattingEnabled = True
        Me.lsbSelect.IntegralHeight = False
        Me.lsbSelect.ItemHeight = 16
        Me.lsbSelect.Location = New System.Drawing.Point(220, 3)
        Me.lsbSelect.Name = "lsbSelect"
        Me.TableLayoutPanel2.SetRowSpan(Me.lsbSelect, 7)
        Me.lsbSelect.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lsbSelect.Size = New System.Drawing.Size(173, 361)
        Me.lsbSelect.Sorted = True
        Me.lsbSelect.TabIndex = 8
        '
        'FrmNoteViewer
        '
        Me.AccessibleName = "0"
        Me.AllowResize = False
        Me.ClientSize = New System.Drawing.Size(404, 441)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmNoteViewer"
        Me.ShowVersion = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.pnlBackground.ResumeLayout(False)
        Me.pnlBackground.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Label1 As Label
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents btnCancel As Button
    Friend WithEvents btnOK As Button
    Friend WithEvents TableLayoutPanel2 As TableLayoutPanel
    Friend WithEvents btnInUse As Button
    Friend WithEvents btnUnUse As Button
    Friend WithEvents btnInUseAll As Button
    Friend WithEvents btnUnUseAll As Button
    Friend WithEvents lsbAll As ListBox
    Friend WithEvents lsbSelect As ListBox
End Class
