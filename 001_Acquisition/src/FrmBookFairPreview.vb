' Shows a table of book-fair acquisition rows in an editable grid where the user can edit, check,
' save and undo, and the form reports OK to the caller only after a save. The constructor passes
' the caller's table to Load_Data, which fills blank prices with zero and copies every row into
' the grid with formatted prices, then keeps a copy for Undo. Verify colours invalid cells red,
' and Save builds a new table from the grid cells that becomes the table exposed through
' _resourceDT and reloaded by the navigation buttons. saveFlag ties the steps together: Save sets
' it, Edit and Verify clear it, and Close and FormClosing need it set along with verifyFlag.
Imports BelsaVik
Imports ExcelDataReader
Imports System.Data.SqlClient


Public Class FrmBookFairPreview

    ''' <summary>
    ''' Used as the second part of the error code that Load_Data shows when it fails.
    ''' </summary>
    Dim formId As Integer = GlobalVar._FrmBookFairPreview
    ''' <summary>
    ''' The getter returns whatever myDT holds at the moment, so after a save the caller reads the
    ''' table rebuilt from the grid, and the setter ignores any value given to it.
    ''' </summary>
    Public Property _resourceDT As DataTable
        Get
            Return myDT
        End Get
        Set(value As DataTable)
        End Set
    End Property
    Dim myDT As New DataTable
    ''' <summary>
    ''' Copy of the input table taken after Load_Data has filled its blank prices, and reloaded by
    ''' Undo.
    ''' </summary>
    Dim tempDT As DataTable
    Dim pageRow As Integer
    Dim pageCount As Integer
    Dim rowCount As Integer
    Dim pageNo As Integer
    Dim verifyFlag As Boolean = True
    Dim saveFlag As Boolean = False

    Public Sub New(ByVal sdt As DataTable)

        InitializeComponent()

        cmbListNum.SelectedIndex = 0
        myDT = sdt
        tempDT = New DataTable
        ' Load_Data runs before the copy is taken, so the copy holds "0" where the input had blank
        ' PRICE or NET PRICE values.
        Load_Data(0, myDT)
        tempDT = sdt.Copy

        dgvResource.AllowUserToDeleteRows = True
        dgvResource.ReadOnly = False
    End Sub

    Private Sub Load_Data(ByVal page As Integer, ByVal gDT As DataTable)
        Try

            pageNo = page
            pageRow = cmbListNum.SelectedItem
            rowCount = gDT.Rows.Count
            ' Example: 45 rows at 20 per page gives Ceiling(2.25) = 3 pages, and an empty table
            ' gives 0 pages.
            pageCount = Math.Ceiling(rowCount / pageRow)

            dgvResource.Rows.Clear()
            Dim row As Integer = 0

            Dim cl As Integer = myDT.Columns.Count
            With gDT
                For i = 0 To .Rows.Count - 1
                    ' This writes into gDT itself, so a blank price becomes "0" in the caller's
                    ' table as well as in the grid, and CDbl below never sees an empty string.
                    If .Rows(i)("PRICE").ToString = "" Then
                        .Rows(i)("PRICE") = "0"
                    End If
                    If .Rows(i)("NET PRICE").ToString = "" Then
                        .Rows(i)("NET PRICE") = "0"
                    End If
                    ' The first grid cell starts as the text "False" and the second is a 1-based
                    ' row number; the remaining cells follow the order the grid columns expect.
                    dgvResource.Rows.Add(CStr(False),
                                         (i + 1).ToString,
                                         .Rows(i)("TITLE").ToString,
                                                       .Rows(i)("AUTHOR").ToString,
                                                       .Rows(i)("ISN").ToString,
                                                       .Rows(i)("EDITION").ToString,
                                                       .Rows(i)("YEAR").ToString,
                                                       .Rows(i)("UNIT").ToString,
                                                       .Rows(i)("QUANTITY").ToString,
                                                       CDbl(.Rows(i)("PRICE").ToString).ToString("#,##0.00"),
                                                       CDbl(.Rows(i)("NET PRICE").ToString).ToString("#,##0.00"),
                                                       .Rows(i)("PUBLISHER").ToString
                                                       )

                Next

            End With

            lblAllpage.Text = "/" & pageCount

            If pageCount > 1 Then
                txtPage.Text = pageNo + 1
                txtPage.Enabled = True
            Else
                txtPage.Text = pageNo + 1
                txtPage.Enabled = False
            End If
            'enable or disable ปุ่ม navigation
            If (pageNo = 0) Then
                btnFirst.Enabled = False
                btnPrev.Enabled = False
            Else
                btnFirst.Enabled = True
                btnPrev.Enabled = True
            End If
            ' Next and Last stay enabled while rows remain past the current page, for example 20 *
            ' (0 + 1) = 20 < 45 on the first page, but 20 * 3 = 60 is not below 45 on the last.
            If (pageRow * (pageNo + 1) < rowCount) Then
                btnLast.Enabled = True
                btnNext.Enabled = True
            Else
                btnLast.Enabled = False
                btnNext.Enabled = False
            End If

        Catch ex As Exception
            ' The error code reads "06", then the form id, then "1.1", followed by the exception
            ' text.
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 1, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub tsbSave_Click(sender As Object, e As EventArgs) Handles tsbSave.Click
        Try
            dgvResource.RowsDefaultCellStyle.BackColor = SystemColors.Window

            tsbSave.Enabled = False
            saveFlag = True

            Dim modiDT As DataTable = New DataTable

            'Add Datatable columns header Schema
            For Each col As DataGridViewColumn In dgvResource.Columns
                ' Column names come from the grid header texts, and Load_Data later looks columns
                ' up by name ("TITLE", "PRICE", and so on), so the headers must match those names
                ' for the reload below to work.
                modiDT.Columns.Add(col.HeaderText)
            Next

            'Add Rows data
            For Each row As DataGridViewRow In dgvResource.Rows

                Dim dr As DataRow = modiDT.NewRow
                For Each cell As DataGridViewCell In row.Cells
                    ' A cell holding Nothing throws here, and the catch block then turns saveFlag
                    ' off and enables Save again.
                    dr(cell.ColumnIndex) = cell.Value.ToString
                Next
                modiDT.Rows.Add(dr)
            Next


            ' myDT is still the same object the caller passed in, so this clears the caller's
            ' table; tempDT is a separate copy and keeps the original rows for Undo.
            myDT.Rows.Clear()
            myDT = modiDT
            _resourceDT = myDT

            Load_Data(0, myDT)


        Catch ex As Exception
            saveFlag = False
            tsbSave.Enabled = True
            MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        ' The data check comes first, so when both conditions fail the user sees only the data
        ' error message.
        If verifyFlag = False Then
            MessageBox.Show("ข้อมูลผิดพลาด", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If
        If saveFlag = False Then
            MessageBox.Show("โปรดบันทึกข้อมูลที่แก้ไขก่อน", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If

        DialogResult = DialogResult.OK
        Close()
    End Sub

    Private Sub tsbEdit_Click(sender As Object, e As EventArgs) Handles tsbEdit.Click
        ' Any edit after a save means the user must save again before Close will accept the form.
        saveFlag = False
        dgvResource.RowsDefaultCellStyle.BackColor = SystemColors.Window
        dgvResource.AllowUserToDeleteRows = True
        dgvResource.ReadOnly = False
        tsbSave.Enabled = True
        tsbVerify.Enabled = True
    End Sub

    Private Sub tsbUndo_Click(sender As Object, e As EventArgs) Handles tsbUndo.Click
        ' This only refills the grid, while myDT keeps the last saved table, so the navigation
        ' buttons still reload the saved data until the user saves again from the grid.
        Load_Data(0, tempDT)
        ' A fresh copy keeps the Undo source separate from the table just loaded, since Load_Data
        ' writes its zero fills into the table it is given.
        tempDT = tempDT.Copy
        tsbSave.Enabled = False
        tsbVerify.Enabled = False
    End Sub

    Private Sub tsbVerify_Click(sender As Object, e As EventArgs) Handles tsbVerify.Click
        ' Checking counts as a change that needs saving, so saveFlag is cleared and Save is
        ' enabled again.
        saveFlag = False
        tsbSave.Enabled = True

        dgvResource.ReadOnly = False

        Try
            'ตรวจสอบความถูกต้องของข้อมูลใน Acquisition
            With dgvResource
                For i = 0 To .Rows.Count - 1

                    ' Title and author fail when they are missing or empty, but ISN below fails
                    ' only when it is Nothing, so an empty ISN passes.
                    If .Rows(i).Cells("Coltitle").Value Is Nothing OrElse .Rows(i).Cells("Coltitle").Value.ToString = "" Then
                        .Rows(i).Cells("Coltitle").Style.BackColor = Color.Red
                    End If

                    If .Rows(i).Cells("Colauthor").Value Is Nothing OrElse .Rows(i).Cells("Colauthor").Value.ToString = "" Then
                        .Rows(i).Cells("Colauthor").Style.BackColor = Color.Red
                    End If

                    If .Rows(i).Cells("Colisn").Value Is Nothing Then
                        .Rows(i).Cells("Colisn").Style.BackColor = Color.Red
                    End If

                    If .Rows(i).Cells("Colquantity").Value Is Nothing Then
                        .Rows(i).Cells("Colquantity").Style.BackColor = Color.Red
                    Else
                        ' IsNumeric("") is False, so an empty quantity is also marked red here.
                        If Not IsNumeric(.Rows(i).Cells("Colquantity").Value.ToString) Then
                            .Rows(i).Cells("Colquantity").Style.BackColor = Color.Red
                        End If
                    End If

                    If .Rows(i).Cells("Colprice").Value Is Nothing OrElse .Rows(i).Cells("Colprice").Value.ToString = "" Then
                        .Rows(i).Cells("Colprice").Style.BackColor = Color.Red
                    Else
                        If Not IsNumeric(.Rows(i).Cells("Colprice").Value.ToString) Then
                            .Rows(i).Cells("Colprice").Style.BackColor = Color.Red
                        End If
                    End If

                    If .Rows(i).Cells("Colnetprice").Value Is Nothing OrElse .Rows(i).Cells("Colnetprice").Value.ToString = "" Then
                        .Rows(i).Cells("Colnetprice").Style.BackColor = Color.Red
                    Else
                        If Not IsNumeric(.Rows(i).Cells("Colnetprice").Value.ToString) Then
                            .Rows(i).Cells("Colnetprice").Style.BackColor = Color.Red
                        End If
                    End If
                Next

            End With

        Catch ex As Exception
        End Try
    End Sub

    'event click ปุ่ม navigation  #########################################################################
    Private Sub btnFirst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFirst.Click
        pageNo = 0
        Load_Data(pageNo, myDT)
    End Sub

    Private Sub btnPrev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrev.Click
        pageNo -= 1
        Load_Data(pageNo, myDT)
    End Sub

    Private Sub btnNext_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNext.Click
        pageNo += 1
        Load_Data(pageNo, myDT)
    End Sub

    Private Sub txtPage_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPage.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                Dim page As Integer
                If Not Integer.TryParse(txtPage.Text, page) Then Exit Sub
                Cursor = Cursors.WaitCursor
                ' The box shows 1-based numbers, so typing 3 loads page index 2.
                Load_Data(page - 1, myDT)
                Cursor = Cursors.Default
        End Select
    End Sub
    Private Sub txtPage_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPage.KeyPress
        Dim KeyAscii As Integer = Asc(e.KeyChar)
        ' Control characters (such as backspace and Enter) and Delete (127) pass through along
        ' with the digits, and every other key is discarded, so TryParse in KeyDown fails only on
        ' empty or oversized text.
        If KeyAscii >= 0 And KeyAscii <= 31 Then
            Exit Sub
        End If
        If KeyAscii >= Asc("0") And KeyAscii <= Asc("9") Then
            Exit Sub
        End If
        If KeyAscii = 127 Then
            Exit Sub
        End If
        e.Handled = True
    End Sub

    Private Sub btnLast_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnLast.Click
        ' With 3 pages this loads page index 2.
        pageNo = pageCount - 1
        Load_Data(pageNo, myDT)
    End Sub

    Private Sub cmbListNum_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbListNum.SelectedIndexChanged
        ' The constructor sets SelectedIndex before any rows are loaded, so this guard skips that
        ' early event when the grid is still empty.
        If dgvResource.RowCount = 0 Then Exit Sub
        pageNo = 0
        Load_Data(pageNo, myDT)
    End Sub
    ' ##########################################################################################################
    Private Sub FrmBookFairPreview_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' This runs on every close, including the title bar, so the caller sees OK only when the
        ' data is verified and saved.
        If verifyFlag AndAlso saveFlag Then
            DialogResult = DialogResult.OK
        Else
            DialogResult = DialogResult.Cancel
        End If
    End Sub
End Class
