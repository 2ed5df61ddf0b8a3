<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmRvfSort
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmRvfSort))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnCanceld = New System.Windows.Forms.Button()
        Me.btnOKd = New System.Windows.Forms.Button()
        Me.btnDownd = New System.Windows.Forms.Button()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.btnUpd = New System.Windows.Forms.Button()
        Me.lsvColdata = New System.Windows.Forms.ListView()
        Me.ColDisp = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColHeader = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColOrder = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.btnTopd = New System.Windows.Forms.Button()
        Me.btnBottomd = New System.Windows.Forms.Button()
        Me.rdbDescd = New System.Windows.Forms.RadioButton()
        Me.rdbAscd = New System.Windows.Forms.RadioButton()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.lsvColCol = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.btnDown = New System.Windows.Forms.Button()
        Me.btnTop = New System.Windows.Forms.Button()
        Me.btnUp = New System.Windows.Forms.Button()
        Me.btnbottom = New System.Windows.Forms.Button()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.pnlBackground.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.TabControl1)
        Me.pnlBackground.Controls.Add(Me.Panel1)
        Me.pnlBackground.Size = New System.Drawing.Size(322, 295)
        '
        'lblTitle
        '
        Me.lblTitle.Size = New System.Drawing.Size(81, 20)
        Me.lblTitle.Text = "Sort"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btnCanceld)
        Me.Panel1.Controls.Add(Me.btnOKd)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(2, 260)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(318, 33)
        Me.Panel1.TabIndex = 0
        '
        'btnCanceld
        '
        Me.btnCanceld.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCanceld.Location = New System.Drawing.Point(174, 6)
        Me.btnCanceld.Name = "btnCanceld"
        Me.btnCanceld.Size = New System.Drawing.Size(72, 24)
        Me.btnCanceld.TabIndex = 2
        Me.btnCanceld.Text = "Cancel"
        Me.btnCanceld.UseVisualStyleBackColor = True
        '
        'btnOKd
        '
        Me.btnOKd.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOKd.Location = New System.Drawing.Point(94, 6)
        Me.btnOKd.Name = "btnOKd"
        Me.btnOKd.Size = New System.Drawing.Size(72, 24)
        Me.btnOKd.TabIndex = 1
        Me.btnOKd.Text = "OK"
        Me.btnOKd.UseVisualStyleBackColor = True
        '
        'btnDownd
        '
        Me.btnDownd.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnDownd.ImageKey = "Down32.png"
        Me.btnDownd.ImageList = Me.ImageList1
        Me.btnDownd.Location = New System.Drawing.Point(8, 87)
        Me.btnDownd.Name = "btnDownd"
        Me.btnDownd.Size = New System.Drawing.Size(30, 30)
        Me.btnDownd.TabIndex = 1
        Me.btnDownd.UseVisualStyleBackColor = True
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "top.png")
        Me.ImageList1.Images.SetKeyName(1, "Up32.png")
        Me.ImageList1.Images.SetKeyName(2, "Down32.png")
        Me.ImageList1.Images.SetKeyName(3, "down.png")
        '
        'btnUpd
        '
        Me.btnUpd.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnUpd.ImageKey = "Up32.png"
        Me.btnUpd.ImageList = Me.ImageList1
        Me.btnUpd.Location = New System.Drawing.Point(8, 52)
        Me.btnUpd.Name = "btnUpd"
        Me.btnUpd.Size = New System.Drawing.Size(30, 30)
        Me.btnUpd.TabIndex = 0
        Me.btnUpd.UseVisualStyleBackColor = True
        '
        'lsvColdata
        '
        Me.lsvColdata.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColDisp, Me.ColHeader, Me.ColOrder})
        Me.lsvColdata.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lsvColdata.Location = New System.Drawing.Point(3, 3)
        Me.lsvColdata.MultiSelect = False
        Me.lsvColdata.Name = "lsvColdata"
        Me.lsvColdata.OwnerDraw = True
        Me.lsvColdata.Size = New System.Drawing.Size(245, 223)
        Me.lsvColdata.TabIndex = 1
        Me.lsvColdata.UseCompatibleStateImageBehavior = False
        Me.lsvColdata.View = System.Windows.Forms.View.List
        '
        'ColDisp
        '
        Me.ColDisp.Text = "Display"
        '
        'ColHeader
        '
        Me.ColHeader.Text = "Header"
        '
        'ColOrder
        '
        Me.ColOrder.Text = "Asc/Desc"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.btnDownd)
        Me.Panel2.Controls.Add(Me.btnTopd)
        Me.Panel2.Controls.Add(Me.btnUpd)
        Me.Panel2.Controls.Add(Me.btnBottomd)
        Me.Panel2.Controls.Add(Me.rdbDescd)
        Me.Panel2.Controls.Add(Me.rdbAscd)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel2.Location = New System.Drawing.Point(248, 3)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(59, 223)
        Me.Panel2.TabIndex = 2
        '
        'btnTopd
        '
        Me.btnTopd.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnTopd.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnTopd.ImageKey = "top.png"
        Me.btnTopd.ImageList = Me.ImageList1
        Me.btnTopd.Location = New System.Drawing.Point(8, 16)
        Me.btnTopd.Name = "btnTopd"
        Me.btnTopd.Size = New System.Drawing.Size(30, 30)
        Me.btnTopd.TabIndex = 4
        Me.btnTopd.UseVisualStyleBackColor = True
        '
        'btnBottomd
        '
        Me.btnBottomd.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnBottomd.ImageKey = "down.png"
        Me.btnBottomd.ImageList = Me.ImageList1
        Me.btnBottomd.Location = New System.Drawing.Point(8, 121)
        Me.btnBottomd.Name = "btnBottomd"
        Me.btnBottomd.Size = New System.Drawing.Size(30, 30)
        Me.btnBottomd.TabIndex = 3
        Me.btnBottomd.UseVisualStyleBackColor = True
        '
        'rdbDescd
        '
        Me.rdbDescd.AutoSize = True
        Me.rdbDescd.Location = New System.Drawing.Point(4, 183)
        Me.rdbDescd.Name = "rdbDescd"
        Me.rdbDescd.Size = New System.Drawing.Size(53, 20)
        Me.rdbDescd.TabIndex = 2
        Me.rdbDescd.Text = "Desc"
        Me.rdbDescd.UseVisualStyleBackColor = True
        '
        'rdbAscd
        '
        Me.rdbAscd.AutoSize = True
        Me.rdbAscd.Checked = True
        Me.rdbAscd.Location = New System.Drawing.Point(4, 159)
        Me.rdbAscd.Name = "rdbAscd"
        Me.rdbAscd.Size = New System.Drawing.Size(46, 20)
        Me.rdbAscd.TabIndex = 0
        Me.rdbAscd.TabStop = True
        Me.rdbAscd.Text = "Asc"
        Me.rdbAscd.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(2, 2)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(318, 258)
        Me.TabControl1.TabIndex = 6
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.lsvColCol)
        Me.TabPage1.Controls.Add(Me.Panel4)
        Me.TabPage1.Location = New System.Drawing.Point(4, 25)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(310, 229)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Sort Columns"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'lsvColCol
        '
        Me.lsvColCol.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3})
        Me.lsvColCol.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lsvColCol.Location = New System.Drawing.Point(3, 3)
        Me.lsvColCol.MultiSelect = False
        Me.lsvColCol.Name = "lsvColCol"
        Me.lsvColCol.OwnerDraw = True
        Me.lsvColCol.Size = New System.Drawing.Size(245, 223)
        Me.lsvColCol.TabIndex = 4
        Me.lsvColCol.UseCompatibleStateImageBehavior = False
        Me.lsvColCol.View = System.Windows.Forms.View.List
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Display"
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Header"
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Asc/Desc"
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.btnDown)
        Me.Panel4.Controls.Add(Me.btnTop)
        Me.Panel4.Controls.Add(Me.btnUp)
        Me.Panel4.Controls.Add(Me.btnbottom)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel4.Location = New System.Drawing.Point(248, 3)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(59, 223)
        Me.Panel4.TabIndex = 3
        '
        'btnDown
        '
        Me.btnDown.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnDown.ImageKey = "Down32.png"
        Me.btnDown.ImageList = Me.ImageList1
        Me.btnDown.Location = New System.Drawing.Point(8, 87)
        Me.btnDown.Name = "btnDown"
        Me.btnDown.Size = New System.Drawing.Size(30, 30)
        Me.btnDown.TabIndex = 1
        Me.btnDown.UseVisualStyleBackColor = True
        '
        'btnTop
        '
        Me.btnTop.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnTop.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnTop.ImageKey = "top.png"
        Me.btnTop.ImageList = Me.ImageList1
        Me.btnTop.Location = New System.Drawing.Point(8, 16)
        Me.btnTop.Name = "btnTop"
        Me.btnTop.Size = New System.Drawing.Size(30, 30)
        Me.btnTop.TabIndex = 4
        Me.btnTop.UseVisualStyleBackColor = True
        '
        'btnUp
        '
        Me.btnUp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnUp.ImageKey = "Up32.png"
        Me.btnUp.ImageList = Me.ImageList1
        Me.btnUp.Location = New System.Drawing.Point(8, 52)
        Me.btnUp.Name = "btnUp"
        Me.btnUp.Size = New System.Drawing.Size(30, 30)
        Me.btnUp.TabIndex = 0
        Me.btnUp.UseVisualStyleBackColor = True
        '
        'btnbottom
        '
        Me.btnbottom.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnbottom.ImageKey = "down.png"
        Me.btnbottom.ImageList = Me.ImageList1
        Me.btnbottom.Location = New System.Drawing.Point(8, 121)
        Me.btnbottom.Name = "btnbottom"
        Me.btnbottom.Size = New System.Drawing.Size(30, 30)
        Me.btnbottom.TabIndex = 3
        Me.btnbottom.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.lsvColdata)
        Me.TabPage2.Controls.Add(Me.Panel2)
        Me.TabPage2.Location = New System.Drawing.Point(4, 25)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(310, 229)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Sort data"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'FrmRvfSort
        '
        Me.ClientSize = New System.Drawing.Size(326, 319)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmRvfSort"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Sort"
        Me.pnlBackground.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As Panel
    Friend WithEvents btnCanceld As Button
    Friend WithEvents btnOKd As Button
    Friend WithEvents btnUpd As Button
    Friend WithEvents btnDownd As Button
    Friend WithEvents lsvColdata As ListView
    Friend WithEvents ColDisp As ColumnHeader
    Friend WithEvents ColHeader As ColumnHeader
    Friend WithEvents ColOrder As ColumnHeader
    Friend WithEvents Panel2 As Panel
    Friend WithEvents btnTopd As Button
    Friend WithEvents btnBottomd As Button
    Friend WithEvents rdbDescd As RadioButton
    Friend WithEvents rdbAscd As RadioButton
    Friend WithEvents ImageList1 As ImageList
    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents TabPage1 As TabPage
    Friend WithEvents lsvColCol As ListView
    Friend WithEvents ColumnHeader1 As ColumnHeader
    Friend WithEvents ColumnHeader2 As ColumnHeader
    Friend WithEvents ColumnHeader3 As ColumnHeader
    Friend WithEvents Panel4 As Panel
    Friend WithEvents btnDown As Button
    Friend WithEvents btnTop As Button
    Friend WithEvents btnUp As Button
    Friend WithEvents btnbottom As Button
    Friend WithEvents TabPage2 As TabPage
End Class
