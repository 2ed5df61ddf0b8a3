' Declares the controls and private fields of a Windows Forms dialog that inherits from
' BelsaVik._inheritForm, with combo boxes, text boxes, buttons, labels, panels, group boxes, a tab
' page, a table layout and a file-open dialog. The DesignerGenerated attribute marks the class as
' Windows Form Designer code, and Partial lets its declarations combine with other parts of the
' same class.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class DlgCreateRecord
    Inherits BelsaVik._inheritForm

    ' Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods declared with a Handles clause bind to this control's events, and
    ''' assigning a new control to the field moves those handlers to the new instance.
    ''' </summary>
    Friend WithEvents cbbPrio As System.Windows.Forms.ComboBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Mpiority As System.Windows.Forms.Label
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents tbxInum As System.Windows.Forms.TextBox
    Friend WithEvents tbxOnum As System.Windows.Forms.TextBox
    Friend WithEvents Mievi As System.Windows.Forms.Label
    Friend WithEvents Minum As System.Windows.Forms.Label
    Friend WithEvents Moevi As System.Windows.Forms.Label
    Friend WithEvents Monum As System.Windows.Forms.Label
    Friend WithEvents btnOEvi As System.Windows.Forms.Button
    Friend WithEvents tbxOEvi As System.Windows.Forms.TextBox
    Friend WithEvents btnIEvi As System.Windows.Forms.Button
    Friend WithEvents tbxIEvi As System.Windows.Forms.TextBox
    Friend WithEvents MNote As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents cbbProcess As System.Windows.Forms.ComboBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents gbxSuggetPerson As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Friend is assembly-wide, so other code in the project can reach these controls directly.
    ''' Renaming or removing one can break callers outside this form.
    ''' </summary>
    Friend WithEvents dlgOpen As System.Windows.Forms.OpenFileDialog

    ''' <summary>
    ''' Dim at class level declares a Private field, so Dec starts at zero and Expire at Nothing
    ''' until they are assigned.
    ''' </summary>
    Dim Dec As Decimal
    Dim Expire As String
    ''' <summary>
    ''' Expirechange starts as False until it is assigned.
    ''' </summary>
    Dim Expirechange As Boolean
    Private _DataTosql As ValueType.DataACQ

    ''' <summary>
    ''' Private fields, False when the form is created.
    ''' </summary>
    Dim OEviupdate As Boolean
    Dim IEviupdate As Boolean
End Class
