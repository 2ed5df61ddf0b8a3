<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmRegistClient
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
      Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmRegistClient))
      Me.btnSave = New System.Windows.Forms.Button()
      Me.Label1 = New System.Windows.Forms.Label()
      Me.txtmacAddress = New System.Windows.Forms.TextBox()
      Me.cboLocation = New System.Windows.Forms.ComboBox()
      Me.Label2 = New System.Windows.Forms.Label()
      Me.Label3 = New System.Windows.Forms.Label()
      Me.txtip = New BelsaVik.IPAddressControl()
      Me.GroupBox1 = New System.Windows.Forms.GroupBox()
      Me.rbtnotuse = New System.Windows.Forms.RadioButton()
      Me.rbtuse = New System.Windows.Forms.RadioButton()
      Me.Label4 = New System.Windows.Forms.Label()
      Me.Panel1 = New System.Windows.Forms.Panel()
      Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
      Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
      Me.pnlBackground.SuspendLayout()
      Me.GroupBox1.SuspendLayout()
      Me.Panel1.SuspendLayout()
      Me.TableLayoutPanel1.SuspendLayout()
      Me.FlowLayoutPanel1.SuspendLayout()
      Me.SuspendLayout()
      '
      'pnlBackground
      '
      Me.pnlBackground.Controls.Add(Me.GroupBox1)
      resources.ApplyResources(Me.pnlBackground, "pnlBackground")
      '
      'lblTitle
      '
      resources.ApplyResources(Me.lblTitle, "lblTitle")
      '
      'btnSave
      '
      resources.ApplyResources(Me.btnSave, "btnSave")
      Me.btnSave.Name = "btnSave"
      Me.btnSave.UseVisualStyleBackColor = True
      '
      'Label1
      '
      resources.ApplyResources(Me.Label1, "Label1")
      Me.Label1.Name = "Label1"
      '
      'txtmacAddress
      '
      resources.ApplyResources(Me.txtmacAddress, "txtmacAddress")
      Me.txtmacAddress.Name = "txtmacAddress"
      Me.txtmacAddress.ReadOnly = True
      '
      'cboLocation
      '
      Me.TableLayoutPanel1.SetColumnSpan(Me.cboLocation, 3)
      Me.cboLocation.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
      Me.cboLocation.FormattingEnabled = True
      resources.ApplyResources(Me.cboLocation, "cboLocation")
      Me.cboLocation.Name = "cboLocation"
      '
      'Label2
      '
      resources.ApplyResources(Me.Label2, "Label2")
      Me.Label2.Name = "Label2"
      '
      'Label3
      '
      resources.ApplyResources(Me.Label3, "Label3")
      Me.Label3.Name = "Label3"
      '
      'txtip
      '
      resources.ApplyResources(Me.txtip, "txtip")
      Me.txtip.AllowInternalTab = False
      Me.txtip.AutoHeight = True
      Me.txtip.BackColor = System.Drawing.SystemColors.Window
      Me.txtip.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
      Me.txtip.Cursor = System.Windows.Forms.Cursors.IBeam
      Me.txtip.Name = "txtip"
      Me.txtip.ReadOnly = False
      '
      'GroupBox1
      '
      Me.GroupBox1.Controls.Add(Me.Panel1)
      resources.ApplyResources(Me.GroupBox1, "GroupBox1")
      Me.GroupBox1.Name = "GroupBox1"
      Me.GroupBox1.TabStop = False
      '
      'rbtnotuse
      '
      resources.ApplyResources(Me.rbtnotuse, "rbtnotuse")
      Me.rbtnotuse.Name = "rbtnotuse"
      Me.rbtnotuse.Tag = "0"
      Me.rbtnotuse.UseVisualStyleBackColor = True
      '
      'rbtuse
      '
      resources.ApplyResources(Me.rbtuse, "rbtuse")
      Me.rbtuse.Checked = True
      Me.rbtuse.Name = "rbtuse"
      Me.rbtuse.TabStop = True
      Me.rbtuse.Tag = "1"
      Me.rbtuse.UseVisualStyleBackColor = True
      '
      'Label4
      '
      resources.ApplyResources(Me.Label4, "Label4")
      Me.Label4.ForeColor = System.Drawing.Color.Red
      Me.Label4.Name = "Label4"
      '
      'Panel1
      '
      Me.Panel1.Controls.Add(Me.TableLayoutPanel1)
      resources.ApplyResources(Me.Panel1, "Panel1")
      Me.Panel1.Name = "Panel1"
      '
      'TableLayoutPanel1
      '
      resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
      Me.TableLayoutPanel1.Controls.Add(Me.Label1, 0, 0)
      Me.TableLayoutPanel1.Controls.Add(Me.Label2, 2, 0)
      Me.TableLayoutPanel1.Controls.Add(Me.Label4, 4, 1)
      Me.TableLayoutPanel1.Controls.Add(Me.txtip, 1, 0)
      Me.TableLayoutPanel1.Controls.Add(Me.txtmacAddress, 3, 0)
      Me.TableLayoutPanel1.Controls.Add(Me.Label3, 0, 1)
      Me.TableLayoutPanel1.Controls.Add(Me.btnSave, 2, 3)
      Me.TableLayoutPanel1.Controls.Add(Me.cboLocation, 1, 1)
      Me.TableLayoutPanel1.Controls.Add(Me.FlowLayoutPanel1, 1, 2)
      Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
      '
      'FlowLayoutPanel1
      '
      Me.TableLayoutPanel1.SetColumnSpan(Me.FlowLayoutPanel1, 2)
      Me.FlowLayoutPanel1.Controls.Add(Me.rbtuse)
      Me.FlowLayoutPanel1.Controls.Add(Me.rbtnotuse)
      resources.ApplyResources(Me.FlowLayoutPanel1, "FlowLayoutPanel1")
      Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
      '
      'FrmRegistClient
      '
      Me.AllowResize = False
      resources.ApplyResources(Me, "$this")
      Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
      Me.MaximizeBox = False
      Me.MinimizeBox = False
      Me.Name = "FrmRegistClient"
      Me.pnlBackground.ResumeLayout(False)
      Me.GroupBox1.ResumeLayout(False)
      Me.Panel1.ResumeLayout(False)
      Me.TableLayoutPanel1.ResumeLayout(False)
      Me.TableLayoutPanel1.PerformLayout()
      Me.FlowLayoutPanel1.ResumeLayout(False)
      Me.FlowLayoutPanel1.PerformLayout()
      Me.ResumeLayout(False)

   End Sub
   Friend WithEvents btnSave As System.Windows.Forms.Button
   Friend WithEvents Label1 As System.Windows.Forms.Label
   Friend WithEvents txtmacAddress As System.Windows.Forms.TextBox
   Friend WithEvents cboLocation As System.Windows.Forms.ComboBox
   Friend WithEvents Label2 As System.Windows.Forms.Label
   Friend WithEvents Label3 As System.Windows.Forms.Label
   Friend WithEvents txtip As BelsaVik.IPAddressControl
   Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
   Friend WithEvents Label4 As System.Windows.Forms.Label
   Friend WithEvents rbtnotuse As System.Windows.Forms.RadioButton
   Friend WithEvents rbtuse As System.Windows.Forms.RadioButton
   Friend WithEvents Panel1 As System.Windows.Forms.Panel
   Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
   Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
End Class
