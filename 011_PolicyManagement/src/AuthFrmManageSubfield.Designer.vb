<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AuthFrmManageSubfield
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblTagID = New System.Windows.Forms.Label()
        Me.txtTagID = New System.Windows.Forms.TextBox()
        Me.rbNotRepeat = New System.Windows.Forms.RadioButton()
        Me.rbRepeat = New System.Windows.Forms.RadioButton()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblRepeatable = New System.Windows.Forms.Label()
        Me.lblSubfield = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtSubfield = New System.Windows.Forms.TextBox()
        Me.btnCancle = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.txtDescription = New System.Windows.Forms.TextBox()
        Me.lblDescription = New System.Windows.Forms.Label()
        Me.lblUsefor = New System.Windows.Forms.Label()
        Me.cbSubject = New System.Windows.Forms.CheckBox()
        Me.cbName = New System.Windows.Forms.CheckBox()
        Me.cbSeries = New System.Windows.Forms.CheckBox()
        Me.cbSubdv = New System.Windows.Forms.CheckBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.pnlBackground.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.TableLayoutPanel2)
        Me.pnlBackground.Controls.Add(Me.TableLayoutPanel1)
        Me.pnlBackground.Controls.Add(Me.Label7)
        Me.pnlBackground.Controls.Add(Me.cbSubdv)
        Me.pnlBackground.Controls.Add(Me.cbSeries)
        Me.pnlBackground.Controls.Add(Me.cbName)
        Me.pnlBackground.Controls.Add(Me.cbSubject)
        Me.pnlBackground.Controls.Add(Me.lblUsefor)
        Me.pnlBackground.Controls.Add(Me.btnCancle)
        Me.pnlBackground.Controls.Add(Me.btnOK)
        Me.pnlBackground.Controls.Add(Me.txtDescription)
        Me.pnlBackground.Controls.Add(Me.lblDescription)
        Me.pnlBackground.Size = New System.Drawing.Size(446, 302)
        '
        'lblTitle
        '
        Me.lblTitle.Size = New System.Drawing.Size(201, 20)
        Me.lblTitle.Text = "AuthFrmManageSubfield"
        '
        'Label1
        '
        Me.Label1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.Red
        Me.Label1.Location = New System.Drawing.Point(176, 35)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(16, 16)
        Me.Label1.TabIndex = 18
        Me.Label1.Text = "*"
        '
        'Label2
        '
        Me.Label2.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(103, 6)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(11, 16)
        Me.Label2.TabIndex = 17
        Me.Label2.Text = ":"
        '
        'lblTagID
        '
        Me.lblTagID.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.lblTagID.AutoSize = True
        Me.lblTagID.Location = New System.Drawing.Point(55, 6)
        Me.lblTagID.Name = "lblTagID"
        Me.lblTagID.Size = New System.Drawing.Size(42, 16)
        Me.lblTagID.TabIndex = 16
        Me.lblTagID.Text = "TagID"
        '
        'txtTagID
        '
        Me.txtTagID.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtTagID.Location = New System.Drawing.Point(120, 3)
        Me.txtTagID.Name = "txtTagID"
        Me.txtTagID.Size = New System.Drawing.Size(50, 23)
        Me.txtTagID.TabIndex = 15
        '
        'rbNotRepeat
        '
        Me.rbNotRepeat.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.rbNotRepeat.AutoSize = True
        Me.rbNotRepeat.Location = New System.Drawing.Point(203, 3)
        Me.rbNotRepeat.Name = "rbNotRepeat"
        Me.rbNotRepeat.Size = New System.Drawing.Size(86, 20)
        Me.rbNotRepeat.TabIndex = 32
        Me.rbNotRepeat.TabStop = True
        Me.rbNotRepeat.Text = "Not repeat"
        Me.rbNotRepeat.UseVisualStyleBackColor = True
        '
        'rbRepeat
        '
        Me.rbRepeat.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.rbRepeat.AutoSize = True
        Me.rbRepeat.Location = New System.Drawing.Point(121, 3)
        Me.rbRepeat.Name = "rbRepeat"
        Me.rbRepeat.Size = New System.Drawing.Size(66, 20)
        Me.rbRepeat.TabIndex = 31
        Me.rbRepeat.TabStop = True
        Me.rbRepeat.Text = "Repeat"
        Me.rbRepeat.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(103, 5)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(12, 16)
        Me.Label3.TabIndex = 30
        Me.Label3.Text = ":"
        '
        'lblRepeatable
        '
        Me.lblRepeatable.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.lblRepeatable.AutoSize = True
        Me.lblRepeatable.Location = New System.Drawing.Point(25, 5)
        Me.lblRepeatable.Name = "lblRepeatable"
        Me.lblRepeatable.Size = New System.Drawing.Size(72, 16)
        Me.lblRepeatable.TabIndex = 29
        Me.lblRepeatable.Text = "Repeatable"
        '
        'lblSubfield
        '
        Me.lblSubfield.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.lblSubfield.AutoSize = True
        Me.lblSubfield.Location = New System.Drawing.Point(43, 35)
        Me.lblSubfield.Name = "lblSubfield"
        Me.lblSubfield.Size = New System.Drawing.Size(54, 16)
        Me.lblSubfield.TabIndex = 34
        Me.lblSubfield.Text = "Subfield"
        '
        'Label5
        '
        Me.Label5.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(103, 35)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(11, 16)
        Me.Label5.TabIndex = 35
        Me.Label5.Text = ":"
        '
        'txtSubfield
        '
        Me.txtSubfield.Location = New System.Drawing.Point(120, 32)
        Me.txtSubfield.Name = "txtSubfield"
        Me.txtSubfield.Size = New System.Drawing.Size(50, 23)
        Me.txtSubfield.TabIndex = 33
        '
        'btnCancle
        '
        Me.btnCancle.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancle.AutoSize = True
        Me.btnCancle.Location = New System.Drawing.Point(356, 270)
        Me.btnCancle.Name = "btnCancle"
        Me.btnCancle.Size = New System.Drawing.Size(78, 26)
        Me.btnCancle.TabIndex = 39
        Me.btnCancle.Text = "Cancle"
        Me.btnCancle.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.AutoSize = True
        Me.btnOK.Location = New System.Drawing.Point(272, 270)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(78, 26)
        Me.btnOK.TabIndex = 38
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'txtDescription
        '
        Me.txtDescription.Location = New System.Drawing.Point(12, 121)
        Me.txtDescription.Multiline = True
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.Size = New System.Drawing.Size(423, 104)
        Me.txtDescription.TabIndex = 37
        '
        'lblDescription
        '
        Me.lblDescription.AutoSize = True
        Me.lblDescription.Location = New System.Drawing.Point(10, 102)
        Me.lblDescription.Name = "lblDescription"
        Me.lblDescription.Size = New System.Drawing.Size(71, 16)
        Me.lblDescription.TabIndex = 36
        Me.lblDescription.Text = "Description"
        '
        'lblUsefor
        '
        Me.lblUsefor.AutoSize = True
        Me.lblUsefor.Location = New System.Drawing.Point(11, 238)
        Me.lblUsefor.Name = "lblUsefor"
        Me.lblUsefor.Size = New System.Drawing.Size(49, 16)
        Me.lblUsefor.TabIndex = 40
        Me.lblUsefor.Text = "Use for"
        '
        'cbSubject
        '
        Me.cbSubject.AutoSize = True
        Me.cbSubject.Location = New System.Drawing.Point(176, 237)
        Me.cbSubject.Name = "cbSubject"
        Me.cbSubject.Size = New System.Drawing.Size(70, 20)
        Me.cbSubject.TabIndex = 41
        Me.cbSubject.Text = "Subject"
        Me.cbSubject.UseVisualStyleBackColor = True
        '
        'cbName
        '
        Me.cbName.AutoSize = True
        Me.cbName.Location = New System.Drawing.Point(99, 237)
        Me.cbName.Name = "cbName"
        Me.cbName.Size = New System.Drawing.Size(60, 20)
        Me.cbName.TabIndex = 42
        Me.cbName.Text = "Name"
        Me.cbName.UseVisualStyleBackColor = True
        '
        'cbSeries
        '
        Me.cbSeries.AutoSize = True
        Me.cbSeries.Location = New System.Drawing.Point(263, 237)
        Me.cbSeries.Name = "cbSeries"
        Me.cbSeries.Size = New System.Drawing.Size(63, 20)
        Me.cbSeries.TabIndex = 43
        Me.cbSeries.Text = "Series"
        Me.cbSeries.UseVisualStyleBackColor = True
        '
        'cbSubdv
        '
        Me.cbSubdv.AutoSize = True
        Me.cbSubdv.Location = New System.Drawing.Point(345, 236)
        Me.cbSubdv.Name = "cbSubdv"
        Me.cbSubdv.Size = New System.Drawing.Size(91, 20)
        Me.cbSubdv.TabIndex = 44
        Me.cbSubdv.Text = "Subdivision"
        Me.cbSubdv.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(78, 237)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(13, 16)
        Me.Label7.TabIndex = 45
        Me.Label7.Text = ":"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 4
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 85.47009!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.52991!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 56.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 32.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.lblTagID, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label2, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.txtTagID, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblSubfield, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label5, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.txtSubfield, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label1, 3, 1)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(10, 7)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(206, 58)
        Me.TableLayoutPanel1.TabIndex = 46
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 4
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 84.74577!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 15.25424!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 82.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 95.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.Label3, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.lblRepeatable, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.rbRepeat, 2, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.rbNotRepeat, 3, 0)
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(10, 64)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(296, 26)
        Me.TableLayoutPanel2.TabIndex = 47
        '
        'AuthFrmManageSubfield
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(450, 326)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.Name = "AuthFrmManageSubfield"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "AuthFrmManageSubfield"
        Me.pnlBackground.ResumeLayout(False)
        Me.pnlBackground.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblTagID As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtTagID As System.Windows.Forms.TextBox
    Friend WithEvents rbNotRepeat As System.Windows.Forms.RadioButton
    Friend WithEvents rbRepeat As System.Windows.Forms.RadioButton
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblRepeatable As System.Windows.Forms.Label
    Friend WithEvents lblSubfield As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtSubfield As System.Windows.Forms.TextBox
    Friend WithEvents lblUsefor As System.Windows.Forms.Label
    Friend WithEvents btnCancle As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents txtDescription As System.Windows.Forms.TextBox
    Friend WithEvents lblDescription As System.Windows.Forms.Label
    Friend WithEvents cbSeries As System.Windows.Forms.CheckBox
    Friend WithEvents cbName As System.Windows.Forms.CheckBox
    Friend WithEvents cbSubject As System.Windows.Forms.CheckBox
    Friend WithEvents cbSubdv As System.Windows.Forms.CheckBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
End Class
