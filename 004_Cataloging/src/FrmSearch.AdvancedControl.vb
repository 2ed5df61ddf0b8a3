' Builds one row of advanced-search criterion controls and defines the states for expanding or
' collapsing a panel. Each AdvancedControl creates all its controls in its constructor and exposes
' them through read-only properties. Placing the controls on the form and handling their events is
' left to the caller. The id passed in is appended to every control name, so several rows can
' coexist with distinct names.
Option Strict On
Option Explicit On

Imports Cataloging.FrmSearch.ExpandedMode
Imports DBFile
Imports BelsaVik
Imports Microsoft.WindowsAPICodePack.Dialogs
Imports System.Drawing.Printing
Imports PopupPanel
Imports System.Security.Cryptography

Partial Public NotInheritable Class FrmSearch
    Inherits _inheritForm

    Private Class AdvancedControl
        Public ReadOnly Property TextboxBoolean As TextBox
        Public ReadOnly Property TextboxField As TextBox
        Public ReadOnly Property TextboxOperation As TextBox
        Public ReadOnly Property TextboxValue As TextBox
        Public ReadOnly Property TextboxGroup As TextBox
        Public ReadOnly Property CheckboxNot As CheckBox
        Public ReadOnly Property PictureboxDel As PictureBox
        Public ReadOnly Property PictureboxIns As PictureBox


        ''' <summary>
        ''' All boxes except the value box are ReadOnly, so their text is set by code rather than
        ''' typing. They start as connector "And", operator "Like" and group "1". For example, id
        ''' "3" yields txtBoolean3, chkNot3, txtField3 and ptbDel3.
        ''' </summary>
        Public Sub New(ByVal id As String)
            TextboxBoolean = New TextBox With {.BackColor = Color.White, .Name = "txtBoolean" & id, .ReadOnly = True,
                                               .Size = New Size(45, 23), .TextAlign = HorizontalAlignment.Center, .Text = "And"}

            CheckboxNot = New CheckBox With {.AutoSize = True, .Name = "chkNot" & id, .Padding = New Padding(4, 4, 0, 0)}

            ' Tag holds the AdvSearchFrom value matching the shown field label, starting at Title,
            ' so code can read the chosen field without parsing the text.
            TextboxField = New TextBox With {.BackColor = Color.White, .Name = "txtField" & id, .ReadOnly = True,
                                             .Size = New Size(156, 23), .Text = "ชื่อเรื่อง",
                                             .Tag = AdvSearchFrom.Title}

            TextboxOperation = New TextBox With {.BackColor = Color.White, .Name = "txtOperation" & id, .ReadOnly = True,
                                                 .Size = New Size(68, 23), .TextAlign = HorizontalAlignment.Center, .Text = "Like"}

            ' The box is docked to the top with no fixed size, so its width follows its container.
            TextboxValue = New TextBox With {.BackColor = Color.White, .Dock = DockStyle.Top, .Name = "txtValue" & id}

            TextboxGroup = New TextBox With {.BackColor = Color.White, .Name = "txtGroup" & id, .ReadOnly = True,
                                             .Size = New Size(36, 23), .TextAlign = HorizontalAlignment.Right, .Text = "1"}
            PictureboxDel = New PictureBox With {.Cursor = Cursors.Hand, .Image = My.Resources.GridDelete16, .Name = "ptbDel" & id,
                             .Size = New Size(22, 22), .SizeMode = PictureBoxSizeMode.CenterImage}
            PictureboxIns = New PictureBox With {.Cursor = Cursors.Hand, .Image = My.Resources.GridAdd16, .Name = "ptbIns" & id,
                             .Size = New Size(22, 22), .SizeMode = PictureBoxSizeMode.CenterImage}
        End Sub
    End Class

    ''' <summary>
    ''' None is 0, so an ExpandedMode variable that was never assigned reads as None.
    ''' </summary>
    Public Enum ExpandedMode As Integer
        None = 0
        Expand = 1
        Collapse = 2
    End Enum

End Class
