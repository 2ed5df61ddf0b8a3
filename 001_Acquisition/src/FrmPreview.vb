' Shows a table of resource rows in a grid for the user to review and pick from. Titles that occur
' more than once get a "** " prefix, blank prices become zero, and rows whose ColIsRepeat cell
' comes back true from AcqSuggestionClass are shaded pink. The constructor keeps the given table
' and fills the grid; the OK button appears only for the order type. OK rebuilds myDT from the
' checked rows and returns DialogResult.OK, while Close returns Retry. The select-all box and the
' grid's click handlers keep CkbAll and the first column in step.
Imports System.Data.OleDb
Imports System.IO.IsolatedStorage
Imports BelsaVik
Public Class FrmPreview
    Private myDT As New DataTable
    Enum PreviewType

        order
        resource
    End Enum
    Private pageRow As Integer ''จำนวนแถวจำลองของแต่ละหน้า
    Private pageCount As Integer ''จำนวนหน้า
    Private rowCount As Integer ''จำนวนแถวข้อมูล
    Private pageNo As Integer ''หน้าปัจจุบัน
    Private verifyFlag As Boolean = True ''ตรวจสอบความถูกต้องของข้อมูลในไฟล์
    ''' <summary>
    ''' Returns myDT, which is the caller's own table until OK replaces it with a new table holding
    ''' only the checked rows.
    ''' </summary>
    Public Property _resourceDT As DataTable
        Get
            Return myDT
        End Get
        Set(ByVal value As DataTable)
        End Set
    End Property

    Private saveFlag As Boolean = False

    Public Sub New(ByVal sdt As DataTable, ByVal type As PreviewType)

        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        myDT = New DataTable
        ' myDT and sdt are the same object, so the title prefixes and zeroed prices written by
        ' Load_Data also appear in the caller's table.
        myDT = sdt
        Load_Data(0, sdt)
        Select Case type
            Case PreviewType.order
                btnOK.Visible = True
            Case Else
                btnOK.Visible = False
        End Select
    End Sub

    Private Sub Load_Data(ByVal page As Integer, ByVal gDT As DataTable)
        ' Groups rows by TITLE and keeps only groups with more than one row. For example, two rows
        ' titled "Algebra" both become "** Algebra", and a title that occurs once is left
        ' unchanged.
        Dim grps = From row In gDT Group By title = row.Field(Of String)("TITLE") Into DupTitles = Group Where DupTitles.Count > 1 Select DupTitles

        For Each grp In grps
            For Each x In grp
                x("TITLE") = "** " & x.Field(Of String)("TITLE")
            Next
        Next


        Dim acqSug As New AcqSuggestionClass
        pageNo = page
        rowCount = gDT.Rows.Count
        dgvResource.Rows.Clear()
        Dim i As Integer = 0
        Dim I2 As Integer = myDT.Columns.Count


        With gDT
            For c As Integer = 0 To .Rows.Count - 1
                ' A blank PRICE or NET PRICE is set to "0" so the Double conversion below has a
                ' number to parse. For example, "" becomes "0.00" and "1500" becomes "1,500.00".
                If .Rows(c)("PRICE").ToString = "" Then
                    .Rows(c)("PRICE") = "0"
                End If
                If .Rows(c)("NET PRICE").ToString = "" Then
                    .Rows(c)("NET PRICE") = "0"
                End If
                ' CheckRepeat is called for each row before that row is added, so _RepeatNote and
                ' _isRepeat describe the current row when the grid row is built.
                acqSug.CheckRepeat(.Rows(c)("TITLE").ToString, .Rows(c)("AUTHOR").ToString, .Rows(c)("ISN").ToString, .Rows(c)("YEAR").ToString, .Rows(c)("EDITION").ToString, "")
                ' The first cell starts as the string "False", and the second holds a one-based
                ' row number.
                dgvResource.Rows.Add(CStr(False), (c + 1).ToString, .Rows(c)("TITLE").ToString, .Rows(c)("AUTHOR").ToString, .Rows(c)("ISN").ToString, .Rows(c)("EDITION").ToString,
                                     .Rows(c)("YEAR").ToString, .Rows(c)("UNIT").ToString, .Rows(c)("QUANTITY").ToString, CType(.Rows(c)("PRICE").ToString, Double).ToString("#,##0.00"), CType(.Rows(c)("NET PRICE").ToString, Double).ToString("#,##0.00"), .Rows(c)("PUBLISHER").ToString, acqSug._RepeatNote, acqSug._isRepeat)
            Next

        End With
        ' Shading runs only after every row has been added, and it reads each row's ColIsRepeat
        ' cell.
        For x As Integer = 0 To dgvResource.Rows.Count - 1

            If CBool(dgvResource.Rows(x).Cells("ColIsRepeat").Value) Then

                dgvResource.Rows(x).DefaultCellStyle.BackColor = Color.LightPink


            End If
        Next
    End Sub
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        myDT = New DataTable
        ' Column names come from the grid headers, so the returned table is keyed by header text
        ' rather than by the source column names.
        For Each col As DataGridViewColumn In dgvResource.Columns
            myDT.Columns.Add(col.HeaderText)
        Next
        For Each row As DataGridViewRow In dgvResource.Rows
            ' Compares text, so both the initial string "False" and the Boolean values set by the
            ' other handlers work here, because True.ToString gives "True".
            If row.Cells("ColCheck").Value.ToString = "True" Then
                Dim nRow As DataRow = myDT.NewRow
                For Each cell As DataGridViewCell In row.Cells
                    nRow(cell.ColumnIndex) = cell.Value.ToString
                Next
                myDT.Rows.Add(nRow)
            End If
        Next
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        ' Retry tells the caller the dialog was closed without confirming a selection.
        Me.DialogResult = Windows.Forms.DialogResult.Retry
        Me.Close()
    End Sub

    Private Sub CkbAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CkbAll.Click
        If dgvResource.RowCount > 0 Then
            Try
                Me.Cursor = Cursors.WaitCursor
                If CkbAll.Checked Then

                    For i As Integer = 0 To dgvResource.RowCount - 1
                        dgvResource.Rows(i).Cells(0).Value = True
                        ' DoEvents lets the form repaint while each row's first cell is set.
                        Application.DoEvents()
                    Next

                Else
                    For i As Integer = 0 To dgvResource.RowCount - 1
                        dgvResource.Rows(i).Cells(0).Value = False
                        Application.DoEvents()
                    Next

                End If


                Me.Cursor = Cursors.Default
            Catch EX As Exception
                MessageBox.Show("Error while checking all items", "", MessageBoxButtons.OK)
                Me.Cursor = Cursors.Default
            End Try
        Else

        End If
    End Sub

    ''' <summary>
    ''' A click anywhere in the grid flips the check cell of the current row.
    ''' </summary>
    Private Sub dgvResource_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvResource.Click
        If dgvResource.RowCount > 0 Then
            If CBool(dgvResource.CurrentRow.Cells("ColCheck").Value) Then
                dgvResource.CurrentRow.Cells("ColCheck").Value = False
            Else
                dgvResource.CurrentRow.Cells("ColCheck").Value = True

            End If

        Else

        End If
    End Sub

    Private Sub dgvResource_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvResource.CellContentClick
        'column check changed
        Try
            Me.Cursor = Cursors.WaitCursor

            ' EndEdit commits the pending checkbox edit so the Value read below shows the new
            ' state.
            dgvResource.EndEdit()

            If dgvResource.Rows.Count > 0 Then
                Dim checkCount As Integer = 0
                If CkbAll.Checked Then


                    ' While CkbAll is checked, the first row that is empty or unchecked clears
                    ' CkbAll and ends the handler.
                    For j As Integer = 0 To dgvResource.RowCount - 1

                        If dgvResource.Rows(j).Cells(0).Value Is Nothing Then
                            CkbAll.Checked = False
                            Me.Cursor = Cursors.Default
                            Exit Sub

                        ElseIf Not CBool(dgvResource.Rows(j).Cells(0).Value) Then
                            CkbAll.Checked = False
                            Me.Cursor = Cursors.Default
                            Exit Sub
                        End If

                    Next
                ElseIf Not CkbAll.Checked Then


                    ' While CkbAll is unchecked, checked rows are counted, empty cells are skipped
                    ' without counting, and the first unchecked row ends the handler. For example,
                    ' three rows that are all checked give checkCount = 3, which equals the row
                    ' count, so CkbAll is checked. A single empty cell keeps the count short, so
                    ' CkbAll stays unchecked.
                    For j As Integer = 0 To dgvResource.RowCount - 1

                        If dgvResource.Rows(j).Cells(0).Value Is Nothing Then
                            GoTo nextLoop

                        ElseIf Not CBool(dgvResource.Rows(j).Cells(0).Value) Then
                            Me.Cursor = Cursors.Default
                            Exit Sub

                        ElseIf CBool(dgvResource.Rows(j).Cells(0).Value) Then
                            checkCount += 1

                        End If

nextLoop:
                    Next
                    If checkCount = dgvResource.Rows.Count Then CkbAll.Checked = True

                End If
            Else

            End If
            Me.Cursor = Cursors.Default
        Catch ex As Exception

            Me.Cursor = Cursors.Default


        End Try

    End Sub

End Class
