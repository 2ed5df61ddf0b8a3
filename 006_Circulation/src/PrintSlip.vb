Imports BelsaVik.Library

''' <summary>
''' A list printed straight to the slip printer (registry setting Printer_Slip, SlipCopy copies):
''' the branch, the list's title, a few lines per row and the print date and officer.
''' </summary>
Public Class PrintSlip
    Public Enum eReportName
        HoldSlip
        returnlist
        checkoutlist
    End Enum

    Private ReadOnly lines As New List(Of String)
    Private lineIndex As Integer
    Private ReadOnly printFont As New Font("Tahoma", 9)

    ''' <summary>
    ''' dt holds the rows of the list: for a hold slip patronname, patroncode, title, barcode,
    ''' callno, expireholddate; for loans and returns patronname, patroncode, title, barcode,
    ''' callno, duedate, duetime (and returndate, returntime).
    ''' </summary>
    Public Sub New(ByVal report As eReportName, ByVal dt As DataTable)
        CirUtil.TimeServer()
        lines.Add(CirUtil.GetLocationName(LibConfig.LocationID))
        Select Case report
            Case eReportName.HoldSlip
                lines.Add(MessageLanguage.getMessage(Me.GetType, "ใบจองทรัพยากร"))
            Case eReportName.returnlist
                lines.Add(MessageLanguage.getMessage(Me.GetType, "รายการคืนทรัพยากร"))
            Case eReportName.checkoutlist
                lines.Add(MessageLanguage.getMessage(Me.GetType, "รายการยืมทรัพยากร"))
        End Select
        If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
            lines.Add(dt.Rows(0)("patronname").ToString & " (" & dt.Rows(0)("patroncode").ToString & ")")
            For Each r As DataRow In dt.Rows
                lines.Add("")
                lines.Add(r("title").ToString)
                lines.Add(r("barcode").ToString & "  " & r("callno").ToString)
                Select Case report
                    Case eReportName.HoldSlip
                        lines.Add(MessageLanguage.getMessage(Me.GetType, "มารับภายในวันที่ {0}", r("expireholddate").ToString))
                    Case eReportName.returnlist
                        lines.Add(MessageLanguage.getMessage(Me.GetType, "วันที่คืน {0}", showDate(r("returndate").ToString, r("returntime").ToString)))
                    Case eReportName.checkoutlist
                        lines.Add(MessageLanguage.getMessage(Me.GetType, "กำหนดส่ง {0}", showDate(r("duedate").ToString, r("duetime").ToString)))
                End Select
            Next
        End If
        lines.Add("")
        lines.Add(CirMod.dateserver.ToString("dd MMM yyyy HH:mm", Threading.Thread.CurrentThread.CurrentUICulture))
        lines.Add(CirUtil.GetOfficerName(CirMod.UserOfficer))
    End Sub

    Private Shared Function showDate(ByVal yyyyMMdd As String, ByVal hhmmss As String) As String
        If yyyyMMdd = "" Then Return "-"
        Return CDate(Dates.DateTime.to_ShortDate(yyyyMMdd)).ToString("dd MMM yyyy", Threading.Thread.CurrentThread.CurrentUICulture) & If(hhmmss <> "", " " & Dates.DateTime.to_LongTime(hhmmss), "")
    End Function

    Public Sub Print()
        Dim doc As New Printing.PrintDocument
        Dim printer As String = GetSetting("belsavik3_0", "setting", "Printer_Slip", "")
        If printer <> "" Then doc.PrinterSettings.PrinterName = printer
        doc.DefaultPageSettings.PaperSize = New Printing.PaperSize("slip", 300, 60 + 16 * lines.Count)
        AddHandler doc.PrintPage, AddressOf printPage
        Try
            For i As Integer = 1 To CInt(GetSetting("belsavik3_0", "setting", "SlipCopy", "1"))
                lineIndex = 0
                doc.Print()
            Next
        Catch ex As Exception
            MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "มีปัญหาเกี่ยวกับการพิมพ์ระบบขอยกเลิกการพิมพ์") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    Private Sub printPage(ByVal sender As Object, ByVal e As Printing.PrintPageEventArgs)
        Dim y As Single = e.MarginBounds.Top
        While lineIndex < lines.Count AndAlso y + printFont.GetHeight(e.Graphics) <= e.MarginBounds.Bottom
            e.Graphics.DrawString(lines(lineIndex), printFont, Brushes.Black, e.MarginBounds.Left, y)
            y += printFont.GetHeight(e.Graphics)
            lineIndex += 1
        End While
        e.HasMorePages = lineIndex < lines.Count
    End Sub
End Class
