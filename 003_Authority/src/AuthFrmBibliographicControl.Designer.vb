<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AuthFrmBibliographicControl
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
        Dim DataGridViewCellStyle47 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle48 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle49 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle50 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle51 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle52 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle53 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle54 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle55 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle56 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle57 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.grbListControl = New System.Windows.Forms.GroupBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.dgvLinkBIB = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn40 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn41 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnCancle = New System.Windows.Forms.Button()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.dgvControlRec = New System.Windows.Forms.DataGridView()
        Me.TagID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Indc1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Indc2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Content = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AuthLink = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LineNumber = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pnlBackground.SuspendLayout()
        Me.grbListControl.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.dgvLinkBIB, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.dgvControlRec, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.SplitContainer1)
        Me.pnlBackground.Controls.Add(Me.btnCancle)
        Me.pnlBackground.Size = New System.Drawing.Size(840, 530)
        '
        'lblTitle
        '
        Me.lblTitle.Size = New System.Drawing.Size(599, 20)
        Me.lblTitle.Text = "AuthFrmBibliographicControl"
        '
        'grbListControl
        '
        Me.grbListControl.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.grbListControl.Controls.Add(Me.Panel1)
        Me.grbListControl.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.grbListControl.Location = New System.Drawing.Point(4, 4)
        Me.grbListControl.Name = "grbListControl"
        Me.grbListControl.Size = New System.Drawing.Size(300, 474)
        Me.grbListControl.TabIndex = 25
        Me.grbListControl.TabStop = False
        Me.grbListControl.Text = "Bibliographic record"
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Panel1.Controls.Add(Me.dgvLinkBIB)
        Me.Panel1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Panel1.Location = New System.Drawing.Point(3, 19)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(294, 452)
        Me.Panel1.TabIndex = 0
        '
        'dgvLinkBIB
        '
        Me.dgvLinkBIB.AllowUserToAddRows = False
        Me.dgvLinkBIB.AllowUserToDeleteRows = False
        Me.dgvLinkBIB.AllowUserToResizeColumns = False
        Me.dgvLinkBIB.AllowUserToResizeRows = False
        DataGridViewCellStyle47.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvLinkBIB.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle47
        Me.dgvLinkBIB.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgvLinkBIB.BackgroundColor = System.Drawing.Color.White
        Me.dgvLinkBIB.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle48.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle48.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle48.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle48.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle48.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle48.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvLinkBIB.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle48
        Me.dgvLinkBIB.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn40, Me.DataGridViewTextBoxColumn41})
        Me.dgvLinkBIB.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvLinkBIB.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.dgvLinkBIB.Location = New System.Drawing.Point(0, 0)
        Me.dgvLinkBIB.MultiSelect = False
        Me.dgvLinkBIB.Name = "dgvLinkBIB"
        Me.dgvLinkBIB.ReadOnly = True
        DataGridViewCellStyle49.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle49.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle49.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle49.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle49.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvLinkBIB.RowHeadersDefaultCellStyle = DataGridViewCellStyle49
        Me.dgvLinkBIB.RowHeadersVisible = False
        Me.dgvLinkBIB.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgvLinkBIB.RowTemplate.DefaultCellStyle.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvLinkBIB.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.dgvLinkBIB.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvLinkBIB.Size = New System.Drawing.Size(294, 452)
        Me.dgvLinkBIB.TabIndex = 24
        '
        'DataGridViewTextBoxColumn40
        '
        DataGridViewCellStyle50.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        Me.DataGridViewTextBoxColumn40.DefaultCellStyle = DataGridViewCellStyle50
        Me.DataGridViewTextBoxColumn40.HeaderText = "BibID"
        Me.DataGridViewTextBoxColumn40.Name = "DataGridViewTextBoxColumn40"
        Me.DataGridViewTextBoxColumn40.ReadOnly = True
        Me.DataGridViewTextBoxColumn40.Width = 75
        '
        'DataGridViewTextBoxColumn41
        '
        Me.DataGridViewTextBoxColumn41.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn41.HeaderText = "Title"
        Me.DataGridViewTextBoxColumn41.Name = "DataGridViewTextBoxColumn41"
        Me.DataGridViewTextBoxColumn41.ReadOnly = True
        '
        'btnCancle
        '
        Me.btnCancle.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancle.Location = New System.Drawing.Point(759, 493)
        Me.btnCancle.Name = "btnCancle"
        Me.btnCancle.Size = New System.Drawing.Size(75, 28)
        Me.btnCancle.TabIndex = 28
        Me.btnCancle.Text = "Close"
        Me.btnCancle.UseVisualStyleBackColor = True
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer1.Location = New System.Drawing.Point(4, 4)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.BackColor = System.Drawing.Color.White
        Me.SplitContainer1.Panel1.Controls.Add(Me.grbListControl)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.BackColor = System.Drawing.Color.White
        Me.SplitContainer1.Panel2.Controls.Add(Me.GroupBox2)
        Me.SplitContainer1.Size = New System.Drawing.Size(833, 482)
        Me.SplitContainer1.SplitterDistance = 307
        Me.SplitContainer1.TabIndex = 29
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.BackColor = System.Drawing.Color.White
        Me.GroupBox2.Controls.Add(Me.Panel2)
        Me.GroupBox2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(4, 4)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(514, 474)
        Me.GroupBox2.TabIndex = 26
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "MARC 21 data"
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Panel2.BackColor = System.Drawing.Color.White
        Me.Panel2.Controls.Add(Me.dgvControlRec)
        Me.Panel2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Panel2.Location = New System.Drawing.Point(3, 19)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(508, 452)
        Me.Panel2.TabIndex = 0
        '
        'dgvControlRec
        '
        Me.dgvControlRec.AllowUserToAddRows = False
        Me.dgvControlRec.AllowUserToDeleteRows = False
        Me.dgvControlRec.AllowUserToResizeColumns = False
        Me.dgvControlRec.AllowUserToResizeRows = False
        DataGridViewCellStyle51.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvControlRec.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle51
        Me.dgvControlRec.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgvControlRec.BackgroundColor = System.Drawing.Color.White
        Me.dgvControlRec.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle52.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle52.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle52.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle52.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle52.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle52.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvControlRec.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle52
        Me.dgvControlRec.ColumnHeadersVisible = False
        Me.dgvControlRec.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.TagID, Me.Indc1, Me.Indc2, Me.Content, Me.AuthLink, Me.LineNumber})
        Me.dgvControlRec.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvControlRec.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.dgvControlRec.Location = New System.Drawing.Point(0, 0)
        Me.dgvControlRec.MultiSelect = False
        Me.dgvControlRec.Name = "dgvControlRec"
        DataGridViewCellStyle53.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle53.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle53.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle53.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle53.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvControlRec.RowHeadersDefaultCellStyle = DataGridViewCellStyle53
        Me.dgvControlRec.RowHeadersVisible = False
        Me.dgvControlRec.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgvControlRec.RowTemplate.DefaultCellStyle.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvControlRec.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.dgvControlRec.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvControlRec.Size = New System.Drawing.Size(508, 452)
        Me.dgvControlRec.TabIndex = 25
        '
        'TagID
        '
        Me.TagID.DataPropertyName = "TAGID"
        DataGridViewCellStyle54.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle54.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle54.ForeColor = System.Drawing.Color.Blue
        DataGridViewCellStyle54.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle54.SelectionForeColor = System.Drawing.Color.Blue
        Me.TagID.DefaultCellStyle = DataGridViewCellStyle54
        Me.TagID.Frozen = True
        Me.TagID.HeaderText = "Tag"
        Me.TagID.MaxInputLength = 3
        Me.TagID.Name = "TagID"
        Me.TagID.ReadOnly = True
        Me.TagID.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.TagID.Width = 40
        '
        'Indc1
        '
        Me.Indc1.DataPropertyName = "INDICATOR1"
        DataGridViewCellStyle55.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle55.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle55.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle55.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        DataGridViewCellStyle55.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle55.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Indc1.DefaultCellStyle = DataGridViewCellStyle55
        Me.Indc1.HeaderText = ""
        Me.Indc1.MaxInputLength = 1
        Me.Indc1.Name = "Indc1"
        Me.Indc1.ReadOnly = True
        Me.Indc1.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Indc1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Indc1.Width = 15
        '
        'Indc2
        '
        Me.Indc2.DataPropertyName = "INDICATOR2"
        DataGridViewCellStyle56.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle56.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle56.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle56.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        DataGridViewCellStyle56.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle56.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Indc2.DefaultCellStyle = DataGridViewCellStyle56
        Me.Indc2.HeaderText = ""
        Me.Indc2.MaxInputLength = 1
        Me.Indc2.Name = "Indc2"
        Me.Indc2.ReadOnly = True
        Me.Indc2.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Indc2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Indc2.Width = 15
        '
        'Content
        '
        Me.Content.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Content.DataPropertyName = "SUBFIELD"
        DataGridViewCellStyle57.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle57.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Content.DefaultCellStyle = DataGridViewCellStyle57
        Me.Content.HeaderText = "Data"
        Me.Content.Name = "Content"
        Me.Content.ReadOnly = True
        Me.Content.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'AuthLink
        '
        Me.AuthLink.HeaderText = "AuthLink"
        Me.AuthLink.Name = "AuthLink"
        Me.AuthLink.ReadOnly = True
        Me.AuthLink.Visible = False
        '
        'LineNumber
        '
        Me.LineNumber.DataPropertyName = "LINENUMBER"
        Me.LineNumber.HeaderText = "LineNumber"
        Me.LineNumber.Name = "LineNumber"
        Me.LineNumber.ReadOnly = True
        Me.LineNumber.Visible = False
        '
        'AuthFrmBibliographicControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(844, 554)
        Me.Name = "AuthFrmBibliographicControl"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "AuthFrmBibliographicControl"
        Me.pnlBackground.ResumeLayout(False)
        Me.grbListControl.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        CType(Me.dgvLinkBIB, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        CType(Me.dgvControlRec, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grbListControl As System.Windows.Forms.GroupBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents dgvLinkBIB As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn40 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn41 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btnCancle As System.Windows.Forms.Button
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents dgvControlRec As System.Windows.Forms.DataGridView
    Friend WithEvents TagID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Indc1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Indc2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Content As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AuthLink As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LineNumber As System.Windows.Forms.DataGridViewTextBoxColumn

End Class
