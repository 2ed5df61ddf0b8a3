<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DlgRegister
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DlgRegister))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtPayDetail = New System.Windows.Forms.TextBox()
        Me.cmbLocation = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtTitle = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtIssn = New System.Windows.Forms.TextBox()
        Me.lblStartyear = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lblNumyear = New System.Windows.Forms.Label()
        Me.txtNoYear = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.txtYear = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtStartIssue = New System.Windows.Forms.TextBox()
        Me.cmbVendor = New System.Windows.Forms.ComboBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.btnAddVendor = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmbAcqType = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cmbPayType = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.FlowLayoutPanel3 = New System.Windows.Forms.FlowLayoutPanel()
        Me.dtpPayDate = New System.Windows.Forms.DateTimePicker()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtPayFee = New System.Windows.Forms.TextBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtPayAmount = New System.Windows.Forms.TextBox()
        Me.FlowLayoutPanel2 = New System.Windows.Forms.FlowLayoutPanel()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.txtNote = New System.Windows.Forms.TextBox()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.FlowLayoutPanel4 = New System.Windows.Forms.FlowLayoutPanel()
        Me.txtFee = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.btnRate = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.pnlBackground.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.FlowLayoutPanel3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.FlowLayoutPanel2.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.FlowLayoutPanel4.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.GroupBox1)
        Me.pnlBackground.Controls.Add(Me.Panel1)
        resources.ApplyResources(Me.pnlBackground, "pnlBackground")
        '
        'lblTitle
        '
        resources.ApplyResources(Me.lblTitle, "lblTitle")
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label14)
        Me.Panel1.Controls.Add(Me.btnSave)
        Me.Panel1.Controls.Add(Me.btnCancel)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'Label14
        '
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.ForeColor = System.Drawing.Color.Red
        Me.Label14.Name = "Label14"
        '
        'btnSave
        '
        resources.ApplyResources(Me.btnSave, "btnSave")
        Me.btnSave.Name = "btnSave"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        resources.ApplyResources(Me.btnCancel, "btnCancel")
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.TableLayoutPanel1)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.Label4, 0, 13)
        Me.TableLayoutPanel1.Controls.Add(Me.Label16, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.txtPayDetail, 1, 10)
        Me.TableLayoutPanel1.Controls.Add(Me.cmbLocation, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label1, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.txtTitle, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label2, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.txtIssn, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.lblStartyear, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.Label7, 0, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.lblNumyear, 2, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.txtNoYear, 3, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.Label11, 4, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.FlowLayoutPanel1, 1, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.txtStartIssue, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.cmbVendor, 1, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.Label20, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.btnAddVendor, 5, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.Label3, 0, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.cmbAcqType, 1, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.Label8, 0, 9)
        Me.TableLayoutPanel1.Controls.Add(Me.cmbPayType, 1, 9)
        Me.TableLayoutPanel1.Controls.Add(Me.Label10, 0, 10)
        Me.TableLayoutPanel1.Controls.Add(Me.Label17, 0, 11)
        Me.TableLayoutPanel1.Controls.Add(Me.Label12, 0, 12)
        Me.TableLayoutPanel1.Controls.Add(Me.FlowLayoutPanel3, 1, 13)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel4, 1, 12)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel3, 1, 11)
        Me.TableLayoutPanel1.Controls.Add(Me.FlowLayoutPanel2, 2, 11)
        Me.TableLayoutPanel1.Controls.Add(Me.Label48, 2, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Label6, 0, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.FlowLayoutPanel4, 1, 5)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'Label16
        '
        resources.ApplyResources(Me.Label16, "Label16")
        Me.Label16.Name = "Label16"
        '
        'txtPayDetail
        '
        resources.ApplyResources(Me.txtPayDetail, "txtPayDetail")
        Me.txtPayDetail.BackColor = System.Drawing.SystemColors.Window
        Me.TableLayoutPanel1.SetColumnSpan(Me.txtPayDetail, 4)
        Me.txtPayDetail.Name = "txtPayDetail"
        '
        'cmbLocation
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.cmbLocation, 4)
        Me.cmbLocation.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLocation.FormattingEnabled = True
        resources.ApplyResources(Me.cmbLocation, "cmbLocation")
        Me.cmbLocation.Name = "cmbLocation"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'txtTitle
        '
        resources.ApplyResources(Me.txtTitle, "txtTitle")
        Me.txtTitle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TableLayoutPanel1.SetColumnSpan(Me.txtTitle, 5)
        Me.txtTitle.Name = "txtTitle"
        Me.txtTitle.ReadOnly = True
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'txtIssn
        '
        Me.txtIssn.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txtIssn, "txtIssn")
        Me.txtIssn.Name = "txtIssn"
        Me.txtIssn.ReadOnly = True
        '
        'lblStartyear
        '
        resources.ApplyResources(Me.lblStartyear, "lblStartyear")
        Me.lblStartyear.Name = "lblStartyear"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'lblNumyear
        '
        resources.ApplyResources(Me.lblNumyear, "lblNumyear")
        Me.lblNumyear.Name = "lblNumyear"
        '
        'txtNoYear
        '
        Me.txtNoYear.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtNoYear, "txtNoYear")
        Me.txtNoYear.Name = "txtNoYear"
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.ForeColor = System.Drawing.Color.Red
        Me.Label11.Name = "Label11"
        '
        'FlowLayoutPanel1
        '
        resources.ApplyResources(Me.FlowLayoutPanel1, "FlowLayoutPanel1")
        Me.FlowLayoutPanel1.Controls.Add(Me.txtYear)
        Me.FlowLayoutPanel1.Controls.Add(Me.Label9)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        '
        'txtYear
        '
        Me.txtYear.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtYear, "txtYear")
        Me.txtYear.Name = "txtYear"
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.ForeColor = System.Drawing.Color.Red
        Me.Label9.Name = "Label9"
        '
        'txtStartIssue
        '
        Me.txtStartIssue.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtStartIssue, "txtStartIssue")
        Me.txtStartIssue.Name = "txtStartIssue"
        '
        'cmbVendor
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.cmbVendor, 4)
        Me.cmbVendor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbVendor.FormattingEnabled = True
        resources.ApplyResources(Me.cmbVendor, "cmbVendor")
        Me.cmbVendor.Name = "cmbVendor"
        '
        'Label20
        '
        resources.ApplyResources(Me.Label20, "Label20")
        Me.Label20.Name = "Label20"
        '
        'btnAddVendor
        '
        resources.ApplyResources(Me.btnAddVendor, "btnAddVendor")
        Me.btnAddVendor.Image = My.Resources.Resources.Add24
        Me.btnAddVendor.Name = "btnAddVendor"
        Me.btnAddVendor.UseVisualStyleBackColor = True
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'cmbAcqType
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.cmbAcqType, 4)
        Me.cmbAcqType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAcqType.FormattingEnabled = True
        resources.ApplyResources(Me.cmbAcqType, "cmbAcqType")
        Me.cmbAcqType.Name = "cmbAcqType"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'cmbPayType
        '
        Me.cmbPayType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPayType.FormattingEnabled = True
        resources.ApplyResources(Me.cmbPayType, "cmbPayType")
        Me.cmbPayType.Name = "cmbPayType"
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.Name = "Label10"
        '
        'Label17
        '
        resources.ApplyResources(Me.Label17, "Label17")
        Me.Label17.Name = "Label17"
        '
        'Label12
        '
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.Name = "Label12"
        '
        'FlowLayoutPanel3
        '
        Me.FlowLayoutPanel3.Controls.Add(Me.dtpPayDate)
        resources.ApplyResources(Me.FlowLayoutPanel3, "FlowLayoutPanel3")
        Me.FlowLayoutPanel3.Name = "FlowLayoutPanel3"
        '
        'dtpPayDate
        '
        resources.ApplyResources(Me.dtpPayDate, "dtpPayDate")
        Me.dtpPayDate.Name = "dtpPayDate"
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.Label15)
        Me.Panel4.Controls.Add(Me.txtPayFee)
        resources.ApplyResources(Me.Panel4, "Panel4")
        Me.Panel4.Name = "Panel4"
        '
        'Label15
        '
        resources.ApplyResources(Me.Label15, "Label15")
        Me.Label15.Name = "Label15"
        '
        'txtPayFee
        '
        Me.txtPayFee.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtPayFee, "txtPayFee")
        Me.txtPayFee.Name = "txtPayFee"
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.Label19)
        Me.Panel3.Controls.Add(Me.txtPayAmount)
        resources.ApplyResources(Me.Panel3, "Panel3")
        Me.Panel3.Name = "Panel3"
        '
        'Label19
        '
        resources.ApplyResources(Me.Label19, "Label19")
        Me.Label19.Name = "Label19"
        '
        'txtPayAmount
        '
        Me.txtPayAmount.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtPayAmount, "txtPayAmount")
        Me.txtPayAmount.Name = "txtPayAmount"
        '
        'FlowLayoutPanel2
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.FlowLayoutPanel2, 3)
        Me.FlowLayoutPanel2.Controls.Add(Me.GroupBox2)
        resources.ApplyResources(Me.FlowLayoutPanel2, "FlowLayoutPanel2")
        Me.FlowLayoutPanel2.Name = "FlowLayoutPanel2"
        Me.TableLayoutPanel1.SetRowSpan(Me.FlowLayoutPanel2, 3)
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.txtNote)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'txtNote
        '
        resources.ApplyResources(Me.txtNote, "txtNote")
        Me.txtNote.Name = "txtNote"
        '
        'Label48
        '
        resources.ApplyResources(Me.Label48, "Label48")
        Me.TableLayoutPanel1.SetColumnSpan(Me.Label48, 4)
        Me.Label48.Name = "Label48"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'FlowLayoutPanel4
        '
        Me.FlowLayoutPanel4.Controls.Add(Me.txtFee)
        Me.FlowLayoutPanel4.Controls.Add(Me.Label18)
        Me.FlowLayoutPanel4.Controls.Add(Me.btnRate)
        resources.ApplyResources(Me.FlowLayoutPanel4, "FlowLayoutPanel4")
        Me.FlowLayoutPanel4.Name = "FlowLayoutPanel4"
        '
        'txtFee
        '
        Me.txtFee.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtFee, "txtFee")
        Me.txtFee.Name = "txtFee"
        '
        'Label18
        '
        resources.ApplyResources(Me.Label18, "Label18")
        Me.Label18.Name = "Label18"
        '
        'btnRate
        '
        resources.ApplyResources(Me.btnRate, "btnRate")
        Me.btnRate.Name = "btnRate"
        Me.btnRate.UseVisualStyleBackColor = True
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'DlgRegister
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        resources.ApplyResources(Me, "$this")
        Me.Name = "DlgRegister"
        Me.pnlBackground.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.FlowLayoutPanel1.PerformLayout()
        Me.FlowLayoutPanel3.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.FlowLayoutPanel2.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.FlowLayoutPanel4.ResumeLayout(False)
        Me.FlowLayoutPanel4.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents Panel1 As Panel
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents txtTitle As TextBox
    Friend WithEvents txtIssn As TextBox
    Friend WithEvents lblStartyear As Label
    Friend WithEvents txtYear As TextBox
    Friend WithEvents lblNumyear As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents txtStartIssue As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents cmbVendor As ComboBox
    Friend WithEvents Label8 As Label
    Friend WithEvents Label48 As Label
    Friend WithEvents txtNoYear As TextBox
    Friend WithEvents txtFee As TextBox
    Friend WithEvents Label9 As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents dtpPayDate As DateTimePicker
    Friend WithEvents txtPayAmount As TextBox
    Friend WithEvents btnSave As Button
    Friend WithEvents btnCancel As Button
    Friend WithEvents Label14 As Label
    Friend WithEvents btnAddVendor As Button
    Friend WithEvents Label17 As Label
    Friend WithEvents Label18 As Label
    Friend WithEvents Panel3 As Panel
    Friend WithEvents Label19 As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents txtPayDetail As TextBox
    Friend WithEvents cmbPayType As ComboBox
    Friend WithEvents FlowLayoutPanel1 As FlowLayoutPanel
    Friend WithEvents Label16 As Label
    Friend WithEvents cmbLocation As ComboBox
    Friend WithEvents Label12 As Label
    Friend WithEvents Panel4 As Panel
    Friend WithEvents Label15 As Label
    Friend WithEvents txtPayFee As TextBox
    Friend WithEvents Label20 As Label
    Friend WithEvents FlowLayoutPanel2 As FlowLayoutPanel
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents txtNote As TextBox
    Friend WithEvents FlowLayoutPanel3 As FlowLayoutPanel
    Friend WithEvents Label3 As Label
    Friend WithEvents cmbAcqType As ComboBox
    Friend WithEvents Label4 As Label
    Friend WithEvents FlowLayoutPanel4 As FlowLayoutPanel
    Friend WithEvents btnRate As Button
    Friend WithEvents ToolTip1 As ToolTip
End Class
