' Builds a printable notice from a patron loan DataTable, either an overdue warning or an
' unpaid-fine warning, and then shows it in a viewer form or saves it as a PDF. The constructor
' stores the type and the input table, and loadreport picks a builder by the upper-cased type. The
' builder copies rows into a typed dsCir table and sets reportpath, datasourcename, dtsource and
' reportdisplayname. bindReportviewer then feeds those fields into an in-memory ReportViewer,
' which SavePDF renders. ShowDoc instead passes the same fields to FrmCirDocs. The builder must
' run before binding, because binding reads the fields the builder fills.
Imports BelsaVik

Public Class Cirdocument
    ''' <summary>
    ''' Caller-supplied rows, read only by the builders, which index columns by name, so every
    ''' column a builder reads must exist.
    ''' </summary>
    Private DocDT As DataTable
    Private type As String
    Private ReportViewer1 As Microsoft.Reporting.WinForms.ReportViewer
    Private dtsource As DataTable
    Private reportpath As String
    Private datasourcename As String
    Private reportdisplayname As String
    ''' <summary>
    ''' Replacing the viewer here discards the one loadreport built, so a later SavePDF renders
    ''' whatever report the assigned viewer holds.
    ''' </summary>
    Friend Property Getreportviewer() As Microsoft.Reporting.WinForms.ReportViewer
        Get
            Return ReportViewer1
        End Get
        Set(ByVal value As Microsoft.Reporting.WinForms.ReportViewer)
            ReportViewer1 = value
        End Set
    End Property

    ''' <summary>
    ''' All building and binding happen inside New. WarningRFine has no handler, so a bad row in a
    ''' fine notice throws out of the constructor.
    ''' </summary>
    Public Sub New(type As String, docDT As DataTable)
        Me.type = type
        Me.DocDT = docDT

        CirUtil.TimeServer()
        loadreport()

    End Sub
    Public Sub loadreport()
        ReportViewer1 = New Microsoft.Reporting.WinForms.ReportViewer()
        ReportViewer1.Name = "ReportViewer1"

        ' UCase makes the match case-insensitive, so "WarningOverdue" and "WARNINGOVERDUE" both
        ' select the overdue builder.
        Select Case UCase(type)
            Case "WARNINGRFINE"
                WarningRFine(DocDT)
            Case "WARNINGOVERDUE"
                WarningOverdue(DocDT)
            Case Else

        End Select
        bindReportviewer()
    End Sub
    ''' <summary>
    ''' The ReportDataSource name must match the dataset name inside the .rdlc file, which is why
    ''' each builder sets datasourcename together with reportpath. Clear runs first so that
    ''' rebinding never leaves two sources.
    ''' </summary>
    Public Sub bindReportviewer()
        With Me.ReportViewer1
            .LocalReport.ReportPath = reportpath
        End With

        ReportViewer1.LocalReport.DataSources.Clear()
        ReportViewer1.LocalReport.DataSources.Add(New Microsoft.Reporting.WinForms.ReportDataSource(datasourcename, dtsource))
        ' PageSettings margins are in hundredths of an inch, so the top margin is 0.2 inch and the
        ' other three are 0.1 inch.
        Dim psPageSetting As New Printing.PageSettings
        psPageSetting.Margins.Top = 20
        psPageSetting.Margins.Bottom = 10
        psPageSetting.Margins.Left = 10
        psPageSetting.Margins.Right = 10
        Dim psPageSize As New Printing.PaperSize
        psPageSize.RawKind = Printing.PaperKind.A4
        psPageSetting.PaperSize = psPageSize
        ReportViewer1.SetPageSettings(psPageSetting)
        ReportViewer1.SetDisplayMode(Microsoft.Reporting.WinForms.DisplayMode.PrintLayout)
        ReportViewer1.RefreshReport()
    End Sub
    ''' <summary>
    ''' Returns True as soon as the form is shown. The report itself loads in the form's Load
    ''' handler, whose errors appear there and do not reach this return value. The form gets its own
    ''' viewer rather than this instance's ReportViewer1.
    ''' </summary>
    Friend Function ShowDoc() As Boolean
        ShowDoc = False
        Try
            Dim frm As New FrmCirDocs(type, dtsource, reportpath, datasourcename)
            frm.Text = reportdisplayname
            frm.Show()
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    Friend Function SavePDF(Filepath As String, filename As String) As Boolean
        SavePDF = False
        Dim reportViewer = Me.ReportViewer1
        Dim bytes As Byte()
        Try
            ' Trailing backslashes are trimmed before joining, so "out\" plus "notice" becomes
            ' "out\notice", and ".pdf" is then appended. A name that already has an extension,
            ' such as "notice.txt", is kept as is.
            Filepath = Filepath.TrimEnd("\"c) & "\" & filename
            If Not IO.Path.HasExtension(Filepath) Then Filepath &= ".pdf"
            ' Renders straight from LocalReport, so the viewer never needs to be placed on a form
            ' or displayed.
            bytes = reportViewer.LocalReport.Render("PDF", "")
            ' FileMode.Create overwrites any existing file with the same path.
            Using file = New IO.FileStream(Filepath, IO.FileMode.Create)
                file.Write(bytes, 0, bytes.Length)
            End Using
            Return True
        Catch ex As Exception
            SavePDF = False
            MessageBox.Show(ex.Message)
        End Try
    End Function
    Public Sub WarningOverdue(docDT As DataTable)
        Dim ds As New dsCir
        Dim dttemp As DataTable
        ' A fresh dsCir on every call means the table starts empty, and dtsource later points at
        ' this same table, which now holds the added rows.
        dttemp = ds.Tables("dtwarningoverdue")
        Try
            reportpath = My.Application.Info.DirectoryPath & "\Circulation\Document\rptWarningOverdue.rdlc"
            datasourcename = "dtwarningoverdue"
            Dim drow As DataRow
            CirUtil.TimeServer()
            ' The print date is formatted once, after CirUtil.TimeServer runs, so every row
            ' carries the same value.
            Dim dateserver = CirMod.dateserver.ToString("dd MMM yyyy", Threading.Thread.CurrentThread.CurrentUICulture)
            For i = 0 To docDT.Rows.Count - 1
                drow = dttemp.NewRow
                ' Row numbers are 1-based, so the third source row gets "3".
                drow("no") = (i + 1).ToString
                drow("patroncode") = docDT.Rows(i)("patroncode").ToString
                drow("patronname") = docDT.Rows(i)("patronname").ToString
                drow("email") = docDT.Rows(i)("email").ToString
                drow("mobile") = docDT.Rows(i)("mobile").ToString
                drow("patrontype") = docDT.Rows(i)("patrontype").ToString
                drow("title") = docDT.Rows(i)("title").ToString
                drow("callno") = docDT.Rows(i)("callno").ToString
                drow("barcode") = docDT.Rows(i)("barcode").ToString
                drow("printdate") = dateserver
                ' The raw due date passes through to_ShortDate, is parsed as dd/MM/yyyy, and is
                ' rewritten as dd MMM yyyy. Both steps use the UI culture, so that culture's date
                ' separator and calendar decide how the text is read and written.
                drow("duedate") = Date.ParseExact(Dates.DateTime.to_ShortDate(docDT.Rows(i)("duedate").ToString), "dd/MM/yyyy", Globalization.CultureInfo.CurrentUICulture).ToString("dd MMM yyyy", Threading.Thread.CurrentThread.CurrentUICulture)
                drow("claimtimes") = ""
                ' The day count is copied as text from the source column "diff".
                drow("dayOverdue") = docDT.Rows(i)("diff").ToString
                dttemp.Rows.Add(drow)
            Next

            dtsource = ds.Tables("dtwarningoverdue")
            ' The window title comes from MessageLanguage, looked up with this type and a fixed
            ' key.
            reportdisplayname = MessageLanguage.getMessage(Me.GetType(), "ใบแจ้งเตือนค้างส่งทรัพยากรเกินเวลาที่กำหนด")
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Follows the same steps as WarningOverdue, adding itemfine and returndate and leaving out
    ''' claimtimes and the day count.
    ''' </summary>
    Public Sub WarningRFine(docDT As DataTable)
        Dim ds As New dsCir
        Dim dttemp As DataTable
        dttemp = ds.Tables("dtwarningrfine")
        reportpath = My.Application.Info.DirectoryPath & "\Circulation\Document\rptWarningRfine.rdlc"
        datasourcename = "dtwarningrfine"
        Dim drow As DataRow
        CirUtil.TimeServer()
        Dim dateserver = CirMod.dateserver.ToString("dd MMM yyyy", Threading.Thread.CurrentThread.CurrentUICulture)
        For i = 0 To docDT.Rows.Count - 1
            drow = dttemp.NewRow
            drow("no") = (i + 1).ToString
            drow("patroncode") = docDT.Rows(i)("patroncode").ToString
            drow("patronname") = docDT.Rows(i)("patronname").ToString
            drow("email") = docDT.Rows(i)("email").ToString
            drow("mobile") = docDT.Rows(i)("mobile").ToString
            drow("itemfine") = docDT.Rows(i)("itemfine").ToString
            drow("patrontype") = docDT.Rows(i)("patrontype").ToString
            drow("title") = docDT.Rows(i)("title").ToString
            drow("callno") = docDT.Rows(i)("callno").ToString
            drow("barcode") = docDT.Rows(i)("barcode").ToString
            drow("printdate") = dateserver
            drow("duedate") = Date.ParseExact(Dates.DateTime.to_ShortDate(docDT.Rows(i)("duedate").ToString), "dd/MM/yyyy", Globalization.CultureInfo.CurrentUICulture).ToString("dd MMM yyyy", Threading.Thread.CurrentThread.CurrentUICulture)
            drow("returndate") = Date.ParseExact(Dates.DateTime.to_ShortDate(docDT.Rows(i)("returndate").ToString), "dd/MM/yyyy", Globalization.CultureInfo.CurrentUICulture).ToString("dd MMM yyyy", Threading.Thread.CurrentThread.CurrentUICulture)
            dttemp.Rows.Add(drow)
        Next
        dtsource = ds.Tables("dtwarningrfine")
        reportdisplayname = MessageLanguage.getMessage(Me.GetType(), "ใบแจ้งเตือนค่าปรับค้างจ่าย")

    End Sub

End Class
