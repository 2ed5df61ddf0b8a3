''' <summary>
''' Dialog that edits one request type's agreement text, cost rate, maximum total cost and
''' open/closed status. The OK click checks both amount boxes and, when the status of type 1, 2 or 3
''' differs from defaultstatus, warns the user before saving through cirfunc. After a successful
''' save it copies the values into ht for the caller to read. The Leave handlers reformat amounts
''' with thousands separators, so every check strips commas first. The caller must set DDREQTYPEID
''' and defaultstatus before showing the form, because the confirmation branches compare against
''' them.
''' </summary>
Public Class FrmPOCirRDManageReqType
    Inherits BelsaVik._inheritForm
    Public Property DDREQTYPEID As String
    ''' <summary>
    ''' Filled only by GetReqTypeData after a successful save, with DDREQTYPEID, DDAGREEMENT,
    ''' COSTRATE, MAXTOTALCOST and STATUSID.
    ''' </summary>
    Public Property ht As Hashtable = New Hashtable
    ''' <summary>
    ''' Compared with the "1"/"0" status from the checkbox to detect a status change.
    ''' </summary>
    Public Property defaultstatus As String

    Private Sub btReqOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btReqOK.Click

        Try

            Dim statusid As String = ""

            If ckReqOpen.Checked Then
                statusid = "1"
            Else
                statusid = "0"
            End If


            ' Commas are removed first, so the text must contain a decimal point: "1,234.50"
            ' becomes "1234.50" and passes, while "1234" fails. The Leave handler normally avoids
            ' that by appending ".00".
            If Not System.Text.RegularExpressions.Regex.IsMatch(tbxCRate.Text.Replace(",", ""), "^(\(?\+?[0-9]*\)?)?[.,][0-9_\- \(\)]*$") OrElse tbxCRate.Text.Length = 0 Then
                tbxCRate.Focus()
                Exit Sub
            End If


            If Not System.Text.RegularExpressions.Regex.IsMatch(tbxMTC.Text.Replace(",", ""), "^(\(?\+?[0-9]*\)?)?[.,][0-9_\- \(\)]*$") OrElse tbxMTC.Text.Length = 0 Then
                tbxMTC.Focus()
                Exit Sub
            End If


            ' Length limits count characters after comma removal, including the point. "1234.56"
            ' (7) passes for the cost rate, while "12345.67" (8) is refused and focus returns to
            ' the box.
            If tbxCRate.Text.Length = 0 Or tbxCRate.Text.Replace(",", "").Length > 7 Then
                tbxCRate.Focus()
                Exit Sub
            End If

            If tbxMTC.Text.Length = 0 Or tbxMTC.Text.Replace(",", "").Length > 9 Then
                tbxMTC.Focus()
                Exit Sub
            End If


            ' For type 3 the warning appears whether the status is opened or closed. Only closing
            ' writes fileflag, and answering No abandons the whole save.
            If DDREQTYPEID = "3" And Not defaultstatus = statusid Then

                Dim realfileflag As String = ""

                If statusid = "0" Then
                    realfileflag = "ปิด"
                Else
                    realfileflag = "เปิด"
                End If


                If MessageBox.Show(String.Format("การ{0} File จะส่งผลให้การจัดส่งรูปแบบ File ถูก{1}ด้วย {2}ต้องการยืนยันหรือไม่", realfileflag, realfileflag, vbNewLine), _
                             "", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = System.Windows.Forms.DialogResult.Yes Then

                    If statusid = "0" Then
                        cirfunc.UpdateNDDITEMCLASS("", "fileflag", statusid)
                    End If

                Else
                    Exit Sub
                End If

            ElseIf DDREQTYPEID = "2" And Not defaultstatus = statusid Then

                Dim realcopyflag As String = ""
                ' For types 2 and 1 only a close asks for confirmation, so reopening saves with no
                ' prompt and no item-class update.
                If statusid = "0" Then
                    realcopyflag = "ปิด"
                    If MessageBox.Show(String.Format("การ{0} Copy จะส่งผลให้กฎการใช้บริการ Copy สำหรับทรัพยากร ถูก{1}ด้วย ต้องการยืนยันหรือไม่", realcopyflag, realcopyflag), _
                                         "", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = System.Windows.Forms.DialogResult.Yes Then

                        If statusid = "0" Then
                            cirfunc.UpdateNDDITEMCLASS("", "copyflag", statusid)
                        End If

                    Else
                        Exit Sub
                    End If
                End If

            ElseIf DDREQTYPEID = "1" And Not defaultstatus = statusid Then
                Dim realitemflag As String = ""

                If statusid = "0" Then
                    realitemflag = "ปิด"

                    If MessageBox.Show(String.Format("การ{0} Real Item จะส่งผลให้กฎการใช้บริการ Real Item  สำหรับทรัพยากร ถูก{1}ด้วย ต้องการยืนยันหรือไม่", realitemflag, realitemflag), _
                                         "", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = System.Windows.Forms.DialogResult.Yes Then

                        If statusid = "0" Then
                            cirfunc.UpdateNDDITEMCLASS("", "realitemflag", statusid)
                        End If

                    Else
                        Exit Sub
                    End If
                End If


            End If


            ' Amounts are stored without commas. If the save returns False the dialog stays open
            ' and ht keeps its earlier contents.
            If cirfunc.UpdateNDDREQUESTTYPE(DDREQTYPEID, tbxAgr.Text, statusid, tbxCRate.Text.Replace(",", ""), tbxMTC.Text.Replace(",", "")) Then
                Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Else
                Exit Sub
            End If

            ' Refreshes ht only after the save succeeded, so the caller reads the stored values.
            GetReqTypeData()

        Catch ex As Exception
            ' Any exception, including from the save or the item-class update, shows a fixed code
            ' plus the message and leaves the dialog open.
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", 3, 1, "1") + vbNewLine + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End Try

        ' This is only reached after the save returned True, so the dialog returns OK only
        ' when the values were stored.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub btReqCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btReqCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub GetReqTypeData()

        ' Clearing is required because Hashtable.Add throws on a key that is already present.
        ht.Clear()
        ht.Add("DDREQTYPEID", DDREQTYPEID)
        ht.Add("DDAGREEMENT", tbxAgr.Text)
        ht.Add("COSTRATE", tbxCRate.Text.Replace(",", ""))
        ht.Add("MAXTOTALCOST", tbxMTC.Text.Replace(",", ""))

        If ckReqOpen.Checked = True Then
            ht.Add("STATUSID", "1")
        Else
            ht.Add("STATUSID", "0")
        End If


    End Sub

    Private Sub tbxCRate_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbxCRate.TextChanged

    End Sub

    Private Sub tbxMTC_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbxMTC.TextChanged

    End Sub

    Private Sub tbxCRate_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbxCRate.Leave
        Dim CRate As String = tbxCRate.Text.Replace(",", "")
        Try

            ' The first pattern matches text with a decimal point, and the second matches plain
            ' digits. In a culture with comma grouping, "1234.5" becomes "1,234.50" and "100"
            ' becomes "100.00".
            If System.Text.RegularExpressions.Regex.IsMatch(CRate, "^(\(?\+?[0-9]*\)?)?[.,][0-9_\- \(\)]*$") Then
                tbxCRate.Text = Format(CDec(CRate), "#,##0.00")
            ElseIf System.Text.RegularExpressions.Regex.IsMatch(CRate, "^(\(?\+?[0-9]*\)?)?[0-9_\- \(\)]*$") Then
                tbxCRate.Text = Format(CDec(CRate), "#,##0.00")
            End If

        Catch ex As Exception

        End Try

    End Sub

    Private Sub tbxMTC_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbxMTC.Leave
        Dim MTC As String = tbxMTC.Text.Replace(",", "")
        Try
            ' Same reformatting as the cost rate box, so "250000" becomes "250,000.00", which is 9
            ' characters once commas are removed and is therefore still accepted.
            If System.Text.RegularExpressions.Regex.IsMatch(MTC, "^(\(?\+?[0-9]*\)?)?[.,][0-9_\- \(\)]*$") Then
                tbxMTC.Text = Format(CDec(MTC), "#,##0.00")
            ElseIf System.Text.RegularExpressions.Regex.IsMatch(MTC, "^(\(?\+?[0-9]*\)?)?[0-9_\- \(\)]*$") Then
                tbxMTC.Text = Format(CDec(MTC), "#,##0.00")
            End If

        Catch ex As Exception

        End Try


    End Sub
End Class
