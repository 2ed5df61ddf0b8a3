' Collects and saves a book-fair acquisition request, or edits one already on file. Location and
' material-type lists are filled first, and pnlDetail then hosts a detail control that matches the
' material type. In copy or edit mode that control is prefilled from the acquisition tables. The
' requester and budget are picked through separate dialogs, and their results are kept in
' UpdatedUserID and BudgetID. On save the book fields are gathered into an AcqResourceType.Book,
' validated and checked for duplicates, then inserted (add/copy) or updated (edit) through
' objResource.
Imports BelsaVik
Public Class DlgAddBookFair

#Region "Member Varible"
    ''' <summary>
    ''' Used as the second part of the error codes shown in message boxes, in the form
    ''' "06.&lt;formID&gt;.&lt;step&gt;.1".
    ''' </summary>
    Dim formID As Integer = GlobalVar._DlgAddBookFair
    Dim objClass As New AcqClass
    Dim objItem As New AcqMgnItem
    Dim objSuggestion As New AcqSuggestionClass
    Dim _parentPanel As System.Windows.Forms.Panel
    Dim strSQL As String = ""
    ''' <summary>
    ''' Copied into the new record's CRTYPEID on save.
    ''' </summary>
    Dim addType As Integer = 2
    ''' <summary>
    ''' Saved as PROCESSID. Both load queries and GetAcqitemid filter on process 2, so records saved
    ''' here are the ones those queries find again.
    ''' </summary>
    Dim processStatus As Integer = 2

    Dim WarningTextTH As String = getMessage("ไม่ระบุ")
    Dim WarningTextENG As String = getMessage("ไม่ระบุ")
    Dim WarningResponse As Boolean = True


    ''' <summary>
    ''' Budget unit id (upid), filled either by LoadDetail or by the budget dialog. Save refuses to
    ''' continue while it is empty.
    ''' </summary>
    Dim BudgetID As String = ""
    ''' <summary>
    ''' Patron id read from the record loaded in edit mode. It is passed to GetAcqitemid on save so
    ''' the update targets that requester's items.
    ''' </summary>
    Dim UserID As String = ""
    ''' <summary>
    ''' Filled only when a requester is picked through patron search. While it is empty, save uses
    ''' the member id of the logged-in officer instead.
    ''' </summary>
    Dim UpdatedUserID As String = ""
    ''' <summary>
    ''' add starts with empty fields. copy prefills the bibliographic fields and locks them. edit
    ''' prefills everything and saves through an update instead of an insert.
    ''' </summary>
    Enum EditMode
        add
        copy
        edit
    End Enum
    Dim _Mode As EditMode
    Dim _MatType As BelsaVik.MatType
    Dim objPolicy As New Policy
    Dim objResource As New Resource
    Dim objBudget As New Budget

    ''' <summary>
    ''' Record id passed to the constructor. Edit-mode save uses it to locate the request to update.
    ''' </summary>
    Dim _ACQBIBID As String = ""
    Dim checkSLID As String


    ''' <summary>
    ''' These start as plain UserControls so the dispose-before-replace checks always have an
    ''' object. They are swapped for the concrete detail controls when a material type is shown.
    ''' </summary>
    Dim objBook As New UserControl
    Dim objComputer As New UserControl
    Dim objMap As New UserControl
    ''' <summary>
    ''' Quantity the record had before editing. It is passed to Update_Bookfair together with the
    ''' new quantity.
    ''' </summary>
    Dim _curQTY As Integer = 1
    ''form constructor
#End Region 'Member Varible

