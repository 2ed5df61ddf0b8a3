' A filter dialog that collects search criteria and encodes them as one delimited string for the
' acquisition list. Each criterion becomes an entry of a key, ChrW(18), one or two values and
' ChrW(19), and the entries are written in a fixed order. On load the dialog fills its combo boxes
' from cached tables in ValueGrobal, and in suggestion mode it narrows and hides some of them. If
' ValueGrobal.GetFilter already holds a string, the controls are rebuilt from it. On search the
' string is stored in ValueGrobal.GetFilter and frmFastAcqNew.GetFilters along with display names,
' and the dialog returns OK. Picker buttons open sub-dialogs that fill the ID and name fields the
' encoder reads.
Partial Public Class DlgFilterSearch

    Private acqRecord As New ACQ_RECORD
    Public GetFilters As String = ""
    ''' <summary>
    ''' Separates a key from its values and one value from the next; LoadDataGen splits on this same
    ''' character.
    ''' </summary>
    Dim INO As String = ChrW(18)
    ''' <summary>
    ''' Ends each entry, so a complete filter string always ends with this character.
    ''' </summary>
    Dim OUTO As String = ChrW(19)
    ''' <summary>
    ''' Server date as "yyyyMMdd" text; it is read once, when the dialog instance is created.
    ''' </summary>
    Dim DateNow As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd", True).ToString
    ''' <summary>
    ''' The first four characters of DateNow, used to default the range start to January 1 of the
    ''' current year.
    ''' </summary>
    Dim Year As String = DateNow.Substring(0, 4)
    ''' <summary>
    ''' Holds the chosen budget; Nothing or "-1" means no budget entry is written.
    ''' </summary>
    Dim BudgetID As String
    ''' <summary>
    ''' Set by the budget picker or by the caller; LoadDataGen shows it beside a restored budget
    ''' because the filter string carries only IDs.
    ''' </summary>
    Public BudgetName As String
    ''' <summary>
    ''' Holds the chosen budget unit; "-1" is the all-units choice and is left out of the filter
    ''' string.
    ''' </summary>
    Dim UnitID As String
    ''' <summary>
    ''' Passed on to frmFastAcqNew.F_UNITNAME on search, where "&lt;-All-&gt;" becomes an empty
    ''' string.
    ''' </summary>
    Public UnitName As String

    ''' <summary>
    ''' The *ID fields go into the filter string and the *Name fields are display text only; a
    ''' caller restoring a filter should set the names so the text boxes are not left blank.
    ''' </summary>
    Public PublisherID As String
    Public PublisherName As String
    Public VendorID As String
    Public VendorName As String
    Public SuggestionPersonID As String
    Public SuggestionPersonName As String
    ''' <summary>
    ''' Comma-style lists for suggestion mode: each is placed inside an "in (…)" row filter, so the
    ''' caller must assign them before Load runs.
    ''' </summary>
    Public ACQRECTYPEID As String
    Public locationid As String
    Public LANGCODE As String
    Public CREATEOFFICER As String
    ''' <summary>
    ''' 1 selects the full acquisition-record layout and 2 the reduced suggestion layout; other
    ''' values bind no combo boxes at load.
    ''' </summary>
    Private Property FormFlag As Integer

    Public Sub New(ByVal FormFlag As Integer)

        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        Me.FormFlag = FormFlag
    End Sub

    Public Sub DlgFilterSearch_Load(sender As Object, e As EventArgs) Handles Me.Load

        ' Stored as text, so later checks compare against the string "True".
        ValueGrobal.GetProcessState = acqRecord.GetProcessStatus()
        ' The default range runs from January 1 of this year through today; a restored CreateDate
        ' entry replaces both ends.
        cbbToCreateDate.Value = DateTime.ParseExact(DateNow, "yyyyMMdd", Nothing)
        cbbCreateDate.Value = DateTime.ParseExact(String.Format("{0}0101", Year), "yyyyMMdd", Nothing)
        '-----ถ้าจะโชว์ข้อมูลเดิมด้วยการเช็คว่าเก็บข้อมูลใน ValueGloBall ไว้ ให้เอา function เรียงกันตามนี้ 
        '-----เช็ค Active Process 
        '-----Load เเบบฟอร์ม
        '-----ใส่ข้อมูลลง ฟอร์ม

        If ValueGrobal.GetProcessState = "True" Then
            cbbProcess.Enabled = True
            ValueGrobal.GetProcessActive = acqRecord.GetProcessActiveFilter()
        Else
            cbbProcess.Enabled = False
        End If
        ' The combo boxes must be bound before LoadDataGen runs, since it selects stored values in
        ' them.
        If FormFlag = 1 Then
            Call ComboboxLoadingACQRECORD()
        ElseIf FormFlag = 2 Then
            Call ComboboxLoadingSuggestion()
        End If
        ' A non-empty stored filter means the dialog was used before, so its criteria are put back
        ' into the controls.
        If ValueGrobal.GetFilter <> "" Then
            LoadDataGen()
        Else
            NewGen()
        End If

    End Sub
    ''' <summary>
    ''' Binds every combo box to its full cached table; each table is expected to have a row whose
    ''' value is "-1" that stands for no filter.
    ''' </summary>
    Private Sub ComboboxLoadingACQRECORD()

        cbbComplete.DisplayMember = "NameFlag"
        cbbComplete.ValueMember = "COMPLETEFLAG"
        cbbComplete.DataSource = ValueGrobal.GetComplete

        cbbSetType.DisplayMember = "RECTYPENAMETHAI"
        cbbSetType.ValueMember = "ACQRECTYPEID"
        cbbSetType.DataSource = ValueGrobal.GetSetType

        cbbLocation.DisplayMember = "locationname"
        cbbLocation.ValueMember = "locationid"
        cbbLocation.DataSource = ValueGrobal.GetLocation

        cbbLangcode.DisplayMember = "LANGNAME"
        cbbLangcode.ValueMember = "LANGCODE"
        cbbLangcode.DataSource = ValueGrobal.GetLangcode

        cbbCreateOfficer.DisplayMember = "USERNAME"
        cbbCreateOfficer.ValueMember = "CREATEOFFICER"
        cbbCreateOfficer.DataSource = ValueGrobal.GetCreateOfficer

        cbbProcess.DisplayMember = "PROCESSNAME"
        cbbProcess.ValueMember = "PROCESSID"
        cbbProcess.DataSource = ValueGrobal.GetProcessActive
    End Sub

    ''' <summary>
    ''' Binds the same combo boxes but narrows four of them with DataView row filters built from the
    ''' public ID lists. For example, ACQRECTYPEID = "1,3" gives "ACQRECTYPEID in (1,3)", so only
    ''' those two types remain. ToTable copies the visible rows into a new table, so the cached
    ''' tables stay unchanged. Rows left out by the filter, including any "-1" row not named in the
    ''' list, cannot be chosen.
    ''' </summary>
    Private Sub ComboboxLoadingSuggestion()
        ' cbbComplete
        cbbComplete.DisplayMember = "NameFlag"
        cbbComplete.ValueMember = "COMPLETEFLAG"
        cbbComplete.DataSource = ValueGrobal.GetComplete
        'cbbSetType
        cbbSetType.DisplayMember = "RECTYPENAMETHAI"
        cbbSetType.ValueMember = "ACQRECTYPEID"
        Dim FilterSetType As String = String.Format("ACQRECTYPEID in ({0})", ACQRECTYPEID)
        Dim dtvSetType As New DataView(ValueGrobal.GetSetType, FilterSetType, "", DataViewRowState.CurrentRows)
        cbbSetType.DataSource = dtvSetType.ToTable
        ' cbbLocation
        cbbLocation.DisplayMember = "locationname"
        cbbLocation.ValueMember = "locationid"
        Dim FilterLocation As String = String.Format("locationid in ({0})", locationid)
        Dim dtvLocation As New DataView(ValueGrobal.GetLocation, FilterLocation, "", DataViewRowState.CurrentRows)
        cbbLocation.DataSource = dtvLocation.ToTable
        'cbbLangcode
        cbbLangcode.DisplayMember = "LANGNAME"
        cbbLangcode.ValueMember = "LANGCODE"
        Dim FilterLANGCODE As String = String.Format("LANGCODE in ({0})", LANGCODE)
        Dim dtvLANGCODE As New DataView(ValueGrobal.GetLangcode, FilterLANGCODE, "", DataViewRowState.CurrentRows)
        cbbLangcode.DataSource = dtvLANGCODE.ToTable
        'cbbCreateOfficer
        cbbCreateOfficer.DisplayMember = "USERNAME"
        cbbCreateOfficer.ValueMember = "CREATEOFFICER"
        Dim FilterCREATEOFFICER As String = String.Format("CREATEOFFICER in ({0})", CREATEOFFICER)
        Dim dtvCREATEOFFICER As New DataView(ValueGrobal.GetCreateOfficer, FilterCREATEOFFICER, "", DataViewRowState.CurrentRows)
        cbbCreateOfficer.DataSource = dtvCREATEOFFICER.ToTable
        ' cbbProcess
        cbbProcess.DisplayMember = "PROCESSNAME"
        cbbProcess.ValueMember = "PROCESSID"
        ' The process list is not narrowed here and relies on GetProcessActive having been filled
        ' during Load.
        cbbProcess.DataSource = ValueGrobal.GetProcessActive
        ' Runs last, after binding, so hiding the controls does not affect their data sources.
        EnableFilter()

    End Sub

    ''' <summary>
    ''' Hides the completion, create-officer, process, vendor, order-number and invoice-number rows
    ''' by collapsing six layout rows to zero height and hiding their controls and labels. The form
    ''' is then 200 pixels shorter and is centred again in the working area of its screen.
    ''' </summary>
    Private Sub EnableFilter()
        With Me.TableLayoutPanel1
            .RowStyles.Item(5).Height = 0
            cbbComplete.Visible = False
            Label5.Visible = False
            .RowStyles.Item(9).Height = 0
            cbbCreateOfficer.Visible = False
            Label13.Visible = False
            .RowStyles.Item(12).Height = 0
            cbbProcess.Visible = False
            Label9.Visible = False
            .RowStyles.Item(14).Height = 0
            btVendor.Visible = False
            Label12.Visible = False
            .RowStyles.Item(15).Height = 0
            tbONUM.Visible = False
            Label16.Visible = False
            .RowStyles.Item(16).Height = 0
            tbINUM.Visible = False
            Label17.Visible = False
            ' The 200-pixel cut is fixed and does not follow the real heights of the collapsed
            ' rows.
            Me.Size = New Size(Me.Size.Width, Me.Size.Height - 200)

            Dim r As Rectangle = Screen.FromPoint(Me.Location).WorkingArea
            ' Integer division centres the form. For a working area 1920 wide starting at 0 and a
            ' form 600 wide, x = 0 + (1920 - 600) \ 2 = 660.
            Dim x As Integer = r.Left + (r.Width - Me.Width) \ 2
            Dim y As Integer = r.Top + (r.Height - Me.Height) \ 2
            Me.Location = New Point(x, y)
        End With
        ' Changes the caption of the date row for the suggestion layout.
        Label4.Text = "วันที่แนะนำ"
    End Sub
    Private Sub btFilterSearch_Click(sender As Object, e As EventArgs) Handles btFilterSearch.Click

        ' The range is checked only when the date filter is on; an unchecked range is never
        ' written, so its order does not matter.
        If cbCreateDate.Checked = True Then
            If cbbToCreateDate.Value < cbbCreateDate.Value Then
                MessageBox.Show("CreateDate incorrect!")
                Exit Sub
            End If
        End If
        ' NewGen and UpdateGen build the string the same way from the current controls. Each is
        ' called twice here, and both calls read the same state, so both targets receive the same
        ' string.
        If ValueGrobal.GetFilter <> "" Then
            ValueGrobal.GetFilter = UpdateGen()
            frmFastAcqNew.GetFilters = UpdateGen()
        Else
            ValueGrobal.GetFilter = NewGen()
            frmFastAcqNew.GetFilters = NewGen()
        End If
        ' "<-All->" is turned into an empty unit name for the list form; other values, including
        ' Nothing after Clear, pass through unchanged.
        If UnitName = "<-All->" Then
            frmFastAcqNew.F_UNITNAME = ""
        Else
            frmFastAcqNew.F_UNITNAME = UnitName
        End If
        frmFastAcqNew.F_BUDGETNAME = BudgetName
        ' Setting DialogResult closes a dialog opened with ShowDialog and reports OK to the
        ' caller.
        Me.DialogResult = Windows.Forms.DialogResult.OK

    End Sub

    ''' <summary>
    ''' Encodes the current criteria. Text boxes count only when non-empty, combo boxes and ID
    ''' fields only when their value is not "-1", and the date range only when its check box is
    ''' ticked. For example, a title "abc" with completion value "1" gives Title, ChrW(18), abc,
    ''' ChrW(19), Complete, ChrW(18), 1, ChrW(19). If nothing is set, the result is an empty string,
    ''' which the next Load treats as having no stored filter.
    ''' </summary>
    Private Function NewGen() As String

        Dim GetTitle As String = tbTitle.Text.ToString
        Dim GetAuthor As String = tbAuthor.Text.ToString
        Dim GetISN As String = tbISN.Text.ToString
        Dim GetCreateDate As String = cbbCreateDate.Value.ToString("yyyyMMdd")
        Dim GetToCreateDate As String = cbbToCreateDate.Value.ToString("yyyyMMdd")
        ' SelectedValue is converted directly, so each of these combo boxes must have a selected
        ' item when the filter is built.
        Dim GetComplet As String = cbbComplete.SelectedValue.ToString
        Dim GetSetTypes As String = cbbSetType.SelectedValue.ToString
        Dim GetLocations As String = cbbLocation.SelectedValue.ToString
        Dim GetLangcodes As String = cbbLangcode.SelectedValue.ToString
        Dim GetCreateOfficers As String = cbbCreateOfficer.SelectedValue.ToString
        Dim GetProcesss As String = ""
        Dim GetONUM As String = tbONUM.Text.ToString
        Dim GetINUM As String = tbINUM.Text.ToString
        If ValueGrobal.GetProcessState = "True" Then
            GetProcesss = cbbProcess.SelectedValue.ToString
        End If
        Dim rtGen As String = ""
        If tbTitle.TextLength <> 0 Then
            rtGen &= String.Format("Title{0}{1}{2}", INO, GetTitle, OUTO)
        End If
        If tbAuthor.TextLength <> 0 Then
            rtGen &= String.Format("Author{0}{1}{2}", INO, GetAuthor, OUTO)
        End If
        If tbISN.TextLength <> 0 Then
            rtGen &= String.Format("ISN{0}{1}{2}", INO, GetISN, OUTO)
        End If
        If cbCreateDate.Checked = True Then
            ' The only entry with two values: the start and end dates, each as yyyyMMdd.
            rtGen &= String.Format("CreateDate{0}{1}{2}{3}{4}", INO, GetCreateDate, INO, GetToCreateDate, OUTO)
        End If
        If GetComplet <> "-1" Then
            rtGen &= String.Format("Complete{0}{1}{2}", INO, GetComplet, OUTO)
        End If
        ' An unset ID is Nothing, and in VB string comparison Nothing <> "-1" is True, so the
        ' IsNot Nothing test is what keeps an unset ID out.
        If BudgetID IsNot Nothing And BudgetID <> "-1" Then
            rtGen &= String.Format("BudgetID{0}{1}{2}", INO, BudgetID, OUTO)
        End If

        If UnitID IsNot Nothing And UnitID <> "-1" Then
            If UnitID <> "-1" Then
                rtGen &= String.Format("UnitID{0}{1}{2}", INO, UnitID, OUTO)
            End If
        End If

        If GetSetTypes <> "-1" Then
            rtGen &= String.Format("SetType{0}{1}{2}", INO, GetSetTypes, OUTO)
        End If
        If GetLocations <> "-1" Then
            rtGen &= String.Format("Location{0}{1}{2}", INO, GetLocations, OUTO)
        End If
        If GetLangcodes <> "-1" Then
            rtGen &= String.Format("Langcode{0}{1}{2}", INO, GetLangcodes, OUTO)
        End If
        If GetCreateOfficers <> "-1" Then
            rtGen &= String.Format("CreateOfficer{0}{1}{2}", INO, GetCreateOfficers, OUTO)
        End If
        If VendorID IsNot Nothing And VendorID <> "-1" Then
            rtGen &= String.Format("Vendor{0}{1}{2}", INO, VendorID, OUTO)
        End If
        If PublisherID IsNot Nothing And PublisherID <> "-1" Then
            rtGen &= String.Format("Publisher{0}{1}{2}", INO, PublisherID, OUTO)
        End If
        If GetONUM.Length <> 0 Then
            rtGen &= String.Format("ONUM{0}{1}{2}", INO, GetONUM, OUTO)
        End If
        If GetINUM.Length <> 0 Then
            rtGen &= String.Format("INUM{0}{1}{2}", INO, GetINUM, OUTO)
        End If

        If SuggestionPersonID IsNot Nothing And SuggestionPersonID <> "-1" Then
            rtGen &= String.Format("SuggestionPerson{0}{1}{2}", INO, SuggestionPersonID, OUTO)
        End If
        ' The process value is read only when tracking is active, since the combo may be unbound
        ' otherwise.
        If ValueGrobal.GetProcessState = "True" Then
            If GetProcesss <> "-1" Then
                rtGen &= String.Format("Process{0}{1}{2}", INO, GetProcesss, OUTO)
            End If
        End If
        Return rtGen
    End Function

    ''' <summary>
    ''' Rebuilds the controls from the stored filter and tints each restored control light blue so
    ''' the active criteria stand out. Entries are handled one at a time, and a key that matches
    ''' nothing is ignored. No value is returned.
    ''' </summary>
    Private Function LoadDataGen() As String

        Dim ValueSplit As String = ValueGrobal.GetFilter
        ' Entries end with ChrW(19), so the last element after Split is empty and matches no key.
        ' Keys are matched exactly against the text before the first ChrW(18) of each entry.
        Dim Filters() As String = ValueSplit.Split(ChrW(19))
        ' The highlight colour, applied to every control a stored entry restores.
        Dim c As Color = Color.FromArgb(174, 205, 220)
        For Each item In Filters
            ' The key is element 0 and the values start at element 1, so each recognised entry
            ' must carry at least one value after its key.
            Dim itemKey As String = item.Split(ChrW(18))(0)
            If itemKey = "Title" Then
                Dim ValueInTitle() As String = item.Split(ChrW(18))
                tbTitle.Text = ValueInTitle(1)
                tbTitle.BackColor = c
            End If
            If itemKey = "Author" Then
                Dim ValueInAuthor() As String = item.Split(ChrW(18))
                tbAuthor.Text = ValueInAuthor(1)
                tbAuthor.BackColor = c
            End If
            If itemKey = "ISN" Then
                Dim ValueInISN() As String = item.Split(ChrW(18))
                tbISN.Text = ValueInISN(1)
                tbISN.BackColor = c
            End If
            'CreateDate
            If itemKey = "CreateDate" Then
                Dim ValueInCreateDate() As String = item.Split(ChrW(18))
                ' Ticking the box first enables both date pickers through
                ' cbCreateDate_CheckedChanged before their values are set.
                cbCreateDate.Checked = True
                cbbCreateDate.Value = DateTime.ParseExact(ValueInCreateDate(1), "yyyyMMdd", Nothing)
                cbbToCreateDate.Value = DateTime.ParseExact(ValueInCreateDate(2), "yyyyMMdd", Nothing)
                cbbCreateDate.BackColor = c
            End If
            'Complete
            If itemKey = "Complete" Then
                Dim ValueInComplete() As String = item.Split(ChrW(18))
                SelectValue(cbbComplete, ValueInComplete(1))
                cbbComplete.BackColor = c
            End If
            'BudgetID
            If itemKey = "BudgetID" Then
                Dim ValueInBudgetID() As String = item.Split(ChrW(18))
                BudgetID = ValueInBudgetID(1)
                btsearchbudgetunit.BackColor = c
                tbxBudgetUnit.Text = String.Format("{0} > All", BudgetName)
            End If
            If itemKey = "UnitID" Then
                Dim ValueInUnitID() As String = item.Split(ChrW(18))
                UnitID = ValueInUnitID(1)
                tbxBudgetUnit.BackColor = c
                tbxBudgetUnit.Text = String.Format("{0} > {1}", BudgetName, UnitName)
            End If
            'SetType
            If itemKey = "SetType" Then
                Dim ValueInSetType() As String = item.Split(ChrW(18))
                SelectValue(cbbSetType, ValueInSetType(1))
                cbbSetType.BackColor = c
            End If
            'Location
            If itemKey = "Location" Then
                Dim ValueInLocation() As String = item.Split(ChrW(18))
                SelectValue(cbbLocation, ValueInLocation(1))
                cbbLocation.BackColor = c
            End If
            'Langcode
            If itemKey = "Langcode" Then
                Dim ValueInLangcode() As String = item.Split(ChrW(18))
                SelectValue(cbbLangcode, ValueInLangcode(1))
                cbbLangcode.BackColor = c
            End If
            'CreateOfficer
            If itemKey = "CreateOfficer" Then
                Dim ValueInCreateOfficer() As String = item.Split(ChrW(18))
                SelectValue(cbbCreateOfficer, ValueInCreateOfficer(1))
                cbbCreateOfficer.BackColor = c
            End If
            'Vendor
            If itemKey = "Vendor" Then
                Dim ValueInVendor() As String = item.Split(ChrW(18))
                VendorID = ValueInVendor(1)
                tbxvendor.BackColor = c
                tbxvendor.Text = VendorName
            End If
            'Publisher
            If itemKey = "Publisher" Then
                Dim ValueInPublisher() As String = item.Split(ChrW(18))
                PublisherID = ValueInPublisher(1)
                tbxpublisher.BackColor = c
                tbxpublisher.Text = PublisherName
            End If
            If itemKey = "SuggestionPerson" Then
                Dim ValueInSuggestionPerson() As String = item.Split(ChrW(18))
                SuggestionPersonID = ValueInSuggestionPerson(1)
                tbxSuggestionPerson.BackColor = c
                tbxSuggestionPerson.Text = SuggestionPersonName
            End If
            'Process
            If itemKey = "Process" Then
                Dim ValueInProcess() As String = item.Split(ChrW(18))
                SelectValue(cbbProcess, ValueInProcess(1))
                cbbProcess.BackColor = c
            End If
            'ONUM
            If itemKey = "ONUM" Then
                Dim ValueInONUM() As String = item.Split(ChrW(18))
                tbONUM.Text = ValueInONUM(1)
                tbONUM.BackColor = c
            End If
            'INUM
            If itemKey = "INUM" Then
                Dim ValueInINUM() As String = item.Split(ChrW(18))
                tbINUM.Text = ValueInINUM(1)
                tbINUM.BackColor = c
            End If
        Next

    End Function


    ''' <summary>
    ''' Rebuilds the string entirely from the current controls rather than editing the stored one,
    ''' so a criterion cleared in the dialog disappears from the result. It produces the same output
    ''' as NewGen for the same control state.
    ''' </summary>
    Private Function UpdateGen() As String

        'Chr(19) = (0x13) OutDe Chr(18) = (0x12) InDe
        Dim GetTitle As String = tbTitle.Text.ToString
        Dim GetAuthor As String = tbAuthor.Text.ToString
        Dim GetISN As String = tbISN.Text.ToString
        Dim GetCreateDate As String = cbbCreateDate.Value.ToString("yyyyMMdd")
        Dim GetToCreateDate As String = cbbToCreateDate.Value.ToString("yyyyMMdd")
        Dim GetComplet As String = cbbComplete.SelectedValue.ToString
        Dim GetSetTypes As String = cbbSetType.SelectedValue.ToString
        Dim GetLocations As String = cbbLocation.SelectedValue.ToString
        Dim GetLangcodes As String = cbbLangcode.SelectedValue.ToString
        Dim GetCreateOfficers As String = cbbCreateOfficer.SelectedValue.ToString
        Dim GetProcesss As String = ""
        Dim GetONUM As String = tbONUM.Text.ToString
        Dim GetINUM As String = tbINUM.Text.ToString
        If ValueGrobal.GetProcessState = "True" Then
            GetProcesss = cbbProcess.SelectedValue.ToString
        End If
        Dim rtGen As String = ""
        If tbTitle.TextLength <> 0 Then
            rtGen &= String.Format("Title{0}{1}{2}", INO, GetTitle, OUTO)
        End If
        If tbAuthor.TextLength <> 0 Then
            rtGen &= String.Format("Author{0}{1}{2}", INO, GetAuthor, OUTO)
        End If
        If tbISN.TextLength <> 0 Then
            rtGen &= String.Format("ISN{0}{1}{2}", INO, GetISN, OUTO)
        End If
        If cbCreateDate.Checked = True Then
            rtGen &= String.Format("CreateDate{0}{1}{2}{3}{4}", INO, GetCreateDate, INO, GetToCreateDate, OUTO)
        End If
        If GetComplet <> "-1" Then
            rtGen &= String.Format("Complete{0}{1}{2}", INO, GetComplet, OUTO)
        End If
        If BudgetID IsNot Nothing And BudgetID <> "-1" Then
            rtGen &= String.Format("BudgetID{0}{1}{2}", INO, BudgetID, OUTO)
        End If

        If UnitID IsNot Nothing And UnitID <> "-1" Then
            If UnitID <> "-1" Then
                rtGen &= String.Format("UnitID{0}{1}{2}", INO, UnitID, OUTO)
            End If
        End If

        If GetSetTypes <> "-1" Then
            rtGen &= String.Format("SetType{0}{1}{2}", INO, GetSetTypes, OUTO)
        End If
        If GetLocations <> "-1" Then
            rtGen &= String.Format("Location{0}{1}{2}", INO, GetLocations, OUTO)
        End If
        If GetLangcodes <> "-1" Then
            rtGen &= String.Format("Langcode{0}{1}{2}", INO, GetLangcodes, OUTO)
        End If
        If GetCreateOfficers <> "-1" Then
            rtGen &= String.Format("CreateOfficer{0}{1}{2}", INO, GetCreateOfficers, OUTO)
        End If
        If VendorID IsNot Nothing And VendorID <> "-1" Then
            rtGen &= String.Format("Vendor{0}{1}{2}", INO, VendorID, OUTO)
        End If
        If PublisherID IsNot Nothing And PublisherID <> "-1" Then
            rtGen &= String.Format("Publisher{0}{1}{2}", INO, PublisherID, OUTO)
        End If
        If GetONUM.Length <> 0 Then
            rtGen &= String.Format("ONUM{0}{1}{2}", INO, GetONUM, OUTO)
        End If
        If GetINUM.Length <> 0 Then
            rtGen &= String.Format("INUM{0}{1}{2}", INO, GetINUM, OUTO)
        End If

        If SuggestionPersonID IsNot Nothing And SuggestionPersonID <> "-1" Then
            rtGen &= String.Format("SuggestionPerson{0}{1}{2}", INO, SuggestionPersonID, OUTO)
        End If
        If ValueGrobal.GetProcessState = "True" Then
            If GetProcesss <> "-1" Then
                rtGen &= String.Format("Process{0}{1}{2}", INO, GetProcesss, OUTO)
            End If
        End If
        Return rtGen

    End Function
    ''' <summary>
    ''' Keeps the pickers usable only while the date filter is on, matching the encoders, which
    ''' ignore the range when the box is unticked.
    ''' </summary>
    Private Sub cbCreateDate_CheckedChanged(sender As Object, e As EventArgs) Handles cbCreateDate.CheckedChanged
        If cbCreateDate.Checked = True Then
            cbbCreateDate.Enabled = True
            cbbToCreateDate.Enabled = True
        Else
            cbbCreateDate.Enabled = False
            cbbToCreateDate.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Resets every criterion to its unused state: text is emptied, combos go to "-1" and IDs and
    ''' names go to Nothing, so the encoders skip them all. ValueGrobal.GetFilter is not touched;
    ''' the stored filter changes only when Search is clicked.
    ''' </summary>
    Private Sub btClear_Click(sender As Object, e As EventArgs) Handles btClear.Click

        tbTitle.Clear()
        tbAuthor.Clear()
        tbISN.Clear()
        cbCreateDate.Checked = False
        SelectValue(cbbComplete, "-1")
        SelectValue(cbbSetType, "-1")
        SelectValue(cbbLocation, "-1")
        SelectValue(cbbLangcode, "-1")
        SelectValue(cbbCreateOfficer, "-1")
        ' Sets "-1" on the process combo even when it is disabled.
        SelectValue(cbbProcess, "-1")
        BudgetID = Nothing
        BudgetName = Nothing
        UnitID = Nothing
        UnitName = Nothing
        tbxBudgetUnit.Text = ""
        VendorID = Nothing
        VendorName = Nothing
        tbxvendor.Text = ""
        PublisherID = Nothing
        PublisherName = Nothing
        tbxpublisher.Text = ""
        SuggestionPersonID = Nothing
        SuggestionPersonName = Nothing
        tbxSuggestionPerson.Text = ""
        tbONUM.Clear()
        tbINUM.Clear()

    End Sub
    ''' <summary>
    ''' Closes without setting DialogResult to OK, so the stored filter and frmFastAcqNew's values
    ''' stay as they were.
    ''' </summary>
    Private Sub btCancel_Click(sender As Object, e As EventArgs) Handles btCancel.Click
        Me.Close()
    End Sub
    Private Sub btsearchbudgetunit_Click(sender As Object, e As EventArgs) Handles btsearchbudgetunit.Click

        ' The budget picker is opened with argument 2; a unit ID of "-1" from it means the whole
        ' budget.
        Dim result As New DlgSearchBudget(2)
        If result.ShowDialog = Windows.Forms.DialogResult.OK Then
            If result.BUDGETUNITID = "-1" Then
                tbxBudgetUnit.Text = String.Format("{0} > All", result.BUDGETNAME)
                UnitName = "All"
            Else
                tbxBudgetUnit.Text = String.Format("{0} > {1}", result.BUDGETNAME, result.BUDGETUNITNAME)
                UnitName = result.BUDGETUNITNAME
            End If
            BudgetID = result.BUDGETID
            BudgetName = result.BUDGETNAME
            ' The IDs and names are copied after the text is set, so UnitName ends up as the
            ' picker's unit name whichever branch ran above.
            UnitID = result.BUDGETUNITID
            UnitName = result.BUDGETUNITNAME
        Else
            ' On cancel only the text box is cleared; BudgetID and UnitID keep their earlier
            ' values and are still written by the encoders.
            tbxBudgetUnit.Text = ""
        End If

    End Sub

    Private Sub btVendor_Click(sender As Object, e As EventArgs) Handles btVendor.Click

        Dim result As New DlgSearchAdd
        result.TypeName = "Vendor"

        ' Both modes pass the same cached vendor table to the picker.
        If FormFlag = 1 Then
            result.dtFilter = ValueGrobal.GetVendor
        Else
            result.dtFilter = ValueGrobal.GetVendor
        End If
        If result.ShowDialog = DialogResult.OK Then
            tbxvendor.Text = result.SeName
            VendorName = result.SeName
            ' The ID is kept for the filter string and the name for display; LoadDataGen later
            ' shows VendorName next to a restored ID.
            VendorID = result.SeID
        End If
    End Sub

    Private Sub btPublisher_Click(sender As Object, e As EventArgs) Handles btPublisher.Click

        Dim result As New DlgSearchAdd
        result.TypeName = "Publisher"
        ' Both modes pass the same cached publisher table to the picker.
        If FormFlag = 1 Then
            result.dtFilter = ValueGrobal.GetPublisher
        Else
            result.dtFilter = ValueGrobal.GetPublisher
        End If
        If result.ShowDialog = DialogResult.OK Then
            tbxpublisher.Text = result.SeName
            PublisherName = result.SeName
            PublisherID = result.SeID
        End If

    End Sub

    Private Sub btSuggestionPerson_Click(sender As Object, e As EventArgs) Handles btSuggestionPerson.Click
        Dim result As New DlgSearchAdd
        ' Mode 1 uses the cached suggestion-person table; other modes query acqRecord each time
        ' the button is clicked.
        If FormFlag = 1 Then
            result.dtFilter = ValueGrobal.GetSuggestionperson
        Else
            result.dtFilter = acqRecord.GetSuggestionPerson_Suggestion()
        End If

        result.TypeName = "SuggestionPerson"
        If result.ShowDialog = DialogResult.OK Then
            tbxSuggestionPerson.Text = result.SeName
            SuggestionPersonName = result.SeName
            SuggestionPersonID = result.SeID
        End If
    End Sub


    Private Sub tbOrder_KeyDown(sender As Object, e As KeyEventArgs) Handles tbONUM.KeyDown

    End Sub

    Private Sub tbInvoice_KeyDown(sender As Object, e As KeyEventArgs) Handles tbINUM.KeyDown

    End Sub
End Class
