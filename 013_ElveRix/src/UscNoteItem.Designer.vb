<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UscNoteItem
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
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.rtbNote = New System.Windows.Forms.RichTextBox()
        Me.lnkSee = New System.Windows.Forms.LinkLabel()
        Me.wbsUser = New System.Windows.Forms.WebBrowser()
        Me.lblPostDate = New System.Windows.Forms.Label()
        Me.lblOfficer = New System.Windows.Forms.Label()
        Me.lblPrivacy = New System.Windows.Forms.Label()
        Me.lnkEdit = New System.Windows.Forms.LinkLabel()
        Me.lnkDelete = New System.Windows.Forms.LinkLabel()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.AutoSize = True
        Me.TableLayoutPanel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel1.ColumnCount = 6
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.Controls.Add(Me.rtbNote, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.lnkSee, 5, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.wbsUser, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblPostDate, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.lblOfficer, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblPrivacy, 4, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lnkEdit, 3, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.lnkDelete, 4, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(2, 2)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(326, 91)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'rtbNote
        '
        Me.rtbNote.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TableLayoutPanel1.SetColumnSpan(Me.rtbNote, 6)
        Me.rtbNote.Dock = System.Windows.Forms.DockStyle.Top
        Me.rtbNote.Location = New System.Drawing.Point(3, 57)
        Me.rtbNote.Name = "rtbNote"
        Me.rtbNote.ReadOnly = True
        Me.rtbNote.Size = New System.Drawing.Size(320, 31)
        Me.rtbNote.TabIndex = 1
        Me.rtbNote.Text = ""
        '
        'lnkSee
        '
        Me.lnkSee.AutoSize = True
        Me.lnkSee.Location = New System.Drawing.Point(259, 32)
        Me.lnkSee.Margin = New System.Windows.Forms.Padding(3, 8, 3, 0)
        Me.lnkSee.Name = "lnkSee"
        Me.lnkSee.Size = New System.Drawing.Size(64, 16)
        Me.lnkSee.TabIndex = 12
        Me.lnkSee.TabStop = True
        Me.lnkSee.Text = "Who see?"
        '
        'wbsUser
        '
        Me.wbsUser.Location = New System.Drawing.Point(3, 3)
        Me.wbsUser.MinimumSize = New System.Drawing.Size(20, 20)
        Me.wbsUser.Name = "wbsUser"
        Me.TableLayoutPanel1.SetRowSpan(Me.wbsUser, 2)
        Me.wbsUser.ScriptErrorsSuppressed = True
        Me.wbsUser.ScrollBarsEnabled = False
        Me.wbsUser.Size = New System.Drawing.Size(52, 48)
        Me.wbsUser.TabIndex = 11
        Me.wbsUser.WebBrowserShortcutsEnabled = False
        '
        'lblPostDate
        '
        Me.lblPostDate.AutoSize = True
        Me.lblPostDate.Location = New System.Drawing.Point(58, 32)
        Me.lblPostDate.Margin = New System.Windows.Forms.Padding(0, 8, 0, 0)
        Me.lblPostDate.Name = "lblPostDate"
        Me.lblPostDate.Size = New System.Drawing.Size(61, 16)
        Me.lblPostDate.TabIndex = 2
        Me.lblPostDate.Text = "Post date"
        '
        'lblOfficer
        '
        Me.lblOfficer.AutoSize = True
        Me.lblOfficer.Location = New System.Drawing.Point(58, 8)
        Me.lblOfficer.Margin = New System.Windows.Forms.Padding(0, 8, 0, 0)
        Me.lblOfficer.Name = "lblOfficer"
        Me.lblOfficer.Size = New System.Drawing.Size(82, 16)
        Me.lblOfficer.TabIndex = 1
        Me.lblOfficer.Text = "Officer name"
        '
        'lblPrivacy
        '
        Me.lblPrivacy.AutoSize = True
        Me.TableLayoutPanel1.SetColumnSpan(Me.lblPrivacy, 2)
        Me.lblPrivacy.Dock = System.Windows.Forms.DockStyle.Right
        Me.lblPrivacy.ForeColor = System.Drawing.Color.ForestGreen
        Me.lblPrivacy.Location = New System.Drawing.Point(282, 8)
        Me.lblPrivacy.Margin = New System.Windows.Forms.Padding(3, 8, 3, 0)
        Me.lblPrivacy.Name = "lblPrivacy"
        Me.lblPrivacy.Size = New System.Drawing.Size(41, 16)
        Me.lblPrivacy.TabIndex = 3
        Me.lblPrivacy.Text = "Public"
        '
        'lnkEdit
        '
        Me.lnkEdit.AutoSize = True
        Me.lnkEdit.Location = New System.Drawing.Point(174, 32)
        Me.lnkEdit.Margin = New System.Windows.Forms.Padding(3, 8, 3, 0)
        Me.lnkEdit.Name = "lnkEdit"
        Me.lnkEdit.Size = New System.Drawing.Size(29, 16)
        Me.lnkEdit.TabIndex = 1
        Me.lnkEdit.TabStop = True
        Me.lnkEdit.Text = "Edit"
        '
        'lnkDelete
        '
        Me.lnkDelete.AutoSize = True
        Me.lnkDelete.Location = New System.Drawing.Point(209, 32)
        Me.lnkDelete.Margin = New System.Windows.Forms.Padding(3, 8, 3, 0)
        Me.lnkDelete.Name = "lnkDelete"
        Me.lnkDelete.Size = New System.Drawing.Size(44, 16)
        Me.lnkDelete.TabIndex = 2
        Me.lnkDelete.TabStop = True
        Me.lnkDelete.Text = "Delete"
        '
        'BackgroundWorker1
        '
        '
        'UscNoteItem
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 8)
        Me.Name = "UscNoteItem"
        Me.Padding = New System.Windows.Forms.Padding(2)
        Me.Size = New System.Drawing.Size(330, 113)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents lblPrivacy As Label
    Friend WithEvents lblPostDate As Label
    Friend WithEvents lblOfficer As Label
    Friend WithEvents lnkEdit As LinkLabel
    Friend WithEvents lnkDelete As LinkLabel
    Friend WithEvents wbsUser As WebBrowser
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents lnkSee As LinkLabel
    Friend WithEvents rtbNote As RichTextBox
End Class
