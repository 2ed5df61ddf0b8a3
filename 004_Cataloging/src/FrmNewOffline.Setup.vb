Imports BelsaVik
Imports Oracle.ManagedDataAccess.Client
Imports BelsaVik.MarcTools
Partial Public Class FrmNewOffline
    Inherits BelsaVik._inheritForm

    Dim dlgUnicode As New FrmUnicodeSymbol

    Public Sub New()
        InitializeComponent() ' Этот вызов является обязательным.
        ' Runs after InitializeComponent so the designer controls already exist.
        getDataOffline() ' Добавьте все инициализирующие действия после вызова InitializeComponent().
        Dim ctl() As TableLayoutPanel = {tlpMenu1, tlpMenu2, tlpMenu3, tlpMenu4}
        Dim item As TableLayoutPanel
        For Each item In ctl
            item.BorderStyle = BorderStyle.FixedSingle
            ' No smaller than designed: Mono leaves rows that only spanning buttons fill (Copy, Paste)
            ' out of a panel's preferred size.
            item.MinimumSize = item.Size
        Next
        ' Each button panel is wrapped in a ToolStripControlHost so it sits in the tool strip like
        ' a normal item.
        tspMainMenu.Items.Add(New ToolStripControlHost(tlpMenu1) With {.Margin = New Padding(1)})
        tspMainMenu.Items.Add(New ToolStripControlHost(tlpMenu2) With {.Margin = New Padding(1)})
        tspMainMenu.Items.Add(New ToolStripControlHost(tlpMenu3) With {.Margin = New Padding(1)})
        tspMainMenu.Items.Add(New ToolStripControlHost(tlpMenu4) With {.Margin = New Padding(1)})

        ' With worksheet sorting on, tag order comes from the sort, so manual up and down moves
        ' are disabled.
        btnSort.SelectState = LocalSettings.Default.WorksheetSort
        btnMoveUp.Enabled = Not LocalSettings.Default.WorksheetSort
        btnMoveDown.Enabled = Not LocalSettings.Default.WorksheetSort

        ' Add menutab and submenu items.
        Dim MatItems = From mt As MatType In [Enum].GetValues(GetType(MatType)).Cast(Of MatType).Distinct
                       Where mt > 0
                       Select New ToolStripMenuItem(FirstName(mt)) With {.Tag = mt}

        cmsTemplate.Items.Clear()
        ' Only enum members above zero are listed, sorted by name, so the default template follows
        ' alphabetical order rather than enum value.
        For Each MatItem In MatItems.OrderBy(Function(mi) mi.Text)
            cmsTemplate.Items.Add(MatItem)
        Next
        ' Needs at least one MatType member above zero, or Items(0) throws; it loads the
        ' alphabetically first material type as the starting template.
        cmsTemplate_ItemClicked(Nothing, New ToolStripItemClickedEventArgs(cmsTemplate.Items(0)))
        ' Keys name the source system a pasted record is recognized as; Dictionary.Add throws on a
        ' duplicate key, so each name may appear once.
        Me._patternList = New Dictionary(Of String, String)
        ' This pattern matches any text that begins with a space.
        Me._patternList.Add("INNOPAC UnNormalform", "^[ ].+")
        Me._patternList.Add("INNOPAC", "^\d{3}[ ][ ][ ][ ]+[0-9A-Za-z_. ]+[\n]|^\d{3}[ ][^\t].+[^\t].[ ]")
        Me._patternList.Add("Horizon", "^\d{3}[:][ ][\t][\n\r]")
        Me._patternList.Add("LC", "^\d{3}[ ][\t]+[0-9A-Za-z_. ]+\n|^\d{3}[ ][\t]..[ ].+[\n]|^\d{3}[ ][\t]..[ ].+")
        Me._patternList.Add("VTLS", "^\d{3}[ ][\t]..[\t]..[\t].+[\n]|^\d{3}[ ][\t]..[\t]..[\t].+")
        Me._patternList.Add("WALAI AutoLib", "^\d{3}[\t].[\t].[\t].+[\n]|^\d{3}[\t].[\t].[\t].+")
    End Sub

    Private Sub FrmNewOffline_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        ' Mono sizes neither the hosted panels nor the tool strip to their contents: they take their
        ' preferred sizes once the form has its language and font.
        For Each host As ToolStripControlHost In tspMainMenu.Items.OfType(Of ToolStripControlHost)()
            host.Control.Size = host.Control.PreferredSize
        Next
        tspMainMenu.AutoSize = False
        tspMainMenu.Height = tspMainMenu.Items.Cast(Of ToolStripItem).Max(Function(i) i.GetPreferredSize(Size.Empty).Height + i.Margin.Vertical) + tspMainMenu.Padding.Vertical
    End Sub
End Class
