<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UcApproveTDocTemplate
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UcApproveTDocTemplate))
        Me.pbLogo = New System.Windows.Forms.PictureBox()
        Me.lblServerDate = New System.Windows.Forms.Label()
        Me.lblSubject = New System.Windows.Forms.Label()
        Me.lblDocname = New System.Windows.Forms.Label()
        Me.lblTO = New System.Windows.Forms.Label()
        Me.lblContent = New System.Windows.Forms.Label()
        Me.lblFooter = New System.Windows.Forms.Label()
        CType(Me.pbLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pbLogo
        '
        resources.ApplyResources(Me.pbLogo, "pbLogo")
        Me.pbLogo.Name = "pbLogo"
        Me.pbLogo.TabStop = False
        '
        'lblServerDate
        '
        resources.ApplyResources(Me.lblServerDate, "lblServerDate")
        Me.lblServerDate.Name = "lblServerDate"
        '
        'lblSubject
        '
        resources.ApplyResources(Me.lblSubject, "lblSubject")
        Me.lblSubject.Name = "lblSubject"
        '
        'lblDocname
        '
        resources.ApplyResources(Me.lblDocname, "lblDocname")
        Me.lblDocname.Name = "lblDocname"
        '
        'lblTO
        '
        resources.ApplyResources(Me.lblTO, "lblTO")
        Me.lblTO.Name = "lblTO"
        '
        'lblContent
        '
        resources.ApplyResources(Me.lblContent, "lblContent")
        Me.lblContent.Name = "lblContent"
        '
        'lblFooter
        '
        resources.ApplyResources(Me.lblFooter, "lblFooter")
        Me.lblFooter.Name = "lblFooter"
        '
        'UcApproveTDocTemplate
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Controls.Add(Me.lblDocname)
        Me.Controls.Add(Me.lblFooter)
        Me.Controls.Add(Me.lblContent)
        Me.Controls.Add(Me.lblTO)
        Me.Controls.Add(Me.lblSubject)
        Me.Controls.Add(Me.lblServerDate)
        Me.Controls.Add(Me.pbLogo)
        Me.Name = "UcApproveTDocTemplate"
        CType(Me.pbLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pbLogo As System.Windows.Forms.PictureBox
    Friend WithEvents lblServerDate As System.Windows.Forms.Label
    Friend WithEvents lblSubject As System.Windows.Forms.Label
    Friend WithEvents lblDocname As System.Windows.Forms.Label
    Friend WithEvents lblTO As System.Windows.Forms.Label
    Friend WithEvents lblContent As System.Windows.Forms.Label
    Friend WithEvents lblFooter As System.Windows.Forms.Label

End Class
