<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmAddSrlItem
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmAddSrlItem))
        Me.grbResource = New System.Windows.Forms.GroupBox()
        Me.pnAll = New System.Windows.Forms.Panel()
        Me.pnUserBudget = New System.Windows.Forms.Panel()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtBName = New System.Windows.Forms.TextBox()
        Me.txtBCode = New System.Windows.Forms.TextBox()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.txtBBalance = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.btnSelectBudget = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtBBalanceTemp = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel6 = New System.Windows.Forms.TableLayoutPanel()
        Me.txtApprover = New System.Windows.Forms.TextBox()
        Me.btnSelectUser = New System.Windows.Forms.Button()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmbLocation = New System.Windows.Forms.ComboBox()
        Me.txtEmail = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.pnBook = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel10 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblBookType = New System.Windows.Forms.Label()
        Me.lblWarnBookTitle = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.lblPrice = New System.Windows.Forms.Label()
        Me.lblLanguage = New System.Windows.Forms.Label()
        Me.lblPublisher = New System.Windows.Forms.Label()
        Me.lblEdition = New System.Windows.Forms.Label()
        Me.lblBookTitle = New System.Windows.Forms.Label()
        Me.txtReason = New System.Windows.Forms.TextBox()
        Me.txtPrice = New System.Windows.Forms.TextBox()
        Me.lblBaht = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtNetprice = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.cmbPriority = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.cmbLanguage = New System.Windows.Forms.ComboBox()
        Me.cmbPublisher = New System.Windows.Forms.ComboBox()
        Me.btnAddPublisher = New System.Windows.Forms.Button()
        Me.cmbFreq = New System.Windows.Forms.ComboBox()
        Me.txtISBN = New System.Windows.Forms.TextBox()
        Me.txtBookTitle = New System.Windows.Forms.TextBox()
        Me.lblISBN = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.cmbMatType = New System.Windows.Forms.ComboBox()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.pnlBackground.SuspendLayout()
        Me.grbResource.SuspendLayout()
        Me.pnAll.SuspendLayout()
        Me.pnUserBudget.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.TableLayoutPanel6.SuspendLayout()
        Me.pnBook.SuspendLayout()
        Me.TableLayoutPanel10.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.grbResource)
        resources.ApplyResources(Me.pnlBackground, "pnlBackground")
        '
        'lblTitle
        '
        resources.ApplyResources(Me.lblTitle, "lblTitle")
        '
        'grbResource
        '
        resources.ApplyResources(Me.grbResource, "grbResource")
        Me.grbResource.Controls.Add(Me.pnAll)
        Me.grbResource.Controls.Add(Me.TableLayoutPanel3)
        Me.grbResource.Name = "grbResource"
        Me.grbResource.TabStop = False
        '
        'pnAll
        '
        resources.ApplyResources(Me.pnAll, "pnAll")
        Me.pnAll.Controls.Add(Me.pnUserBudget)
        Me.pnAll.Controls.Add(Me.pnBook)
        Me.pnAll.Name = "pnAll"
        '
        'pnUserBudget
        '
        resources.ApplyResources(Me.pnUserBudget, "pnUserBudget")
        Me.pnUserBudget.Controls.Add(Me.GroupBox3)
        Me.pnUserBudget.Controls.Add(Me.GroupBox4)
        Me.pnUserBudget.Name = "pnUserBudget"
        '
        'GroupBox3
        '
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Controls.Add(Me.TableLayoutPanel5)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'TableLayoutPanel5
        '
        resources.ApplyResources(Me.TableLayoutPanel5, "TableLayoutPanel5")
        Me.TableLayoutPanel5.Controls.Add(Me.Label1, 0, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.Label2, 0, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.txtBName, 1, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.txtBCode, 1, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.Label49, 0, 2)
        Me.TableLayoutPanel5.Controls.Add(Me.txtBBalance, 1, 2)
        Me.TableLayoutPanel5.Controls.Add(Me.Label5, 2, 2)
        Me.TableLayoutPanel5.Controls.Add(Me.btnSelectBudget, 5, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.Label7, 3, 2)
        Me.TableLayoutPanel5.Controls.Add(Me.txtBBalanceTemp, 4, 2)
        Me.TableLayoutPanel5.Controls.Add(Me.Label8, 5, 2)
        Me.TableLayoutPanel5.Controls.Add(Me.Label4, 6, 0)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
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
        'txtBName
        '
        resources.ApplyResources(Me.txtBName, "txtBName")
        Me.txtBName.BackColor = System.Drawing.SystemColors.Control
        Me.txtBName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TableLayoutPanel5.SetColumnSpan(Me.txtBName, 4)
        Me.txtBName.Name = "txtBName"
        Me.txtBName.ReadOnly = True
        '
        'txtBCode
        '
        resources.ApplyResources(Me.txtBCode, "txtBCode")
        Me.txtBCode.BackColor = System.Drawing.SystemColors.Control
        Me.txtBCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TableLayoutPanel5.SetColumnSpan(Me.txtBCode, 4)
        Me.txtBCode.Name = "txtBCode"
        Me.txtBCode.ReadOnly = True
        '
        'Label49
        '
        resources.ApplyResources(Me.Label49, "Label49")
        Me.Label49.Name = "Label49"
        '
        'txtBBalance
        '
        resources.ApplyResources(Me.txtBBalance, "txtBBalance")
        Me.txtBBalance.BackColor = System.Drawing.SystemColors.Control
        Me.txtBBalance.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBBalance.Name = "txtBBalance"
        Me.txtBBalance.ReadOnly = True
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'btnSelectBudget
        '
        resources.ApplyResources(Me.btnSelectBudget, "btnSelectBudget")
        Me.btnSelectBudget.Name = "btnSelectBudget"
        Me.btnSelectBudget.UseVisualStyleBackColor = True
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'txtBBalanceTemp
        '
        resources.ApplyResources(Me.txtBBalanceTemp, "txtBBalanceTemp")
        Me.txtBBalanceTemp.BackColor = System.Drawing.SystemColors.Control
        Me.txtBBalanceTemp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBBalanceTemp.Name = "txtBBalanceTemp"
        Me.txtBBalanceTemp.ReadOnly = True
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.ForeColor = System.Drawing.Color.Red
        Me.Label4.Name = "Label4"
        '
        'GroupBox4
        '
        resources.ApplyResources(Me.GroupBox4, "GroupBox4")
        Me.GroupBox4.Controls.Add(Me.TableLayoutPanel6)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.TabStop = False
        '
        'TableLayoutPanel6
        '
        resources.ApplyResources(Me.TableLayoutPanel6, "TableLayoutPanel6")
        Me.TableLayoutPanel6.Controls.Add(Me.txtApprover, 1, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.btnSelectUser, 2, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.Label12, 0, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.Label11, 0, 2)
        Me.TableLayoutPanel6.Controls.Add(Me.Label3, 0, 1)
        Me.TableLayoutPanel6.Controls.Add(Me.cmbLocation, 1, 2)
        Me.TableLayoutPanel6.Controls.Add(Me.txtEmail, 1, 1)
        Me.TableLayoutPanel6.Controls.Add(Me.Label13, 2, 2)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        '
        'txtApprover
        '
        resources.ApplyResources(Me.txtApprover, "txtApprover")
        Me.txtApprover.BackColor = System.Drawing.SystemColors.Control
        Me.txtApprover.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtApprover.Name = "txtApprover"
        Me.txtApprover.ReadOnly = True
        '
        'btnSelectUser
        '
        resources.ApplyResources(Me.btnSelectUser, "btnSelectUser")
        Me.btnSelectUser.Name = "btnSelectUser"
        Me.btnSelectUser.UseVisualStyleBackColor = True
        '
        'Label12
        '
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.Name = "Label12"
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.Name = "Label11"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'cmbLocation
        '
        resources.ApplyResources(Me.cmbLocation, "cmbLocation")
        Me.cmbLocation.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLocation.FormattingEnabled = True
        Me.cmbLocation.Name = "cmbLocation"
        '
        'txtEmail
        '
        resources.ApplyResources(Me.txtEmail, "txtEmail")
        Me.txtEmail.BackColor = System.Drawing.SystemColors.Control
        Me.txtEmail.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.ReadOnly = True
        '
        'Label13
        '
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.ForeColor = System.Drawing.Color.Red
        Me.Label13.Name = "Label13"
        '
        'pnBook
        '
        resources.ApplyResources(Me.pnBook, "pnBook")
        Me.pnBook.Controls.Add(Me.TableLayoutPanel10)
        Me.pnBook.Name = "pnBook"
        '
        'TableLayoutPanel10
        '
        resources.ApplyResources(Me.TableLayoutPanel10, "TableLayoutPanel10")
        Me.TableLayoutPanel10.Controls.Add(Me.lblBookType, 0, 0)
        Me.TableLayoutPanel10.Controls.Add(Me.lblWarnBookTitle, 12, 0)
        Me.TableLayoutPanel10.Controls.Add(Me.Label10, 0, 10)
        Me.TableLayoutPanel10.Controls.Add(Me.lblPrice, 0, 9)
        Me.TableLayoutPanel10.Controls.Add(Me.lblLanguage, 0, 6)
        Me.TableLayoutPanel10.Controls.Add(Me.lblPublisher, 0, 5)
        Me.TableLayoutPanel10.Controls.Add(Me.lblEdition, 0, 3)
        Me.TableLayoutPanel10.Controls.Add(Me.lblBookTitle, 0, 1)
        Me.TableLayoutPanel10.Controls.Add(Me.txtReason, 1, 10)
        Me.TableLayoutPanel10.Controls.Add(Me.txtPrice, 1, 9)
        Me.TableLayoutPanel10.Controls.Add(Me.lblBaht, 3, 9)
        Me.TableLayoutPanel10.Controls.Add(Me.Label17, 4, 9)
        Me.TableLayoutPanel10.Controls.Add(Me.txtNetprice, 5, 9)
        Me.TableLayoutPanel10.Controls.Add(Me.Label18, 6, 9)
        Me.TableLayoutPanel10.Controls.Add(Me.cmbPriority, 8, 6)
        Me.TableLayoutPanel10.Controls.Add(Me.Label9, 5, 6)
        Me.TableLayoutPanel10.Controls.Add(Me.cmbLanguage, 1, 6)
        Me.TableLayoutPanel10.Controls.Add(Me.cmbPublisher, 1, 5)
        Me.TableLayoutPanel10.Controls.Add(Me.btnAddPublisher, 12, 5)
        Me.TableLayoutPanel10.Controls.Add(Me.cmbFreq, 1, 3)
        Me.TableLayoutPanel10.Controls.Add(Me.txtISBN, 1, 2)
        Me.TableLayoutPanel10.Controls.Add(Me.txtBookTitle, 1, 1)
        Me.TableLayoutPanel10.Controls.Add(Me.lblISBN, 0, 2)
        Me.TableLayoutPanel10.Controls.Add(Me.Label16, 8, 2)
        Me.TableLayoutPanel10.Controls.Add(Me.FlowLayoutPanel1, 4, 2)
        Me.TableLayoutPanel10.Controls.Add(Me.cmbMatType, 1, 0)
        Me.TableLayoutPanel10.Name = "TableLayoutPanel10"
        '
        'lblBookType
        '
        resources.ApplyResources(Me.lblBookType, "lblBookType")
        Me.lblBookType.Name = "lblBookType"
        '
        'lblWarnBookTitle
        '
        resources.ApplyResources(Me.lblWarnBookTitle, "lblWarnBookTitle")
        Me.lblWarnBookTitle.ForeColor = System.Drawing.Color.Red
        Me.lblWarnBookTitle.Name = "lblWarnBookTitle"
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.Name = "Label10"
        '
        'lblPrice
        '
        resources.ApplyResources(Me.lblPrice, "lblPrice")
        Me.lblPrice.Name = "lblPrice"
        '
        'lblLanguage
        '
        resources.ApplyResources(Me.lblLanguage, "lblLanguage")
        Me.lblLanguage.Name = "lblLanguage"
        '
        'lblPublisher
        '
        resources.ApplyResources(Me.lblPublisher, "lblPublisher")
        Me.lblPublisher.Name = "lblPublisher"
        '
        'lblEdition
        '
        resources.ApplyResources(Me.lblEdition, "lblEdition")
        Me.lblEdition.Name = "lblEdition"
        '
        'lblBookTitle
        '
        resources.ApplyResources(Me.lblBookTitle, "lblBookTitle")
        Me.lblBookTitle.Name = "lblBookTitle"
        '
        'txtReason
        '
        resources.ApplyResources(Me.txtReason, "txtReason")
        Me.txtReason.BackColor = System.Drawing.SystemColors.Window
        Me.TableLayoutPanel10.SetColumnSpan(Me.txtReason, 11)
        Me.txtReason.Name = "txtReason"
        '
        'txtPrice
        '
        resources.ApplyResources(Me.txtPrice, "txtPrice")
        Me.txtPrice.BackColor = System.Drawing.SystemColors.Window
        Me.TableLayoutPanel10.SetColumnSpan(Me.txtPrice, 2)
        Me.txtPrice.Name = "txtPrice"
        '
        'lblBaht
        '
        resources.ApplyResources(Me.lblBaht, "lblBaht")
        Me.lblBaht.Name = "lblBaht"
        '
        'Label17
        '
        resources.ApplyResources(Me.Label17, "Label17")
        Me.Label17.Name = "Label17"
        '
        'txtNetprice
        '
        Me.txtNetprice.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtNetprice, "txtNetprice")
        Me.txtNetprice.Name = "txtNetprice"
        '
        'Label18
        '
        resources.ApplyResources(Me.Label18, "Label18")
        Me.TableLayoutPanel10.SetColumnSpan(Me.Label18, 2)
        Me.Label18.Name = "Label18"
        '
        'cmbPriority
        '
        Me.cmbPriority.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPriority.FormattingEnabled = True
        resources.ApplyResources(Me.cmbPriority, "cmbPriority")
        Me.cmbPriority.Name = "cmbPriority"
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.TableLayoutPanel10.SetColumnSpan(Me.Label9, 3)
        Me.Label9.Name = "Label9"
        '
        'cmbLanguage
        '
        resources.ApplyResources(Me.cmbLanguage, "cmbLanguage")
        Me.TableLayoutPanel10.SetColumnSpan(Me.cmbLanguage, 4)
        Me.cmbLanguage.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLanguage.FormattingEnabled = True
        Me.cmbLanguage.Name = "cmbLanguage"
        '
        'cmbPublisher
        '
        resources.ApplyResources(Me.cmbPublisher, "cmbPublisher")
        Me.TableLayoutPanel10.SetColumnSpan(Me.cmbPublisher, 10)
        Me.cmbPublisher.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPublisher.FormattingEnabled = True
        Me.cmbPublisher.Name = "cmbPublisher"
        '
        'btnAddPublisher
        '
        Me.btnAddPublisher.Image = My.Resources.Resources.Add24
        resources.ApplyResources(Me.btnAddPublisher, "btnAddPublisher")
        Me.btnAddPublisher.Name = "btnAddPublisher"
        Me.btnAddPublisher.UseVisualStyleBackColor = True
        '
        'cmbFreq
        '
        resources.ApplyResources(Me.cmbFreq, "cmbFreq")
        Me.TableLayoutPanel10.SetColumnSpan(Me.cmbFreq, 4)
        Me.cmbFreq.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFreq.FormattingEnabled = True
        Me.cmbFreq.Name = "cmbFreq"
        '
        'txtISBN
        '
        resources.ApplyResources(Me.txtISBN, "txtISBN")
        Me.txtISBN.BackColor = System.Drawing.SystemColors.Window
        Me.TableLayoutPanel10.SetColumnSpan(Me.txtISBN, 3)
        Me.txtISBN.Name = "txtISBN"
        '
        'txtBookTitle
        '
        resources.ApplyResources(Me.txtBookTitle, "txtBookTitle")
        Me.txtBookTitle.BackColor = System.Drawing.SystemColors.Window
        Me.TableLayoutPanel10.SetColumnSpan(Me.txtBookTitle, 11)
        Me.txtBookTitle.Name = "txtBookTitle"
        '
        'lblISBN
        '
        resources.ApplyResources(Me.lblISBN, "lblISBN")
        Me.lblISBN.Name = "lblISBN"
        '
        'Label16
        '
        resources.ApplyResources(Me.Label16, "Label16")
        Me.TableLayoutPanel10.SetColumnSpan(Me.Label16, 4)
        Me.Label16.ForeColor = System.Drawing.Color.Red
        Me.Label16.Name = "Label16"
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.Controls.Add(Me.Label14)
        Me.FlowLayoutPanel1.Controls.Add(Me.PictureBox1)
        resources.ApplyResources(Me.FlowLayoutPanel1, "FlowLayoutPanel1")
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        '
        'Label14
        '
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.ForeColor = System.Drawing.Color.Red
        Me.Label14.Name = "Label14"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.Help24
        resources.ApplyResources(Me.PictureBox1, "PictureBox1")
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox1, resources.GetString("PictureBox1.ToolTip"))
        '
        'cmbMatType
        '
        Me.TableLayoutPanel10.SetColumnSpan(Me.cmbMatType, 4)
        Me.cmbMatType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMatType.FormattingEnabled = True
        resources.ApplyResources(Me.cmbMatType, "cmbMatType")
        Me.cmbMatType.Name = "cmbMatType"
        '
        'TableLayoutPanel3
        '
        resources.ApplyResources(Me.TableLayoutPanel3, "TableLayoutPanel3")
        Me.TableLayoutPanel3.Controls.Add(Me.Label6, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.btnCancel, 2, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.btnSave, 1, 0)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.ForeColor = System.Drawing.Color.Red
        Me.Label6.Name = "Label6"
        '
        'btnCancel
        '
        resources.ApplyResources(Me.btnCancel, "btnCancel")
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        resources.ApplyResources(Me.btnSave, "btnSave")
        Me.btnSave.Name = "btnSave"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'FrmAddSrlItem
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        resources.ApplyResources(Me, "$this")
        Me.Name = "FrmAddSrlItem"
        Me.pnlBackground.ResumeLayout(False)
        Me.pnlBackground.PerformLayout()
        Me.grbResource.ResumeLayout(False)
        Me.grbResource.PerformLayout()
        Me.pnAll.ResumeLayout(False)
        Me.pnAll.PerformLayout()
        Me.pnUserBudget.ResumeLayout(False)
        Me.pnUserBudget.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.TableLayoutPanel5.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.TableLayoutPanel6.ResumeLayout(False)
        Me.TableLayoutPanel6.PerformLayout()
        Me.pnBook.ResumeLayout(False)
        Me.pnBook.PerformLayout()
        Me.TableLayoutPanel10.ResumeLayout(False)
        Me.TableLayoutPanel10.PerformLayout()
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.FlowLayoutPanel1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grbResource As System.Windows.Forms.GroupBox
    Friend WithEvents pnAll As System.Windows.Forms.Panel
    Friend WithEvents pnUserBudget As System.Windows.Forms.Panel
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents TableLayoutPanel5 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtBName As System.Windows.Forms.TextBox
    Friend WithEvents txtBCode As System.Windows.Forms.TextBox
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents txtBBalance As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents btnSelectBudget As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtBBalanceTemp As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents TableLayoutPanel6 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents txtApprover As System.Windows.Forms.TextBox
    Friend WithEvents btnSelectUser As System.Windows.Forms.Button
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents pnBook As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel10 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents txtReason As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents cmbLanguage As System.Windows.Forms.ComboBox
    Friend WithEvents lblLanguage As System.Windows.Forms.Label
    Friend WithEvents cmbPublisher As System.Windows.Forms.ComboBox
    Friend WithEvents lblPublisher As System.Windows.Forms.Label
    Friend WithEvents lblBookTitle As System.Windows.Forms.Label
    Friend WithEvents lblEdition As System.Windows.Forms.Label
    Friend WithEvents lblISBN As System.Windows.Forms.Label
    Friend WithEvents txtISBN As System.Windows.Forms.TextBox
    Friend WithEvents txtBookTitle As System.Windows.Forms.TextBox
    Friend WithEvents lblPrice As System.Windows.Forms.Label
    Friend WithEvents txtPrice As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents lblBaht As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents lblWarnBookTitle As System.Windows.Forms.Label
    Friend WithEvents btnAddPublisher As System.Windows.Forms.Button
    Friend WithEvents cmbPriority As System.Windows.Forms.ComboBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtNetprice As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents lblBookType As System.Windows.Forms.Label
    Friend WithEvents cmbMatType As System.Windows.Forms.ComboBox
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents cmbFreq As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents cmbLocation As System.Windows.Forms.ComboBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtEmail As System.Windows.Forms.TextBox
End Class
