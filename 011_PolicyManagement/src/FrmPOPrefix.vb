''' <summary>
''' The name prefixes (lib_prefix): list, add, view, edit and deactivate them through FrmPrefix,
''' print the list.
''' </summary>
Public Class FrmPOPrefix
    Inherits BelsaVik._inheritForm

    Private ReadOnly lstPrefix As New UcPOList("คำนำหน้าชื่อ", "prefixid", "prefixstatus", "PREFIX",
        {{"prefixnamethai", "คำนำหน้าชื่อ (ไทย)"}, {"prefixnameeng", "คำนำหน้าชื่อ (อังกฤษ)"}, {"prefixabbnamethai", "ชื่อย่อ (ไทย)"}, {"prefixabbnameeng", "ชื่อย่อ (อังกฤษ)"}},
        Function() Prefix.GetAllPrefix(), Function(id, mode) New FrmPrefix(id, mode), Function(ids) Prefix.DeletePrefix(ids))

    Public Sub New()
        Text = getMessage("คำนำหน้าชื่อ")
        pnlBackground.Controls.Add(lstPrefix)
    End Sub

    Public Overrides Sub Refresh()
        MyBase.Refresh()
        lstPrefix.LoadList()
    End Sub
End Class