#Region "New"
    ''' <summary>
    ''' Order matters here. The lists must be loaded and the book control placed in pnlDetail before
    ''' LoadCopyDetail or LoadDetail run, because both read cmbMatType.SelectedValue and write into
    ''' the controls found in pnlDetail.
    ''' </summary>
    Public Sub New(ByVal mode As EditMode, Optional ByVal acqbibid As String = "", _
                   Optional ByVal patronid As String = "", _
                   Optional ByVal curQty As Integer = 1)

        Call InitializeComponent()
        _Mode = mode
        _ACQBIBID = acqbibid
        _curQTY = curQty

        ' Load_MaterialType selects the first material-type row. The prefill methods only fill
        ' fields when that row's id is 1.
        Call Load_location()
        Call Load_MaterialType()


        Try

            ' The placeholder is removed from the panel and disposed before a new control takes
            ' its place.
            If objBook IsNot Nothing Then
                Me.pnlDetail.Controls.Clear()
                objBook.Dispose()
            End If

            ' A book-fair control is always shown at start, whatever material type ends up
            ' selected.
            objBook = New UcBookFair("new")
            Me.pnlDetail.Size = objBook.Size
            Me.pnlDetail.Controls.Add(objBook)
            objBook.Dock = DockStyle.Fill

        Catch ex As Exception

        End Try
        ' The default requester is the logged-in user, which matches the fallback save uses when
        ' no requester was picked. Edit mode replaces it with the stored requester.
        txtApprover.Text = objClass.GetUserNameByOfficerid(BelsaVik.Member.Users.UserID)
        txtEmail.Text = BelsaVik.Member.Users.Email
        If _Mode = EditMode.copy Then
            Call LoadCopyDetail(acqbibid)
        End If

        If _Mode = EditMode.edit Then
            Call LoadDetail(acqbibid, patronid)
        End If

    End Sub
#End Region

#Region "Load Copy Detail"


    ''' <summary>
    ''' Member Function LoadCopyDetial
    ''' </summary>
    ''' <param name="acqbibid"></param>
    ''' <remarks></remarks>
    Private Sub LoadCopyDetail(ByVal acqbibid As String)
        ' Reads one acquisition record in process 2 and copies its bibliographic fields into the
        ' book-fair control, then disables those fields. A copy therefore keeps the same title,
        ' author, ISBN, edition, year, unit, publisher, language and priority, while quantity,
        ' price and reason stay editable.
        Try
            Dim da As New DataTable
            Dim db As Database.DbExecute

            strSQL = "SELECT bib.acqbibid,"
            strSQL += " COUNT(i.acqitemid) AS quantity,"
            strSQL += " i.locationid,"

            strSQL += " bib.title"
            strSQL += " ||' / '"
            strSQL += "  || bib.author AS itemTitle,"
            strSQL += " bib.title,"
            strSQL += " bib.author ,"
            strSQL += "  bib.isbn,"
            strSQL += " bib.edition,"
            strSQL += "  bib.year,"
            strSQL += " bib.mattypeid,"
            strSQL += " bib.publisherid ,"
            strSQL += "  p.pcsdetailthai,"
            strSQL += "bib.repeatflag,bib.repeatnote,i.unit"

            strSQL += ",pr.PRIONAME,bib.LANGCODE,bib.reason,bib.PRIOID,pr.weight "
            strSQL += " FROM lib_acqitem i,"
            strSQL += " lib_acqbib bib,"
            strSQL += " lib_acqvendor v,"
            strSQL += " lib_acqprocessstatus p,"
            strSQL += " lib_acqprio pr"
            strSQL += "  WHERE(bib.publisherid = v.vdid)"
            strSQL += " AND i.processid       = p.pcsid"
            strSQL += " AND i.ACQBIBID        = bib.ACQBIBID"
            strSQL += " AND i.PROCESSID  =2"
            strSQL += " and pr.prioid = bib.prioid"
            ' With an empty acqbibid there is no record filter, so the first row over all records
            ' in process 2 is used.
            If acqbibid <> "" Then
                strSQL += " and bib.acqbibid=" & acqbibid
            End If
           
            ' Every non-aggregate select column is repeated in GROUP BY, so COUNT(i.acqitemid)
            ' gives the number of items for each record and location.
            strSQL += " GROUP BY bib.acqbibid,"
            strSQL += " i.locationid,"
            strSQL += " bib.title"
            strSQL += " ||' / '"
            strSQL += " || bib.author ,"
            strSQL += " bib.title,"
            strSQL += " bib.author,"
            strSQL += " bib.isbn,"
            strSQL += " bib.edition,"
            strSQL += " bib.year,"
            strSQL += " bib.mattypeid,"
            strSQL += " bib.publisherid,"
            strSQL += " NVL(v.VDNAMETH, v.VDNAMEENG),"
            strSQL += " p.pcsdetailthai,"
            strSQL += "bib.repeatflag,bib.repeatnote,i.unit"
            strSQL += ",pr.PRIONAME,bib.LANGCODE,bib.reason,bib.PRIOID ,pr.weight "
            strSQL += "   order by pr.weight ,  bib.title "

            db = New Database.DbExecute

            da = db.GetRows(strSQL)
            ' Only the first row is used; rows are ordered by priority weight and then title.
            If da.Rows.Count <> 0 And Not da Is Nothing Then
                Dim dt As DataTable = da
                ' Only material type 1 (book) is filled; any other type leaves the detail control
                ' empty.
                Select Case CInt(cmbMatType.SelectedValue.ToString)

                    Case 1

                        Dim BookInfo As New AcqResourceType.Book

                        ' Walks the controls in pnlDetail and treats each UserControl found there
                        ' as the book-fair control placed by the constructor.
                        For Each cb As Control In Me.pnlDetail.Controls
                            If TypeOf cb Is UserControl Then
                                Dim ucFair As UcBookFair = CType(cb, UserControl)
                                ucFair.txtBookTitle.Text = objClass.ReTextToInsert(dt.Rows(0).Item("title").ToString)
                                ucFair.txtAuthor.Text = dt.Rows(0).Item("author").ToString
                                ucFair.txtISBN.Text = dt.Rows(0).Item("isbn").ToString
                                ucFair.txtEdition.Text = dt.Rows(0).Item("edition").ToString
                                ucFair.txtYear.Text = dt.Rows(0).Item("year").ToString
                                ucFair.txtUnit.Text = dt.Rows(0).Item("unit").ToString
                                SelectValue(ucFair.cmbPublisher, dt.Rows(0).Item("publisherid").ToString)

                                SelectValue(ucFair.cmbLanguage, dt.Rows(0).Item("LANGCODE").ToString)
                                SelectValue(ucFair.cmbPriority, dt.Rows(0).Item("PRIOID").ToString)

                                ' Locking the copied fields keeps a copy tied to the same
                                ' bibliographic data.
                                ucFair.txtBookTitle.Enabled = False
                                ucFair.txtAuthor.Enabled = False
                                ucFair.txtISBN.Enabled = False
                                ucFair.txtEdition.Enabled = False
                                ucFair.txtYear.Enabled = False
                                ucFair.txtUnit.Enabled = False
                                ucFair.cmbPublisher.Enabled = False
                                ucFair.cmbLanguage.Enabled = False
                                ucFair.cmbPriority.Enabled = False

                            End If
                        Next

                End Select

                dt = Nothing
            End If

        Catch ex As Exception

        End Try

    End Sub
