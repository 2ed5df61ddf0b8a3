<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmCirSendmail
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmCirSendmail))
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtmailtype = New System.Windows.Forms.TextBox()
        Me.txtmailto = New BelsaVik.WaterMarkTextBox()
        Me.txtsubject = New System.Windows.Forms.TextBox()
        Me.txtsender = New BelsaVik.WaterMarkTextBox()
        Me.txtbody = New System.Windows.Forms.RichTextBox()
        Me.btnSend = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lbattach = New System.Windows.Forms.Label()
        Me.txtattachment = New System.Windows.Forms.TextBox()
        Me.pnlBackground.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.TableLayoutPanel1)
        Me.pnlBackground.Controls.Add(Me.Panel1)
        resources.ApplyResources(Me.pnlBackground, "pnlBackground")
        '
        'lblTitle
        '
        resources.ApplyResources(Me.lblTitle, "lblTitle")
        '
        'btnCancel
        '
        resources.ApplyResources(Me.btnCancel, "btnCancel")
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.txtattachment, 0, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.Label1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label2, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label3, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Label4, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Label5, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.txtmailtype, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.txtmailto, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.txtsubject, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.txtsender, 1, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.txtbody, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.lbattach, 0, 5)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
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
        'txtmailtype
        '
        resources.ApplyResources(Me.txtmailtype, "txtmailtype")
        Me.TableLayoutPanel1.SetColumnSpan(Me.txtmailtype, 3)
        Me.txtmailtype.Name = "txtmailtype"
        Me.txtmailtype.ReadOnly = True
        '
        'txtmailto
        '
        resources.ApplyResources(Me.txtmailto, "txtmailto")
        Me.txtmailto.Name = "txtmailto"
        Me.txtmailto.WaterMarkColor = System.Drawing.Color.Gray
        Me.txtmailto.WaterMarkText = "example@mail.com"
        '
        'txtsubject
        '
        resources.ApplyResources(Me.txtsubject, "txtsubject")
        Me.TableLayoutPanel1.SetColumnSpan(Me.txtsubject, 3)
        Me.txtsubject.Name = "txtsubject"
        '
        'txtsender
        '
        resources.ApplyResources(Me.txtsender, "txtsender")
        Me.txtsender.Name = "txtsender"
        Me.txtsender.WaterMarkColor = System.Drawing.Color.Gray
        Me.txtsender.WaterMarkText = "example@mail.com"
        '
        'txtbody
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.txtbody, 4)
        resources.ApplyResources(Me.txtbody, "txtbody")
        Me.txtbody.Name = "txtbody"
        '
        'btnSend
        '
        resources.ApplyResources(Me.btnSend, "btnSend")
        Me.btnSend.Name = "btnSend"
        Me.btnSend.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btnCancel)
        Me.Panel1.Controls.Add(Me.btnSend)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'lbattach
        '
        resources.ApplyResources(Me.lbattach, "lbattach")
        Me.lbattach.Name = "lbattach"
        '
        'txtattachment
        '
        resources.ApplyResources(Me.txtattachment, "txtattachment")
        Me.TableLayoutPanel1.SetColumnSpan(Me.txtattachment, 3)
        Me.txtattachment.Name = "txtattachment"
        '
        'FrmCirSendmail
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Name = "FrmCirSendmail"
        Me.pnlBackground.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents btnSend As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents txtmailtype As System.Windows.Forms.TextBox
    Friend WithEvents txtmailto As BelsaVik.WaterMarkTextBox
    Friend WithEvents txtsubject As System.Windows.Forms.TextBox
    Friend WithEvents txtsender As BelsaVik.WaterMarkTextBox
    Friend WithEvents txtbody As System.Windows.Forms.RichTextBox
    Friend WithEvents txtattachment As System.Windows.Forms.TextBox
    Friend WithEvents lbattach As System.Windows.Forms.Label
End Class
