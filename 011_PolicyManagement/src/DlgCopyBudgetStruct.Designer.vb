<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DlgCopyBudgetStruct
    Inherits BelsaVik._inheritForm

    'Form 覆寫 Dispose 以清除元件清單。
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

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer

    '注意: 以下為 Windows Form 設計工具所需的程序
    '可以使用 Windows Form 設計工具進行修改。
    '請勿使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DlgCopyBudgetStruct))
        Me.pnlSave = New System.Windows.Forms.Panel()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.grbDetail = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.rdnSbefore = New System.Windows.Forms.RadioButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtSourceYear = New System.Windows.Forms.TextBox()
        Me.txtTargetYear = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.rdnSwait = New System.Windows.Forms.RadioButton()
        Me.rdnSclose = New System.Windows.Forms.RadioButton()
        Me.rdnSopen = New System.Windows.Forms.RadioButton()
        Me.btnViewStruct = New System.Windows.Forms.Button()
        Me.rdnTwait = New System.Windows.Forms.RadioButton()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.rdnTbefore = New System.Windows.Forms.RadioButton()
        Me.rdnTclose = New System.Windows.Forms.RadioButton()
        Me.rdnTopen = New System.Windows.Forms.RadioButton()
        Me.pnlBackground.SuspendLayout()
        Me.pnlSave.SuspendLayout()
        Me.grbDetail.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.grbDetail)
        Me.pnlBackground.Controls.Add(Me.pnlSave)
        resources.ApplyResources(Me.pnlBackground, "pnlBackground")
        '
        'lblTitle
        '
        resources.ApplyResources(Me.lblTitle, "lblTitle")
        '
        'pnlSave
        '
        Me.pnlSave.Controls.Add(Me.btnSave)
        Me.pnlSave.Controls.Add(Me.btnCancel)
        resources.ApplyResources(Me.pnlSave, "pnlSave")
        Me.pnlSave.Name = "pnlSave"
        '
        'btnSave
        '
        resources.ApplyResources(Me.btnSave, "btnSave")
        Me.btnSave.Name = "btnSave"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        resources.ApplyResources(Me.btnCancel, "btnCancel")
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'grbDetail
        '
        resources.ApplyResources(Me.grbDetail, "grbDetail")
        Me.grbDetail.Controls.Add(Me.TableLayoutPanel1)
        Me.grbDetail.Name = "grbDetail"
        Me.grbDetail.TabStop = False
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.Label1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.txtSourceYear, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.btnViewStruct, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label3, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label2, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.txtTargetYear, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Label4, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel2, 1, 3)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'rdnSbefore
        '
        resources.ApplyResources(Me.rdnSbefore, "rdnSbefore")
        Me.rdnSbefore.Name = "rdnSbefore"
        Me.rdnSbefore.UseVisualStyleBackColor = True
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
        'txtSourceYear
        '
        resources.ApplyResources(Me.txtSourceYear, "txtSourceYear")
        Me.txtSourceYear.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSourceYear.Name = "txtSourceYear"
        Me.txtSourceYear.ReadOnly = True
        '
        'txtTargetYear
        '
        resources.ApplyResources(Me.txtTargetYear, "txtTargetYear")
        Me.txtTargetYear.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTargetYear.Name = "txtTargetYear"
        Me.txtTargetYear.ReadOnly = True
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
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.rdnSwait)
        Me.Panel1.Controls.Add(Me.rdnSopen)
        Me.Panel1.Controls.Add(Me.rdnSclose)
        Me.Panel1.Controls.Add(Me.rdnSbefore)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.TableLayoutPanel1.SetColumnSpan(Me.Panel1, 2)
        Me.Panel1.Name = "Panel1"
        '
        'rdnSwait
        '
        resources.ApplyResources(Me.rdnSwait, "rdnSwait")
        Me.rdnSwait.Name = "rdnSwait"
        Me.rdnSwait.UseVisualStyleBackColor = True
        '
        'rdnSclose
        '
        resources.ApplyResources(Me.rdnSclose, "rdnSclose")
        Me.rdnSclose.Name = "rdnSclose"
        Me.rdnSclose.UseVisualStyleBackColor = True
        '
        'rdnSopen
        '
        resources.ApplyResources(Me.rdnSopen, "rdnSopen")
        Me.rdnSopen.Name = "rdnSopen"
        Me.rdnSopen.UseVisualStyleBackColor = True
        '
        'btnViewStruct
        '
        resources.ApplyResources(Me.btnViewStruct, "btnViewStruct")
        Me.btnViewStruct.Name = "btnViewStruct"
        Me.btnViewStruct.UseVisualStyleBackColor = True
        '
        'rdnTwait
        '
        resources.ApplyResources(Me.rdnTwait, "rdnTwait")
        Me.rdnTwait.Name = "rdnTwait"
        Me.rdnTwait.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.rdnTwait)
        Me.Panel2.Controls.Add(Me.rdnTopen)
        Me.Panel2.Controls.Add(Me.rdnTclose)
        Me.Panel2.Controls.Add(Me.rdnTbefore)
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.TableLayoutPanel1.SetColumnSpan(Me.Panel2, 2)
        Me.Panel2.Name = "Panel2"
        '
        'rdnTbefore
        '
        resources.ApplyResources(Me.rdnTbefore, "rdnTbefore")
        Me.rdnTbefore.Name = "rdnTbefore"
        Me.rdnTbefore.UseVisualStyleBackColor = True
        '
        'rdnTclose
        '
        resources.ApplyResources(Me.rdnTclose, "rdnTclose")
        Me.rdnTclose.Name = "rdnTclose"
        Me.rdnTclose.UseVisualStyleBackColor = True
        '
        'rdnTopen
        '
        resources.ApplyResources(Me.rdnTopen, "rdnTopen")
        Me.rdnTopen.Name = "rdnTopen"
        Me.rdnTopen.UseVisualStyleBackColor = True
        '
        'DlgCopyBudgetStruct
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Name = "DlgCopyBudgetStruct"
        Me.pnlBackground.ResumeLayout(False)
        Me.pnlBackground.PerformLayout()
        Me.pnlSave.ResumeLayout(False)
        Me.grbDetail.ResumeLayout(False)
        Me.grbDetail.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grbDetail As System.Windows.Forms.GroupBox
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnViewStruct As System.Windows.Forms.Button
    Friend WithEvents pnlSave As System.Windows.Forms.Panel
    Friend WithEvents txtSourceYear As System.Windows.Forms.TextBox
    Friend WithEvents txtTargetYear As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents rdnSbefore As System.Windows.Forms.RadioButton
    Friend WithEvents rdnSwait As System.Windows.Forms.RadioButton
    Friend WithEvents rdnSclose As System.Windows.Forms.RadioButton
    Friend WithEvents rdnSopen As System.Windows.Forms.RadioButton
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents rdnTbefore As System.Windows.Forms.RadioButton
    Friend WithEvents rdnTwait As System.Windows.Forms.RadioButton
    Friend WithEvents rdnTclose As System.Windows.Forms.RadioButton
    Friend WithEvents rdnTopen As System.Windows.Forms.RadioButton
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
