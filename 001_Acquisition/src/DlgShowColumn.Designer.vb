<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DlgShowColumn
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
        Me.ckTitle = New System.Windows.Forms.CheckBox()
        Me.ckAcqCode = New System.Windows.Forms.CheckBox()
        Me.ckNetPrice = New System.Windows.Forms.CheckBox()
        Me.ckPrio = New System.Windows.Forms.CheckBox()
        Me.ckOEvi = New System.Windows.Forms.CheckBox()
        Me.ckAuthor = New System.Windows.Forms.CheckBox()
        Me.ckCreateTime = New System.Windows.Forms.CheckBox()
        Me.ckUnitID = New System.Windows.Forms.CheckBox()
        Me.ckVendor = New System.Windows.Forms.CheckBox()
        Me.ckPublisher = New System.Windows.Forms.CheckBox()
        Me.ckINum = New System.Windows.Forms.CheckBox()
        Me.ckISN = New System.Windows.Forms.CheckBox()
        Me.ckCreateDate = New System.Windows.Forms.CheckBox()
        Me.ckCopy = New System.Windows.Forms.CheckBox()
        Me.ckUnit = New System.Windows.Forms.CheckBox()
        Me.ckLanguage = New System.Windows.Forms.CheckBox()
        Me.ckIEvi = New System.Windows.Forms.CheckBox()
        Me.ckExpiredate = New System.Windows.Forms.CheckBox()
        Me.ckNote = New System.Windows.Forms.CheckBox()
        Me.ckBudget = New System.Windows.Forms.CheckBox()
        Me.ckCoverPrice = New System.Windows.Forms.CheckBox()
        Me.ckONum = New System.Windows.Forms.CheckBox()
        Me.ckQuantity = New System.Windows.Forms.CheckBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.ckEdition = New System.Windows.Forms.CheckBox()
        Me.ckYear = New System.Windows.Forms.CheckBox()
        Me.ckLocation = New System.Windows.Forms.CheckBox()
        Me.ckUserSugget = New System.Windows.Forms.CheckBox()
        Me.ckReSource = New System.Windows.Forms.CheckBox()
        Me.ckProcess = New System.Windows.Forms.CheckBox()
        Me.ckCreateOfficer = New System.Windows.Forms.CheckBox()
        Me.ckType = New System.Windows.Forms.CheckBox()
        Me.ckReason = New System.Windows.Forms.CheckBox()
        Me.btOK = New System.Windows.Forms.Button()
        Me.btCancel = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.pnlBackground.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.Panel1)
        Me.pnlBackground.Size = New System.Drawing.Size(508, 296)
        '
        'lblTitle
        '
        Me.lblTitle.Size = New System.Drawing.Size(251, 20)
        Me.lblTitle.Text = "เลือกคอลัมน์ที่ต้องการแสดง"
        '
        'ckTitle
        '
        Me.ckTitle.AutoSize = True
        Me.ckTitle.Location = New System.Drawing.Point(129, 53)
        Me.ckTitle.Name = "ckTitle"
        Me.ckTitle.Size = New System.Drawing.Size(52, 20)
        Me.ckTitle.TabIndex = 1
        Me.ckTitle.Text = "Title"
        Me.ckTitle.UseVisualStyleBackColor = True
        '
        'ckAcqCode
        '
        Me.ckAcqCode.AutoSize = True
        Me.ckAcqCode.Checked = True
        Me.ckAcqCode.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckAcqCode.Enabled = False
        Me.ckAcqCode.Location = New System.Drawing.Point(129, 27)
        Me.ckAcqCode.Name = "ckAcqCode"
        Me.ckAcqCode.Size = New System.Drawing.Size(77, 20)
        Me.ckAcqCode.TabIndex = 1
        Me.ckAcqCode.Text = "AcqCode"
        Me.ckAcqCode.UseVisualStyleBackColor = True
        '
        'ckNetPrice
        '
        Me.ckNetPrice.AutoSize = True
        Me.ckNetPrice.Location = New System.Drawing.Point(370, 131)
        Me.ckNetPrice.Name = "ckNetPrice"
        Me.ckNetPrice.Size = New System.Drawing.Size(78, 20)
        Me.ckNetPrice.TabIndex = 1
        Me.ckNetPrice.Text = "Net Price"
        Me.ckNetPrice.UseVisualStyleBackColor = True
        '
        'ckPrio
        '
        Me.ckPrio.AutoSize = True
        Me.ckPrio.Location = New System.Drawing.Point(248, 27)
        Me.ckPrio.Name = "ckPrio"
        Me.ckPrio.Size = New System.Drawing.Size(67, 20)
        Me.ckPrio.TabIndex = 1
        Me.ckPrio.Text = "Priority"
        Me.ckPrio.UseVisualStyleBackColor = True
        '
        'ckOEvi
        '
        Me.ckOEvi.AutoSize = True
        Me.ckOEvi.Location = New System.Drawing.Point(370, 183)
        Me.ckOEvi.Name = "ckOEvi"
        Me.ckOEvi.Size = New System.Drawing.Size(84, 20)
        Me.ckOEvi.TabIndex = 1
        Me.ckOEvi.Text = "Order File"
        Me.ckOEvi.UseVisualStyleBackColor = True
        '
        'ckAuthor
        '
        Me.ckAuthor.AutoSize = True
        Me.ckAuthor.Location = New System.Drawing.Point(248, 53)
        Me.ckAuthor.Name = "ckAuthor"
        Me.ckAuthor.Size = New System.Drawing.Size(65, 20)
        Me.ckAuthor.TabIndex = 1
        Me.ckAuthor.Text = "Author"
        Me.ckAuthor.UseVisualStyleBackColor = True
        '
        'ckCreateTime
        '
        Me.ckCreateTime.AutoSize = True
        Me.ckCreateTime.Location = New System.Drawing.Point(12, 53)
        Me.ckCreateTime.Name = "ckCreateTime"
        Me.ckCreateTime.Size = New System.Drawing.Size(94, 20)
        Me.ckCreateTime.TabIndex = 1
        Me.ckCreateTime.Text = "CreateTime"
        Me.ckCreateTime.UseVisualStyleBackColor = True
        '
        'ckUnitID
        '
        Me.ckUnitID.AutoSize = True
        Me.ckUnitID.Location = New System.Drawing.Point(248, 157)
        Me.ckUnitID.Name = "ckUnitID"
        Me.ckUnitID.Size = New System.Drawing.Size(92, 20)
        Me.ckUnitID.TabIndex = 1
        Me.ckUnitID.Text = "Budget Unit"
        Me.ckUnitID.UseVisualStyleBackColor = True
        '
        'ckVendor
        '
        Me.ckVendor.AutoSize = True
        Me.ckVendor.Location = New System.Drawing.Point(129, 131)
        Me.ckVendor.Name = "ckVendor"
        Me.ckVendor.Size = New System.Drawing.Size(68, 20)
        Me.ckVendor.TabIndex = 1
        Me.ckVendor.Text = "Vendor"
        Me.ckVendor.UseVisualStyleBackColor = True
        '
        'ckPublisher
        '
        Me.ckPublisher.AutoSize = True
        Me.ckPublisher.Location = New System.Drawing.Point(129, 79)
        Me.ckPublisher.Name = "ckPublisher"
        Me.ckPublisher.Size = New System.Drawing.Size(79, 20)
        Me.ckPublisher.TabIndex = 1
        Me.ckPublisher.Text = "Publisher"
        Me.ckPublisher.UseVisualStyleBackColor = True
        '
        'ckINum
        '
        Me.ckINum.AutoSize = True
        Me.ckINum.Location = New System.Drawing.Point(12, 209)
        Me.ckINum.Name = "ckINum"
        Me.ckINum.Size = New System.Drawing.Size(116, 20)
        Me.ckINum.TabIndex = 1
        Me.ckINum.Text = "Invoice Number"
        Me.ckINum.UseVisualStyleBackColor = True
        '
        'ckISN
        '
        Me.ckISN.AutoSize = True
        Me.ckISN.Location = New System.Drawing.Point(370, 53)
        Me.ckISN.Name = "ckISN"
        Me.ckISN.Size = New System.Drawing.Size(47, 20)
        Me.ckISN.TabIndex = 1
        Me.ckISN.Text = "ISN"
        Me.ckISN.UseVisualStyleBackColor = True
        '
        'ckCreateDate
        '
        Me.ckCreateDate.AutoSize = True
        Me.ckCreateDate.Location = New System.Drawing.Point(370, 27)
        Me.ckCreateDate.Name = "ckCreateDate"
        Me.ckCreateDate.Size = New System.Drawing.Size(95, 20)
        Me.ckCreateDate.TabIndex = 1
        Me.ckCreateDate.Text = "Create Date"
        Me.ckCreateDate.UseVisualStyleBackColor = True
        '
        'ckCopy
        '
        Me.ckCopy.AutoSize = True
        Me.ckCopy.Location = New System.Drawing.Point(129, 105)
        Me.ckCopy.Name = "ckCopy"
        Me.ckCopy.Size = New System.Drawing.Size(55, 20)
        Me.ckCopy.TabIndex = 1
        Me.ckCopy.Text = "Copy"
        Me.ckCopy.UseVisualStyleBackColor = True
        '
        'ckUnit
        '
        Me.ckUnit.AutoSize = True
        Me.ckUnit.Location = New System.Drawing.Point(12, 105)
        Me.ckUnit.Name = "ckUnit"
        Me.ckUnit.Size = New System.Drawing.Size(49, 20)
        Me.ckUnit.TabIndex = 1
        Me.ckUnit.Text = "Unit"
        Me.ckUnit.UseVisualStyleBackColor = True
        '
        'ckLanguage
        '
        Me.ckLanguage.AutoSize = True
        Me.ckLanguage.Location = New System.Drawing.Point(12, 79)
        Me.ckLanguage.Name = "ckLanguage"
        Me.ckLanguage.Size = New System.Drawing.Size(82, 20)
        Me.ckLanguage.TabIndex = 1
        Me.ckLanguage.Text = "Language"
        Me.ckLanguage.UseVisualStyleBackColor = True
        '
        'ckIEvi
        '
        Me.ckIEvi.AutoSize = True
        Me.ckIEvi.Location = New System.Drawing.Point(129, 209)
        Me.ckIEvi.Name = "ckIEvi"
        Me.ckIEvi.Size = New System.Drawing.Size(91, 20)
        Me.ckIEvi.TabIndex = 1
        Me.ckIEvi.Text = "Invoice File"
        Me.ckIEvi.UseVisualStyleBackColor = True
        '
        'ckExpiredate
        '
        Me.ckExpiredate.AutoSize = True
        Me.ckExpiredate.Location = New System.Drawing.Point(248, 105)
        Me.ckExpiredate.Name = "ckExpiredate"
        Me.ckExpiredate.Size = New System.Drawing.Size(92, 20)
        Me.ckExpiredate.TabIndex = 1
        Me.ckExpiredate.Text = "Expire Date"
        Me.ckExpiredate.UseVisualStyleBackColor = True
        '
        'ckNote
        '
        Me.ckNote.AutoSize = True
        Me.ckNote.Location = New System.Drawing.Point(370, 157)
        Me.ckNote.Name = "ckNote"
        Me.ckNote.Size = New System.Drawing.Size(53, 20)
        Me.ckNote.TabIndex = 1
        Me.ckNote.Text = "Note"
        Me.ckNote.UseVisualStyleBackColor = True
        '
        'ckBudget
        '
        Me.ckBudget.AutoSize = True
        Me.ckBudget.Location = New System.Drawing.Point(129, 157)
        Me.ckBudget.Name = "ckBudget"
        Me.ckBudget.Size = New System.Drawing.Size(66, 20)
        Me.ckBudget.TabIndex = 1
        Me.ckBudget.Text = "Budget"
        Me.ckBudget.UseVisualStyleBackColor = True
        '
        'ckCoverPrice
        '
        Me.ckCoverPrice.AutoSize = True
        Me.ckCoverPrice.Location = New System.Drawing.Point(248, 131)
        Me.ckCoverPrice.Name = "ckCoverPrice"
        Me.ckCoverPrice.Size = New System.Drawing.Size(55, 20)
        Me.ckCoverPrice.TabIndex = 1
        Me.ckCoverPrice.Text = "Price"
        Me.ckCoverPrice.UseVisualStyleBackColor = True
        '
        'ckONum
        '
        Me.ckONum.AutoSize = True
        Me.ckONum.Location = New System.Drawing.Point(248, 183)
        Me.ckONum.Name = "ckONum"
        Me.ckONum.Size = New System.Drawing.Size(109, 20)
        Me.ckONum.TabIndex = 1
        Me.ckONum.Text = "Order Number"
        Me.ckONum.UseVisualStyleBackColor = True
        '
        'ckQuantity
        '
        Me.ckQuantity.AutoSize = True
        Me.ckQuantity.Checked = True
        Me.ckQuantity.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckQuantity.Enabled = False
        Me.ckQuantity.Location = New System.Drawing.Point(12, 157)
        Me.ckQuantity.Name = "ckQuantity"
        Me.ckQuantity.Size = New System.Drawing.Size(74, 20)
        Me.ckQuantity.TabIndex = 1
        Me.ckQuantity.Text = "Quantity"
        Me.ckQuantity.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.ckEdition)
        Me.GroupBox1.Controls.Add(Me.ckYear)
        Me.GroupBox1.Controls.Add(Me.ckQuantity)
        Me.GroupBox1.Controls.Add(Me.ckONum)
        Me.GroupBox1.Controls.Add(Me.ckLocation)
        Me.GroupBox1.Controls.Add(Me.ckCoverPrice)
        Me.GroupBox1.Controls.Add(Me.ckBudget)
        Me.GroupBox1.Controls.Add(Me.ckNote)
        Me.GroupBox1.Controls.Add(Me.ckExpiredate)
        Me.GroupBox1.Controls.Add(Me.ckUserSugget)
        Me.GroupBox1.Controls.Add(Me.ckReSource)
        Me.GroupBox1.Controls.Add(Me.ckProcess)
        Me.GroupBox1.Controls.Add(Me.ckIEvi)
        Me.GroupBox1.Controls.Add(Me.ckLanguage)
        Me.GroupBox1.Controls.Add(Me.ckUnit)
        Me.GroupBox1.Controls.Add(Me.ckCreateOfficer)
        Me.GroupBox1.Controls.Add(Me.ckCopy)
        Me.GroupBox1.Controls.Add(Me.ckCreateDate)
        Me.GroupBox1.Controls.Add(Me.ckISN)
        Me.GroupBox1.Controls.Add(Me.ckINum)
        Me.GroupBox1.Controls.Add(Me.ckPublisher)
        Me.GroupBox1.Controls.Add(Me.ckVendor)
        Me.GroupBox1.Controls.Add(Me.ckUnitID)
        Me.GroupBox1.Controls.Add(Me.ckType)
        Me.GroupBox1.Controls.Add(Me.ckCreateTime)
        Me.GroupBox1.Controls.Add(Me.ckAuthor)
        Me.GroupBox1.Controls.Add(Me.ckOEvi)
        Me.GroupBox1.Controls.Add(Me.ckPrio)
        Me.GroupBox1.Controls.Add(Me.ckReason)
        Me.GroupBox1.Controls.Add(Me.ckNetPrice)
        Me.GroupBox1.Controls.Add(Me.ckAcqCode)
        Me.GroupBox1.Controls.Add(Me.ckTitle)
        Me.GroupBox1.Location = New System.Drawing.Point(4, 4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(487, 243)
        Me.GroupBox1.TabIndex = 8
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Select Field"
        '
        'ckEdition
        '
        Me.ckEdition.AutoSize = True
        Me.ckEdition.Location = New System.Drawing.Point(370, 79)
        Me.ckEdition.Name = "ckEdition"
        Me.ckEdition.Size = New System.Drawing.Size(65, 20)
        Me.ckEdition.TabIndex = 1
        Me.ckEdition.Text = "Edition"
        Me.ckEdition.UseVisualStyleBackColor = True
        '
        'ckYear
        '
        Me.ckYear.AutoSize = True
        Me.ckYear.Location = New System.Drawing.Point(248, 79)
        Me.ckYear.Name = "ckYear"
        Me.ckYear.Size = New System.Drawing.Size(53, 20)
        Me.ckYear.TabIndex = 1
        Me.ckYear.Text = "Year"
        Me.ckYear.UseVisualStyleBackColor = True
        '
        'ckLocation
        '
        Me.ckLocation.AutoSize = True
        Me.ckLocation.Location = New System.Drawing.Point(370, 105)
        Me.ckLocation.Name = "ckLocation"
        Me.ckLocation.Size = New System.Drawing.Size(74, 20)
        Me.ckLocation.TabIndex = 1
        Me.ckLocation.Text = "Location"
        Me.ckLocation.UseVisualStyleBackColor = True
        '
        'ckUserSugget
        '
        Me.ckUserSugget.AutoSize = True
        Me.ckUserSugget.Location = New System.Drawing.Point(129, 183)
        Me.ckUserSugget.Name = "ckUserSugget"
        Me.ckUserSugget.Size = New System.Drawing.Size(113, 20)
        Me.ckUserSugget.TabIndex = 1
        Me.ckUserSugget.Text = "User (Suggest)"
        Me.ckUserSugget.UseVisualStyleBackColor = True
        '
        'ckReSource
        '
        Me.ckReSource.AutoSize = True
        Me.ckReSource.Location = New System.Drawing.Point(248, 209)
        Me.ckReSource.Name = "ckReSource"
        Me.ckReSource.Size = New System.Drawing.Size(82, 20)
        Me.ckReSource.TabIndex = 1
        Me.ckReSource.Text = "ReSource"
        Me.ckReSource.UseVisualStyleBackColor = True
        '
        'ckProcess
        '
        Me.ckProcess.AutoSize = True
        Me.ckProcess.Location = New System.Drawing.Point(370, 209)
        Me.ckProcess.Name = "ckProcess"
        Me.ckProcess.Size = New System.Drawing.Size(71, 20)
        Me.ckProcess.TabIndex = 1
        Me.ckProcess.Text = "Process"
        Me.ckProcess.UseVisualStyleBackColor = True
        '
        'ckCreateOfficer
        '
        Me.ckCreateOfficer.AutoSize = True
        Me.ckCreateOfficer.Location = New System.Drawing.Point(12, 183)
        Me.ckCreateOfficer.Name = "ckCreateOfficer"
        Me.ckCreateOfficer.Size = New System.Drawing.Size(107, 20)
        Me.ckCreateOfficer.TabIndex = 1
        Me.ckCreateOfficer.Text = "Create Officer"
        Me.ckCreateOfficer.UseVisualStyleBackColor = True
        '
        'ckType
        '
        Me.ckType.AutoSize = True
        Me.ckType.Location = New System.Drawing.Point(12, 27)
        Me.ckType.Name = "ckType"
        Me.ckType.Size = New System.Drawing.Size(55, 20)
        Me.ckType.TabIndex = 1
        Me.ckType.Text = "Type"
        Me.ckType.UseVisualStyleBackColor = True
        '
        'ckReason
        '
        Me.ckReason.AutoSize = True
        Me.ckReason.Location = New System.Drawing.Point(12, 131)
        Me.ckReason.Name = "ckReason"
        Me.ckReason.Size = New System.Drawing.Size(69, 20)
        Me.ckReason.TabIndex = 1
        Me.ckReason.Text = "Reason"
        Me.ckReason.UseVisualStyleBackColor = True
        '
        'btOK
        '
        Me.btOK.Location = New System.Drawing.Point(133, 253)
        Me.btOK.Name = "btOK"
        Me.btOK.Size = New System.Drawing.Size(75, 23)
        Me.btOK.TabIndex = 9
        Me.btOK.Text = "OK"
        Me.btOK.UseVisualStyleBackColor = True
        '
        'btCancel
        '
        Me.btCancel.Location = New System.Drawing.Point(252, 253)
        Me.btCancel.Name = "btCancel"
        Me.btCancel.Size = New System.Drawing.Size(75, 23)
        Me.btCancel.TabIndex = 10
        Me.btCancel.Text = "Cancel"
        Me.btCancel.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.GroupBox1)
        Me.Panel1.Controls.Add(Me.btCancel)
        Me.Panel1.Controls.Add(Me.btOK)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(2, 2)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(504, 292)
        Me.Panel1.TabIndex = 11
        '
        'DlgShowColumn
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        ' At its designed size: Mono measures the default font smaller than 7x16 and shrank it.
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(512, 320)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DlgShowColumn"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "เลือกคอลัมน์ที่ต้องการแสดง"
        Me.pnlBackground.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents ckQuantity As System.Windows.Forms.CheckBox
    Friend WithEvents ckONum As System.Windows.Forms.CheckBox
    Friend WithEvents ckCoverPrice As System.Windows.Forms.CheckBox
    Friend WithEvents ckBudget As System.Windows.Forms.CheckBox
    Friend WithEvents ckNote As System.Windows.Forms.CheckBox
    Friend WithEvents ckExpiredate As System.Windows.Forms.CheckBox
    Friend WithEvents ckIEvi As System.Windows.Forms.CheckBox
    Friend WithEvents ckLanguage As System.Windows.Forms.CheckBox
    Friend WithEvents ckUnit As System.Windows.Forms.CheckBox
    Friend WithEvents ckCopy As System.Windows.Forms.CheckBox
    Friend WithEvents ckCreateDate As System.Windows.Forms.CheckBox
    Friend WithEvents ckISN As System.Windows.Forms.CheckBox
    Friend WithEvents ckINum As System.Windows.Forms.CheckBox
    Friend WithEvents ckPublisher As System.Windows.Forms.CheckBox
    Friend WithEvents ckVendor As System.Windows.Forms.CheckBox
    Friend WithEvents ckUnitID As System.Windows.Forms.CheckBox
    Friend WithEvents ckCreateTime As System.Windows.Forms.CheckBox
    Friend WithEvents ckAuthor As System.Windows.Forms.CheckBox
    Friend WithEvents ckOEvi As System.Windows.Forms.CheckBox
    Friend WithEvents ckPrio As System.Windows.Forms.CheckBox
    Friend WithEvents ckNetPrice As System.Windows.Forms.CheckBox
    Friend WithEvents ckAcqCode As System.Windows.Forms.CheckBox
    Friend WithEvents ckTitle As System.Windows.Forms.CheckBox
    Friend WithEvents btCancel As System.Windows.Forms.Button
    Friend WithEvents btOK As System.Windows.Forms.Button
    Friend WithEvents ckType As System.Windows.Forms.CheckBox
    Friend WithEvents ckEdition As System.Windows.Forms.CheckBox
    Friend WithEvents ckYear As System.Windows.Forms.CheckBox
    Friend WithEvents ckLocation As System.Windows.Forms.CheckBox
    Friend WithEvents ckReason As System.Windows.Forms.CheckBox
    Friend WithEvents ckUserSugget As System.Windows.Forms.CheckBox
    Friend WithEvents ckProcess As System.Windows.Forms.CheckBox
    Friend WithEvents ckCreateOfficer As System.Windows.Forms.CheckBox
    Friend WithEvents ckReSource As System.Windows.Forms.CheckBox
End Class
