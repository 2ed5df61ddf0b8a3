' Shows a circulation patron's summary in a user control and, when the photo is clicked, a fuller
' profile in a popup panel. A patron object comes in through the constructor or setPatron.
' ShowUscPatron then copies its fields into the text boxes and, when photos are enabled, starts
' the background worker that fetches the photo over the network with the stored account. The photo
' click builds a UscViewPatron for the current patron id, fills it from one database query in
' ShowUscViewPatron, and opens it in a popup anchored to the profile panel. Errors appear as
' message boxes whose code joins 03, the form number, a method number and a step number.
Imports BelsaVik, BelsaVik.Database, BelsaVik.Dates
Imports Oracle.ManagedDataAccess.Client
Imports System.Enum
Imports BelsaVik.PopupPanel
Imports System.Net
Public Class UscPatron

    ''' <summary>
    ''' Form number used as the second part of every error code, so a failure in the first step of
    ''' ShowUscViewPatron reads 03.51.2.1.
    ''' </summary>
    Private Const FormID As Integer = 51

#Region "Member"
    Private patroncode As String     'เลขที่สมาชิก
    ''' <summary>
    ''' Set from the patron object in ShowUscPatron and used as the userid bind value for the
    ''' profile query; while it is empty a photo click does nothing.
    ''' </summary>
    Private patronid As String = ""      ' รหัสสมาชิก
    ''' <summary>
    ''' Created fresh on each photo click before ShowUscViewPatron fills it; clear drops it again.
    ''' </summary>
    Private profile As UscViewPatron

    Private WithEvents popup As PopupPanel

    Private ptr As CirPatron
    ' The photo folder and account (lib_picparameter 2, as the Patron module keeps the photos).
    Private picPath, picUser, picPass As String

    Public Property rPatronID() As String
        Get
            Return patronid
        End Get
        Set(ByVal value As String)
            patronid = value
        End Set
    End Property

#End Region

#Region "Conctructor"
    ''' <summary>
    ''' Leaves the patron unset, so setPatron must run before ShowUscPatron, which reads the
    ''' patron's fields; the balance panel is shown only when deposits are in use.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        If PartDeposit = False Then
            pnlbalance.Visible = False
        Else
            pnlbalance.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Applies the same balance-panel rule as the parameterless constructor, then fills the control
    ''' at once from the given patron.
    ''' </summary>
    Public Sub New(ByVal _patron As CirPatron)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ptr = New CirPatron
        ptr = _patron

        If PartDeposit = False Then
            pnlbalance.Visible = False
        Else
            pnlbalance.Visible = True
        End If
        ShowUscPatron()
    End Sub

    ''' <summary>
    ''' Swaps in another patron and refreshes the fields from it; the photo is reloaded too when
    ''' photos are enabled.
    ''' </summary>
    Public Sub setPatron(ByVal _patron As CirPatron)
        ptr = New CirPatron
        ptr = _patron

        ShowUscPatron()
    End Sub

