<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<System.ComponentModel.ToolboxItem(False)>
Partial Class UcCMPMedia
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UcCMPMedia))
        Me.pnBook = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel10 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblWarnBookTitle = New System.Windows.Forms.Label()
        Me.lblVendor = New System.Windows.Forms.Label()
        Me.lblBookTitle = New System.Windows.Forms.Label()
        Me.lblAuthor = New System.Windows.Forms.Label()
        Me.lblEdition = New System.Windows.Forms.Label()
        Me.txtEdition = New System.Windows.Forms.TextBox()
        Me.txtAuthor = New System.Windows.Forms.TextBox()
        Me.lblISBN = New System.Windows.Forms.Label()
        Me.txtISBN = New System.Windows.Forms.TextBox()
        Me.txtBookTitle = New System.Windows.Forms.TextBox()
        Me.cmbDoner = New System.Windows.Forms.ComboBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblQuantity = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.lblLanguage = New System.Windows.Forms.Label()
        Me.lblPublisher = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblYear = New System.Windows.Forms.Label()
        Me.txtReason = New System.Windows.Forms.TextBox()
        Me.txtSystem = New System.Windows.Forms.TextBox()
        Me.txtQuantity = New System.Windows.Forms.TextBox()
        Me.cmbPriority = New System.Windows.Forms.ComboBox()
        Me.cmbPublisher = New System.Windows.Forms.ComboBox()
        Me.btnAddPublisher = New System.Windows.Forms.Button()
        Me.cmbType = New System.Windows.Forms.ComboBox()
        Me.txtYear = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.lblIssue = New System.Windows.Forms.Label()
        Me.lblWarnQty = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtUnit = New System.Windows.Forms.TextBox()
        Me.cmbLanguage = New System.Windows.Forms.ComboBox()
        Me.btnAddVendor = New System.Windows.Forms.Button()
        Me.FlowLayoutPanel3 = New System.Windows.Forms.FlowLayoutPanel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.pnBook.SuspendLayout()
        Me.TableLayoutPanel10.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.FlowLayoutPanel3.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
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
        Me.TableLayoutPanel10.Controls.Add(Me.Label4, 12, 1)
        Me.TableLayoutPanel10.Controls.Add(Me.lblWarnBookTitle, 13, 0)
        Me.TableLayoutPanel10.Controls.Add(Me.lblVendor, 0, 0)
        Me.TableLayoutPanel10.Controls.Add(Me.lblBookTitle, 0, 1)
        Me.TableLayoutPanel10.Controls.Add(Me.lblAuthor, 0, 2)
        Me.TableLayoutPanel10.Controls.Add(Me.lblEdition, 0, 4)
        Me.TableLayoutPanel10.Controls.Add(Me.txtEdition, 1, 4)
        Me.TableLayoutPanel10.Controls.Add(Me.txtAuthor, 1, 2)
        Me.TableLayoutPanel10.Controls.Add(Me.lblISBN, 0, 3)
        Me.TableLayoutPanel10.Controls.Add(Me.txtISBN, 1, 3)
        Me.TableLayoutPanel10.Controls.Add(Me.txtBookTitle, 1, 1)
        Me.TableLayoutPanel10.Controls.Add(Me.cmbDoner, 1, 0)
        Me.TableLayoutPanel10.Controls.Add(Me.Label16, 8, 3)
        Me.TableLayoutPanel10.Controls.Add(Me.Label10, 0, 16)
        Me.TableLayoutPanel10.Controls.Add(Me.Label2, 0, 15)
        Me.TableLayoutPanel10.Controls.Add(Me.lblQuantity, 0, 14)
        Me.TableLayoutPanel10.Controls.Add(Me.Label9, 0, 13)
        Me.TableLayoutPanel10.Controls.Add(Me.lblLanguage, 0, 12)
        Me.TableLayoutPanel10.Controls.Add(Me.lblPublisher, 0, 10)
        Me.TableLayoutPanel10.Controls.Add(Me.Label1, 0, 7)
        Me.TableLayoutPanel10.Controls.Add(Me.lblYear, 0, 6)
        Me.TableLayoutPanel10.Controls.Add(Me.txtReason, 1, 16)
        Me.TableLayoutPanel10.Controls.Add(Me.txtSystem, 1, 15)
        Me.TableLayoutPanel10.Controls.Add(Me.txtQuantity, 1, 14)
        Me.TableLayoutPanel10.Controls.Add(Me.cmbPriority, 1, 13)
        Me.TableLayoutPanel10.Controls.Add(Me.cmbPublisher, 1, 10)
        Me.TableLayoutPanel10.Controls.Add(Me.btnAddPublisher, 12, 10)
        Me.TableLayoutPanel10.Controls.Add(Me.cmbType, 1, 7)
        Me.TableLayoutPanel10.Controls.Add(Me.txtYear, 1, 6)
        Me.TableLayoutPanel10.Controls.Add(Me.Label13, 2, 6)
        Me.TableLayoutPanel10.Controls.Add(Me.FlowLayoutPanel1, 2, 14)
        Me.TableLayoutPanel10.Controls.Add(Me.Label11, 3, 6)
        Me.TableLayoutPanel10.Controls.Add(Me.txtUnit, 4, 6)
        Me.TableLayoutPanel10.Controls.Add(Me.cmbLanguage, 1, 12)
        Me.TableLayoutPanel10.Controls.Add(Me.btnAddVendor, 12, 0)
        Me.TableLayoutPanel10.Controls.Add(Me.FlowLayoutPanel3, 4, 3)
        Me.TableLayoutPanel10.Name = "TableLayoutPanel10"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.ForeColor = System.Drawing.Color.Red
        Me.Label4.Name = "Label4"
        '
        'lblWarnBookTitle
        '
        resources.ApplyResources(Me.lblWarnBookTitle, "lblWarnBookTitle")
        Me.lblWarnBookTitle.ForeColor = System.Drawing.Color.Red
        Me.lblWarnBookTitle.Name = "lblWarnBookTitle"
        '
        'lblVendor
        '
        resources.ApplyResources(Me.lblVendor, "lblVendor")
        Me.lblVendor.Name = "lblVendor"
        '
        'lblBookTitle
        '
        resources.ApplyResources(Me.lblBookTitle, "lblBookTitle")
        Me.lblBookTitle.Name = "lblBookTitle"
        '
        'lblAuthor
        '
        resources.ApplyResources(Me.lblAuthor, "lblAuthor")
        Me.lblAuthor.Name = "lblAuthor"
        '
        'lblEdition
        '
        resources.ApplyResources(Me.lblEdition, "lblEdition")
        Me.lblEdition.Name = "lblEdition"
        '
        'txtEdition
        '
        Me.txtEdition.BackColor = System.Drawing.SystemColors.Window
        Me.TableLayoutPanel10.SetColumnSpan(Me.txtEdition, 3)
        resources.ApplyResources(Me.txtEdition, "txtEdition")
        Me.txtEdition.Name = "txtEdition"
        '
        'txtAuthor
        '
        resources.ApplyResources(Me.txtAuthor, "txtAuthor")
        Me.txtAuthor.BackColor = System.Drawing.SystemColors.Window
        Me.TableLayoutPanel10.SetColumnSpan(Me.txtAuthor, 11)
        Me.txtAuthor.Name = "txtAuthor"
        '
        'lblISBN
        '
        resources.ApplyResources(Me.lblISBN, "lblISBN")
        Me.lblISBN.Name = "lblISBN"
        '
        'txtISBN
        '
        Me.txtISBN.BackColor = System.Drawing.SystemColors.Window
        Me.TableLayoutPanel10.SetColumnSpan(Me.txtISBN, 3)
        resources.ApplyResources(Me.txtISBN, "txtISBN")
        Me.txtISBN.Name = "txtISBN"
        '
        'txtBookTitle
        '
        resources.ApplyResources(Me.txtBookTitle, "txtBookTitle")
        Me.txtBookTitle.BackColor = System.Drawing.SystemColors.Window
        Me.TableLayoutPanel10.SetColumnSpan(Me.txtBookTitle, 11)
        Me.txtBookTitle.Name = "txtBookTitle"
        '
        'cmbDoner
        '
        resources.ApplyResources(Me.cmbDoner, "cmbDoner")
        Me.TableLayoutPanel10.SetColumnSpan(Me.cmbDoner, 11)
        Me.cmbDoner.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDoner.FormattingEnabled = True
        Me.cmbDoner.Name = "cmbDoner"
        '
        'Label16
        '
        resources.ApplyResources(Me.Label16, "Label16")
        Me.TableLayoutPanel10.SetColumnSpan(Me.Label16, 4)
        Me.Label16.ForeColor = System.Drawing.Color.Red
        Me.Label16.Name = "Label16"
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.Name = "Label10"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'lblQuantity
        '
        resources.ApplyResources(Me.lblQuantity, "lblQuantity")
        Me.lblQuantity.Name = "lblQuantity"
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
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
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'lblYear
        '
        resources.ApplyResources(Me.lblYear, "lblYear")
        Me.lblYear.Name = "lblYear"
        '
        'txtReason
        '
        resources.ApplyResources(Me.txtReason, "txtReason")
        Me.txtReason.BackColor = System.Drawing.SystemColors.Window
        Me.TableLayoutPanel10.SetColumnSpan(Me.txtReason, 8)
        Me.txtReason.Name = "txtReason"
        '
        'txtSystem
        '
        resources.ApplyResources(Me.txtSystem, "txtSystem")
        Me.txtSystem.BackColor = System.Drawing.SystemColors.Window
        Me.TableLayoutPanel10.SetColumnSpan(Me.txtSystem, 9)
        Me.txtSystem.Name = "txtSystem"
        '
        'txtQuantity
        '
        Me.txtQuantity.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtQuantity, "txtQuantity")
        Me.txtQuantity.Name = "txtQuantity"
        '
        'cmbPriority
        '
        Me.TableLayoutPanel10.SetColumnSpan(Me.cmbPriority, 4)
        Me.cmbPriority.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPriority.FormattingEnabled = True
        resources.ApplyResources(Me.cmbPriority, "cmbPriority")
        Me.cmbPriority.Name = "cmbPriority"
        '
        'cmbPublisher
        '
        resources.ApplyResources(Me.cmbPublisher, "cmbPublisher")
        Me.TableLayoutPanel10.SetColumnSpan(Me.cmbPublisher, 11)
        Me.cmbPublisher.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPublisher.FormattingEnabled = True
        Me.cmbPublisher.Name = "cmbPublisher"
        '
        'btnAddPublisher
        '
        Me.btnAddPublisher.Image = Global.Acquisition.My.Resources.Resources.Add24
        resources.ApplyResources(Me.btnAddPublisher, "btnAddPublisher")
        Me.btnAddPublisher.Name = "btnAddPublisher"
        Me.btnAddPublisher.UseVisualStyleBackColor = True
        '
        'cmbType
        '
        Me.TableLayoutPanel10.SetColumnSpan(Me.cmbType, 4)
        Me.cmbType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbType.FormattingEnabled = True
        resources.ApplyResources(Me.cmbType, "cmbType")
        Me.cmbType.Name = "cmbType"
        '
        'txtYear
        '
        Me.txtYear.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtYear, "txtYear")
        Me.txtYear.Name = "txtYear"
        '
        'Label13
        '
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.ForeColor = System.Drawing.Color.Red
        Me.Label13.Name = "Label13"
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.Controls.Add(Me.lblIssue)
        Me.FlowLayoutPanel1.Controls.Add(Me.lblWarnQty)
        resources.ApplyResources(Me.FlowLayoutPanel1, "FlowLayoutPanel1")
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        '
        'lblIssue
        '
        resources.ApplyResources(Me.lblIssue, "lblIssue")
        Me.lblIssue.Name = "lblIssue"
        '
        'lblWarnQty
        '
        resources.ApplyResources(Me.lblWarnQty, "lblWarnQty")
        Me.lblWarnQty.ForeColor = System.Drawing.Color.Red
        Me.lblWarnQty.Name = "lblWarnQty"
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.Name = "Label11"
        '
        'txtUnit
        '
        Me.txtUnit.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtUnit, "txtUnit")
        Me.txtUnit.Name = "txtUnit"
        '
        'cmbLanguage
        '
        Me.TableLayoutPanel10.SetColumnSpan(Me.cmbLanguage, 4)
        Me.cmbLanguage.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLanguage.FormattingEnabled = True
        resources.ApplyResources(Me.cmbLanguage, "cmbLanguage")
        Me.cmbLanguage.Name = "cmbLanguage"
        '
        'btnAddVendor
        '
        Me.btnAddVendor.Image = Global.Acquisition.My.Resources.Resources.Add24
        resources.ApplyResources(Me.btnAddVendor, "btnAddVendor")
        Me.btnAddVendor.Name = "btnAddVendor"
        Me.btnAddVendor.UseVisualStyleBackColor = True
        '
        'FlowLayoutPanel3
        '
        Me.TableLayoutPanel10.SetColumnSpan(Me.FlowLayoutPanel3, 3)
        Me.FlowLayoutPanel3.Controls.Add(Me.Label5)
        Me.FlowLayoutPanel3.Controls.Add(Me.PictureBox1)
        resources.ApplyResources(Me.FlowLayoutPanel3, "FlowLayoutPanel3")
        Me.FlowLayoutPanel3.Name = "FlowLayoutPanel3"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.ForeColor = System.Drawing.Color.Red
        Me.Label5.Name = "Label5"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = Global.Acquisition.My.Resources.Resources.Help24
        resources.ApplyResources(Me.PictureBox1, "PictureBox1")
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox1, resources.GetString("PictureBox1.ToolTip"))
        '
        'UcCMPMedia
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        resources.ApplyResources(Me, "$this")
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Controls.Add(Me.pnBook)
        Me.Name = "UcCMPMedia"
        Me.pnBook.ResumeLayout(False)
        Me.pnBook.PerformLayout()
        Me.TableLayoutPanel10.ResumeLayout(False)
        Me.TableLayoutPanel10.PerformLayout()
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.FlowLayoutPanel1.PerformLayout()
        Me.FlowLayoutPanel3.ResumeLayout(False)
        Me.FlowLayoutPanel3.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pnBook As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel10 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents txtReason As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents lblQuantity As System.Windows.Forms.Label
    Friend WithEvents cmbLanguage As System.Windows.Forms.ComboBox
    Friend WithEvents txtQuantity As System.Windows.Forms.TextBox
    Friend WithEvents lblLanguage As System.Windows.Forms.Label
    Friend WithEvents cmbPublisher As System.Windows.Forms.ComboBox
    Friend WithEvents lblPublisher As System.Windows.Forms.Label
    Friend WithEvents lblBookTitle As System.Windows.Forms.Label
    Friend WithEvents txtEdition As System.Windows.Forms.TextBox
    Friend WithEvents lblEdition As System.Windows.Forms.Label
    Friend WithEvents lblISBN As System.Windows.Forms.Label
    Friend WithEvents txtAuthor As System.Windows.Forms.TextBox
    Friend WithEvents lblAuthor As System.Windows.Forms.Label
    Friend WithEvents txtISBN As System.Windows.Forms.TextBox
    Friend WithEvents txtBookTitle As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents lblWarnBookTitle As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents btnAddPublisher As System.Windows.Forms.Button
    Friend WithEvents cmbPriority As System.Windows.Forms.ComboBox
    Friend WithEvents txtUnit As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtYear As System.Windows.Forms.TextBox
    Friend WithEvents lblYear As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents btnAddVendor As System.Windows.Forms.Button
    Friend WithEvents lblVendor As System.Windows.Forms.Label
    Friend WithEvents cmbDoner As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtSystem As System.Windows.Forms.TextBox
    Friend WithEvents cmbType As System.Windows.Forms.ComboBox
    Friend WithEvents lblIssue As System.Windows.Forms.Label
    Friend WithEvents lblWarnQty As System.Windows.Forms.Label
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents FlowLayoutPanel3 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
