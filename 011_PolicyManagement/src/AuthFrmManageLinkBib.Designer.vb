<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AuthFrmManageLinkBib
    Inherits BelsaVik._inheritForm

    'Form ลบทับ dispose เพื่อล้างข้อมูลรายการ component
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

    'ต้องใช้โดย Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'หมายเหตุ: กระบวนการต่อไปนี้จำเป็นสำหรับ Windows Form Designer
    'สามารถแก้ไขได้โดยใช้ Windows Form Designer  
    'ห้ามแก้ไขด้วย Code editor
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AuthFrmManageLinkBib))
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblType = New System.Windows.Forms.Label()
        Me.cmbAuthType = New System.Windows.Forms.ComboBox()
        Me.cmbTagDetail = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblAuthTag = New System.Windows.Forms.Label()
        Me.lblBibTag = New System.Windows.Forms.Label()
        Me.txtBibTag = New System.Windows.Forms.TextBox()
        Me.txtBibTagDetail = New System.Windows.Forms.TextBox()
        Me.btnPickBibTag = New System.Windows.Forms.Button()
        Me.btnCancle = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.grbAuthorityRec = New System.Windows.Forms.GroupBox()
        Me.grbBibRec = New System.Windows.Forms.GroupBox()
        Me.pnlBackground.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.grbAuthorityRec.SuspendLayout()
        Me.grbBibRec.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.grbBibRec)
        Me.pnlBackground.Controls.Add(Me.grbAuthorityRec)
        Me.pnlBackground.Controls.Add(Me.btnCancle)
        Me.pnlBackground.Controls.Add(Me.btnOK)
        resources.ApplyResources(Me.pnlBackground, "pnlBackground")
        '
        'lblTitle
        '
        resources.ApplyResources(Me.lblTitle, "lblTitle")
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Name = "Label2"
        '
        'lblType
        '
        resources.ApplyResources(Me.lblType, "lblType")
        Me.lblType.ForeColor = System.Drawing.Color.Black
        Me.lblType.Name = "lblType"
        '
        'cmbAuthType
        '
        resources.ApplyResources(Me.cmbAuthType, "cmbAuthType")
        Me.cmbAuthType.FormattingEnabled = True
        Me.cmbAuthType.Name = "cmbAuthType"
        '
        'cmbTagDetail
        '
        resources.ApplyResources(Me.cmbTagDetail, "cmbTagDetail")
        Me.cmbTagDetail.FormattingEnabled = True
        Me.cmbTagDetail.Name = "cmbTagDetail"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Name = "Label1"
        '
        'lblAuthTag
        '
        resources.ApplyResources(Me.lblAuthTag, "lblAuthTag")
        Me.lblAuthTag.ForeColor = System.Drawing.Color.Black
        Me.lblAuthTag.Name = "lblAuthTag"
        '
        'lblBibTag
        '
        resources.ApplyResources(Me.lblBibTag, "lblBibTag")
        Me.lblBibTag.ForeColor = System.Drawing.Color.Black
        Me.lblBibTag.Name = "lblBibTag"
        '
        'txtBibTag
        '
        resources.ApplyResources(Me.txtBibTag, "txtBibTag")
        Me.txtBibTag.Name = "txtBibTag"
        '
        'txtBibTagDetail
        '
        resources.ApplyResources(Me.txtBibTagDetail, "txtBibTagDetail")
        Me.txtBibTagDetail.Name = "txtBibTagDetail"
        '
        'btnPickBibTag
        '
        resources.ApplyResources(Me.btnPickBibTag, "btnPickBibTag")
        Me.btnPickBibTag.Name = "btnPickBibTag"
        Me.btnPickBibTag.UseVisualStyleBackColor = True
        '
        'btnCancle
        '
        resources.ApplyResources(Me.btnCancle, "btnCancle")
        Me.btnCancle.Name = "btnCancle"
        Me.btnCancle.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        resources.ApplyResources(Me.btnOK, "btnOK")
        Me.btnOK.Name = "btnOK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.lblType, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label2, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.cmbAuthType, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblAuthTag, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label1, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.cmbTagDetail, 2, 1)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'TableLayoutPanel2
        '
        resources.ApplyResources(Me.TableLayoutPanel2, "TableLayoutPanel2")
        Me.TableLayoutPanel2.Controls.Add(Me.Label3, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.lblBibTag, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.txtBibTag, 2, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.btnPickBibTag, 3, 0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Name = "Label3"
        '
        'grbAuthorityRec
        '
        Me.grbAuthorityRec.Controls.Add(Me.TableLayoutPanel1)
        Me.grbAuthorityRec.ForeColor = System.Drawing.Color.SteelBlue
        resources.ApplyResources(Me.grbAuthorityRec, "grbAuthorityRec")
        Me.grbAuthorityRec.Name = "grbAuthorityRec"
        Me.grbAuthorityRec.TabStop = False
        '
        'grbBibRec
        '
        Me.grbBibRec.Controls.Add(Me.TableLayoutPanel2)
        Me.grbBibRec.Controls.Add(Me.txtBibTagDetail)
        Me.grbBibRec.ForeColor = System.Drawing.Color.SteelBlue
        resources.ApplyResources(Me.grbBibRec, "grbBibRec")
        Me.grbBibRec.Name = "grbBibRec"
        Me.grbBibRec.TabStop = False
        '
        'AuthFrmManageLinkBib
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Name = "AuthFrmManageLinkBib"
        Me.pnlBackground.ResumeLayout(False)
        Me.pnlBackground.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.grbAuthorityRec.ResumeLayout(False)
        Me.grbBibRec.ResumeLayout(False)
        Me.grbBibRec.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblType As System.Windows.Forms.Label
    Friend WithEvents cmbAuthType As System.Windows.Forms.ComboBox
    Friend WithEvents cmbTagDetail As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblAuthTag As System.Windows.Forms.Label
    Friend WithEvents txtBibTag As System.Windows.Forms.TextBox
    Friend WithEvents lblBibTag As System.Windows.Forms.Label
    Friend WithEvents btnPickBibTag As System.Windows.Forms.Button
    Friend WithEvents txtBibTagDetail As System.Windows.Forms.TextBox
    Friend WithEvents btnCancle As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents grbAuthorityRec As System.Windows.Forms.GroupBox
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents grbBibRec As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label

End Class
