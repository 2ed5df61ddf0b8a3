Imports System.IO
Imports System.Drawing.Printing
Imports Microsoft.Reporting.WinForms

''' <summary>
''' Prints a local report without a viewer (the card batch): Export renders its pages as images,
''' Print sends them, from m_currentPageIndex on, to the card printer (LocalSettings Printer_Card,
''' else the default printer).
''' </summary>
Public Class Reporting
    Implements IDisposable

    Public m_currentPageIndex As Integer
    Private m_streams As New List(Of Stream)

    Public Sub Export(ByVal report As LocalReport)
        Dim warnings As Warning() = Nothing
        m_streams = New List(Of Stream)
        report.Render("Image", "<DeviceInfo><OutputFormat>EMF</OutputFormat></DeviceInfo>", AddressOf CreateStream, warnings)
        For Each s As Stream In m_streams
            s.Position = 0
        Next
    End Sub

    Private Function CreateStream(ByVal name As String, ByVal fileNameExtension As String, ByVal encoding As Text.Encoding, ByVal mimeType As String, ByVal willSeek As Boolean) As Stream
        Dim s As New MemoryStream
        m_streams.Add(s)
        Return s
    End Function

    Public Sub Print()
        If m_currentPageIndex >= m_streams.Count Then Exit Sub
        Dim doc As New PrintDocument
        If BelsaVik.LocalSettings.Default.Printer_Card <> "" Then doc.PrinterSettings.PrinterName = BelsaVik.LocalSettings.Default.Printer_Card
        AddHandler doc.PrintPage, AddressOf PrintPage
        doc.Print()
    End Sub

    Private Sub PrintPage(ByVal sender As Object, ByVal ev As PrintPageEventArgs)
        Using page As Image = Image.FromStream(m_streams(m_currentPageIndex))
            ev.Graphics.DrawImage(page, ev.PageBounds)
        End Using
        m_currentPageIndex += 1
        ev.HasMorePages = m_currentPageIndex < m_streams.Count
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each s As Stream In m_streams
            s.Close()
        Next
        m_streams.Clear()
    End Sub
End Class
