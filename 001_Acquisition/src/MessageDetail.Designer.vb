<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MessageDetail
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
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.ptcIcon = New System.Windows.Forms.PictureBox()
        Me.tbxMessage = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btCancel = New System.Windows.Forms.Button()
        Me.btYes = New System.Windows.Forms.Button()
        Me.btDetail = New System.Windows.Forms.Button()
        Me.tbxDetail = New System.Windows.Forms.TextBox()
        Me.pnlBackground.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        CType(Me.ptcIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.TableLayoutPanel1)
        Me.pnlBackground.Size = New System.Drawing.Size(466, 297)
        '
        'lblTitle
        '
        Me.lblTitle.Size = New System.Drawing.Size(209, 20)
        Me.lblTitle.Text = "MessageDetail"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel2, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.tbxDetail, 0, 3)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(2, 2)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 4
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 10.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(462, 293)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 90.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.ptcIcon, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.tbxMessage, 1, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 13)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(456, 76)
        Me.TableLayoutPanel2.TabIndex = 0
        '
        'ptcIcon
        '
        Me.ptcIcon.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ptcIcon.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ptcIcon.ErrorImage = Nothing
        Me.ptcIcon.Image = My.Resources.Resources.Warning32
        Me.ptcIcon.InitialImage = Nothing
        Me.ptcIcon.Location = New System.Drawing.Point(3, 3)
        Me.ptcIcon.Name = "ptcIcon"
        Me.ptcIcon.Padding = New System.Windows.Forms.Padding(5, 2, 0, 0)
        Me.ptcIcon.Size = New System.Drawing.Size(39, 70)
        Me.ptcIcon.TabIndex = 0
        Me.ptcIcon.TabStop = False
        '
        'tbxMessage
        '
        Me.tbxMessage.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbxMessage.Location = New System.Drawing.Point(48, 0)
        Me.tbxMessage.Name = "tbxMessage"
        Me.tbxMessage.Padding = New System.Windows.Forms.Padding(10)
        Me.tbxMessage.Size = New System.Drawing.Size(405, 76)
        Me.tbxMessage.TabIndex = 1
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btCancel)
        Me.Panel1.Controls.Add(Me.btYes)
        Me.Panel1.Controls.Add(Me.btDetail)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 95)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(456, 29)
        Me.Panel1.TabIndex = 1
        '
        'btCancel
        '
        Me.btCancel.Location = New System.Drawing.Point(364, 3)
        Me.btCancel.Name = "btCancel"
        Me.btCancel.Size = New System.Drawing.Size(75, 23)
        Me.btCancel.TabIndex = 0
        Me.btCancel.Text = "Cancel"
        Me.btCancel.UseVisualStyleBackColor = True
        Me.btCancel.Visible = False
        '
        'btYes
        '
        Me.btYes.Location = New System.Drawing.Point(283, 3)
        Me.btYes.Name = "btYes"
        Me.btYes.Size = New System.Drawing.Size(75, 23)
        Me.btYes.TabIndex = 0
        Me.btYes.Text = "Yes"
        Me.btYes.UseVisualStyleBackColor = True
        Me.btYes.Visible = False
        '
        'btDetail
        '
        Me.btDetail.Location = New System.Drawing.Point(20, 3)
        Me.btDetail.Name = "btDetail"
        Me.btDetail.Size = New System.Drawing.Size(75, 23)
        Me.btDetail.TabIndex = 0
        Me.btDetail.Text = "Detail"
        Me.btDetail.UseVisualStyleBackColor = True
        Me.btDetail.Visible = False
        '
        'tbxDetail
        '
        Me.tbxDetail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbxDetail.Enabled = False
        Me.tbxDetail.Location = New System.Drawing.Point(3, 130)
        Me.tbxDetail.Multiline = True
        Me.tbxDetail.Name = "tbxDetail"
        Me.tbxDetail.ReadOnly = True
        Me.tbxDetail.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.tbxDetail.Size = New System.Drawing.Size(456, 160)
        Me.tbxDetail.TabIndex = 2
        '
        'MessageDetail
        '
        Me.AllowResize = False
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(470, 321)
        Me.MaximizeBox = False
        Me.Name = "MessageDetail"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "MessageDetail"
        Me.pnlBackground.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        CType(Me.ptcIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents TableLayoutPanel2 As TableLayoutPanel
    Friend WithEvents ptcIcon As PictureBox
    Friend WithEvents tbxMessage As Label
    Friend WithEvents Panel1 As Panel
    Friend WithEvents btCancel As Button
    Friend WithEvents btYes As Button
    Friend WithEvents btDetail As Button
    Friend WithEvents tbxDetail As TextBox
End Class
