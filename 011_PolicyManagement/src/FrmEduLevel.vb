''' <summary>
''' A dialog for adding, viewing or editing one education level record through the Edulevel class,
''' with the behaviour chosen by the mode passed to the constructor. Refresh sets the caption and
''' which text boxes are editable, and in view or edit mode loads the record for KeyID into the four
''' boxes. The save button calls SaveEduLevel, which either builds a new Edulevel or writes the
''' boxes back into the loaded one. Failures are caught and shown with a code built from Formid.
''' </summary>
Public Class FrmEduLevel
    Inherits BelsaVik._inheritForm
    ''' <summary>
    ''' Formid is the second part of this form's error codes.
    ''' </summary>
    Const Formid As Int32 = 80

#Region " Varaibles  "
    ''' <summary>
    ''' Shared by CurrentEduLevel and SaveEduLevel: in mode 3, saving updates the instance that the
    ''' load created.
    ''' </summary>
    Dim EL As Edulevel
    Dim mode As Integer
    Dim KeyID As String
#End Region

    ''' <summary>
    ''' Only stores the key and mode, and loads nothing. Refresh does the mode setup.
    ''' </summary>
    Public Sub New(ByVal _KeyID As String, ByVal _mode As Integer)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        mode = _mode
        KeyID = _KeyID
    End Sub

    Public Overrides Sub Refresh()

        MyBase.Refresh()

        ' Mode 1 adds, 2 views read-only, 3 edits. Any other value leaves the form unchanged.
        Select Case mode
            Case 1
                Me.Text = MyBase.getMessage("เพิ่มระดับการศึกษา")
                txtEduLevelTH.ReadOnly = False
                txtEduLevelEng.ReadOnly = False
                txtEduLevelInitTH.ReadOnly = False
                txtEduLevelInitEng.ReadOnly = False
            Case 2
                Me.Text = MyBase.getMessage("ข้อมูลระดับการศึกษา")
                txtEduLevelTH.ReadOnly = True
                txtEduLevelEng.ReadOnly = True
                txtEduLevelInitTH.ReadOnly = True
                txtEduLevelInitEng.ReadOnly = True
                ' With save hidden, SaveEduLevel cannot be reached in mode 2.
                btnEduLevelSave.Visible = False
                CurrentEduLevel(KeyID)
            Case 3
                Me.Text = MyBase.getMessage("แก้ไขระดับการศึกษา")
                txtEduLevelTH.ReadOnly = False
                txtEduLevelEng.ReadOnly = False
                txtEduLevelInitTH.ReadOnly = False
                txtEduLevelInitEng.ReadOnly = False
                CurrentEduLevel(KeyID)
            Case 4

        End Select
    End Sub

    ''' <summary>
    ''' Builds Edulevel from the key and copies its Thai and English initials and names into the
    ''' boxes.
    ''' </summary>
    Private Sub CurrentEduLevel(ByVal keyid As String)
        Try
            EL = New Edulevel(keyid)
            Me.txtEduLevelInitTH.Text = EL.InitialTH
            Me.txtEduLevelInitEng.Text = EL.InitialEN
            Me.txtEduLevelTH.Text = EL.NameTH
            Me.txtEduLevelEng.Text = EL.NameEN

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FrmEduLevel.Formid, 1, "0") & vbCrLf & ex.Message, _
                            "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub SaveEduLevel()
        Try
            ' Only the Thai name is required, and the other three boxes may be empty.
            If Me.txtEduLevelTH.Text = "" Then
                MessageBox.Show(MyBase.getMessage("กรุุณาระบุระดับการศึกษา (ไทย)"))
                Me.txtEduLevelTH.Select()
                Exit Sub
            End If

            If mode = 1 Then
                EL = New Edulevel
                EL.NameTH = Me.txtEduLevelTH.Text
                EL.NameEN = Me.txtEduLevelEng.Text
                EL.InitialTH = Me.txtEduLevelInitTH.Text
                EL.InitialEN = Me.txtEduLevelInitEng.Text
                ' DialogResult is set only when the save call returns True, so a failed save keeps
                ' the dialog open.
                If EL.SetEduLevel Then
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                End If
            ElseIf mode = 3 Then
                ' No new object is made here, because the update goes through the EL loaded in
                ' Refresh.
                EL.NameTH = Me.txtEduLevelTH.Text
                EL.NameEN = Me.txtEduLevelEng.Text
                EL.InitialTH = Me.txtEduLevelInitTH.Text
                EL.InitialEN = Me.txtEduLevelInitEng.Text
                If EL.UpdateEduLevel Then
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                End If

            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FrmEduLevel.Formid, 2, "0") & vbCrLf & ex.Message, _
                            "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

    End Sub
    Private Sub btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEduLevelSave.Click
        SaveEduLevel()
    End Sub

    Private Sub btnEduLevelClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEduLevelClose.Click
        Me.Close()
    End Sub

    Private Sub txtTH_GotFocus(sender As System.Object, e As System.EventArgs) Handles txtEduLevelTH.GotFocus, _
                                                                                        txtEduLevelInitTH.GotFocus
        ' Thai-text boxes pass "T", and the English boxes below pass "E".
        ChangeKeyBoard("T")
    End Sub

    Private Sub txtEn_GotFocus(sender As System.Object, e As System.EventArgs) Handles txtEduLevelInitEng.GotFocus, _
                                                                                        txtEduLevelEng.GotFocus
        ChangeKeyBoard("E")
    End Sub
End Class
