Imports BelsaVik
Imports BelsaVik.Database
Imports Oracle.ManagedDataAccess.Client

''' <summary>
''' State the patron screens share for the session: the officer, the switches of the card and
''' document-delivery parts, the photo folder on the file server, the deposit receipt templates,
''' the server date and time, and the look-up queries of the patron lists (types, groups, faculties,
''' programmes, statuses, levels, locations). initialPatronModule fills it once the officer is in.
''' </summary>
Public Module PtMod
    Public OfficerID As String = Member.Users.UserID
    Public IsinitialPatronModule As Boolean = False

    ''' <summary>lib_parameter CirPartDD: patrons choose a document-delivery point.</summary>
    Public PartDD As Boolean = False
    ''' <summary>The membership-card part (lib_systemcontrol 11) is switched on.</summary>
    Public PartMcard As Boolean = False

    ''' <summary>The patron photo folder (lib_picparameter 2) as ftp://host/folder, and its account.</summary>
    Public picPath As String = ""
    Public picUser As String = ""
    Public picPass As String = ""

    ''' <summary>The program's folder, which holds Patron\ with the import sample files.</summary>
    Public AppPTPath As String = My.Application.Info.DirectoryPath

    ''' <summary>Date (yyyyMMdd, Buddhist era) and time (HHmmss) of the last save, for its history row.</summary>
    Public ActDate As String = ""
    Public ActTime As String = ""
    ''' <summary>Server date and time of the last TimeServer.</summary>
    Public dateserver As Date
    Public Todate As String = ""
    Public Totime As String = ""

    ''' <summary>Size of the barcodes BarcodeGenerator draws.</summary>
    Public intNumWidth As Decimal? = 200
    Public intNumHeight As Decimal? = 50

    ''' <summary>Receipts of the deposit: the paper of the top-up template (0 none, 1 A4, 2 slip),
    ''' its margins (left;top;right;bottom) and slip width, each template's lines and logo (also of
    ''' the fine and lost-item receipts).</summary>
    Public printInvoicetype As Integer = 0
    Public Padding() As String
    Public SlipWidth As Integer = 300
    Public dtPTFinInvTemplate As New DataTable
    Public dtPTRefundInvTemplate As New DataTable
    Public dtPTCancelInvTemplate As New DataTable
    Public dtPTFineInvTemplate As New DataTable
    Public dtPTLostInvTemplate As New DataTable
    Public ImgLogoSlip As Image
    Public ImgLogorefundSlip As Image
    Public ImgLogocancelSlip As Image
    Public ImgLogoFineSlip As Image
    Public ImgLogoLostSlip As Image

    Public Const KLF_ACTIVATE As Integer = 1
    Declare Function LoadKeyboardLayout Lib "user32" Alias "LoadKeyboardLayoutA" (ByVal pwszKLID As String, ByVal flags As Integer) As Integer

    Public Sub initialPatronModule()
        OfficerID = Member.Users.UserID
        PartDD = Parameters.getParamBool("CirPartDD")
        Dim db As New DbExecute
        PartMcard = CInt("0" & db.GetResult("select count(*) from lib_systemcontrol where useflag = 1 and sysid = 11")) > 0
        Dim dt As DataTable = db.GetRows("select serveraddr, folderpath, picusername, picpassword from lib_picparameter where parameterid = '2'")
        If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
            picPath = "ftp://" & dt.Rows(0)("serveraddr").ToString
            If dt.Rows(0)("folderpath").ToString <> "" Then picPath &= "/" & dt.Rows(0)("folderpath").ToString
            picUser = dt.Rows(0)("picusername").ToString
            picPass = dt.Rows(0)("picpassword").ToString
        End If
        TimeServer()
        GetInvoiceSetting()
    End Sub

    ''' <summary>
    ''' Loads this location's default receipts: fine (1), lost item (2), top-up (3), refund (4) and
    ''' cancel (5), their lines and logos; the top-up template's paper decides printInvoicetype.
    ''' </summary>
    Public Sub GetInvoiceSetting()
        printInvoicetype = 0
        Dim db As New DbExecute
        Dim sql = "select cirinvdtempid, cirfintypeid, printtype, papersize, padding from lib_cirinvdtemplate"
        sql &= " where setdefault = '1' and locationid = :locationid order by printtype desc"
        Dim dt = db.GetRows(sql, New SQLParam(":locationid", Library.LibConfig.LocationID, OracleDbType.Varchar2, 100))
        If dt Is Nothing Then Exit Sub
        For Each fintype In {"1", "2", "3", "4", "5"}
            Dim rows = dt.Select("cirfintypeid = '" & fintype & "'")
            If rows.Length = 0 Then Continue For
            Dim data = db.GetRows("select * from lib_cirinvdtempdata where cirinvdtempid = :id and visibletext = '1' order by invdpart, invtempdataid",
                                  New SQLParam(":id", rows(0)("cirinvdtempid").ToString, OracleDbType.Varchar2, 100))
            If data Is Nothing Then Continue For
            Dim logo As Image = Nothing
            For Each r As DataRow In data.Select("display = 'Logo'")
                logo = loadLogo(r("data").ToString)
            Next
            Select Case fintype
                Case "1"
                    dtPTFineInvTemplate = data
                    ImgLogoFineSlip = logo
                Case "2"
                    dtPTLostInvTemplate = data
                    ImgLogoLostSlip = logo
                Case "3"
                    printInvoicetype = CInt(rows(0)("printtype"))
                    If rows(0)("padding").ToString <> "" Then Padding = rows(0)("padding").ToString.Split(";"c)
                    If IsNumeric(rows(0)("papersize")) Then SlipWidth = CInt(rows(0)("papersize"))
                    dtPTFinInvTemplate = data
                    ImgLogoSlip = logo
                Case "4"
                    dtPTRefundInvTemplate = data
                    ImgLogorefundSlip = logo
                Case "5"
                    dtPTCancelInvTemplate = data
                    ImgLogocancelSlip = logo
            End Select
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

    Public Function TimeServer() As Date
        Dim timestr() As String = Dates.DateTime.GetServerDateTime("yyyyMMdd hh24miss", True).Split(" "c)
        dateserver = Date.ParseExact(timestr(0) & " " & timestr(1), "yyyyMMdd HHmmss", Globalization.CultureInfo.CurrentCulture)
        Todate = timestr(0)
        Totime = timestr(1)
        Return dateserver
    End Function

    ''' <summary>Text typed by the officer, without surrounding blanks and quotes.</summary>
    Public Function cleanStr(ByVal str As String) As String
        Return Trim(str).Replace("'", "")
    End Function

    ''' <summary>The abbreviated prefix (Mr., นาย) in the interface language.</summary>
    Public Function getPrefix(ByVal prefixid As String) As String
        Dim col As String = If(LocalSettings.Default.SysCulture.ToString = "en", "nvl(prefixabbnameeng, prefixabbnamethai)", "nvl(prefixabbnamethai, prefixabbnameeng)")
        Return (New DbExecute).GetResult("select " & col & " from lib_prefix where prefixid = :prefixid", New SQLParam(":prefixid", prefixid, OracleDbType.Varchar2, 100))
    End Function

    Public Function GetPatronTypeName(ByVal pttypeid As String) As String
        Dim col As String = If(LocalSettings.Default.SysCulture.ToString = "en", "nvl(pttypenameeng, pttypenamethai)", "pttypenamethai")
        Return (New DbExecute).GetResult("select " & col & " from lib_pttype where pttypeid = :pttypeid", New SQLParam(":pttypeid", pttypeid, OracleDbType.Varchar2, 100))
    End Function

    Private Function isEnglish() As Boolean
        Return LocalSettings.Default.SysCulture.ToString = "en"
    End Function

    ''' <summary>Active faculties (FACULTYID, FACULTYNAME), or the one given.</summary>
    Public Function GetFacultySQL(Optional ByVal facID As String = "", Optional ByRef param() As SQLParam = Nothing) As String
        Dim sql As String = "select facultyid, " & If(isEnglish(), "nvl(facultynameeng, facultynamethai)", "facultynamethai") & " as facultyname from lib_ptfaculty"
        If facID <> "" Then
            sql &= " where facultyid = :facultyid"
            param = {New SQLParam(":facultyid", facID, OracleDbType.Varchar2, 100)}
        Else
            sql &= " where facultystatus = '1' order by facultyname"
            param = {}
        End If
        Return sql
    End Function

    ''' <summary>The programme given (PROGRAMID, PROGRAMNAME, FACULTYID).</summary>
    Public Function GetProgramSQL(ByVal progID As String, ByRef param() As SQLParam) As String
        param = {New SQLParam(":programid", progID, OracleDbType.Varchar2, 100)}
        Return "select programid, facultyid, " & If(isEnglish(), "nvl(programnameeng, programnamethai)", "programnamethai") & " as programname from lib_ptprogram where programid = :programid"
    End Function

    ''' <summary>The active programmes of a faculty.</summary>
    Public Function getProgramInFacSQL(ByVal facID As String, ByRef param() As SQLParam) As String
        param = {New SQLParam(":facultyid", facID, OracleDbType.Varchar2, 100)}
        Return "select programid, " & If(isEnglish(), "nvl(programnameeng, programnamethai)", "programnamethai") & " as programname from lib_ptprogram where facultyid = :facultyid and programstatus = '1' order by programname"
    End Function

    ''' <summary>Active patron types (PTTYPEID, PTTYPENAME, PTGID), of one group and one type when given.</summary>
    Public Function GetPTTypeSQL(ByVal groupid As String, ByVal pttypeid As String, ByRef param() As SQLParam) As String
        Dim prms As New List(Of SQLParam)
        Dim sql As String = "select pttypeid, " & If(isEnglish(), "nvl(pttypenameeng, pttypenamethai)", "pttypenamethai") & " as pttypename, ptgid from lib_pttype where pttypestatus = '1'"
        If groupid <> "" Then
            sql &= " and ptgid = :ptgid"
            prms.Add(New SQLParam(":ptgid", groupid, OracleDbType.Varchar2, 100))
        End If
        If pttypeid <> "" Then
            sql &= " and pttypeid = :pttypeid"
            prms.Add(New SQLParam(":pttypeid", pttypeid, OracleDbType.Varchar2, 100))
        End If
        param = prms.ToArray
        Return sql & " order by pttypeid"
    End Function

    ''' <summary>Active patron groups (PTGID, PTGROUPNAME): 1 staff, 2 students, 3 outside persons.</summary>
    Public Function GetPTGroupSQL() As String
        Return "select to_char(ptgid) ptgid, " & If(isEnglish(), "nvl(ptgnameeng, ptgnamethai)", "ptgnamethai") & " as ptgroupname from lib_ptgroup where ptgstatus = 1 order by ptgid"
    End Function

    Public Function GetLocationIDNameSQL() As String
        Return "select locationid, locationinitial || ' : ' || " & If(isEnglish(), "nvl(locationnameeng, locationnamethai)", "locationnamethai") & " as displaylocation from lib_location where locationstatus = '1' order by locationid"
    End Function

    ''' <summary>Education levels (LEVELID, LEVELNAME).</summary>
    Public Function GetEduLevel() As String
        Return "select levelid, " & If(isEnglish(), "nvl(levelnameeng, levelnamethai)", "levelnamethai") & " as levelname from lib_edulevel where levelstatus = 1 order by levelid"
    End Function

    ''' <summary>Patron statuses (ID, NAME), or the one given; Nothing on a database error.</summary>
    Public Function GetDTPTStatus(ByVal statusid As String) As DataTable
        Dim sql As String = "select statusid as id, " & If(isEnglish(), "nvl(statusengname, statusthainame)", "statusthainame") & " as name from lib_ptuserstatus"
        Dim db As New DbExecute
        If statusid <> "" Then
            Return db.GetRows(sql & " where statusid = :statusid", New SQLParam(":statusid", statusid, OracleDbType.Varchar2, 100))
        End If
        Return db.GetRows(sql & " order by statusid")
    End Function

    ''' <summary>
    ''' Mode 1 shows the panel with its text boxes empty and editable; mode 0 empties them and makes
    ''' them read-only. Only controls directly inside a TableLayoutPanel of the panel are touched.
    ''' </summary>
    Public Sub editpanel(ByVal panelID As Panel, ByVal mode As Integer)
        If mode = 1 Then panelID.Visible = True
        For Each ctl As Control In panelID.Controls
            If TypeOf ctl Is TableLayoutPanel Then
                For Each item As Control In ctl.Controls
                    If TypeOf item Is TextBox Then
                        item.Text = ""
                        DirectCast(item, TextBox).ReadOnly = (mode = 0)
                    ElseIf TypeOf item Is ComboBox Then
                        item.Enabled = (mode = 1)
                    End If
                Next
            End If
        Next
    End Sub

    ''' <summary>An amount in Thai words, e.g. 121.50 gives หนึ่งร้อยยี่สิบเอ็ดบาทห้าสิบสตางค์.</summary>
    Public Function thaibaht(ByVal pamt As Double) As String
        If pamt <= 0 Then Return ""
        Dim parts() As String = Format(pamt, "0.00").Split("."c)
        Dim text As String = ""
        If CLng(parts(0)) > 0 Then text = thaiNumber(parts(0)) & "บาท"
        If CInt(parts(1)) > 0 Then Return text & thaiNumber(CInt(parts(1)).ToString) & "สตางค์"
        Return text & "ถ้วน"
    End Function

    Private Function thaiNumber(ByVal digits As String) As String
        Dim names() As String = {"", "หนึ่ง", "สอง", "สาม", "สี่", "ห้า", "หก", "เจ็ด", "แปด", "เก้า"}
        Dim units() As String = {"", "สิบ", "ร้อย", "พัน", "หมื่น", "แสน"}
        If digits.Length > 6 Then
            Return thaiNumber(digits.Substring(0, digits.Length - 6)) & "ล้าน" & thaiNumber(digits.Substring(digits.Length - 6))
        End If
        Dim text As String = ""
        For i As Integer = 0 To digits.Length - 1
            Dim d As Integer = CInt(digits(i).ToString)
            Dim place As Integer = digits.Length - 1 - i
            If d = 0 Then Continue For
            If place = 1 AndAlso d = 1 Then
                text &= "สิบ"
            ElseIf place = 1 AndAlso d = 2 Then
                text &= "ยี่สิบ"
            ElseIf place = 0 AndAlso d = 1 AndAlso digits.Length > 1 AndAlso digits(i - 1) <> "0"c Then
                text &= "เอ็ด"
            Else
                text &= names(d) & units(place)
            End If
        Next
        Return text
    End Function
End Module
