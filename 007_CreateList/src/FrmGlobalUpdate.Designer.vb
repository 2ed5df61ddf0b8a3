<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmGlobalUpdate
    Inherits BelsaVik._inheritForm

    'Form reemplaza a Dispose para limpiar la lista de componentes.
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

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.tbGB = New System.Windows.Forms.TabControl()
        Me.tbSelectRecords = New System.Windows.Forms.TabPage()
        Me.tbSearchType = New System.Windows.Forms.TabControl()
        Me.tbSearch = New System.Windows.Forms.TabPage()
        Me.tbCreateList = New System.Windows.Forms.TabPage()
        Me.tbReviewFile = New System.Windows.Forms.TabPage()
        Me.tbCommand = New System.Windows.Forms.TabPage()
        Me.tbStatistics = New System.Windows.Forms.TabPage()
        Me.DataGridViewImageColumn1 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.pnlBackground.SuspendLayout()
        Me.tbGB.SuspendLayout()
        Me.tbSelectRecords.SuspendLayout()
        Me.tbSearchType.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.tbGB)
        Me.pnlBackground.Size = New System.Drawing.Size(726, 488)
        '
        'tbGB
        '
        Me.tbGB.Controls.Add(Me.tbSelectRecords)
        Me.tbGB.Controls.Add(Me.tbCommand)
        Me.tbGB.Controls.Add(Me.tbStatistics)
        Me.tbGB.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbGB.Location = New System.Drawing.Point(0, 0)
        Me.tbGB.Name = "tbGB"
        Me.tbGB.SelectedIndex = 0
        Me.tbGB.Size = New System.Drawing.Size(726, 488)
        Me.tbGB.TabIndex = 0
        '
        'tbSelectRecords
        '
        Me.tbSelectRecords.Controls.Add(Me.tbSearchType)
        Me.tbSelectRecords.Location = New System.Drawing.Point(4, 25)
        Me.tbSelectRecords.Name = "tbSelectRecords"
        Me.tbSelectRecords.Size = New System.Drawing.Size(718, 459)
        Me.tbSelectRecords.TabIndex = 0
        Me.tbSelectRecords.Text = "1. Select records"
        Me.tbSelectRecords.UseVisualStyleBackColor = True
        '
        'tbSearchType
        '
        Me.tbSearchType.Controls.Add(Me.tbSearch)
        Me.tbSearchType.Controls.Add(Me.tbCreateList)
        Me.tbSearchType.Controls.Add(Me.tbReviewFile)
        Me.tbSearchType.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbSearchType.Location = New System.Drawing.Point(0, 0)
        Me.tbSearchType.Name = "tbSearchType"
        Me.tbSearchType.SelectedIndex = 0
        Me.tbSearchType.Size = New System.Drawing.Size(718, 459)
        Me.tbSearchType.TabIndex = 0
        '
        'tbSearch
        '
        Me.tbSearch.Location = New System.Drawing.Point(4, 25)
        Me.tbSearch.Name = "tbSearch"
        Me.tbSearch.Size = New System.Drawing.Size(710, 430)
        Me.tbSearch.TabIndex = 0
        Me.tbSearch.Text = "Search"
        Me.tbSearch.UseVisualStyleBackColor = True
        '
        'tbCreateList
        '
        Me.tbCreateList.Location = New System.Drawing.Point(4, 25)
        Me.tbCreateList.Name = "tbCreateList"
        Me.tbCreateList.Size = New System.Drawing.Size(710, 368)
        Me.tbCreateList.TabIndex = 1
        Me.tbCreateList.Text = "Create List"
        Me.tbCreateList.UseVisualStyleBackColor = True
        '
        'tbReviewFile
        '
        Me.tbReviewFile.Location = New System.Drawing.Point(4, 25)
        Me.tbReviewFile.Name = "tbReviewFile"
        Me.tbReviewFile.Size = New System.Drawing.Size(710, 368)
        Me.tbReviewFile.TabIndex = 2
        Me.tbReviewFile.Text = "Review File"
        Me.tbReviewFile.UseVisualStyleBackColor = True
        '
        'tbCommand
        '
        Me.tbCommand.Location = New System.Drawing.Point(4, 25)
        Me.tbCommand.Name = "tbCommand"
        Me.tbCommand.Size = New System.Drawing.Size(718, 459)
        Me.tbCommand.TabIndex = 1
        Me.tbCommand.Text = "2. Command input & Preview"
        Me.tbCommand.UseVisualStyleBackColor = True
        '
        'tbStatistics
        '
        Me.tbStatistics.Location = New System.Drawing.Point(4, 25)
        Me.tbStatistics.Name = "tbStatistics"
        Me.tbStatistics.Size = New System.Drawing.Size(718, 459)
        Me.tbStatistics.TabIndex = 2
        Me.tbStatistics.Text = "3. Result"
        Me.tbStatistics.UseVisualStyleBackColor = True
        '
        'DataGridViewImageColumn1
        '
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle14.NullValue = Nothing
        DataGridViewCellStyle14.Padding = New System.Windows.Forms.Padding(2)
        Me.DataGridViewImageColumn1.DefaultCellStyle = DataGridViewCellStyle14
        Me.DataGridViewImageColumn1.HeaderText = ""
        Me.DataGridViewImageColumn1.Image = My.Resources.Resources.GridDelete16
        Me.DataGridViewImageColumn1.ImageLayout = System.Windows.Forms.DataGridViewImageCellLayout.Zoom
        Me.DataGridViewImageColumn1.Name = "DataGridViewImageColumn1"
        Me.DataGridViewImageColumn1.Visible = False
        Me.DataGridViewImageColumn1.Width = 30
        '
        'FrmGlobalUpdate
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(740, 522)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.Name = "FrmGlobalUpdate"
        Me.Text = "Global Update"
        Me.pnlBackground.ResumeLayout(False)
        Me.tbGB.ResumeLayout(False)
        Me.tbSelectRecords.ResumeLayout(False)
        Me.tbSearchType.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tbGB As System.Windows.Forms.TabControl
    Friend WithEvents tbSelectRecords As System.Windows.Forms.TabPage
    Friend WithEvents tbCommand As System.Windows.Forms.TabPage
    Friend WithEvents tbStatistics As System.Windows.Forms.TabPage
    Friend WithEvents tbSearchType As System.Windows.Forms.TabControl
    Friend WithEvents tbSearch As System.Windows.Forms.TabPage
    Friend WithEvents tbCreateList As System.Windows.Forms.TabPage
    Friend WithEvents tbReviewFile As System.Windows.Forms.TabPage
    Friend WithEvents DataGridViewImageColumn1 As System.Windows.Forms.DataGridViewImageColumn
End Class
