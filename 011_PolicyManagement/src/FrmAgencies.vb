''' <summary>
''' Runs a dialog that adds, shows or edits one agency record, chosen by the mode given to the
''' constructor: 1 adds, 2 shows read-only and 3 edits. Refresh sets which fields can be edited. It
''' then either starts a blank Agenciese or loads the record named by KeyID through CurrentAgencies.
''' The parent agency id is kept in lsvAgencies.Tag, set on load or from the picker dialog, and the
''' list view shows that parent's ancestor chain. Saving copies the text boxes and the Tag into AG,
''' inserts or updates it, and returns OK on success.
''' </summary>
Public Class FrmAgencies
    Inherits BelsaVik._inheritForm

    Const Formid As Integer = 177
    ''' <summary>
    ''' Record being worked on; in edit mode SaveAgencies writes back the object that
    ''' CurrentAgencies loaded, so Refresh must run before saving.
    ''' </summary>
    Private AG As Agenciese
    ''' <summary>
    ''' 1 add, 2 view, 3 edit; with any other value Refresh sets nothing up and SaveAgencies saves
    ''' nothing.
    ''' </summary>
    Private mode As Integer
    Private KeyID As String
    Dim dtstatus As DataTable

    ''' <summary>
    ''' Only stores the arguments; nothing is loaded until Refresh runs, and KeyID is not used in
    ''' add mode.
    ''' </summary>
    Public Sub New(_KeyID As String, _mode As Integer)
        InitializeComponent()
        mode = _mode
        KeyID = _KeyID
    End Sub

    Public Overrides Sub Refresh()
        Select Case mode
            Case 1
                Me.Text = getMessage("เพิ่มหน่วยงาน")
                txtAgenInitTH.ReadOnly = False
                txtAgenInitEng.ReadOnly = False
                txtAgenTH.ReadOnly = False
                txtAgenEng.ReadOnly = False
                ' Add mode reads nothing from the store, and the Tag stays empty until a parent is
                ' picked.
                AG = New Agenciese()
                txtAgenTH.Select()
            Case 2
                Me.Text = getMessage("หน่วยงาน")
                txtAgenInitTH.ReadOnly = True
                txtAgenInitEng.ReadOnly = True
                txtAgenTH.ReadOnly = True
                txtAgenEng.ReadOnly = True
                btnsave.Enabled = False
                CurrentAgencies(KeyID)
            Case 3
                Me.Text = getMessage("แก้ไขหน่วยงาน")
                txtAgenInitTH.ReadOnly = False
                txtAgenInitEng.ReadOnly = False
                txtAgenTH.ReadOnly = False
                txtAgenEng.ReadOnly = False
                btnsave.Enabled = True
                CurrentAgencies(KeyID)
        End Select
    End Sub
    Private Sub CurrentAgencies(keyid As String)
        Try
            AG = New Agenciese(keyid)
            ' The chain is built only when the loaded record has a parent value, and the Tag keeps
            ' that id for the next save.
            If AG.ParentAGENCIES.ToString <> "" Then
                lsvAgencies.Items.Clear()
                lsvAgencies.Tag = AG.ParentAGENCIES
                Dim lst As List(Of String) = getHierachyAgenciesName(AG.ParentAGENCIES.ToString)
                ' The walk collects names from the parent up to the root, so reversing puts the
                ' root first.
                lst.Reverse()
                Dim space As String = "- "
                For Each ss As String In lst
                    Dim lstItem = New ListViewItem(space & ss)
                    lstItem.Tag = AG.ParentAGENCIES
                    lsvAgencies.Items.Add(lstItem)
                    ' Each deeper level gets two more leading spaces: "- A", "  - B", "    - C".
                    space = "  " & space
                Next
            End If
            txtAgenInitTH.Text = AG.InitialTH
            txtAgenInitEng.Text = AG.InitialEN
            txtAgenTH.Text = AG.NameTH
            txtAgenEng.Text = AG.NameEN
            ' No sorting keeps the root-to-leaf order that was just added.
            lsvAgencies.Sorting = SortOrder.None
        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FrmAgencies.Formid, 18, "0") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    ''' <summary>
    ''' Follows parent links, with getAgencyName returning {parent id, name}. For example, 12 gives
    ''' {"5","B"} and 5 gives {"0","A"}, so the result is [B, A] and the loop stops at parent "0".
    ''' </summary>
    Private Function getHierachyAgenciesName(ByVal agenciesid As String) As List(Of String)
        Dim temp As String() = {"", ""}
        Dim list As New List(Of String)
        While agenciesid <> "0"
            temp = Agenciese.getAgencyName(agenciesid)
            agenciesid = temp(0)
            list.Add(temp(1))
            temp = {"", ""}
        End While
        Return list
    End Function

    Private Sub btnsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsave.Click
        SaveAgencies()
    End Sub
    Private Sub SaveAgencies()
        Try
            If txtAgenTH.Text = "" Then
                MessageBox.Show(getMessage("กรุุณาระบุชื่อหน่วยงาน (ไทย)"))
                Exit Sub
            Else
                Select Case mode
                    Case 1
                        AG = New Agenciese()
                        Dim complete As Boolean = True
                        ' Looks for the trimmed Thai name under the chosen parent; an empty Tag
                        ' converts to 0 here, meaning top level.
                        Dim row As DataRow = Agenciese.checkDuplicate(txtAgenTH.Text.Trim, CType(lsvAgencies.Tag, Integer).ToString)
                        If IsNothing(row) = False Then
                            Dim str As String = ""
                            Dim str2 As String = row("statusid").ToString
                            Dim cmdr As DialogResult
                            Dim str3 As String = ""
                            ' A statusid of "0" leads to the recovery prompt and path; any other
                            ' status offers replacement.
                            If str2 = "0" Then
                                str = getMessage("มีชื่อหน่วยงาน " & txtAgenTH.Text.Trim & " อยู่ในสถานะลบ ต้องการกู้คืนหรือไม่")
                            Else
                                str = getMessage("มีชื่อหน่วยงาน " & txtAgenTH.Text.Trim & " อยู่ในสถานะปกติ ต้องการแทนที่หรือไม่")
                            End If
                            cmdr = MessageBox.Show(str, "", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                            If cmdr = Windows.Forms.DialogResult.Yes Then
                                If str2 = "0" Then
                                    If Agenciese.recovery(row("agenciesid").ToString) Then
                                        ' Recovery has already restored the existing record, so
                                        ' the write below is skipped while the dialog still
                                        ' returns OK.
                                        complete = False
                                        Me.DialogResult = Windows.Forms.DialogResult.OK
                                    End If
                                End If
                                ' For an active duplicate, loading the existing record makes
                                ' SetAgency overwrite it instead of adding a second one; answering
                                ' No keeps the fresh object.
                                AG = New Agenciese(row("agenciesid").ToString)
                            End If
                        End If
                        If complete = True Then
                            AG.NameTH = txtAgenTH.Text
                            AG.NameEN = txtAgenEng.Text
                            AG.InitialTH = txtAgenInitTH.Text
                            AG.InitialEN = txtAgenInitEng.Text
                            AG.ParentAGENCIES = CType(lsvAgencies.Tag, Integer)
                            If AG.SetAgency() Then
                                Me.DialogResult = Windows.Forms.DialogResult.OK
                            End If
                        End If
                    Case 3
                        AG.NameTH = txtAgenTH.Text
                        AG.NameEN = txtAgenEng.Text
                        AG.InitialTH = txtAgenInitTH.Text
                        AG.InitialEN = txtAgenInitEng.Text
                        ' The Tag holds either the loaded parent value or the picker's id string,
                        ' and CType converts both to Integer.
                        AG.ParentAGENCIES = CType(lsvAgencies.Tag, Integer)
                        If AG.UpdateAgency Then
                            Me.DialogResult = Windows.Forms.DialogResult.OK
                        End If
                End Select
            End If
        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FrmAgencies.Formid, 10, "0") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Sub btncancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btncancel.Click
        Me.Close()
    End Sub

    Private Sub btnSelectAgencies_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectAgencies.Click
        Me.Cursor = Cursors.WaitCursor
        Dim frm As New FrmTrvSearchAgencies()
        Dim strTitle As String = getMessage("กำหนดหน่วยงาน")
        frm.Text = strTitle
        Me.Cursor = Cursors.Default
        Select Case frm.ShowDialog

            Case DialogResult.OK
                ' A single-space value means nothing was chosen, which leaves the current parent
                ' and list unchanged.
                If frm.selectedNode <> " " Then
                    lsvAgencies.Items.Clear()
                    Dim str As String = frm.selectedNode
                    ' The id is stored as a string and only converted to Integer when saving.
                    lsvAgencies.Tag = str

                    Dim lst As List(Of String) = getHierachyAgenciesName(str)
                    lst.Reverse()
                    Dim space As String = "- "
                    For Each ss As String In lst
                        Dim lstItem = New ListViewItem(space & ss)
                        lstItem.Tag = str
                        lsvAgencies.Items.Add(lstItem)
                        space = "  " & space
                    Next
                End If
            Case DialogResult.Retry

        End Select

        ' A form shown with ShowDialog is not disposed when it closes, so it is released here
        ' explicitly.
        frm.Close()
        frm.Dispose()
    End Sub

End Class
