Imports BelsaVik
Imports BelsaVik.Database
Imports Oracle.ManagedDataAccess.Client

''' <summary>
''' State the circulation screens share for the session: the officer, the patron carried between
''' screens, the server date and time with the opening hours (CirUtil.InTimeBorrow and TimeServer
''' fill them), the switches for document delivery, resource delivery and deposits, the receipt
''' settings, and small look-ups the screens use.
''' </summary>
Public Module CirMod
    Public UserOfficer As String = Member.Users.UserID
    Public Clientid As String = PublicVar.ClientID
    ''' <summary>The patron last shown on a circulation screen; the next screen opens on it.</summary>
    Public LinkPatronID As String = ""
    ''' <summary>Whether a screen opens on the patron of the last screen (lib_parameter ShowPatronBefore).</summary>
    Public ShowPatronBefore As String = ""
    Public isInitialCir As Boolean = False

    Public dateserver As Date
    Public dateserverCurCul As Date
    ''' <summary>Server date (yyyyMMdd, Buddhist era) and time (HHmmss) of the last TimeServer.</summary>
    Public Todate As String = ""
    Public Totime As String = ""
    Public dayofweek As Integer
    Public TIMEOPEN As String = "00:00"
    Public TIMECLOSE As String = "00:00"
    Public ShowTIMEOPEN As String = "00:00"
    Public ShowTIMECLOSE As String = "00:00"
    Public LockDay As String = "0"

    Public PartDD As Boolean = False
    Public PartRD As Boolean = False
    Public PartDeposit As Boolean = False
    ''' <summary>Inform a hold from the next day when the item comes back in the afternoon.</summary>
    Public alldayinfHold As Boolean = False
    ''' <summary>lib_cirreturntype id written as checkouttype/returntype of desk loans and returns.</summary>
    Public CirculationType As Integer = 1

    ''' <summary>ItfPatronSearch.sSearchType of Patron's search: a patron or an officer.</summary>
    Public Enum enumSearchType
        stUser = 0
        stOfficer = 1
    End Enum
    ''' <summary>Blocks (lib_ptblock.blockid, as CirPatron.eBlockType numbers them) a payment lifts.</summary>
    Public Enum BlockType
        OverDue = 2
        Rfine = 3
        lost = 4
    End Enum
    ''' <summary>CirPatron.BlockOverride: whether an officer may lend over a hard block.</summary>
    Public Enum BlockOverrideType
        Deny = 0
        allow = 1
    End Enum
    ''' <summary>The VB6 key codes the digit-only key filters let through.</summary>
    Public Const vbKeyBack As Integer = 8, vbKeyReturn As Integer = 13, vbKeyDelete As Integer = 46
    Public Enum ePrinttype
        noprint = 0
        A4 = 1
        slip = 2
    End Enum
    Public Enum ePrintinvoice
        NotPrint = 0
        A4 = 1
        Slip = 2
    End Enum
    ''' <summary>Paper of the receipts: the print type of this location's default fine template.</summary>
    Public printInvoicetype As Integer = ePrinttype.noprint

    Public Structure sInvoiceProperty
        Public ImgLogoSlip As Image
        Public Padding() As String
        Public SlipWidth As String
    End Structure
    Public dtFinINVDTemplate As DataTable
    Public dtLostFinINVDTemplate As DataTable
    Public FinInvProp As sInvoiceProperty
    Public LostFinInvProp As sInvoiceProperty

    ''' <summary>A loan (lib_circulation) with its outstanding fine.</summary>
    Public Structure sCheckout
        Public CirID As String
        Public userid As String
        Public itemid As String
        Public Checkoutdate As String
        Public CheckoutTime As String
        Public Duedate As String
        Public DueTime As String
        Public returndate As String
        Public returntime As String
        Public renew As Integer
        Public borOfficerid As String
        Public recOfficerid As String
        Public periodtype As String
        Public finid As String
        Public Itemfine As Double
    End Structure
    ''' <summary>An item request (lib_ciritemrequest).</summary>
    Public Structure sRequest
        Public RequestID As String
        Public itemid As String
        Public userid As String
        Public requestDate As String
        Public requestTime As String
        Public InformDate As String
        Public RequestFlag As String
    End Structure
    ''' <summary>A document-delivery request (lib_ddrequest).</summary>
    Public Structure sDDRequest
        Public DDID As String
        Public itemid As String
        Public userid As String
        Public requestDate As String
        Public requestTime As String
        Public RequestFlag As String
        Public DDLOCID As String
        Public FEE As Double
        Public senddate As String
        Public sendtime As String
    End Structure

    ''' <summary>
    ''' Reads the session and the circulation switches once the officer has logged in.
    ''' </summary>
    Public Sub InitialCirModule()
        UserOfficer = Member.Users.UserID
        Clientid = PublicVar.ClientID
        PartDD = Parameters.getParamBool("CirPartDD")
        PartRD = Parameters.getParamBool("CirPartRD")
        PartDeposit = Parameters.getParamBool("CirPartDeposit")
        ShowPatronBefore = Parameters.getParam("ShowPatronBefore")
        CirUtil.TimeServer()
        GetInvoiceSetting()
    End Sub

    ''' <summary>
    ''' Loads this location's default receipt templates, fine (type 1) and lost item (type 2): their
    ''' lines, margins, slip width and logo. The fine template's paper decides printInvoicetype.
    ''' </summary>
    Public Sub GetInvoiceSetting()
        printInvoicetype = ePrinttype.noprint
        Dim db As New DbExecute
        Dim sql = "select cirinvdtempid, cirfintypeid, printtype, papersize, padding from lib_cirinvdtemplate"
        sql &= " where setdefault = '1' and locationid = :locationid order by printtype desc"
        Dim dt = db.GetRows(sql, New SQLParam(":locationid", Library.LibConfig.LocationID, OracleDbType.Varchar2, 100))
        If dt Is Nothing Then Exit Sub
        For Each fintype In {"1", "2"}
            Dim rows = dt.Select("cirfintypeid = '" & fintype & "'")
            If rows.Length = 0 Then Continue For
            If fintype = "1" Then printInvoicetype = CInt(rows(0)("printtype"))
            Dim prop As New sInvoiceProperty
            prop.SlipWidth = rows(0)("papersize").ToString
            If rows(0)("padding").ToString <> "" Then prop.Padding = rows(0)("padding").ToString.Split(";"c)
            Dim data = db.GetRows("select * from lib_cirinvdtempdata where cirinvdtempid = :id and visibletext = '1' order by invdpart, ordertext",
                                  New SQLParam(":id", rows(0)("cirinvdtempid").ToString, OracleDbType.Varchar2, 100))
            If data IsNot Nothing Then
                For Each r As DataRow In data.Select("display = 'Logo'")
                    prop.ImgLogoSlip = loadLogo(r("data").ToString)
                Next
            End If
            If fintype = "1" Then
                dtFinINVDTemplate = data
                FinInvProp = prop
            Else
                dtLostFinINVDTemplate = data
                LostFinInvProp = prop
            End If
        Next
    End Sub

    ''' <summary>The slip logo from the template picture folder (lib_picparameter 4), or Nothing.</summary>
    Private Function loadLogo(ByVal fileName As String) As Image
        If fileName = "" Then Return Nothing
        Dim path As String = "", user As String = "", pass As String = ""
        PicParameter.loadFtpPath("4", True, path, user, pass)
        Try
            Dim wc As New Net.WebClient
            wc.Credentials = New Net.NetworkCredential(user, pass)
            Using ms As New IO.MemoryStream(wc.DownloadData(path & "/" & fileName))
                Return New Bitmap(Image.FromStream(ms))
            End Using
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    Declare Function LoadKeyboardLayout Lib "user32" Alias "LoadKeyboardLayoutA" (ByVal pwszKLID As String, ByVal flags As Integer) As Integer
    ''' <summary>"T" switches the keyboard to Thai, "E" to US English.</summary>
    Public Sub ChangeKeyBoard(ByVal PressKey As String)
        If UCase(PressKey) = "T" Then
            LoadKeyboardLayout("0000041e", 1)
        ElseIf UCase(PressKey) = "E" Then
            LoadKeyboardLayout("00000409", 1)
        End If
    End Sub

    Public Function getPatrontypeName(ByVal pttypeid As String) As String
        Dim col = If(LocalSettings.Default.SysCulture.ToString = "en", "nvl(pttypenameeng, pttypenamethai)", "pttypenamethai")
        Return (New DbExecute).GetResult("select " & col & " from lib_pttype where pttypeid = :pttypeid", New SQLParam(":pttypeid", pttypeid, OracleDbType.Varchar2, 100))
    End Function

    Public Function getItemClassName(ByVal itemclassid As String) As String
        Return (New DbExecute).GetResult("select itemclassname from lib_itemclass where itemclassid = :itemclassid", New SQLParam(":itemclassid", itemclassid, OracleDbType.Varchar2, 100))
    End Function

    ''' <summary>
    ''' The name of the patron's agency (the top agency of lib_ptemployee.agenciesid). False when
    ''' the patron has none.
    ''' </summary>
    Public Function getAgenciesNameofUser(ByVal userid As String, ByRef agenciesname As String) As Boolean
        Dim sql = "with t1(agenciesid, agenciesname) as (select agenciesid, namethai from lib_ptagencies where parentid = 0"
        sql &= " union all select t2.agenciesid, t1.agenciesname from lib_ptagencies t2, t1 where t2.parentid = t1.agenciesid)"
        sql &= " select t1.agenciesname from lib_ptemployee em join t1 on em.agenciesid = t1.agenciesid where em.userid = :userid"
        Dim db As New DbExecute
        Dim dt = db.GetRows(sql, New SQLParam(":userid", userid, OracleDbType.Varchar2, 100))
        If dt Is Nothing OrElse dt.Rows.Count = 0 Then Return False
        agenciesname = dt.Rows(0)(0).ToString
        Return True
    End Function

    ''' <summary>True when the installation has the program part (lib_progpart) of that name.</summary>
    Public Function IsContainPart(ByVal partname As String) As Boolean
        Return (New DbExecute).ExecuteScalar("select count(*) from lib_progpart where lower(partname) = :partname", New SQLParam(":partname", partname.ToLower, OracleDbType.Varchar2, 100)) > 0
    End Function

    ''' <summary>The active payment types; deposit (2) only with the deposit part.</summary>
    Public Function loadPaymenttype() As DataTable
        Dim sql = "select CPID, CPNAME from lib_cirpaymenttype where CPSTATUS = '1'"
        If Not PartDeposit Then sql &= " and cpid <> 2"
        Return (New DbExecute).GetRows(sql & " order by cpname")
    End Function

    Public Function DGVBlankImage() As Image
        Return BlankImageColumn.getTransparentImage()
    End Function

    ''' <summary>
    ''' Another patron was taken up on sender: the other circulation screens drop the one they show.
    ''' </summary>
    Public Sub CirFormClear(ByVal sender As Form)
        callOthers(sender, "ClearForm", "clear")
    End Sub

    ''' <summary>
    ''' The patron's loans, holds or fines changed on sender: the other circulation screens reload.
    ''' </summary>
    Public Sub CirFormRefresh(ByVal sender As Form)
        callOthers(sender, "DisplayCirInfo")
    End Sub

    Private Sub callOthers(ByVal sender As Form, ByVal ParamArray methods() As String)
        If PublicVar.MainForm Is Nothing Then Exit Sub
        For Each f In PublicVar.MainForm.MdiChildren
            If f Is sender OrElse Not TypeOf f Is ItfCirculation Then Continue For
            For Each name In methods
                Dim m = f.GetType().GetMethod(name, Type.EmptyTypes)
                If m IsNot Nothing Then
                    m.Invoke(f, Nothing)
                    Exit For
                End If
            Next
        Next
    End Sub

    ''' <summary>Whole days from the due date to the later date (negative when not yet due).</summary>
    Public Function CalDateDiff(ByVal compdate As Date, ByVal duedate As Date) As Long
        Return DateDiff(DateInterval.Day, duedate.Date, compdate.Date)
    End Function

    ''' <summary>
    ''' Hours late from the due moment to the return, counting only the hours the item's location is
    ''' open (check-in hours for reserve items): closed days and nights are not charged. A part hour
    ''' counts as a whole one.
    ''' </summary>
    Public Function CalTimeDiff(ByVal locationid As String, ByVal reserve As Boolean, ByVal duedate As Date, ByVal returndate As Date) As Long
        If returndate <= duedate Then Return 0
        Dim minutes As Double = 0
        Dim day As Date = duedate.Date
        While day <= returndate.Date
            Dim pol = LocationPolicy.getLocationPolicy(locationid, day.DayOfWeek)
            If pol.ISOpen = LocationPolicy.eOpenday.open Then
                Dim openT = pol.TimeOpen, closeT = pol.TimeClose
                If reserve AndAlso pol.TimeReserveOpenCheckIn <> "" Then openT = pol.TimeReserveOpenCheckIn
                If reserve AndAlso pol.TimeReserveCloseCheckIn <> "" Then closeT = pol.TimeReserveCloseCheckIn
                Dim st = day.Add(toSpan(openT)), en = day.Add(toSpan(closeT))
                If st < duedate Then st = duedate
                If en > returndate Then en = returndate
                If en > st Then minutes += (en - st).TotalMinutes
            End If
            day = day.AddDays(1)
        End While
        Return CLng(Math.Ceiling(minutes / 60))
    End Function

    Private Function toSpan(ByVal hhmmss As String) As TimeSpan
        hhmmss = hhmmss.Replace(":", "").PadRight(6, "0"c)
        Return New TimeSpan(CInt(hhmmss.Substring(0, 2)), CInt(hhmmss.Substring(2, 2)), CInt(hhmmss.Substring(4, 2)))
    End Function
End Module
