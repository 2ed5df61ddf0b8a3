<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmSelectBudget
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmSelectBudget))
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.grbBudget = New System.Windows.Forms.GroupBox
        Me.trvBudget = New System.Windows.Forms.TreeView
        Me.pnlNote = New System.Windows.Forms.Panel
        Me.trvNote = New System.Windows.Forms.TreeView
        Me.Label10 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.btnSearch = New System.Windows.Forms.Button
        Me.txtFind = New System.Windows.Forms.TextBox
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnClose = New System.Windows.Forms.Button
        Me.grbSubbudget = New System.Windows.Forms.GroupBox
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel
        Me.txtMainYear = New System.Windows.Forms.TextBox
        Me.lblMainYear = New System.Windows.Forms.Label
        Me.dtpEnd = New System.Windows.Forms.DateTimePicker
        Me.dtpStart = New System.Windows.Forms.DateTimePicker
        Me.txtCode = New System.Windows.Forms.TextBox
        Me.txtNameENG = New System.Windows.Forms.TextBox
        Me.txtNameTH = New System.Windows.Forms.TextBox
        Me.lblEndDate = New System.Windows.Forms.Label
        Me.lblStartDate = New System.Windows.Forms.Label
        Me.lblCode = New System.Windows.Forms.Label
        Me.lblNameEng = New System.Windows.Forms.Label
        Me.lblNameTh = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.lblApprover = New System.Windows.Forms.Label
        Me.lblBalance = New System.Windows.Forms.Label
        Me.lblAmount = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtAmount = New System.Windows.Forms.TextBox
        Me.txtApprover = New System.Windows.Forms.TextBox
        Me.txtBalanceTemp = New System.Windows.Forms.TextBox
        Me.txtBalance = New System.Windows.Forms.TextBox
        Me.dtpLASTUSEDATE = New System.Windows.Forms.DateTimePicker
        Me.dtpLASTTRANSACDATE = New System.Windows.Forms.DateTimePicker
        Me.pnlMainBudget = New System.Windows.Forms.Panel
        Me.grbMain = New System.Windows.Forms.GroupBox
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel
        Me.lblMainBalance = New System.Windows.Forms.Label
        Me.lblMainBudget = New System.Windows.Forms.Label
        Me.txtMainBalance = New System.Windows.Forms.TextBox
        Me.txtMainBudget = New System.Windows.Forms.TextBox
        Me.imgIcon = New System.Windows.Forms.ImageList(Me.components)
        Me.pnlBackground.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.grbBudget.SuspendLayout()
        Me.pnlNote.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.grbSubbudget.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.pnlMainBudget.SuspendLayout()
        Me.grbMain.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.SplitContainer1)
        resources.ApplyResources(Me.pnlBackground, "pnlBackground")
        '
        'lblTitle
        '
        resources.ApplyResources(Me.lblTitle, "lblTitle")
        '
        'SplitContainer1
        '
        resources.ApplyResources(Me.SplitContainer1, "SplitContainer1")
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.grbBudget)
        Me.SplitContainer1.Panel1.Controls.Add(Me.pnlNote)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Panel1)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.Panel2)
        '
        'grbBudget
        '
        Me.grbBudget.Controls.Add(Me.trvBudget)
        resources.ApplyResources(Me.grbBudget, "grbBudget")
        Me.grbBudget.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grbBudget.Name = "grbBudget"
        Me.grbBudget.TabStop = False
        '
        'trvBudget
        '
        resources.ApplyResources(Me.trvBudget, "trvBudget")
        Me.trvBudget.FullRowSelect = True
        Me.trvBudget.Name = "trvBudget"
        Me.trvBudget.ShowNodeToolTips = True
        '
        'pnlNote
        '
        Me.pnlNote.BackColor = System.Drawing.SystemColors.Window
        Me.pnlNote.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlNote.Controls.Add(Me.trvNote)
        Me.pnlNote.Controls.Add(Me.Label10)
        resources.ApplyResources(Me.pnlNote, "pnlNote")
        Me.pnlNote.Name = "pnlNote"
        '
        'trvNote
        '
        Me.trvNote.BackColor = System.Drawing.SystemColors.Window
        Me.trvNote.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.trvNote, "trvNote")
        Me.trvNote.Name = "trvNote"
        Me.trvNote.ShowLines = False
        Me.trvNote.ShowPlusMinus = False
        Me.trvNote.ShowRootLines = False
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.SystemColors.ScrollBar
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.Name = "Label10"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.GroupBox1)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.btnSearch)
        Me.GroupBox1.Controls.Add(Me.txtFind)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'btnSearch
        '
        Me.btnSearch.Image = Global.PolicyManagement.My.Resources.Resources.View24
        resources.ApplyResources(Me.btnSearch, "btnSearch")
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.UseVisualStyleBackColor = True
        '
        'txtFind
        '
        resources.ApplyResources(Me.txtFind, "txtFind")
        Me.txtFind.Name = "txtFind"
        '
        'Panel2
        '
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.Controls.Add(Me.TableLayoutPanel1)
        Me.Panel2.Controls.Add(Me.grbSubbudget)
        Me.Panel2.Controls.Add(Me.pnlMainBudget)
        Me.Panel2.Name = "Panel2"
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.btnOK, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.btnClose, 1, 0)
        Me.TableLayoutPanel1.ForeColor = System.Drawing.Color.Black
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'btnOK
        '
        resources.ApplyResources(Me.btnOK, "btnOK")
        Me.btnOK.Name = "btnOK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        resources.ApplyResources(Me.btnClose, "btnClose")
        Me.btnClose.Name = "btnClose"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'grbSubbudget
        '
        resources.ApplyResources(Me.grbSubbudget, "grbSubbudget")
        Me.grbSubbudget.Controls.Add(Me.TableLayoutPanel3)
        Me.grbSubbudget.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grbSubbudget.Name = "grbSubbudget"
        Me.grbSubbudget.TabStop = False
        '
        'TableLayoutPanel3
        '
        resources.ApplyResources(Me.TableLayoutPanel3, "TableLayoutPanel3")
        Me.TableLayoutPanel3.Controls.Add(Me.txtMainYear, 1, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.lblMainYear, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.dtpEnd, 1, 6)
        Me.TableLayoutPanel3.Controls.Add(Me.dtpStart, 1, 5)
        Me.TableLayoutPanel3.Controls.Add(Me.txtCode, 1, 4)
        Me.TableLayoutPanel3.Controls.Add(Me.txtNameENG, 1, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.txtNameTH, 1, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.lblEndDate, 0, 6)
        Me.TableLayoutPanel3.Controls.Add(Me.lblStartDate, 0, 5)
        Me.TableLayoutPanel3.Controls.Add(Me.lblCode, 0, 4)
        Me.TableLayoutPanel3.Controls.Add(Me.lblNameEng, 0, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.lblNameTh, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.Label2, 0, 7)
        Me.TableLayoutPanel3.Controls.Add(Me.Label3, 0, 8)
        Me.TableLayoutPanel3.Controls.Add(Me.lblApprover, 0, 11)
        Me.TableLayoutPanel3.Controls.Add(Me.lblBalance, 0, 9)
        Me.TableLayoutPanel3.Controls.Add(Me.lblAmount, 0, 12)
        Me.TableLayoutPanel3.Controls.Add(Me.Label1, 0, 10)
        Me.TableLayoutPanel3.Controls.Add(Me.txtAmount, 1, 12)
        Me.TableLayoutPanel3.Controls.Add(Me.txtApprover, 1, 11)
        Me.TableLayoutPanel3.Controls.Add(Me.txtBalanceTemp, 1, 10)
        Me.TableLayoutPanel3.Controls.Add(Me.txtBalance, 1, 9)
        Me.TableLayoutPanel3.Controls.Add(Me.dtpLASTUSEDATE, 1, 7)
        Me.TableLayoutPanel3.Controls.Add(Me.dtpLASTTRANSACDATE, 1, 8)
        Me.TableLayoutPanel3.ForeColor = System.Drawing.Color.Black
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        '
        'txtMainYear
        '
        Me.txtMainYear.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txtMainYear, "txtMainYear")
        Me.txtMainYear.Name = "txtMainYear"
        Me.txtMainYear.ReadOnly = True
        '
        'lblMainYear
        '
        resources.ApplyResources(Me.lblMainYear, "lblMainYear")
        Me.lblMainYear.Name = "lblMainYear"
        '
        'dtpEnd
        '
        Me.TableLayoutPanel3.SetColumnSpan(Me.dtpEnd, 2)
        resources.ApplyResources(Me.dtpEnd, "dtpEnd")
        Me.dtpEnd.Name = "dtpEnd"
        '
        'dtpStart
        '
        Me.TableLayoutPanel3.SetColumnSpan(Me.dtpStart, 2)
        resources.ApplyResources(Me.dtpStart, "dtpStart")
        Me.dtpStart.Name = "dtpStart"
        '
        'txtCode
        '
        Me.txtCode.BackColor = System.Drawing.SystemColors.Control
        Me.txtCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TableLayoutPanel3.SetColumnSpan(Me.txtCode, 2)
        resources.ApplyResources(Me.txtCode, "txtCode")
        Me.txtCode.Name = "txtCode"
        Me.txtCode.ReadOnly = True
        '
        'txtNameENG
        '
        Me.txtNameENG.BackColor = System.Drawing.SystemColors.Control
        Me.txtNameENG.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TableLayoutPanel3.SetColumnSpan(Me.txtNameENG, 2)
        resources.ApplyResources(Me.txtNameENG, "txtNameENG")
        Me.txtNameENG.Name = "txtNameENG"
        Me.txtNameENG.ReadOnly = True
        '
        'txtNameTH
        '
        Me.txtNameTH.BackColor = System.Drawing.SystemColors.Control
        Me.txtNameTH.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TableLayoutPanel3.SetColumnSpan(Me.txtNameTH, 2)
        resources.ApplyResources(Me.txtNameTH, "txtNameTH")
        Me.txtNameTH.Name = "txtNameTH"
        Me.txtNameTH.ReadOnly = True
        '
        'lblEndDate
        '
        resources.ApplyResources(Me.lblEndDate, "lblEndDate")
        Me.lblEndDate.Name = "lblEndDate"
        '
        'lblStartDate
        '
        resources.ApplyResources(Me.lblStartDate, "lblStartDate")
        Me.lblStartDate.Name = "lblStartDate"
        '
        'lblCode
        '
        resources.ApplyResources(Me.lblCode, "lblCode")
        Me.lblCode.Name = "lblCode"
        '
        'lblNameEng
        '
        resources.ApplyResources(Me.lblNameEng, "lblNameEng")
        Me.lblNameEng.Name = "lblNameEng"
        '
        'lblNameTh
        '
        resources.ApplyResources(Me.lblNameTh, "lblNameTh")
        Me.lblNameTh.Name = "lblNameTh"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'lblApprover
        '
        resources.ApplyResources(Me.lblApprover, "lblApprover")
        Me.lblApprover.Name = "lblApprover"
        '
        'lblBalance
        '
        resources.ApplyResources(Me.lblBalance, "lblBalance")
        Me.lblBalance.Name = "lblBalance"
        '
        'lblAmount
        '
        resources.ApplyResources(Me.lblAmount, "lblAmount")
        Me.lblAmount.Name = "lblAmount"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'txtAmount
        '
        Me.txtAmount.BackColor = System.Drawing.SystemColors.Control
        Me.txtAmount.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TableLayoutPanel3.SetColumnSpan(Me.txtAmount, 2)
        resources.ApplyResources(Me.txtAmount, "txtAmount")
        Me.txtAmount.Name = "txtAmount"
        Me.txtAmount.ReadOnly = True
        '
        'txtApprover
        '
        Me.txtApprover.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TableLayoutPanel3.SetColumnSpan(Me.txtApprover, 2)
        resources.ApplyResources(Me.txtApprover, "txtApprover")
        Me.txtApprover.Name = "txtApprover"
        Me.txtApprover.ReadOnly = True
        '
        'txtBalanceTemp
        '
        Me.txtBalanceTemp.BackColor = System.Drawing.SystemColors.Control
        Me.txtBalanceTemp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBalanceTemp.ForeColor = System.Drawing.Color.Green
        resources.ApplyResources(Me.txtBalanceTemp, "txtBalanceTemp")
        Me.txtBalanceTemp.Name = "txtBalanceTemp"
        Me.txtBalanceTemp.ReadOnly = True
        '
        'txtBalance
        '
        Me.txtBalance.BackColor = System.Drawing.SystemColors.Control
        Me.txtBalance.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TableLayoutPanel3.SetColumnSpan(Me.txtBalance, 2)
        Me.txtBalance.ForeColor = System.Drawing.Color.Green
        resources.ApplyResources(Me.txtBalance, "txtBalance")
        Me.txtBalance.Name = "txtBalance"
        Me.txtBalance.ReadOnly = True
        '
        'dtpLASTUSEDATE
        '
        resources.ApplyResources(Me.dtpLASTUSEDATE, "dtpLASTUSEDATE")
        Me.dtpLASTUSEDATE.Name = "dtpLASTUSEDATE"
        '
        'dtpLASTTRANSACDATE
        '
        resources.ApplyResources(Me.dtpLASTTRANSACDATE, "dtpLASTTRANSACDATE")
        Me.dtpLASTTRANSACDATE.Name = "dtpLASTTRANSACDATE"
        '
        'pnlMainBudget
        '
        Me.pnlMainBudget.Controls.Add(Me.grbMain)
        resources.ApplyResources(Me.pnlMainBudget, "pnlMainBudget")
        Me.pnlMainBudget.Name = "pnlMainBudget"
        '
        'grbMain
        '
        Me.grbMain.Controls.Add(Me.TableLayoutPanel5)
        resources.ApplyResources(Me.grbMain, "grbMain")
        Me.grbMain.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grbMain.Name = "grbMain"
        Me.grbMain.TabStop = False
        '
        'TableLayoutPanel5
        '
        resources.ApplyResources(Me.TableLayoutPanel5, "TableLayoutPanel5")
        Me.TableLayoutPanel5.Controls.Add(Me.lblMainBalance, 0, 2)
        Me.TableLayoutPanel5.Controls.Add(Me.lblMainBudget, 0, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.txtMainBalance, 1, 2)
        Me.TableLayoutPanel5.Controls.Add(Me.txtMainBudget, 1, 1)
        Me.TableLayoutPanel5.ForeColor = System.Drawing.Color.Black
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        '
        'lblMainBalance
        '
        resources.ApplyResources(Me.lblMainBalance, "lblMainBalance")
        Me.lblMainBalance.Name = "lblMainBalance"
        '
        'lblMainBudget
        '
        resources.ApplyResources(Me.lblMainBudget, "lblMainBudget")
        Me.lblMainBudget.Name = "lblMainBudget"
        '
        'txtMainBalance
        '
        Me.txtMainBalance.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txtMainBalance, "txtMainBalance")
        Me.txtMainBalance.Name = "txtMainBalance"
        Me.txtMainBalance.ReadOnly = True
        '
        'txtMainBudget
        '
        Me.txtMainBudget.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txtMainBudget, "txtMainBudget")
        Me.txtMainBudget.Name = "txtMainBudget"
        Me.txtMainBudget.ReadOnly = True
        '
        'imgIcon
        '
        Me.imgIcon.ImageStream = CType(resources.GetObject("imgIcon.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgIcon.TransparentColor = System.Drawing.Color.Transparent
        Me.imgIcon.Images.SetKeyName(0, "circle-green.ico")
        Me.imgIcon.Images.SetKeyName(1, "circle-red.ico")
        Me.imgIcon.Images.SetKeyName(2, "circle-orange.ico")
        Me.imgIcon.Images.SetKeyName(3, "circle-grey.ico")
        Me.imgIcon.Images.SetKeyName(4, "circle-blue.ico")
        Me.imgIcon.Images.SetKeyName(5, "circle-lightgreen.ico")
        '
        'FrmSelectBudget
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmSelectBudget"
        Me.pnlBackground.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.grbBudget.ResumeLayout(False)
        Me.pnlNote.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.grbSubbudget.ResumeLayout(False)
        Me.grbSubbudget.PerformLayout()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.pnlMainBudget.ResumeLayout(False)
        Me.grbMain.ResumeLayout(False)
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.TableLayoutPanel5.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents grbBudget As System.Windows.Forms.GroupBox
    Friend WithEvents trvBudget As System.Windows.Forms.TreeView
    Friend WithEvents pnlMainBudget As System.Windows.Forms.Panel
    Friend WithEvents grbMain As System.Windows.Forms.GroupBox
    Friend WithEvents TableLayoutPanel5 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblMainBalance As System.Windows.Forms.Label
    Friend WithEvents lblMainBudget As System.Windows.Forms.Label
    Friend WithEvents lblMainYear As System.Windows.Forms.Label
    Friend WithEvents txtMainYear As System.Windows.Forms.TextBox
    Friend WithEvents txtMainBalance As System.Windows.Forms.TextBox
    Friend WithEvents txtMainBudget As System.Windows.Forms.TextBox
    Friend WithEvents grbSubbudget As System.Windows.Forms.GroupBox
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblCode As System.Windows.Forms.Label
    Friend WithEvents txtCode As System.Windows.Forms.TextBox
    Friend WithEvents lblEndDate As System.Windows.Forms.Label
    Friend WithEvents lblAmount As System.Windows.Forms.Label
    Friend WithEvents lblStartDate As System.Windows.Forms.Label
    Friend WithEvents dtpStart As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpEnd As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtAmount As System.Windows.Forms.TextBox
    Friend WithEvents lblBalance As System.Windows.Forms.Label
    Friend WithEvents lblApprover As System.Windows.Forms.Label
    Friend WithEvents txtApprover As System.Windows.Forms.TextBox
    Friend WithEvents txtBalance As System.Windows.Forms.TextBox
    Friend WithEvents txtNameTH As System.Windows.Forms.TextBox
    Friend WithEvents txtNameENG As System.Windows.Forms.TextBox
    Friend WithEvents lblNameTh As System.Windows.Forms.Label
    Friend WithEvents lblNameEng As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtBalanceTemp As System.Windows.Forms.TextBox
    Friend WithEvents pnlNote As System.Windows.Forms.Panel
    Friend WithEvents imgIcon As System.Windows.Forms.ImageList
    Friend WithEvents trvNote As System.Windows.Forms.TreeView
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents dtpLASTUSEDATE As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpLASTTRANSACDATE As System.Windows.Forms.DateTimePicker
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents txtFind As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents btnSearch As System.Windows.Forms.Button
End Class
