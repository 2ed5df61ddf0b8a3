<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmAddEmail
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
        Me.pnlEditEmail = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.lblSender = New System.Windows.Forms.Label()
        Me.lblmailBody = New System.Windows.Forms.Label()
        Me.lblSubject = New System.Windows.Forms.Label()
        Me.lblMailtype = New System.Windows.Forms.Label()
        Me.lblFootnote = New System.Windows.Forms.Label()
        Me.txtSubject = New System.Windows.Forms.TextBox()
        Me.txtFootnote = New System.Windows.Forms.TextBox()
        Me.txtSender = New System.Windows.Forms.TextBox()
        Me.txtmailtype = New System.Windows.Forms.TextBox()
        Me.txtlocation = New System.Windows.Forms.TextBox()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.txtbody = New System.Windows.Forms.RichTextBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.pnlBackground.SuspendLayout()
        Me.pnlEditEmail.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.SplitContainer1)
        Me.pnlBackground.Size = New System.Drawing.Size(609, 548)
        '
        'lblTitle
        '
        Me.lblTitle.Size = New System.Drawing.Size(368, 20)
        '
        'pnlEditEmail
        '
        Me.pnlEditEmail.AutoScroll = True
        Me.pnlEditEmail.Controls.Add(Me.TableLayoutPanel1)
        Me.pnlEditEmail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlEditEmail.Location = New System.Drawing.Point(0, 0)
        Me.pnlEditEmail.Name = "pnlEditEmail"
        Me.pnlEditEmail.Size = New System.Drawing.Size(605, 357)
        Me.pnlEditEmail.TabIndex = 0
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.BackColor = System.Drawing.SystemColors.Window
        Me.TableLayoutPanel1.ColumnCount = 5
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.Controls.Add(Me.Label13, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblSender, 0, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.lblmailBody, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.lblSubject, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.lblMailtype, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.lblFootnote, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.txtSubject, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.txtFootnote, 1, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.txtSender, 1, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.txtmailtype, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.txtlocation, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.btnSave, 2, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.btnCancel, 3, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.txtbody, 1, 3)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 8
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(605, 357)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'Label13
        '
        Me.Label13.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(3, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(99, 29)
        Me.Label13.TabIndex = 39
        Me.Label13.Text = "สาขา"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblSender
        '
        Me.lblSender.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lblSender.AutoSize = True
        Me.lblSender.Location = New System.Drawing.Point(3, 269)
        Me.lblSender.Name = "lblSender"
        Me.lblSender.Size = New System.Drawing.Size(99, 29)
        Me.lblSender.TabIndex = 23
        Me.lblSender.Text = "อีเมลผู้ส่ง"
        Me.lblSender.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblmailBody
        '
        Me.lblmailBody.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lblmailBody.AutoSize = True
        Me.lblmailBody.Location = New System.Drawing.Point(3, 87)
        Me.lblmailBody.Name = "lblmailBody"
        Me.lblmailBody.Size = New System.Drawing.Size(99, 142)
        Me.lblmailBody.TabIndex = 18
        Me.lblmailBody.Text = "ข้อความ"
        Me.lblmailBody.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblSubject
        '
        Me.lblSubject.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lblSubject.AutoSize = True
        Me.lblSubject.Location = New System.Drawing.Point(3, 58)
        Me.lblSubject.Name = "lblSubject"
        Me.lblSubject.Size = New System.Drawing.Size(99, 29)
        Me.lblSubject.TabIndex = 17
        Me.lblSubject.Text = "หัวข้อ"
        Me.lblSubject.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblMailtype
        '
        Me.lblMailtype.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lblMailtype.AutoSize = True
        Me.lblMailtype.Location = New System.Drawing.Point(3, 29)
        Me.lblMailtype.Name = "lblMailtype"
        Me.lblMailtype.Size = New System.Drawing.Size(99, 29)
        Me.lblMailtype.TabIndex = 16
        Me.lblMailtype.Text = "ประเภทอีเมล"
        Me.lblMailtype.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblFootnote
        '
        Me.lblFootnote.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lblFootnote.AutoSize = True
        Me.lblFootnote.Location = New System.Drawing.Point(3, 229)
        Me.lblFootnote.Name = "lblFootnote"
        Me.lblFootnote.Size = New System.Drawing.Size(99, 40)
        Me.lblFootnote.TabIndex = 19
        Me.lblFootnote.Text = "ข้อความแนบท้าย"
        Me.lblFootnote.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtSubject
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.txtSubject, 4)
        Me.txtSubject.Location = New System.Drawing.Point(108, 61)
        Me.txtSubject.MaxLength = 300
        Me.txtSubject.Name = "txtSubject"
        Me.txtSubject.Size = New System.Drawing.Size(487, 23)
        Me.txtSubject.TabIndex = 34
        '
        'txtFootnote
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.txtFootnote, 4)
        Me.txtFootnote.Location = New System.Drawing.Point(108, 232)
        Me.txtFootnote.Multiline = True
        Me.txtFootnote.Name = "txtFootnote"
        Me.txtFootnote.Size = New System.Drawing.Size(487, 34)
        Me.txtFootnote.TabIndex = 36
        '
        'txtSender
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.txtSender, 3)
        Me.txtSender.Location = New System.Drawing.Point(108, 272)
        Me.txtSender.Name = "txtSender"
        Me.txtSender.Size = New System.Drawing.Size(273, 23)
        Me.txtSender.TabIndex = 37
        '
        'txtmailtype
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.txtmailtype, 3)
        Me.txtmailtype.Location = New System.Drawing.Point(108, 32)
        Me.txtmailtype.Name = "txtmailtype"
        Me.txtmailtype.ReadOnly = True
        Me.txtmailtype.Size = New System.Drawing.Size(273, 23)
        Me.txtmailtype.TabIndex = 38
        '
        'txtlocation
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.txtlocation, 3)
        Me.txtlocation.Location = New System.Drawing.Point(108, 3)
        Me.txtlocation.Name = "txtlocation"
        Me.txtlocation.ReadOnly = True
        Me.txtlocation.Size = New System.Drawing.Size(273, 23)
        Me.txtlocation.TabIndex = 40
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(235, 301)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(70, 27)
        Me.btnSave.TabIndex = 7
        Me.btnSave.Text = "บันทึก"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(311, 301)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(70, 27)
        Me.btnCancel.TabIndex = 41
        Me.btnCancel.Text = "ยกเลิก"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'txtbody
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.txtbody, 4)
        Me.txtbody.Location = New System.Drawing.Point(108, 90)
        Me.txtbody.MaxLength = 4000
        Me.txtbody.Name = "txtbody"
        Me.txtbody.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.ForcedVertical
        Me.txtbody.Size = New System.Drawing.Size(487, 136)
        Me.txtbody.TabIndex = 42
        Me.txtbody.Text = ""
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.TableLayoutPanel2)
        Me.GroupBox3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox3.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(605, 182)
        Me.GroupBox3.TabIndex = 9
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "คำอธิบายตัวแปร"
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 3
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.Controls.Add(Me.Label6, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label5, 1, 5)
        Me.TableLayoutPanel2.Controls.Add(Me.Label4, 1, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.Label3, 1, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.Label2, 1, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.Label7, 1, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Label1, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label8, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Label9, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.Label10, 0, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.Label11, 0, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.Label12, 0, 5)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 19)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 7
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(599, 160)
        Me.TableLayoutPanel2.TabIndex = 31
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(104, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Padding = New System.Windows.Forms.Padding(0, 4, 4, 4)
        Me.Label6.Size = New System.Drawing.Size(116, 24)
        Me.Label6.TabIndex = 29
        Me.Label6.Text = "กำหนดส่งทรัพยากร"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(104, 120)
        Me.Label5.Name = "Label5"
        Me.Label5.Padding = New System.Windows.Forms.Padding(0, 4, 4, 4)
        Me.Label5.Size = New System.Drawing.Size(210, 24)
        Me.Label5.TabIndex = 28
        Me.Label5.Text = "หมายเลขโทรศัพท์ที่ใช้ติดต่อห้องสมุด"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(104, 96)
        Me.Label4.Name = "Label4"
        Me.Label4.Padding = New System.Windows.Forms.Padding(0, 4, 4, 4)
        Me.Label4.Size = New System.Drawing.Size(231, 24)
        Me.Label4.TabIndex = 27
        Me.Label4.Text = "จำนวนวันก่อนกำหนดส่งหรือเกินกำหนดส่ง"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(104, 72)
        Me.Label3.Name = "Label3"
        Me.Label3.Padding = New System.Windows.Forms.Padding(0, 4, 4, 4)
        Me.Label3.Size = New System.Drawing.Size(80, 24)
        Me.Label3.TabIndex = 26
        Me.Label3.Text = "ชื่อทรัพยากร"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(104, 48)
        Me.Label2.Name = "Label2"
        Me.Label2.Padding = New System.Windows.Forms.Padding(0, 4, 4, 4)
        Me.Label2.Size = New System.Drawing.Size(78, 24)
        Me.Label2.TabIndex = 25
        Me.Label2.Text = "ชื่อผู้รับอีเมล"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(104, 24)
        Me.Label7.Name = "Label7"
        Me.Label7.Padding = New System.Windows.Forms.Padding(0, 4, 4, 4)
        Me.Label7.Size = New System.Drawing.Size(180, 24)
        Me.Label7.TabIndex = 30
        Me.Label7.Text = "วันที่ที่กำหนดให้มารับทรัพยากร "
        '
        'Label1
        '
        Me.Label1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(3, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Padding = New System.Windows.Forms.Padding(4)
        Me.Label1.Size = New System.Drawing.Size(95, 24)
        Me.Label1.TabIndex = 31
        Me.Label1.Text = "Duedate:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label8
        '
        Me.Label8.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(3, 24)
        Me.Label8.Name = "Label8"
        Me.Label8.Padding = New System.Windows.Forms.Padding(4)
        Me.Label8.Size = New System.Drawing.Size(95, 24)
        Me.Label8.TabIndex = 32
        Me.Label8.Text = "getbookDate:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label9
        '
        Me.Label9.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(3, 48)
        Me.Label9.Name = "Label9"
        Me.Label9.Padding = New System.Windows.Forms.Padding(4)
        Me.Label9.Size = New System.Drawing.Size(95, 24)
        Me.Label9.TabIndex = 33
        Me.Label9.Text = "PatronName :"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label10
        '
        Me.Label10.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(3, 72)
        Me.Label10.Name = "Label10"
        Me.Label10.Padding = New System.Windows.Forms.Padding(4)
        Me.Label10.Size = New System.Drawing.Size(95, 24)
        Me.Label10.TabIndex = 34
        Me.Label10.Text = "ItemName:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label11
        '
        Me.Label11.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(3, 96)
        Me.Label11.Name = "Label11"
        Me.Label11.Padding = New System.Windows.Forms.Padding(4)
        Me.Label11.Size = New System.Drawing.Size(95, 24)
        Me.Label11.TabIndex = 35
        Me.Label11.Text = "day:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label12
        '
        Me.Label12.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(3, 120)
        Me.Label12.Name = "Label12"
        Me.Label12.Padding = New System.Windows.Forms.Padding(4)
        Me.Label12.Size = New System.Drawing.Size(95, 24)
        Me.Label12.TabIndex = 36
        Me.Label12.Text = "Locationtel:"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(2, 2)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.AutoScroll = True
        Me.SplitContainer1.Panel1.Controls.Add(Me.pnlEditEmail)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.GroupBox3)
        Me.SplitContainer1.Size = New System.Drawing.Size(605, 544)
        Me.SplitContainer1.SplitterDistance = 357
        Me.SplitContainer1.SplitterWidth = 5
        Me.SplitContainer1.TabIndex = 1
        '
        'FrmAddEmail
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(613, 572)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.Name = "FrmAddEmail"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.pnlBackground.ResumeLayout(False)
        Me.pnlEditEmail.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlEditEmail As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblSender As System.Windows.Forms.Label
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents lblmailBody As System.Windows.Forms.Label
    Friend WithEvents lblSubject As System.Windows.Forms.Label
    Friend WithEvents lblMailtype As System.Windows.Forms.Label
    Friend WithEvents lblFootnote As System.Windows.Forms.Label
    Friend WithEvents txtSubject As System.Windows.Forms.TextBox
    Friend WithEvents txtFootnote As System.Windows.Forms.TextBox
    Friend WithEvents txtSender As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtmailtype As System.Windows.Forms.TextBox
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtlocation As System.Windows.Forms.TextBox
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents txtbody As System.Windows.Forms.RichTextBox

End Class
