<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmAddTag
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmAddTag))
        Me.btnAdd = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.tbxTag = New System.Windows.Forms.TextBox()
        Me.tbxData = New System.Windows.Forms.TextBox()
        Me.cboInd1 = New System.Windows.Forms.ComboBox()
        Me.cboInd2 = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.pnlBackground.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.tbxData)
        Me.pnlBackground.Controls.Add(Me.TableLayoutPanel1)
        Me.pnlBackground.Controls.Add(Me.btnClose)
        Me.pnlBackground.Controls.Add(Me.btnAdd)
        resources.ApplyResources(Me.pnlBackground, "pnlBackground")
        '
        'lblTitle
        '
        resources.ApplyResources(Me.lblTitle, "lblTitle")
        '
        'btnAdd
        '
        resources.ApplyResources(Me.btnAdd, "btnAdd")
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        resources.ApplyResources(Me.btnClose, "btnClose")
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Name = "btnClose"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'tbxTag
        '
        resources.ApplyResources(Me.tbxTag, "tbxTag")
        Me.tbxTag.Name = "tbxTag"
        '
        'tbxData
        '
        resources.ApplyResources(Me.tbxData, "tbxData")
        Me.tbxData.Name = "tbxData"
        '
        'cboInd1
        '
        Me.cboInd1.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboInd1.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboInd1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboInd1.DropDownWidth = 250
        resources.ApplyResources(Me.cboInd1, "cboInd1")
        Me.cboInd1.FormattingEnabled = True
        Me.cboInd1.Name = "cboInd1"
        '
        'cboInd2
        '
        Me.cboInd2.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboInd2.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboInd2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboInd2.DropDownWidth = 250
        resources.ApplyResources(Me.cboInd2, "cboInd2")
        Me.cboInd2.FormattingEnabled = True
        Me.cboInd2.Name = "cboInd2"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.Label1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.cboInd2, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.tbxTag, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.cboInd1, 2, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'FrmAddTag
        '
        Me.AcceptButton = Me.btnAdd
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(98, Byte), Integer), CType(CType(149, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.CancelButton = Me.btnClose
        resources.ApplyResources(Me, "$this")
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmAddTag"
        Me.ShowVersion = False
        Me.pnlBackground.ResumeLayout(False)
        Me.pnlBackground.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents tbxTag As System.Windows.Forms.TextBox
    Friend WithEvents tbxData As System.Windows.Forms.TextBox
    Friend WithEvents cboInd1 As System.Windows.Forms.ComboBox
    Friend WithEvents cboInd2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
End Class
