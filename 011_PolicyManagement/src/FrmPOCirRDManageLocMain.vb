''' <summary>
''' Chooses the branch that becomes the main delivery branch (lib_nddlocation.mainlibflag) when
''' the current main branch leaves the resource-delivery branches: one of the others, ticked, is
''' made main on OK.
''' </summary>
Public Class FrmPOCirRDManageLocMain
    Inherits BelsaVik._inheritForm

    Friend ReadOnly lstLocation As New ListBox With {.Dock = DockStyle.Fill, .Name = "lstLocation"}
    Private ReadOnly ids As New List(Of String)
    Private ReadOnly pnlButton As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .FlowDirection = FlowDirection.RightToLeft, .Height = 36}
    Friend ReadOnly btnOK As New Button With {.Name = "btnOK", .AutoSize = True}
    Private ReadOnly btnCancel As New Button With {.Name = "btnCancel", .AutoSize = True}

    Public Sub New(ByVal nddLocation As DataTable, ByVal leavingLocationID As String)
        Text = getMessage("เลือกสาขาหลักแทน")
        Size = New Size(380, 320)
        StartPosition = FormStartPosition.CenterParent
        btnOK.Text = getMessage("ตกลง")
        btnCancel.Text = getMessage("ยกเลิก")
        For Each r As DataRow In nddLocation.Rows
            If r("locationid").ToString = leavingLocationID Then Continue For
            ids.Add(r("locationid").ToString)
            lstLocation.Items.Add(r("locationnamethai").ToString)
        Next
        If lstLocation.Items.Count > 0 Then lstLocation.SelectedIndex = 0
        pnlButton.Controls.AddRange({btnCancel, btnOK})
        pnlBackground.Controls.Add(lstLocation)
        pnlBackground.Controls.Add(New Label With {.Text = getMessage("กรุณาเลือกสาขาที่จะเป็นสาขาหลักแทน"), .Dock = DockStyle.Top, .Height = 24})
        pnlBackground.Controls.Add(pnlButton)
        AddHandler btnOK.Click, Sub() ChooseMain()
        AddHandler btnCancel.Click, Sub()
                                        DialogResult = DialogResult.Cancel
                                    End Sub
    End Sub

    Private Sub ChooseMain()
        If lstLocation.SelectedIndex < 0 Then
            MessageBox.Show(getMessage("กรุณาเลือกสาขาที่จะเป็นสาขาหลักแทน"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If
        If cirfunc.UpdateNDDLOCATION(ids(lstLocation.SelectedIndex), "1") Then DialogResult = DialogResult.OK
    End Sub
End Class
