Imports BelsaVik

''' <summary>
''' Suggestion history (menu "history"): every suggestion and its step, the titles not acquired
''' (UcResourceNoACQ) and the records left incomplete (UcResourceNoComplete).
''' </summary>
Public Class FrmSuggestionHistory
    Inherits _inheritForm

    Private ReadOnly tabs As New TabControl With {.Dock = DockStyle.Fill}

    Public Sub New()
        Me.Name = "FrmSuggestionHistory"
        Me.ClientSize = New Size(1000, 600)
        Me.Text = getMessage("ประวัติการเสนอแนะ")
        AddTab("ประวัติการเสนอแนะ", New UcSuggestionHistory)
        AddTab("รายการที่ไม่จัดหา", New UcResourceNoACQ)
        AddTab("รายการที่ข้อมูลไม่สมบูรณ์", New UcResourceNoComplete)
        pnlBackground.Controls.Add(tabs)
    End Sub

    Private Sub AddTab(ByVal text As String, ByVal page As Control)
        Dim tab As New TabPage(getMessage(text))
        page.Dock = DockStyle.Fill
        tab.Controls.Add(page)
        tabs.TabPages.Add(tab)
    End Sub
End Class
