' Edits one acquisition type policy: its Thai and English names, a description, option flags,
' which order fields are required or checked for duplicates, and optionally a pre-cataloguing MARC
' leader, 008 field and MARC/item subfield tables. The text of flagtpye picks the mode: "0"
' inserts a new policy, "2" updates the policy whose ID is in IDType, and any value other than "0"
' makes Load fetch that policy's stored MARC and item tables. The check boxes feed three 0/1 state
' fields and two slash-delimited strings built from control names, and btOK_Click passes all of
' them to ACQ_RECORD and then reads its GETError. The leader and 008 editors are loaded at run
' time from the Cataloging executable.
Imports BelsaVik
Imports BelsaVik.Database

Public Class DlgSetAcqTypePolicy
    ''' <summary>
    ''' Each is 1 while cbContinue, cbPrecat or cbSlashbudget respectively is checked and 0
    ''' otherwise; the values are passed unchanged to InsertTypePolicy and UpdataTypePolicy.
    ''' </summary>
    Dim stateckCon, stateckPre, stateckBudget As Integer
    Private formID As Integer = 301
    Dim acqRecord As New ACQ_RECORD
    ''' <summary>
    ''' MARC subfield and item tables for the policy, filled by Load in edit mode or by the MARC
    ''' dialog, and saved by btOK_Click only when cbPrecat is checked.
    ''' </summary>
    Property dtMarc As New DataTable
    Property dtItem As New DataTable
    Dim first As Boolean = False
    Private Sub DlgSetAcqTypePolicy_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' In insert mode there is nothing to load, and the pre-cataloguing panel stays disabled
        ' until cbPrecat is checked.
        If flagtpye.Text = "0" Then
            plPreCat.Enabled = False
            btOK.Enabled = False
        Else
            dtMarc = acqRecord.GetMarcSubfield(IDType.Text)
            dtItem = acqRecord.GetItemField(IDType.Text)
            ' The tick icon shows that at least one of the two tables already holds rows.
            If dtMarc.Rows.Count <> 0 Or dtItem.Rows.Count <> 0 Then
                iconMarc.BackgroundImage = New Bitmap(My.Resources.tick_circle)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Only non-empty tables are handed to DlgMarc21, so an empty table leaves that dialog with
    ''' whatever it starts with.
    ''' </summary>
    Private Sub btMarc_Click(sender As Object, e As EventArgs) Handles btMarc.Click
        Dim frmacqMarc21 As New DlgMarc21
        If IDType.Text <> "" Then
            Dim dtM As DataTable = dtMarc
            Dim dtitem2 As DataTable = dtItem
            If dtM IsNot Nothing Then
                If dtM.Rows.Count <> 0 Then
                    frmacqMarc21.datamarc = dtM
                End If
            End If


            If dtitem2 IsNot Nothing Then
                If dtitem2.Rows.Count <> 0 Then
                    frmacqMarc21.dataitem = dtItem
                End If
            End If

        End If
        If dtMarc IsNot Nothing Then
            If dtMarc.Rows.Count <> 0 Then
                frmacqMarc21.datamarc = dtMarc
            End If
        End If

        If dtItem IsNot Nothing Then
            If dtItem.Rows.Count <> 0 Then
                frmacqMarc21.dataitem = dtItem
            End If
        End If


        frmacqMarc21.FrmName = String.Format("MARC Field ({0})", tbNameThai.Text)
        frmacqMarc21.ShowDialog()
        ' Or evaluates both sides, so when only one result is Nothing both tables are still
        ' replaced and dtMarc or dtItem can become Nothing; the save paths test for Nothing before
        ' writing them.
        If frmacqMarc21.dt IsNot Nothing Or frmacqMarc21.dtitem IsNot Nothing Then
            dtMarc = frmacqMarc21.dt
            dtItem = frmacqMarc21.dtitem
            iconMarc.BackgroundImage = New Bitmap(My.Resources.tick_circle)
        End If
    End Sub

    Public Sub titleName(titname As String)
        lblTitle.Text = titname
    End Sub


    ''' <summary>
    ''' Maps a MARC 21 leader to a material type using leader/06 and leader/07; Mid is 1-based, so
    ''' characters 7 and 8 are those positions. With the default leader that cbPrecat writes,
    ''' characters 7 and 8 are "a" and "m", which gives Books. If no branch matches, mat keeps the
    ''' enum's default value.
    ''' </summary>
    Private Function getMattype(ldr As String) As BelsaVik.MatType
        Dim mat As BelsaVik.MatType
        Dim field6 As String = Mid(ldr, 7, 1)
        Dim field7 As String = Mid(ldr, 8, 1)
        If System.Text.RegularExpressions.Regex.IsMatch(field6, "[cdij]", System.Text.RegularExpressions.RegexOptions.IgnoreCase) = True Then
            mat = MatType.Music
        ElseIf System.Text.RegularExpressions.Regex.IsMatch(field6, "[ef]", System.Text.RegularExpressions.RegexOptions.IgnoreCase) = True Then
            mat = MatType.Maps
        ElseIf System.Text.RegularExpressions.Regex.IsMatch(field6, "[gkor]", System.Text.RegularExpressions.RegexOptions.IgnoreCase) = True Then
            mat = MatType.Visual
        ElseIf System.Text.RegularExpressions.Regex.IsMatch(field6, "[m]", System.Text.RegularExpressions.RegexOptions.IgnoreCase) = True Then
            mat = MatType.Electronics
        ElseIf System.Text.RegularExpressions.Regex.IsMatch(field6, "[p]", System.Text.RegularExpressions.RegexOptions.IgnoreCase) = True Then
            mat = MatType.Mixed
        ElseIf System.Text.RegularExpressions.Regex.IsMatch(field6, "[t]", System.Text.RegularExpressions.RegexOptions.IgnoreCase) = True Then
            mat = MatType.Manuscripts
        ElseIf System.Text.RegularExpressions.Regex.IsMatch(field6, "[a]", System.Text.RegularExpressions.RegexOptions.IgnoreCase) AndAlso System.Text.RegularExpressions.Regex.IsMatch(field7, "[acdm]", System.Text.RegularExpressions.RegexOptions.IgnoreCase) Then
            mat = MatType.Books
        ElseIf System.Text.RegularExpressions.Regex.IsMatch(field6, "[a]", System.Text.RegularExpressions.RegexOptions.IgnoreCase) AndAlso System.Text.RegularExpressions.Regex.IsMatch(field7, "[bis]", System.Text.RegularExpressions.RegexOptions.IgnoreCase) Then
            mat = MatType.MonographsSerial
        End If
        Return mat
    End Function

    Private Sub tbNameThai_TextChanged(sender As Object, e As EventArgs) Handles tbNameThai.TextChanged
        If tbNameThai.TextLength >= 0 Then
            btOK.Enabled = True
        ElseIf tbNameThai.TextLength <> 0 Then
            btOK.Enabled = False
        End If
    End Sub

    Private Sub tbPrecat_DoubleClick(sender As Object, e As EventArgs) Handles tbPrecat.DoubleClick
        ' The leader editor comes from Cataloging.exe in a Cataloging subfolder of the application
        ' directory, and its type is looked up as FrmLeader in that assembly's root namespace.
        Dim asm As System.Reflection.Assembly = System.Reflection.Assembly.LoadFrom(My.Application.Info.DirectoryPath + "\Cataloging\Cataloging.exe")
        Dim frmType As Type = asm.GetType(asm.GetName().Name + ".FrmLeader")
        ' IsAssignableFrom returns False when GetType found no such type, so a missing form simply
        ' does nothing here.
        Dim isLeader As Boolean = GetType(ItfCatLeader).IsAssignableFrom(frmType)
        If isLeader = True Then
            Dim itf As ItfCatLeader = DirectCast(Activator.CreateInstance(frmType), ItfCatLeader)
            Dim fm As Form = itf.getForm(tbPrecat.Text)
            If fm.ShowDialog() = DialogResult.OK Then
                ' The edited leader is copied back only when the editor closes with OK.
                tbPrecat.Text = itf.getValue
            End If
        End If
    End Sub

    Private Sub tb008_DoubleClick(sender As Object, e As EventArgs) Handles tb008.DoubleClick

        Dim asm As System.Reflection.Assembly = System.Reflection.Assembly.LoadFrom(My.Application.Info.DirectoryPath + "\Cataloging\Cataloging.exe")
        Dim frmType As Type = asm.GetType(asm.GetName().Name + ".Frm008")
        Dim isControlField As Boolean = GetType(ItfCatControlField).IsAssignableFrom(frmType)
        If isControlField = True Then
            Dim itf As ItfCatControlField = DirectCast(Activator.CreateInstance(frmType), ItfCatControlField)
            ' The 008 editor gets the material type derived from whatever leader is in tbPrecat at
            ' that moment, so the leader should be settled before the 008 is edited.
            Dim fm As Form = itf.getForm(tb008.Text, getMattype(tbPrecat.Text))
            If fm.ShowDialog() = DialogResult.OK Then
                tb008.Text = itf.getValue
            End If
        End If
    End Sub


    ''' <summary>
    ''' Turning pre-cataloguing on requires a Thai name first. Resetting Checked to False raises
    ''' this event again, which runs the Else branch and leaves the controls disabled.
    ''' </summary>
    Private Sub cbPrecat_CheckedChanged(sender As Object, e As EventArgs) Handles cbPrecat.CheckedChanged
        If cbPrecat.Checked = True Then
            If tbNameThai.TextLength = 0 Then
                MessageBox.Show(getMessage("โปรดระบุชื่อภาษาไทย"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                cbPrecat.Checked = False
            Else
                plPreCat.Enabled = True
                iconMarc.Visible = True
                stateckPre = 1
                ' These defaults overwrite any leader and 008 text already in the boxes each time
                ' the box is checked.
                tbPrecat.Text = "#####nam##22#####ua#4500"
                tb008.Text = "######|########th ########|##|||###tha#u"
                ' Language code becomes a required field, matching the language check that
                ' btOK_Click runs on the 008.
                ckLangcode.Checked = True
                btMarc.Enabled = True
            End If

        Else
            btMarc.Enabled = False
            iconMarc.Visible = False
            plPreCat.Enabled = False
            ckLangcode.Checked = False
            stateckPre = 0
        End If


    End Sub

    ''' <summary>
    ''' A continuing type forces the expiry date to be required and locks that box until cbContinue
    ''' is cleared.
    ''' </summary>
    Private Sub cbContinue_CheckedChanged(sender As Object, e As EventArgs) Handles cbContinue.CheckedChanged
        If cbContinue.Checked = True Then
            stateckCon = 1
            ckExpiredate.Checked = True
            ckExpiredate.Enabled = False
        Else
            stateckCon = 0
            ckExpiredate.Checked = False
            ckExpiredate.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' The budget option forces budget, net price and unit ID to be required and locks those boxes.
    ''' </summary>
    Private Sub cbSlashbudget_CheckedChanged(sender As Object, e As EventArgs) Handles cbSlashbudget.CheckedChanged
        If cbSlashbudget.Checked = True Then
            stateckBudget = 1
            ckBudget.Checked = True
            ckNetPrice.Checked = True
            ckUnitID.Checked = True
            ckBudget.Enabled = False
            ckNetPrice.Enabled = False
            ckUnitID.Enabled = False
        Else
            stateckBudget = 0
            ckBudget.Checked = False
            ckNetPrice.Checked = False
            ckUnitID.Checked = False
            ckBudget.Enabled = True
            ckNetPrice.Enabled = True
            ckUnitID.Enabled = True
        End If
    End Sub

    Private Sub btOK_Click(sender As Object, e As EventArgs) Handles btOK.Click
        Dim act As New DbExecute
        Dim sQuery As String = ""
        Dim sValues As String = ""
        ' Both field strings are built from the current check boxes before any validation.
        Dim stringnecessary As String = getCheckedNecessary()
        Dim stringDuplicate As String = getCheckedDuplicate()
        Dim af As String = ""
        Dim acqresult As New DataTable
        If tbNameThai.TextLength = 0 Then
            MessageBox.Show(getMessage("โปรดระบุชื่อภาษาไทย"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Else
            If cbPrecat.Checked Then
                ' Characters 36 to 38 of the 008 are the MARC 21 language code (008/35-37).
                ' LangcodeFlag returns that language's row, and an acqflag of "0" stops the save
                ' with a message naming the language.
                af = Mid(tb008.Text, 36, 3)
                acqresult = acqRecord.LangcodeFlag(af)
                If acqresult(0)("acqflag").ToString = "0" Then
                    MessageBox.Show(String.Format("Please check the language {0} in Policy", acqresult(0)("language").ToString))
                    Exit Sub
                End If
            End If
            If flagtpye.Text = "0" Then 'block insert

                ' In insert mode no ID is passed, so False means the Thai name is already used by
                ' some policy.
                If acqRecord.CheckTypeRepeat(tbNameThai.Text, "") = False Then
                    MessageBox.Show(getMessage("โปรดตรวจสอบชื่อภาษาไทย"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Else
                    If cbPrecat.Checked Then
                        acqRecord.InsertTypePolicy(tbNameThai.Text, tbNameEng.Text, tbDecription.Text, stateckCon, stateckPre, stateckBudget, tbPrecat.Text, tb008.Text, stringnecessary, stringDuplicate)
                        If dtMarc IsNot Nothing Then
                            ' On insert only the MARC subfield table is saved, and no type ID is
                            ' passed with it; the item table is not saved here.
                            acqRecord.MarcSubfield(dtMarc)
                        End If
                    Else
                        acqRecord.InsertTypePolicy(tbNameThai.Text, tbNameEng.Text, tbDecription.Text, stateckCon, stateckPre, stateckBudget, "", "", stringnecessary, stringDuplicate)
                    End If

                    If acqRecord.GETError <> "" Then
                        MessageBox.Show(String.Format("{0}.{1}.{2}.{3} ", "06", formID, 2, 1) + acqRecord.GETError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Else
                        MessageBox.Show("บันทึกข้อมูลเรียบร้อย")
                        Me.Close()
                    End If
                End If

            ElseIf flagtpye.Text = "2" Then 'insert new Marc
                ' The current ID is passed so that the policy being edited does not count as a
                ' repeat of its own name.
                If acqRecord.CheckTypeRepeat(tbNameThai.Text, IDType.Text) = False Then
                    MessageBox.Show(getMessage("โปรดตรวจสอบชื่อภาษาไทย"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Else
                    If cbPrecat.Checked Then
                        If dtMarc IsNot Nothing Then
                            ' MARC and item tables are written before the policy row itself is
                            ' updated.
                            acqRecord.MarcSubfield(dtMarc, IDType.Text)
                        End If
                        If dtItem IsNot Nothing Then
                            acqRecord.MarcItemfield(dtItem, IDType.Text)
                        End If
                        acqRecord.UpdataTypePolicy(IDType.Text, tbNameThai.Text, tbNameEng.Text, tbDecription.Text, stateckCon, stateckPre, stateckBudget, tbPrecat.Text, tb008.Text, stringnecessary, stringDuplicate)
                    Else
                        acqRecord.UpdataTypePolicy(IDType.Text, tbNameThai.Text, tbNameEng.Text, tbDecription.Text, stateckCon, stateckPre, stateckBudget, "", "", stringnecessary, stringDuplicate)
                    End If
                    If acqRecord.GETError <> "" Then
                        MessageBox.Show(String.Format("{0}.{1}.{2}.{3} ", "06", formID, 2, 1) + acqRecord.GETError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Else
                        ' Setting DialogResult closes the modal dialog and reports OK to the
                        ' caller; unlike the insert path, no confirmation message is shown.
                        Me.DialogResult = Windows.Forms.DialogResult.OK
                    End If
                End If
            End If
        End If
    End Sub

    Private Sub btCancel_Click(sender As Object, e As EventArgs) Handles btCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Builds the required-field list from control names with the two-character "ck" prefix
    ''' removed. For example, if only ckTitle and ckISN are checked, the result is "/Title/ISN/".
    ''' Renaming a check box therefore changes the value that is stored.
    ''' </summary>
    Function getCheckedNecessary() As String
        Dim s As String = ""
        Dim ss As String = "/"
        Const pre As Integer = 2

        If ckTitle.Checked Then
            s &= ss & ckTitle.Name.Substring(pre)
        End If
        If ckAuthor.Checked Then
            s &= ss & ckAuthor.Name.Substring(pre)
        End If
        If ckISN.Checked Then
            s &= ss & ckISN.Name.Substring(pre)
        End If
        If ckQuantity.Checked Then
            s &= ss & ckQuantity.Name.Substring(pre)
        End If
        If ckCoverPrice.Checked Then
            s &= ss & ckCoverPrice.Name.Substring(pre)
        End If
        If ckNetPrice.Checked Then
            s &= ss & ckNetPrice.Name.Substring(pre)
        End If
        If ckUnit.Checked Then
            s &= ss & ckUnit.Name.Substring(pre)
        End If
        If ckCopy.Checked Then
            s &= ss & ckCopy.Name.Substring(pre)
        End If
        If ckBudget.Checked Then
            s &= ss & ckBudget.Name.Substring(pre)
        End If
        If ckUnitID.Checked Then
            s &= ss & ckUnitID.Name.Substring(pre)
        End If
        If ckPrio.Checked Then
            s &= ss & ckPrio.Name.Substring(pre)
        End If
        If ckPublisher.Checked Then
            s &= ss & ckPublisher.Name.Substring(pre)
        End If
        If ckVendor.Checked Then
            s &= ss & ckVendor.Name.Substring(pre)
        End If
        If ckLangcode.Checked Then
            s &= ss & ckLangcode.Name.Substring(pre)
        End If
        If ckONum.Checked Then
            s &= ss & ckONum.Name.Substring(pre)
        End If
        If ckOEvi.Checked Then
            s &= ss & ckOEvi.Name.Substring(pre)
        End If
        If ckINum.Checked Then
            s &= ss & ckINum.Name.Substring(pre)
        End If
        If ckIEvi.Checked Then
            s &= ss & ckIEvi.Name.Substring(pre)
        End If
        If ckExpiredate.Checked Then
            s &= ss & ckExpiredate.Name.Substring(pre)
        End If
        If ckNote.Checked Then
            s &= ss & ckNote.Name.Substring(pre)
        End If
        If ckYear.Checked Then
            s &= ss & ckYear.Name.Substring(pre)
        End If
        If ckEdition.Checked Then
            s &= ss & ckEdition.Name.Substring(pre)
        End If
        If ckLocation.Checked Then
            s &= ss & ckLocation.Name.Substring(pre)
        End If
        If ckReason.Checked Then
            s &= ss & ckReason.Name.Substring(pre)
        End If

        ' The closing slash is always added, so with nothing checked the result is "/" rather than
        ' an empty string.
        s &= ss


        Return s
    End Function

    ''' <summary>
    ''' Builds the duplicate-check list the same way but strips the three-character "ckD" prefix, so
    ''' ckDAuthor contributes "Author". Unlike the required list, it returns an empty string when no
    ''' box is checked.
    ''' </summary>
    Function getCheckedDuplicate() As String
        Dim s As String = ""
        Dim ss As String = "/"
        Const pre As Integer = 3

        If ckDTitle.Checked Then
            s &= ss & ckDTitle.Name.Substring(pre)
        End If
        If ckDAuthor.Checked Then
            s &= ss & ckDAuthor.Name.Substring(pre)
        End If
        If ckDISN.Checked Then
            s &= ss & ckDISN.Name.Substring(pre)
        End If
        If s.Length <> 0 Then
            s &= ss
        End If

        Return s
    End Function

    ''' <summary>
    ''' One handler serves both boxes: each duplicate check that is on forces its field to be
    ''' required and locks it, and when cleared it unlocks that field but leaves it checked.
    ''' </summary>
    Private Sub ckDAuthor_CheckedChanged(sender As Object, e As EventArgs) Handles ckDAuthor.CheckedChanged, ckDISN.CheckedChanged
        If ckDAuthor.Checked Then
            ckAuthor.Checked = True
            ckAuthor.Enabled = False
        Else
            ckAuthor.Enabled = True
        End If

        If ckDISN.Checked Then
            ckISN.Checked = True
            ckISN.Enabled = False
        Else
            ckISN.Enabled = True
        End If
    End Sub
End Class
