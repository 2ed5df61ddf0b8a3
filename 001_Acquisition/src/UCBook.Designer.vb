<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UcBook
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UcBook))
        Me.pnBook = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel10 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblBookTitle = New System.Windows.Forms.Label()
        Me.lblISBN = New System.Windows.Forms.Label()
        Me.txtAuthor = New System.Windows.Forms.TextBox()
        Me.lblAuthor = New System.Windows.Forms.Label()
        Me.txtISBN = New System.Windows.Forms.TextBox()
        Me.txtBookTitle = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtReason = New System.Windows.Forms.TextBox()
        Me.lblPrice = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtNetprice = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtPrice = New System.Windows.Forms.TextBox()
        Me.lblQuantity = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtQuantity = New System.Windows.Forms.TextBox()
        Me.lblLanguage = New System.Windows.Forms.Label()
        Me.lblPublisher = New System.Windows.Forms.Label()
        Me.cmbLanguage = New System.Windows.Forms.ComboBox()
        Me.cmbPriority = New System.Windows.Forms.ComboBox()
        Me.lblYear = New System.Windows.Forms.Label()
        Me.cmbPublisher = New System.Windows.Forms.ComboBox()
        Me.txtYear = New System.Windows.Forms.TextBox()
        Me.txtEdition = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.lblEdition = New System.Windows.Forms.Label()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.lblIssue = New System.Windows.Forms.Label()
        Me.lblWarnQty = New System.Windows.Forms.Label()
        Me.FlowLayoutPanel2 = New System.Windows.Forms.FlowLayoutPanel()
        Me.lblBaht = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnRate = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblWarnBookTitle = New System.Windows.Forms.Label()
        Me.btnAddPublisher = New System.Windows.Forms.Button()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.FlowLayoutPanel3 = New System.Windows.Forms.FlowLayoutPanel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtUnit = New System.Windows.Forms.TextBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtNote = New System.Windows.Forms.TextBox()
        Me.pnBook.SuspendLayout()
        Me.TableLayoutPanel10.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.FlowLayoutPanel2.SuspendLayout()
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
        Me.TableLayoutPanel10.Controls.Add(Me.Label2, 0, 15)
        Me.TableLayoutPanel10.Controls.Add(Me.lblBookTitle, 0, 0)
        Me.TableLayoutPanel10.Controls.Add(Me.lblISBN, 0, 2)
        Me.TableLayoutPanel10.Controls.Add(Me.txtAuthor, 1, 1)
        Me.TableLayoutPanel10.Controls.Add(Me.lblAuthor, 0, 1)
        Me.TableLayoutPanel10.Controls.Add(Me.txtISBN, 1, 2)
        Me.TableLayoutPanel10.Controls.Add(Me.txtBookTitle, 1, 0)
        Me.TableLayoutPanel10.Controls.Add(Me.Label10, 0, 14)
        Me.TableLayoutPanel10.Controls.Add(Me.txtReason, 1, 14)
        Me.TableLayoutPanel10.Controls.Add(Me.lblPrice, 0, 12)
        Me.TableLayoutPanel10.Controls.Add(Me.Label17, 0, 13)
        Me.TableLayoutPanel10.Controls.Add(Me.txtNetprice, 1, 13)
        Me.TableLayoutPanel10.Controls.Add(Me.Label18, 2, 13)
        Me.TableLayoutPanel10.Controls.Add(Me.txtPrice, 1, 12)
        Me.TableLayoutPanel10.Controls.Add(Me.lblQuantity, 0, 11)
        Me.TableLayoutPanel10.Controls.Add(Me.Label9, 0, 10)
        Me.TableLayoutPanel10.Controls.Add(Me.txtQuantity, 1, 11)
        Me.TableLayoutPanel10.Controls.Add(Me.lblLanguage, 0, 7)
        Me.TableLayoutPanel10.Controls.Add(Me.lblPublisher, 0, 6)
        Me.TableLayoutPanel10.Controls.Add(Me.cmbLanguage, 1, 7)
        Me.TableLayoutPanel10.Controls.Add(Me.cmbPriority, 1, 10)
        Me.TableLayoutPanel10.Controls.Add(Me.lblYear, 0, 4)
        Me.TableLayoutPanel10.Controls.Add(Me.cmbPublisher, 1, 6)
        Me.TableLayoutPanel10.Controls.Add(Me.txtYear, 1, 4)
        Me.TableLayoutPanel10.Controls.Add(Me.txtEdition, 1, 3)
        Me.TableLayoutPanel10.Controls.Add(Me.Label16, 4, 3)
        Me.TableLayoutPanel10.Controls.Add(Me.lblEdition, 0, 3)
        Me.TableLayoutPanel10.Controls.Add(Me.FlowLayoutPanel1, 2, 11)
        Me.TableLayoutPanel10.Controls.Add(Me.FlowLayoutPanel2, 2, 12)
        Me.TableLayoutPanel10.Controls.Add(Me.Label4, 8, 0)
        Me.TableLayoutPanel10.Controls.Add(Me.lblWarnBookTitle, 8, 1)
        Me.TableLayoutPanel10.Controls.Add(Me.btnAddPublisher, 8, 6)
        Me.TableLayoutPanel10.Controls.Add(Me.Label13, 2, 4)
        Me.TableLayoutPanel10.Controls.Add(Me.FlowLayoutPanel3, 4, 2)
        Me.TableLayoutPanel10.Controls.Add(Me.Label11, 3, 4)
        Me.TableLayoutPanel10.Controls.Add(Me.txtUnit, 4, 4)
        Me.TableLayoutPanel10.Controls.Add(Me.txtNote, 1, 15)
        Me.TableLayoutPanel10.Name = "TableLayoutPanel10"
        '
        'lblBookTitle
        '
        resources.ApplyResources(Me.lblBookTitle, "lblBookTitle")
        Me.lblBookTitle.Name = "lblBookTitle"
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
        Me.TableLayoutPanel10.SetColumnSpan(Me.txtAuthor, 7)
        Me.txtAuthor.Name = "txtAuthor"
        '
        'lblAuthor
        '
        resources.ApplyResources(Me.lblAuthor, "lblAuthor")
        Me.lblAuthor.Name = "lblAuthor"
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
        Me.TableLayoutPanel10.SetColumnSpan(Me.txtBookTitle, 7)
        Me.txtBookTitle.Name = "txtBookTitle"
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
        Me.TableLayoutPanel10.SetColumnSpan(Me.txtReason, 7)
        Me.txtReason.Name = "txtReason"
        '
        'lblPrice
        '
        resources.ApplyResources(Me.lblPrice, "lblPrice")
        Me.lblPrice.Name = "lblPrice"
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
        'txtPrice
        '
        Me.txtPrice.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtPrice, "txtPrice")
        Me.txtPrice.Name = "txtPrice"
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
        'txtQuantity
        '
        Me.txtQuantity.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtQuantity, "txtQuantity")
        Me.txtQuantity.Name = "txtQuantity"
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
        'cmbLanguage
        '
        Me.TableLayoutPanel10.SetColumnSpan(Me.cmbLanguage, 4)
        Me.cmbLanguage.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLanguage.FormattingEnabled = True
        resources.ApplyResources(Me.cmbLanguage, "cmbLanguage")
        Me.cmbLanguage.Name = "cmbLanguage"
        '
        'cmbPriority
        '
        Me.TableLayoutPanel10.SetColumnSpan(Me.cmbPriority, 4)
        Me.cmbPriority.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPriority.FormattingEnabled = True
        resources.ApplyResources(Me.cmbPriority, "cmbPriority")
        Me.cmbPriority.Name = "cmbPriority"
        '
        'lblYear
        '
        resources.ApplyResources(Me.lblYear, "lblYear")
        Me.lblYear.Name = "lblYear"
        '
        'cmbPublisher
        '
        resources.ApplyResources(Me.cmbPublisher, "cmbPublisher")
        Me.TableLayoutPanel10.SetColumnSpan(Me.cmbPublisher, 7)
        Me.cmbPublisher.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPublisher.FormattingEnabled = True
        Me.cmbPublisher.Name = "cmbPublisher"
        '
        'txtYear
        '
        Me.txtYear.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtYear, "txtYear")
        Me.txtYear.Name = "txtYear"
        '
        'txtEdition
        '
        Me.txtEdition.BackColor = System.Drawing.SystemColors.Window
        Me.TableLayoutPanel10.SetColumnSpan(Me.txtEdition, 3)
        resources.ApplyResources(Me.txtEdition, "txtEdition")
        Me.txtEdition.Name = "txtEdition"
        '
        'Label16
        '
        resources.ApplyResources(Me.Label16, "Label16")
        Me.TableLayoutPanel10.SetColumnSpan(Me.Label16, 4)
        Me.Label16.ForeColor = System.Drawing.Color.Red
        Me.Label16.Name = "Label16"
        '
        'lblEdition
        '
        resources.ApplyResources(Me.lblEdition, "lblEdition")
        Me.lblEdition.Name = "lblEdition"
        '
        'FlowLayoutPanel1
        '
        resources.ApplyResources(Me.FlowLayoutPanel1, "FlowLayoutPanel1")
        Me.TableLayoutPanel10.SetColumnSpan(Me.FlowLayoutPanel1, 3)
        Me.FlowLayoutPanel1.Controls.Add(Me.lblIssue)
        Me.FlowLayoutPanel1.Controls.Add(Me.lblWarnQty)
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
        resources.ApplyResources(Me.FlowLayoutPanel2, "FlowLayoutPanel2")
        Me.TableLayoutPanel10.SetColumnSpan(Me.FlowLayoutPanel2, 3)
        Me.FlowLayoutPanel2.Controls.Add(Me.lblBaht)
        Me.FlowLayoutPanel2.Controls.Add(Me.Label1)
        Me.FlowLayoutPanel2.Controls.Add(Me.btnRate)
        Me.FlowLayoutPanel2.Name = "FlowLayoutPanel2"
        '
        'lblBaht
        '
        resources.ApplyResources(Me.lblBaht, "lblBaht")
        Me.lblBaht.Name = "lblBaht"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.ForeColor = System.Drawing.Color.Red
        Me.Label1.Name = "Label1"
        '
        'btnRate
        '
        resources.ApplyResources(Me.btnRate, "btnRate")
        Me.btnRate.Image = Global.Acquisition.My.Resources.Resources.Exchange24
        Me.btnRate.Name = "btnRate"
        Me.btnRate.UseVisualStyleBackColor = True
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
        'btnAddPublisher
        '
        resources.ApplyResources(Me.btnAddPublisher, "btnAddPublisher")
        Me.btnAddPublisher.Image = Global.Acquisition.My.Resources.Resources.Add24
        Me.btnAddPublisher.Name = "btnAddPublisher"
        Me.btnAddPublisher.UseVisualStyleBackColor = True
        '
        'Label13
        '
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.ForeColor = System.Drawing.Color.Red
        Me.Label13.Name = "Label13"
        '
        'FlowLayoutPanel3
        '
        Me.TableLayoutPanel10.SetColumnSpan(Me.FlowLayoutPanel3, 3)
        Me.FlowLayoutPanel3.Controls.Add(Me.Label3)
        Me.FlowLayoutPanel3.Controls.Add(Me.PictureBox1)
        resources.ApplyResources(Me.FlowLayoutPanel3, "FlowLayoutPanel3")
        Me.FlowLayoutPanel3.Name = "FlowLayoutPanel3"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.ForeColor = System.Drawing.Color.Red
        Me.Label3.Name = "Label3"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = Global.Acquisition.My.Resources.Resources.Help24
        resources.ApplyResources(Me.PictureBox1, "PictureBox1")
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox1, resources.GetString("PictureBox1.ToolTip"))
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
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'txtNote
        '
        Me.TableLayoutPanel10.SetColumnSpan(Me.txtNote, 7)
        resources.ApplyResources(Me.txtNote, "txtNote")
        Me.txtNote.Name = "txtNote"
        '
        'UcBook
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        resources.ApplyResources(Me, "$this")
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Controls.Add(Me.pnBook)
        Me.Name = "UcBook"
        Me.pnBook.ResumeLayout(False)
        Me.pnBook.PerformLayout()
        Me.TableLayoutPanel10.ResumeLayout(False)
        Me.TableLayoutPanel10.PerformLayout()
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.FlowLayoutPanel1.PerformLayout()
        Me.FlowLayoutPanel2.ResumeLayout(False)
        Me.FlowLayoutPanel2.PerformLayout()
        Me.FlowLayoutPanel3.ResumeLayout(False)
        Me.FlowLayoutPanel3.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents pnBook As Panel
    Friend WithEvents TableLayoutPanel10 As TableLayoutPanel
    Friend WithEvents txtReason As TextBox
    Friend WithEvents Label10 As Label
    Friend WithEvents lblQuantity As Label
    Friend WithEvents cmbLanguage As ComboBox
    Friend WithEvents txtQuantity As TextBox
    Friend WithEvents lblLanguage As Label
    Friend WithEvents cmbPublisher As ComboBox
    Friend WithEvents lblPublisher As Label
    Friend WithEvents lblBookTitle As Label
    Friend WithEvents txtEdition As TextBox
    Friend WithEvents lblEdition As Label
    Friend WithEvents lblISBN As Label
    Friend WithEvents txtAuthor As TextBox
    Friend WithEvents lblAuthor As Label
    Friend WithEvents txtISBN As TextBox
    Friend WithEvents txtBookTitle As TextBox
    Friend WithEvents lblWarnQty As Label
    Friend WithEvents lblIssue As Label
    Friend WithEvents lblPrice As Label
    Friend WithEvents txtPrice As TextBox
    Friend WithEvents Label9 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents lblBaht As Label
    Friend WithEvents Label17 As Label
    Friend WithEvents lblWarnBookTitle As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents btnAddPublisher As Button
    Friend WithEvents cmbPriority As ComboBox
    Friend WithEvents Label18 As Label
    Friend WithEvents txtNetprice As TextBox
    Friend WithEvents txtUnit As TextBox
    Friend WithEvents Label11 As Label
    Friend WithEvents Label13 As Label
    Friend WithEvents txtYear As TextBox
    Friend WithEvents lblYear As Label
    Friend WithEvents Label16 As Label
    Friend WithEvents btnRate As Button
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents Label1 As Label
    Friend WithEvents FlowLayoutPanel1 As FlowLayoutPanel
    Friend WithEvents FlowLayoutPanel2 As FlowLayoutPanel
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents FlowLayoutPanel3 As FlowLayoutPanel
    Friend WithEvents Label2 As Label
    Friend WithEvents txtNote As TextBox
End Class
