' Picks one of two mail-list user controls, based on the CirPartMailLocation parameter, docks it
' to fill pnlBackground and sets the form title from a message lookup.
Imports BelsaVik
Imports System.Windows.Forms
Partial Public Class FrmPOCirEmail
    Inherits BelsaVik._inheritForm

    Const FormID As Integer = 36
    Dim ucMailLst As New UcCirMailList    'ไม่นึกจะเป็น Array จะทำยังไง เลยใส่ตัวแปรไๆ ไปก่อน
    Dim ucMailLstloc As New UcCirMailListLoc


    ''' <summary>
    ''' Both fields are created where they are declared, so the Nothing checks pass and the starting
    ''' instance is disposed and replaced.
    ''' </summary>
    Sub New()
        InitializeComponent()
        Me.WindowState = FormWindowState.Maximized

        ' False hosts UcCirMailList and True hosts UcCirMailListLoc, so only one control sits in
        ' the panel.
        If Parameters.getParamBool("CirPartMailLocation") = False Then
            If ucMailLst IsNot Nothing Then
                Me.pnlBackground.Controls.Clear()
                ucMailLst.Dispose()
            End If
            ucMailLst = New UcCirMailList
            Me.pnlBackground.Controls.Add(Me.ucMailLst)
            Me.ucMailLst.Dock = DockStyle.Fill
        Else
            If ucMailLstloc IsNot Nothing Then
                Me.pnlBackground.Controls.Clear()
                ucMailLstloc.Dispose()
            End If
            ucMailLstloc = New UcCirMailListLoc
            Me.pnlBackground.Controls.Add(Me.ucMailLstloc)
            Me.ucMailLstloc.Dock = DockStyle.Fill
        End If
        Me.Text = getMessage("จัดการอีเมล")
    End Sub

    ''' <summary>
    ''' Only reapplies the looked-up title, without calling MyBase.Refresh.
    ''' </summary>
    Public Overrides Sub Refresh()
        Me.Text = getMessage("จัดการอีเมล")
    End Sub

End Class
