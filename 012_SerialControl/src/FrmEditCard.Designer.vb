<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmEditCard
    Inherits BelsaVik._inheritForm

    'Form overrides dispose to clean up the component list.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmEditCard))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.DgvList = New System.Windows.Forms.DataGridView()
        Me.ColLData = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColLStatus = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColLChk = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColLExp = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.BtnStartCancel = New System.Windows.Forms.Button()
        Me.BtnStartOK = New System.Windows.Forms.Button()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.BtnDN = New System.Windows.Forms.Button()
        Me.BtnUP = New System.Windows.Forms.Button()
        Me.BtnEDT = New System.Windows.Forms.Button()
        Me.BtnDEL = New System.Windows.Forms.Button()
        Me.BtnINS = New System.Windows.Forms.Button()
        Me.DgvAfter = New System.Windows.Forms.DataGridView()
        Me.ColAfter = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColEn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColEn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColEn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColEn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColEn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColEn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCh1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCh2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCh3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCh4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColAExp = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.DgvBefore = New System.Windows.Forms.DataGridView()
        Me.ColBefore = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColBChk = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.BtnFinalCancel = New System.Windows.Forms.Button()
        Me.BtnFinalOK = New System.Windows.Forms.Button()
        Me.pnlBackground.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.DgvList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.DgvAfter, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.DgvBefore, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel5.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        resources.ApplyResources(Me.pnlBackground, "pnlBackground")
        Me.pnlBackground.Controls.Add(Me.TabControl1)
        '
        'lblTitle
        '
        resources.ApplyResources(Me.lblTitle, "lblTitle")
        '
        'TabControl1
        '
        resources.ApplyResources(Me.TabControl1, "TabControl1")
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        '
        'TabPage1
        '
        resources.ApplyResources(Me.TabPage1, "TabPage1")
        Me.TabPage1.Controls.Add(Me.Panel2)
        Me.TabPage1.Controls.Add(Me.Panel1)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.Controls.Add(Me.DgvList)
        Me.Panel2.Name = "Panel2"
        '
        'DgvList
        '
        resources.ApplyResources(Me.DgvList, "DgvList")
        Me.DgvList.AllowUserToAddRows = False
        Me.DgvList.AllowUserToDeleteRows = False
        Me.DgvList.AllowUserToResizeColumns = False
        Me.DgvList.AllowUserToResizeRows = False
        Me.DgvList.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DgvList.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DgvList.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DgvList.ColumnHeadersVisible = False
        Me.DgvList.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColLData, Me.ColLStatus, Me.ColLChk, Me.ColLExp})
        Me.DgvList.GridColor = System.Drawing.SystemColors.Window
        Me.DgvList.MultiSelect = False
        Me.DgvList.Name = "DgvList"
        Me.DgvList.ReadOnly = True
        Me.DgvList.RowHeadersVisible = False
        Me.DgvList.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'ColLData
        '
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        Me.ColLData.DefaultCellStyle = DataGridViewCellStyle2
        resources.ApplyResources(Me.ColLData, "ColLData")
        Me.ColLData.Name = "ColLData"
        Me.ColLData.ReadOnly = True
        Me.ColLData.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ColLStatus
        '
        Me.ColLStatus.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        Me.ColLStatus.DefaultCellStyle = DataGridViewCellStyle3
        resources.ApplyResources(Me.ColLStatus, "ColLStatus")
        Me.ColLStatus.Name = "ColLStatus"
        Me.ColLStatus.ReadOnly = True
        Me.ColLStatus.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ColLChk
        '
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        Me.ColLChk.DefaultCellStyle = DataGridViewCellStyle4
        resources.ApplyResources(Me.ColLChk, "ColLChk")
        Me.ColLChk.Name = "ColLChk"
        Me.ColLChk.ReadOnly = True
        '
        'ColLExp
        '
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        Me.ColLExp.DefaultCellStyle = DataGridViewCellStyle5
        resources.ApplyResources(Me.ColLExp, "ColLExp")
        Me.ColLExp.Name = "ColLExp"
        Me.ColLExp.ReadOnly = True
        '
        'Panel1
        '
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Controls.Add(Me.BtnStartCancel)
        Me.Panel1.Controls.Add(Me.BtnStartOK)
        Me.Panel1.Name = "Panel1"
        '
        'BtnStartCancel
        '
        resources.ApplyResources(Me.BtnStartCancel, "BtnStartCancel")
        Me.BtnStartCancel.Name = "BtnStartCancel"
        Me.BtnStartCancel.UseVisualStyleBackColor = True
        '
        'BtnStartOK
        '
        resources.ApplyResources(Me.BtnStartOK, "BtnStartOK")
        Me.BtnStartOK.Name = "BtnStartOK"
        Me.BtnStartOK.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        resources.ApplyResources(Me.TabPage2, "TabPage2")
        Me.TabPage2.Controls.Add(Me.Panel4)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'Panel4
        '
        resources.ApplyResources(Me.Panel4, "Panel4")
        Me.Panel4.Controls.Add(Me.Panel3)
        Me.Panel4.Controls.Add(Me.Panel5)
        Me.Panel4.Name = "Panel4"
        '
        'Panel3
        '
        resources.ApplyResources(Me.Panel3, "Panel3")
        Me.Panel3.Controls.Add(Me.GroupBox2)
        Me.Panel3.Controls.Add(Me.GroupBox1)
        Me.Panel3.Name = "Panel3"
        '
        'GroupBox2
        '
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Controls.Add(Me.BtnDN)
        Me.GroupBox2.Controls.Add(Me.BtnUP)
        Me.GroupBox2.Controls.Add(Me.BtnEDT)
        Me.GroupBox2.Controls.Add(Me.BtnDEL)
        Me.GroupBox2.Controls.Add(Me.BtnINS)
        Me.GroupBox2.Controls.Add(Me.DgvAfter)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'BtnDN
        '
        resources.ApplyResources(Me.BtnDN, "BtnDN")
        Me.BtnDN.Name = "BtnDN"
        Me.BtnDN.UseVisualStyleBackColor = True
        '
        'BtnUP
        '
        resources.ApplyResources(Me.BtnUP, "BtnUP")
        Me.BtnUP.Name = "BtnUP"
        Me.BtnUP.UseVisualStyleBackColor = True
        '
        'BtnEDT
        '
        resources.ApplyResources(Me.BtnEDT, "BtnEDT")
        Me.BtnEDT.Name = "BtnEDT"
        Me.BtnEDT.UseVisualStyleBackColor = True
        '
        'BtnDEL
        '
        resources.ApplyResources(Me.BtnDEL, "BtnDEL")
        Me.BtnDEL.Name = "BtnDEL"
        Me.BtnDEL.UseVisualStyleBackColor = True
        '
        'BtnINS
        '
        resources.ApplyResources(Me.BtnINS, "BtnINS")
        Me.BtnINS.Name = "BtnINS"
        Me.BtnINS.UseVisualStyleBackColor = True
        '
        'DgvAfter
        '
        resources.ApplyResources(Me.DgvAfter, "DgvAfter")
        Me.DgvAfter.AllowUserToAddRows = False
        Me.DgvAfter.AllowUserToDeleteRows = False
        Me.DgvAfter.AllowUserToResizeColumns = False
        Me.DgvAfter.AllowUserToResizeRows = False
        Me.DgvAfter.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DgvAfter.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me.DgvAfter.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DgvAfter.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColAfter, Me.ColEn1, Me.ColEn2, Me.ColEn3, Me.ColEn4, Me.ColEn5, Me.ColEn6, Me.ColCh1, Me.ColCh2, Me.ColCh3, Me.ColCh4, Me.ColAExp})
        Me.DgvAfter.MultiSelect = False
        Me.DgvAfter.Name = "DgvAfter"
        Me.DgvAfter.ReadOnly = True
        Me.DgvAfter.RowHeadersVisible = False
        Me.DgvAfter.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'ColAfter
        '
        Me.ColAfter.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.ColAfter, "ColAfter")
        Me.ColAfter.Name = "ColAfter"
        Me.ColAfter.ReadOnly = True
        Me.ColAfter.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ColEn1
        '
        resources.ApplyResources(Me.ColEn1, "ColEn1")
        Me.ColEn1.Name = "ColEn1"
        Me.ColEn1.ReadOnly = True
        '
        'ColEn2
        '
        resources.ApplyResources(Me.ColEn2, "ColEn2")
        Me.ColEn2.Name = "ColEn2"
        Me.ColEn2.ReadOnly = True
        '
        'ColEn3
        '
        resources.ApplyResources(Me.ColEn3, "ColEn3")
        Me.ColEn3.Name = "ColEn3"
        Me.ColEn3.ReadOnly = True
        '
        'ColEn4
        '
        resources.ApplyResources(Me.ColEn4, "ColEn4")
        Me.ColEn4.Name = "ColEn4"
        Me.ColEn4.ReadOnly = True
        '
        'ColEn5
        '
        resources.ApplyResources(Me.ColEn5, "ColEn5")
        Me.ColEn5.Name = "ColEn5"
        Me.ColEn5.ReadOnly = True
        '
        'ColEn6
        '
        resources.ApplyResources(Me.ColEn6, "ColEn6")
        Me.ColEn6.Name = "ColEn6"
        Me.ColEn6.ReadOnly = True
        '
        'ColCh1
        '
        resources.ApplyResources(Me.ColCh1, "ColCh1")
        Me.ColCh1.Name = "ColCh1"
        Me.ColCh1.ReadOnly = True
        '
        'ColCh2
        '
        resources.ApplyResources(Me.ColCh2, "ColCh2")
        Me.ColCh2.Name = "ColCh2"
        Me.ColCh2.ReadOnly = True
        '
        'ColCh3
        '
        resources.ApplyResources(Me.ColCh3, "ColCh3")
        Me.ColCh3.Name = "ColCh3"
        Me.ColCh3.ReadOnly = True
        '
        'ColCh4
        '
        resources.ApplyResources(Me.ColCh4, "ColCh4")
        Me.ColCh4.Name = "ColCh4"
        Me.ColCh4.ReadOnly = True
        '
        'ColAExp
        '
        resources.ApplyResources(Me.ColAExp, "ColAExp")
        Me.ColAExp.Name = "ColAExp"
        Me.ColAExp.ReadOnly = True
        '
        'GroupBox1
        '
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Controls.Add(Me.DgvBefore)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'DgvBefore
        '
        resources.ApplyResources(Me.DgvBefore, "DgvBefore")
        Me.DgvBefore.AllowUserToAddRows = False
        Me.DgvBefore.AllowUserToDeleteRows = False
        Me.DgvBefore.AllowUserToResizeColumns = False
        Me.DgvBefore.AllowUserToResizeRows = False
        Me.DgvBefore.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DgvBefore.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle7
        Me.DgvBefore.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DgvBefore.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColBefore, Me.ColBChk})
        Me.DgvBefore.MultiSelect = False
        Me.DgvBefore.Name = "DgvBefore"
        Me.DgvBefore.ReadOnly = True
        Me.DgvBefore.RowHeadersVisible = False
        Me.DgvBefore.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'ColBefore
        '
        Me.ColBefore.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.ColBefore, "ColBefore")
        Me.ColBefore.Name = "ColBefore"
        Me.ColBefore.ReadOnly = True
        Me.ColBefore.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ColBChk
        '
        resources.ApplyResources(Me.ColBChk, "ColBChk")
        Me.ColBChk.Name = "ColBChk"
        Me.ColBChk.ReadOnly = True
        '
        'Panel5
        '
        resources.ApplyResources(Me.Panel5, "Panel5")
        Me.Panel5.Controls.Add(Me.BtnFinalCancel)
        Me.Panel5.Controls.Add(Me.BtnFinalOK)
        Me.Panel5.Name = "Panel5"
        '
        'BtnFinalCancel
        '
        resources.ApplyResources(Me.BtnFinalCancel, "BtnFinalCancel")
        Me.BtnFinalCancel.Name = "BtnFinalCancel"
        Me.BtnFinalCancel.UseVisualStyleBackColor = True
        '
        'BtnFinalOK
        '
        resources.ApplyResources(Me.BtnFinalOK, "BtnFinalOK")
        Me.BtnFinalOK.Name = "BtnFinalOK"
        Me.BtnFinalOK.UseVisualStyleBackColor = True
        '
        'FrmEditCard
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.MaximizeBox = False
        Me.Name = "FrmEditCard"
        Me.pnlBackground.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        CType(Me.DgvList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.DgvAfter, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.DgvBefore, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel5.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents DgvList As System.Windows.Forms.DataGridView
    Friend WithEvents ColLData As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColLStatus As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColLChk As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColLExp As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents BtnStartCancel As System.Windows.Forms.Button
    Friend WithEvents BtnStartOK As System.Windows.Forms.Button
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents BtnDN As System.Windows.Forms.Button
    Friend WithEvents BtnUP As System.Windows.Forms.Button
    Friend WithEvents BtnEDT As System.Windows.Forms.Button
    Friend WithEvents BtnDEL As System.Windows.Forms.Button
    Friend WithEvents BtnINS As System.Windows.Forms.Button
    Friend WithEvents DgvAfter As System.Windows.Forms.DataGridView
    Friend WithEvents ColAfter As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColEn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColEn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColEn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColEn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColEn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColEn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColCh1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColCh2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColCh3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColCh4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColAExp As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents DgvBefore As System.Windows.Forms.DataGridView
    Friend WithEvents ColBefore As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColBChk As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents BtnFinalCancel As System.Windows.Forms.Button
    Friend WithEvents BtnFinalOK As System.Windows.Forms.Button
End Class
