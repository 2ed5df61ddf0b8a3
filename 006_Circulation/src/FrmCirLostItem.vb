' Declares the controls and private state of a Windows Forms form that inherits
' BelsaVik._inheritForm and implements BelsaVik.ItfCirculation. The controls are labels, panels,
' two split containers, a payment-type combo box, a reference-document box and three sets of
' DataGridView column fields with the prefixes colCheckout, collost and colhis. The state fields
' hold a patron, a patron control, an item, two lost-item detail values and three strings. Each
' control field is declared WithEvents, so Handles clauses anywhere in the class can attach to it,
' and assigning a new object to the field moves those handlers to the new object. The Imports of
' the WALAILib classes and of BelsaVik.CrystalReportFn let their shared members be used without
' qualifying them by class name.
Imports WALAILib.ClsLostItem
Imports WALAILib.ClsLostHistory
Imports WALAILib.ClsItemFine
Imports WALAILib.ClsCategory
Imports BelsaVik.CrystalReportFn
Imports BelsaVik

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmCirLostItem
    Inherits BelsaVik._inheritForm
    Implements BelsaVik.ItfCirculation

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend access makes these controls reachable from any code in the same assembly, not just
    ''' from this form.
    ''' </summary>
    Friend WithEvents lblostcollection As System.Windows.Forms.Label
    Friend WithEvents txtlostTitle As System.Windows.Forms.Label
    Friend WithEvents Panel12 As System.Windows.Forms.Panel
    Friend WithEvents btninfclear As System.Windows.Forms.Button
    ''' <summary>
    ''' Each SplitContainer exposes Panel1 and Panel2, divided by a movable bar, and child controls
    ''' belong to one of those two panels rather than to the container itself.
    ''' </summary>
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents SplitContainer2 As System.Windows.Forms.SplitContainer
    Friend WithEvents Panel13 As System.Windows.Forms.Panel
    ''' <summary>
    ''' One ToolTip component can serve any number of controls, and the text for each control is set
    ''' separately with SetToolTip.
    ''' </summary>
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Label30 As System.Windows.Forms.Label
    ''' <summary>
    ''' The colCheckout* columns and the collost* and colhis* columns below keep separate names for
    ''' each grid. Renaming any of them also renames the field that code uses to find that column.
    ''' </summary>
    Friend WithEvents colCheckoutCheck As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents colCheckoutno As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colCheckoutitemid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colCheckoutBarcode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colCheckoutCallno As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colCheckouttitle As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colCheckoutitemclass As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colCheckoutcheckoutdate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colCheckoutduedate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colCheckoutNote As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' Cells in a DataGridViewImageColumn show an image and cannot be edited as text, so a user
    ''' action on this column has to be picked up through the grid's cell click events.
    ''' </summary>
    Friend WithEvents colInformLost As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents colCheckoutCirid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colCheckoutfinid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colCheckoutcollection As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' While nothing is chosen, SelectedIndex is -1 and SelectedItem is Nothing, so code that reads
    ''' the payment type must allow for that state.
    ''' </summary>
    Friend WithEvents cboPaymenttype As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' A check box cell's value is Nothing until it is set. A click changes the value only when the
    ''' edit is committed, so code reading the cell inside CellContentClick may still see the old
    ''' value.
    ''' </summary>
    Friend WithEvents collostcheck As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents collostno As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents collostitemid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents collostbarcode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents collostCallno As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents collosttitle As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents collostitemclass As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents collostCheckoutdate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents collostduedate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents collostinformdate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colLostitemfine As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colLostitemprice As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents collostnote As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' Like colInformLost, this image column takes no text input, and actions on it arrive as cell
    ''' clicks.
    ''' </summary>
    Friend WithEvents collostDel As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents collostcirid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents collostmfinid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents collostcollection As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents collostid As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' This is a BelsaVik.WaterMarkTextBox rather than a standard TextBox, so its members and
    ''' behaviour come from BelsaVik.
    ''' </summary>
    Friend WithEvents txtrefdoc As BelsaVik.WaterMarkTextBox
    Friend WithEvents colhischeck As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents colhisno As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colhisitemid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colhisbarcode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colhiscallno As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colhistitle As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colhisitemclass As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colhischeckoutdate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colhisduedate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colhisinformdate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colhisclosedate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colhisclosetype As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colhisprice As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colhislostfee As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colhisitemfine As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colhisTotalpay As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colhisitemclassid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colhisauthor As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colhisedition As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colhispublisher As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colhispubyear As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents collosthisnote As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colhispaytype As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colhiscirid As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' Unlike the columns around it, this name has no colhis prefix, so a search for columns by
    ''' that prefix will not find it.
    ''' </summary>
    Friend WithEvents colfinid As System.Windows.Forms.DataGridViewTextBoxColumn

#Region "Membership Constants"
#End Region

    ''' <summary>
    ''' Each object field below is Nothing until it is assigned, so any member reached through it
    ''' fails until a patron or item has been loaded.
    ''' </summary>
    Private objPatron As CirPatron
    Private objUcPatron As UscPatron
    ''' <summary>
    ''' The String fields below start as Nothing, not as an empty string. VB's = "" and
    ''' String.IsNullOrEmpty treat Nothing as empty, but calling a String method on it throws a
    ''' NullReferenceException.
    ''' </summary>
    Private rPatronid As String
    ''' <summary>
    ''' Patronid and rPatronid are two independent fields, and assigning one leaves the other
    ''' unchanged.
    ''' </summary>
    Private Patronid As String
    Private objItem As CirItem
    Private lostDetail As sInfLost
    Private Processlost As sProcsLost
    Private Otherpaydetail As String
End Class