#End Region 'Member Function LoadCopyDetial

#Region "Load Detail"

    ''' <summary>
    ''' Member Function LoadDetial
    ''' </summary>
    ''' <param name="acqbibid"></param>
    ''' <param name="patronid"></param>
    ''' <remarks></remarks>
    Private Sub LoadDetail(ByVal acqbibid As String, ByVal patronid As String)
        ' Works like LoadCopyDetail but can also filter by requester, and it additionally reads
        ' price, net price, quantity, bookshop, requester, location and budget. These fill the
        ' whole form and set UserID and BudgetID, which edit-mode save depends on.
        Try
            Dim da As New DataTable
            Dim db As Database.DbExecute

            'check mattype
            Dim dt, dtBudget As DataTable


            strSQL = "SELECT bib.acqbibid,"
            strSQL += " COUNT(i.acqitemid) AS quantity,"
            strSQL += " i.locationid,"

            strSQL += " bib.title"
            strSQL += " ||' / '"
            strSQL += "  || bib.author AS itemTitle,"
            strSQL += " bib.title,"
            strSQL += " bib.author ,"
            strSQL += "  bib.isbn,"
            strSQL += " bib.edition,"
            strSQL += "  bib.year,"
            strSQL += " bib.mattypeid,"
            strSQL += " bib.publisherid ,"
            strSQL += "  p.pcsdetailthai,"
            strSQL += " bib.repeatflag,bib.repeatnote,i.unit"

            strSQL += "  ,i.price,i.netprice,i.discount,i.bookshop,i.patronid,i.upid"
            strSQL += ",pr.PRIONAME,bib.LANGCODE,bib.reason,bib.PRIOID,pr.weight "
            strSQL += " FROM lib_acqitem i,"
            strSQL += " lib_acqbib bib,"
            strSQL += " lib_acqvendor v,"
            strSQL += " lib_acqprocessstatus p,"
            strSQL += " lib_acqprio pr"
            strSQL += "  WHERE(bib.publisherid = v.vdid)"
            strSQL += " AND i.processid       = p.pcsid"
            strSQL += " AND i.ACQBIBID        = bib.ACQBIBID"
            strSQL += " AND i.PROCESSID  =2"
            strSQL += " and pr.prioid = bib.prioid"
            If acqbibid <> "" Then
                strSQL += " and bib.acqbibid=" & acqbibid
            End If

            ' Because i.patronid and i.upid are also grouped, each row covers one requester and
            ' budget for the record. This filter picks the requester.
            If patronid <> "" Then
                strSQL += " and i.patronid=" & patronid
            End If

            strSQL += " GROUP BY bib.acqbibid,"
            strSQL += " i.locationid,"
            strSQL += " bib.title"
            strSQL += " ||' / '"
            strSQL += " || bib.author ,"
            strSQL += " bib.title,"
            strSQL += " bib.author,"
            strSQL += " bib.isbn,"
            strSQL += " bib.edition,"
            strSQL += " bib.year,"
            strSQL += " bib.mattypeid,"
            strSQL += " bib.publisherid,"
            strSQL += " NVL(v.VDNAMETH, v.VDNAMEENG),"
            strSQL += " p.pcsdetailthai,"
            strSQL += "bib.repeatflag,bib.repeatnote,i.unit"
            strSQL += "  ,i.price,i.netprice,i.discount,i.bookshop,i.patronid,i.upid"
            strSQL += ",pr.PRIONAME,bib.LANGCODE,bib.reason,bib.PRIOID ,pr.weight "
            strSQL += "   order by pr.weight ,  bib.title "

            db = New Database.DbExecute
            da = db.GetRows(strSQL)
            If da.Rows.Count <> 0 And Not da Is Nothing Then
                dt = da
                ' Kept for GetAcqitemid, so the update later touches only this requester's items.
                UserID = dt.Rows(0).Item("patronid").ToString
                Select Case CInt(cmbMatType.SelectedValue.ToString)

                    Case 1

                        Dim BookInfo As New AcqResourceType.Book

                        For Each cb As Control In Me.pnlDetail.Controls
                            If TypeOf cb Is UserControl Then
                                Dim ucFair As UcBookFair = CType(cb, UserControl)
                                ucFair.txtBookTitle.Text = objClass.ReTextToInsert(dt.Rows(0).Item("title").ToString)
                                ucFair.txtAuthor.Text = dt.Rows(0).Item("author").ToString
                                ucFair.txtISBN.Text = dt.Rows(0).Item("isbn").ToString
                                ucFair.txtEdition.Text = dt.Rows(0).Item("edition").ToString
                                ucFair.txtYear.Text = dt.Rows(0).Item("year").ToString
                                ucFair.txtUnit.Text = dt.Rows(0).Item("unit").ToString
                                SelectValue(ucFair.cmbPublisher, dt.Rows(0).Item("publisherid").ToString)

                                SelectValue(ucFair.cmbLanguage, dt.Rows(0).Item("LANGCODE").ToString)
                                SelectValue(ucFair.cmbPriority, dt.Rows(0).Item("PRIOID").ToString)

                                ' Prices are shown with thousands separators, for example 1234.5
                                ' becomes "1,234.50". Save strips the commas again before parsing.
                                ucFair.txtPrice.Text = CDbl(dt.Rows(0).Item("price").ToString).ToString("#,##0.00")
                                ucFair.txtNetprice.Text = CDbl(dt.Rows(0).Item("netprice").ToString).ToString("#,##0.00")
                                ' The quantity shown is the number of item rows counted in the
                                ' group.
                                ucFair.txtQuantity.Text = dt.Rows(0).Item("quantity").ToString
                                SelectValue(ucFair.cmbBookShop, dt.Rows(0).Item("bookshop").ToString)

                            End If


                        Next

                End Select

                ''user info
                UserID = dt.Rows(0).Item("patronid").ToString
                ' The stored requester replaces the logged-in user set in the constructor.
                txtApprover.Text = objClass.GetUserNameByMemberid(dt.Rows(0).Item("patronid").ToString)
                txtEmail.Text = objClass.GetUserEmailbyMemberid(dt.Rows(0).Item("patronid").ToString)

                ''location info
                SelectValue(Me.cmbLocation, dt.Rows(0).Item("locationid").ToString)

                ''assign budget Info
                txtBName.Text = objBudget.GetBudgetNameByBudgetID(dt.Rows(0).Item("upid").ToString)
                ' The first row of the budget query supplies the unit code and both balances.
                ' Setting BudgetID here lets save pass its budget check without reopening the
                ' budget dialog.
                dtBudget = New DataTable
                dtBudget = objBudget.QueryBudgetNamebyUpid(dt.Rows(0).Item("upid").ToString, "")
                BudgetID = dt.Rows(0).Item("upid").ToString
                txtBCode.Text = dtBudget.Rows(0).Item("unitcode").ToString
                txtBBalance.Text = CDbl(dtBudget.Rows(0).Item("balance").ToString).ToString("#,##0.00")
                txtBBalanceTemp.Text = CDbl(dtBudget.Rows(0).Item("balancetemp").ToString).ToString("#,##0.00")


                dt = Nothing

            End If

        Catch ex As Exception
            ' Error code step 3 marks a failure while loading details.
            System.Windows.Forms.MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 3, 1) + vbCrLf + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

