Imports System.Windows.Forms
Imports System.ComponentModel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmEditCaption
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmEditCaption))
        Me.txtCaption6 = New System.Windows.Forms.TextBox()
        Me.txtCaption5 = New System.Windows.Forms.TextBox()
        Me.txtCaption4 = New System.Windows.Forms.TextBox()
        Me.txtCaption3 = New System.Windows.Forms.TextBox()
        Me.txtCaption2 = New System.Windows.Forms.TextBox()
        Me.txtCaption1 = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lblCaption6 = New System.Windows.Forms.Label()
        Me.lblCaption5 = New System.Windows.Forms.Label()
        Me.lblCaption4 = New System.Windows.Forms.Label()
        Me.lblCaption3 = New System.Windows.Forms.Label()
        Me.lblCaption2 = New System.Windows.Forms.Label()
        Me.lblCaption1 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.BtnCancel = New System.Windows.Forms.Button()
        Me.BtnOK = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.pnlBackground.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.txtCaption6)
        Me.pnlBackground.Controls.Add(Me.txtCaption5)
        Me.pnlBackground.Controls.Add(Me.txtCaption4)
        Me.pnlBackground.Controls.Add(Me.txtCaption3)
        Me.pnlBackground.Controls.Add(Me.txtCaption2)
        Me.pnlBackground.Controls.Add(Me.txtCaption1)
        Me.pnlBackground.Controls.Add(Me.Label8)
        Me.pnlBackground.Controls.Add(Me.lblCaption6)
        Me.pnlBackground.Controls.Add(Me.lblCaption5)
        Me.pnlBackground.Controls.Add(Me.lblCaption4)
        Me.pnlBackground.Controls.Add(Me.lblCaption3)
        Me.pnlBackground.Controls.Add(Me.lblCaption2)
        Me.pnlBackground.Controls.Add(Me.lblCaption1)
        Me.pnlBackground.Controls.Add(Me.Label7)
        Me.pnlBackground.Controls.Add(Me.TableLayoutPanel1)
        Me.pnlBackground.Controls.Add(Me.Label6)
        Me.pnlBackground.Controls.Add(Me.Label4)
        Me.pnlBackground.Controls.Add(Me.Label3)
        Me.pnlBackground.Controls.Add(Me.Label5)
        Me.pnlBackground.Controls.Add(Me.Label2)
        Me.pnlBackground.Controls.Add(Me.Label1)
        resources.ApplyResources(Me.pnlBackground, "pnlBackground")
        '
        'lblTitle
        '
        resources.ApplyResources(Me.lblTitle, "lblTitle")
        '
        'txtCaption6
        '
        Me.txtCaption6.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtCaption6, "txtCaption6")
        Me.txtCaption6.Name = "txtCaption6"
        '
        'txtCaption5
        '
        Me.txtCaption5.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtCaption5, "txtCaption5")
        Me.txtCaption5.Name = "txtCaption5"
        '
        'txtCaption4
        '
        Me.txtCaption4.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtCaption4, "txtCaption4")
        Me.txtCaption4.Name = "txtCaption4"
        '
        'txtCaption3
        '
        Me.txtCaption3.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtCaption3, "txtCaption3")
        Me.txtCaption3.Name = "txtCaption3"
        '
        'txtCaption2
        '
        Me.txtCaption2.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtCaption2, "txtCaption2")
        Me.txtCaption2.Name = "txtCaption2"
        '
        'txtCaption1
        '
        Me.txtCaption1.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtCaption1, "txtCaption1")
        Me.txtCaption1.Name = "txtCaption1"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'lblCaption6
        '
        resources.ApplyResources(Me.lblCaption6, "lblCaption6")
        Me.lblCaption6.Name = "lblCaption6"
        '
        'lblCaption5
        '
        resources.ApplyResources(Me.lblCaption5, "lblCaption5")
        Me.lblCaption5.Name = "lblCaption5"
        '
        'lblCaption4
        '
        resources.ApplyResources(Me.lblCaption4, "lblCaption4")
        Me.lblCaption4.Name = "lblCaption4"
        '
        'lblCaption3
        '
        resources.ApplyResources(Me.lblCaption3, "lblCaption3")
        Me.lblCaption3.Name = "lblCaption3"
        '
        'lblCaption2
        '
        resources.ApplyResources(Me.lblCaption2, "lblCaption2")
        Me.lblCaption2.Name = "lblCaption2"
        '
        'lblCaption1
        '
        resources.ApplyResources(Me.lblCaption1, "lblCaption1")
        Me.lblCaption1.Name = "lblCaption1"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.BtnCancel, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.BtnOK, 0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'BtnCancel
        '
        resources.ApplyResources(Me.BtnCancel, "BtnCancel")
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.UseVisualStyleBackColor = True
        '
        'BtnOK
        '
        resources.ApplyResources(Me.BtnOK, "BtnOK")
        Me.BtnOK.Name = "BtnOK"
        Me.BtnOK.UseVisualStyleBackColor = True
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'FrmEditCaption
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.MaximizeBox = False
        Me.Name = "FrmEditCaption"
        Me.pnlBackground.ResumeLayout(False)
        Me.pnlBackground.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents txtCaption6 As System.Windows.Forms.TextBox
    Friend WithEvents txtCaption5 As System.Windows.Forms.TextBox
    Friend WithEvents txtCaption4 As System.Windows.Forms.TextBox
    Friend WithEvents txtCaption3 As System.Windows.Forms.TextBox
    Friend WithEvents txtCaption2 As System.Windows.Forms.TextBox
    Friend WithEvents txtCaption1 As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lblCaption6 As System.Windows.Forms.Label
    Friend WithEvents lblCaption5 As System.Windows.Forms.Label
    Friend WithEvents lblCaption4 As System.Windows.Forms.Label
    Friend WithEvents lblCaption3 As System.Windows.Forms.Label
    Friend WithEvents lblCaption2 As System.Windows.Forms.Label
    Friend WithEvents lblCaption1 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents BtnCancel As System.Windows.Forms.Button
    Friend WithEvents BtnOK As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
