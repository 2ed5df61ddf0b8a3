' Collects a purchase suggestion for one library resource and saves it through the Resource class.
' The constructor binds the location and material-type lists and places a book entry control in
' pnlDetail. Changing the material type swaps in a map or computer-file control, and the save
' handler casts whatever control the panel holds to the type that matches the selected material.
' The patron and budget buttons fill UserID and BudgetID, which the save handler copies into the
' record. Saving validates the fields, runs a repeat check and the library's repeat-purchase
' policy, shows the outcome, and inserts only after the user accepts it.
Imports BelsaVik
Imports BelsaVik.Text.EmailMessage
Imports BelsaVik.Voucher
Public Class DlgAddSuggestion
    Inherits BelsaVik._inheritForm

    ''' <summary>
    ''' formID is the second part of the error codes shown by the two loaders, for example
    ''' "06.&lt;formID&gt;.1.1".
    ''' </summary>
    Private formID As Integer = GlobalVar._DlgAddSuggestion
    Private objClass As New AcqClass
    Private objItem As New AcqMgnItem
    ''' <summary>
    ''' objSuggestion holds state between calls: after CheckRepeat, its _isRepeat, _RepeatNote,
    ''' _BIBID and _ACQBIBID describe the last check, and the save handler reads them right after
    ''' that call.
    ''' </summary>
    Private objSuggestion As New AcqSuggestionClass

    Dim _parentPanel As Panel
    Dim strSQL As String = ""
    ''' <summary>
    ''' addType goes into CRTYPEID and processStatus into PROCESSID of every saved record. Neither
    ''' value is changed anywhere in this form.
    ''' </summary>
    Private addType As Integer = 2, processStatus As Integer = 2
    Private WarningTextTH As String = getMessage("ไม่ระบุ")
    Private WarningTextENG As String = getMessage("ไม่ระบุ")
    Private WarningResponse As Boolean = True

    ''' <summary>
    ''' BudgetID is filled only by the budget picker and is saved as UPID. It stays "" if no budget
    ''' is chosen.
    ''' </summary>
    Private BudgetID As String = ""
    ''' <summary>
    ''' UserID holds the member id picked through the Patron search. While it is "", save falls back
    ''' to the member id of the logged-in officer.
    ''' </summary>
    Private UserID As String = ""
    Private _Mode As EditMode
    Private _MatType As MatType
    ''' <summary>
    ''' objPolicy supplies the location SQL, the current budget year and the repeat policy.
    ''' objResource supplies the material types and the two insert methods.
    ''' </summary>
    Dim objPolicy As New Policy
    Dim objResource As New Resource
    Dim checkSLID As String
    Enum EditMode
        add
        copy
    End Enum
    ''' <summary>
    ''' These placeholders give the first swap in the type handler something to dispose. Each one is
    ''' replaced by a real entry control when its material type is chosen.
    ''' </summary>
    Dim objBook As New UserControl
    Dim objComputer As New UserControl
    Dim objMap As New UserControl
    ''' <summary>
    ''' The book control is set up here directly. Setting SelectedIndex in Load_MaterialType does
    ''' not raise SelectionChangeCommitted, which fires only for changes the user commits.
    ''' </summary>
    Public Sub New(mode As EditMode, Optional acqbibid As String = "")
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        _Mode = mode
        Load_location()
        Load_MaterialType()
        Try
            ' Clearing the panel before disposing takes the placeholder out of the control tree.
            ' The "new" argument matches what the type handler passes.
            If Not objBook Is Nothing Then
                pnlDetail.Controls.Clear()
                objBook.Dispose()
            End If
            objBook = New UcBook("new")
            pnlDetail.Size = objBook.Size
            pnlDetail.Controls.Add(objBook)
            objBook.Dock = DockStyle.Fill
        Catch ex As Exception

        End Try

        ' The approver defaults to the logged-in officer. The name is looked up by officer id and
        ' the email comes from the session, until btnSelectUser replaces both.
        txtApprover.Text = objClass.GetUserNameByOfficerid(Member.Users.UserID)
        txtEmail.Text = Member.Users.Email
    End Sub
#Region "Load Master"
    ''' <summary>
    ''' Policy.Location supplies SQL text, which runs through DbExecute.GetRows. The rows bind with
    ''' LOCATIONNAME shown and LOCATIONID as the value, and SelectValue then preselects the
    ''' configured library location.
    ''' </summary>
    Private Sub Load_location()
        Dim db As New Database.DbExecute

        Try
            Dim rs As New DataTable
            strSQL = objPolicy.Location
            rs = db.GetRows(strSQL)
            ' A missing or empty result leaves the combo unbound and shows no warning.
            If rs Is Nothing OrElse rs.Rows.Count = 0 Then
                Exit Sub
            End If
            cmbLocation.DataSource = rs
            cmbLocation.DisplayMember = rs.Columns("LOCATIONNAME").ToString
            cmbLocation.ValueMember = rs.Columns("LOCATIONID").ToString
            SelectValue(cmbLocation, Library.LibConfig.LocationID)
        Catch ex As Exception
            ' Codes take the form "06.<formID>.<method>.<step>": method 1 here is locations, and
            ' method 2 below is material types.
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 1, 1) & vbNewLine & _
                            ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
    ''' <summary>
    ''' The material types come back as a ready DataTable from Resource.MatType, with no SQL built
    ''' here. They bind with MATTYPENAME shown and MATTYPEID as the value, and the first row is
    ''' selected.
    ''' </summary>
    Private Sub Load_MaterialType()
        Try
            Dim rs As New DataTable
            rs = objResource.MatType
            If rs Is Nothing OrElse rs.Rows.Count = 0 Then
                Exit Sub
            End If
            cmbMatType.DataSource = rs
            cmbMatType.DisplayMember = rs.Columns("MATTYPENAME").ToString
            cmbMatType.ValueMember = rs.Columns("MATTYPEID").ToString
            cmbMatType.SelectedIndex = 0
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 2, 1) & vbNewLine & _
                            ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
#End Region

#Region "For Select folder"

#Region "Event again Button"
    ''' <summary>
    ''' The Patron module is loaded at run time from Patron\Patron.exe in the application folder.
    ''' Without that file, the button only shows a warning.
    ''' </summary>
    Private Sub btnSelectUser_Click(sender As Object, e As EventArgs) Handles btnSelectUser.Click

        If Not IO.File.Exists(My.Application.Info.DirectoryPath() & "\Patron\Patron.exe") Then
            MessageBox.Show("The system does not support the Patron module.", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If
        Dim myAssembly As System.Reflection.Assembly = System.Reflection.Assembly.LoadFrom(My.Application.Info.DirectoryPath() & "\Patron\Patron.exe")
        ' The form type is looked up as "<assembly name>.FrmPTSearch". If it is absent, GetType
        ' returns Nothing, IsAssignableFrom returns False, and the click does nothing.
        Dim FormType As Type = myAssembly.GetType(myAssembly.GetName.Name & ".FrmPTSearch")
        Dim implementsInterface As Boolean = GetType(ItfPatronSearch).IsAssignableFrom(FormType)
        If implementsInterface Then
            Dim frm As ItfPatronSearch = Activator.CreateInstance(FormType)

            Dim s As Form = frm.getForm
            ' The search type is set on the instance before ShowDialog, so the search form has it
            ' when it opens.
            frm.sSearchType = 2
            If s.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' On OK, the picked member id replaces the default approver. Name and email are
                ' then looked up by member id rather than by officer id.
                UserID = frm.sMemberID
                txtApprover.Text = objClass.GetUserNameByMemberid(UserID)
                txtEmail.Text = objClass.GetUserEmailbyMemberid(UserID)
            End If
        End If

    End Sub
    ''' <summary>
    ''' DlgSelectBudget2 opens for the year from Policy.QueryCurBudgetYear. On OK, its _UPID becomes
    ''' BudgetID, and the name with year, the code and the two balances are shown.
    ''' </summary>
    Private Sub btnSelectBudget_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Try
            Dim dlg As New DlgSelectBudget2(objPolicy.QueryCurBudgetYear, False)
            If dlg.ShowDialog = Windows.Forms.DialogResult.OK Then
                BudgetID = dlg._UPID
                txtBName.Text = dlg._NameTH & " " & dlg._Year
                txtBCode.Text = dlg._Code
                ' Balances are shown with separators and two decimals, for example 12345.5 becomes
                ' "12,345.50". Save reads only BudgetID from this pick.
                txtBBalance.Text = CDbl(dlg._Balance).ToString("#,##0.00")
                txtBBalanceTemp.Text = CDbl(dlg._BalanceTemp).ToString("#,##0.00")
            End If
        Catch ex As Exception
        End Try

    End Sub
    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Values 1, 4 and 3/5/6/7 pick the book, map and computer-file controls; any other value
    ''' leaves the panel as it is. Each case clears pnlDetail, disposes the previous control of that
    ''' kind and docks a fresh one, so fields typed earlier are lost on every type change.
    ''' </summary>
    Private Sub cmbMatType_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles cmbMatType.SelectionChangeCommitted
        Select Case CInt(cmbMatType.SelectedValue.ToString)
            Case 1
                Try
                    pnlDetail.Controls.Clear()
                    If Not objBook Is Nothing Then
                        pnlDetail.Controls.Clear()
                        objBook.Dispose()
                    End If
                    objBook = New UcBook("new")
                    pnlDetail.Size = objBook.Size
                    pnlDetail.Controls.Add(objBook)
                    objBook.Dock = DockStyle.Fill
                Catch ex As Exception

                End Try
            Case 4
                Try
                    pnlDetail.Controls.Clear()
                    If Not objMap Is Nothing Then
                        pnlDetail.Controls.Clear()
                        objMap.Dispose()
                    End If
                    objMap = New UcMap("new")
                    pnlDetail.Size = objMap.Size
                    pnlDetail.Controls.Add(objMap)
                    objMap.Dock = DockStyle.Fill
                Catch ex As Exception

                End Try
            ' These four material types share UcComputerFile, and the matching save case also
            ' treats all four alike as Media.
            Case 3, 5, 6, 7
                Try
                    pnlDetail.Controls.Clear()
                    If Not objComputer Is Nothing Then
                        pnlDetail.Controls.Clear()
                        objComputer.Dispose()
                    End If
                    objComputer = New UcComputerFile("new")
                    pnlDetail.Size = objComputer.Size
                    pnlDetail.Controls.Add(objComputer)
                    objComputer.Dock = DockStyle.Fill
                Catch ex As Exception

                End Try
        End Select
    End Sub
    ''' <summary>
    ''' The branch taken must match the control in pnlDetail, because each branch casts the panel's
    ''' UserControl to its own entry type. Each branch fills a record, validates it, asks for
    ''' confirmation, runs the repeat check and policy, and inserts only when DlgMsgDuplicate
    ''' returns OK and isApprove is True. Exit Select ends the handler at the first failed rule and
    ''' leaves the form open.
    ''' </summary>
    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        Dim crTypeID As Integer = addType
        ' Date and time both come from the server, so CREATEDATE and CREATETIME do not depend on
        ' the client clock. The date has the form yyyyMMdd.
        Dim strDate As String = Dates.DateTime.GetServerDateTime("yyyyMMdd", True)
        Dim strTime As String = objClass.GetServerTime()
        Dim error_massage As String = ""
        Select Case CInt(cmbMatType.SelectedValue.ToString)
            Case 1
                Dim obj As New AcqResourceType.Book
                ' The loop copies from the UserControl the panel holds. With one control it runs
                ' once, and the cast fails if the panel holds a different entry control.
                For Each c As Control In pnlDetail.Controls
                    If TypeOf c Is UserControl Then
                        Dim con As UcBook = c
                        ' Title and author pass through ReTextToInsert. ISBN, edition, unit and
                        ' year are taken exactly as typed.
                        obj.TITLE = objClass.ReTextToInsert(con.txtBookTitle.Text)
                        obj.AUTHOR = objClass.ReTextToInsert(con.txtAuthor.Text)
                        obj.ISBN = con.txtISBN.Text
                        obj.EDITION = con.txtEdition.Text
                        obj.UNIT = con.txtUnit.Text
                        obj.YEAR = con.txtYear.Text

                        ' Thousands separators are removed before CDbl, so "1,250.00" becomes
                        ' "1250.00".
                        obj.PRICE = Replace(con.txtPrice.Text, ",", "")
                        obj.NETPRICE = Replace(con.txtNetprice.Text, ",", "")
                        ' A net price of zero is replaced by the cover price, which makes the
                        ' discount below come out as 0.00.
                        If CDbl(obj.NETPRICE) = 0 Then
                            obj.NETPRICE = obj.PRICE
                        End If

                        ' Discount is the percentage off the cover price. A price of 250 and a net
                        ' of 200 give (250-200)/250*100 = 20, stored as "20.00". The guard
                        ' compares the text with "0.00".
                        If obj.PRICE <> "0.00" And obj.NETPRICE <> "0.00" Then
                            obj.DISCOUNT = ((((CDbl(obj.PRICE) - CDbl(obj.NETPRICE)) / CDbl(obj.PRICE)) * 100)).ToString("#,##0.00")
                        Else
                            obj.DISCOUNT = "0.00"
                        End If


                        obj.PUBLISHERID = con.cmbPublisher.SelectedValue.ToString
                        obj.LANGCODE = con.cmbLanguage.SelectedValue.ToString
                        obj.PRIOID = con.cmbPriority.SelectedValue.ToString
                        ' Both commas and dots are stripped from the quantity text, so "1,000"
                        ' becomes "1000".
                        obj.QUANTITY = Replace(Replace(con.txtQuantity.Text, ",", ""), ".", "")
                        obj.REASON = con.txtReason.Text
                        obj.LOCATIONID = cmbLocation.SelectedValue.ToString
                        obj.MATTYPEID = cmbMatType.SelectedValue.ToString
                        obj.UPID = BudgetID
                        obj.CRTYPEID = crTypeID
                        obj.OFFICERID = Member.Users.UserID
                        ' With no patron picked, the suggestion is filed under the logged-in
                        ' officer's own member id.
                        If UserID = "" Then
                            obj.PATRONID = objClass.GetMemberidByOfficerid(Member.Users.UserID)
                        Else
                            obj.PATRONID = UserID
                        End If

                        obj.CREATEDATE = strDate
                        obj.CREATETIME = strTime
                        obj.PROCESSID = processStatus
                        ' Parallel sites stamp ORIGIN with the configured OrgCode. Other sites use
                        ' "CR".
                        If GlobalVar.isParallelSite Then
                            obj.ORIGIN = Library.LibConfig.OrgCode
                        Else
                            obj.ORIGIN = "CR"
                        End If

                    End If
                Next
                ' Required fields are checked in this order: title, author, ISBN, year, quantity,
                ' reason. The first empty one shows a warning, and Exit Select ends the save with
                ' nothing written.
                If obj.TITLE.Length = 0 Then
                    MessageBox.Show(getMessage("โปรดระบุชื่อเรื่อง"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Select
                End If

                If obj.AUTHOR.Length = 0 Then
                    MessageBox.Show(getMessage("โปรดระบุชื่อผู้แต่ง"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Select
                End If

                If obj.ISBN.Length = 0 Then
                    MessageBox.Show(getMessage("โปรดระบุ ISBN"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Select
                End If

                If obj.YEAR.Length = 0 Then
                    MessageBox.Show(getMessage("โปรดระบุปีที่พิมพ์"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Select
                End If

                If obj.QUANTITY = 0 Then
                    MessageBox.Show(getMessage("โปรดระบุจำนวนที่ต้องการ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Select
                End If

                If obj.REASON = "" Then
                    MessageBox.Show(getMessage("โปรดระบุเหตุผลประกอบในการเสนอซื้อ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Select
                End If

                ' The cover price may not be lower than the net price, so a price of 200 with a
                ' net of 250 is rejected.
                If CDbl(obj.PRICE) < CDbl(obj.NETPRICE) Then
                    MessageBox.Show(getMessage("ราคาหน้าปกน้อยกว่าราคาสุทธิ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Select
                End If
                ' Spaces are removed from the ISBN before ISBN_ISSN.Verify. If the check fails,
                ' answering Yes continues the save and No stops it.
                If obj.ISBN.Length > 0 Then
                    obj.ISBN = Replace(obj.ISBN, " ", "")
                    If ISBN_ISSN.Verify(obj.ISBN) = False Then
                        If MessageBox.Show(getMessage("ระบุ ISBN : {0} ไม่ถูกต้อง  vbCrLf  ต้องการทำงานต่อหรือไม่", obj.ISBN), "", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.Yes Then

                        Else
                            Exit Select
                        End If
                    End If
                End If


                Dim isApprove As Boolean = False
                ' Button2 makes No the default, so pressing Enter skips both the repeat check and
                ' the save.
                If MessageBox.Show(getMessage("ต้องการตรวจสอบซ้ำและบันทึกหรือไม่"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
                    Cursor = Cursors.WaitCursor
                    Dim str As String = ""
                    Dim repeatItem As String = ""
                    Dim repeatItemNo As String = ""
                    If GlobalVar.isParallelSite Then
                        ' On parallel sites the repeat check goes through walaiDORLAVEX. It returns the
                        ' matched item and item number through the two ByRef strings, which become
                        ' BIBID and REPEATNOTE.
                        str = GlobalVar.walaiDORLAVEX.CheckMessageRepeat(obj.TITLE, obj.AUTHOR, obj.ISBN, obj.YEAR, obj.EDITION, False, repeatItem, repeatItemNo)
                        obj.REPEATNOTE = repeatItemNo
                        obj.BIBID = repeatItem
                        obj.RACQBIBID = objSuggestion._ACQBIBID
                        If objSuggestion._isRepeat Then
                            obj.REPEATFLAG = 1
                        Else
                            obj.REPEATFLAG = 0
                        End If
                    Else
                        ' CheckRepeat returns the message text and leaves the note, bib id,
                        ' acquisition bib id and repeat flag on objSuggestion, which are copied
                        ' into the record here.
                        str = objSuggestion.CheckRepeat(obj.TITLE, obj.AUTHOR, obj.ISBN, obj.YEAR, obj.EDITION, "")
                        obj.REPEATNOTE = objSuggestion._RepeatNote
                        obj.BIBID = objSuggestion._BIBID
                        obj.RACQBIBID = objSuggestion._ACQBIBID
                        If objSuggestion._isRepeat Then
                            obj.REPEATFLAG = 1
                        Else
                            obj.REPEATFLAG = 0
                        End If

                    End If

                    ' The repeat policy comes from the first row of Policy.MaxRepeat. A buyflag of
                    ' "0" blocks any repeat purchase; otherwise a quantity above MAXAMOUNT blocks
                    ' it. With MAXAMOUNT 2, a quantity of 3 is refused and 2 is approved. The
                    ' reason is appended to the message shown next.
                    If objSuggestion._isRepeat Then
                        Dim rsMax As New DataTable
                        rsMax = objPolicy.MaxRepeat
                        If rsMax.Rows(0)("buyflag").ToString = "0" Then
                            str &= vbNewLine & getMessage("ห้องสมุดมีนโยบายไม่อนุญาตให้มีการจัดซื้อทรัพยากรซ้ำ")
                            isApprove = False
                        ElseIf obj.QUANTITY > CInt(rsMax.Rows(0)("MAXAMOUNT").ToString) Then
                            str &= vbNewLine & getMessage("ห้องสมุดมีนโยบายอนุญาตให้มีการจัดซื้อทรัพยากรซ้ำ ไม่เกิน {0} เล่ม(Copy)", rsMax.Rows(0)("MAXAMOUNT").ToString)
                            isApprove = False
                        Else
                            isApprove = True
                        End If
                    Else
                        isApprove = True
                    End If

                    Cursor = Cursors.Default
                    ' The dialog shows the combined message, but its OK alone is not enough: the
                    ' insert also needs isApprove, so a refused repeat is not saved even if the
                    ' user confirms.
                    Dim dlg As New DlgMsgDuplicate(str, objSuggestion._isRepeat, obj.TITLE, True)
                    If dlg.ShowDialog = Windows.Forms.DialogResult.OK Then
                        If isApprove Then
                            Cursor = Cursors.WaitCursor
                            ' After a successful insert, DialogResult is set to OK, which closes
                            ' the form when it was opened with ShowDialog. A failed insert shows
                            ' nothing here.
                            If objResource.Insert_Book(obj) Then
                                Cursor = Cursors.Default
                                MessageBox.Show(getMessage("บันทึกข้อมูลเรียบร้อยแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
                                Me.DialogResult = Windows.Forms.DialogResult.OK
                            End If
                        End If

                    End If
                End If
                ' Resets the cursor on every path out of the confirmation block, including a
                ' failed insert.
                Cursor = Cursors.Default
            ' Maps are saved as Media records, with MEDIATYPE taken from the control's own type
            ' list and SYSTEMREQUIRE from its system text.
            Case 4
                Dim obj As New AcqResourceType.Media
                For Each c As Control In pnlDetail.Controls
                    If TypeOf c Is UserControl Then
                        Dim con As UcMap = c
                        obj.TITLE = objClass.ReTextToInsert(con.txtBookTitle.Text)
                        obj.AUTHOR = objClass.ReTextToInsert(con.txtAuthor.Text)
                        obj.ISBN = con.txtISBN.Text
                        obj.EDITION = con.txtEdition.Text
                        obj.UNIT = con.txtUnit.Text
                        obj.YEAR = con.txtYear.Text

                        obj.PRICE = Replace(con.txtPrice.Text, ",", "")
                        obj.NETPRICE = Replace(con.txtNetprice.Text, ",", "")
                        ' The map control's cmbType must have a selected value that converts with
                        ' CInt, or this line throws.
                        obj.MEDIATYPE = CInt(con.cmbType.SelectedValue.ToString)
                        If CDbl(obj.NETPRICE) = 0 Then
                            obj.NETPRICE = obj.PRICE
                        End If
                        If obj.PRICE <> "0.00" And obj.NETPRICE <> "0.00" Then
                            ' This uses the same percentage as for books but is formatted
                            ' "###0.00" without separators. A price of 400 and a net of 300 give
                            ' "25.00".
                            obj.DISCOUNT = ((((CDbl(obj.PRICE) - CDbl(obj.NETPRICE)) / CDbl(obj.PRICE)) * 100)).ToString("###0.00")
                        Else
                            obj.DISCOUNT = "0.00"
                        End If

                        obj.PUBLISHERID = con.cmbPublisher.SelectedValue.ToString
                        obj.LANGCODE = con.cmbLanguage.SelectedValue.ToString
                        obj.PRIOID = con.cmbPriority.SelectedValue.ToString
                        obj.QUANTITY = Replace(Replace(con.txtQuantity.Text, ",", ""), ".", "")
                        obj.REASON = con.txtReason.Text
                        obj.SYSTEMREQUIRE = con.txtSystem.Text
                        obj.LOCATIONID = cmbLocation.SelectedValue.ToString
                        obj.MATTYPEID = cmbMatType.SelectedValue.ToString
                        obj.UPID = BudgetID
                        obj.CRTYPEID = crTypeID
                        obj.OFFICERID = Member.Users.UserID
                        If UserID = "" Then
                            obj.PATRONID = objClass.GetMemberidByOfficerid(Member.Users.UserID)
                        Else
                            obj.PATRONID = UserID
                        End If

                        obj.CREATEDATE = strDate
                        obj.CREATETIME = strTime
                        obj.PROCESSID = processStatus

                        If GlobalVar.isParallelSite Then
                            obj.ORIGIN = Library.LibConfig.OrgCode
                        Else
                            obj.ORIGIN = "CR"
                        End If

                    End If
                Next

                ' Maps are checked for title, author, ISBN, edition, quantity and reason, in that
                ' order. Edition takes the place of the year check used for books, so YEAR may be
                ' left empty here.
                If obj.TITLE.Length = 0 Then
                    MessageBox.Show(getMessage("โปรดระบุชื่อแผนที่"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Select
                End If

                If obj.AUTHOR.Length = 0 Then
                    MessageBox.Show(getMessage("โปรดระบุชื่อผู้เขียน"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Select
                End If

                If obj.ISBN.Length = 0 Then
                    MessageBox.Show(getMessage("โปรดระบุ ISBN"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Select
                End If


                If obj.EDITION.Length = 0 Then
                    MessageBox.Show(getMessage("โปรดระบุ series"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Select
                End If

                If obj.QUANTITY = 0 Then
                    MessageBox.Show(getMessage("โปรดระบุจำนวนที่ต้องการ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Select
                End If
                If obj.REASON = "" Then
                    MessageBox.Show(getMessage("โปรดระบุเหตุผลประกอบในการเสนอซื้อ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Select
                End If

                If CDbl(obj.PRICE) < CDbl(obj.NETPRICE) Then
                    MessageBox.Show(getMessage("ราคาหน้าปกน้อยกว่าราคาสุทธิ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Select
                End If

                If obj.ISBN.Length > 0 Then
                    obj.ISBN = Replace(obj.ISBN, " ", "")
                    If ISBN_ISSN.Verify(obj.ISBN) = False Then
                        If MessageBox.Show(getMessage("ระบุ ISBN : {0} ไม่ถูกต้อง  vbCrLf  ต้องการทำงานต่อหรือไม่", obj.ISBN), "", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.Yes Then

                        Else
                            Exit Select
                        End If
                    End If
                End If


                Dim isApprove As Boolean = False
                If MessageBox.Show(getMessage("ต้องการตรวจสอบซ้ำและบันทึกหรือไม่"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
                    Cursor = Cursors.WaitCursor
                    Dim str As String = ""
                    Dim repeatItem As String = ""
                    Dim repeatItemNo As String = ""
                    If GlobalVar.isParallelSite Then
                        ' The repeat check and policy steps below match the book case, but an
                        ' accepted record goes to Insert_Media instead.
                        str = GlobalVar.walaiDORLAVEX.CheckMessageRepeat(obj.TITLE, obj.AUTHOR, obj.ISBN, obj.YEAR, obj.EDITION, False, repeatItem, repeatItemNo)
                        obj.REPEATNOTE = repeatItemNo
                        obj.BIBID = repeatItem
                        obj.RACQBIBID = objSuggestion._ACQBIBID
                        If objSuggestion._isRepeat Then
                            obj.REPEATFLAG = 1
                        Else
                            obj.REPEATFLAG = 0
                        End If
                    Else
                        str = objSuggestion.CheckRepeat(obj.TITLE, obj.AUTHOR, obj.ISBN, obj.YEAR, obj.EDITION, "")
                        obj.REPEATNOTE = objSuggestion._RepeatNote
                        obj.BIBID = objSuggestion._BIBID
                        obj.RACQBIBID = objSuggestion._ACQBIBID
                        If objSuggestion._isRepeat Then
                            obj.REPEATFLAG = 1
                        Else
                            obj.REPEATFLAG = 0
                        End If

                    End If

                    If objSuggestion._isRepeat Then
                        Dim rsMax As New DataTable
                        rsMax = objPolicy.MaxRepeat
                        If rsMax.Rows(0)("buyflag").ToString = "0" Then
                            str &= vbNewLine & getMessage("ห้องสมุดมีนโยบายไม่อนุญาตให้มีการจัดซื้อทรัพยากรซ้ำ")
                            isApprove = False
                        ElseIf obj.QUANTITY > CInt(rsMax.Rows(0)("MAXAMOUNT").ToString) Then
                            str &= vbNewLine & getMessage("ห้องสมุดมีนโยบายอนุญาตให้มีการจัดซื้อทรัพยากรซ้ำ ไม่เกิน {0} เล่ม(Copy)", rsMax.Rows(0)("MAXAMOUNT").ToString)
                            isApprove = False
                        Else
                            isApprove = True
                        End If
                    Else
                        isApprove = True
                    End If

                    Cursor = Cursors.Default
                    Dim dlg As New DlgMsgDuplicate(str, objSuggestion._isRepeat, obj.TITLE, True)
                    If dlg.ShowDialog = Windows.Forms.DialogResult.OK Then
                        If isApprove Then
                            Cursor = Cursors.WaitCursor
                            ' Only when Insert_Media returns True is the success message shown and
                            ' the form's DialogResult set.
                            If objResource.Insert_Media(obj) Then
                                Cursor = Cursors.Default
                                MessageBox.Show(getMessage("บันทึกข้อมูลเรียบร้อยแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
                                Me.DialogResult = Windows.Forms.DialogResult.OK
                            End If
                        End If

                    End If
                End If
                ' Resets the cursor after the map save, whichever way the confirmation ended.
                Cursor = Cursors.Default
            ' All four types build a Media record as the map case does. The data comes from
            ' UcComputerFile, which also supplies cmbType and txtSystem.
            Case 3, 5, 6, 7
                Dim obj As New AcqResourceType.Media
                For Each c As Control In pnlDetail.Controls
                    If TypeOf c Is UserControl Then
                        Dim con As UcComputerFile = c
                        obj.TITLE = objClass.ReTextToInsert(con.txtBookTitle.Text)
                        obj.AUTHOR = objClass.ReTextToInsert(con.txtAuthor.Text)
                        obj.ISBN = con.txtISBN.Text
                        obj.EDITION = con.txtEdition.Text
                        obj.UNIT = con.txtUnit.Text
                        obj.YEAR = con.txtYear.Text

                        obj.PRICE = Replace(con.txtPrice.Text, ",", "")
                        obj.NETPRICE = Replace(con.txtNetprice.Text, ",", "")
                        obj.MEDIATYPE = CInt(con.cmbType.SelectedValue.ToString)
                        If CDbl(obj.NETPRICE) = 0 Then
                            obj.NETPRICE = obj.PRICE
                        End If
                        If obj.PRICE <> "0.00" And obj.NETPRICE <> "0.00" Then
                            obj.DISCOUNT = ((((CDbl(obj.PRICE) - CDbl(obj.NETPRICE)) / CDbl(obj.PRICE)) * 100)).ToString("###0.00")
                        Else
                            obj.DISCOUNT = "0.00"
                        End If

                        obj.PUBLISHERID = con.cmbPublisher.SelectedValue.ToString
                        obj.LANGCODE = con.cmbLanguage.SelectedValue.ToString
                        obj.PRIOID = con.cmbPriority.SelectedValue.ToString
                        obj.QUANTITY = Replace(Replace(con.txtQuantity.Text, ",", ""), ".", "")
                        obj.REASON = con.txtReason.Text
                        obj.SYSTEMREQUIRE = con.txtSystem.Text
                        obj.LOCATIONID = cmbLocation.SelectedValue.ToString
                        obj.MATTYPEID = cmbMatType.SelectedValue.ToString
                        obj.UPID = BudgetID
                        obj.CRTYPEID = crTypeID
                        obj.OFFICERID = Member.Users.UserID
                        If UserID = "" Then
                            obj.PATRONID = objClass.GetMemberidByOfficerid(Member.Users.UserID)
                        Else
                            obj.PATRONID = UserID
                        End If

                        obj.CREATEDATE = strDate
                        obj.CREATETIME = strTime
                        obj.PROCESSID = processStatus

                        If GlobalVar.isParallelSite Then
                            obj.ORIGIN = Library.LibConfig.OrgCode
                        Else
                            obj.ORIGIN = "CR"
                        End If

                    End If
                Next

                ' Computer-file types require a year again, as books do, rather than the edition
                ' required for maps.
                If obj.TITLE.Length = 0 Then
                    MessageBox.Show(getMessage("โปรดระบุชื่อเรื่อง"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Select
                End If

                If obj.AUTHOR.Length = 0 Then
                    MessageBox.Show(getMessage("โปรดระบุชื่อผู้แต่ง"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Select
                End If

                If obj.ISBN.Length = 0 Then
                    MessageBox.Show(getMessage("โปรดระบุ ISBN"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Select
                End If

                If obj.YEAR.Length = 0 Then
                    MessageBox.Show(getMessage("โปรดระบุปีที่ออก"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Select
                End If

                If obj.QUANTITY = 0 Then
                    MessageBox.Show(getMessage("โปรดระบุจำนวนที่ต้องการ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Select
                End If

                If obj.REASON = "" Then
                    MessageBox.Show(getMessage("โปรดระบุเหตุผลประกอบในการเสนอซื้อ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Select
                End If

                If CDbl(obj.PRICE) < CDbl(obj.NETPRICE) Then
                    MessageBox.Show(getMessage("ราคาหน้าปกน้อยกว่าราคาสุทธิ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Select
                End If


                If obj.ISBN.Length > 0 Then
                    obj.ISBN = Replace(obj.ISBN, " ", "")
                    If ISBN_ISSN.Verify(obj.ISBN) = False Then
                        If MessageBox.Show(getMessage("ระบุ ISBN : {0} ไม่ถูกต้อง  vbCrLf  ต้องการทำงานต่อหรือไม่", obj.ISBN), "", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.Yes Then

                        Else
                            Exit Select
                        End If
                    End If
                End If


                Dim isApprove As Boolean = False
                If MessageBox.Show(getMessage("ต้องการตรวจสอบซ้ำและบันทึกหรือไม่"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
                    Cursor = Cursors.WaitCursor
                    Dim str As String = ""
                    Dim repeatItem As String = ""
                    Dim repeatItemNo As String = ""
                    If GlobalVar.isParallelSite Then
                        str = GlobalVar.walaiDORLAVEX.CheckMessageRepeat(obj.TITLE, obj.AUTHOR, obj.ISBN, obj.YEAR, obj.EDITION, False, repeatItem, repeatItemNo)
                        obj.REPEATNOTE = repeatItemNo
                        obj.BIBID = repeatItem
                        obj.RACQBIBID = objSuggestion._ACQBIBID
                        If objSuggestion._isRepeat Then
                            obj.REPEATFLAG = 1
                        Else
                            obj.REPEATFLAG = 0
                        End If
                    Else
                        str = objSuggestion.CheckRepeat(obj.TITLE, obj.AUTHOR, obj.ISBN, obj.YEAR, obj.EDITION, "")
                        obj.REPEATNOTE = objSuggestion._RepeatNote
                        obj.BIBID = objSuggestion._BIBID
                        obj.RACQBIBID = objSuggestion._ACQBIBID
                        If objSuggestion._isRepeat Then
                            obj.REPEATFLAG = 1
                        Else
                            obj.REPEATFLAG = 0
                        End If

                    End If

                    ' MaxRepeat is read afresh each time a repeat is found, so a change to the
                    ' policy takes effect without reopening the form.
                    If objSuggestion._isRepeat Then
                        Dim rsMax As New DataTable
                        rsMax = objPolicy.MaxRepeat
                        If rsMax.Rows(0)("buyflag").ToString = "0" Then
                            str &= vbNewLine & getMessage("ห้องสมุดมีนโยบายไม่อนุญาตให้มีการจัดซื้อทรัพยากรซ้ำ")
                            isApprove = False
                        ElseIf obj.QUANTITY > CInt(rsMax.Rows(0)("MAXAMOUNT").ToString) Then
                            str &= vbNewLine & getMessage("ห้องสมุดมีนโยบายอนุญาตให้มีการจัดซื้อทรัพยากรซ้ำ ไม่เกิน {0} เล่ม(Copy)", rsMax.Rows(0)("MAXAMOUNT").ToString)
                            isApprove = False
                        Else
                            isApprove = True
                        End If
                    Else
                        isApprove = True
                    End If

                    Cursor = Cursors.Default
                    Dim dlg As New DlgMsgDuplicate(str, objSuggestion._isRepeat, obj.TITLE, True)
                    If dlg.ShowDialog = Windows.Forms.DialogResult.OK Then
                        If isApprove Then
                            Cursor = Cursors.WaitCursor
                            ' The accepted record goes to Insert_Media. Only on True is the
                            ' success message shown and DialogResult set to OK.
                            If objResource.Insert_Media(obj) Then
                                Cursor = Cursors.Default
                                MessageBox.Show(getMessage("บันทึกข้อมูลเรียบร้อยแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
                                Me.DialogResult = Windows.Forms.DialogResult.OK
                            End If
                        End If

                    End If
                End If
                ' Resets the cursor on every path out of this case, including a cancelled
                ' confirmation or a failed insert.
                Cursor = Cursors.Default
        End Select
    End Sub
#End Region
#End Region

End Class
