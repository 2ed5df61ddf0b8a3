' Dialog for choosing which installed printer serves each print type. The constructor lists every
' installed printer. Selecting a type in lsvType marks the printer currently stored for that type.
' Save writes the selected printer name to the matching LocalSettings entry and persists it. The
' tags report, slip, label and card each map to their own setting, and any other tag falls back to
' the general printer.
Option Explicit On
Option Infer Off

Public NotInheritable Class FrmPrinter

    Const formID As Integer = 11

#Region "Initial"
    Public Sub New()
        InitializeComponent()

        '=============================================================================================
        '   Printer
        '=============================================================================================
        Dim printer As String
        Dim li As ListViewItem
        For Each printer In Drawing.Printing.PrinterSettings.InstalledPrinters
            li = New ListViewItem(printer.ToString)
            lsvPrinter.Items.Add(li)
        Next
    End Sub
#End Region


#Region "Control Event"
    Private Sub lsvType_ItemSelectionChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ListViewItemSelectionChangedEventArgs) Handles lsvType.ItemSelectionChanged
        Dim printerName As String = ""
        ' Tags are compared after ToLower, so "Report" and "report" match the same case. A type
        ' item with no Tag would fail on ToString.
        Select Case e.Item.Tag.ToString.ToLower
            Case "report"
                printerName = BelsaVik.LocalSettings.Default.Printer_Report
            Case "slip"
                printerName = BelsaVik.LocalSettings.Default.Printer_Slip
            Case "label"
                printerName = BelsaVik.LocalSettings.Default.Printer_Label
            Case "card"
                printerName = BelsaVik.LocalSettings.Default.Printer_Card
            Case Else
                printerName = BelsaVik.LocalSettings.Default.Printer_General
        End Select

        'find print
        For Each li As ListViewItem In lsvPrinter.Items
            ' Matching is by exact printer name. If the stored printer is no longer installed, no
            ' item gets marked.
            If li.Text = printerName Then
                li.ImageIndex = 1
            Else
                li.ImageIndex = -1
            End If
        Next
        lsvPrinter.Refresh()
    End Sub
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' Both a printer and a type must be selected. Otherwise Save does nothing and the form
        ' stays open.
        If lsvPrinter.SelectedItems.Count = 0 Then Exit Sub
        If lsvType.SelectedItems.Count = 0 Then Exit Sub
        Select Case lsvType.SelectedItems(0).Tag.ToString.ToLower
            Case "report"
                BelsaVik.LocalSettings.Default.Printer_Report = lsvPrinter.SelectedItems(0).Text
            Case "slip"
                BelsaVik.LocalSettings.Default.Printer_Slip = lsvPrinter.SelectedItems(0).Text
            Case "label"
                BelsaVik.LocalSettings.Default.Printer_Label = lsvPrinter.SelectedItems(0).Text
            Case "card"
                BelsaVik.LocalSettings.Default.Printer_Card = lsvPrinter.SelectedItems(0).Text
            Case Else
                BelsaVik.LocalSettings.Default.Printer_General = lsvPrinter.SelectedItems(0).Text
        End Select
        ' Persists the changed value before the form closes.
        BelsaVik.LocalSettings.Default.Save()
        Me.Close()
    End Sub
#End Region

End Class