#End Region

    Public Sub ShowUscPatron()
        Try

            If Parameters.getParamBool("Showpic") Then
                pbPatron.Visible = True
            Else
                pbPatron.Visible = False
            End If


            patronid = ptr.rPatronid
            txtPatronCode.Text = ptr.PatronCode
            txtPatronName.Text = ptr.Patronname
            txtPatrontype.Text = ptr.Patrontype
            '-- ปรับการแสดงผลวันหมดอายุ 26 ตค.57
            If ptr.Expiredate = "" Then
                txtexpiredate.Text = Dates.DateTime.to_ShortDate(ptr.Expiredate)
            Else
                ' A non-empty date is converted to Date and shown as a two-digit day, an
                ' abbreviated month name and a four-digit year in the current UI culture's
                ' language.
                txtexpiredate.Text = CType(Dates.DateTime.to_ShortDate(ptr.Expiredate), Date).ToString("dd MMM yyyy", System.Threading.Thread.CurrentThread.CurrentUICulture)
            End If
            If ptr.LastContactDate = "" Then
                txtLastContactDate.Text = Dates.DateTime.to_ShortDate(ptr.LastContactDate)
            Else
                txtLastContactDate.Text = CType(Dates.DateTime.to_ShortDate(ptr.LastContactDate), Date).ToString("dd MMM yyyy", System.Threading.Thread.CurrentThread.CurrentUICulture)
            End If

            txtLastContactAct.Text = ptr.LastContactActstr
            txtemail.Text = ptr.email

            Dim aName As String = ""
            ' The agency box is written only when the lookup succeeds, so a failed lookup keeps
            ' whatever text the box already held.
            If getAgenciesNameofUser(patronid, aName) Then
                txtagenciesname.Text = aName
            End If

            If PartDeposit Then
                lblcurrentDeposit.Text = ptr.CurrentDeposit.ToString
            End If

            If Parameters.getParamBool("Showpic") Then
                'โหลดรูป
                If ptr.PicPath <> "" Then
                    ' Fills the photo folder and account fields before the worker starts, since
                    ' DoWork reads picUser and picPass for its credentials.
                    PicParameter.loadFtpPath("2", True, picPath, picUser, picPass)
                    ' The address is the folder, a slash and the patron's stored file name; the
                    ' download runs off the UI thread and the completed handler sets the image.
                    bgwMember.RunWorkerAsync(picPath & "/" & ptr.PicPath)
                Else
                    pbPatron.Image = My.Resources.User
                End If
            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 1, "1") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Requires profile to be set, as pbPatron_MouseClick does first; runs one query for patronid
    ''' and writes the first row into the profile's boxes.
    ''' </summary>
    Public Sub ShowUscViewPatron()

        Dim sql As String = ""
        Try
            sql = " select lib_ptuser.barcode ,lib_ptuser.currentdeposit, "
            sql &= "  lib_ptuser.priority ,lib_ptuser.locked, lib_ptuser.pttypeid, "
            If LocalSettings.Default.SysCulture.ToString() = "en" Then
                ' In English the prefix, first name and last name are joined with spaces, each
                ' falling back to the Thai value when the English one is null.
                sql &= "  nvl(lib_prefix.prefixabbnameeng,lib_prefix.prefixabbnamethai) ||' ' || nvl(lib_ptmember.fnameeng,lib_ptmember.fnamethai) || ' '||nvl( lib_ptmember.lnameeng,lib_ptmember.lnamethai) as patronname,"
                sql &= "  lib_pttype.pttypenameeng  as pttype ,"
                sql &= "  lib_location.locationnameeng as locationname,"
                sql &= "  lib_ptuserstatus.statusengname   as userstatus, "
            Else
                ' The Thai form puts no space between the prefix abbreviation and the first name,
                ' only between the first and last names.
                sql &= "  nvl(lib_prefix.prefixabbnamethai,lib_prefix.prefixabbnameeng) || nvl(lib_ptmember.fnamethai,lib_ptmember.fnameeng) || ' '   || nvl(lib_ptmember.lnamethai,lib_ptmember.lnameeng) as patronname,"
                sql &= "  lib_pttype.pttypenamethai as pttype ,"
                sql &= "  lib_location.locationnamethai as locationname, "
                sql &= "  lib_ptuserstatus.statusthainame  as userstatus, "
            End If

            sql &= "  lib_ptuser.usermark,    lib_ptuser.officermark,"
            sql &= "  lib_ptuser.startdate,    lib_ptuser.expiredate,"
            sql &= "  lib_ptuser.userstatus,     lib_ptuser.locationid,"
            sql &= "  lib_ptuser.username,     lib_ptuser.password,"
            sql &= "  lib_ptmember.contactaddress,    lib_ptmember.contactprovid,    lib_ptmember.contactpostcode,"
            sql &= "  lib_ptmember.email ,    lib_ptmember.mobile,    lib_ptmember.prefixid "
            sql &= " from lib_ptuser join lib_ptmember on lib_ptuser.memberid     = lib_ptmember.memberid"
            sql &= "    left join lib_pttype on lib_ptuser.pttypeid     = lib_pttype.pttypeid"
            sql &= "    left join lib_location on lib_ptuser.locationid = lib_location.locationid "
            sql &= "    left join lib_ptuserstatus on  lib_ptuser.userstatus   = lib_ptuserstatus.statusid"
            sql &= "    left join lib_prefix  on lib_ptmember.prefixid = lib_prefix.prefixid"
            sql &= " where lib_ptuser.userid = :userid "
            ' Filters on the left-joined patron type, so a user whose type has no row or whose
            ' type status is not 1 gets the not-found message.
            sql &= "   and lib_pttype.pttypestatus = '1'"

            Dim dt As DataTable
            Dim db As New DbExecute
            ' The patron id is passed as an Oracle bind parameter, not pasted into the SQL text.
            dt = db.GetRows(sql, New SQLParam(":userid", patronid, OracleDbType.Varchar2, 100))

            If db.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 2, "1") & vbNewLine & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ElseIf dt.Rows.Count = 0 Then
                MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "ไม่พบข้อมูลสมาชิกที่ระบุ"))
            ElseIf dt.Rows.Count > 0 Then
                With dt.Rows(0)
                    profile.txtPatronCode.Text = .Item("barcode").ToString()
                    ' Priority codes map 0 to High, 1 to Medium and 2 to Low; any other value,
                    ' null included, leaves the box empty.
                    Select Case .Item("Priority").ToString   'แปลง code ให้แสดงภาษา
                        Case "0"
                            profile.txtPriority.Text = "High"
                        Case "1"
                            profile.txtPriority.Text = "Medium"
                        Case "2"
                            profile.txtPriority.Text = "Low"
                        Case Else
                            profile.txtPriority.Text = ""
                    End Select
                    profile.txtName.Text = .Item("patronname").ToString
                    profile.txtemail.Text = .Item("EMAIL").ToString
                    profile.txtTel.Text = .Item("MOBILE").ToString
                    profile.txtPTType.Text = .Item("pttype").ToString
                    If Not IsNothing(.Item("USERMARK").ToString()) Then
                        profile.txtUserMark.Text = .Item("USERMARK").ToString
                    End If
                    ' An empty expiry date leaves the profile's box as it was.
                    If .Item("EXPIREDATE").ToString <> "" Then
                        profile.txtExpiredate.Text = CType(Dates.DateTime.to_ShortDate(.Item("EXPIREDATE").ToString), Date).ToString("dd MMM yyyy", System.Threading.Thread.CurrentThread.CurrentUICulture)
                    End If
                    profile.txtStatus.Text = .Item("USERSTATUS").ToString
                    profile.txtLocation.Text = .Item("Locationname").ToString
                    ' The address line joins the stored address, the province name looked up from
                    ' its id and the postcode, with single spaces between them.
                    profile.txtaddr.Text = .Item("CONTACTADDRESS").ToString & " " & ProvinceName(.Item("CONTACTPROVID").ToString) & " " & .Item("CONTACTPOSTCODE").ToString
                    profile.txtUsername.Text = .Item("USERNAME").ToString()
                End With

                ' Only a locked value of exactly 0 counts as unlocked; any other value, null
                ' included, shows as locked.
                If dt.Rows(0)("locked").ToString = "0" Then
                    profile.txtLockstatus.Text = MessageLanguage.getMessage(Me.GetType, "ไม่ล็อก")
                Else
                    profile.txtLockstatus.Text = MessageLanguage.getMessage(Me.GetType, "ล็อก")
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 2, "2") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Drops the profile reference; until a photo click creates a new one, ShowUscViewPatron ends
    ''' in its error box.
    ''' </summary>
    Sub clear()
        profile = Nothing
    End Sub

    ''' <summary>
    ''' Returns the province name from the English or the Thai column, chosen by the system culture.
    ''' </summary>
    Function ProvinceName(ByVal provid As String) As String
        ProvinceName = ""

        Try
            Dim sql As String = " select "
            If LocalSettings.Default.SysCulture.ToString() = "en" Then
                sql &= " provengname as name"
            Else
                sql &= " provthname as name"
            End If
            sql &= " From lib_province "
            sql &= " where provid = :provid "

            Dim db As New DbExecute
            ProvinceName = db.GetResult(sql, New SQLParam(":provid", provid, OracleDbType.Varchar2, 100))
            ' A Nothing result becomes an empty string only when the database reported an error;
            ' otherwise Nothing is returned, which the caller's & concatenation treats as empty.
            If ProvinceName Is Nothing Then
                If db.GetError <> "" Then
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 3, "1") & vbNewLine & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ProvinceName = ""
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 3, "2") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Function

    ''' <summary>
    ''' Runs on a worker thread and hands the open response stream back as the result; any failure
    ''' leaves the result Nothing, which the completed handler turns into the default image.
    ''' </summary>
    Private Sub bgwMember_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgwMember.DoWork
        Dim address As String = e.Argument.ToString

        Try
            Dim requestPic As WebRequest
            Dim responsePic As WebResponse

            requestPic = WebRequest.Create(address)
            requestPic.Credentials = New NetworkCredential(picUser, picPass)
            ' Setting Proxy to Nothing sends the request directly, without any system proxy.
            requestPic.Proxy = Nothing
            responsePic = requestPic.GetResponse

            Dim stream As System.IO.Stream = responsePic.GetResponseStream
            e.Result = stream

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Runs back on the UI thread, so it can set the picture box; a stream that is not a readable
    ''' image also falls back to the default user picture.
    ''' </summary>
    Private Sub bgwMember_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgwMember.RunWorkerCompleted
        Try
            If Not e.Result Is Nothing Then
                pbPatron.Image = Image.FromStream(e.Result)
            Else
                pbPatron.Image = My.Resources.User
            End If
        Catch ex As Exception
            pbPatron.Image = My.Resources.User
        End Try
    End Sub
    ''' <summary>
    ''' Builds the profile and fills it before wrapping it in the popup, because ShowUscViewPatron
    ''' writes into profile.
    ''' </summary>
    Private Sub pbPatron_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pbPatron.MouseClick
        If patronid = "" Then
            Return
        End If
        profile = New UscViewPatron(patronid)
        ShowUscViewPatron()

        popup = New PopupPanel(profile)

        ' Choosing edit on the profile opens the member form for the current patron id; other
        ' actions are ignored here.
        AddHandler profile.EventClicked, Sub(oper As UscViewPatron.DoEvent)
                                             Select Case oper
                                                 Case UscViewPatron.DoEvent.EditMember
                                                     CirItfPatron.LoadFrmPTMember(patronid)
                                             End Select
                                         End Sub

        ' Anchors the popup at the top-left screen point of pnlProfile and gives it that panel's
        ' size.
        popup.Show(pnlProfile.PointToScreen(New Point(0, 0)), pnlProfile.Size, PopupPanel.PopupDirection.BottomLeft)
    End Sub
End Class
