' Drives the record-type-dependent part of the record entry dialog. MarkNec reads the chosen
' type's row from dtType into the _SBudget, _TypeNec, _TypeCon, _TypeDup, _TypePre and _Pre008
' fields, then shows the required-field markers, sets the language and enables the form. NecCheck
' and DupCheck run before a save and read those same fields, so MarkNec must have run for the
' current type first. The _TypeNec and _TypeDup strings are searched for slash-wrapped tokens such
' as "/Title/". The surrounding slashes keep "/Unit/" from matching inside "/UnitID/".
Imports System.Data.SqlClient
Imports BelsaVik.Security
Imports BelsaVik.Conns
Imports BelsaVik.Databases.oleAccess
Imports BelsaVik.Dates
Imports BelsaVik.Security.Cryptography
Partial Public Class DlgCreateRecord
    Inherits BelsaVik._inheritForm

#Region "modular"

#End Region

#Region "Class Variable"
#End Region

#Region "Function"
    ''' <summary>
    ''' Binds lookup tables to combo boxes. True binds only the language list; False binds the type,
    ''' location, priority and process lists. A table with no rows is skipped, so its combo keeps
    ''' whatever source it had before. DisplayMember and ValueMember are set before DataSource so
    ''' the first binding already uses the named columns.
    ''' </summary>
    Private Sub SetSelectPolicy(ByVal precate As Boolean)
        If precate Then
            If (dtLanguage.Rows.Count <> 0) Then

                cbbLanguage.DisplayMember = "LANGNAME"
                cbbLanguage.ValueMember = "LANGCODE"
                cbbLanguage.DataSource = dtLanguage
            End If


        Else

            If dtType.Rows.Count <> 0 Then
                cbbType.DisplayMember = "TYPENAME"
                cbbType.ValueMember = "ACQRECTYPEID"
                cbbType.DataSource = dtType
            End If

            If dtLocation.Rows.Count <> 0 Then
                cbbLocation.DisplayMember = "locationname"
                cbbLocation.ValueMember = "locationid"
                cbbLocation.DataSource = dtLocation
            End If

            If dtPiority.Rows.Count <> 0 Then
                cbbPrio.DisplayMember = "PRIORITY"
                cbbPrio.ValueMember = "PRIOID"
                cbbPrio.DataSource = dtPiority
            End If

            If dtProcess.Rows.Count <> 0 Then
                cbbProcess.DisplayMember = "PROCESSNAME"
                cbbProcess.ValueMember = "PROCESSID"
                cbbProcess.DataSource = dtProcess
            End If

        End If


    End Sub

    ''' <summary>
    ''' Applies the selected record type to the form. "-1" in cbbType stands for no type chosen. In
    ''' that case the form and the save button are disabled, and none of the type fields are
    ''' refreshed.
    ''' </summary>
    Private Sub MarkNec()
        Dim Record As String = cbbType.SelectedValue.ToString
        Dim dv As DataView

        If Record <> "-1" Then

            ' The id is quoted, so the DataView compares ACQRECTYPEID as text.
            Dim filter As String = String.Format(" ACQRECTYPEID = '{0}'", Record)
            dv = New DataView(dtType, filter, "", DataViewRowState.CurrentRows)

            Dim rv As DataRowView
            ' Precondition: the selected id must exist in dtType. If the view is empty, Item(0)
            ' throws instead of returning nothing.
            rv = dv.Item(0)

            _SBudget = rv.Item("SLASHBUDGETFLAG").ToString
            _TypeNec = rv.Item("NECESSARYFIELD").ToString
            _TypeCon = rv.Item("CONTINUEFLAG").ToString
            _TypeDup = rv.Item("DUPCHECKFIELD").ToString
            _TypePre = rv.Item("PRECATFLAG").ToString
            _Pre008 = rv.Item("PRESET008").ToString
            rv = Nothing

            ' With FlagForm 0 the language comes from cbbSelectLanguage. Any other FlagForm takes
            ' it from the preset text instead. An empty source falls back to "-1", the no-language
            ' entry.
            If FlagForm = 0 Then
                If cbbSelectLanguage <> "" Then
                    SelectValue(cbbLanguage, cbbSelectLanguage)
                Else
                    SelectValue(cbbLanguage, "-1")
                End If
            Else
                ' Mid is 1-based and takes characters 36 to 38. If Pre008 is shorter than 36
                ' characters, Mid returns an empty string and the "-1" branch is used.
                _LangCode = Mid(Pre008, 36, 3)
                If _LangCode <> "" Then
                    SelectValue(cbbLanguage, _LangCode)
                Else
                    SelectValue(cbbLanguage, "-1")
                End If
            End If


            SetSelectPolicy(True)
            cbbLanguage.Enabled = True

            MarkNecProcess()
            OnOFFForm(True)
            ' FlagForm 2 keeps save disabled even though the form itself is switched on.
            If FlagForm <> 2 Then btnSave.Enabled = True
        Else
            OnOFFForm(False)
            btnSave.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Enables or disables the name box, the record group and Panel2 together. MarkNec uses it to
    ''' lock input while no record type is chosen.
    ''' </summary>
    Private Sub OnOFFForm(ByVal state As Boolean)
        tbxname.Enabled = state
        gbxRecord.Enabled = state
        Panel2.Enabled = state
    End Sub

    ''' <summary>
    ''' Each marker control is shown exactly when its token appears in _TypeNec and hidden
    ''' otherwise. For example, "/Title/Quantity/" shows Mname and Mquantity and hides all the other
    ''' markers.
    ''' </summary>
    Private Sub MarkNecProcess()
        Dim txID As String = _TypeNec

        If InStr(txID, "/Title/") > 0 Then
            Mname.Visible = True
        Else
            Mname.Visible = False
        End If

        If InStr(txID, "/Author/") > 0 Then
            Mauthor.Visible = True
        Else
            Mauthor.Visible = False
        End If

        If InStr(txID, "/ISN/") > 0 Then
            Misn.Visible = True
        Else
            Misn.Visible = False
        End If

        If InStr(txID, "/Quantity/") > 0 Then
            Mquantity.Visible = True
        Else
            Mquantity.Visible = False
        End If

        If InStr(txID, "/CoverPrice/") > 0 Then
            Mprice.Visible = True
        Else
            Mprice.Visible = False
        End If

        If InStr(txID, "/NetPrice/") > 0 Then
            Mnetprice.Visible = True
        Else
            Mnetprice.Visible = False
        End If

        If InStr(txID, "/Unit/") > 0 Then
            Munit.Visible = True
        Else
            Munit.Visible = False
        End If

        If InStr(txID, "/Langcode/") > 0 Then
            MLanguage.Visible = True
        Else
            MLanguage.Visible = False
        End If

        ' The expire token does more than show a marker. It also enables the date picker and
        ' records the choice in _Expirestate.
        If InStr(txID, "/Expiredate/") > 0 Then
            _Expirestate = True
            Mexpire.Visible = True
            cbbExpire.Enabled = True
        Else
            _Expirestate = False
            Mexpire.Visible = False
            cbbExpire.Enabled = False
        End If


        ' Only the exact text "0" disables the budget button. Any other value, including an empty
        ' string, enables it.
        If _SBudget = "0" Then
            btBudgetunit.Enabled = False
        Else
            btBudgetunit.Enabled = True
        End If

        If InStr(txID, "/Budget/") > 0 Then
            MBudget.Visible = True
        Else
            MBudget.Visible = False
        End If

        If InStr(txID, "/Vendor/") > 0 Then
            Mvendor.Visible = True
        Else
            Mvendor.Visible = False
        End If

        If InStr(txID, "/Reason/") > 0 Then
            Mreason.Visible = True
        Else
            Mreason.Visible = False
        End If

        If InStr(txID, "/Note/") > 0 Then
            MNote.Visible = True
        Else
            MNote.Visible = False
        End If

        If InStr(txID, "/Location/") > 0 Then
            MLocation.Visible = True
        Else
            MLocation.Visible = False
        End If

        If InStr(txID, "/Prio/") > 0 Then
            Mpiority.Visible = True
        Else
            Mpiority.Visible = False
        End If

        If InStr(txID, "/Publisher/") > 0 Then
            Mpublisher.Visible = True
        Else
            Mpublisher.Visible = False
        End If

        If InStr(txID, "/Year/") > 0 Then
            Myear.Visible = True
        Else
            Myear.Visible = False
        End If

        If InStr(txID, "/Edition/") > 0 Then
            Medition.Visible = True
        Else
            Medition.Visible = False
        End If

        '=====================TabIntransit Vendor=========================
        If InStr(txID, "/ONum/") > 0 Then
            Monum.Visible = True
        Else
            Monum.Visible = False
        End If

        If InStr(txID, "/OEvi/") > 0 Then
            Moevi.Visible = True
        Else
            Moevi.Visible = False
        End If

        If InStr(txID, "/INum/") > 0 Then
            Minum.Visible = True
        Else
            Minum.Visible = False
        End If

        If InStr(txID, "/IEvi/") > 0 Then
            Mievi.Visible = True
        Else
            Mievi.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Checks the required fields in a fixed order, stopping at the first missing one. That field
    ''' gets a warning, its tab is selected and its control (or its picker button) takes focus. The
    ''' early Exit Function leaves the Boolean result at its default of False.
    ''' </summary>
    Private Function NecCheck() As Boolean
        Dim txID As String = _TypeNec
        Dim txR As String = ""

        '//Nameauthor
        If InStr(txID, "/Title/") > 0 Then
            If tbxname.TextLength <> 0 Then
                txR = txR & "1"
            Else
                txR = txR & "0"
                MessageBox.Show(getMessage("โปรดระบุชื่อ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                TabControl1.SelectedTab = TabPage1
                tbxname.Focus()
                Exit Function
            End If
        End If

        If InStr(txID, "/Author/") > 0 Then
            If tbxauthor.TextLength <> 0 Then
                txR = txR & "1"
            Else
                txR = txR & "0"
                MessageBox.Show(getMessage("โปรดระบุชื่อผู้แต่ง"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                TabControl1.SelectedTab = TabPage1
                tbxauthor.Focus()
                Exit Function
            End If
        End If

        '//Monografic
        If InStr(txID, "/ISN/") > 0 Then
            If tbxisn.TextLength <> 0 Then
                txR = txR & "1"
            Else
                txR = txR & "0"
                MessageBox.Show(getMessage("โปรดระบุ ISN"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                TabControl1.SelectedTab = TabPage1
                tbxisn.Focus()
                Exit Function
            End If
        End If

        '//Quantity
        If InStr(txID, "/Quantity/") > 0 Then
            ' IsNumeric runs before CInt, so text such as "abc" fails without an exception. CInt
            ' rounds, so "0.4" becomes 0 and fails, while "1.6" becomes 2 and passes. A number
            ' outside the Integer range makes CInt throw OverflowException.
            If (tbxquantity.TextLength <> 0) AndAlso IsNumeric(tbxquantity.Text) AndAlso (CInt(tbxquantity.Text) > 0) Then
                txR = txR & "1"
            Else
                txR = txR & "0"
                MessageBox.Show(getMessage("โปรดระบุจำนวนที่ต้องการ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                TabControl1.SelectedTab = TabPage1
                tbxquantity.Focus()
                Exit Function
            End If
        End If

        If InStr(txID, "/CoverPrice/") > 0 Then
            If tbxprice.TextLength <> 0 Then
                txR = txR & "1"
            Else
                txR = txR & "0"
                MessageBox.Show(getMessage("โปรดระบุราคาปก"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                TabControl1.SelectedTab = TabPage1
                tbxprice.Focus()
                Exit Function
            End If
        End If

        If InStr(txID, "/NetPrice/") > 0 Then
            If tbxnetprice.TextLength <> 0 Then
                txR = txR & "1"
            Else
                txR = txR & "0"
                MessageBox.Show(getMessage("โปรดระบุราคาสุทธิ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                TabControl1.SelectedTab = TabPage1
                tbxnetprice.Focus()
                Exit Function
            End If
        End If

        '//Book Number
        If InStr(txID, "/Unit/") > 0 Then
            If tbxunit.TextLength <> 0 Then
                txR = txR & "1"
            Else
                txR = txR & "0"
                MessageBox.Show(getMessage("โปรดระบุเล่มที่"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                TabControl1.SelectedTab = TabPage1
                tbxunit.Focus()
                Exit Function
            End If
        End If

        '//Language
        If InStr(txID, "/Langcode/") > 0 Then
            ' "-1" is the placeholder value in the combo lists. The language, location and
            ' priority checks treat it as no choice made.
            If cbbLanguage.SelectedValue.ToString <> "-1" Then
                txR = txR & "1"
            Else
                txR = txR & "0"
                MessageBox.Show(getMessage("โปรดระบุภาษา"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                TabControl1.SelectedTab = TabPage1
                cbbLanguage.Focus()
                Exit Function
            End If
        End If


        '//Publisher
        If InStr(txID, "/Publisher/") > 0 Then
            If tbxpublisher.TextLength <> 0 Then
                txR = txR & "1"
            Else
                txR = txR & "0"
                MessageBox.Show(getMessage("โปรดระบุสำนักพิมพ์"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                TabControl1.SelectedTab = TabPage1
                btPublisher.Focus()
                Exit Function
            End If
        End If

        '//Vendor
        If InStr(txID, "/Vendor/") > 0 Then
            If tbxvendor.TextLength <> 0 Then
                txR = txR & "1"
            Else
                txR = txR & "0"
                MessageBox.Show(getMessage("โปรดระบุตัวแทนจำหน่าย"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                TabControl1.SelectedTab = TabPage1
                btVendor.Focus()
                Exit Function
            End If
        End If

        '//Expiredate
        If InStr(txID, "/Expiredate/") > 0 Then
            ' Both dates are compared as yyyyMMdd text. A picker still showing the server's
            ' current day is treated as possibly unset. The user must confirm it, and a No answer
            ' stops the check with False.
            Dim _Todaycomp As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd", True).ToString
            If cbbExpire.Value.ToString("yyyyMMdd") <> _Todaycomp Then
                txR = txR & "1"
            Else
                If MessageBox.Show(getMessage("กำหนด Expire แล้วใช่หรือไม่"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.Yes Then
                    txR = txR & "1"
                Else
                    txR = txR & "0"
                    cbbExpire.Focus()
                    Exit Function
                End If
            End If
        End If

        '//Detail
        If InStr(txID, "/Note/") > 0 Then
            If tbxnote.TextLength <> 0 Then
                txR = txR & "1"
            Else
                txR = txR & "0"
                MessageBox.Show(getMessage("โปรดระบุรายละเอียด"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                TabControl1.SelectedTab = TabPage1
                tbxnote.Focus()
                Exit Function
            End If
        End If

        '//Year
        If InStr(txID, "/Year/") > 0 Then
            If tbxyear.TextLength <> 0 Then
                txR = txR & "1"
            Else
                txR = txR & "0"
                MessageBox.Show(getMessage("โปรดระบุปีที่พิมพ์"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                TabControl1.SelectedTab = TabPage1
                tbxyear.Focus()
                Exit Function
            End If
        End If

        '//Edition
        If InStr(txID, "/Edition/") > 0 Then
            If tbxedition.TextLength <> 0 Then
                txR = txR & "1"
            Else
                txR = txR & "0"
                MessageBox.Show(getMessage("โปรดระบุครั้งที่พิมพ์"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                TabControl1.SelectedTab = TabPage1
                tbxedition.Focus()
                Exit Function
            End If
        End If

        '//Location
        If InStr(txID, "/Location/") > 0 Then
            If cbbLocation.SelectedValue.ToString <> "-1" Then
                txR = txR & "1"
            Else
                txR = txR & "0"
                MessageBox.Show(getMessage("โปรดระบุสถานที่จัดซื้อ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                TabControl1.SelectedTab = TabPage1
                cbbLocation.Focus()
                Exit Function
            End If
        End If

        '//Piority
        If InStr(txID, "/Prio/") > 0 Then
            If cbbPrio.SelectedValue.ToString <> "-1" Then
                txR = txR & "1"
            Else
                txR = txR & "0"
                MessageBox.Show(getMessage("โปรดระบุระดับความสำคัญ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                TabControl1.SelectedTab = TabPage1
                cbbPrio.Focus()
                Exit Function
            End If
        End If

        '//Reason
        If InStr(txID, "/Reason/") > 0 Then
            If tbxreason.TextLength <> 0 Then
                txR = txR & "1"
            Else
                txR = txR & "0"
                MessageBox.Show(getMessage("โปรดระบุเหตุผลประกอบในการเสนอซื้อ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                TabControl1.SelectedTab = TabPage1
                tbxreason.Focus()
                Exit Function
            End If
        End If


        '//ISBucget and UNITID,BudgetID
        If InStr(txID, "/UnitID/") > 0 Then
            ' The marker for this field is keyed on "/Budget/", but the requirement is keyed on
            ' "/UnitID/". When "/UnitID/" is absent, UnitID and BudgetID are cleared, so no budget
            ' ids carry over into the save.
            If tbxbudgetunit.TextLength <> 0 Then
                txR = txR & "1"
            Else
                txR = txR & "0"
                MessageBox.Show(getMessage("โปรดระบุงบประมาณ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                TabControl1.SelectedTab = TabPage1
                btBudgetunit.Focus()
                Exit Function
            End If
        Else
            UnitID = ""
            BudgetID = ""
        End If

        '=====================TabIntransit Vendor=========================
        '//Onum
        If InStr(txID, "/ONum/") > 0 Then
            If tbxOnum.TextLength <> 0 Then
                txR = txR & "1"
            Else
                txR = txR & "0"
                MessageBox.Show(getMessage("โปรดระบุ ONum"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                TabControl1.SelectedTab = TabPage2
                tbxOnum.Focus()
                Exit Function
            End If
        End If

        '//Oevi
        If InStr(txID, "/OEvi/") > 0 Then
            If tbxOEvi.TextLength <> 0 Then
                txR = txR & "1"
            Else
                txR = txR & "0"
                MessageBox.Show(getMessage("โปรดระบุ ONum PATH"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                TabControl1.SelectedTab = TabPage2
                btnOEvi.Focus()
                Exit Function
            End If
        End If

        '//Inum
        If InStr(txID, "/INum/") > 0 Then
            If tbxInum.TextLength <> 0 Then
                txR = txR & "1"
            Else
                txR = txR & "0"
                MessageBox.Show(getMessage("โปรดระบุ INum"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                TabControl1.SelectedTab = TabPage2
                tbxInum.Focus()
                Exit Function
            End If
        End If

        '//Ievi
        If InStr(txID, "/IEvi/") > 0 Then
            If tbxIEvi.TextLength <> 0 Then
                txR = txR & "1"
            Else
                txR = txR & "0"
                MessageBox.Show(getMessage("โปรดระบุเหตุผลประกอบในการเสนอซื้อ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                TabControl1.SelectedTab = TabPage2
                btnIEvi.Focus()
                Exit Function
            End If
        End If


        ' Every branch that appends "0" also exits. By this point txR holds only "1"s, or is empty
        ' when no token matched, so the result here is True.
        If InStr(txR, "0") > 0 Then
            NecCheck = False
        Else
            NecCheck = True

        End If

    End Function

    ''' <summary>
    ''' Returns True when the save may proceed. The key is built from the title, author and ISN, but
    ''' only from the ones listed in _TypeDup. It is searched in two places: the catalog, only when
    ''' the type's precat flag is "1", and existing acquisition records. On a match, the user
    ''' decides through DlgMessageDup.
    ''' </summary>
    Private Function DupCheck() As Boolean
        Dim QReturn As String = ""
        Dim QDup As String = ""
        Dim RQDupCatDB As New ArrayList
        Dim RQDupCatREC As New ArrayList
        Dim ntitle As String
        Dim nauth As String
        Dim nisn As String
        Dim bibid As String = ""
        Dim acqid As String = ""

        ' set statename for message
        If InStr(_TypeDup, "/Title/") > 0 Then
            ntitle = tbxname.Text
        Else
            ntitle = ""
        End If

        If InStr(_TypeDup, "/Author/") > 0 Then
            nauth = tbxauthor.Text
        Else
            nauth = ""
        End If

        If InStr(_TypeDup, "/ISN/") > 0 Then
            nisn = tbxisn.Text
        Else
            nisn = ""
        End If



        ' Only fields named in _TypeDup contribute text. For example, with title "A Tale", author
        ' "Smith" and no ISN token, the key becomes "A TaleSmith" and is then lowercased.
        _DupField = String.Format("{0}{1}{2}", ntitle, nauth, nisn)
        _DupField = _DupField.ToLower

        _DupField = DupField.Replace(" ", "")

        ' A missing record id is set to "0" so the CInt conversion in the acquisition duplicate
        ' query gets a number.
        If ACQRECID Is Nothing Then
            ACQRECID = "0"
        End If

        ' An empty key means no duplicate field is configured, or all configured fields are blank.
        ' Both queries are then skipped and the check passes.
        If _DupField.Length <> 0 Then
            ' The catalog lookup runs only for types whose precat flag is exactly "1". For any
            ' other type DupDB is False and only acquisition records are searched.
            If TypePre = "1" Then
                RQDupCatDB = acqRecord.Duplicatecheck(ntitle, nauth, nisn, _TypeDup)

                If (RQDupCatDB.Count = 0) Or (RQDupCatDB Is Nothing) Then
                    DupDB = False
                Else
                    DupDB = True
                End If
            Else
                DupDB = False
            End If


            ' The acquisition-record search always runs when the key is non-empty. It receives the
            ' current type id and the record id, along with the same title, author, ISN and
            ' _TypeDup.
            RQDupCatREC = acqRecord.DuplicateACQRecord(ntitle, nauth, nisn, cbbType.SelectedValue.ToString, CInt(ACQRECID), _TypeDup, "")

            If RQDupCatREC.Count = 0 Then
                DupACQ = False
            Else
                DupACQ = True
            End If

            If (DupDB = False) And (DupACQ = False) Then
                DupCheck = True
            Else

                ' The ids of both result lists are joined with commas for the dialog. For example,
                ' catalog results 12 and 15 build "12,15," and the trailing comma is then removed
                ' to give "12,15".
                Dim Form_DlgMessageDup As New DlgMessageDup
                Dim bibItem As String
                For Each x As Object In RQDupCatDB
                    bibItem = CStr(x)
                    bibid = bibid & bibItem.ToString & ","
                Next x
                For Each x As Object In RQDupCatREC
                    Dim acqItem As String = CStr(x)
                    acqid = acqid & acqItem.ToString & ","
                Next x

                If bibid.Length <> 0 Then
                    bibid = Mid(bibid, 1, Len(bibid) - 1)
                End If
                If acqid.Length <> 0 Then
                    acqid = Mid(acqid, 1, Len(acqid) - 1)

                End If

                ' The dialog receives the duplicate field list, both id lists, the current record
                ' id and the precat flag. It decides whether to save anyway and whether to merge.
                Form_DlgMessageDup.tbxMessage.Text = "ซ้ำ จากฐานข้อมูลงานจัดซื้อจัดหา ต้องการบันทึกข้อมูลหรือไม่"
                Form_DlgMessageDup.DupField = TypeDup
                Form_DlgMessageDup.AcqDupID = acqid
                Form_DlgMessageDup.AcqDupBIB = bibid
                Form_DlgMessageDup.ACQRECID = ACQRECID
                Form_DlgMessageDup.PrecatFlag = TypePre
                Form_DlgMessageDup.ShowDialog()
                ' Yes allows the save. It takes the dialog's SetMerge value, and takes BIBMASTER
                ' only when SetMerge is non-zero. Cancel returns False, and any other result also
                ' leaves the default False.
                If Form_DlgMessageDup.DialogResult = Windows.Forms.DialogResult.Yes Then
                    _SetMerge = Form_DlgMessageDup.SetMerge

                    If _SetMerge <> 0 Then
                        _BIBMASTER = Form_DlgMessageDup.BIBMASTER
                    End If
                    DupCheck = True
                Else
                    If Form_DlgMessageDup.DialogResult = Windows.Forms.DialogResult.Cancel Then
                        DupCheck = False
                    End If
                End If
                ' The merge values are read from the dialog before Dispose releases it.
                Form_DlgMessageDup.Dispose()
            End If
        Else
            DupCheck = True
        End If

    End Function

#End Region

End Class
