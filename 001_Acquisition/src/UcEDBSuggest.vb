' Sets the editability of the inputs from a mode string, fills a default reason text and loads a
' vendor combo box from a database query. The constructor calls ClearControl before Refresh.
' Refresh is overridden so that any call to it reloads the vendors. The add-publisher button opens
' a vendor dialog and reloads the list after an OK result, so a newly added vendor shows up in the
' combo.
Imports BelsaVik
Imports SolrNet
Imports SolrNet.Commands.Parameters
Public Class UcEDBSuggest
    Private formId As Integer = GlobalVar._UcEDBSuggest
    Dim strSQL As String = ""
    Dim _mode As GlobalVar.EditMode
    Dim objVendor As New Vendor

    Public Sub New(ByVal mode As String)
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        Select Case mode
            Case "new"
                _mode = GlobalVar.EditMode.New
            Case "edit"
                _mode = GlobalVar.EditMode.Edit
            Case "view"
                _mode = GlobalVar.EditMode.View
        End Select

        ' Only View and Edit change anything here, so New keeps the control states set in the
        ' designer.
        ClearControl(_mode)

        txtReason.Text = MessageLanguage.getMessage(Me.GetType(), "ประกอบการค้นคว้าข้อมูล")

        Refresh()
    End Sub

    Public Overrides Sub Refresh()

        Load_Vendor()

    End Sub

    Private Sub Load_Vendor()
        Try
            Dim db As New Database.DbExecute
            Dim dbData As New DataTable

            strSQL = objVendor.QueryEDBVendor("")

            dbData = db.GetRows(strSQL)

            ' An empty or missing result leaves the combo bound to whatever DataSource it already
            ' had.
            If (dbData Is Nothing OrElse dbData.Rows.Count = 0) Then


            Else

                cmbVendor.DataSource = dbData
                cmbVendor.DisplayMember = dbData.Columns("VDNAME").ToString
                cmbVendor.ValueMember = dbData.Columns("VDID").ToString
                ' After binding, the item whose value is "0" is selected.
                SelectValue(cmbVendor, "0")
            End If

        Catch ex As Exception
            ' The message starts with a code built from "06", formId and two fixed numbers, for
            ' example 06.formId.1.1, followed by the exception text.
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 1, 1) + vbNewLine + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub ClearControl(ByVal mode As GlobalVar.EditMode)

        If (mode = GlobalVar.EditMode.View) Then
            ' Only direct children of TableLayoutPanel10 are changed, so controls nested deeper
            ' keep their state.
            For Each obj As Control In TableLayoutPanel10.Controls
                If TypeOf obj Is TextBox Then
                    Dim txtbox As TextBox = obj
                    txtbox.BackColor = SystemColors.Control
                    txtbox.ReadOnly = True
                    txtbox.BorderStyle = BorderStyle.FixedSingle
                End If
                If TypeOf obj Is ComboBox Then
                    Dim combo As ComboBox = obj
                    combo.Enabled = False
                End If
                If TypeOf obj Is Button Then
                    Dim bt As Button = obj
                    bt.Enabled = False
                End If

            Next
        ElseIf (mode = GlobalVar.EditMode.Edit) Then
            For Each obj As Control In TableLayoutPanel10.Controls
                If TypeOf obj Is TextBox Then
                    Dim txtbox As TextBox = obj
                    txtbox.BackColor = SystemColors.Window
                    txtbox.ReadOnly = False
                    txtbox.BorderStyle = BorderStyle.Fixed3D
                End If
                If TypeOf obj Is ComboBox Then
                    Dim combo As ComboBox = obj
                    combo.Enabled = True
                End If
                If TypeOf obj Is Button Then
                    Dim bt As Button = obj
                    bt.Enabled = True
                End If
            Next
        End If
    End Sub

    Private Sub btnAddPublisher_Click(sender As System.Object, e As System.EventArgs) Handles btnAddPublisher.Click
        ' Using disposes the dialog, and vendors are reloaded only when it closes with OK.
        Using frm As New FrmAddVendor(False, False, False, False, False, True)

            If frm.ShowDialog = DialogResult.OK Then
                Load_Vendor()
            End If
        End Using
    End Sub

End Class
