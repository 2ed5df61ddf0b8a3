<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmCirDDdetail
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
    Me.components = New System.ComponentModel.Container
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmCirDDdetail))
    Me.txtbarcode = New System.Windows.Forms.TextBox
    Me.Label2 = New System.Windows.Forms.Label
    Me.txtTitle = New System.Windows.Forms.TextBox
    Me.Label3 = New System.Windows.Forms.Label
    Me.txtNote = New System.Windows.Forms.TextBox
    Me.Label4 = New System.Windows.Forms.Label
    Me.Label5 = New System.Windows.Forms.Label
    Me.txtitemclassname = New System.Windows.Forms.TextBox
    Me.Label6 = New System.Windows.Forms.Label
    Me.btnCancel = New System.Windows.Forms.Button
    Me.btnSave = New System.Windows.Forms.Button
    Me.txtddLocation = New System.Windows.Forms.TextBox
    Me.btnEditDDlocation = New System.Windows.Forms.Button
    Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
    Me.Label1 = New System.Windows.Forms.Label
    Me.txtsenddate = New System.Windows.Forms.TextBox
    Me.Panel1 = New System.Windows.Forms.Panel
    Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
    Me.pnlBackground.SuspendLayout()
    Me.TableLayoutPanel1.SuspendLayout()
    Me.Panel1.SuspendLayout()
    Me.SuspendLayout()
    '
    'pnlBackground
    '
    resources.ApplyResources(Me.pnlBackground, "pnlBackground")
    Me.pnlBackground.Controls.Add(Me.Panel1)
    Me.pnlBackground.Controls.Add(Me.TableLayoutPanel1)
    Me.ToolTip1.SetToolTip(Me.pnlBackground, resources.GetString("pnlBackground.ToolTip"))
    '
    'lblTitle
    '
    resources.ApplyResources(Me.lblTitle, "lblTitle")
    Me.ToolTip1.SetToolTip(Me.lblTitle, resources.GetString("lblTitle.ToolTip"))
    '
    'txtbarcode
    '
    resources.ApplyResources(Me.txtbarcode, "txtbarcode")
    Me.txtbarcode.Name = "txtbarcode"
    Me.txtbarcode.ReadOnly = True
    Me.ToolTip1.SetToolTip(Me.txtbarcode, resources.GetString("txtbarcode.ToolTip"))
    '
    'Label2
    '
    resources.ApplyResources(Me.Label2, "Label2")
    Me.Label2.Name = "Label2"
    Me.ToolTip1.SetToolTip(Me.Label2, resources.GetString("Label2.ToolTip"))
    '
    'txtTitle
    '
    resources.ApplyResources(Me.txtTitle, "txtTitle")
    Me.TableLayoutPanel1.SetColumnSpan(Me.txtTitle, 4)
    Me.txtTitle.Name = "txtTitle"
    Me.txtTitle.ReadOnly = True
    Me.ToolTip1.SetToolTip(Me.txtTitle, resources.GetString("txtTitle.ToolTip"))
    '
    'Label3
    '
    resources.ApplyResources(Me.Label3, "Label3")
    Me.Label3.Name = "Label3"
    Me.ToolTip1.SetToolTip(Me.Label3, resources.GetString("Label3.ToolTip"))
    '
    'txtNote
    '
    resources.ApplyResources(Me.txtNote, "txtNote")
    Me.TableLayoutPanel1.SetColumnSpan(Me.txtNote, 4)
    Me.txtNote.Name = "txtNote"
    Me.ToolTip1.SetToolTip(Me.txtNote, resources.GetString("txtNote.ToolTip"))
    '
    'Label4
    '
    resources.ApplyResources(Me.Label4, "Label4")
    Me.Label4.Name = "Label4"
    Me.ToolTip1.SetToolTip(Me.Label4, resources.GetString("Label4.ToolTip"))
    '
    'Label5
    '
    resources.ApplyResources(Me.Label5, "Label5")
    Me.Label5.Name = "Label5"
    Me.ToolTip1.SetToolTip(Me.Label5, resources.GetString("Label5.ToolTip"))
    '
    'txtitemclassname
    '
    resources.ApplyResources(Me.txtitemclassname, "txtitemclassname")
    Me.TableLayoutPanel1.SetColumnSpan(Me.txtitemclassname, 2)
    Me.txtitemclassname.Name = "txtitemclassname"
    Me.txtitemclassname.ReadOnly = True
    Me.ToolTip1.SetToolTip(Me.txtitemclassname, resources.GetString("txtitemclassname.ToolTip"))
    '
    'Label6
    '
    resources.ApplyResources(Me.Label6, "Label6")
    Me.Label6.Name = "Label6"
    Me.ToolTip1.SetToolTip(Me.Label6, resources.GetString("Label6.ToolTip"))
    '
    'btnCancel
    '
    resources.ApplyResources(Me.btnCancel, "btnCancel")
    Me.btnCancel.Name = "btnCancel"
    Me.ToolTip1.SetToolTip(Me.btnCancel, resources.GetString("btnCancel.ToolTip"))
    Me.btnCancel.UseVisualStyleBackColor = True
    '
    'btnSave
    '
    resources.ApplyResources(Me.btnSave, "btnSave")
    Me.btnSave.Name = "btnSave"
    Me.ToolTip1.SetToolTip(Me.btnSave, resources.GetString("btnSave.ToolTip"))
    Me.btnSave.UseVisualStyleBackColor = True
    '
    'txtddLocation
    '
    resources.ApplyResources(Me.txtddLocation, "txtddLocation")
    Me.TableLayoutPanel1.SetColumnSpan(Me.txtddLocation, 3)
    Me.txtddLocation.Name = "txtddLocation"
    Me.txtddLocation.ReadOnly = True
    Me.ToolTip1.SetToolTip(Me.txtddLocation, resources.GetString("txtddLocation.ToolTip"))
    '
    'btnEditDDlocation
    '
    resources.ApplyResources(Me.btnEditDDlocation, "btnEditDDlocation")
    Me.btnEditDDlocation.ForeColor = System.Drawing.SystemColors.ButtonShadow
    Me.btnEditDDlocation.Image = My.Resources.Resources.Edit16
    Me.btnEditDDlocation.Name = "btnEditDDlocation"
    Me.ToolTip1.SetToolTip(Me.btnEditDDlocation, resources.GetString("btnEditDDlocation.ToolTip"))
    Me.btnEditDDlocation.UseVisualStyleBackColor = True
    '
    'TableLayoutPanel1
    '
    resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
    Me.TableLayoutPanel1.Controls.Add(Me.Label2, 0, 0)
    Me.TableLayoutPanel1.Controls.Add(Me.txtbarcode, 1, 0)
    Me.TableLayoutPanel1.Controls.Add(Me.txtNote, 1, 4)
    Me.TableLayoutPanel1.Controls.Add(Me.txtddLocation, 1, 2)
    Me.TableLayoutPanel1.Controls.Add(Me.Label5, 0, 2)
    Me.TableLayoutPanel1.Controls.Add(Me.txtTitle, 1, 1)
    Me.TableLayoutPanel1.Controls.Add(Me.Label4, 0, 4)
    Me.TableLayoutPanel1.Controls.Add(Me.Label6, 2, 0)
    Me.TableLayoutPanel1.Controls.Add(Me.txtitemclassname, 3, 0)
    Me.TableLayoutPanel1.Controls.Add(Me.Label3, 0, 1)
    Me.TableLayoutPanel1.Controls.Add(Me.btnEditDDlocation, 4, 2)
    Me.TableLayoutPanel1.Controls.Add(Me.Label1, 0, 3)
    Me.TableLayoutPanel1.Controls.Add(Me.txtsenddate, 1, 3)
    Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
    Me.ToolTip1.SetToolTip(Me.TableLayoutPanel1, resources.GetString("TableLayoutPanel1.ToolTip"))
    '
    'Label1
    '
    resources.ApplyResources(Me.Label1, "Label1")
    Me.Label1.Name = "Label1"
    Me.ToolTip1.SetToolTip(Me.Label1, resources.GetString("Label1.ToolTip"))
    '
    'txtsenddate
    '
    resources.ApplyResources(Me.txtsenddate, "txtsenddate")
    Me.TableLayoutPanel1.SetColumnSpan(Me.txtsenddate, 2)
    Me.txtsenddate.Name = "txtsenddate"
    Me.txtsenddate.ReadOnly = True
    Me.ToolTip1.SetToolTip(Me.txtsenddate, resources.GetString("txtsenddate.ToolTip"))
    '
    'Panel1
    '
    resources.ApplyResources(Me.Panel1, "Panel1")
    Me.Panel1.Controls.Add(Me.btnCancel)
    Me.Panel1.Controls.Add(Me.btnSave)
    Me.Panel1.Name = "Panel1"
    Me.ToolTip1.SetToolTip(Me.Panel1, resources.GetString("Panel1.ToolTip"))
    '
    'FrmCirDDdetail
    '
    resources.ApplyResources(Me, "$this")
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
    Me.Name = "FrmCirDDdetail"
    Me.ToolTip1.SetToolTip(Me, resources.GetString("$this.ToolTip"))
    Me.pnlBackground.ResumeLayout(False)
    Me.TableLayoutPanel1.ResumeLayout(False)
    Me.TableLayoutPanel1.PerformLayout()
    Me.Panel1.ResumeLayout(False)
    Me.ResumeLayout(False)

  End Sub
  Friend WithEvents Label5 As System.Windows.Forms.Label
  Friend WithEvents txtNote As System.Windows.Forms.TextBox
  Friend WithEvents Label4 As System.Windows.Forms.Label
  Friend WithEvents txtTitle As System.Windows.Forms.TextBox
  Friend WithEvents Label3 As System.Windows.Forms.Label
  Friend WithEvents txtbarcode As System.Windows.Forms.TextBox
  Friend WithEvents Label2 As System.Windows.Forms.Label
  Friend WithEvents txtitemclassname As System.Windows.Forms.TextBox
  Friend WithEvents Label6 As System.Windows.Forms.Label
  Friend WithEvents btnCancel As System.Windows.Forms.Button
  Friend WithEvents btnSave As System.Windows.Forms.Button
  Friend WithEvents btnEditDDlocation As System.Windows.Forms.Button
  Friend WithEvents txtddLocation As System.Windows.Forms.TextBox
  Friend WithEvents Panel1 As System.Windows.Forms.Panel
  Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
  Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
  Friend WithEvents Label1 As System.Windows.Forms.Label
  Friend WithEvents txtsenddate As System.Windows.Forms.TextBox

End Class