#End Region 'Load Detail

#Region "Load Location"
    ''' <summary>
    ''' Fills the location list from the query text that objPolicy.Location returns, then preselects
    ''' the location configured for this library.
    ''' </summary>
    Private Sub Load_location()
        Dim objData As New Database.DbExecute
        Try


            Dim dt As New DataTable

            strSQL = objPolicy.Location

            dt = objData.GetRows(strSQL)

            ' An empty or missing result leaves the list unbound.
            If dt Is Nothing OrElse dt.Rows.Count = 0 Then


            Else
                Me.cmbLocation.DataSource = dt
                Me.cmbLocation.DisplayMember = dt.Columns("LOCATIONNAME").ToString
                Me.cmbLocation.ValueMember = dt.Columns("LOCATIONID").ToString

                SelectValue(Me.cmbLocation, BelsaVik.Library.LibConfig.LocationID)
            End If

        Catch ex As Exception
            ' Error code step 1 marks a failure while loading locations.
            System.Windows.Forms.MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 1, 1) + vbCrLf + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub
#End Region
#Region "Load Material Type"

    ''' <summary>
    ''' Binds the material types and selects the first row. That selection decides which branch the
    ''' constructor's prefill and save take, until the user picks another type.
    ''' </summary>
    Private Sub Load_MaterialType()
        Try
            Dim dt As New DataTable
            dt = objResource.MatType
            If dt Is Nothing OrElse dt.Rows.Count = 0 Then

            Else
                Rem 3.Add Data to ComboBox
                Me.cmbMatType.DataSource = dt
                Me.cmbMatType.DisplayMember = dt.Columns("MATTYPENAME").ToString
                Me.cmbMatType.ValueMember = dt.Columns("MATTYPEID").ToString
                ' Setting SelectedIndex in code does not raise SelectionChangeCommitted, so the
                ' detail control the constructor placed stays as it is.
                Me.cmbMatType.SelectedIndex = 0

            End If
        Catch ex As Exception
            ' Error code step 2 marks a failure while loading material types.
            System.Windows.Forms.MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 2, 1) + vbCrLf + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try


    End Sub
