' Loads one resource-delivery request into the form and records edits to its shipping cost,
' tracking code and download link. Load builds the ResourceDelivery object `rd`, fills the lookup
' combos through it, and hosts a fresh patron control. It then either shows the given request or
' waits for a request code or copy barcode typed into txtrequestcode. The shipping, tracking and
' link handlers compare the typed values with `rd`, highlight changed fields and set
' ChangeFlagRequest. Their TextChanged handlers take effect only after Refresh has attached them.
Imports System
Imports System.Data
Imports System.Data.OleDb
Imports BelsaVik
Imports BelsaVik.AddressInfo
Imports VB = Microsoft.VisualBasic

Partial Public Class FrmCirRDRequestInfo
    Inherits BelsaVik._inheritForm

    Dim pageChange As Boolean = False
    ''' <summary>
    ''' Replaced on each Load by a new instance docked to fill pnlUser.
    ''' </summary>
    Protected objUcPatron As New UscPatron
    Dim alreadySendmail As Boolean = False
    Dim hitItemid As String = ""


    ''' <summary>
    ''' An empty requestid makes Load leave txtrequestcode editable so the officer can enter a code.
    ''' </summary>
    Public Sub New(ByVal requestid As String)
        InitializeComponent()
        Me.requestid = requestid
    End Sub

    Private Sub FrmCirRDRequestInfo_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Cursor = Cursors.WaitCursor
            ' Lets the wait cursor paint before the slow loading below starts.
            Application.DoEvents()


            ' Must be created before preparedata, which loads every lookup except payment types
            ' through `rd`.
            rd = New ResourceDelivery(requestid)

            preparedata()
            pnlUser.Controls.Clear()
            objUcPatron = New UscPatron()
            pnlUser.Controls.Add(objUcPatron)
            objUcPatron.Dock = DockStyle.Fill
            objUcPatron.Show()

            If requestid <> "" Then
                ShowRequest()
            Else
                ' Opened from the menu: the officer gives the request's code, or scans a copy it
                ' asks for, and the request shows.
                CheckDisplay()
                txtrequestcode.ReadOnly = False
                txtrequestcode.Select()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub txtrequestcode_KeyDown(sender As Object, e As KeyEventArgs) Handles txtrequestcode.KeyDown
        ' Acts only on Enter, only while the code box is editable (no request given), and only for
        ' non-blank text.
        If e.KeyCode <> Keys.Enter OrElse txtrequestcode.ReadOnly OrElse txtrequestcode.Text.Trim = "" Then Exit Sub
        Dim reqid As String = ResourceDelivery.Getrequestid(txtrequestcode.Text.Trim)
        If reqid = "" Then
            ' Fallback: the text is treated as a copy barcode, and the first matching row's
            ' requestid is used. For example, a barcode matching two requests opens the one in row
            ' 0.
            Dim dt As DataTable = ResourceDelivery.GetrequestidByItembarcode(txtrequestcode.Text.Trim)
            If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then reqid = dt.Rows(0)("requestid").ToString
        End If
        If reqid = "" Then
            MessageBox.Show("ไม่พบ Request code ที่ระบุ", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txtrequestcode.SelectAll()
            Exit Sub
        End If
        ' `rd` is rebuilt for the found id, so the comparisons in the change handlers use that
        ' request's stored values.
        requestid = reqid
        rd = New ResourceDelivery(requestid)
        ShowRequest()
    End Sub

    ''' <summary>
    ''' Each lookup is loaded in its own Try, so a failure leaves only that combo unbound while the
    ''' later lookups still load.
    ''' </summary>
    Public Sub preparedata()
        'dtprovince
        Try
            dtprovince = rd.Load_province
            If Not IsNothing(dtprovince) Then
                ' A placeholder row with id 0 is appended and selected, so no real province is
                ' chosen until the user picks one. The district and logistics combos follow the
                ' same pattern.
                dtprovince.Rows.Add(0, "โปรดระบุ")
                cboprovince.DataSource = dtprovince
                cboprovince.ValueMember = "provinceid"
                cboprovince.DisplayMember = "provincename"
                cboprovince.SelectedValue = 0
            End If
        Catch ex As Exception
        End Try

        'dtdistrict
        Try
            dtdistrict = rd.Load_district("")
            If Not IsNothing(dtdistrict) Then
                dtdistrict.Rows.Add(0, "โปรดระบุ")
                cbodistrict.DataSource = dtdistrict
                cbodistrict.ValueMember = "districtid"
                cbodistrict.DisplayMember = "districtname"
                cbodistrict.SelectedValue = 0
            End If
        Catch ex As Exception
        End Try

        'dtLogsComp
        Try
            dtLogsComp = rd.load_logstComp
            If Not IsNothing(dtLogsComp) Then
                dtLogsComp.Rows.Add(0, "โปรดระบุ")
                cboLogisticComp.DataSource = dtLogsComp
                cboLogisticComp.ValueMember = "logisticcompid"
                cboLogisticComp.DisplayMember = "logisticcompname"
                cboLogisticComp.SelectedValue = 0
            End If
        Catch ex As Exception
        End Try

        'dtpaymenttype

        Try
            dtpaymenttype = CirMod.loadPaymenttype
            txtrefdoc.Enabled = False
            If Not IsNothing(dtpaymenttype) Then
                cboPaymenttype.DisplayMember = "CPNAME"
                cboPaymenttype.ValueMember = "CPID"
                cboPaymenttype.DataSource = dtpaymenttype
                ' `And` evaluates both operands, so the parameter is always read. Payment type "2"
                ' is chosen only when PartDeposit is True and PayFineType is "1"; otherwise "1" is
                ' chosen.
                If PartDeposit And Parameters.getParam("PayFineType") = "1" Then
                    cboPaymenttype.SelectedValue = "2"
                Else
                    cboPaymenttype.SelectedValue = "1"
                End If
            End If
        Catch ex As Exception
        End Try

        Try
            dtserver = rd.GetPaySlipServer()
            If IsNothing(dtserver) = True Then
            Else
                ' Only the first server row is used.
                Dim dr As DataRow = dtserver.Rows(0)
                picurl = dr("url").ToString
                pic12User = dr("PICUSERNAME").ToString
                pic12pwd = dr("PICPASSWORD").ToString
                pic12path = "ftp://" & dr("serveraddr").ToString
                If dr("folderpath").ToString <> "" Then
                    pic12path &= "/" & dr("folderpath").ToString
                End If

                dr = Nothing
            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Attaches the change handlers that have no Handles clause. Until this runs, editing those
    ''' fields updates no total, highlight or flag.
    ''' </summary>
    Public Overrides Sub Refresh()
        MyBase.Refresh()
        AddHandler cboPaymenttype.SelectedIndexChanged, AddressOf cboPaymenttype_SelectedIndexChanged
        AddHandler txttracking.TextChanged, AddressOf txttracking_TextChanged
        AddHandler txtFilesend.TextChanged, AddressOf txtFilesend_TextChanged


        AddHandler txtshippingcost.TextChanged, AddressOf txtshippingcost_TextChanged
        AddHandler txtshippingcost.KeyUp, AddressOf txtshippingcost_KeyUp
        AddHandler cboprovince.SelectionChangeCommitted, AddressOf cboprovince_SelectionChangeCommitted

    End Sub
    Private Sub txtshippingcost_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)

        ' Clearing the box puts back "0". That assignment raises TextChanged, which recomputes the
        ' total as fee plus zero.
        If txtshippingcost.Text.Trim = "" Then
            txtshippingcost.Text = "0"
            txtshippingcost.SelectAll()
        End If

    End Sub
    Private Sub txtshippingcost_TextChanged(sender As Object, e As EventArgs)
        If txtshippingcost.Text <> "" Then
            ' Both fields must parse as numbers before the total or the flag is updated.
            ' Example: fee 120 plus shipping 50 shows 170.00, and 1500 shows 1,500.00.
            Dim fee As Double
            Dim cost As Double
            If Double.TryParse(txtsumfee.Text, fee) AndAlso Double.TryParse(txtshippingcost.Text, cost) Then
                txttotalcost.Text = (fee + cost).ToString("n2")
                txtshippingcost.BackColor = SystemColors.Info
                txttotalcost.BackColor = SystemColors.Info
                ' The flag is set only when the parsed cost differs from the stored shipping cost.
                ' Typing the stored value back does not clear a flag already set.
                If rd.ShippingCost <> cost Then
                    ChangeFlagRequest = 4
                End If
            End If

        End If
    End Sub
    Private Sub txttracking_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txttracking.KeyUp
        If e.KeyCode = Keys.Enter Then
            ' Hyphens are removed on Enter, so "AB-12-C" becomes "AB12C" before it is compared
            ' with the stored tracking code.
            txttracking.Text = VB.Replace(txttracking.Text.Trim, "-", "")
            ' A blank code never sets the flag or the highlight, and neither is cleared once set.
            If txttracking.Text <> "" And rd.Trackingcode <> txttracking.Text Then
                txttracking.BackColor = SystemColors.Info
                ChangeFlagRequest = 9
            End If

        End If
    End Sub
    Private Sub txttracking_TextChanged(sender As Object, e As EventArgs)
        ' This runs on every keystroke once attached, so the flag can be set before Enter removes
        ' hyphens. Both operands of `And` are evaluated each time.
        If txttracking.Text <> "" And rd.Trackingcode <> txttracking.Text Then
            txttracking.BackColor = SystemColors.Info
            ChangeFlagRequest = 9

        End If
    End Sub

    Private Sub txtFilesend_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtFilesend.KeyUp


        If e.KeyCode = Keys.Enter Then
            ' On Enter the link is trimmed before it is compared with
            ' the stored link. Assigning Text also raises TextChanged.
            txtFilesend.Text = txtFilesend.Text.Trim
            If txtFilesend.Text <> "" And rd.DownloadLink <> txtFilesend.Text Then
                txtFilesend.BackColor = SystemColors.Info
                ChangeFlagRequest = 10
            End If

        End If

    End Sub
    Private Sub txtFilesend_TextChanged(sender As Object, e As EventArgs)

        ' This is the same check as on Enter, but without trimming. Trailing spaces therefore
        ' count as a difference until Enter trims them.
        If txtFilesend.Text <> "" And rd.DownloadLink <> txtFilesend.Text Then
            txtFilesend.BackColor = SystemColors.Info
            ChangeFlagRequest = 10

        End If
    End Sub

End Class
