<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FrmCirToAll
    Inherits System.Windows.Forms.Form

    'Form 覆寫 Dispose 以清除元件清單。
    <System.Diagnostics.DebuggerNonUserCode()>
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
    '請不要使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmCirToAll))
        Me.btnYesToAll = New System.Windows.Forms.Button()
        Me.btnNoToAll = New System.Windows.Forms.Button()
        Me.btnYes = New System.Windows.Forms.Button()
        Me.BtnNo = New System.Windows.Forms.Button()
        Me.lblQuestion = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'btnYesToAll
        '
        resources.ApplyResources(Me.btnYesToAll, "btnYesToAll")
        Me.btnYesToAll.Name = "btnYesToAll"
        Me.btnYesToAll.UseVisualStyleBackColor = True
        '
        'btnNoToAll
        '
        resources.ApplyResources(Me.btnNoToAll, "btnNoToAll")
        Me.btnNoToAll.Name = "btnNoToAll"
        Me.btnNoToAll.UseVisualStyleBackColor = True
        '
        'btnYes
        '
        resources.ApplyResources(Me.btnYes, "btnYes")
        Me.btnYes.Name = "btnYes"
        Me.btnYes.UseVisualStyleBackColor = True
        '
        'BtnNo
        '
        resources.ApplyResources(Me.BtnNo, "BtnNo")
        Me.BtnNo.Name = "BtnNo"
        Me.BtnNo.UseVisualStyleBackColor = True
        '
        'lblQuestion
        '
        resources.ApplyResources(Me.lblQuestion, "lblQuestion")
        Me.lblQuestion.Name = "lblQuestion"
        '
        'FrmCirToAll
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.lblQuestion)
        Me.Controls.Add(Me.BtnNo)
        Me.Controls.Add(Me.btnYes)
        Me.Controls.Add(Me.btnNoToAll)
        Me.Controls.Add(Me.btnYesToAll)
        Me.Name = "FrmCirToAll"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents btnYesToAll As Button
    Friend WithEvents btnNoToAll As Button
    Friend WithEvents btnYes As Button
    Friend WithEvents BtnNo As Button
    Friend WithEvents lblQuestion As Label
End Class
