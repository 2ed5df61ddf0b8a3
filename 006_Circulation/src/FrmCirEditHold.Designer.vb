Imports System.Windows.Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmCirEditHold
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmCirEditHold))
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.lbQueue = New System.Windows.Forms.TextBox()
        Me.txtQueueNew = New System.Windows.Forms.TextBox()
        Me.txtNote = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.rbtFixcanceldate = New System.Windows.Forms.RadioButton()
        Me.rbtnocanceldate = New System.Windows.Forms.RadioButton()
        Me.txtDateGetBook = New System.Windows.Forms.TextBox()
        Me.lbDateGetBook = New System.Windows.Forms.Label()
        Me.DTPAfterDate = New System.Windows.Forms.DateTimePicker()
        Me.btnClearItem = New System.Windows.Forms.Button()
        Me.btnSaveItem = New System.Windows.Forms.Button()
        Me.txtDateToday = New System.Windows.Forms.TextBox()
        Me.txtItemName = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtBarcode = New System.Windows.Forms.TextBox()
        Me.lbBarcode = New System.Windows.Forms.Label()
        Me.dgvHold = New System.Windows.Forms.DataGridView()
        Me.colItemHoldCheckbox = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.colItemHoldOrder = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colItemHoldpatronid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colItemHoldPatroncode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colItemholdPatronname = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colItemholddate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colItemholdqueue = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colItemHoldNote = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.txtcallno = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.pnlBackground.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        CType(Me.dgvHold, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.dgvHold)
        Me.pnlBackground.Controls.Add(Me.Panel1)
        Me.pnlBackground.Controls.Add(Me.GroupBox1)
        resources.ApplyResources(Me.pnlBackground, "pnlBackground")
        '
        'lblTitle
        '
        resources.ApplyResources(Me.lblTitle, "lblTitle")
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.TableLayoutPanel2)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'TableLayoutPanel2
        '
        resources.ApplyResources(Me.TableLayoutPanel2, "TableLayoutPanel2")
        Me.TableLayoutPanel2.Controls.Add(Me.Label11, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label10, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.lbQueue, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.txtQueueNew, 1, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.txtNote, 1, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.Label3, 0, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.Label26, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.rbtFixcanceldate, 2, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.rbtnocanceldate, 1, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.txtDateGetBook, 5, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.lbDateGetBook, 4, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.DTPAfterDate, 3, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.btnClearItem, 3, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.btnSaveItem, 2, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.Label4, 2, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Label6, 6, 3)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.Name = "Label11"
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.Name = "Label10"
        '
        'lbQueue
        '
        Me.lbQueue.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.lbQueue, "lbQueue")
        Me.lbQueue.Name = "lbQueue"
        Me.lbQueue.ReadOnly = True
        '
        'txtQueueNew
        '
        Me.txtQueueNew.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtQueueNew, "txtQueueNew")
        Me.txtQueueNew.Name = "txtQueueNew"
        '
        'txtNote
        '
        Me.txtNote.BackColor = System.Drawing.SystemColors.Window
        Me.TableLayoutPanel2.SetColumnSpan(Me.txtNote, 5)
        resources.ApplyResources(Me.txtNote, "txtNote")
        Me.txtNote.Name = "txtNote"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'Label26
        '
        resources.ApplyResources(Me.Label26, "Label26")
        Me.Label26.Name = "Label26"
        '
        'rbtFixcanceldate
        '
        resources.ApplyResources(Me.rbtFixcanceldate, "rbtFixcanceldate")
        Me.rbtFixcanceldate.Name = "rbtFixcanceldate"
        Me.rbtFixcanceldate.UseVisualStyleBackColor = True
        '
        'rbtnocanceldate
        '
        resources.ApplyResources(Me.rbtnocanceldate, "rbtnocanceldate")
        Me.rbtnocanceldate.Checked = True
        Me.rbtnocanceldate.Name = "rbtnocanceldate"
        Me.rbtnocanceldate.TabStop = True
        Me.rbtnocanceldate.UseVisualStyleBackColor = True
        '
        'txtDateGetBook
        '
        Me.txtDateGetBook.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtDateGetBook, "txtDateGetBook")
        Me.txtDateGetBook.Name = "txtDateGetBook"
        Me.txtDateGetBook.ReadOnly = True
        '
        'lbDateGetBook
        '
        resources.ApplyResources(Me.lbDateGetBook, "lbDateGetBook")
        Me.lbDateGetBook.Name = "lbDateGetBook"
        '
        'DTPAfterDate
        '
        Me.DTPAfterDate.CalendarMonthBackground = System.Drawing.Color.GhostWhite
        Me.TableLayoutPanel2.SetColumnSpan(Me.DTPAfterDate, 2)
        resources.ApplyResources(Me.DTPAfterDate, "DTPAfterDate")
        Me.DTPAfterDate.Name = "DTPAfterDate"
        '
        'btnClearItem
        '
        Me.btnClearItem.BackColor = System.Drawing.SystemColors.Control
        Me.btnClearItem.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btnClearItem, "btnClearItem")
        Me.btnClearItem.ForeColor = System.Drawing.Color.Black
        Me.btnClearItem.Name = "btnClearItem"
        Me.btnClearItem.UseVisualStyleBackColor = False
        '
        'btnSaveItem
        '
        Me.btnSaveItem.BackColor = System.Drawing.SystemColors.Control
        Me.btnSaveItem.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btnSaveItem, "btnSaveItem")
        Me.btnSaveItem.ForeColor = System.Drawing.Color.Black
        Me.btnSaveItem.Name = "btnSaveItem"
        Me.btnSaveItem.UseVisualStyleBackColor = False
        '
        'txtDateToday
        '
        resources.ApplyResources(Me.txtDateToday, "txtDateToday")
        Me.txtDateToday.BackColor = System.Drawing.SystemColors.Window
        Me.txtDateToday.Name = "txtDateToday"
        Me.txtDateToday.ReadOnly = True
        '
        'txtItemName
        '
        resources.ApplyResources(Me.txtItemName, "txtItemName")
        Me.txtItemName.BackColor = System.Drawing.SystemColors.Window
        Me.TableLayoutPanel1.SetColumnSpan(Me.txtItemName, 6)
        Me.txtItemName.Name = "txtItemName"
        Me.txtItemName.ReadOnly = True
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'txtBarcode
        '
        Me.txtBarcode.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtBarcode, "txtBarcode")
        Me.txtBarcode.Name = "txtBarcode"
        Me.txtBarcode.ReadOnly = True
        '
        'lbBarcode
        '
        resources.ApplyResources(Me.lbBarcode, "lbBarcode")
        Me.lbBarcode.Name = "lbBarcode"
        '
        'dgvHold
        '
        Me.dgvHold.AllowUserToAddRows = False
        Me.dgvHold.AllowUserToDeleteRows = False
        Me.dgvHold.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.AliceBlue
        Me.dgvHold.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvHold.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvHold.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvHold.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvHold.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colItemHoldCheckbox, Me.colItemHoldOrder, Me.colItemHoldpatronid, Me.colItemHoldPatroncode, Me.colItemholdPatronname, Me.colItemholddate, Me.colItemholdqueue, Me.colItemHoldNote})
        resources.ApplyResources(Me.dgvHold, "dgvHold")
        Me.dgvHold.MultiSelect = False
        Me.dgvHold.Name = "dgvHold"
        Me.dgvHold.RowHeadersVisible = False
        Me.dgvHold.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'colItemHoldCheckbox
        '
        Me.colItemHoldCheckbox.FalseValue = "False"
        resources.ApplyResources(Me.colItemHoldCheckbox, "colItemHoldCheckbox")
        Me.colItemHoldCheckbox.Name = "colItemHoldCheckbox"
        Me.colItemHoldCheckbox.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colItemHoldCheckbox.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.colItemHoldCheckbox.TrueValue = "True"
        '
        'colItemHoldOrder
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colItemHoldOrder.DefaultCellStyle = DataGridViewCellStyle3
        resources.ApplyResources(Me.colItemHoldOrder, "colItemHoldOrder")
        Me.colItemHoldOrder.Name = "colItemHoldOrder"
        Me.colItemHoldOrder.ReadOnly = True
        '
        'colItemHoldpatronid
        '
        resources.ApplyResources(Me.colItemHoldpatronid, "colItemHoldpatronid")
        Me.colItemHoldpatronid.Name = "colItemHoldpatronid"
        Me.colItemHoldpatronid.ReadOnly = True
        '
        'colItemHoldPatroncode
        '
        resources.ApplyResources(Me.colItemHoldPatroncode, "colItemHoldPatroncode")
        Me.colItemHoldPatroncode.Name = "colItemHoldPatroncode"
        Me.colItemHoldPatroncode.ReadOnly = True
        '
        'colItemholdPatronname
        '
        resources.ApplyResources(Me.colItemholdPatronname, "colItemholdPatronname")
        Me.colItemholdPatronname.Name = "colItemholdPatronname"
        Me.colItemholdPatronname.ReadOnly = True
        '
        'colItemholddate
        '
        resources.ApplyResources(Me.colItemholddate, "colItemholddate")
        Me.colItemholddate.Name = "colItemholddate"
        Me.colItemholddate.ReadOnly = True
        '
        'colItemholdqueue
        '
        resources.ApplyResources(Me.colItemholdqueue, "colItemholdqueue")
        Me.colItemholdqueue.Name = "colItemholdqueue"
        Me.colItemholdqueue.ReadOnly = True
        '
        'colItemHoldNote
        '
        Me.colItemHoldNote.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.colItemHoldNote, "colItemHoldNote")
        Me.colItemHoldNote.Name = "colItemHoldNote"
        Me.colItemHoldNote.ReadOnly = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.TableLayoutPanel1)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.txtcallno, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label1, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.txtBarcode, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label2, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.lbBarcode, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.txtItemName, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel2, 4, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label5, 5, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.txtDateToday, 6, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'txtcallno
        '
        Me.txtcallno.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtcallno, "txtcallno")
        Me.txtcallno.Name = "txtcallno"
        Me.txtcallno.ReadOnly = True
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'Panel2
        '
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.Name = "Panel2"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.TableLayoutPanel2.SetColumnSpan(Me.Label4, 2)
        Me.Label4.ForeColor = System.Drawing.Color.Blue
        Me.Label4.Name = "Label4"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.ForeColor = System.Drawing.Color.Red
        Me.Label6.Name = "Label6"
        '
        'FrmCirEditHold
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        resources.ApplyResources(Me, "$this")
        Me.Name = "FrmCirEditHold"
        Me.pnlBackground.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        CType(Me.dgvHold, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtNote As System.Windows.Forms.TextBox
    Friend WithEvents txtDateGetBook As System.Windows.Forms.TextBox
    Friend WithEvents txtDateToday As System.Windows.Forms.TextBox
    Friend WithEvents DTPAfterDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents txtItemName As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtBarcode As System.Windows.Forms.TextBox
    Friend WithEvents lbBarcode As System.Windows.Forms.Label
    Friend WithEvents lbQueue As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtQueueNew As System.Windows.Forms.TextBox
    Friend WithEvents lbDateGetBook As System.Windows.Forms.Label
    Friend WithEvents dgvHold As System.Windows.Forms.DataGridView
    Friend WithEvents btnSaveItem As System.Windows.Forms.Button
    Friend WithEvents btnClearItem As System.Windows.Forms.Button
    Friend WithEvents rbtFixcanceldate As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnocanceldate As System.Windows.Forms.RadioButton
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents txtcallno As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents colItemHoldCheckbox As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents colItemHoldOrder As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colItemHoldpatronid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colItemHoldPatroncode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colItemholdPatronname As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colItemholddate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colItemholdqueue As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colItemHoldNote As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
End Class