#End Region

#Region "User"

    ''' <summary>
    ''' Handles btnSelectUser.Click
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnSelectUser_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectUser.Click
        ' The patron search form is loaded at runtime from Patron\Patron.exe in the application
        ' folder. If that file is absent, only a message is shown.
        If System.IO.File.Exists(My.Application.Info.DirectoryPath + "\Patron\Patron.exe") Then
            Dim patronAssembly As System.Reflection.Assembly
            patronAssembly = Reflection.Assembly.LoadFrom(My.Application.Info.DirectoryPath + "\Patron\Patron.exe")
            ' The type name is built from the assembly's own name. If no such type exists, GetType
            ' returns Nothing, IsAssignableFrom then returns False, and nothing is shown.
            Dim t As Type = patronAssembly.GetType(patronAssembly.GetName.Name & ".FrmPTSearch")
            If GetType(ItfPatronSearch).IsAssignableFrom(t) Then
                Dim p As ItfPatronSearch = CType(System.Activator.CreateInstance(t), ItfPatronSearch)
                Dim ptSearch As System.Windows.Forms.Form = p.getForm
                ' The search type is set before the form is shown, so the search opens in that
                ' mode.
                p.sSearchType = 2
                ' On OK the chosen member id becomes the requester used by save, and the name and
                ' email are refreshed to match.
                If ptSearch.ShowDialog = Windows.Forms.DialogResult.OK Then
                    UpdatedUserID = p.sMemberID
                    txtApprover.Text = objClass.GetUserNameByMemberid(UpdatedUserID)
                    txtEmail.Text = objClass.GetUserEmailbyMemberid(UpdatedUserID)
                End If
                ' The search form is disposed whether or not a requester was picked.
                ptSearch.Dispose()
            End If
        Else
            MessageBox.Show(("The system does not support the Patron module."), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

    End Sub
#End Region

#Region "Budget"


    ''' <summary>
    ''' Opens the budget picker for the current budget year. On OK it copies the chosen upid into
    ''' BudgetID and shows the name with its year, the code and both balances formatted like
    ''' "1,234.50".
    ''' </summary>
    Private Sub btnSelectBudget_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            Using dlg As New DlgSelectBudget2(objPolicy.QueryCurBudgetYear, False)

            If dlg.ShowDialog = Windows.Forms.DialogResult.OK Then

                BudgetID = dlg._UPID
                txtBName.Text = dlg._NameTH + " " + dlg._Year
                txtBCode.Text = dlg._Code
                txtBBalance.Text = CDbl(dlg._Balance).ToString("#,##0.00")
                txtBBalanceTemp.Text = CDbl(dlg._BalanceTemp).ToString("#,##0.00")

            End If
            End Using
        Catch ex As Exception

        End Try
    End Sub

#End Region 'Budget

#Region "validate"


#End Region

#Region "Button Event"

#Region "Button Cancel"


    ''' <summary>
    ''' Closes without setting DialogResult to OK; only a successful save sets OK.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub
#End Region ' Button Cancel

#Region "Button Save"

#End Region ' Button Save

#End Region ' Button Event

    ''' <summary>
    ''' Handles cmbMatType.SelectionChangeCommitted
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmbMatType_SelectionChangeCommitted(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbMatType.SelectionChangeCommitted
        ''load user control

        Select Case CInt(Me.cmbMatType.SelectedValue.ToString)
            ' Type 1 shows the book-fair control, type 4 the map control, and types 3, 5, 6 and 7
            ' the computer-file control; any other id leaves the current control in place. Save
            ' acts only for type 1, so the other controls are not saved from this form.
            Case 1

                Try
                    ' Clearing the panel first removes whichever control was shown, even one of
                    ' another type, before the old control of this type is disposed and replaced.
                    Me.pnlDetail.Controls.Clear()

                    If objBook IsNot Nothing Then
                        Me.pnlDetail.Controls.Clear()
                        objBook.Dispose()
                    End If

                    objBook = New UcBookFair("new")
                    Me.pnlDetail.Size = objBook.Size
                    Me.pnlDetail.Controls.Add(objBook)
                    objBook.Dock = DockStyle.Fill
                Catch ex As Exception

                End Try
            Case 4

                Try
                    Me.pnlDetail.Controls.Clear()

                    If objMap IsNot Nothing Then
                        Me.pnlDetail.Controls.Clear()
                        objMap.Dispose()
                    End If
                    objMap = New UcMap("new")
                    Me.pnlDetail.Size = objMap.Size
                    Me.pnlDetail.Controls.Add(objMap)
                    objMap.Dock = DockStyle.Fill
                Catch ex As Exception

                End Try
            Case 3, 5, 6, 7
                Try

                    Me.pnlDetail.Controls.Clear()
                    If objComputer IsNot Nothing Then
                        Me.pnlDetail.Controls.Clear()
                        objComputer.Dispose()
                    End If
                    objComputer = New UcComputerFile("new")
                    Me.pnlDetail.Size = objComputer.Size
                    Me.pnlDetail.Controls.Add(objComputer)
                    objComputer.Dock = DockStyle.Fill
                Catch ex As Exception

                End Try


        End Select

    End Sub

#Region "save"
    ''' <summary>
    ''' Reads the book-fair control into a Book object, validates it and, depending on _Mode, either
    ''' runs the duplicate check with library policy and inserts, or updates the existing record.
    ''' DialogResult is set to OK only when the insert or update succeeds.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click

        ' addType (2) is stored as CRTYPEID.
        Dim iProcessStuatus As Integer = addType '' status for waitadv by default
        ' Server date in yyyyMMdd form, paired below with the server time as the creation stamp.
        Dim CreateDate As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd", True)
        Dim CreateTime As String = objClass.GetServerTime
        Dim acqbibid As String = ""

        Select Case CInt(Me.cmbMatType.SelectedValue.ToString)
            Case 1

                Dim BookInfo As New AcqResourceType.Book

                ' Fields are read from the book-fair control placed in pnlDetail.
                For Each cb As Control In Me.pnlDetail.Controls
                    If TypeOf cb Is UserControl Then
                        Dim ucFair As UcBookFair = CType(cb, UserControl)

                        BookInfo.TITLE = objClass.ReTextToInsert(ucFair.txtBookTitle.Text)
                        BookInfo.AUTHOR = objClass.ReTextToInsert(ucFair.txtAuthor.Text)
                        BookInfo.ISBN = ucFair.txtISBN.Text

                        BookInfo.EDITION = ucFair.txtEdition.Text
                        BookInfo.UNIT = ucFair.txtUnit.Text
                        BookInfo.YEAR = ucFair.txtYear.Text

                        ' Commas are removed before parsing, so "1,234.50" becomes "1234.50".
                        BookInfo.PRICE = Replace(ucFair.txtPrice.Text, ",", "")
                        BookInfo.NETPRICE = Replace(ucFair.txtNetprice.Text, ",", "")
                        ' A zero net price means no discount, so net price is set equal to the
                        ' cover price.
                        If CDbl(BookInfo.NETPRICE) = 0 Then
                            BookInfo.NETPRICE = BookInfo.PRICE
                        End If
                        ' The discount is a percentage of the cover price. For example, price 500
                        ' and net 400 give (500-400)/500*100 = "20.00". A zero price skips the
                        ' division and gives "0.00".
                        If CDbl(BookInfo.PRICE) <> 0 And CDbl(BookInfo.NETPRICE) <> 0 Then
                            BookInfo.DISCOUNT = ((CDbl(BookInfo.PRICE) - CDbl(BookInfo.NETPRICE)) / CDbl(BookInfo.PRICE) * 100).ToString("###0.00")
                        Else
                            BookInfo.DISCOUNT = "0.00"
                        End If

                        BookInfo.BOOKSHOP = ucFair.cmbBookShop.SelectedValue.ToString
                        BookInfo.PUBLISHERID = ucFair.cmbPublisher.SelectedValue.ToString()
                        BookInfo.LANGCODE = ucFair.cmbLanguage.SelectedValue.ToString
                        BookInfo.PRIOID = CInt(ucFair.cmbPriority.SelectedValue.ToString)

                        ' Commas and dots are removed before Val, so "1,000" gives 1000. Text with
                        ' no leading digits gives 0, which the quantity check below rejects.
                        BookInfo.QUANTITY = CInt(Val(Replace(Replace(ucFair.txtQuantity.Text, ",", ""), ".", "")))
                        BookInfo.REASON = ucFair.txtReason.Text
                        BookInfo.LOCATIONID = CInt(cmbLocation.SelectedValue.ToString)
                        BookInfo.MATTYPEID = CInt(cmbMatType.SelectedValue.ToString)
                        BookInfo.UPID = BudgetID
                        BookInfo.CRTYPEID = iProcessStuatus
                        BookInfo.OFFICERID = BelsaVik.Member.Users.UserID ''sml officerid
                        ' With no requester picked, the request is filed under the member id that
                        ' belongs to the logged-in officer.
                        If UpdatedUserID = "" Then
                            BookInfo.PATRONID = objClass.GetMemberidByOfficerid(BelsaVik.Member.Users.UserID)

                        Else
                            BookInfo.PATRONID = UpdatedUserID
                        End If
                        BookInfo.CREATEDATE = CreateDate
                        BookInfo.CREATETIME = CreateTime
                        BookInfo.PROCESSID = processStatus
                        ' A parallel site stamps its own organisation code as the origin;
                        ' otherwise "CR" is used.
                        If GlobalVar.isParallelSite Then
                            BookInfo.ORIGIN = BelsaVik.Library.LibConfig.OrgCode
                        Else
                            BookInfo.ORIGIN = "CR"

                        End If

                    End If
                Next

                ''validate data ---------------------------------------------------------------------------------------------''

                If BookInfo.TITLE.Length = 0 Then
                    ' Each check shows its message and leaves without saving. The checks run in
                    ' order: title, author, ISBN, budget, quantity, reason, then cover price not
                    ' below net price.
                    MessageBox.Show(getMessage("โปรดระบุชื่อเรื่อง"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If

                If BookInfo.AUTHOR.Length = 0 Then
                    MessageBox.Show(getMessage("โปรดระบุชื่อผู้แต่ง"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If
                If BookInfo.ISBN.Length = 0 Then
                    MessageBox.Show(getMessage("โปรดระบุ ISBN"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If

                If BudgetID.Length = 0 Then
                    MessageBox.Show(getMessage("โปรดระบุงบประมาณ"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If

                If BookInfo.QUANTITY = 0 Then
                    MessageBox.Show(getMessage("โปรดระบุจำนวนที่ต้องการ"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If
                If BookInfo.REASON = "" Then
                    MessageBox.Show(getMessage("โปรดระบุเหตุผลประกอบในการเสนอซื้อ"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If
                ' Because a zero net price was replaced by the cover price, equal prices pass this
                ' check.
                If CDbl(BookInfo.PRICE) < CDbl(BookInfo.NETPRICE) Then
                    MessageBox.Show(getMessage("ราคาหน้าปกน้อยกว่าราคาสุทธิ"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If

                ' Spaces are removed before the ISBN is verified. A failed check asks the user
                ' whether to go on, and Yes continues with the saved value.
                If BookInfo.ISBN.Length > 0 Then
                    BookInfo.ISBN = Replace(BookInfo.ISBN, " ", "")
                    If Not ISBN_ISSN.Verify(BookInfo.ISBN) Then
                        If MessageBox.Show(getMessage("ระบุ ISBN : {0} ไม่ถูกต้อง  vbCrLf  ต้องการทำงานต่อหรือไม่", BookInfo.ISBN), "", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = System.Windows.Forms.DialogResult.Yes Then

                        Else
                            Exit Sub
                        End If
                    End If
                End If

                ''end validate data --------------------------------------------------------------------------------------------------------''

                If _Mode = EditMode.copy Or _Mode = EditMode.add Then
                    ' In add or copy mode the user must confirm first (the default answer is No).
                    ' Answering No skips saving and only restores the cursor below.
                    Dim OK As Boolean = False
                    If MessageBox.Show(getMessage("ต้องการตรวจสอบซ้ำและบันทึกหรือไม่"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.Yes Then
                        Me.Cursor = Cursors.WaitCursor
                        Dim ErrorMessageRepeat As String = ""
                        Dim BIBID As String = ""
                        Dim REPEATNOTE As String = ""
                        Dim repeatflag As Boolean
                        ' A parallel site checks duplicates through the shared service; otherwise
                        ' objSuggestion.CheckRepeat is used. Both paths fill the repeat note, the
                        ' matched BIBID, the repeat flag and the message shown next.
                        If GlobalVar.isParallelSite Then
                            ErrorMessageRepeat = GlobalVar.walaiDORLAVEX.CheckMessageRepeat(BookInfo.TITLE, BookInfo.AUTHOR, BookInfo.ISBN, BookInfo.YEAR, BookInfo.EDITION, repeatflag, BIBID, REPEATNOTE)
                            BookInfo.REPEATNOTE = REPEATNOTE
                            BookInfo.BIBID = BIBID
                            BookInfo.RACQBIBID = objSuggestion._ACQBIBID
                            If repeatflag Then
                                BookInfo.REPEATFLAG = 1
                            Else
                                BookInfo.REPEATFLAG = 0
                            End If
                        Else
                            ErrorMessageRepeat = objSuggestion.CheckRepeat(BookInfo.TITLE, BookInfo.AUTHOR, BookInfo.ISBN, BookInfo.YEAR, BookInfo.EDITION, "")
                            BookInfo.REPEATNOTE = objSuggestion._RepeatNote
                            BookInfo.BIBID = objSuggestion._BIBID
                            BookInfo.RACQBIBID = objSuggestion._ACQBIBID
                            If objSuggestion._isRepeat Then
                                BookInfo.REPEATFLAG = 1
                            Else
                                BookInfo.REPEATFLAG = 0
                            End If
                        End If

                        ' For a repeat, the first row of the MaxRepeat policy decides. A buyflag
                        ' of "0" blocks any repeat purchase; otherwise a quantity above MAXAMOUNT
                        ' is blocked. For example, with MAXAMOUNT 2, a quantity of 3 is refused
                        ' and 2 is allowed.
                        If BookInfo.REPEATFLAG = 1 Then
                            Dim dt As New DataTable
                            dt = objPolicy.MaxRepeat
                            If dt.Rows(0).Item("buyflag").ToString = "0" Then
                                ErrorMessageRepeat = ErrorMessageRepeat & vbCrLf & getMessage("ห้องสมุดมีนโยบายไม่อนุญาตให้มีการจัดซื้อทรัพยากรซ้ำ")
                                OK = False
                            Else
                                If BookInfo.QUANTITY > CInt(dt.Rows(0).Item("MAXAMOUNT").ToString) Then
                                    ErrorMessageRepeat = ErrorMessageRepeat & vbCrLf & getMessage("ห้องสมุดมีนโยบายอนุญาตให้มีการจัดซื้อทรัพยากรซ้ำ ไม่เกิน {0} เล่ม(Copy)", dt.Rows(0).Item("MAXAMOUNT").ToString)
                                    OK = False
                                Else
                                    OK = True
                                End If
                            End If
                        Else
                            OK = True

                        End If
                        Me.Cursor = Cursors.Default
                        ' The duplicate dialog is always shown with the collected message. The
                        ' insert happens only when the user presses OK and the policy left OK set
                        ' to True.
                        Using dlg As New DlgMsgDuplicate(ErrorMessageRepeat, BookInfo.REPEATFLAG = 1, BookInfo.TITLE, True)
                        If dlg.ShowDialog = DialogResult.OK Then
                            If OK Then
                                Me.Cursor = Cursors.WaitCursor
                                ' On a successful insert, setting DialogResult to OK tells the
                                ' caller a record was added.
                                If objResource.Insert_BookFair(BookInfo) Then

                                    Me.Cursor = Cursors.Default
                                    MessageBox.Show(getMessage("บันทึกข้อมูลเรียบร้อยแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Asterisk, MessageBoxDefaultButton.Button1)
                                    Me.DialogResult = Windows.Forms.DialogResult.OK

                                End If
                            End If

                        End If
                        End Using

                    End If
                    ' Restores the cursor on every add/copy path, including when the confirmation
                    ' is declined.
                    Me.Cursor = Cursors.Default
                ElseIf _Mode = EditMode.edit Then

                    ' Edit mode asks for no confirmation and applies no repeat-purchase policy. It
                    ' refreshes the duplicate fields through CheckRepeat, marks the record as book
                    ' fair, and updates it in place.
                    Me.Cursor = Cursors.WaitCursor
                    Dim ErrorMessageRepeat As String = ""
                    Dim repeatflag As Boolean = False
                    ErrorMessageRepeat = objSuggestion.CheckRepeat(BookInfo.TITLE, BookInfo.AUTHOR, BookInfo.ISBN, BookInfo.YEAR, BookInfo.EDITION, "")
                    BookInfo.REPEATNOTE = objSuggestion._RepeatNote
                    BookInfo.BIBID = objSuggestion._BIBID
                    BookInfo.RACQBIBID = objSuggestion._ACQBIBID
                    BookInfo.ISBOOKFAIR = 1
                    If objSuggestion._isRepeat Then
                        BookInfo.REPEATFLAG = 1
                    Else
                        BookInfo.REPEATFLAG = 0

                    End If
                    ' The item ids come from the original record and the requester loaded by
                    ' LoadDetail (UserID), not from a newly picked requester.
                    If objResource.Update_Bookfair(BookInfo, _ACQBIBID, GetAcqitemid(_ACQBIBID, UserID), _curQTY) Then
                        MessageBox.Show(getMessage("บันทึกข้อมูลเรียบร้อยแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Asterisk, MessageBoxDefaultButton.Button1)
                        Me.DialogResult = Windows.Forms.DialogResult.OK

                    End If
                    Me.Cursor = Cursors.Default
                End If


        End Select
            End Sub
#End Region

#Region "Get AcqItemid"

    ''' <summary>
    ''' Member Function GetAcqitemid
    ''' </summary>
    ''' <param name="acqbibid"></param>
    ''' <param name="patronid"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetAcqitemid(ByVal acqbibid As String, ByVal patronid As String) As String
        ' Returns the ids of the book-fair items in process 2 for the given record and requester
        ' as a comma-separated list. For example, rows 101 and 102 give "101,102". Material type 2
        ' is excluded.
        Try

            Dim db As New Database.DbExecute

            strSQL = "SELECT i.acqitemid"
            strSQL += " FROM lib_acqitem i,lib_acqbib bib,lib_acqvendor v,lib_acqprocessstatus p,lib_acqprio pr "
            strSQL += " WHERE bib.publisherid = v.vdid "
            strSQL += " AND i.processid       = p.pcsid "
            strSQL += " AND i.acqbibid        = bib.acqbibid "
            strSQL += " AND pr.prioid         = bib.prioid "
            ' acqbibid is placed inside IN (...), so it may hold a single id or a comma-separated
            ' list.
            strSQL += " AND bib.acqbibid     IN (" + acqbibid + ") "
            strSQL += " AND i.processid      In (2) "
            strSQL += " AND i.isbookfair      =1 "
            strSQL += " AND bib.mattypeid    <>2 "
            strSQL += " and i.patronid=" & patronid
            Dim sReturn As String = ""
            Dim dt As New DataTable
            dt = db.GetRows(strSQL)
            Dim lsDel As New ArrayList
            For Each drv As DataRow In dt.Rows
                lsDel.Add(drv("acqitemid").ToString)
            Next
            For Each obj As String In lsDel
                sReturn += obj.ToString + ","
            Next
            ' Removes the trailing comma. When no rows match, the length is 0, Mid is given a
            ' length of -1 and throws, and the catch returns an empty string.
            sReturn = Mid(sReturn, 1, Len(sReturn) - 1)
            Return sReturn
        Catch ex As Exception
            Return ""
        End Try
    End Function
#End Region 'Get AcqItemid

End Class
