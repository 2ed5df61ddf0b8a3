<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DlgAddCurrency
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DlgAddCurrency))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnRate = New System.Windows.Forms.Button()
        Me.tbxPerunit = New System.Windows.Forms.TextBox()
        Me.tbxExchange = New System.Windows.Forms.TextBox()
        Me.tbxCurrency = New System.Windows.Forms.TextBox()
        Me.tbxCounrty = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.pnlBackground.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        resources.ApplyResources(Me.pnlBackground, "pnlBackground")
        Me.pnlBackground.Controls.Add(Me.Panel1)
        '
        'lblTitle
        '
        resources.ApplyResources(Me.lblTitle, "lblTitle")
        '
        'Panel1
        '
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Controls.Add(Me.btnRate)
        Me.Panel1.Controls.Add(Me.tbxPerunit)
        Me.Panel1.Controls.Add(Me.tbxExchange)
        Me.Panel1.Controls.Add(Me.tbxCurrency)
        Me.Panel1.Controls.Add(Me.tbxCounrty)
        Me.Panel1.Controls.Add(Me.Button1)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Name = "Panel1"
        '
        'btnRate
        '
        resources.ApplyResources(Me.btnRate, "btnRate")
        Me.btnRate.FlatAppearance.BorderSize = 0
        Me.btnRate.Image = My.Resources.Resources.Exchange24
        Me.btnRate.Name = "btnRate"
        Me.btnRate.UseVisualStyleBackColor = True
        '
        'tbxPerunit
        '
        resources.ApplyResources(Me.tbxPerunit, "tbxPerunit")
        Me.tbxPerunit.Name = "tbxPerunit"
        '
        'tbxExchange
        '
        resources.ApplyResources(Me.tbxExchange, "tbxExchange")
        Me.tbxExchange.Name = "tbxExchange"
        '
        'tbxCurrency
        '
        resources.ApplyResources(Me.tbxCurrency, "tbxCurrency")
        Me.tbxCurrency.Name = "tbxCurrency"
        '
        'tbxCounrty
        '
        resources.ApplyResources(Me.tbxCounrty, "tbxCounrty")
        Me.tbxCounrty.Name = "tbxCounrty"
        '
        'Button1
        '
        resources.ApplyResources(Me.Button1, "Button1")
        Me.Button1.Name = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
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
        'DlgAddCurrency
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DlgAddCurrency"
        Me.pnlBackground.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents tbxPerunit As System.Windows.Forms.TextBox
    Friend WithEvents tbxExchange As System.Windows.Forms.TextBox
    Friend WithEvents tbxCurrency As System.Windows.Forms.TextBox
    Friend WithEvents tbxCounrty As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnRate As System.Windows.Forms.Button
End Class
