''' <summary>
''' The agencies (lib_ptagencies, each under its parent agency) and the staff positions
''' (lib_ptposition, each in a line of work), one tab each: list, add, view, edit and deactivate
''' them through FrmAgencies and FrmPosition, print either list.
''' </summary>
Public Class FrmPoMember
    Inherits BelsaVik._inheritForm

    Private ReadOnly tcMember As New TabControl With {.Dock = DockStyle.Fill, .Name = "tcMember"}
    Private ReadOnly lstAgencies As New UcPOList("หน่วยงาน", "agenciesid", "statusid", "AGENCIES",
        {{"namethai", "ชื่อหน่วยงาน (ไทย)"}, {"nameeng", "ชื่อหน่วยงาน (อังกฤษ)"}, {"initialthai", "ชื่อย่อ"}, {"parentname", "หน่วยงานหลัก"}},
        AddressOf LoadAgencies, Function(id, mode) New FrmAgencies(id, mode), Function(ids) Agenciese.DeleteAgency(ids))
    Private ReadOnly lstPosition As New UcPOList("ตำแหน่ง", "positionid", "positionstatus", "POSITION",
        {{"positionnamethai", "ชื่อตำแหน่ง (ไทย)"}, {"positionnameeng", "ชื่อตำแหน่ง (อังกฤษ)"}, {"positiondescript", "รายละเอียด"}, {"line", "สายการปฏิบัติงาน"}},
        AddressOf LoadPositions, Function(id, mode) New FrmPosition(id, mode), Function(ids) Position.DeletePosition(ids))

    Public Sub New()
        Text = getMessage("หน่วยงานและตำแหน่ง")
        tcMember.TabPages.Add("tpAgencies", getMessage("หน่วยงาน"))
        tcMember.TabPages.Add("tpPosition", getMessage("ตำแหน่ง"))
        tcMember.TabPages(0).Controls.Add(lstAgencies)
        tcMember.TabPages(1).Controls.Add(lstPosition)
        pnlBackground.Controls.Add(tcMember)
    End Sub

    Public Overrides Sub Refresh()
        MyBase.Refresh()
        lstAgencies.LoadList()
        lstPosition.LoadList()
    End Sub

    ''' <summary>The agencies, each with the name of its parent agency (parentname, the report's column).</summary>
    Private Function LoadAgencies() As DataTable
        Dim dt As DataTable = Agenciese.GetAllLine()
        If dt Is Nothing Then Return Nothing
        dt.Columns.Add("parentname", GetType(String))
        For Each r As DataRow In dt.Rows
            Dim parent = dt.Select("agenciesid = '" & r("parentid").ToString.Replace("'", "''") & "'")
            r("parentname") = If(parent.Length > 0, parent(0)("namethai").ToString, "")
        Next
        Return dt
    End Function

    ''' <summary>The positions, each with the name of its line of work (line, the report's column).</summary>
    Private Function LoadPositions() As DataTable
        Dim dt As DataTable = Position.GetAllPosition()
        Dim lines As DataTable = mline.GetAllLine()
        If dt Is Nothing Then Return Nothing
        dt.Columns.Add("line", GetType(String))
        For Each r As DataRow In dt.Rows
            Dim line = If(lines Is Nothing, {}, lines.Select("lineid = '" & r("lineid").ToString.Replace("'", "''") & "'"))
            r("line") = If(line.Length > 0, line(0)("linenamethai").ToString, "")
        Next
        Return dt
    End Function
End Class
