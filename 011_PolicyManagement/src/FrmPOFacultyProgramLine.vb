''' <summary>
''' The students' faculties (lib_ptfaculty), programs (lib_ptprogram, each in a faculty) and
''' education levels (lib_edulevel), and the staff's lines of work (lib_ptline), one tab each:
''' list, add, view, edit and deactivate them through FrmFaculty, FrmProgram, FrmEduLevel and
''' FrmLine, print any list.
''' </summary>
Public Class FrmPOFacultyProgramLine
    Inherits BelsaVik._inheritForm

    Private ReadOnly tcFaculty As New TabControl With {.Dock = DockStyle.Fill, .Name = "tcFaculty"}
    Private ReadOnly lstFaculty As New UcPOList("สำนักวิชา/คณะ", "facultyid", "facultystatus", "FACULTY",
        {{"facultynamethai", "ชื่อสำนักวิชา/คณะ (ไทย)"}, {"facultynameeng", "ชื่อสำนักวิชา/คณะ (อังกฤษ)"}, {"facultyinitialthai", "ชื่อย่อ"}},
        Function() Faculty.GetAllFaculty(), Function(id, mode) New FrmFaculty(id, mode), Function(ids) Faculty.DeleteFaculty(ids))
    Private ReadOnly lstProgram As New UcPOList("สาขาวิชา", "programid", "programstatus", "PROGRAM",
        {{"programnamethai", "ชื่อสาขาวิชา (ไทย)"}, {"programnameeng", "ชื่อสาขาวิชา (อังกฤษ)"}, {"faculty", "สำนักวิชา/คณะ"}},
        AddressOf LoadPrograms, Function(id, mode) New FrmProgram(id, mode), Function(ids) Program.DeleteProgram(ids))
    Private ReadOnly lstLevel As New UcPOList("ระดับการศึกษา", "levelid", "levelstatus", "STULEVEL",
        {{"levelnamethai", "ระดับการศึกษา (ไทย)"}, {"levelnameeng", "ระดับการศึกษา (อังกฤษ)"}},
        Function() Edulevel.GetAllEduLevel(), Function(id, mode) New FrmEduLevel(id, mode), Function(ids) Edulevel.DeleteEduLevel(ids))
    Private ReadOnly lstLine As New UcPOList("สายการปฏิบัติงาน", "lineid", "linestatus", "LINE",
        {{"linenamethai", "ชื่อสายการปฏิบัติงาน (ไทย)"}, {"linenameeng", "ชื่อสายการปฏิบัติงาน (อังกฤษ)"}},
        Function() mline.GetAllLine(), Function(id, mode) New FrmLine(id, mode), Function(ids) mline.DeleteLine(ids))

    Public Sub New()
        Text = getMessage("สำนักวิชา สาขาวิชา และสายการปฏิบัติงาน")
        For Each p In {New KeyValuePair(Of String, UcPOList)("สำนักวิชา/คณะ", lstFaculty), New KeyValuePair(Of String, UcPOList)("สาขาวิชา", lstProgram),
                       New KeyValuePair(Of String, UcPOList)("ระดับการศึกษา", lstLevel), New KeyValuePair(Of String, UcPOList)("สายการปฏิบัติงาน", lstLine)}
            Dim page As New TabPage(getMessage(p.Key))
            page.Controls.Add(p.Value)
            tcFaculty.TabPages.Add(page)
        Next
        pnlBackground.Controls.Add(tcFaculty)
    End Sub

    Public Overrides Sub Refresh()
        MyBase.Refresh()
        lstFaculty.LoadList()
        lstProgram.LoadList()
        lstLevel.LoadList()
        lstLine.LoadList()
    End Sub

    ''' <summary>The programs, each with the name of its faculty (faculty, the report's column).</summary>
    Private Function LoadPrograms() As DataTable
        Dim dt As DataTable = Program.GetAllProgram()
        Dim faculties As DataTable = Faculty.GetAllFaculty()
        If dt Is Nothing Then Return Nothing
        dt.Columns.Add("faculty", GetType(String))
        For Each r As DataRow In dt.Rows
            Dim f = If(faculties Is Nothing, {}, faculties.Select("facultyid = '" & r("facultyid").ToString.Replace("'", "''") & "'"))
            r("faculty") = If(f.Length > 0, f(0)("facultynamethai").ToString, "")
        Next
        Return dt
    End Function
End Class
