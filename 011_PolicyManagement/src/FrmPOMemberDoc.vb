''' <summary>
''' Shows one of eight lookup-table listings in a ReportViewer, chosen by the type string passed to
''' the constructor. The constructor stores the caller's DataTable, sets the report title and calls
''' the matching list method. That method copies docDT into a new table with a running number, the
''' title and the print date, then points the viewer at its own RDLC file under the application
''' folder and binds the table. It also hooks HeaderSubreportProcessingEventHandler so every
''' subreport gets a one-row header built from ReportHeaderData. Load then refreshes the viewer once
''' more, so reportname and docDT must be set before any list method runs.
''' </summary>
Public Class FrmPOMemberDoc
    '--------------------------------------------------
    'Use: Report
    '--------------------------------------------------

#Region "Prperties and Contructor"
    Private Const FormID As Integer = 0
    ''' <summary>
    ''' Report title, set in the constructor before the list method is called and copied into every
    ''' output row's reportheader column.
    ''' </summary>
    Dim reportname As String = ""
    ''' <summary>
    ''' Source rows from the caller. Each list method reads it by column name, so it must hold the
    ''' columns that method expects, and it must not be Nothing or the row loop throws.
    ''' </summary>
    Dim docDT As DataTable

#End Region

    ''' <summary>
    ''' Custom Constructor
    ''' </summary>
    Public Sub New(ByVal type As String, ByVal docDT As DataTable)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.docDT = docDT
        ' UCase makes the match case-insensitive, so "faculty" picks FACULTY. Any other value
        ' matches no case: no report path or data source is set, and Load only refreshes an empty
        ' viewer.
        Select Case UCase(type)
            Case "PATRONTYPE"
                ' Each case assigns reportname first because the list method it then calls reads
                ' that field while filling rows.
                reportname = "รายงานประเภทสมาชิก"
                PatrontypeList()
            Case "AGENCIES"
                reportname = "รายงานหน่วยงานหลัก"
                AgenciesList()
            Case "LINE"
                reportname = "รายงานสายการปฏิบัติงาน"
                LineList()
            Case "POSITION"
                reportname = "รายงานตำแหน่งพนักงาน"
                PositionList()
            Case "STULEVEL"
                reportname = "รายงานระดับการศึกษา"
                StuLevelList()
            Case "FACULTY"
                reportname = "รายงานสำนักวิชา/คณะ"
                FacultyList()
            Case "PROGRAM"
                reportname = "รายงานสาขาวิชา"
                ProgramList()
            Case "PREFIX"
                reportname = "รายงานคำนำหน้าชื่อ"
                PrefixList()
        End Select
    End Sub

    ''' <summary>
    ''' Load Report
    ''' </summary>
    Private Sub FrmPOMemberDoc_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The list method has already refreshed once during construction; this refresh runs as the
        ' form loads, when the path, data sources and handler are all in place.
        ReportViewer1.RefreshReport()
    End Sub

    ''' <summary>
    ''' LocalReport raises this for each subreport it processes, once a list method has registered
    ''' it. It builds a one-row table of header text and logo path and adds it under the name
    ''' datasetheader, which must match the subreport's dataset name. A new ReportHeaderData is
    ''' created on every call, so its loader runs again for each subreport.
    ''' </summary>
    Public Sub HeaderSubreportProcessingEventHandler(ByVal sender As Object, ByVal e As Microsoft.Reporting.WinForms.SubreportProcessingEventArgs)
        'Create head subreport
        Dim HeadDS As New DataSet
        ' Table and column names must match the dataset and field names the header subreport binds
        ' to.
        Dim HeadSrDt As New DataTable("datasetheader")
        HeadSrDt.Columns.Add("nameL1", GetType(String))
        HeadSrDt.Columns.Add("nameL2", GetType(String))
        HeadSrDt.Columns.Add("nameL3", GetType(String))
        HeadSrDt.Columns.Add("logopath", GetType(String))

        ' Its constructor loads the header text and logo location, so Line2 and Line3 stay unset
        ' when the stored text has fewer than three segments.
        Dim headData As New ReportHeaderData
        Dim HeadrowDt As DataRow
        HeadrowDt = HeadSrDt.NewRow()
        HeadrowDt("nameL1") = headData.Line1
        HeadrowDt("nameL2") = headData.Line2
        HeadrowDt("nameL3") = headData.Line3
        HeadrowDt("logopath") = headData.LogoImg
        HeadSrDt.Rows.Add(HeadrowDt)
        HeadDS.Tables.Add(HeadSrDt)

        ' Adds the header source to this subreport's event arguments only; the main report's
        ' DataSources are left as the list method set them.
        e.DataSources.Add(New Microsoft.Reporting.WinForms.ReportDataSource("datasetheader", HeadDS.Tables("datasetheader")))
    End Sub


    ''' <summary>
    ''' Load Patron List
    ''' </summary>
    Private Sub PatrontypeList()
        ' The DataSet only wraps dt; the viewer is later given ds.Tables("dtpttype"), which is dt
        ' itself.
        Dim ds As New DataSet
        Dim dt As New DataTable("dtpttype")
        ' Column names must match the fields of the pttype dataset in rptPTtype.rdlc, because the
        ' report binds them by name.
        dt.Columns.Add("no", GetType(Integer))
        dt.Columns.Add("reportheader", GetType(String))
        dt.Columns.Add("printdate", GetType(String))
        dt.Columns.Add("pttypenamethai", GetType(String))
        dt.Columns.Add("pttypenameeng", GetType(String))

        Dim curDT As New DataTable
        ' curDT refers to the caller's docDT table; its rows are only read here.
        curDT = docDT

        Dim TotalCheckOut As Double = 0
        ' One output row per source row, in source order. An empty docDT skips the loop and yields
        ' a report with no rows.
        For i As Integer = 0 To curDT.Rows.Count - 1
            Dim row As DataRow = dt.NewRow()

            If i < curDT.Rows.Count Then
                ' Running number starting at 1: three source rows become 1, 2 and 3.
                row("no") = i + 1
            Else
                row("no") = 0
            End If
            row("reportheader") = reportname


            ' The server date is fetched as yyyyMMdd, turned into a short date, parsed by CDate
            ' and formatted with "D", the current culture's long-date pattern. It is fetched again
            ' for every row.
            row("printdate") = CDate(BelsaVik.Dates.DateTime.to_ShortDate(BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd", True))).ToString("D")
            ' Item by name throws if docDT lacks the column; DBNull values become empty strings
            ' through ToString.
            row("pttypenamethai") = curDT.Rows(i).Item("PTTYPENAMETHAI").ToString
            row("pttypenameeng") = curDT.Rows(i).Item("PTTYPENAMEENG").ToString


            dt.Rows.Add(row)

        Next

        ds.Tables.Add(dt)

        ' GetFullPath resolves the RDLC path under the application folder, and the file must be
        ' deployed there or rendering fails.
        ReportViewer1.LocalReport.ReportPath = System.IO.Path.GetFullPath(My.Application.Info.DirectoryPath & "\PolicyManagement\adminreport\rptPTtype.rdlc")
        ' Registered before refreshing so header subreports receive their datasetheader source.
        ' Only one list method runs per form, so the handler is added once.
        AddHandler ReportViewer1.LocalReport.SubreportProcessing, AddressOf Me.HeaderSubreportProcessingEventHandler
        ' Clearing first leaves only the pttype source, whose name must match the dataset name
        ' inside the RDLC.
        ReportViewer1.LocalReport.DataSources.Clear()
        ' Lets the report show images referenced outside the RDLC, such as the location the header
        ' row supplies in logopath.
        ReportViewer1.LocalReport.EnableExternalImages = True
        ReportViewer1.LocalReport.DataSources.Add(New Microsoft.Reporting.WinForms.ReportDataSource("pttype", ds.Tables("dtpttype")))
        ReportViewer1.SetDisplayMode(Microsoft.Reporting.WinForms.DisplayMode.PrintLayout)
        ' ZoomMode must be Percent for ZoomPercent to apply; the report opens in print layout at
        ' half size.
        ReportViewer1.ZoomMode = Microsoft.Reporting.WinForms.ZoomMode.Percent
        ReportViewer1.ZoomPercent = 50

        ' Renders now, during construction; Load refreshes again afterwards.
        ReportViewer1.RefreshReport()


    End Sub

    ''' <summary>
    ''' Load Agencies List
    ''' </summary>
    Private Sub AgenciesList()
        Dim ds As New DataSet
        Dim dt As New DataTable("dtagencies")
        ' Names must match the agencies dataset fields in rptAgencies.rdlc.
        dt.Columns.Add("no", GetType(Integer))
        dt.Columns.Add("reportheader", GetType(String))
        dt.Columns.Add("printdate", GetType(String))
        dt.Columns.Add("agenciesnamethai", GetType(String))
        dt.Columns.Add("agenciesnameeng", GetType(String))
        dt.Columns.Add("agenciesinitial", GetType(String))
        dt.Columns.Add("agenciesid", GetType(String))
        dt.Columns.Add("parentid", GetType(String))
        dt.Columns.Add("locationname", GetType(String))

        Dim curDT As New DataTable
        curDT = docDT

        Dim TotalCheckOut As Double = 0
        ' Same numbering as the other lists: row i gets no = i + 1, and an empty docDT gives no
        ' rows.
        For i As Integer = 0 To curDT.Rows.Count - 1
            Dim row As DataRow = dt.NewRow()

            If i < curDT.Rows.Count Then
                row("no") = i + 1
            Else
                row("no") = 0
            End If
            row("reportheader") = reportname

            row("printdate") = CDate(BelsaVik.Dates.DateTime.to_ShortDate(BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd", True))).ToString("D")
            ' Thai name, English name, Thai initials and id are copied as text. A missing column
            ' throws, and DBNull becomes an empty string.
            row("agenciesnamethai") = curDT.Rows(i).Item("NAMETHAI").ToString
            row("agenciesnameeng") = curDT.Rows(i).Item("NAMEENG").ToString
            row("agenciesinitial") = curDT.Rows(i).Item("INITIALTHAI").ToString
            row("agenciesid") = curDT.Rows(i).Item("AGENCIESID").ToString
            ' parentid receives the source's parentname value.
            row("parentid") = curDT.Rows(i).Item("parentname").ToString
            ' locationname is always blank; no source column is read for it.
            row("locationname") = ""

            dt.Rows.Add(row)

        Next

        ds.Tables.Add(dt)

        ' Same viewer setup as PatrontypeList, with rptAgencies.rdlc and a source named agencies.
        ReportViewer1.LocalReport.ReportPath = System.IO.Path.GetFullPath(My.Application.Info.DirectoryPath & "\PolicyManagement\adminreport\rptAgencies.rdlc")
        AddHandler ReportViewer1.LocalReport.SubreportProcessing, AddressOf Me.HeaderSubreportProcessingEventHandler
        ReportViewer1.LocalReport.DataSources.Clear()
        ReportViewer1.LocalReport.EnableExternalImages = True
        ReportViewer1.LocalReport.DataSources.Add(New Microsoft.Reporting.WinForms.ReportDataSource("agencies", ds.Tables("dtagencies")))
        ReportViewer1.SetDisplayMode(Microsoft.Reporting.WinForms.DisplayMode.PrintLayout)
        ReportViewer1.ZoomMode = Microsoft.Reporting.WinForms.ZoomMode.Percent
        ReportViewer1.ZoomPercent = 50

        ReportViewer1.RefreshReport()
    End Sub

    ''' <summary>
    ''' Load Line List
    ''' </summary>
    Private Sub LineList()
        Dim ds As New DataSet
        Dim dt As New DataTable("dtline")
        ' Names must match the line dataset fields in rptLine.rdlc.
        dt.Columns.Add("no", GetType(Integer))
        dt.Columns.Add("reportheader", GetType(String))
        dt.Columns.Add("printdate", GetType(String))
        dt.Columns.Add("linenamethai", GetType(String))
        dt.Columns.Add("linenameeng", GetType(String))
        dt.Columns.Add("linedesc", GetType(String))


        Dim curDT As New DataTable
        curDT = docDT

        Dim TotalCheckOut As Double = 0
        ' One numbered row per source row, starting at 1.
        For i As Integer = 0 To curDT.Rows.Count - 1
            Dim row As DataRow = dt.NewRow()

            If i < curDT.Rows.Count Then
                row("no") = i + 1
            Else
                row("no") = 0
            End If
            row("reportheader") = reportname

            row("printdate") = CDate(BelsaVik.Dates.DateTime.to_ShortDate(BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd", True))).ToString("D")
            ' Only the Thai and English names come from docDT.
            row("linenamethai") = curDT.Rows(i).Item("LINENAMETHAI").ToString
            row("linenameeng") = curDT.Rows(i).Item("LINENAMEENG").ToString
            ' linedesc is always blank here.
            row("linedesc") = ""

            dt.Rows.Add(row)

        Next

        ds.Tables.Add(dt)

        ' Same viewer setup, with rptLine.rdlc and a source named line.
        ReportViewer1.LocalReport.ReportPath = System.IO.Path.GetFullPath(My.Application.Info.DirectoryPath & "\PolicyManagement\adminreport\rptLine.rdlc")
        AddHandler ReportViewer1.LocalReport.SubreportProcessing, AddressOf Me.HeaderSubreportProcessingEventHandler
        ReportViewer1.LocalReport.DataSources.Clear()
        ReportViewer1.LocalReport.EnableExternalImages = True
        ReportViewer1.LocalReport.DataSources.Add(New Microsoft.Reporting.WinForms.ReportDataSource("line", ds.Tables("dtline")))
        ReportViewer1.SetDisplayMode(Microsoft.Reporting.WinForms.DisplayMode.PrintLayout)
        ReportViewer1.ZoomMode = Microsoft.Reporting.WinForms.ZoomMode.Percent
        ReportViewer1.ZoomPercent = 50

        ReportViewer1.RefreshReport()
    End Sub

    ''' <summary>
    ''' Load Position List
    ''' </summary>
    Private Sub PositionList()
        Dim ds As New DataSet
        Dim dt As New DataTable("dtposition")
        ' Names must match the position dataset fields in rptPosition.rdlc.
        dt.Columns.Add("no", GetType(Integer))
        dt.Columns.Add("reportheader", GetType(String))
        dt.Columns.Add("printdate", GetType(String))
        dt.Columns.Add("linename", GetType(String))
        dt.Columns.Add("positionnamethai", GetType(String))
        dt.Columns.Add("positionnameeng", GetType(String))
        dt.Columns.Add("positiondesc", GetType(String))

        Dim curDT As New DataTable
        curDT = docDT

        Dim TotalCheckOut As Double = 0
        ' One numbered row per source row, starting at 1.
        For i As Integer = 0 To curDT.Rows.Count - 1
            Dim row As DataRow = dt.NewRow()

            If i < curDT.Rows.Count Then
                row("no") = i + 1
            Else
                row("no") = 0
            End If
            row("reportheader") = reportname

            row("printdate") = CDate(BelsaVik.Dates.DateTime.to_ShortDate(BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd", True))).ToString("D")
            ' linename is filled from the source column Line, so docDT must include it alongside
            ' the position columns.
            row("linename") = curDT.Rows(i).Item("Line").ToString
            row("positionnamethai") = curDT.Rows(i).Item("POSITIONNAMETHAI").ToString
            row("positionnameeng") = curDT.Rows(i).Item("POSITIONNAMEENG").ToString
            ' The description comes from POSITIONDESCRIPT; DBNull becomes an empty string.
            row("positiondesc") = curDT.Rows(i).Item("POSITIONDESCRIPT").ToString

            dt.Rows.Add(row)

        Next

        ds.Tables.Add(dt)

        ' Same viewer setup, with rptPosition.rdlc and a source named position.
        ReportViewer1.LocalReport.ReportPath = System.IO.Path.GetFullPath(My.Application.Info.DirectoryPath & "\PolicyManagement\adminreport\rptPosition.rdlc")
        AddHandler ReportViewer1.LocalReport.SubreportProcessing, AddressOf Me.HeaderSubreportProcessingEventHandler
        ReportViewer1.LocalReport.DataSources.Clear()
        ReportViewer1.LocalReport.EnableExternalImages = True
        ReportViewer1.LocalReport.DataSources.Add(New Microsoft.Reporting.WinForms.ReportDataSource("position", ds.Tables("dtposition")))
        ReportViewer1.SetDisplayMode(Microsoft.Reporting.WinForms.DisplayMode.PrintLayout)
        ReportViewer1.ZoomMode = Microsoft.Reporting.WinForms.ZoomMode.Percent
        ReportViewer1.ZoomPercent = 50

        ReportViewer1.RefreshReport()
    End Sub

    ''' <summary>
    ''' Load Student Level List
    ''' </summary>
    Private Sub StuLevelList()
        Dim ds As New DataSet
        Dim dt As New DataTable("dtstulevel")
        ' Names must match the stulevel dataset fields in rptStuLevel.rdlc.
        dt.Columns.Add("no", GetType(Integer))
        dt.Columns.Add("reportheader", GetType(String))
        dt.Columns.Add("printdate", GetType(String))
        dt.Columns.Add("levelnamethai", GetType(String))
        dt.Columns.Add("levelnameeng", GetType(String))


        Dim curDT As New DataTable
        curDT = docDT

        Dim TotalCheckOut As Double = 0
        ' One numbered row per source row, starting at 1.
        For i As Integer = 0 To curDT.Rows.Count - 1
            Dim row As DataRow = dt.NewRow()

            If i < curDT.Rows.Count Then
                row("no") = i + 1
            Else
                row("no") = 0
            End If
            row("reportheader") = reportname

            row("printdate") = CDate(BelsaVik.Dates.DateTime.to_ShortDate(BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd", True))).ToString("D")
            ' docDT must hold LEVELNAMETHAI and LEVELNAMEENG, or Item throws.
            row("levelnamethai") = curDT.Rows(i).Item("LEVELNAMETHAI").ToString
            row("levelnameeng") = curDT.Rows(i).Item("LEVELNAMEENG").ToString

            dt.Rows.Add(row)

        Next

        ds.Tables.Add(dt)

        ' Same viewer setup, with rptStuLevel.rdlc and a source named stulevel.
        ReportViewer1.LocalReport.ReportPath = System.IO.Path.GetFullPath(My.Application.Info.DirectoryPath & "\PolicyManagement\adminreport\rptStuLevel.rdlc")
        AddHandler ReportViewer1.LocalReport.SubreportProcessing, AddressOf Me.HeaderSubreportProcessingEventHandler
        ReportViewer1.LocalReport.DataSources.Clear()
        ReportViewer1.LocalReport.EnableExternalImages = True
        ReportViewer1.LocalReport.DataSources.Add(New Microsoft.Reporting.WinForms.ReportDataSource("stulevel", ds.Tables("dtstulevel")))
        ReportViewer1.SetDisplayMode(Microsoft.Reporting.WinForms.DisplayMode.PrintLayout)
        ReportViewer1.ZoomMode = Microsoft.Reporting.WinForms.ZoomMode.Percent
        ReportViewer1.ZoomPercent = 50

        ReportViewer1.RefreshReport()
    End Sub

    ''' <summary>
    ''' Load Faculty List
    ''' </summary>
    Private Sub FacultyList()
        Dim ds As New DataSet
        Dim dt As New DataTable("dtfaculty")
        ' Names must match the faculty dataset fields in rptFaculty.rdlc.
        dt.Columns.Add("no", GetType(Integer))
        dt.Columns.Add("reportheader", GetType(String))
        dt.Columns.Add("printdate", GetType(String))
        dt.Columns.Add("facultynamethai", GetType(String))
        dt.Columns.Add("facultynameeng", GetType(String))
        dt.Columns.Add("facultyinitial", GetType(String))

        Dim curDT As New DataTable
        curDT = docDT

        Dim TotalCheckOut As Double = 0
        ' One numbered row per source row, starting at 1.
        For i As Integer = 0 To curDT.Rows.Count - 1
            Dim row As DataRow = dt.NewRow()

            If i < curDT.Rows.Count Then
                row("no") = i + 1
            Else
                row("no") = 0
            End If
            row("reportheader") = reportname

            row("printdate") = CDate(BelsaVik.Dates.DateTime.to_ShortDate(BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd", True))).ToString("D")
            row("facultynamethai") = curDT.Rows(i).Item("FACULTYNAMETHAI").ToString
            row("facultynameeng") = curDT.Rows(i).Item("FACULTYNAMEENG").ToString
            ' facultyinitial is filled from FACULTYINITIALTHAI.
            row("facultyinitial") = curDT.Rows(i).Item("FACULTYINITIALTHAI").ToString

            dt.Rows.Add(row)

        Next

        ds.Tables.Add(dt)

        ' Same viewer setup, with rptFaculty.rdlc and a source named faculty.
        ReportViewer1.LocalReport.ReportPath = System.IO.Path.GetFullPath(My.Application.Info.DirectoryPath & "\PolicyManagement\adminreport\rptFaculty.rdlc")
        AddHandler ReportViewer1.LocalReport.SubreportProcessing, AddressOf Me.HeaderSubreportProcessingEventHandler
        ReportViewer1.LocalReport.DataSources.Clear()
        ReportViewer1.LocalReport.EnableExternalImages = True
        ReportViewer1.LocalReport.DataSources.Add(New Microsoft.Reporting.WinForms.ReportDataSource("faculty", ds.Tables("dtfaculty")))
        ReportViewer1.SetDisplayMode(Microsoft.Reporting.WinForms.DisplayMode.PrintLayout)
        ReportViewer1.ZoomMode = Microsoft.Reporting.WinForms.ZoomMode.Percent
        ReportViewer1.ZoomPercent = 50

        ReportViewer1.RefreshReport()
    End Sub

    ''' <summary>
    ''' Load Program List
    ''' </summary>
    Private Sub ProgramList()
        Dim ds As New DataSet
        Dim dt As New DataTable("dtprogram")
        ' Names must match the program dataset fields in rptProgram.rdlc.
        dt.Columns.Add("no", GetType(Integer))
        dt.Columns.Add("reportheader", GetType(String))
        dt.Columns.Add("printdate", GetType(String))
        dt.Columns.Add("programnamethai", GetType(String))
        dt.Columns.Add("programnameeng", GetType(String))
        dt.Columns.Add("facultynamethai", GetType(String))

        Dim curDT As New DataTable
        curDT = docDT

        Dim TotalCheckOut As Double = 0
        ' One numbered row per source row, starting at 1.
        For i As Integer = 0 To curDT.Rows.Count - 1
            Dim row As DataRow = dt.NewRow()

            If i < curDT.Rows.Count Then
                row("no") = i + 1
            Else
                row("no") = 0
            End If
            row("reportheader") = reportname

            row("printdate") = CDate(BelsaVik.Dates.DateTime.to_ShortDate(BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd", True))).ToString("D")
            row("programnamethai") = curDT.Rows(i).Item("PROGRAMNAMETHAI").ToString
            row("programnameeng") = curDT.Rows(i).Item("PROGRAMNAMEENG").ToString
            ' facultynamethai is filled from the source column faculty, so docDT must include it.
            row("facultynamethai") = curDT.Rows(i).Item("faculty").ToString

            dt.Rows.Add(row)

        Next

        ds.Tables.Add(dt)

        ' Same viewer setup, with rptProgram.rdlc and a source named program.
        ReportViewer1.LocalReport.ReportPath = System.IO.Path.GetFullPath(My.Application.Info.DirectoryPath & "\PolicyManagement\adminreport\rptProgram.rdlc")
        AddHandler ReportViewer1.LocalReport.SubreportProcessing, AddressOf Me.HeaderSubreportProcessingEventHandler
        ReportViewer1.LocalReport.DataSources.Clear()
        ReportViewer1.LocalReport.EnableExternalImages = True
        ReportViewer1.LocalReport.DataSources.Add(New Microsoft.Reporting.WinForms.ReportDataSource("program", ds.Tables("dtprogram")))
        ReportViewer1.SetDisplayMode(Microsoft.Reporting.WinForms.DisplayMode.PrintLayout)
        ReportViewer1.ZoomMode = Microsoft.Reporting.WinForms.ZoomMode.Percent
        ReportViewer1.ZoomPercent = 50

        ReportViewer1.RefreshReport()
    End Sub

    ''' <summary>
    ''' Load Prefix List
    ''' </summary>
    Private Sub PrefixList()
        Dim ds As New DataSet
        Dim dt As New DataTable("dtprefix")
        ' Names must match the prefix dataset fields in rptPrefix.rdlc.
        dt.Columns.Add("no", GetType(Integer))
        dt.Columns.Add("reportheader", GetType(String))
        dt.Columns.Add("printdate", GetType(String))
        dt.Columns.Add("prefixnamethai", GetType(String))
        dt.Columns.Add("prefixnameeng", GetType(String))
        dt.Columns.Add("prefixabbnamethai", GetType(String))
        dt.Columns.Add("prefixabbnameeng", GetType(String))

        Dim curDT As New DataTable
        curDT = docDT

        Dim TotalCheckOut As Double = 0
        ' One numbered row per source row, starting at 1.
        For i As Integer = 0 To curDT.Rows.Count - 1
            Dim row As DataRow = dt.NewRow()

            If i < curDT.Rows.Count Then
                row("no") = i + 1
            Else
                row("no") = 0
            End If
            row("reportheader") = reportname

            row("printdate") = CDate(BelsaVik.Dates.DateTime.to_ShortDate(BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd", True))).ToString("D")
            ' Lower-case names still find upper-case source columns, because DataRow lookup by
            ' name ignores case unless two columns differ only in case.
            row("prefixnamethai") = curDT.Rows(i).Item("prefixnamethai").ToString
            row("prefixnameeng") = curDT.Rows(i).Item("prefixnameeng").ToString
            row("prefixabbnamethai") = curDT.Rows(i).Item("prefixabbnamethai").ToString
            row("prefixabbnameeng") = curDT.Rows(i).Item("prefixabbnameeng").ToString

            dt.Rows.Add(row)

        Next

        ds.Tables.Add(dt)

        ' Same viewer setup, with rptPrefix.rdlc and a source named prefix.
        ReportViewer1.LocalReport.ReportPath = System.IO.Path.GetFullPath(My.Application.Info.DirectoryPath & "\PolicyManagement\adminreport\rptPrefix.rdlc")
        AddHandler ReportViewer1.LocalReport.SubreportProcessing, AddressOf Me.HeaderSubreportProcessingEventHandler
        ReportViewer1.LocalReport.DataSources.Clear()
        ReportViewer1.LocalReport.EnableExternalImages = True
        ReportViewer1.LocalReport.DataSources.Add(New Microsoft.Reporting.WinForms.ReportDataSource("prefix", ds.Tables("dtprefix")))
        ReportViewer1.SetDisplayMode(Microsoft.Reporting.WinForms.DisplayMode.PrintLayout)
        ReportViewer1.ZoomMode = Microsoft.Reporting.WinForms.ZoomMode.Percent
        ReportViewer1.ZoomPercent = 50

        ReportViewer1.RefreshReport()
    End Sub

End Class
