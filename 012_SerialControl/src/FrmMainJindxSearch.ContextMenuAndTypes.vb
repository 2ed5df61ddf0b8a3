' Drives the search grid's right-click menu and declares small data and control types used by the
' form's advanced search. When the menu opens, the first letter of the current row's ColallId
' decides whether it shows and which items are enabled. A click then reads the same id and
' dispatches to the form's add, edit, delete, history or index routines. The nested classes hold
' locations, languages, SQL text with parameters and search hits, while AdvancedControl builds one
' row of condition controls.
Imports BelsaVik.Database
Imports BelsaVik

Partial Public NotInheritable Class FrmMainJindxSearch
    Inherits BelsaVik._inheritForm
    Implements BelsaVik.ItfJindxSearch

#Region "Context menuStrip"
    Private Sub cmsSearch_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles cmsSearch.Opening

        ' With no selected row there is no id to act on, so the menu is suppressed entirely.
        If Me.tgvSearch.CurrentRow Is Nothing Then
            e.Cancel = True
        Else
            ' Only the first character of the id is tested, so the id is assumed non-empty. Rows
            ' whose prefix is "b" get no menu, and a prefix matching none of the four branches
            ' opens the menu with the enabled states left from the previous opening.
            If CStr(Me.tgvSearch.CurrentRow.Cells("ColallId").Value).Substring(0, 1) = "b" Then
                e.Cancel = True
            ElseIf CStr(Me.tgvSearch.CurrentRow.Cells("ColallId").Value).Substring(0, 1) = "h" Then 'มีทั้ง bib/item/index
                ' cmiAdd is not set in this branch, so it keeps whatever state an earlier opening
                ' gave it.
                Me.cmiEdit.Enabled = False
                Me.cmiDelete.Enabled = False
                Me.cmiHistory.Enabled = False
                Me.cmiUpIdxflag.Enabled = True
            ElseIf CStr(Me.tgvSearch.CurrentRow.Cells("ColallId").Value).Substring(0, 1) = "c" Then 'มีแต่ bib
                Me.cmiAdd.Enabled = True
                Me.cmiEdit.Enabled = False
                Me.cmiDelete.Enabled = False
                Me.cmiHistory.Enabled = False
                Me.cmiUpIdxflag.Enabled = True
            ElseIf CStr(Me.tgvSearch.CurrentRow.Cells("ColallId").Value).Substring(0, 1) = "j" Then 'มี bib/index
                Me.cmiAdd.Enabled = False
                Me.cmiEdit.Enabled = True
                Me.cmiDelete.Enabled = True
                Me.cmiHistory.Enabled = True
                Me.cmiUpIdxflag.Enabled = False
            End If
        End If

    End Sub

    Private Sub cmsSearch_ItemClicked(sender As Object, e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles cmsSearch.ItemClicked
        ' Read before dispatch because both the edit check and the history dialog need the row's
        ' id.
        Dim jmarcID As String = CStr(Me.tgvSearch.CurrentRow.Cells("ColallId").Value)

        Dim solr As New SolrIndex
        Dim db As New DbExecute

        ' Select Case True runs the first branch whose expression is True, which here is the
        ' single menu item that was clicked.
        Select Case True
            Case e.ClickedItem Is Me.cmiAdd
                Me.AddIdx()

            Case e.ClickedItem Is Me.cmiEdit
                ' Editing goes ahead only when IsHandled returns False for this id.
                If Me.IsHandled(jmarcID) = False Then Me.EditIdx()

            Case e.ClickedItem Is Me.cmiDelete
                Me.DelIdx()
                ' Reloads the current page after deletion so the grid reflects the change.
                Me.NavigatePage(Me.pageNo)

            Case e.ClickedItem Is Me.cmiHistory
                ' Shown modally, so the form waits until the history dialog closes.
                Dim recHistory As New DlgRecHistory("", jmarcID)
                recHistory.ShowDialog()

            Case e.ClickedItem Is Me.cmiUpIdxflag
                Me.CalIndex()

        End Select

    End Sub

#End Region


#Region " Advance "
    Public Class Locations
        Property LocationID As String
        Property LocationName As String
    End Class
    Public Class Languages
        Public LangCode As String
        Public LangName As String
    End Class
    ''' <summary>
    ''' Keeps the search, total-count and facet queries together, each paired with its own parameter
    ''' list.
    ''' </summary>
    Public Class ListSQL
        Public Search As String
        Public Total As String
        Public Facet As String
        Public SearchParam As List(Of Database.SQLParam)
        Public TotalParam As List(Of Database.SQLParam)
        Public FacetParam As List(Of Database.SQLParam)
    End Class
    ''' <summary>
    ''' Holds one search hit: the keyword, title and hit texts, plus the ids linking it to its
    ''' record, bib, item, index and bib status.
    ''' </summary>
    Public Class SearchResult
        Public likeKeyword As String
        Public title As String
        Public hit As String
        Public hhit As String

        Public jmarcid As String
        Public bibid As String
        Public itemid As String
        Public indexid As String
        Public bibstatusid As String
    End Class
    ''' <summary>
    ''' Creates the controls for one advanced-search condition row. The form places these controls
    ''' and reads them back through the read-only properties.
    ''' </summary>
    Private Class AdvancedControl
        Private _TextboxBoolean As TextBox
        Private _TextboxField As TextBox
        Private _TextboxOperation As TextBox
        Private _TextboxValue As TextBox
        Private _TextboxGroup As TextBox
        Private _CheckboxNot As CheckBox
        Private _PictureboxDel As PictureBox
        Private _PictureboxIns As PictureBox

        Public ReadOnly Property TextboxBoolean As TextBox
            Get
                Return Me._TextboxBoolean
            End Get
        End Property
        Public ReadOnly Property TextboxField As TextBox
            Get
                Return Me._TextboxField
            End Get
        End Property
        Public ReadOnly Property TextboxOperation As TextBox
            Get
                Return Me._TextboxOperation
            End Get
        End Property
        Public ReadOnly Property TextboxValue As TextBox
            Get
                Return Me._TextboxValue
            End Get
        End Property
        Public ReadOnly Property TextboxGroup As TextBox
            Get
                Return Me._TextboxGroup
            End Get
        End Property
        Public ReadOnly Property CheckboxNot As CheckBox
            Get
                Return Me._CheckboxNot
            End Get
        End Property
        Public ReadOnly Property PictureboxDel As PictureBox
            Get
                Return Me._PictureboxDel
            End Get
        End Property
        Public ReadOnly Property PictureboxIns As PictureBox
            Get
                Return Me._PictureboxIns
            End Get
        End Property

        ''' <summary>
        ''' The id is appended to every control name so that several rows on one form do not clash.
        ''' A new row defaults to And, the title field tagged as a Bibs search, a Like operation and
        ''' group 1. Only the value box is editable; the boolean, field, operation and group boxes
        ''' are read-only.
        ''' </summary>
        Public Sub New(id As String)
            Me._TextboxBoolean = New TextBox With {.BackColor = Color.White, .Name = "txtBoolean" & id, .ReadOnly = True, .Size = New Size(45, 23), .TextAlign = HorizontalAlignment.Center, .Text = "And"}
            Me._CheckboxNot = New CheckBox With {.AutoSize = True, .Name = "chkNot" & id, .Padding = New System.Windows.Forms.Padding(4, 4, 0, 0)}
            Me._TextboxField = New TextBox With {.BackColor = Color.White, .Name = "txtField" & id, .ReadOnly = True, .Size = New Size(156, 23), .Text = "ชื่อเรื่อง", .Tag = AdvSearchFrom.Bibs}
            Me._TextboxOperation = New TextBox With {.BackColor = Color.White, .Name = "txtOperation" & id, .ReadOnly = True, .Size = New Size(68, 23), .TextAlign = HorizontalAlignment.Center, .Text = "Like"}
            Me._TextboxValue = New TextBox With {.BackColor = Color.White, .Dock = DockStyle.Top, .Name = "txtValue" & id}
            Me._TextboxGroup = New TextBox With {.BackColor = Color.White, .Name = "txtGroup" & id, .ReadOnly = True, .Size = New Size(36, 23), .TextAlign = HorizontalAlignment.Right, .Text = "1"}
            Me._PictureboxDel = New PictureBox With {.Cursor = Cursors.Hand, .Image = My.Resources.GridDelete16, .Name = "ptbDel" & id, .Size = New Size(22, 22), .SizeMode = PictureBoxSizeMode.AutoSize}
            Me._PictureboxIns = New PictureBox With {.Cursor = Cursors.Hand, .Image = My.Resources.GridAdd16, .Name = "ptbIns" & id, .Size = New Size(22, 22), .SizeMode = PictureBoxSizeMode.AutoSize}
        End Sub

    End Class

#End Region


End Class
