Imports BelsaVik
Imports BelsaVik.Database
Partial Public Class UcNoReceiptOrder
    Inherits System.Windows.Forms.UserControl

    Private Sub Query_AcqItem(ByVal type As String, ByVal key As String, ByVal tabno As Integer)
        Dim db As New BelsaVik.Database.DbExecute
        If receiveMode Then Query_OrderedItem(type, key) : Exit Sub
        Try

            txtINVCode.Enabled = True
            txtReceiptNo.Enabled = True
            btnBrowse.Enabled = True

            strSQL = "select * from (SELECT bib.acqbibid,"
            strSQL += " COUNT(i.acqitemid) AS reqQty,"
            strSQL += " NVL(i.price,0)     AS price,"
            strSQL += " NVL(i.netprice,0)  AS netprice,"
            strSQL += "  NVL(i.discount,0)  AS discount,"
            strSQL += " Bib.TITLE"
            strSQL += " || ' / '"
            strSQL += " || Bib.AUTHOR AS TITLE,"
            strSQL += "  bib.isbn"
            strSQL += " FROM lib_acqitem i,"
            strSQL += " lib_acqbib bib"
            strSQL += "  WHERE(i.acqbibid = bib.acqbibid)"
            strSQL += " AND i.PROCESSID in (602,603)"
            strSQL += " AND i.acqitemid IN"

            If type = "vd" Or type = "po" Then
                strSQL += " (SELECT acqitemid"
                strSQL += " FROM lib_acqorderitem oi"
                strSQL += " WHERE(acqitemid = i.acqitemid)"
                If type = "vd" And key <> "0" Then strSQL += " and i.vdid = (select vdid from lib_acqvendor v where vdid=i.vdid and vdid=" & key & ")"
                If type = "po" And key <> "0" Then strSQL += " and i.acqitemid in (select acqitemid from lib_acqorderitem oi where acqitemid=i.acqitemid and oi.orderid=" & key & ")"
            End If
            If type = "brc" And key <> "0" Then
                strSQL += " (select acqitemid"
                strSQL += " from lib_acqborrowingitem bi"
                strSQL += " where(acqitemid = i.acqitemid)"
                strSQL += "  and i.acqitemid IN"
                strSQL += " (SELECT acqitemid"
                strSQL += " FROM lib_acqborrowingitem bi"
                strSQL += " WHERE(acqitemid = i.acqitemid)"
                strSQL += " AND bi.brcid ='" & key & "')"
            End If

            If type = "crt" And key <> "0" Then
                strSQL += " (select acqitemid"
                strSQL += " from LIB_ACQCASHREQUISTIONITEM ci"
                strSQL += " where(acqitemid = i.acqitemid)"
                strSQL += "  and i.acqitemid IN"
                strSQL += " (SELECT acqitemid"
                strSQL += " FROM LIB_ACQCASHREQUISTIONITEM ci"
                strSQL += " WHERE(acqitemid = i.acqitemid)"
                strSQL += " AND ci.crtid ='" & key & "')"
            End If
            strSQL += " )"

            If cmbLocation.SelectedValue <> "9999" Then strSQL += " and i.locationid=" & cmbLocation.SelectedValue.ToString

            strSQL += " GROUP BY bib.acqbibid,"
            strSQL += "  NVL(i.price,0) ,"
            strSQL += " NVL(i.netprice,0),"
            strSQL += " NVL(i.discount,0) ,"
            strSQL += "  Bib.TITLE"
            strSQL += " || ' / '"
            strSQL += " || Bib.AUTHOR ,"
            strSQL += " bib.isbn"
            strSQL += " ORDER BY title"
            strSQL += " )a,"
            strSQL += " ("
            strSQL += " SELECT bib.acqbibid,"
            strSQL += " count(e.acqitemid) as recpQty,e.excno,iv.invcode,iv.invdate"
            strSQL += " FROM lib_acqitem i,"
            strSQL += " lib_acqbib bib"
            strSQL += " ,lib_acqexamine e"
            strSQL += ",lib_acqinvoice iv"
            strSQL += " WHERE(i.acqbibid = bib.acqbibid)"
            strSQL += " and i.acqitemid=e.acqitemid"
            strSQL += "  and i.examineflag=0"
            strSQL += " and e.invid=iv.invid"
            strSQL += " and e.status=0"
            strSQL += " AND i.acqitemid IN"


            If type = "brc" And key <> "0" Then
                strSQL += " (select acqitemid"
                strSQL += " from lib_acqborrowingitem bi"
                strSQL += " where(acqitemid = i.acqitemid)"
                strSQL += "  and i.acqitemid IN"
                strSQL += " (SELECT acqitemid"
                strSQL += " FROM lib_acqborrowingitem bi"
                strSQL += " WHERE(acqitemid = i.acqitemid)"
                strSQL += " AND bi.brcid ='" & key & "')"
            End If

            If type = "crt" And key <> "0" Then
                strSQL += " (select acqitemid"
                strSQL += " from LIB_ACQCASHREQUISTIONITEM ci"
                strSQL += " where(acqitemid = i.acqitemid)"
                strSQL += "  and i.acqitemid IN"
                strSQL += " (SELECT acqitemid"
                strSQL += " FROM LIB_ACQCASHREQUISTIONITEM ci"
                strSQL += " WHERE(acqitemid = i.acqitemid)"
                strSQL += " AND ci.crtid ='" & key & "')"
            End If

            If type = "vd" Or type = "po" Then
                strSQL += " (SELECT acqitemid"
                strSQL += " FROM lib_acqorderitem oi"
                strSQL += "  WHERE(acqitemid = i.acqitemid)"
                If type = "vd" And key <> "0" Then strSQL += " and i.vdid = (select vdid from lib_acqvendor v where vdid=i.vdid and vdid=" & key & ")"
                If type = "po" And key <> "0" Then strSQL += " and i.acqitemid in (select acqitemid from lib_acqorderitem oi where acqitemid=i.acqitemid and oi.orderid=" & key & ")"
            End If
            strSQL += " )"
            If cmbLocation.SelectedValue <> "9999" Then strSQL += " and i.locationid=" & cmbLocation.SelectedValue.ToString
            strSQL += " group by bib.acqbibid,e.excno,iv.invcode,iv.invdate"
            strSQL += " )b"
            strSQL += " where a.acqbibid = b.acqbibid"
            strSQL += " order by a.title"

            If type = "clear" Or key = 0 Then
                ResourceDT = Nothing

                DgvReceipt.Rows.Clear()
            Else
                ResourceDT = db.GetRows(strSQL)
                If ResourceDT Is Nothing OrElse ResourceDT.Rows.Count = 0 Then
                    DgvReceipt.Rows.Clear()
                Else
                    DgvReceipt.Rows.Clear()
                    ResourceDT.Columns.Add("complete", GetType(Integer))
                    ResourceDT.Columns.Add("rangeqty", GetType(Integer))
                    With ResourceDT
                        For i As Integer = 0 To ResourceDT.Rows.Count - 1
                            If CDbl(.Rows(i)("reqQty").ToString) > 0 Then
                                .Rows(i)("complete") = CInt(.Rows(i)("reqQty").ToString) - CInt(.Rows(i)("recpQty").ToString)
                            End If
                            .Rows(i)("rangeqty") = CInt(.Rows(i)("reqQty").ToString) - CInt(.Rows(i)("complete").ToString)
                            DgvReceipt.Rows.Add(CStr(False),
                                                (i + 1).ToString,
                                                .Rows(i)("acqbibid").ToString,
                                                .Rows(i)("title").ToString,
                                                .Rows(i)("isbn").ToString,
                                                CDbl(.Rows(i)("netprice").ToString).ToString("#,##0.00"),
                                                CDbl(.Rows(i)("netprice").ToString).ToString("#,##0.00"),
                                                CInt(.Rows(i)("reqQty").ToString),
                                                CInt(.Rows(i)("complete").ToString),
                                                CInt(.Rows(i)("rangeqty").ToString),
                                                CInt(.Rows(i)("rangeqty").ToString))
                        Next
                    End With
                End If

            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 7, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Sub Select_ACQBIBIDList()
        List = New System.Collections.ArrayList
        Dim r As DataGridViewRow
        For Each r In DgvReceipt.Rows
            If CBool(r.Cells(0).Value) And r.Cells("Colacqbibid").Value.ToString.Length > 0 Then
                List.Add(r.Cells("Colacqbibid").Value.ToString)
            End If
        Next
    End Sub


