' The vendor screens of the menu's vendor branch (FrmMenu Node7/8/9/10/Node111e), on AcqPage.
Imports BelsaVik
Imports BelsaVik.Database

''' <summary>
''' The records of one kind of source in LIB_ACQVENDOR: vendors, publishers, bookshops, donors
''' (sponsors) or e-database agencies, each kind marked by its flag column. The menu opens one
''' screen per kind (vendorType). New records come from FrmAddVendor or FrmImportVendor; the
''' names, addresses and contacts are edited in the grid and saved; a record no acquisition,
''' order or gift refers to can be deleted.
''' </summary>
Public Class FrmManageVendor
    Inherits _inheritForm

    Public ReadOnly vendorType As BelsaVik.VendorType
    Private ReadOnly page As VendorPage

    Public Sub New(ByVal type As BelsaVik.VendorType)
        vendorType = type
        Me.Name = "FrmManageVendor"
        Me.ClientSize = New Size(1000, 600)
        page = New VendorPage(type)
        pnlBackground.Controls.Add(page)
        Me.Text = BelsaVik.MessageLanguage.getMessage(GetType(FrmManageVendor), VendorPage.Title(type))
    End Sub

    Public Overrides Sub Refresh()
        MyBase.Refresh()
        page.Refresh()
    End Sub

    ''' <summary>The flag column of LIB_ACQVENDOR marking a kind of source.</summary>
    Public Shared Function FlagColumn(ByVal type As BelsaVik.VendorType) As String
        Select Case type
            Case BelsaVik.VendorType.publisher, BelsaVik.VendorType.penerbit : Return "PUBLISHERFLAG"
            Case BelsaVik.VendorType.bookshop : Return "BOOKSHOPFLAG"
            Case BelsaVik.VendorType.doner, BelsaVik.VendorType.sponsor : Return "DONERFLAG"
            Case BelsaVik.VendorType.edb, BelsaVik.VendorType.agency : Return "EDBFLAG"
            Case Else : Return "VENDORFLAG"
        End Select
    End Function
End Class

