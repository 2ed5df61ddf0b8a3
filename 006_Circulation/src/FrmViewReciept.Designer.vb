Imports Microsoft.Reporting.WinForms
Imports BelsaVik

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmViewReciept
    Inherits _inheritForm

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
        Me.ReportViewer1 = New Microsoft.Reporting.WinForms.ReportViewer()
        Me.txtInvoiceID = New System.Windows.Forms.TextBox()
        Me.pnlBackground.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.txtInvoiceID)
        Me.pnlBackground.Controls.Add(Me.ReportViewer1)
        Me.pnlBackground.Size = New System.Drawing.Size(736, 436)
        '
        'lblTitle
        '
        Me.lblTitle.Size = New System.Drawing.Size(491, 20)
        Me.lblTitle.Text = "FrmViewReciept"
        '
        'ReportViewer1
        '
        Me.ReportViewer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ReportViewer1.Location = New System.Drawing.Point(0, 4)
        Me.ReportViewer1.Name = "ReportViewer1"
        Me.ReportViewer1.ShowFindControls = False
        Me.ReportViewer1.Size = New System.Drawing.Size(734, 432)
        Me.ReportViewer1.TabIndex = 0
        '
        'txtInvoiceID
        '
        Me.txtInvoiceID.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtInvoiceID.Location = New System.Drawing.Point(610, 0)
        Me.txtInvoiceID.Name = "txtInvoiceID"
        Me.txtInvoiceID.Size = New System.Drawing.Size(124, 23)
        Me.txtInvoiceID.TabIndex = 3
        '
        'FrmViewReciept
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(740, 460)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.Name = "FrmViewReciept"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "FrmViewReciept"
        Me.pnlBackground.ResumeLayout(False)
        Me.pnlBackground.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents txtInvoiceID As System.Windows.Forms.TextBox
    Private WithEvents ReportViewer1 As ReportViewer
End Class
