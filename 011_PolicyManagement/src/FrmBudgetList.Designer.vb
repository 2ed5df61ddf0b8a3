<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmBudgetList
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmBudgetList))
        Me.tabBudget = New System.Windows.Forms.TabControl()
        Me.tbSetting = New System.Windows.Forms.TabPage()
        Me.tbBudgetSource = New System.Windows.Forms.TabPage()
        Me.tbLocResp = New System.Windows.Forms.TabPage()
        Me.tbBudget = New System.Windows.Forms.TabPage()
        Me.DataGridViewImageColumn1 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.DataGridViewImageColumn2 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.imgIcon = New System.Windows.Forms.ImageList(Me.components)
        Me.pnlBackground.SuspendLayout()
        Me.tabBudget.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        resources.ApplyResources(Me.pnlBackground, "pnlBackground")
        Me.pnlBackground.Controls.Add(Me.tabBudget)
        '
        'lblTitle
        '
        resources.ApplyResources(Me.lblTitle, "lblTitle")
        '
        'tabBudget
        '
        resources.ApplyResources(Me.tabBudget, "tabBudget")
        Me.tabBudget.Controls.Add(Me.tbSetting)
        Me.tabBudget.Controls.Add(Me.tbBudgetSource)
        Me.tabBudget.Controls.Add(Me.tbLocResp)
        Me.tabBudget.Controls.Add(Me.tbBudget)
        Me.tabBudget.Name = "tabBudget"
        Me.tabBudget.SelectedIndex = 0
        '
        'tbSetting
        '
        resources.ApplyResources(Me.tbSetting, "tbSetting")
        Me.tbSetting.BackColor = System.Drawing.Color.WhiteSmoke
        Me.tbSetting.Name = "tbSetting"
        '
        'tbBudgetSource
        '
        resources.ApplyResources(Me.tbBudgetSource, "tbBudgetSource")
        Me.tbBudgetSource.BackColor = System.Drawing.Color.WhiteSmoke
        Me.tbBudgetSource.Name = "tbBudgetSource"
        '
        'tbLocResp
        '
        resources.ApplyResources(Me.tbLocResp, "tbLocResp")
        Me.tbLocResp.BackColor = System.Drawing.Color.WhiteSmoke
        Me.tbLocResp.Name = "tbLocResp"
        '
        'tbBudget
        '
        resources.ApplyResources(Me.tbBudget, "tbBudget")
        Me.tbBudget.BackColor = System.Drawing.Color.WhiteSmoke
        Me.tbBudget.Name = "tbBudget"
        '
        'DataGridViewImageColumn1
        '
        resources.ApplyResources(Me.DataGridViewImageColumn1, "DataGridViewImageColumn1")
        Me.DataGridViewImageColumn1.Image = My.Resources.Resources.Edit16x16
        Me.DataGridViewImageColumn1.Name = "DataGridViewImageColumn1"
        '
        'DataGridViewImageColumn2
        '
        resources.ApplyResources(Me.DataGridViewImageColumn2, "DataGridViewImageColumn2")
        Me.DataGridViewImageColumn2.Image = My.Resources.Resources.Delete16x16
        Me.DataGridViewImageColumn2.Name = "DataGridViewImageColumn2"
        Me.DataGridViewImageColumn2.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewImageColumn2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'imgIcon
        '
        Me.imgIcon.ImageStream = CType(resources.GetObject("imgIcon.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgIcon.TransparentColor = System.Drawing.Color.Transparent
        Me.imgIcon.Images.SetKeyName(0, "circle-green.ico")
        Me.imgIcon.Images.SetKeyName(1, "circle-red.ico")
        Me.imgIcon.Images.SetKeyName(2, "circle-orange.ico")
        Me.imgIcon.Images.SetKeyName(3, "circle-grey.ico")
        Me.imgIcon.Images.SetKeyName(4, "circle-blue.ico")
        Me.imgIcon.Images.SetKeyName(5, "circle-lightgreen.ico")
        '
        'FrmBudgetList
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Name = "FrmBudgetList"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.pnlBackground.ResumeLayout(False)
        Me.tabBudget.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tabBudget As System.Windows.Forms.TabControl
    Friend WithEvents tbBudgetSource As System.Windows.Forms.TabPage
    Friend WithEvents tbBudget As System.Windows.Forms.TabPage
    Friend WithEvents DataGridViewImageColumn1 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents DataGridViewImageColumn2 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents tbSetting As System.Windows.Forms.TabPage
    Friend WithEvents imgIcon As System.Windows.Forms.ImageList
    Friend WithEvents tbLocResp As System.Windows.Forms.TabPage

End Class
