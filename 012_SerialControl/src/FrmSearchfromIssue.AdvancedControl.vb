' Builds the WinForms controls for one condition row of an advanced search: a connector box, a NOT
' checkbox, field, operation, value and group boxes, and delete and insert icons. The constructor
' creates each control once with its defaults, and read-only properties hand the same instances to
' the containing form to place and read.
Imports BelsaVik

Partial Public NotInheritable Class FrmSearchfromIssue
    Inherits _inheritForm
    Implements ItfJindxSearch

    Partial Private Class AdvancedControl
        ''' <summary>
        ''' These fields are assigned only in the constructor and never replaced, so each property
        ''' always returns the same control.
        ''' </summary>
        Private _TextboxField As TextBox
        Private _TextboxOperation As TextBox
        Private _TextboxValue As TextBox
        Private _TextboxGroup As TextBox
        Private _CheckboxNot As CheckBox
        Private _PictureboxDel As PictureBox
        Private _PictureboxIns As PictureBox

        Public ReadOnly Property TextboxField As TextBox
            Get
                Return Me._TextboxField
            End Get
        End Property

        Public ReadOnly Property TextboxOperation As TextBox
            Get
                Return Me._TextboxOperation
            End Get
        End Property

        Public ReadOnly Property TextboxValue As TextBox
            Get
                Return Me._TextboxValue
            End Get
        End Property

        Public ReadOnly Property TextboxGroup As TextBox
            Get
                Return Me._TextboxGroup
            End Get
        End Property

        Public ReadOnly Property CheckboxNot As CheckBox
            Get
                Return Me._CheckboxNot
            End Get
        End Property

        Public ReadOnly Property PictureboxDel As PictureBox
            Get
                Return Me._PictureboxDel
            End Get
        End Property

        Public ReadOnly Property PictureboxIns As PictureBox
            Get
                Return Me._PictureboxIns
            End Get
        End Property

        ''' <summary>
        ''' Each control name is a prefix plus id, so id "3" gives txtField3, txtValue3 and ptbDel3.
        ''' Rows need distinct ids for their names to stay distinct.
        ''' </summary>
        Public Sub New(id As String)
            ' The connector starts as "And" and is read-only, so only code can change it.
            Me._TextboxBoolean = New TextBox() With {.BackColor = Color.White, .Name = "txtBoolean" + id, .ReadOnly = True, .Size = New Size(45, 23), .TextAlign = HorizontalAlignment.Center, .Text = "And"}
            Me._CheckboxNot = New CheckBox() With {.AutoSize = True, .Name = "chkNot" + id, .Padding = New Padding(4, 4, 0, 0)}
            ' Tag holds AdvSearchFrom.Title as the field key, and Text is only its label, so
            ' change both together.
            Me._TextboxField = New TextBox() With {.BackColor = Color.White, .Name = "txtField" + id, .ReadOnly = True, .Size = New Size(156, 23), .Text = "ชื่อเรื่อง", .Tag = AdvSearchFrom.Title}
            Me._TextboxOperation = New TextBox() With {.BackColor = Color.White, .Name = "txtOperation" + id, .ReadOnly = True, .Size = New Size(68, 23), .TextAlign = HorizontalAlignment.Center, .Text = "Like"}
            ' Only the value box is editable, and docking to Top gives it the container's width.
            Me._TextboxValue = New TextBox() With {.BackColor = Color.White, .Dock = System.Windows.Forms.DockStyle.Top, .Name = "txtValue" + id}
            ' The group number starts at "1".
            Me._TextboxGroup = New TextBox() With {.BackColor = Color.White, .Name = "txtGroup" + id, .ReadOnly = True, .Size = New Size(36, 23), .TextAlign = HorizontalAlignment.Right, .Text = "1"}
            ' With AutoSize mode the box takes the image's size, not the given 22x22.
            Me._PictureboxDel = New PictureBox() With {.Cursor = Cursors.Hand, .Image = My.Resources.GridDelete16, .Name = "ptbDel" + id, .Size = New Size(22, 22), .SizeMode = PictureBoxSizeMode.AutoSize}
            Me._PictureboxIns = New PictureBox() With {.Cursor = Cursors.Hand, .Image = My.Resources.GridAdd16, .Name = "ptbIns" + id, .Size = New Size(22, 22), .SizeMode = PictureBoxSizeMode.AutoSize}
        End Sub

    End Class

End Class
