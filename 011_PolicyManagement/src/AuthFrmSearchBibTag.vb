' Lets the user pick one linked tag from a grid of tag IDs and names, read from either the
' bibliographic tag table or the serial article tag table, depending on the manage type passed to
' the constructor. The constructor fills the grid through LoadBibTag. Searching queries the same
' table again and filters the rows in memory. OK copies the checked row into fields that the
' caller reads through the two read-only properties after the dialog closes.
Imports BelsaVik.Database
Imports BelsaVik.Util

Public Class AuthFrmSearchBibTag
    Private strSQL As String
    Private dt As DataTable
    Private ReturnBibTag As String = ""
    Private ReturnBibTagDesc As String = ""
    Private ManageType As String = "bib"

    Public Sub New(ByVal manage_type As String)

        ' Set before LoadBibTag runs, because that query picks its table from this value.
        ManageType = manage_type

        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.

        LoadBibTag()
    End Sub


    Public Overrides Sub Refresh()
        lblTitle.Text = getMessage("สืบค้นเขตข้อมูลเชื่อมโยง")
        lblSearch1.Text = getMessage("สืบค้น")

        'dgv
        dgvTag.Columns("Tag_ID").HeaderText = getMessage("เขตข้อมูล")
        dgvTag.Columns("Tag_Detail").HeaderText = getMessage("รายละเอียด")

        btnOK.Text = getMessage("ตกลง")
        btnCancle.Text = getMessage("ยกเลิก")


    End Sub

    Public Sub LoadBibTag()
        Select Case ManageType
            Case "bib"
                strSQL = "select TAGID, TAGNAME from LIB_BIBTAG"
                strSQL &= " order by TAGID ASC"
            Case "article"
                strSQL = "select TAGID, TAGNAME from LIB_SRLJTAG"
                strSQL &= " order by TAGID ASC"
        End Select

        Dim db As New DbExecute
        dt = db.GetRows(strSQL)

        ' Each row starts unchecked; the first column holds the selection checkbox that OK reads.
        For Each dr As DataRow In dt.Rows
            dgvTag.Rows.Add(False, dr.Item("TAGID").ToString, dr.Item("TAGNAME").ToString)
        Next
    End Sub

    Public ReadOnly Property ReturnLinkBibTag As String
        Get
            Return ReturnBibTag
        End Get
    End Property

    Public ReadOnly Property ReturnLinkBibTagDesc As String
        Get
            Return ReturnBibTagDesc
        End Get
    End Property

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' If several rows are checked, the last one wins; if none is checked, both return values
        ' stay empty while the dialog still closes with OK.
        For Each dgvRow As DataGridViewRow In dgvTag.Rows
            If CBool(dgvRow.Cells(0).Value) Then
                ReturnBibTag = dgvRow.Cells("Tag_ID").Value.ToString
                ReturnBibTagDesc = dgvRow.Cells("Tag_Detail").Value.ToString
            End If
        Next
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub tsbSearchCate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSearchCate.Click
        SearchBibTag()
    End Sub

    Private Sub txtSearchTag_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSearchTag.KeyDown
        If e.KeyCode = Keys.Enter Then
            SearchBibTag()
        End If

    End Sub

    Private Sub SearchBibTag()
        dgvTag.Rows.Clear()

        Dim searchText As String = txtSearchTag.Text
        Dim searchTextLower As String = searchText.ToLower

        ' Any manage type other than "article" uses the bib table here.
        If ManageType = "article" Then
            strSQL = "select TAGID, TAGNAME from LIB_SRLJTAG"
        Else
            strSQL = "select TAGID, TAGNAME from LIB_BIBTAG"
        End If
        strSQL &= " order by TAGID ASC"

        Dim db As New DbExecute
        dt = db.GetRows(strSQL)


        For Each dr As DataRow In dt.Rows
            Dim tagId As String = dr.Item("TAGID").ToString
            Dim tagName As String = dr.Item("TAGNAME").ToString
            ' Tag ID matches are case-sensitive and name matches are not; an empty search text
            ' matches every row, and for example "24" keeps tag "245".
            If tagId.Contains(searchText) OrElse tagName.ToLower.Contains(searchTextLower) Then
                dgvTag.Rows.Add(False, tagId, tagName)
            End If
        Next

    End Sub

End Class