''' <summary>The list of FrmManageVendor.</summary>
Public Class VendorPage
    Inherits AcqPage

    Private ReadOnly type As BelsaVik.VendorType
    Private ReadOnly flag As String
    Private ReadOnly objVendor As New Vendor
    ''' <summary>The columns edited in the grid and saved by Save.</summary>
    Private Shared ReadOnly editable As String() = {"vdcode", "vdnameth", "vdnameeng", "vdaddrth", "vdaddreng", "vdpostcode", "vdcountry", "vdtel", "vdfax", "vdmail", "vdwebsite", "vdcontectperson", "vdlicense"}

    Public Shared Function Title(ByVal type As BelsaVik.VendorType) As String
        Select Case FrmManageVendor.FlagColumn(type)
            Case "PUBLISHERFLAG" : Return "ข้อมูลสำนักพิมพ์"
            Case "BOOKSHOPFLAG" : Return "ข้อมูลร้านหนังสือ"
            Case "DONERFLAG" : Return "ข้อมูลแหล่งอภินันทนาการ"
            Case "EDBFLAG" : Return "ข้อมูลตัวแทนจำหน่ายฐานข้อมูลอิเล็กทรอนิกส์"
            Case Else : Return "ข้อมูลตัวแทนจำหน่าย"
        End Select
    End Function

    Public Sub New(ByVal type As BelsaVik.VendorType)
        MyBase.New(Title(type))
        Me.type = type
        flag = FrmManageVendor.FlagColumn(type)
        Columns(dgvList, "vdcode|Code", "vdnameth|Name (Thai)", "vdnameeng|Name (English)", "vdaddrth|Address", "vdaddreng|Address (overseas)", "vdpostcode|Postcode", "vdcountry|Country", "vdtel|Telephone", "vdfax|Fax", "vdmail|E-mail", "vdwebsite|Website", "vdcontectperson|Contact person", "vdlicense|Tax / licence no.", "vdblacklistflag|Blacklisted")
        dgvList.Columns.Remove("vdblacklistflag")
        dgvList.Columns.Add(New DataGridViewCheckBoxColumn With {.Name = "vdblacklistflag", .DataPropertyName = "vdblacklistflag", .HeaderText = Msg("Blacklisted"), .TrueValue = "1", .FalseValue = "0"})
        For Each name As String In editable
            dgvList.Columns(name).ReadOnly = False
        Next
        AddButton("เพิ่ม", My.Resources.Add24x24, AddressOf AddVendor)
        AddButton("นำเข้า", My.Resources.Import24x24, AddressOf ImportVendor)
        AddButton("บันทึก", My.Resources.Save24x24, AddressOf Save)
        AddButton("ลบ", My.Resources.Delete24x24, AddressOf DeleteVendor)
        AddButton("ชื่อผู้ใช้ / รหัสผ่าน", My.Resources.Lock32, AddressOf WebAccount)
        AddButton("พิมพ์", My.Resources.Print24x24, AddressOf PrintList)
        Refresh()
    End Sub

    Protected Overrides Function QueryList(ByVal keyword As String) As DataTable
        Dim dt As DataTable = New DbExecute().GetRows(objVendor.QueryVendor("", flag))
        If dt Is Nothing Then Return New DataTable
        For Each c As DataColumn In dt.Columns
            c.ColumnName = c.ColumnName.ToLower
            c.ReadOnly = False
        Next
        dt = Filter(dt, keyword, "vdcode", "vdnameth", "vdnameeng", "vdmail", "vdtel")
        If dt.Columns.Contains("vdblacklistflag") Then
            ' The check column compares text; a blank flag shows as not blacklisted.
            Dim text As New DataTable
            text = dt.Clone
            text.Columns("vdblacklistflag").DataType = GetType(String)
            For Each r As DataRow In dt.Rows
                text.ImportRow(r)
            Next
            For Each r As DataRow In text.Rows
                If r("vdblacklistflag").ToString <> "1" Then r("vdblacklistflag") = "0"
            Next
            text.AcceptChanges()
            dt = text
        End If
        Return dt
    End Function

    Private Sub AddVendor(ByVal sender As Object, ByVal e As EventArgs)
        Dim dlg As New FrmAddVendor(flag = "VENDORFLAG", flag = "PUBLISHERFLAG", flag = "BOOKSHOPFLAG", flag = "DONERFLAG", False, flag = "EDBFLAG")
        dlg.ShowDialog()
        Reload()
    End Sub

    Private Sub ImportVendor(ByVal sender As Object, ByVal e As EventArgs)
        Dim dlg As New FrmImportVendor(flag = "VENDORFLAG", flag = "PUBLISHERFLAG", flag = "BOOKSHOPFLAG", flag = "DONERFLAG", flag = "EDBFLAG")
        dlg.ShowDialog()
        Reload()
    End Sub

    ''' <summary>Writes the edited rows back to LIB_ACQVENDOR.</summary>
    Private Sub Save(ByVal sender As Object, ByVal e As EventArgs)
        dgvList.EndEdit()
        If ListRows Is Nothing Then Exit Sub
        Dim changed = ListRows.Rows.Cast(Of DataRow).Where(Function(r) r.RowState = DataRowState.Modified).ToList
        If changed.Count = 0 Then Exit Sub
        For Each r As DataRow In changed
            If r("vdnameth").ToString.Trim = "" AndAlso r("vdnameeng").ToString.Trim = "" Then
                MessageBox.Show(Msg("กรุณาระบุชื่อ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        Next
        Dim db As New DbExecute
        For Each r As DataRow In changed
            Dim params As New List(Of SQLParam)
            For Each name As String In editable
                params.Add(New SQLParam(":" & name, r(name).ToString))
            Next
            params.Add(New SQLParam(":vdblacklistflag", If(r("vdblacklistflag").ToString = "1", "1", "0")))
            params.Add(New SQLParam(":vdid", r("vdid").ToString))
            db.Execute("update lib_acqvendor set " & String.Join(", ", editable.Select(Function(n) n & " = :" & n)) & ", vdblacklistflag = :vdblacklistflag where vdid = :vdid", params.ToArray)
            If db.GetError <> "" Then
                MessageBox.Show(db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
            ' The edit's history row (InsertVendorHistory gives its SQL).
            db.Execute(objVendor.InsertVendorHistory(r("vdid").ToString, 2, BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd", True)))
        Next
        MessageBox.Show(Msg("บันทึกข้อมูลเรียบร้อยแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Reload()
    End Sub

    ''' <summary>
    ''' Deletes the ticked records that nothing refers to; a record used by an acquisition item,
    ''' an order, a book fair or a gift is kept and named in the message.
    ''' </summary>
    Private Sub DeleteVendor(ByVal sender As Object, ByVal e As EventArgs)
        Dim rows = Checked()
        If rows.Count = 0 Then
            MessageBox.Show(Msg("เลือกรายการที่ต้องการลบ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        If Not Confirm("ต้องการลบรายการที่เลือกหรือไม่") Then Exit Sub
        Dim db As New DbExecute
        Dim kept As New List(Of String)
        For Each r As DataRow In rows
            Dim vdid As String = r("vdid").ToString
            If InUse(db, vdid) Then
                kept.Add(r("vdname").ToString)
                Continue For
            End If
            db.Execute("delete from lib_acqvendor where vdid = :vdid", New SQLParam(":vdid", vdid))
        Next
        If kept.Count > 0 Then MessageBox.Show(Msg("ไม่สามารถลบรายการที่มีการใช้งานแล้ว") & vbNewLine & String.Join(vbNewLine, kept), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Reload()
    End Sub

    ''' <summary>Whether an acquisition item, order or gift refers to the vendor.</summary>
    Public Shared Function InUse(ByVal db As DbExecute, ByVal vdid As String) As Boolean
        For Each sql As String In {"select count(*) from lib_acqitem where vdid = :vdid or bookshop = :vdid",
                                   "select count(*) from lib_acqorder where vdid = :vdid",
                                   "select count(*) from lib_acqcmpdoc where vdid = :vdid"}
            If Val(db.ExecuteScalar(sql, New SQLParam(":vdid", vdid))) > 0 Then Return True
        Next
        Return False
    End Function

    Private Sub WebAccount(ByVal sender As Object, ByVal e As EventArgs)
        If Current Is Nothing Then Exit Sub
        Dim dlg As New DlgUsernamePassword(Current("vdid").ToString)
        dlg.ShowDialog()
    End Sub

    Private Sub PrintList(ByVal sender As Object, ByVal e As EventArgs)
        Dim dt As DataTable = New AcqDocumentClass().GetDocument("vendor", flag, True)
        If dt Is Nothing OrElse dt.Rows.Count = 0 Then
            MessageBox.Show(Msg("ไม่พบข้อมูล"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        Dim frm As New FrmShowDocument(dt, FrmShowDocument.Doc.vendor)
        frm.ShowDialog()
    End Sub
End Class
