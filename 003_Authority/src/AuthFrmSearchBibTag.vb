' Lets the user pick one tag from either the bibliographic tag table or the journal-article tag
' table, chosen by the type passed to the constructor. The constructor loads every tag into a grid
' that has an unchecked checkbox column. The search box or toolbar button reloads the grid with
' only the matching rows. On OK, the checked row's ID and name are stored and exposed through the
' two read-only properties, which the calling form reads after the dialog closes with OK.
Imports BelsaVik.Database

Public Class AuthFrmSearchBibTag

    Dim strSQL As String
    Dim dt As DataTable
    Dim ReturnBibTag As String = "" 'ค่าที่จะส่งออกให้ form หลัก

    Dim ReturnBibTagDesc As String = "" 'ค่าที่จะส่งออกให้ form หลัก
    ''' <summary>
    ''' Expected to be "bib" or "article". LoadBibTag builds a query only for these two values,
    ''' while SearchBibTag treats anything other than "article" as "bib".
    ''' </summary>
    Dim ManageType As String = "bib"    'bib / article

    ''' <summary>
    ''' ManageType is set before LoadBibTag needs it, and LoadBibTag runs after InitializeComponent
    ''' because it fills dgvTag, which the designer code creates.
    ''' </summary>
    Public Sub New(ByVal manage_type As String)

        ' This call is required by the designer.
        ManageType = manage_type
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        LoadBibTag()
    End Sub

    'Load ข้อมูล tag จากฐานข้อมูล
    Sub LoadBibTag()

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

        'load data
        For Each row As DataRow In dt.Rows
            dgvTag.Rows.Add( _
                            False, _
                            row("TAGID").ToString, _
                            row("TAGNAME").ToString _
                            )
        Next

    End Sub

    '---ReturnBibTag---
    Public ReadOnly Property ReturnLinkBibTag() As String
        Get
            Return ReturnBibTag
        End Get
    End Property

    '---ReturnBibTagDesc---
    Public ReadOnly Property ReturnLinkBibTagDesc() As String
        Get
            Return ReturnBibTagDesc
        End Get
    End Property

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        'เวลาที่กด Ok จะเอาค่าของ tag ที่เลือกไปให้หน้าหลัก
        '==============================================================================================

        '--ReturnBibtag
        For Each dr As DataGridViewRow In Me.dgvTag.Rows
            ' Each checked row overwrites the previous values, so with several rows checked the
            ' lowest one in the grid wins. With none checked, both properties stay empty.
            If dr.Cells(0).Value Then
                ReturnBibTag = dr.Cells("Tag_ID").Value.ToString
                ReturnBibTagDesc = dr.Cells("Tag_Detail").Value.ToString
            End If
        Next

        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub tsbSearchCate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSearchCate.Click
        SearchBibTag()
    End Sub

    Private Sub txtSearchTag_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSearchTag.KeyDown
        ' Enter runs the same search as the toolbar button.
        If e.KeyCode = Keys.Enter Then
            SearchBibTag()
        End If
    End Sub

    Private Sub SearchBibTag()
        '//เวลาที่ค้นหาจากกล่อง Search จะนำค่าที่ได้ตอนค้นหา bibtag
        '==============================================================================================
        '//ค้นหา Tag ตามข้อความที่ใส่ใน Search
        Me.dgvTag.Rows.Clear()

        '//เริ่มทำการ Search
        Dim searchText As String = Replace(Me.txtSearchTag.Text, "'", "''")
        If ManageType = "article" Then
            strSQL = "select TAGID, TAGNAME from LIB_SRLJTAG"
        Else
            strSQL = "select TAGID, TAGNAME from LIB_BIBTAG"
        End If
        ' Single quotes were doubled above, so text like O'Brien becomes O''Brien inside the SQL
        ' literal. TAGID is matched as typed, while TAGNAME is lowered on both sides for a
        ' case-insensitive match.
        strSQL &= " where TAGID like '%" & searchText & "%'"
        strSQL &= " or lower(TAGNAME) like '%" & (searchText).ToLower & "%'"
        strSQL &= " order by TAGID ASC"

        Dim db As New DbExecute
        dt = db.GetRows(strSQL)

        For Each row As DataRow In dt.Rows
            dgvTag.Rows.Add( _
                            False, _
                            row("TAGID").ToString, _
                            row("TAGNAME").ToString _
                            )
        Next
    End Sub

 
End Class
