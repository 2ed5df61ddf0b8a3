Imports Microsoft.Reporting.WinForms

''' <summary>
''' Shows one loan-policy report in the typed tables of DSPOCir, from the rows the caller's list
''' holds: FINETYPE (how each item class is fined at each branch), PATRONPOLICY (the fine, grace,
''' blocking and hold settings of each patron type at each branch), CIRPOLICY (the loan rules),
''' FINERATE (the fine rates) or BLOCK (the blocks checked at loan time). Each report is
''' PolicyManagement\cir\rpt*.rdlc, its data source named after its table.
''' </summary>
Public Class FrmPOCirDoc
    Inherits BelsaVik._inheritForm

    Private ReadOnly ReportViewer1 As New ReportViewer With {.Dock = DockStyle.Fill, .Name = "ReportViewer1"}
    Private ReadOnly ds As New DSPOCir

    Public Sub New(ByVal type As String, ByVal docDT As DataTable)
        Size = New Size(900, 650)
        pnlBackground.Controls.Add(ReportViewer1)
        Dim printdate As String = CDate(BelsaVik.Dates.DateTime.to_ShortDate(BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd", True))).ToString("D")
        If docDT Is Nothing Then docDT = New DataTable
        Select Case UCase(type)
            Case "FINETYPE"
                Text = getMessage("รายงานประเภทการคิดค่าปรับ")
                For Each r As DataRow In docDT.Rows
                    Dim row = ds.dtfinetype.NewRow
                    row("no") = ds.dtfinetype.Rows.Count + 1
                    row("reportheader") = Text
                    row("printdate") = printdate
                    row("locationname") = r("locationnamethai").ToString
                    row("itemclassname") = r("itemclassname").ToString
                    row("finetype") = Select3(r("finetype").ToString, "รายวัน", "รายชั่วโมง", "ไม่คิด")
                    ds.dtfinetype.Rows.Add(row)
                Next
                Bind("rptFinetype.rdlc", ds.dtfinetype)
            Case "PATRONPOLICY"
                Text = getMessage("รายงานนโยบายประเภทสมาชิก")
                For Each r As DataRow In docDT.Rows
                    Dim row = ds.dtpatronpolicy.NewRow
                    row("no") = ds.dtpatronpolicy.Rows.Count + 1
                    row("reportheader") = Text
                    row("printdate") = printdate
                    row("locationname") = r("locationnamethai").ToString
                    row("patrontypename") = r("pttypenamethai").ToString
                    row("fine") = If(r("finestatus").ToString = "0", getMessage("ไม่คิดค่าปรับ"), getMessage("คิดค่าปรับ"))
                    row("grace") = If(r("gracestatus").ToString = "0", getMessage("ไม่"), getMessage("ใช่"))
                    For Each c In {"maxfineblock", "holdday", "requestday", "maxbibhold", "maxrfineblock"}
                        row(c) = r(c).ToString
                    Next
                    ds.dtpatronpolicy.Rows.Add(row)
                Next
                Bind("rptPatronpolicy.rdlc", ds.dtpatronpolicy)
            Case "CIRPOLICY"
                Text = getMessage("รายงานนโยบายการยืม")
                For Each r As DataRow In docDT.Rows
                    Dim row = ds.dtcirpolicy.NewRow
                    row("no") = ds.dtcirpolicy.Rows.Count + 1
                    row("reportheader") = Text
                    row("printdate") = printdate
                    row("locationname") = r("locationnamethai").ToString
                    row("patrontypename") = r("pttypenamethai").ToString
                    row("itemclassname") = r("itemclassname").ToString
                    row("cirperiod") = r("cirperiod").ToString & If(r("cirperiod").ToString = "", "", " " & getMessage(If(r("cirperiodtype").ToString = "1", "ชั่วโมง", "วัน")))
                    row("maxoccup") = r("maxoccup").ToString
                    row("maxrenew") = r("maxrenewalborrowing").ToString
                    row("maxhold") = r("maxhold").ToString
                    row("maxdayblock") = r("maxdayblock").ToString
                    row("renewdaybeforedue") = r("renewdaybeforedue").ToString
                    row("defaultduedate") = r("defaultduedate").ToString
                    ds.dtcirpolicy.Rows.Add(row)
                Next
                Bind("rptCirpolicy.rdlc", ds.dtcirpolicy)
            Case "FINERATE"
                Text = getMessage("รายงานอัตราค่าปรับ")
                For Each r As DataRow In docDT.Rows
                    Dim row = ds.dtfinerate.NewRow
                    row("no") = ds.dtfinerate.Rows.Count + 1
                    row("reportheader") = Text
                    row("printdate") = printdate
                    row("locationname") = r("locationnamethai").ToString
                    row("patrontypename") = r("pttypenamethai").ToString
                    row("itemclassname") = r("itemclassname").ToString
                    row("finerate") = r("fine").ToString
                    row("maxfine") = r("maxfine").ToString
                    row("gracerate") = r("grace").ToString
                    row("maxgrace") = r("maxfinegrace").ToString
                    ds.dtfinerate.Rows.Add(row)
                Next
                Bind("rptFinerate.rdlc", ds.dtfinerate)
            Case "BLOCK"
                Text = getMessage("รายงานการระงับสิทธิ์")
                For Each r As DataRow In docDT.Rows
                    Dim row = ds.dtblock.NewRow
                    row("no") = ds.dtblock.Rows.Count + 1
                    row("reportheader") = Text
                    row("printdate") = printdate
                    row("locationname") = r("locationnamethai").ToString
                    row("patrontypename") = r("pttypenamethai").ToString
                    row("blocktype") = r("blockdesth").ToString
                    row("flag") = If(r("overrideflag").ToString = "1", getMessage("ใช่"), getMessage("ไม่"))
                    ds.dtblock.Rows.Add(row)
                Next
                Bind("rptBlock.rdlc", ds.dtblock)
        End Select
    End Sub

    ''' <summary>The text of a 0/1/2 code.</summary>
    Private Function Select3(ByVal code As String, ByVal t0 As String, ByVal t1 As String, ByVal t2 As String) As String
        Select Case code
            Case "0"
                Return getMessage(t0)
            Case "1"
                Return getMessage(t1)
            Case Else
                Return getMessage(t2)
        End Select
    End Function

    Private Sub Bind(ByVal rdlc As String, ByVal table As DataTable)
        ReportViewer1.LocalReport.ReportPath = System.IO.Path.GetFullPath(My.Application.Info.DirectoryPath & "\PolicyManagement\cir\" & rdlc)
        ReportViewer1.LocalReport.DataSources.Clear()
        ReportViewer1.LocalReport.DataSources.Add(New ReportDataSource(table.TableName, table))
        ReportViewer1.SetDisplayMode(DisplayMode.PrintLayout)
    End Sub

    Protected Overrides Sub OnLoad(e As EventArgs)
        MyBase.OnLoad(e)
        ReportViewer1.RefreshReport()
    End Sub
End Class
