<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmInvCase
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmInvCase))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtLocation = New System.Windows.Forms.TextBox()
        Me.txtFloor = New System.Windows.Forms.TextBox()
        Me.btnSuccess = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cmbCollection = New System.Windows.Forms.ComboBox()
        Me.cmbItemClass = New System.Windows.Forms.ComboBox()
        Me.txtCase = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.nudRow = New System.Windows.Forms.NumericUpDown()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.nudCol = New System.Windows.Forms.NumericUpDown()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.cmbLanguage = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.ptbMap = New PictureBoxExtended()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsbSetting = New System.Windows.Forms.ToolStripButton()
        Me.tsbClearMap = New System.Windows.Forms.ToolStripButton()
        Me.pnlBackground.SuspendLayout()
        CType(Me.nudRow, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudCol, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.ptbMap, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.GroupBox1)
        Me.pnlBackground.Controls.Add(Me.TableLayoutPanel4)
        Me.pnlBackground.Controls.Add(Me.TableLayoutPanel3)
        resources.ApplyResources(Me.pnlBackground, "pnlBackground")
        '
        'lblTitle
        '
        resources.ApplyResources(Me.lblTitle, "lblTitle")
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'txtLocation
        '
        resources.ApplyResources(Me.txtLocation, "txtLocation")
        Me.txtLocation.Name = "txtLocation"
        Me.txtLocation.ReadOnly = True
        '
        'txtFloor
        '
        resources.ApplyResources(Me.txtFloor, "txtFloor")
        Me.txtFloor.Name = "txtFloor"
        Me.txtFloor.ReadOnly = True
        '
        'btnSuccess
        '
        resources.ApplyResources(Me.btnSuccess, "btnSuccess")
        Me.btnSuccess.Name = "btnSuccess"
        Me.btnSuccess.UseVisualStyleBackColor = True
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'cmbCollection
        '
        Me.cmbCollection.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCollection.FormattingEnabled = True
        resources.ApplyResources(Me.cmbCollection, "cmbCollection")
        Me.cmbCollection.Name = "cmbCollection"
        '
        'cmbItemClass
        '
        Me.cmbItemClass.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbItemClass.FormattingEnabled = True
        resources.ApplyResources(Me.cmbItemClass, "cmbItemClass")
        Me.cmbItemClass.Name = "cmbItemClass"
        '
        'txtCase
        '
        resources.ApplyResources(Me.txtCase, "txtCase")
        Me.txtCase.Name = "txtCase"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.ForeColor = System.Drawing.Color.Red
        Me.Label7.Name = "Label7"
        '
        'btnCancel
        '
        resources.ApplyResources(Me.btnCancel, "btnCancel")
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'nudRow
        '
        resources.ApplyResources(Me.nudRow, "nudRow")
        Me.nudRow.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudRow.Name = "nudRow"
        Me.nudRow.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.Name = "Label10"
        '
        'nudCol
        '
        resources.ApplyResources(Me.nudCol, "nudCol")
        Me.nudCol.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudCol.Name = "nudCol"
        Me.nudCol.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'TableLayoutPanel3
        '
        resources.ApplyResources(Me.TableLayoutPanel3, "TableLayoutPanel3")
        Me.TableLayoutPanel3.Controls.Add(Me.btnCancel, 2, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.btnSuccess, 1, 0)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        '
        'TableLayoutPanel4
        '
        resources.ApplyResources(Me.TableLayoutPanel4, "TableLayoutPanel4")
        Me.TableLayoutPanel4.Controls.Add(Me.cmbLanguage, 1, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.Label8, 0, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.TableLayoutPanel1, 4, 3)
        Me.TableLayoutPanel4.Controls.Add(Me.Label7, 2, 3)
        Me.TableLayoutPanel4.Controls.Add(Me.Label6, 3, 3)
        Me.TableLayoutPanel4.Controls.Add(Me.Label1, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.cmbCollection, 4, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.txtCase, 1, 3)
        Me.TableLayoutPanel4.Controls.Add(Me.Label3, 3, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.txtLocation, 1, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.txtFloor, 4, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.Label5, 0, 3)
        Me.TableLayoutPanel4.Controls.Add(Me.Label2, 3, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.Label4, 0, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.cmbItemClass, 1, 1)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        '
        'cmbLanguage
        '
        Me.cmbLanguage.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLanguage.FormattingEnabled = True
        resources.ApplyResources(Me.cmbLanguage, "cmbLanguage")
        Me.cmbLanguage.Name = "cmbLanguage"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.nudRow, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label9, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label10, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.nudCol, 1, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.ptbMap)
        Me.GroupBox1.Controls.Add(Me.ToolStrip1)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'ptbMap
        '
        resources.ApplyResources(Me.ptbMap, "ptbMap")
        Me.ptbMap.Name = "ptbMap"
        Me.ptbMap.TabStop = False
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.ToolStrip1, "ToolStrip1")
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbSetting, Me.tsbClearMap})
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        '
        'tsbSetting
        '
        Me.tsbSetting.ForeColor = System.Drawing.Color.DimGray
        resources.ApplyResources(Me.tsbSetting, "tsbSetting")
        Me.tsbSetting.Name = "tsbSetting"
        '
        'tsbClearMap
        '
        Me.tsbClearMap.ForeColor = System.Drawing.Color.DimGray
        resources.ApplyResources(Me.tsbClearMap, "tsbClearMap")
        Me.tsbClearMap.Name = "tsbClearMap"
        '
        'FrmInvCase
        '
        Me.AllowResize = False
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        resources.ApplyResources(Me, "$this")
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmInvCase"
        Me.pnlBackground.ResumeLayout(False)
        Me.pnlBackground.PerformLayout()
        CType(Me.nudRow, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudCol, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel4.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.ptbMap, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtLocation As System.Windows.Forms.TextBox
    Friend WithEvents txtFloor As System.Windows.Forms.TextBox
    Friend WithEvents btnSuccess As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtCase As System.Windows.Forms.TextBox
    Friend WithEvents cmbItemClass As System.Windows.Forms.ComboBox
    Friend WithEvents cmbCollection As System.Windows.Forms.ComboBox
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents nudRow As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudCol As System.Windows.Forms.NumericUpDown
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbSetting As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbClearMap As System.Windows.Forms.ToolStripButton
    Friend WithEvents ptbMap As PictureBoxExtended
    Friend WithEvents cmbLanguage As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
End Class
