<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<Global.System.ComponentModel.ToolboxItem(false)> _
Partial Class UcComputerFile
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UcComputerFile))
        Me.pnBook = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel10 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblBookTitle = New System.Windows.Forms.Label()
        Me.txtEdition = New System.Windows.Forms.TextBox()
        Me.lblISBN = New System.Windows.Forms.Label()
        Me.txtAuthor = New System.Windows.Forms.TextBox()
        Me.lblAuthor = New System.Windows.Forms.Label()
        Me.txtBookTitle = New System.Windows.Forms.TextBox()
        Me.cmbLanguage = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtReason = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.lblPrice = New System.Windows.Forms.Label()
        Me.txtSystem = New System.Windows.Forms.TextBox()
        Me.txtPrice = New System.Windows.Forms.TextBox()
        Me.txtNetprice = New System.Windows.Forms.TextBox()
        Me.lblQuantity = New System.Windows.Forms.Label()
        Me.txtQuantity = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.lblLanguage = New System.Windows.Forms.Label()
        Me.lblPublisher = New System.Windows.Forms.Label()
        Me.cmbPriority = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblEdition = New System.Windows.Forms.Label()
        Me.lblYear = New System.Windows.Forms.Label()
        Me.cmbPublisher = New System.Windows.Forms.ComboBox()
        Me.cmbType = New System.Windows.Forms.ComboBox()
        Me.txtYear = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtUnit = New System.Windows.Forms.TextBox()
        Me.btnAddPublisher = New System.Windows.Forms.Button()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.lblWarnBookTitle = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.lblIssue = New System.Windows.Forms.Label()
        Me.lblWarnQty = New System.Windows.Forms.Label()
        Me.FlowLayoutPanel2 = New System.Windows.Forms.FlowLayoutPanel()
        Me.lblBaht = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.btnRate = New System.Windows.Forms.Button()
        Me.txtISBN = New System.Windows.Forms.TextBox()
        Me.FlowLayoutPanel4 = New System.Windows.Forms.FlowLayoutPanel()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.pnBook.SuspendLayout()
        Me.TableLayoutPanel10.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.FlowLayoutPanel2.SuspendLayout()
        Me.FlowLayoutPanel4.SuspendLayout()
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
        Me.TableLayoutPanel10.Controls.Add(Me.lblBookTitle, 0, 0)
        Me.TableLayoutPanel10.Controls.Add(Me.txtEdition, 1, 3)
        Me.TableLayoutPanel10.Controls.Add(Me.lblISBN, 0, 2)
        Me.TableLayoutPanel10.Controls.Add(Me.txtAuthor, 1, 1)
        Me.TableLayoutPanel10.Controls.Add(Me.lblAuthor, 0, 1)
        Me.TableLayoutPanel10.Controls.Add(Me.txtBookTitle, 1, 0)
        Me.TableLayoutPanel10.Controls.Add(Me.cmbLanguage, 1, 10)
        Me.TableLayoutPanel10.Controls.Add(Me.Label2, 0, 17)
        Me.TableLayoutPanel10.Controls.Add(Me.Label10, 0, 16)
        Me.TableLayoutPanel10.Controls.Add(Me.txtReason, 1, 17)
        Me.TableLayoutPanel10.Controls.Add(Me.Label17, 0, 14)
        Me.TableLayoutPanel10.Controls.Add(Me.lblPrice, 0, 13)
        Me.TableLayoutPanel10.Controls.Add(Me.txtSystem, 1, 16)
        Me.TableLayoutPanel10.Controls.Add(Me.txtPrice, 1, 13)
        Me.TableLayoutPanel10.Controls.Add(Me.txtNetprice, 1, 14)
        Me.TableLayoutPanel10.Controls.Add(Me.lblQuantity, 0, 12)
        Me.TableLayoutPanel10.Controls.Add(Me.txtQuantity, 1, 12)
        Me.TableLayoutPanel10.Controls.Add(Me.Label9, 0, 11)
        Me.TableLayoutPanel10.Controls.Add(Me.lblLanguage, 0, 10)
        Me.TableLayoutPanel10.Controls.Add(Me.lblPublisher, 0, 9)
        Me.TableLayoutPanel10.Controls.Add(Me.cmbPriority, 1, 11)
        Me.TableLayoutPanel10.Controls.Add(Me.Label1, 0, 6)
        Me.TableLayoutPanel10.Controls.Add(Me.lblEdition, 0, 3)
        Me.TableLayoutPanel10.Controls.Add(Me.lblYear, 0, 5)
        Me.TableLayoutPanel10.Controls.Add(Me.cmbPublisher, 1, 9)
        Me.TableLayoutPanel10.Controls.Add(Me.cmbType, 1, 6)
        Me.TableLayoutPanel10.Controls.Add(Me.txtYear, 1, 5)
        Me.TableLayoutPanel10.Controls.Add(Me.Label13, 2, 5)
        Me.TableLayoutPanel10.Controls.Add(Me.Label11, 3, 5)
        Me.TableLayoutPanel10.Controls.Add(Me.txtUnit, 4, 5)
        Me.TableLayoutPanel10.Controls.Add(Me.btnAddPublisher, 6, 9)
        Me.TableLayoutPanel10.Controls.Add(Me.Label18, 2, 14)
        Me.TableLayoutPanel10.Controls.Add(Me.lblWarnBookTitle, 6, 0)
        Me.TableLayoutPanel10.Controls.Add(Me.Label4, 6, 1)
        Me.TableLayoutPanel10.Controls.Add(Me.FlowLayoutPanel1, 2, 12)
        Me.TableLayoutPanel10.Controls.Add(Me.FlowLayoutPanel2, 2, 13)
        Me.TableLayoutPanel10.Controls.Add(Me.txtISBN, 1, 2)
        Me.TableLayoutPanel10.Controls.Add(Me.FlowLayoutPanel4, 3, 2)
        Me.TableLayoutPanel10.Name = "TableLayoutPanel10"
        '
        'lblBookTitle
        '
        resources.ApplyResources(Me.lblBookTitle, "lblBookTitle")
        Me.lblBookTitle.Name = "lblBookTitle"
        '
        'txtEdition
        '
        Me.txtEdition.BackColor = System.Drawing.SystemColors.Window
        Me.TableLayoutPanel10.SetColumnSpan(Me.txtEdition, 3)
        resources.ApplyResources(Me.txtEdition, "txtEdition")
        Me.txtEdition.Name = "txtEdition"
        '
        'lblISBN
        '
        resources.ApplyResources(Me.lblISBN, "lblISBN")
        Me.lblISBN.Name = "lblISBN"
        '
        'txtAuthor
        '
        resources.ApplyResources(Me.txtAuthor, "txtAuthor")
        Me.txtAuthor.BackColor = System.Drawing.SystemColors.Window
        Me.TableLayoutPanel10.SetColumnSpan(Me.txtAuthor, 4)
        Me.txtAuthor.Name = "txtAuthor"
        '
        'lblAuthor
        '
        resources.ApplyResources(Me.lblAuthor, "lblAuthor")
        Me.lblAuthor.Name = "lblAuthor"
        '
        'txtBookTitle
        '
        resources.ApplyResources(Me.txtBookTitle, "txtBookTitle")
        Me.txtBookTitle.BackColor = System.Drawing.SystemColors.Window
        Me.TableLayoutPanel10.SetColumnSpan(Me.txtBookTitle, 4)
        Me.txtBookTitle.Name = "txtBookTitle"
        '
        'cmbLanguage
        '
        Me.TableLayoutPanel10.SetColumnSpan(Me.cmbLanguage, 4)
        Me.cmbLanguage.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLanguage.FormattingEnabled = True
        resources.ApplyResources(Me.cmbLanguage, "cmbLanguage")
        Me.cmbLanguage.Name = "cmbLanguage"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.Name = "Label10"
        '
        'txtReason
        '
        resources.ApplyResources(Me.txtReason, "txtReason")
        Me.txtReason.BackColor = System.Drawing.SystemColors.Window
        Me.TableLayoutPanel10.SetColumnSpan(Me.txtReason, 4)
        Me.txtReason.Name = "txtReason"
        '
        'Label17
        '
        resources.ApplyResources(Me.Label17, "Label17")
        Me.Label17.Name = "Label17"
        '
        'lblPrice
        '
        resources.ApplyResources(Me.lblPrice, "lblPrice")
        Me.lblPrice.Name = "lblPrice"
        '
        'txtSystem
        '
        resources.ApplyResources(Me.txtSystem, "txtSystem")
        Me.txtSystem.BackColor = System.Drawing.SystemColors.Window
        Me.TableLayoutPanel10.SetColumnSpan(Me.txtSystem, 4)
        Me.txtSystem.Name = "txtSystem"
        '
        'txtPrice
        '
        Me.txtPrice.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtPrice, "txtPrice")
        Me.txtPrice.Name = "txtPrice"
        '
        'txtNetprice
        '
        Me.txtNetprice.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtNetprice, "txtNetprice")
        Me.txtNetprice.Name = "txtNetprice"
        '
        'lblQuantity
        '
        resources.ApplyResources(Me.lblQuantity, "lblQuantity")
        Me.lblQuantity.Name = "lblQuantity"
        '
        'txtQuantity
        '
        Me.txtQuantity.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtQuantity, "txtQuantity")
        Me.txtQuantity.Name = "txtQuantity"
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
        'cmbPriority
        '
        Me.TableLayoutPanel10.SetColumnSpan(Me.cmbPriority, 4)
        Me.cmbPriority.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPriority.FormattingEnabled = True
        resources.ApplyResources(Me.cmbPriority, "cmbPriority")
        Me.cmbPriority.Name = "cmbPriority"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'lblEdition
        '
        resources.ApplyResources(Me.lblEdition, "lblEdition")
        Me.lblEdition.Name = "lblEdition"
        '
        'lblYear
        '
        resources.ApplyResources(Me.lblYear, "lblYear")
        Me.lblYear.Name = "lblYear"
        '
        'cmbPublisher
        '
        resources.ApplyResources(Me.cmbPublisher, "cmbPublisher")
        Me.TableLayoutPanel10.SetColumnSpan(Me.cmbPublisher, 4)
        Me.cmbPublisher.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPublisher.FormattingEnabled = True
        Me.cmbPublisher.Name = "cmbPublisher"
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
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.Name = "Label11"
        '
        'txtUnit
        '
        Me.txtUnit.BackColor = System.Drawing.SystemColors.Window
        Me.TableLayoutPanel10.SetColumnSpan(Me.txtUnit, 2)
        resources.ApplyResources(Me.txtUnit, "txtUnit")
        Me.txtUnit.Name = "txtUnit"
        '
        'btnAddPublisher
        '
        resources.ApplyResources(Me.btnAddPublisher, "btnAddPublisher")
        Me.btnAddPublisher.Image = My.Resources.Resources.Add24
        Me.btnAddPublisher.Name = "btnAddPublisher"
        Me.btnAddPublisher.UseVisualStyleBackColor = True
        '
        'Label18
        '
        resources.ApplyResources(Me.Label18, "Label18")
        Me.TableLayoutPanel10.SetColumnSpan(Me.Label18, 2)
        Me.Label18.Name = "Label18"
        '
        'lblWarnBookTitle
        '
        resources.ApplyResources(Me.lblWarnBookTitle, "lblWarnBookTitle")
        Me.lblWarnBookTitle.ForeColor = System.Drawing.Color.Red
        Me.lblWarnBookTitle.Name = "lblWarnBookTitle"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.ForeColor = System.Drawing.Color.Red
        Me.Label4.Name = "Label4"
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
        'FlowLayoutPanel2
        '
        Me.TableLayoutPanel10.SetColumnSpan(Me.FlowLayoutPanel2, 2)
        Me.FlowLayoutPanel2.Controls.Add(Me.lblBaht)
        Me.FlowLayoutPanel2.Controls.Add(Me.Label5)
        Me.FlowLayoutPanel2.Controls.Add(Me.btnRate)
        resources.ApplyResources(Me.FlowLayoutPanel2, "FlowLayoutPanel2")
        Me.FlowLayoutPanel2.Name = "FlowLayoutPanel2"
        '
        'lblBaht
        '
        resources.ApplyResources(Me.lblBaht, "lblBaht")
        Me.lblBaht.Name = "lblBaht"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.ForeColor = System.Drawing.Color.Red
        Me.Label5.Name = "Label5"
        '
        'btnRate
        '
        Me.btnRate.Image = My.Resources.Resources.Exchange24
        resources.ApplyResources(Me.btnRate, "btnRate")
        Me.btnRate.Name = "btnRate"
        Me.btnRate.UseVisualStyleBackColor = True
        '
        'txtISBN
        '
        Me.txtISBN.BackColor = System.Drawing.SystemColors.Window
        Me.TableLayoutPanel10.SetColumnSpan(Me.txtISBN, 2)
        resources.ApplyResources(Me.txtISBN, "txtISBN")
        Me.txtISBN.Name = "txtISBN"
        '
        'FlowLayoutPanel4
        '
        Me.TableLayoutPanel10.SetColumnSpan(Me.FlowLayoutPanel4, 2)
        Me.FlowLayoutPanel4.Controls.Add(Me.Label7)
        Me.FlowLayoutPanel4.Controls.Add(Me.PictureBox1)
        resources.ApplyResources(Me.FlowLayoutPanel4, "FlowLayoutPanel4")
        Me.FlowLayoutPanel4.Name = "FlowLayoutPanel4"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.ForeColor = System.Drawing.Color.Red
        Me.Label7.Name = "Label7"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.Help24
        resources.ApplyResources(Me.PictureBox1, "PictureBox1")
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox1, resources.GetString("PictureBox1.ToolTip"))
        '
        'UcComputerFile
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        resources.ApplyResources(Me, "$this")
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Controls.Add(Me.pnBook)
        Me.Name = "UcComputerFile"
        Me.pnBook.ResumeLayout(False)
        Me.pnBook.PerformLayout()
        Me.TableLayoutPanel10.ResumeLayout(False)
        Me.TableLayoutPanel10.PerformLayout()
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.FlowLayoutPanel1.PerformLayout()
        Me.FlowLayoutPanel2.ResumeLayout(False)
        Me.FlowLayoutPanel2.PerformLayout()
        Me.FlowLayoutPanel4.ResumeLayout(False)
        Me.FlowLayoutPanel4.PerformLayout()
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
    Friend WithEvents lblWarnQty As System.Windows.Forms.Label
    Friend WithEvents lblIssue As System.Windows.Forms.Label
    Friend WithEvents lblPrice As System.Windows.Forms.Label
    Friend WithEvents txtPrice As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents lblBaht As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents cmbPriority As System.Windows.Forms.ComboBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtNetprice As System.Windows.Forms.TextBox
    Friend WithEvents txtUnit As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtYear As System.Windows.Forms.TextBox
    Friend WithEvents lblYear As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbType As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtSystem As System.Windows.Forms.TextBox
    Friend WithEvents btnRate As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents btnAddPublisher As System.Windows.Forms.Button
    Friend WithEvents lblWarnBookTitle As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents FlowLayoutPanel2 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents FlowLayoutPanel4 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
End Class
