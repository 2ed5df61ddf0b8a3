''' <summary>
''' Lets the user tick item classes in a grid and enter one numeric rate that is applied to every
''' ticked class. The rate and class rows end up in dtrate, which the caller reads after the dialog
''' returns OK. The constructor fills the grid from the passed table and builds dtrate from that
''' table's schema. The OK handler validates the input, then adds one row per ticked class.
''' </summary>
Public Class frmInsureRate

    Private Const FormID As Integer = 108
    Dim dtitemclass As DataTable
    Public dtrate As DataTable


    Sub New(ByVal dt As DataTable)
        InitializeComponent()
        dtitemclass = dt
        ' Clone copies only the schema, so dtrate starts empty; without itemclassname, its
        ' remaining columns must match the positional id-then-rate rows added on OK.
        dtrate = dtitemclass.Clone
        dtrate.Columns.Remove("itemclassname")
        Load_Itemclass()
    End Sub


    Sub Load_Itemclass()
        For Each dr As DataRow In dtitemclass.Rows
            dgvItemclass.Rows.Add(New Object() {False, dr("itemclassname").ToString(), dr("itemclassid").ToString()})
        Next
    End Sub
    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click

        If txtInsureallItemclass.Text.Trim = "" Then
            MessageBox.Show("กรุณาระบุอัตราค่ามัดจำ")
            Exit Sub
        Else
            Dim rate As Double
            Try
                rate = CDbl(txtInsureallItemclass.Text.Trim)
            Catch ex As Exception
                MessageBox.Show("กรุณาระบุอัตราค่ามัดจำให้ถูกต้อง " & vbCrLf & ex.Message)
                Exit Sub
            End Try

            Dim listItemclassid As New List(Of String)
            For Each dr As DataGridViewRow In dgvItemclass.Rows
                If CType(dr.Cells("colcheck").Value, Boolean) = True Then
                    listItemclassid.Add(dr.Cells("colitemclassid").Value.ToString)
                End If
            Next
            If listItemclassid.Count = 0 Then

                MessageBox.Show("กรุณาระบุประเภททรัพยากร")
                Exit Sub
            End If

            For Each dr As DataGridViewRow In dgvItemclass.Rows
                If CType(dr.Cells("colcheck").Value, Boolean) = True Then
                    dtrate.Rows.Add(New Object() {dr.Cells("colitemclassid").Value.ToString(), rate})
                End If
            Next
        End If

        ' Reached only after validation passes.
        Me.DialogResult = DialogResult.OK

    End Sub
    Private Sub textbox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtInsureallItemclass.KeyPress

        Dim charIsNum As Short
        charIsNum = Asc(e.KeyChar)
        ' Handled=True discards the key; digits (48–57), backspace (8), Enter (13) and period (46)
        ' pass.
        e.Handled = CheckDigitOnly(charIsNum)
    End Sub

    Function CheckDigitOnly(ByVal index As Integer) As Boolean
        Select Case index
            Case 48 To 57
                Return False
            Case 8, 13
                Return False
            Case 46
                Return False
            Case Else
                Return True

        End Select
    End Function

End Class
