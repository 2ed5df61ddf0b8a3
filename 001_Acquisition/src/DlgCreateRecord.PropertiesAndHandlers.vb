' Backs the dialog that creates, edits or displays one acquisition record, depending on the mode
' passed to the constructor. On load it fetches the lookup tables through LoadPolicy, passes them
' on via SetSelectPolicy, and then either defaults the expiry date, preselects the combos from
' properties set by the caller, or loads the record for display. Helper buttons open search
' dialogs for patron, publisher, vendor and budget unit, and store the returned ids in the form's
' properties. Editing net price or quantity recomputes TotalPrice. Saving runs NecCheck, DupCheck
' and CreateRecord in that order, and each step runs only when the one before it returns True.
Imports WaterMarkTextBox
Imports System.Xml.XPath
Imports BelsaVik
Imports BelsaVik.Dates

Partial Public Class DlgCreateRecord
    Inherits BelsaVik._inheritForm

#Region "Var Create"
    Private formId As String = FunctionFormID._DlgCreateRecord
    Private objClass As New AcqClass
    Private acqRecord As New ACQ_RECORD
    Private CloseCreateRecord As CloseLoading

    ''' <summary>
    ''' The mode Patron's search dialog opens in: 0 searches users and hands back both the user and
    ''' the member id.
    ''' </summary>
    Private Enum AbsSearchType
        PatronState = 0
    End Enum

#Region "Properties"
    ''' <summary>
    ''' เก็บสถานะของฟอร์มซึ่งถูกส่งเข้ามา 0 = EDIT 1 = INSERT
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property FlagForm As Integer
    Public Property EDITACQRECID As String
