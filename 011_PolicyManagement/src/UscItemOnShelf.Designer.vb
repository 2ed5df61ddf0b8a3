<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UscItemOnShelf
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
        Me.wbsCover = New System.Windows.Forms.WebBrowser()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.lblCopy = New System.Windows.Forms.Label()
        Me.lblOrder = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'wbsCover
        '
        Me.wbsCover.Dock = System.Windows.Forms.DockStyle.Fill
        Me.wbsCover.IsWebBrowserContextMenuEnabled = False
        Me.wbsCover.Location = New System.Drawing.Point(4, 24)
        Me.wbsCover.MinimumSize = New System.Drawing.Size(20, 20)
        Me.wbsCover.Name = "wbsCover"
        Me.wbsCover.ScrollBarsEnabled = False
        Me.wbsCover.Size = New System.Drawing.Size(121, 121)
        Me.wbsCover.TabIndex = 0
        '
        'lblTitle
        '
        Me.lblTitle.AutoEllipsis = True
        Me.lblTitle.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblTitle.Location = New System.Drawing.Point(4, 145)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(121, 36)
        Me.lblTitle.TabIndex = 1
        Me.lblTitle.Text = "Title"
        '
        'lblCopy
        '
        Me.lblCopy.AutoEllipsis = True
        Me.lblCopy.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblCopy.Location = New System.Drawing.Point(4, 181)
        Me.lblCopy.Name = "lblCopy"
        Me.lblCopy.Size = New System.Drawing.Size(121, 20)
        Me.lblCopy.TabIndex = 2
        Me.lblCopy.Text = "Unit/Copy"
        Me.lblCopy.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblOrder
        '
        Me.lblOrder.AutoEllipsis = True
        Me.lblOrder.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblOrder.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.lblOrder.Location = New System.Drawing.Point(4, 4)
        Me.lblOrder.Name = "lblOrder"
        Me.lblOrder.Size = New System.Drawing.Size(121, 20)
        Me.lblOrder.TabIndex = 3
        Me.lblOrder.Text = "0"
        Me.lblOrder.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'UscItemOnShelf
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.Controls.Add(Me.wbsCover)
        Me.Controls.Add(Me.lblOrder)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.lblCopy)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Name = "UscItemOnShelf"
        Me.Padding = New System.Windows.Forms.Padding(4)
        Me.Size = New System.Drawing.Size(129, 205)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents wbsCover As System.Windows.Forms.WebBrowser
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents lblCopy As System.Windows.Forms.Label
    Friend WithEvents lblOrder As System.Windows.Forms.Label

End Class
