''' <summary>
''' Shows processing results in two grids: setting either write-only property binds its list of
''' strings to the success or failure DataGridView, and the two can be set in any order. Failure
''' strings are split into a record ID and a message, and each grid fills its row-number column
''' while rows are painted.
''' </summary>
Public NotInheritable Class FrmGbResult
    'Formのプロパティ
    Private Const formID As Integer = 15

    ''' <summary>処理結果(成功)</summary>
    ''' <value>List</value>
    ''' <remarks>成功レコード・リスト</remarks>
    Public WriteOnly Property setResultSuccess As List(Of String)
        Set(lst As List(Of String))
            'Form表示
            Me.DispSuccess(lst)
        End Set
    End Property

    ''' <summary>処理結果(失敗)</summary>
    ''' <value>List</value>
    ''' <remarks>失敗レコード・リスト</remarks>
    Public WriteOnly Property setResultFailure As List(Of String)
        Set(lst As List(Of String))
            'Form表示
            Me.DispFailure(lst)
        End Set
    End Property

    ''' <summary>DataGridView 成功レコード表示</summary>
    ''' <param name="list"></param>
    ''' <remarks></remarks>
    Private Sub DispSuccess(ByVal list As List(Of String))
        ' Each string is wrapped in an anonymous object with a RecordID property, so the column
        ' can bind to it by property name.
        Dim listID = (From rec As String In list
                      Select New With {.RecordID = rec}).ToList
        'カラム：
        Me.ColSID.DataPropertyName = "RecordID"

        Me.dgvSuccess.DataSource = listID
    End Sub

    ''' <summary>DataGridView 失敗レコード表示</summary>
    ''' <param name="list"></param>
    ''' <remarks></remarks>
    Private Sub DispFailure(ByVal list As List(Of String))
        ' The split is at the first "!": "A01!bad date" gives RecordID "A01" and Message "bad
        ' date", and any later "!" stays in the message.
        Dim listRec = (From rec As String In list
                       Select New With {.RecordID = rec.Substring(0, rec.IndexOf("!"c)), .Message = rec.Substring(rec.IndexOf("!"c) + 1)}).ToList
        'カラム：
        Me.ColFID.DataPropertyName = "RecordID"
        Me.ColFMsg.DataPropertyName = "Message"


        Me.dgvFailure.DataSource = listRec
    End Sub

    ''' <summary>成功レコードの行番号設定</summary>
    ''' <remarks></remarks>
    Private Sub dgvSuccess_RowPrePaint(sender As Object, e As DataGridViewRowPrePaintEventArgs) Handles dgvSuccess.RowPrePaint
        ' The number is one-based with digit grouping, so row index 1233 shows "1,234". The cell
        ' is written only when its value differs, so a repaint does not reassign an unchanged
        ' value.
        If Not Equals(dgvSuccess.Rows(e.RowIndex).Cells(Me.ColSNo.Name).Value, (e.RowIndex + 1).ToString("#,##0")) Then dgvSuccess.Rows(e.RowIndex).Cells(Me.ColSNo.Name).Value = (e.RowIndex + 1).ToString("#,##0")
    End Sub
    ''' <summary>失敗レコードの行番号設定</summary>
    ''' <remarks></remarks>
    Private Sub dgvFailure_RowPrePaint(sender As Object, e As DataGridViewRowPrePaintEventArgs) Handles dgvFailure.RowPrePaint
        ' Same numbering rule as the success grid, applied to the failure grid's number column.
        If Not Equals(dgvFailure.Rows(e.RowIndex).Cells(Me.ColFNo.Name).Value, (e.RowIndex + 1).ToString("#,##0")) Then dgvFailure.Rows(e.RowIndex).Cells(Me.ColFNo.Name).Value = (e.RowIndex + 1).ToString("#,##0")
    End Sub

End Class