#End Region
#Region "init control"
    Private Property dtType As DataTable
    Private Property dtLanguage As DataTable
    Private Property dtVendor As DataTable
    Private Property dtLocation As DataTable
    Private Property dtPiority As DataTable
    Private Property dtProcess As DataTable
    ''' <summary>
    ''' Slash-delimited list of required field names; the budget button looks for entries such as
    ''' "/Quantity/" and "/NetPrice/" with InStr, so each name must be wrapped in slashes to match.
    ''' </summary>
    Private Property TypeNec As String
    Private Property TypeDup As String
    Private Property TypeCon As String
    Private Property TypePre As String
    Private Property SBudget As String
    Private Property Pre008 As String
    Private Property LangCode As String

    Public Property Publisherid As String
    Public Property Vendorid As String
    Public Property UserID As String
    Public Property UnitID As String
    Public Property BudgetID As String
    Public Property BudgetNAME As String

    Private Property Expirestate As Boolean
    Private Property ExpireFormat As String
    ''' <summary>
    ''' Written only by Calculator, as net price times quantity.
    ''' </summary>
    Private Property TotalPrice As Decimal

    Public Property cbbSelectType As Integer
    Public Property cbbSelectLanguage As String
    Public Property cbbSelectLocation As Integer
    Public Property cbbSelectPRIO As Integer
    Public Property ACQRECID As String

    Public Property ACQRECCODE As String
    Public Property DupFlagSave As Integer = 0

    Public Property CompltetFlagSave As Integer = 0
    Public Property htNew As New Hashtable
    Public Property ProcessID As Integer
    Public Property ProcessNAME As String
    Public Property DupField As String
    Public Property DupDB As Boolean
    Public Property DupACQ As Boolean
#End Region
#End Region
    Public Property dtRecord As DataTable
    Public Property BIBMASTER As String
    Public Property SetMerge As Integer
    ''' <summary>
    ''' The backing fields are set directly; Load reads FlagForm to choose 1 for insert, 0 for edit
    ''' or 2 for view-only.
    ''' </summary>
    Public Sub New(ByVal FlagForm As Integer, Optional ByVal ACQRECCODE As String = "")

        InitializeComponent()
        Me._FlagForm = FlagForm
        Me._ACQRECCODE = ACQRECCODE
    End Sub

    Private Sub DlgCreateRecord_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' SetSelectPolicy runs only when every lookup table loaded; on "Error" it is skipped and
        ' Load still goes on to the mode switch.
        Dim strStatus As String = LoadPolicy()
        If strStatus = "Complete" Then
            SetSelectPolicy(False)
        End If

        OnOFFForm(False)
        Select Case FlagForm
            Case 1
                Me.Text = "เพิ่มรายการทรัพยากร"
                ' The expiry date defaults to the server's current date, fetched as a yyyyMMdd
                ' string and parsed back into a Date.
                Me.cbbExpire.Value = Date.ParseExact(BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd", True).ToString(), "yyyyMMdd", Nothing)
            Case 0
                Me.Text = "แก้ไขรายการทรัพยากร"
                ' Edit mode reads cbbSelectType, cbbSelectLanguage, cbbSelectLocation,
                ' cbbSelectPRIO and ProcessID, so the caller must set them before the form loads.
                ' An empty language selects -1.
                SelectValue(cbbType, cbbSelectType)
                If cbbSelectLanguage = "" Then
                    SelectValue(cbbLanguage, -1)
                Else
                    SelectValue(cbbLanguage, cbbSelectLanguage)
                End If

                ' A record saved with "<-All Location->" has no location, which the worklist passes
                ' as 0; it selects -1 again, as an empty language does.
                SelectValue(cbbLocation, If(cbbSelectLocation = 0, -1, cbbSelectLocation))
                SelectValue(cbbPrio, cbbSelectPRIO)
                SelectValue(cbbProcess, ProcessID)
            Case 2
                Me.Text = "แสดงรายการทรัพยากร"
                ' View mode hides Save, so the button handler cannot run.
                Me.btnSave.Visible = False
                GetDetailRecordView()
        End Select

    End Sub


    Private Sub cbbType_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbbType.SelectedIndexChanged
        MarkNec()
    End Sub

    Private Sub btSuggest_Click(sender As Object, e As EventArgs) Handles btSuggest.Click
        ' The Patron module is loaded at run time from Patron\Patron.exe under the application
        ' folder, and the type is looked up as the assembly name plus ".FrmPTSearch". If that type
        ' is missing or does not implement ItfPatronSearch, IsAssignableFrom returns False and the
        ' button does nothing.
        If IO.File.Exists(My.Application.Info.DirectoryPath & "\Patron\Patron.exe") Then
            Dim [assembly] = Reflection.Assembly.LoadFrom(My.Application.Info.DirectoryPath & "\Patron\Patron.exe")
            Dim [type] = [assembly].GetType([assembly].GetName().Name & ".FrmPTSearch")
            Dim TypeIsExist As Boolean = GetType(ItfPatronSearch).IsAssignableFrom([type])
            'วิธีเรียกใช้ค่า Property ของ Form Patron
            If TypeIsExist Then
                Dim frm As ItfPatronSearch = Activator.CreateInstance([type])
                Dim tfm As Form = frm.getForm
                frm.sSearchType = AbsSearchType.PatronState
                If tfm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    ' The patron's user id is kept for later use, while the displayed name, email
                    ' and phone are looked up by member id.
                    _UserID = frm.sUserID
                    SetSuggestPerson("MemberID", frm.sMemberID)
                End If
            End If
        Else
            MessageBox.Show("The system does not support the Patron module.", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

    Private Sub btPublisher_Click(sender As Object, e As EventArgs) Handles btPublisher.Click

        SearchSelect("Publisher")
    End Sub

    Private Sub btVendor_Click(sender As Object, e As EventArgs) Handles btVendor.Click
        SearchSelect("Vendor")

    End Sub


    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        'check dup ใน ACQ 
        'save

        If NecCheck() Then
            If DupCheck() Then
                CreateRecord()
            End If
        End If


    End Sub

    ''' <summary>
    ''' Recomputed on every keystroke, so the total label follows partial input.
    ''' </summary>
    Private Sub tbxnetprice_TextChanged(sender As Object, e As EventArgs) Handles tbxnetprice.TextChanged
        Me.Calculator()
    End Sub

    Private Sub tbxquantity_TextChanged(sender As Object, e As EventArgs) Handles tbxquantity.TextChanged
        Me.Calculator()
    End Sub

    Private Sub tbxprice_Leave(sender As Object, e As EventArgs) Handles tbxprice.Leave
        ' Reformats a parsable price on leaving the box, e.g. "1250.5" becomes "1,250.50";
        ' unparsable or empty text is left unchanged.
        If tbxprice.TextLength <> 0 Then
            Dim v As Decimal
            If Decimal.TryParse(tbxprice.Text, v) Then tbxprice.Text = Format(v, "#,##0.00")
        End If
    End Sub
    Private Sub tbxnetprice_Leave(sender As Object, e As EventArgs) Handles tbxnetprice.Leave
        If tbxnetprice.TextLength <> 0 Then
            Dim v As Decimal
            If Decimal.TryParse(tbxnetprice.Text, v) Then tbxnetprice.Text = Format(v, "#,##0.00")
        End If
    End Sub
    Private Sub btnOEvi_Click(sender As Object, e As EventArgs) Handles btnOEvi.Click
        If dlgOpen.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' The update flag is raised only in edit mode; in other modes only the file path is
            ' filled in.
            If FlagForm = 0 Then
                Me.OEviupdate = True
            End If
            tbxOEvi.Text = dlgOpen.FileName
        End If
    End Sub

    Private Sub btnIEvi_Click(sender As Object, e As EventArgs) Handles btnIEvi.Click
        If dlgOpen.ShowDialog = Windows.Forms.DialogResult.OK Then
            If FlagForm = 0 Then
                Me.IEviupdate = True
            End If
            tbxIEvi.Text = dlgOpen.FileName
        End If
    End Sub


    Private Sub btBudgetunit_Click(sender As Object, e As EventArgs) Handles btBudgetunit.Click
        ' The budget dialog needs quantity and net price, so each is required here only when
        ' TypeNec lists it, and focus moves to the first missing one.
        If (InStr(Me.TypeNec, "/Quantity/") > 0) Then
            If Me.tbxquantity.TextLength = 0 Then
                MessageBox.Show(Me.getMessage("โปรดระบุจำนวนที่ต้องการ"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Me.tbxquantity.Focus()
                Exit Sub
            End If
        End If
        If (InStr(Me.TypeNec, "/NetPrice/") > 0) Then
            If Me.tbxnetprice.TextLength = 0 Then
                MessageBox.Show(Me.getMessage("โปรดระบุราคาสุทธิ"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Me.tbxnetprice.Focus()
                Exit Sub
            End If
        End If

        Dim dlg = New DlgSelectBudgetUnit()
        dlg.budgetid = Me.BudgetID
        dlg.unitid = Me.UnitID
        ' Thousands separators added by the Leave formatting are stripped, so the dialog receives
        ' plain numbers.
        dlg.Netprice = Me.tbxnetprice.Text.Replace(",", "")
        dlg.Quantity = Me.tbxquantity.Text.Replace(",", "")
        Dim dlgResult = dlg.ShowDialog()
        ' Budget, unit and name are replaced only on OK; on cancel the earlier selection stays.
        If dlgResult = Windows.Forms.DialogResult.OK Then
            Me.tbxbudgetunit.Text = dlg.UnitName
            Me.BudgetID = dlg.budgetid
            Me.UnitID = dlg.unitid
            Me.BudgetNAME = dlg.BudgetNAME
        End If
    End Sub
    ''' <summary>
    ''' Either value is counted as 0 when its box is empty or not parsable. When TryParse succeeds,
    ''' the value is taken again from the text with commas removed. For example, net price
    ''' "1,250.50" and quantity "2" give 2501.00, shown as "Total Price 2,501.00 ฿".
    ''' </summary>
    Private Sub Calculator()
        Dim check As String = ""
        Dim strPrice As String = ""
        Dim netprice As Decimal = 0.0
        Dim quantity As Decimal = 0.0
        If tbxnetprice.TextLength <> 0 Then
            If Decimal.TryParse(tbxnetprice.Text, netprice) = True Then
                netprice = CDec(tbxnetprice.Text)
                netprice = CDec(tbxnetprice.Text.Replace(",", ""))
            End If
        End If
        If tbxquantity.TextLength <> 0 Then
            If Decimal.TryParse(tbxquantity.Text, quantity) = True Then
                quantity = CDec(tbxquantity.Text)
                quantity = CDec(tbxquantity.Text.Replace(",", ""))
            End If
        End If
        TotalPrice = netprice * quantity
        lbTotal.Text = String.Format("Total Price {0} ฿", Format(TotalPrice, "#,##0.00"))
    End Sub

    ''' <summary>
    ''' TName both configures DlgSearchAdd and chooses which text box and id property receive the
    ''' selection. Any other name opens the dialog but stores nothing.
    ''' </summary>
    Private Function SearchSelect(TName As String) As String
        Dim strID As String
        Dim dlg = New DlgSearchAdd()
        dlg.TypeName = TName
        If (dlg.ShowDialog() = Windows.Forms.DialogResult.OK) Then
            Select Case TName
                Case "Publisher"
                    tbxpublisher.Text = dlg.SeName
                    Me._Publisherid = dlg.SeID
                Case "Vendor"
                    tbxvendor.Text = dlg.SeName
                    Me._Vendorid = dlg.SeID
            End Select
        End If
        Return strID
    End Function
    ''' <summary>
    ''' ดึงข้อมูลที่เป็น Master ตั้งต้น
    ''' </summary>
    ''' <remarks></remarks>
    Private Function LoadPolicy() As String
        ' Each table is assigned as soon as it is fetched, so an exception part way through leaves
        ' the earlier tables set and later ones as they were, and the caller sees only "Error".
        Dim rst As String = ""

        Try
            _dtType = acqRecord.GetTypePolicy()
            _dtLanguage = acqRecord.GetLanguage()
            _dtLocation = acqRecord.GetLocation()
            _dtPiority = acqRecord.GetPriority()
            _dtProcess = acqRecord.GetProcessActive
            rst = "Complete"
        Catch ex As Exception
            rst = "Error"
        End Try
        Return rst


    End Function
    ''' <summary>
    ''' "UserID" looks up office staff and "MemberID" looks up library users; in either case only
    ''' the first returned row is shown. The name is prefix and first name joined with no space,
    ''' then two spaces before the last name.
    ''' </summary>
    Private Sub SetSuggestPerson(ByVal TYPEMUMBER As String, ByVal id As String)
        Dim dtdata As New DataTable
        Select Case TYPEMUMBER
            Case "UserID"
                dtdata = acqRecord.GetOFFICEPerson(id)
            Case "MemberID"
                dtdata = acqRecord.GetUSERPerson(id)
        End Select
        Dim dtrow As DataRow = dtdata.Rows(0)
        tbxSugPer.Text = String.Format("{0}{1}  {2}", dtrow("Prefix"), dtrow("Fname"), dtrow("Lname"))
        tbxemail.Text = String.Format("{0}", dtrow("EMAIL"))
        tbxtel.Text = String.Format("{0}", dtrow("Tel"))
    End Sub

End Class