#Region "Start and lists"
    ''' <summary>
    ''' In receive mode (UcReceiptOrder) the copies ordered or bought with cash and not yet received
    ''' (601, 702, 703) are listed and Save receives them (Insert_Examine); otherwise the copies
    ''' received but not complete (602, 603) are inspected again.
    ''' </summary>
    Protected ReadOnly receiveMode As Boolean

    Public Sub New()
        Me.New(False)
    End Sub

    Protected Sub New(ByVal receive As Boolean)
        InitializeComponent()
        receiveMode = receive
        formID = GlobalVar._UcNoReceiptOrder
        objPolicy = New Policy
        objClass = New AcqClass
        objResource = New Resource
        objItem = New AcqMgnItem
        List = New ArrayList
        List2 = New ArrayList
        List3 = New ArrayList
        rList = New ArrayList
        cancelList = New ArrayList
        recoverList = New ArrayList
        btnNew.Visible = Not receive
        btnCancel.Visible = Not receive
        InitLoad()
    End Sub

    Private ReadOnly Property PendingStatus As String
        Get
            Return If(receiveMode, "601,702,703", "602,603")
        End Get
    End Property

    ''' <summary>
    ''' Fills the filters (location, vendor, order, cash requisition, cash borrowing), takes the
    ''' default inspection team and clears the list.
    ''' </summary>
    Private Sub InitLoad()
        BindAll(cmbLocation, Rows(objPolicy.Location()), "LOCATIONID", "LOCATIONNAME", MessageLanguage.getMessage(Me.GetType(), "[ทั้งหมด]"))
        SelectValue(cmbLocation, objClass.GetOfficerLocation(Member.Users.UserID))
        Query_Vendor()
        Query_Order("")
        Query_BRCash()
        Query_CRTCash()
        DgvReceipt.Rows.Clear()
        ExaTeam = New DbExecute().GetResult("select excteamid from lib_acqexaminteam where defaultflag=1 and useflag=1")
        defaultExateam = ExaTeam
        Query_ExamineTeam()
    End Sub

    ''' <summary>
    ''' Binds a filter with "0" (choose) first.
    ''' </summary>
    Private Sub BindChoose(ByVal cmb As ComboBox, ByVal dt As DataTable, ByVal valueMember As String, ByVal displayMember As String)
        If dt Is Nothing Then dt = New DataTable
        If Not dt.Columns.Contains(valueMember) Then dt.Columns.Add(valueMember)
        If Not dt.Columns.Contains(displayMember) Then dt.Columns.Add(displayMember)
        Dim r As DataRow = dt.NewRow
        r(valueMember) = "0"
        r(displayMember) = MessageLanguage.getMessage(Me.GetType(), "[เลือก]")
        dt.Rows.InsertAt(r, 0)
        cmb.DataSource = dt
        cmb.DisplayMember = displayMember
        cmb.ValueMember = valueMember
        SelectValue(cmb, "0")
    End Sub

    ''' <summary>
    ''' The vendors with copies waiting here.
    ''' </summary>
    Private Sub Query_Vendor()
        BindChoose(cmbVendor, Rows("select distinct v.vdid, nvl(v.vdnameth, v.vdnameeng) as vdname from lib_acqitem i, lib_acqvendor v where i.vdid = v.vdid and i.processid in (" & PendingStatus & ") order by vdname"), "vdid", "vdname")
    End Sub

    ''' <summary>
    ''' The purchase orders (of one vendor, or all) with copies waiting here.
    ''' </summary>
    Private Sub Query_Order(ByVal vdid As String)
        Dim sql As String = "select distinct o.orderid, o.ordernumber from lib_acqorder o, lib_acqorderitem oi, lib_acqitem i where o.orderid = oi.orderid and oi.acqitemid = i.acqitemid and i.processid in (" & PendingStatus & ")"
        If vdid <> "" Then sql &= " and o.vdid = " & CLng(vdid)
        BindChoose(cmbPO, Rows(sql & " order by o.orderid desc"), "orderid", "ordernumber")
    End Sub

    ''' <summary>
    ''' The cash requisitions with copies waiting here.
    ''' </summary>
    Private Sub Query_CRTCash()
        BindChoose(cmbCRT, Rows("select distinct c.crtid, nvl(c.crtno, to_char(c.crtid)) as crtno from lib_acqcashrequistion c, lib_acqcashrequistionitem ci, lib_acqitem i where c.crtid = ci.crtid and ci.acqitemid = i.acqitemid and i.processid in (" & PendingStatus & ") order by c.crtid desc"), "crtid", "crtno")
    End Sub

    ''' <summary>
    ''' The cash borrowings with copies waiting here.
    ''' </summary>
    Private Sub Query_BRCash()
        BindChoose(cmbBRC, Rows("select distinct c.brcid, nvl(c.brcno, to_char(c.brcid)) as brcno from lib_acqborrowingcash c, lib_acqborrowingitem bi, lib_acqitem i where c.brcid = bi.brcid and bi.acqitemid = i.acqitemid and i.processid in (" & PendingStatus & ") order by c.brcid desc"), "brcid", "brcno")
    End Sub

    ''' <summary>
    ''' Shows the members of inspection team ExaTeam.
    ''' </summary>
    Private Sub Query_ExamineTeam()
        dgvInteam.Rows.Clear()
        lblTeam.Text = ""
        If ExaTeam = "" Then Exit Sub
        Dim dt As DataTable = objPolicy.GetExamineTeam(CInt(ExaTeam))
        If dt Is Nothing OrElse dt.Rows.Count = 0 Then Exit Sub
        lblTeam.Text = dt.Rows(0)("EXCTEAMDESC").ToString
        For i As Integer = 0 To dt.Rows.Count - 1
            dgvInteam.Rows.Add((i + 1).ToString, dt.Rows(i)("fnamethai").ToString, dt.Rows(i)("positionnamethai").ToString, dt.Rows(i)("memberid").ToString, dt.Rows(i)("positionid").ToString)
        Next
    End Sub

    ''' <summary>
    ''' Receive mode: the titles ordered or bought with cash (PendingStatus) by vendor, order, cash
    ''' requisition or borrowing, with their copies, all to be received.
    ''' </summary>
    Private Sub Query_OrderedItem(ByVal type As String, ByVal key As String)
        DgvReceipt.Rows.Clear()
        ResourceDT = Nothing
        If type = "clear" OrElse key = "0" OrElse key = "" Then Exit Sub
        Dim sql As String = "select bib.acqbibid, count(i.acqitemid) as reqQty, nvl(i.price, 0) as price, nvl(i.netprice, nvl(i.price, 0)) as netprice, bib.title || ' / ' || bib.author as title, bib.isbn, i.processid" &
            " from lib_acqitem i, lib_acqbib bib where i.acqbibid = bib.acqbibid and i.processid in (" & PendingStatus & ")"
        Select Case type
            Case "vd" : sql &= " and i.vdid = " & CLng(key)
            Case "po" : sql &= " and i.acqitemid in (select acqitemid from lib_acqorderitem where orderid = " & CLng(key) & ")"
            Case "crt" : sql &= " and i.acqitemid in (select acqitemid from lib_acqcashrequistionitem where crtid = " & CLng(key) & ")"
            Case "brc" : sql &= " and i.acqitemid in (select acqitemid from lib_acqborrowingitem where brcid = " & CLng(key) & ")"
        End Select
        If cmbLocation.SelectedValue IsNot Nothing AndAlso cmbLocation.SelectedValue.ToString <> "9999" Then sql &= " and i.locationid = " & CLng(cmbLocation.SelectedValue)
        ResourceDT = Rows(sql & " group by bib.acqbibid, nvl(i.price, 0), nvl(i.netprice, nvl(i.price, 0)), bib.title, bib.author, bib.isbn, i.processid order by title")
        For i As Integer = 0 To ResourceDT.Rows.Count - 1
            With ResourceDT.Rows(i)
                DgvReceipt.Rows.Add(False, (i + 1).ToString, .Item("acqbibid").ToString, .Item("title").ToString, .Item("isbn").ToString, CDbl(.Item("netprice")).ToString("#,##0.00"),
                                    CDbl(.Item("netprice")).ToString("#,##0.00"), CInt(.Item("reqQty")), 0, CInt(.Item("reqQty")), CInt(.Item("reqQty")))
            End With
        Next
    End Sub
#End Region

End Class
