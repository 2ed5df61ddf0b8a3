''' <summary>
''' The patron types (lib_pttype): list, add, view, edit and deactivate them through FrmPatrontype,
''' print the list.
''' </summary>
Public Class FrmPOPatrontype
    Inherits BelsaVik._inheritForm

    Private ReadOnly lstPTType As New UcPOList("ประเภทสมาชิก", "pttypeid", "pttypestatus", "PATRONTYPE",
        {{"pttypenamethai", "ชื่อประเภทสมาชิก (ไทย)"}, {"pttypenameeng", "ชื่อประเภทสมาชิก (อังกฤษ)"}},
        Function() PTType.GetAllPTType(), Function(id, mode) New FrmPatrontype(id, mode), Function(ids) PTType.DeletePTType(ids))

    Public Sub New()
        Text = getMessage("ประเภทสมาชิก")
        pnlBackground.Controls.Add(lstPTType)
    End Sub

    Public Overrides Sub Refresh()
        MyBase.Refresh()
        lstPTType.LoadList()
    End Sub
End Class
