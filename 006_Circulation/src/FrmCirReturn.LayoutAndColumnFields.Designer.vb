Partial Class FrmCirReturn
    Inherits BelsaVik._inheritForm

    ''' <summary>
    ''' WithEvents lets handlers in other parts of FrmCirReturn attach by Handles clause, so
    ''' renaming or removing a field here breaks those handlers. Reassigning a field moves its
    ''' handlers to the new object.
    ''' </summary>
    Friend WithEvents txtPage As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents btnFirstPage As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnPrv As System.Windows.Forms.ToolStripButton
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents SplitContainer2 As System.Windows.Forms.SplitContainer
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents SplitContainer3 As System.Windows.Forms.SplitContainer
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
    Friend WithEvents Panel10 As System.Windows.Forms.Panel
    Friend WithEvents lblallpage As System.Windows.Forms.ToolStripLabel
    Friend WithEvents pnlProfile As System.Windows.Forms.Panel
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbPrintreturn As System.Windows.Forms.ToolStripButton
    Friend WithEvents Panel11 As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents chkreturnfine As System.Windows.Forms.CheckBox
    Friend WithEvents SplitContainer4 As System.Windows.Forms.SplitContainer
    Friend WithEvents dgvlostrFine As System.Windows.Forms.DataGridView
    Friend WithEvents Panel12 As System.Windows.Forms.Panel
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    ''' <summary>
    ''' A single ToolTip component can hold tips for any number of controls on the form.
    ''' </summary>
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents btnSelectall As System.Windows.Forms.Button
    ''' <summary>
    ''' These column fields are typed as DataGridViewTextBoxColumn, so their cells hold text box
    ''' cells; any cast of a cell to another cell type would fail.
    ''' </summary>
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColReplayreturnno As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColReplayreturnitemid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColReplayreturnBarcode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColReplayreturnCallno As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColReplayreturnTitle As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColReplayreturnitemclass As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColReplayreturnduedate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColReplayreturnReturndate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColReplayreturnPatronname As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColReplayreturnpatronid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colhisnote As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColReplayreturnCirid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColReplayreturnFinid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColBorrownoCheck As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColBorrowno As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColBorrowItemID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColBorrowBarcode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColBorrowCallNo As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
