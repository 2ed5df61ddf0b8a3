<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmRvfExportCol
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
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lsvGen = New System.Windows.Forms.ListView()
        Me.ColumnHeader21 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnselectall = New System.Windows.Forms.Button()
        Me.pnlBackground.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.Panel2)
        Me.pnlBackground.Controls.Add(Me.lsvGen)
        Me.pnlBackground.Controls.Add(Me.Panel1)
        Me.pnlBackground.Size = New System.Drawing.Size(353, 294)
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(353, 45)
        Me.Panel1.TabIndex = 0
        '
        'lsvGen
        '
        Me.lsvGen.CheckBoxes = True
        Me.lsvGen.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader21})
        Me.lsvGen.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lsvGen.GridLines = True
        Me.lsvGen.Location = New System.Drawing.Point(0, 45)
        Me.lsvGen.Name = "lsvGen"
        Me.lsvGen.Size = New System.Drawing.Size(353, 249)
        Me.lsvGen.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.lsvGen.TabIndex = 14
        Me.lsvGen.UseCompatibleStateImageBehavior = False
        Me.lsvGen.View = System.Windows.Forms.View.List
        '
        'ColumnHeader21
        '
        Me.ColumnHeader21.Text = "listfieldname"
        Me.ColumnHeader21.Width = 200
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.btnselectall)
        Me.Panel2.Controls.Add(Me.btnSave)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(0, 255)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(353, 39)
        Me.Panel2.TabIndex = 15
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(264, 5)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(75, 26)
        Me.btnSave.TabIndex = 0
        Me.btnSave.Text = "ตกลง"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(16, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(185, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "โปรดระบุคอลัมน์ที่ต้องการส่งออก"
        '
        'btnselectall
        '
        Me.btnselectall.Location = New System.Drawing.Point(171, 5)
        Me.btnselectall.Name = "btnselectall"
        Me.btnselectall.Size = New System.Drawing.Size(87, 26)
        Me.btnselectall.TabIndex = 1
        Me.btnselectall.Text = "เลือกทั้งหมด"
        Me.btnselectall.UseVisualStyleBackColor = True
        '
        'FrmRvfExportCol
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        ' At its designed size: Mono measures the default font smaller than 7x16 and shrank it, and its
        ' buttons too low for their Thai text, which Mono then leaves undrawn.
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(367, 328)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.MinimumSize = New System.Drawing.Size(367, 328)
        Me.Name = "FrmRvfExportCol"
        Me.pnlBackground.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents lsvGen As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader21 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnselectall As System.Windows.Forms.Button
End Class
