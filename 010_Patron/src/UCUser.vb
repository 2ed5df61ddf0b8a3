' Declares the child controls and the per-instance state of a Windows Forms user control:
' identifiers, a mode, a PTUser with its PTEmployee, PTStudent or PTExtPerson record, and lock,
' login and location settings.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class UCUser
    Inherits System.Windows.Forms.UserControl

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods handle these controls' events through Handles clauses, and assigning
    ''' another control to a field moves those handlers to it.
    ''' </summary>
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents pnlempexpired As System.Windows.Forms.Panel
    Friend WithEvents pnlempstart As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents gbxSelfcheck As System.Windows.Forms.GroupBox
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents rbtnewnotlock As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnewlock As System.Windows.Forms.RadioButton
    Friend WithEvents txtexthost As System.Windows.Forms.TextBox

    Const FormID As Integer = 3 'frmUser
    ''' <summary>
    ''' Class-level Dim fields are Private, so this state is reachable only within this class's
    ''' partial parts, and each instance keeps its own copy.
    ''' </summary>
    Dim memberid As String
    Dim mode As Integer
    Dim userid As String
    Dim user As PTUser
    Dim GroupTypeID As Integer
    Dim ChangeStatus As Boolean
    Dim userPriority As Integer 'user priority (after save)
    Dim UserEmp As PTEmployee
    Dim UserStud As PTStudent
    Dim UserExt As PTExtPerson
    Dim useselfcheck As Boolean
    Dim OPACLoginType As Integer    'OPAC Login type configuration
    Dim LDAPReturnUsername As Boolean
    Dim lockcause As String
    Dim dtddlocation As DataTable
    Dim codelengh As Int32  'ptcode length
End Class
