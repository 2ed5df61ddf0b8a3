' Lists the acquisition record types from LIB_ACQRECTYPE in a grid and lets the user add, edit and
' delete them. loadTypePolicy fills the grid and runs on Load and inside Refreshfrm, which every
' change path calls afterwards. Clicking the edit column copies the row's cell values into a
' DlgSetAcqTypePolicy. Clicking the delete column, or using the toolbar delete, calls
' acqRecord.DelectTypePolicy for each ID. Column 0 holds a per-row check box, and ckAll_Click and
' CellContentClick keep it in step with ckAll.
Imports BelsaVik.Database
Public Class frmSetAcqTypePolicy
    ''' <summary>
    ''' Part of the warning code shown when the type query throws, formatted as 06.302.1.1.
    ''' </summary>
    Dim formID As Integer = 302
    ''' <summary>
    ''' Shared by both delete paths, which treat a False result from DelectTypePolicy as "type still
    ''' in use".
    ''' </summary>
    Dim acqRecord As ACQ_RECORD = New ACQ_RECORD
    ''' <summary>
    ''' Mode marker: 0 for a new type, 2 for edit, 3 for delete and -1 for other column clicks. Only
    ''' 0 and 2 are sent to the dialog, as text in its flagtpye control.
    ''' </summary>
    Private flagbt As Integer
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
    ''' <summary>
    ''' Unchecks ckAll before reloading, so a select-all state never carries over to freshly loaded
    ''' rows.
    ''' </summary>
    Private Sub Refreshfrm()
        dgvTypePolicy.Rows.Clear()
        ckAll.Checked = False
        loadTypePolicy()
    End Sub

    Private Sub frmSetAcqTypePolicy_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        loadTypePolicy()
    End Sub

    ''' <summary>
    ''' Runs the query, then adds one grid row per record, showing the Complete16 image for each of
    ''' the three flags whose text is "1".
    ''' </summary>
    Public Sub loadTypePolicy()
        Dim dt As New DataTable
        Dim db As New DbExecute()
        Dim sql As String = ""
        Dim errX As String = ""
        Dim tyPolicy As ValueType.SetTypePolicy
        tyPolicy = New ValueType.SetTypePolicy
        Dim imgContinue As Bitmap
        Dim imgPreCat As Bitmap
        Dim imgSlash As Bitmap
        Dim ImgEdit As Bitmap
        Dim imgDel As Bitmap
        ' The three flag images set here are replaced on every row, so only ImgEdit and imgDel
        ' keep the bitmaps made here.
        imgContinue = New Bitmap(My.Resources.Noback)
        imgPreCat = New Bitmap(My.Resources.Noback)
        imgSlash = New Bitmap(My.Resources.Noback)
        ImgEdit = New Bitmap(My.Resources.GridEdit16)
        imgDel = New Bitmap(My.Resources.GridDelete16)

        dgvTypePolicy.Rows.Clear()
        ' If GetRows throws, a warning is shown and dt stays the empty table created above, so the
        ' loop adds nothing and the grid stays empty.
        Try
            sql = "SELECT * FROM LIB_ACQRECTYPE ORDER BY RECTYPENAMETHAI ASC"
            dt = db.GetRows(sql)
            errX = db.GetError
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 1, 1) + vbNewLine + errX, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try

        ' A flag counts as set only when its text is exactly "1". Any other value, including a
        ' DBNull that ToString turns into an empty string, shows the Noback image.
        For Each R As DataRow In dt.Rows
            If R("CONTINUEFLAG").ToString = "1" Then
                imgContinue = My.Resources.Complete16
            Else
                imgContinue = My.Resources.Noback
            End If
            If R("PRECATFLAG").ToString = "1" Then
                imgPreCat = My.Resources.Complete16
            Else
                imgPreCat = My.Resources.Noback
            End If
            If R("SLASHBUDGETFLAG").ToString = "1" Then
                imgSlash = My.Resources.Complete16
            Else
                imgSlash = My.Resources.Noback
            End If
            ' Ch is always False, so CStr stores the string "False" in the check column and every
            ' row starts unchecked.
            Dim Ch As Boolean = False
            ' One tyPolicy instance is refilled for each record, and its fields are passed to
            ' Rows.Add before the next record overwrites them.
            tyPolicy.RecTypeID = R("ACQRECTYPEID").ToString
            tyPolicy.NameThai = R("RECTYPENAMETHAI").ToString
            tyPolicy.NameEng = R("RECTYPENAMEENG").ToString
            tyPolicy.Decription = R("DESCRIPTION").ToString
            tyPolicy.ConFlag = R("CONTINUEFLAG").ToString
            tyPolicy.PreFlag = R("PRECATFLAG").ToString
            tyPolicy.BudFlag = R("SLASHBUDGETFLAG").ToString
            tyPolicy.setLeader = R("PRESETLEADER").ToString
            tyPolicy.set008 = R("PRESET008").ToString
            tyPolicy.Neccessary = R("NECESSARYFIELD").ToString
            tyPolicy.Duplicate = R("DUPCHECKFIELD").ToString


            ' The argument order fixes the column indexes: 0 is the check box, 1 to 7 are the ID,
            ' names, description and raw flags, 8 to 10 are the flag images, 11 to 14 are the
            ' presets and field lists, 15 is the edit image and 16 is the delete image. CellClick
            ' depends on 15 and 16.
            dgvTypePolicy.Rows.Add(CStr(Ch), tyPolicy.RecTypeID, tyPolicy.NameThai, tyPolicy.NameEng, tyPolicy.Decription, tyPolicy.ConFlag, tyPolicy.PreFlag, tyPolicy.BudFlag, imgContinue, imgPreCat, imgSlash,
                                   tyPolicy.setLeader, tyPolicy.set008, tyPolicy.Neccessary, tyPolicy.Duplicate, ImgEdit, imgDel)

        Next


    End Sub

    ''' <summary>
    ''' Sets column 0 of every row to ckAll's state. DoEvents lets the window repaint between rows,
    ''' and an empty grid returns at once.
    ''' </summary>
    Private Sub ckAll_Click(sender As Object, e As EventArgs) Handles ckAll.Click
        If dgvTypePolicy.RowCount > 0 Then
            Try
                Me.Cursor = Cursors.WaitCursor
                If ckAll.Checked Then
                    For row As Integer = 0 To dgvTypePolicy.RowCount - 1
                        dgvTypePolicy.Rows(row).Cells(0).Value = True
                        Application.DoEvents()
                    Next
                Else
                    For row As Integer = 0 To dgvTypePolicy.RowCount - 1
                        dgvTypePolicy.Rows(row).Cells(0).Value = False
                        Application.DoEvents()
                    Next
                End If
                Me.Cursor = Cursors.Default

            Catch ex As Exception
                MessageBox.Show("Error while checking all items", "", MessageBoxButtons.OK)
                Me.Cursor = Cursors.Default
            End Try
        Else
            Return
        End If

    End Sub

    ''' <summary>
    ''' Opens the edit dialog for column 15, or confirms and deletes for column 16. Clicks in any
    ''' other column only set flagbt to -1.
    ''' </summary>
    Private Sub dgvTypePolicy_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvTypePolicy.CellClick
        Dim Rowindex As Integer
        Dim Rowi As DataGridViewRow
        Dim titleName As String = ""
        Dim dlgSetTypePolicy As New DlgSetAcqTypePolicy
        Dim Neccessary As String = ""
        Dim Duplicate As String = ""
        Rowindex = e.RowIndex
        ' Header clicks report row index -1 and are ignored.
        If Not Rowindex = -1 Then
            Rowi = dgvTypePolicy.Rows(Rowindex)
            If e.ColumnIndex = 15 Then
                flagbt = 2
                dlgSetTypePolicy.flagtpye.Text = flagbt.ToString
                dlgSetTypePolicy.IDType.Text = Rowi.Cells("ColID").Value.ToString
                dlgSetTypePolicy.tbNameThai.Text = Rowi.Cells("ColTypeThai").Value.ToString
                dlgSetTypePolicy.tbNameEng.Text = Rowi.Cells("ColTypeEng").Value.ToString
                dlgSetTypePolicy.tbDecription.Text = Rowi.Cells("ColDecription").Value.ToString
                ' The dialog check boxes come from the raw flag text in columns 5 to 7, not from
                ' the images. The PreCat flag also enables or disables the plPreCat panel.
                If Rowi.Cells("ColConFlag").Value.ToString = "1" Then
                    dlgSetTypePolicy.cbContinue.Checked = True
                Else
                    dlgSetTypePolicy.cbContinue.Checked = False
                End If
                If Rowi.Cells("ColPreFlag").Value.ToString = "1" Then
                    dlgSetTypePolicy.cbPrecat.Checked = True
                    dlgSetTypePolicy.plPreCat.Enabled = True
                Else
                    dlgSetTypePolicy.cbPrecat.Checked = False
                    dlgSetTypePolicy.plPreCat.Enabled = False
                End If
                If Rowi.Cells("ColBudFlag").Value.ToString = "1" Then
                    dlgSetTypePolicy.cbSlashbudget.Checked = True
                Else
                    dlgSetTypePolicy.cbSlashbudget.Checked = False
                End If
                dlgSetTypePolicy.tbPrecat.Text = Rowi.Cells("ColPreLeader").Value.ToString
                dlgSetTypePolicy.tb008.Text = Rowi.Cells("ColPreset008").Value.ToString
                Neccessary = Rowi.Cells("ColNeccessary").Value.ToString
                Duplicate = Rowi.Cells("ColDuplicate").Value.ToString
                ' NECESSARYFIELD is searched for slash-wrapped tokens. For "/Author/ISN/", both
                ' "/Author/" and "/ISN/" are found, so ckAuthor and ckISN are checked. A token
                ' with no slash on both sides is not found. Boxes are only ever set to True here,
                ' so unmatched ones keep the dialog's default state.
                If InStr(Neccessary, "/Author/") > 0 Then
                    dlgSetTypePolicy.ckAuthor.Checked = True
                End If
                If InStr(Neccessary, "/ISN/") > 0 Then
                    dlgSetTypePolicy.ckISN.Checked = True
                End If
                If InStr(Neccessary, "/CoverPrice/") > 0 Then
                    dlgSetTypePolicy.ckCoverPrice.Checked = True
                End If
                If InStr(Neccessary, "/Unit/") > 0 Then
                    dlgSetTypePolicy.ckUnit.Checked = True
                End If
                If InStr(Neccessary, "/Copy/") > 0 Then
                    dlgSetTypePolicy.ckCopy.Checked = True
                End If
                If InStr(Neccessary, "/Prio/") > 0 Then
                    dlgSetTypePolicy.ckPrio.Checked = True
                End If
                If InStr(Neccessary, "/Langcode/") > 0 Then
                    dlgSetTypePolicy.ckLangcode.Checked = True
                End If
                If InStr(Neccessary, "/Publisher/") > 0 Then
                    dlgSetTypePolicy.ckPublisher.Checked = True
                End If
                If InStr(Neccessary, "/Vendor/") > 0 Then
                    dlgSetTypePolicy.ckVendor.Checked = True
                End If
                If InStr(Neccessary, "/ONum/") > 0 Then
                    dlgSetTypePolicy.ckONum.Checked = True
                End If
                If InStr(Neccessary, "/OEvi/") > 0 Then
                    dlgSetTypePolicy.ckOEvi.Checked = True
                End If
                If InStr(Neccessary, "/INum/") > 0 Then
                    dlgSetTypePolicy.ckINum.Checked = True
                End If
                If InStr(Neccessary, "/IEvi/") > 0 Then
                    dlgSetTypePolicy.ckIEvi.Checked = True
                End If
                If InStr(Neccessary, "/Expiredate/") > 0 Then
                    dlgSetTypePolicy.ckExpiredate.Checked = True
                End If
                If InStr(Neccessary, "/Note/") > 0 Then
                    dlgSetTypePolicy.ckNote.Checked = True
                End If
                If InStr(Neccessary, "/Year/") > 0 Then
                    dlgSetTypePolicy.ckYear.Checked = True
                End If
                If InStr(Neccessary, "/Edition/") > 0 Then
                    dlgSetTypePolicy.ckEdition.Checked = True
                End If
                If InStr(Neccessary, "/Location/") > 0 Then
                    dlgSetTypePolicy.ckLocation.Checked = True
                End If
                If InStr(Neccessary, "/Reason/") > 0 Then
                    dlgSetTypePolicy.ckReason.Checked = True
                End If
                ' dup
                If InStr(Duplicate, "/Title/") > 0 Then
                    dlgSetTypePolicy.ckDTitle.Checked = True
                End If
                If InStr(Duplicate, "/Author/") > 0 Then
                    dlgSetTypePolicy.ckDAuthor.Checked = True
                End If
                If InStr(Duplicate, "/ISN/") > 0 Then
                    dlgSetTypePolicy.ckDISN.Checked = True
                End If

                dlgSetTypePolicy.titleName("แก้ไขประเภทนโยบาย")
                dlgSetTypePolicy.ShowDialog()
                ' The grid reloads only when the dialog returns OK, so a cancelled edit keeps the
                ' current rows and check marks.
                If dlgSetTypePolicy.DialogResult = Windows.Forms.DialogResult.OK Then
                    Refreshfrm()
                End If
            ElseIf e.ColumnIndex = 16 Then
                flagbt = 3
                ' If the delete fails, a warning is shown and the grid is not reloaded.
                If MessageBox.Show(String.Format("คุณต้องการลบประเภท {0} หรือไม่", Rowi.Cells("ColTypeThai").Value.ToString), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    If acqRecord.DelectTypePolicy(Rowi.Cells("ColID").Value.ToString) = True Then
                        Refreshfrm()
                    Else
                        MessageBox.Show(String.Format("ประเภท {0} มีการใช้งานอยู่ ไม่สามารถลบรายการได้", Rowi.Cells("ColTypeThai").Value.ToString), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    End If
                End If
            Else
                flagbt = -1
            End If

        End If
        ' The dialog is created at the top of every click, so it is disposed here on all paths,
        ' including header clicks and delete clicks.
        dlgSetTypePolicy.Dispose()
    End Sub

    ''' <summary>
    ''' Opens the dialog in mode 0. The grid reloads whatever the dialog returns, unlike the edit
    ''' path.
    ''' </summary>
    Private Sub tsbNew_Click(sender As Object, e As EventArgs) Handles tsbNew.Click
        flagbt = 0
        Dim dlgSetTypePolicy As New DlgSetAcqTypePolicy
        dlgSetTypePolicy.titleName("เพิ่มประเภทนโยบาย")
        dlgSetTypePolicy.flagtpye.Text = flagbt.ToString()
        dlgSetTypePolicy.ShowDialog()
        dlgSetTypePolicy.Dispose()
        Refreshfrm()
    End Sub

    Private Sub tsDelete_Click(sender As Object, e As EventArgs) Handles tsDelete.Click
        Dim dlg As New DlgSelectType
        Dim CountRow As Integer
        Dim X As Integer
        ' This first pass counts the checked rows so that the confirmation is skipped when none
        ' are checked. The text is compared with "True": new rows hold the string "False", and
        ' toggled cells hold Booleans whose ToString is "True" or "False".
        For Each dr As DataGridViewRow In dgvTypePolicy.Rows
            If dr.Cells("ColCheck").Value.ToString = "True" Then
                CountRow = CountRow + 1
                X = dr.Index
            End If
        Next
        If CountRow = 0 Then
            MessageBox.Show("Please Select Row in Table")
        Else
            If MessageBox.Show("คุณต้องการลบประเภทรูปแบบการจัดซื้อ หรือไม่", "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                ' Each checked row is deleted on its own. A failure shows a warning and the loop
                ' goes on to the remaining rows, and the grid is reloaded once at the end.
                For Each dr As DataGridViewRow In dgvTypePolicy.Rows
                    If dr.Cells("ColCheck").Value.ToString = "True" Then
                        If Not acqRecord.DelectTypePolicy(dr.Cells("ColID").Value.ToString) Then
                            MessageBox.Show(String.Format("ประเภท {0} มีการใช้งานอยู่ ไม่สามารถลบรายการได้", dr.Cells("ColTypeThai").Value.ToString), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        End If
                    End If
                Next
                Refreshfrm()
            Else

            End If
        End If
    End Sub

    ''' <summary>
    ''' Toggles the check cell by hand on a content click in column 0. Convert.ToBoolean also parses
    ''' the "False" string stored at load time.
    ''' </summary>
    Private Sub dgvTypePolicy_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvTypePolicy.CellContentClick
        If e.RowIndex >= 0 Then
            If e.ColumnIndex = 0 Then
                If Convert.ToBoolean(dgvTypePolicy.Rows(e.RowIndex).Cells(0).Value) = True Then
                    dgvTypePolicy.Rows(e.RowIndex).Cells(0).Value = False
                Else
                    dgvTypePolicy.Rows(e.RowIndex).Cells(0).Value = True
                End If
            End If
        End If
        Dim chk As Boolean = True
        For Each r As DataGridViewRow In dgvTypePolicy.Rows
            ' EditedFormattedValue is read so that a cell still being edited counts with its
            ' pending state, not its committed Value.
            If Convert.ToBoolean(r.Cells("ColCheck").EditedFormattedValue) = False Then
                chk = False
                Exit For
            End If
        Next
        ' ckAll is checked only when every row is checked. An empty grid leaves chk True. Setting
        ' Checked in code does not raise ckAll.Click, so the rows are not rewritten here.
        ckAll.Checked = chk
    End Sub
End Class
