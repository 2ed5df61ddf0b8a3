Imports CirCulationFunc
Public Class FrmPOCirRDManage

    Public Property DDTYPEID As String

    ''' <summary>
    ''' btOk_Click clears and refills ht after each save attempt through GetDtTypeData. It holds
    ''' DDTYPEID, the cost text without commas (DEFAULTCOST) and the checkbox state as "1" or "0"
    ''' (STATUSID).
    ''' </summary>
    Public Property ht As New Hashtable
    ''' <summary>
    ''' This value is compared with the checkbox's "1"/"0" flag. The cascade prompts and cascade
    ''' updates run only when the two differ, so the value should be set before OK is clicked.
    ''' </summary>
    Public Property defaultstatus As String

    Private Sub btOk_Click(sender As Object, e As EventArgs) Handles btOk.Click

        Try
            ' Thousands commas are removed before the pattern check. If the text fails the check,
            ' focus returns to the box and nothing is saved.
            If Not System.Text.RegularExpressions.Regex.IsMatch(tbDeSC.Text.Replace(",", ""), "^(\(?\+?[0-9]*\)?)?[0-9_\- \(\)]*$") Then
                tbDeSC.Focus()
                Return
            End If

            ' Every part of the pattern is optional, so empty text passes it. That is why length
            ' is checked separately.
            If tbDeSC.Text.Length = 0 Then
                tbDeSC.Focus()
                Return
            End If

            Dim tmpopenflag = ""
            If ckOpen.Checked Then
                tmpopenflag = "1"
            Else
                tmpopenflag = "0"
            End If
            ' Types "1", "2" and "3" cascade only when the open state changes. Type "1" asks for
            ' confirmation in both directions. Types "2" and "3" ask only when closing; opening
            ' them saves without a prompt.
            If DDTYPEID = "1" And defaultstatus <> tmpopenflag Then
                'file
                Dim msg As String = ""
                If tmpopenflag = "0" Then
                    msg = "ปิด"
                Else
                    msg = "เปิด"
                End If
                Dim msg2 = String.Format("การ{0} File จะส่งผลให้ประเภทการร้องขอ (Request) รูปแบบ File ถูก{1}ด้วย {2}ต้องการยืนยันหรือไม่", msg, msg, vbCrLf)
                If MessageBox.Show(msg2, "", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) <> DialogResult.Yes Then
                    Exit Sub
                End If
                'update class
                If tmpopenflag = "0" Then
                    UpdateNDDITEMCLASS("", "fileflag", tmpopenflag)
                    UpdateNDDLOCATION("", "filedelflag", tmpopenflag, "")
                End If
            ElseIf DDTYPEID = "2" And defaultstatus <> tmpopenflag Then
                'point
                Dim msg As String = ""
                If tmpopenflag = "0" Then
                    msg = "ปิด"
                    'update location
                    Dim msg2 = String.Format("การ{0} Point Delivery จะส่งผลให้กฎการให้บริการ Point Delivery {1}สำหรับสาขา ถูก{2}ด้วย ต้องการยืนยันหรือไม่", msg, vbCrLf, msg)
                    If MessageBox.Show(msg2, "", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) <> DialogResult.Yes Then
                        Exit Sub
                    End If
                    If tmpopenflag = "0" Then
                        ' Point links are deleted only if the location update returns True. They
                        ' are deleted for the ID list that GetNDDLOCATIONIDLIST returns.
                        If UpdateNDDLOCATION("", "pointdelflag", tmpopenflag, "0") Then
                            'delete ndd point link 
                            Dim tmplist As String = GetNDDLOCATIONIDLIST()
                            DelNDDPOINTLINKbyLocation(tmplist)
                        End If
                    End If
                Else
                    'ถ้าเปิดไม่ต้องถาม
                End If

            ElseIf DDTYPEID = "3" And defaultstatus <> tmpopenflag Then
                'home
                Dim msg As String = ""
                If tmpopenflag = "0" Then
                    msg = "ปิด"
                    Dim msg2 = String.Format("การ{0} Home Delivery จะส่งผลให้กฎการให้บริการ Home Delivery {1}สำหรับสาขา ถูก{2}ด้วย ต้องการยืนยันหรือไม่", msg, vbCrLf, msg)
                    If MessageBox.Show(msg2, "", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) <> DialogResult.Yes Then
                        Exit Sub
                    End If
                    If tmpopenflag = "0" Then
                        UpdateNDDLOCATION("", "homedelflag", tmpopenflag, "")
                    End If
                Else
                    'ถ้าเปิดไม่ต้องถาม
                End If
            End If

            ' The type row is saved for every type, including when no branch above ran. OK is set,
            ' which closes the modal dialog, only when UpdateNDDTYPE returns True. ht is refreshed
            ' either way.
            If UpdateNDDTYPE(DDTYPEID, tbDeSC.Text.Replace(",", ""), tmpopenflag) Then
                DialogResult = Windows.Forms.DialogResult.OK
            End If
            GetDtTypeData()
        Catch ex As Exception
            ' Any exception shows a fixed code prefix followed by the exception message, and the
            ' dialog stays open.
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", 3, 1, "1") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Sub btCancel_Click(sender As Object, e As EventArgs) Handles btCancel.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub
    ''' <summary>
    ''' ht is built from the current control values, not from what the database accepted.
    ''' </summary>
    Private Sub GetDtTypeData()
        With ht
            .Clear()
            .Add("DDTYPEID", DDTYPEID)
            .Add("DEFAULTCOST", tbDeSC.Text.Replace(",", ""))
            If ckOpen.Checked Then
                .Add("STATUSID", "1")
            Else
                .Add("STATUSID", "0")
            End If
        End With
    End Sub

    Private Sub tbDeSC_TextChanged(sender As Object, e As EventArgs) Handles tbDeSC.TextChanged
        Dim txt = tbDeSC.Text.Replace(",", "")
        Try
            ' For example, "1234567" goes through CInt and becomes "1,234,567", and the caret
            ' moves to the end. CInt throws on text such as "-", "()" or numbers beyond Integer
            ' range. The empty Catch then leaves the text as typed.
            If System.Text.RegularExpressions.Regex.IsMatch(txt, "^(\(?\+?[0-9]*\)?)?[0-9_\- \(\)]*$") Then
                tbDeSC.Text = Format(CInt(txt), "#,##0")
                tbDeSC.SelectionStart = tbDeSC.Text.Length
            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Row 2 is collapsed and the form shrinks by 35 pixels, and tbDeSC is hidden. btOk_Click still
    ''' validates tbDeSC.Text, so it works on whatever text the box holds.
    ''' </summary>
    Private Sub FrmPOCirRDManage_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.TableLayoutPanel1.RowStyles.Item(2).SizeType = SizeType.Absolute
        Me.TableLayoutPanel1.RowStyles.Item(2).Height = 0
        Me.Size = New Size(Me.Size.Width, Me.Size.Height - 35)
        tbDeSC.Visible = False
    End Sub
End Class
