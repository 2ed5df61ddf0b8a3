<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UscPatron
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UscPatron))
        Me.pnlbalance = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.lblcurrentDeposit = New System.Windows.Forms.Label()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lbllastContactDate = New System.Windows.Forms.Label()
        Me.txtLastContactDate = New System.Windows.Forms.TextBox()
        Me.txtexpiredate = New System.Windows.Forms.TextBox()
        Me.pbPatron = New System.Windows.Forms.PictureBox()
        Me.txtLastContactAct = New System.Windows.Forms.TextBox()
        Me.lblLastContactAct = New System.Windows.Forms.Label()
        Me.txtPatrontype = New System.Windows.Forms.TextBox()
        Me.txtPatronCode = New System.Windows.Forms.TextBox()
        Me.txtPatronName = New System.Windows.Forms.TextBox()
        Me.lblPatronCode = New System.Windows.Forms.Label()
        Me.bgwMember = New System.ComponentModel.BackgroundWorker()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.txtagenciesname = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtemail = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.pnlPatron = New System.Windows.Forms.Panel()
        Me.pnlProfile = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.pnlbalance.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel5.SuspendLayout()
        CType(Me.pbPatron, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.pnlPatron.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlbalance
        '
        Me.pnlbalance.Controls.Add(Me.Panel4)
        Me.pnlbalance.Controls.Add(Me.Panel5)
        resources.ApplyResources(Me.pnlbalance, "pnlbalance")
        Me.pnlbalance.Name = "pnlbalance"
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.lblcurrentDeposit)
        resources.ApplyResources(Me.Panel4, "Panel4")
        Me.Panel4.Name = "Panel4"
        '
        'lblcurrentDeposit
        '
        resources.ApplyResources(Me.lblcurrentDeposit, "lblcurrentDeposit")
        Me.lblcurrentDeposit.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblcurrentDeposit.ForeColor = System.Drawing.Color.LightSkyBlue
        Me.lblcurrentDeposit.Name = "lblcurrentDeposit"
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.Panel5.Controls.Add(Me.Label2)
        resources.ApplyResources(Me.Panel5, "Panel5")
        Me.Panel5.Name = "Panel5"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'lbllastContactDate
        '
        resources.ApplyResources(Me.lbllastContactDate, "lbllastContactDate")
        Me.lbllastContactDate.Name = "lbllastContactDate"
        '
        'txtLastContactDate
        '
        resources.ApplyResources(Me.txtLastContactDate, "txtLastContactDate")
        Me.txtLastContactDate.BackColor = System.Drawing.SystemColors.Control
        Me.txtLastContactDate.Name = "txtLastContactDate"
        Me.txtLastContactDate.ReadOnly = True
        '
        'txtexpiredate
        '
        resources.ApplyResources(Me.txtexpiredate, "txtexpiredate")
        Me.txtexpiredate.BackColor = System.Drawing.SystemColors.Control
        Me.txtexpiredate.Name = "txtexpiredate"
        Me.txtexpiredate.ReadOnly = True
        '
        'pbPatron
        '
        Me.pbPatron.BackColor = System.Drawing.SystemColors.Control
        Me.pbPatron.Image = Global.Circulation.My.Resources.Resources.User
        resources.ApplyResources(Me.pbPatron, "pbPatron")
        Me.pbPatron.InitialImage = Global.Circulation.My.Resources.Resources.User
        Me.pbPatron.Name = "pbPatron"
        Me.pbPatron.TabStop = False
        '
        'txtLastContactAct
        '
        resources.ApplyResources(Me.txtLastContactAct, "txtLastContactAct")
        Me.txtLastContactAct.BackColor = System.Drawing.SystemColors.Control
        Me.txtLastContactAct.Name = "txtLastContactAct"
        Me.txtLastContactAct.ReadOnly = True
        '
        'lblLastContactAct
        '
        resources.ApplyResources(Me.lblLastContactAct, "lblLastContactAct")
        Me.lblLastContactAct.Name = "lblLastContactAct"
        '
        'txtPatrontype
        '
        resources.ApplyResources(Me.txtPatrontype, "txtPatrontype")
        Me.txtPatrontype.BackColor = System.Drawing.SystemColors.Control
        Me.txtPatrontype.Name = "txtPatrontype"
        Me.txtPatrontype.ReadOnly = True
        '
        'txtPatronCode
        '
        resources.ApplyResources(Me.txtPatronCode, "txtPatronCode")
        Me.txtPatronCode.BackColor = System.Drawing.SystemColors.Control
        Me.txtPatronCode.Name = "txtPatronCode"
        Me.txtPatronCode.ReadOnly = True
        '
        'txtPatronName
        '
        resources.ApplyResources(Me.txtPatronName, "txtPatronName")
        Me.txtPatronName.BackColor = System.Drawing.SystemColors.Control
        Me.txtPatronName.Name = "txtPatronName"
        Me.txtPatronName.ReadOnly = True
        '
        'lblPatronCode
        '
        resources.ApplyResources(Me.lblPatronCode, "lblPatronCode")
        Me.lblPatronCode.Name = "lblPatronCode"
        '
        'bgwMember
        '
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.BackColor = System.Drawing.Color.WhiteSmoke
        resources.ApplyResources(Me.TableLayoutPanel2, "TableLayoutPanel2")
        Me.TableLayoutPanel2.Controls.Add(Me.txtLastContactDate, 1, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.lbllastContactDate, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.lblPatronCode, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.txtexpiredate, 3, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.txtPatronCode, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.txtPatronName, 1, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.txtPatrontype, 3, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.txtagenciesname, 3, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.Label3, 2, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.Label4, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Label5, 2, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.lblLastContactAct, 0, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.txtLastContactAct, 1, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.txtemail, 3, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.Label7, 2, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label1, 2, 3)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        '
        'txtagenciesname
        '
        resources.ApplyResources(Me.txtagenciesname, "txtagenciesname")
        Me.txtagenciesname.BackColor = System.Drawing.SystemColors.Control
        Me.txtagenciesname.Name = "txtagenciesname"
        Me.txtagenciesname.ReadOnly = True
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'txtemail
        '
        resources.ApplyResources(Me.txtemail, "txtemail")
        Me.txtemail.BackColor = System.Drawing.SystemColors.Control
        Me.txtemail.Name = "txtemail"
        Me.txtemail.ReadOnly = True
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'pnlPatron
        '
        Me.pnlPatron.Controls.Add(Me.pbPatron)
        resources.ApplyResources(Me.pnlPatron, "pnlPatron")
        Me.pnlPatron.Name = "pnlPatron"
        '
        'pnlProfile
        '
        resources.ApplyResources(Me.pnlProfile, "pnlProfile")
        Me.pnlProfile.Name = "pnlProfile"
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel2, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.pnlbalance, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.pnlPatron, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.pnlProfile, 2, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'UscPatron
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Controls.Add(Me.TableLayoutPanel1)
        resources.ApplyResources(Me, "$this")
        Me.Name = "UscPatron"
        Me.pnlbalance.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        CType(Me.pbPatron, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.pnlPatron.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lbllastContactDate As System.Windows.Forms.Label
    Friend WithEvents lblPatronCode As System.Windows.Forms.Label
    Friend WithEvents txtPatronCode As System.Windows.Forms.TextBox
    Friend WithEvents txtPatronName As System.Windows.Forms.TextBox
    Friend WithEvents txtPatrontype As System.Windows.Forms.TextBox
    Friend WithEvents txtLastContactDate As System.Windows.Forms.TextBox
    Friend WithEvents txtLastContactAct As System.Windows.Forms.TextBox
    Friend WithEvents lblLastContactAct As System.Windows.Forms.Label
    Friend WithEvents pbPatron As System.Windows.Forms.PictureBox
    Friend WithEvents txtexpiredate As System.Windows.Forms.TextBox
    Friend WithEvents bgwMember As System.ComponentModel.BackgroundWorker
    Friend WithEvents pnlbalance As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents lblcurrentDeposit As System.Windows.Forms.Label
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents pnlPatron As System.Windows.Forms.Panel
    Friend WithEvents pnlProfile As System.Windows.Forms.Panel
    Friend WithEvents txtagenciesname As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtemail As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
End Class
