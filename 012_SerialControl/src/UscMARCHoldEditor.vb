' Partial class of a user control that implements itfMarcHoldEditor. This part declares the
' control's designer-held child controls: panels, buttons, a split button, a holding ID text box,
' five grid text columns and a context menu. It also declares the private state other parts of the
' class work with: bib and holding IDs, a serial mode, a leader string, a required-tag list, a
' default template name, a bib status and two dialog fields. It also imports the Win32 mouse_event
' function and its button flags.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class UscMARCHoldEditor
    Inherits System.Windows.Forms.UserControl
    Implements BelsaVik.itfMarcHoldEditor

    ''' <summary>
    ''' Container for non-visual components, following the designer pattern, so they can be disposed
    ''' together with the control.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    Friend WithEvents btnTemplate As BelsaVik.SplitButton
    Friend WithEvents Panel14 As System.Windows.Forms.Panel
    Friend WithEvents Panel15 As System.Windows.Forms.Panel
    Friend WithEvents Panel19 As System.Windows.Forms.Panel
    Friend WithEvents Panel21 As System.Windows.Forms.Panel
    Friend WithEvents Panel30 As System.Windows.Forms.Panel
    Friend WithEvents Panel23 As System.Windows.Forms.Panel
    Friend WithEvents Panel22 As System.Windows.Forms.Panel
    Friend WithEvents Panel36 As System.Windows.Forms.Panel
    Friend WithEvents Panel37 As System.Windows.Forms.Panel
    Friend WithEvents Panel34 As System.Windows.Forms.Panel
    Friend WithEvents Panel35 As System.Windows.Forms.Panel
    Friend WithEvents Panel32 As System.Windows.Forms.Panel
    Friend WithEvents Panel33 As System.Windows.Forms.Panel
    Friend WithEvents Panel29 As System.Windows.Forms.Panel
    Friend WithEvents Panel31 As System.Windows.Forms.Panel
    Friend WithEvents Panel39 As System.Windows.Forms.Panel
    Friend WithEvents Panel40 As System.Windows.Forms.Panel
    Friend WithEvents Panel16 As System.Windows.Forms.Panel
    Friend WithEvents Panel24 As System.Windows.Forms.Panel
    Friend WithEvents Panel12 As System.Windows.Forms.Panel
    Friend WithEvents Panel11 As System.Windows.Forms.Panel
    Friend WithEvents Panel13 As System.Windows.Forms.Panel
    Friend WithEvents Panel17 As System.Windows.Forms.Panel
    Friend WithEvents btnFont As System.Windows.Forms.Button
    Friend WithEvents btnBkColor As System.Windows.Forms.Button
    Friend WithEvents btnGrid As System.Windows.Forms.Button
    Friend WithEvents BntaddAcqsub As System.Windows.Forms.Button
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents txtHoldingid As System.Windows.Forms.TextBox
    ''' <summary>
    ''' These five columns are DataGridViewTextBoxColumn instances, so each grid cell in them holds
    ''' and edits plain text.
    ''' </summary>
    Friend WithEvents tagid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents I1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents I2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Data As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Line As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents mnuInd As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents Panel1 As System.Windows.Forms.Panel

    Private Const formID As Integer = 131
    Private HoldResult As System.Windows.Forms.DialogResult
    ''' <summary>
    ''' In Visual Basic, _bibID and _holdingID both take the String type, and _mode is a separate
    ''' SerialMode field.
    ''' </summary>
    Private _bibID, _holdingID As String, _mode As BelsaVik.SerialMode
    Private OrgCode As String
    Private _ldr As String
    Private requireTags As List(Of String)
    Private defaultTemplate As String
    Private _bibStatus As BibStatus

    Private strSQL As String
    ''' <summary>
    ''' Holds a DataGridViewTextBoxEditingControl, the text box that a DataGridView shows while a
    ''' cell is being edited.
    ''' </summary>
    Private _EditingControl As DataGridViewTextBoxEditingControl
    Private prevCont As String
    Private oDlg008 As FrmHold008
    Private oDlg853 As FrmPatternTag
    Private oldTag As String
    ''' <summary>
    ''' Binds to user32 mouse_event, which injects synthetic mouse input; dwFlags combines the
    ''' MOUSEEVENTF values below, and dx and dy give the movement.
    ''' </summary>
    Public Declare Sub mouse_event Lib "user32" (ByVal dwFlags As Integer, ByVal dx As Integer, ByVal dy As Integer, ByVal cButtons As Integer, ByVal dwExtraInfo As IntPtr)
    ''' <summary>
    ''' A full click needs a DOWN flag followed by the matching UP flag, for example LEFTDOWN
    ''' (&amp;H2) then LEFTUP (&amp;H4).
    ''' </summary>
    Public Const MOUSEEVENTF_LEFTDOWN As Integer = &H2
    Public Const MOUSEEVENTF_LEFTUP As Integer = &H4
    Public Const MOUSEEVENTF_RIGHTDOWN As Integer = &H8
    Public Const MOUSEEVENTF_RIGHTUP As Integer = &H10

End Class
