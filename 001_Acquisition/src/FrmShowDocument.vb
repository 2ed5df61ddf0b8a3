' Builds a print-ready report window for one document type chosen by the caller. The constructor
' loads picture-server settings and the office address, then a Select Case on the Doc value picks
' an RDLC report file under the application's Acquisition\Document folder, sets the envelope and
' attach flags, and hands the caller's DataTable to the matching fill method. The report path can
' vary by UI culture or by organisation code. The window has three tab pages, each holding its own
' ReportViewer, and all three are switched to print layout at the end of construction.
' _PrintStatus exposes an integer counter that callers can set and read, and BodyText turns stored
' letter markup into displayable text.
Imports BelsaVik
Imports BelsaVik.Library

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmShowDocument
    Inherits BelsaVik._inheritForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally makes sure the base form is disposed even if disposing the designer
        ' components throws.
        Try
            ' Components are released only on an explicit Dispose call (disposing True), not
            ' during finalisation, and only if the designer created a container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Runs last so base-class cleanup happens after this form's own components are gone.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmShowDocument))
        Me.tsBtnPrint = New System.Windows.Forms.ToolStripButton()
        Me.tsBtnPrintPreview = New System.Windows.Forms.ToolStripButton()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.ReportViewer1 = New Microsoft.Reporting.WinForms.ReportViewer()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.ReportViewer2 = New Microsoft.Reporting.WinForms.ReportViewer()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.ReportViewer3 = New Microsoft.Reporting.WinForms.ReportViewer()
        Me.printDoc = New System.Drawing.Printing.PrintDocument()
        Me.pnlBackground.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.TabControl1)
        resources.ApplyResources(Me.pnlBackground, "pnlBackground")
        '
        'lblTitle
        '
        resources.ApplyResources(Me.lblTitle, "lblTitle")
        '
        'tsBtnPrint
        '
        Me.tsBtnPrint.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.tsBtnPrint, "tsBtnPrint")
        Me.tsBtnPrint.Name = "tsBtnPrint"
        '
        'tsBtnPrintPreview
        '
        Me.tsBtnPrintPreview.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.tsBtnPrintPreview, "tsBtnPrintPreview")
        Me.tsBtnPrintPreview.Name = "tsBtnPrintPreview"
        '
        'Panel1
        '
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'ReportViewer1
        '
        resources.ApplyResources(Me.ReportViewer1, "ReportViewer1")
        Me.ReportViewer1.Name = "ReportViewer1"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        resources.ApplyResources(Me.TabControl1, "TabControl1")
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.ReportViewer1)
        resources.ApplyResources(Me.TabPage1, "TabPage1")
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.ReportViewer2)
        resources.ApplyResources(Me.TabPage2, "TabPage2")
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'ReportViewer2
        '
        resources.ApplyResources(Me.ReportViewer2, "ReportViewer2")
        Me.ReportViewer2.Name = "ReportViewer2"
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.ReportViewer3)
        resources.ApplyResources(Me.TabPage3, "TabPage3")
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'ReportViewer3
        '
        resources.ApplyResources(Me.ReportViewer3, "ReportViewer3")
        Me.ReportViewer3.Name = "ReportViewer3"
        '
        'FrmShowDocument
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.Panel1)
        Me.Name = "FrmShowDocument"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Controls.SetChildIndex(Me.Panel1, 0)
        Me.Controls.SetChildIndex(Me.pnlBackground, 0)
        Me.pnlBackground.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    ''' <summary>
    ''' Designer-created controls; toolbar buttons and the PrintDocument are built in
    ''' InitializeComponent alongside the tabbed viewers.
    ''' </summary>
    Friend WithEvents tsBtnPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsBtnPrintPreview As System.Windows.Forms.ToolStripButton
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents printDoc As System.Drawing.Printing.PrintDocument
    ''' <summary>
    ''' One viewer per tab page (TabPage1 to TabPage3); which of them a fill method loads depends on
    ''' that method, but the constructor sets the display mode on all three.
    ''' </summary>
    Private WithEvents ReportViewer1 As Microsoft.Reporting.WinForms.ReportViewer
    Private WithEvents ReportViewer2 As Microsoft.Reporting.WinForms.ReportViewer
    Private WithEvents ReportViewer3 As Microsoft.Reporting.WinForms.ReportViewer

    ''' <summary>
    ''' Business-object helpers created once per form instance by field initialisers, so they
    ''' already exist when the constructor body calls the fill methods.
    ''' </summary>
    Dim objClass As New AcqClass
    Dim objDoc As New AcqDocumentClass
    Dim objQuo As New Quotation
    Dim objPolicy As New Policy
    Dim objBudget As New Budget

    ''' <summary>
    ''' Starts empty; nothing in the constructor assigns it.
    ''' </summary>
    Dim path As String = ""
    Private _doctype As Doc
    ''' <summary>
    ''' These three start empty and are passed to PicParameter.loadFtpPath at the start of the
    ''' constructor, before any fill method runs.
    ''' </summary>
    Dim picPath As String = ""
    Dim picUsername As String = ""
    Dim picPwd As String = ""
    ''' <summary>
    ''' The empty table created here is replaced in the constructor by the result of
    ''' QueryLocationAddress, before the Select Case dispatches to a fill method.
    ''' </summary>
    Dim addressDT As New DataTable

    ''' <summary>
    ''' Fixed Thai label texts, each ending in a space so that text appended to them stays
    ''' separated.
    ''' </summary>
    Dim no As String = "เลขที่ ", subject As String = "เรื่อง ", docto As String = "เรียน "

    ''' <summary>
    ''' Both default to True, but every Case in the constructor assigns both flags explicitly. The
    ''' defaults therefore only survive when the Doc value matches no Case. In every shown Case
    ''' attach ends up False.
    ''' </summary>
    Dim envelope As Boolean = True, attach As Boolean = True
    ''' <summary>
    ''' Set by the constructor's Select Case to the full path of the chosen RDLC file, always before
    ''' the matching fill method is called. It stays empty if no Case matches.
    ''' </summary>
    Dim documentpath As String = ""

    Private _DocNo As String = ""
    Private _DocName As String = ""
    Private _ServerDate As String = ""
    ''' <summary>
    ''' Backing store for _PrintStatus; it is 0 until a caller assigns the property.
    ''' </summary>
    Dim print As Integer = 0
    Dim strSQL As String = ""
    Dim upid As String = ""
    Dim apvdocid As String = ""
    Dim teamid As Integer = 0
    ''' <summary>
    ''' Only assigned by the edbtrialest and edbest cases. Those two cases use the same report file
    ''' and the same fill method, so this value is what differs between them when EDBEstimateDoc
    ''' runs.
    ''' </summary>
    Dim _type As String = "" 'trial, edb
    Dim edbid As String = ""

    ''' <summary>
    ''' The order of steps matters here. InitializeComponent must run first so that the viewers
    ''' exist before any fill method touches them. The picture settings, document type and office
    ''' address are loaded next, so they are in place before the Select Case calls a fill method. If
    ''' docDT is handed to a fill method, what happens for an empty or Nothing table depends on that
    ''' method.
    ''' </summary>
    Public Sub New(ByVal docDT As DataTable, ByVal type As Doc)
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Call PicParameter.loadFtpPath("4", False, picPath, picUsername, picPwd, "")
        ' Stored before the Select Case so the field already holds the document type while the
        ' fill methods run.
        _doctype = type

        ' Loaded once per form; each fill method called below runs after this assignment.
        addressDT = QueryLocationAddress() 'get ที่อยู่สำนักงาน


        ' Dispatches on the document type. Each Case sets the envelope and attach flags, chooses
        ' the RDLC path, then calls one fill method with the caller's table. A type with no Case
        ' gets no report path and no fill call, but the viewers are still set to print layout
        ' below.
        Select Case _doctype
            ' Approval document: the only Case outside the statistics and EDB groups that picks
            ' its report file by culture.
            Case Doc.apv 'ใบอนุมัติ
                envelope = True
                attach = False
                ' An exact string match on the culture setting. For example, "en" selects
                ' RptAPVDocEN.rdlc, while "th" or "en-US" both fall through to RptAPVDoc.rdlc.
                If LocalSettings.Default.SysCulture.ToString = "en" Then
                    documentpath = My.Application.Info.DirectoryPath & "\Acquisition\Document\RptAPVDocEN.rdlc"
                Else
                    documentpath = My.Application.Info.DirectoryPath & "\Acquisition\Document\RptAPVDoc.rdlc"
                End If
                APVDoc(docDT)
            ' Single report file regardless of culture.
            Case Doc.order 'ใบสั่งซื้อ
                envelope = True
                attach = False
                documentpath = My.Application.Info.DirectoryPath & "\Acquisition\Document\RptOrderDoc.rdlc"
                OrderDoc(docDT)
            Case Doc.quo 'ใบแจ้งราคา
                envelope = True
                attach = False
                documentpath = My.Application.Info.DirectoryPath & "\Acquisition\Document\RptQuoDoc.rdlc"
                QuoDoc(docDT)
            ' Cover sheet for orders. The organisation code decides both the report file and which
            ' of the two fill methods runs.
            Case Doc.cmp 'ใบปะหน้าสั่งซื้อ
                envelope = True
                attach = False

                ' ToLower makes the organisation-code match case-insensitive, so any
                ' capitalisation of that code selects the organisation-specific report and fill
                ' method.
                If LibConfig.OrgCode.ToLower = "dorlavex" Then
                    documentpath = My.Application.Info.DirectoryPath & "\Acquisition\Document\RptCMPDocDORLAVEX.rdlc"
                    CMPDocDORLAVEX(docDT)
                Else
                    documentpath = My.Application.Info.DirectoryPath & "\Acquisition\Document\RptCMPDoc.rdlc"
                    CMPDoc(docDT)
                End If
            ' Same organisation-code split as the cover sheet, with its own pair of report files
            ' and fill methods.
            Case Doc.thk 'ใบแจ้งการรับสิ่งของ
                envelope = True
                attach = False

                If LibConfig.OrgCode.ToLower = "dorlavex" Then
                    documentpath = My.Application.Info.DirectoryPath & "\Acquisition\Document\RptTHKDocDORLAVEX.rdlc"
                    THKDocDORLAVEX(docDT)
                Else
                    documentpath = My.Application.Info.DirectoryPath & "\Acquisition\Document\RptTHKDoc.rdlc"
                    THKDoc(docDT)
                End If
            ' Like the two cases above, but with the envelope flag off.
            Case Doc.crt 'ใบแจ้งดำเนินการ

                envelope = False
                attach = False

                If LibConfig.OrgCode.ToLower = "dorlavex" Then
                    documentpath = My.Application.Info.DirectoryPath & "\Acquisition\Document\RptCrtDocDORLAVEX.rdlc"
                    CRTDocDORLAVEX(docDT)
                Else
                    documentpath = My.Application.Info.DirectoryPath & "\Acquisition\Document\RptCrtDoc.rdlc"
                    CRTDoc(docDT)
                End If
            ' Both the responsibility record and its clearing form have the envelope flag off and
            ' use separate reports and fill methods.
            Case Doc.brc 'ใบบันทึกความรับผิดชอบ
                envelope = False
                attach = False
                documentpath = My.Application.Info.DirectoryPath & "\Acquisition\Document\RptBrcDoc.rdlc"
                BRCDoc(docDT)
            Case Doc.clearbrc
                envelope = False
                attach = False
                documentpath = My.Application.Info.DirectoryPath & "\Acquisition\Document\RptClearBrc.rdlc"
                ClearBRCDoc(docDT)
            Case Doc.claim 'ใบแจ้งว่ามี claim
                envelope = True
                attach = False
                documentpath = My.Application.Info.DirectoryPath & "\Acquisition\Document\RptClaimDoc.rdlc"
                ClaimDoc(docDT)
            ' foruser and foruserbib share the same comment but use different report files and
            ' different fill methods.
            Case Doc.foruser 'ใบแจ้งการเลือกรายการหนังสือ กรณี User
                envelope = True
                attach = False
                documentpath = My.Application.Info.DirectoryPath & "\Acquisition\Document\RptForUser.rdlc"
                ForUserDoc(docDT)
            Case Doc.foruserbib 'ใบแจ้งการเลือกรายการหนังสือ กรณี User
                envelope = True
                attach = False
                documentpath = My.Application.Info.DirectoryPath & "\Acquisition\Document\RptForUserBib.rdlc"
                ForUserBibDoc(docDT)
            Case Doc.exaim 'ใบบันทึกการตรวจรับสิ่งของ (การตรวจรับ)
                envelope = False
                attach = False
                documentpath = My.Application.Info.DirectoryPath & "\Acquisition\Document\RptExaim.rdlc"
                ExaimDoc(docDT)
            ' Budget-cut record; envelope off.
            Case Doc.cutbudget 'ใบบันทึกตัดงบประมาณ
                envelope = False
                attach = False
                documentpath = My.Application.Info.DirectoryPath & "\Acquisition\Document\RptCutBudget.rdlc"
                CutBudgetDoc(docDT)
            ' The three J cases each have their own Srl report file and a fill method of the same
            ' name, all with the envelope flag on.
            Case Doc.JRegister
                envelope = True
                attach = False
                documentpath = My.Application.Info.DirectoryPath & "\Acquisition\Document\RptSrlRegister.rdlc"
                JRegister(docDT)
            Case Doc.JCallInvoice
                envelope = True
                attach = False
                documentpath = My.Application.Info.DirectoryPath & "\Acquisition\Document\RptSrlCallInvoice.rdlc"
                JCallInvoice(docDT)
            Case Doc.JExtend
                envelope = True
                attach = False
                documentpath = My.Application.Info.DirectoryPath & "\Acquisition\Document\RptSrlExtend.rdlc"
                JExtend(docDT)
            ' Statistics cases from here down turn the envelope flag off and choose an EN report
            ' file when the culture is exactly "en".
            Case Doc.statorder
                envelope = False
                attach = False
                If LocalSettings.Default.SysCulture.ToString = "en" Then
                    documentpath = My.Application.Info.DirectoryPath & "\Acquisition\Document\RptOrderStatistic1EN.rdlc"
                Else
                    documentpath = My.Application.Info.DirectoryPath & "\Acquisition\Document\RptOrderStatistic1.rdlc"
                End If
                StatOrderDoc(docDT)
            Case Doc.statvendor 'สถิติสั่งซื้อ เป็นรายชื่อบริษัท
                envelope = False
                attach = False
                If LocalSettings.Default.SysCulture.ToString = "en" Then
                    documentpath = My.Application.Info.DirectoryPath & "\Acquisition\Document\RptVendorStatisticEN.rdlc"
                Else
                    documentpath = My.Application.Info.DirectoryPath & "\Acquisition\Document\RptVendorStatistic.rdlc"
                End If
                StatVendorDoc(docDT)
            Case Doc.statbudget 'สถิติแหล่งงบประมาณ
                envelope = False
                attach = False
                If LocalSettings.Default.SysCulture.ToString = "en" Then
                    documentpath = My.Application.Info.DirectoryPath & "\Acquisition\Document\RptBudgetStatisticEN.rdlc"
                Else
                    documentpath = My.Application.Info.DirectoryPath & "\Acquisition\Document\RptBudgetStatistic.rdlc"
                End If
                StatBudgetDoc(docDT)
            Case Doc.statexamine
                envelope = False
                attach = False
                If LocalSettings.Default.SysCulture.ToString = "en" Then
                    documentpath = My.Application.Info.DirectoryPath & "\Acquisition\Document\RptExamineStatistic.rdlc"
                Else
                    documentpath = My.Application.Info.DirectoryPath & "\Acquisition\Document\RptExamineStatistic.rdlc"
                End If
                StatExamineDoc(docDT)
            ' From here the EDB cases keep the culture check, but each names the same report file
            ' in both branches.
            Case Doc.edbtrial 'แต่ละเดือน รายการหนังสือเข้าใหม่ที่ทดลองสั่ง
                envelope = False
                attach = False
                If LocalSettings.Default.SysCulture.ToString = "en" Then
                    documentpath = My.Application.Info.DirectoryPath & "\Acquisition\Document\RptEDBTrial.rdlc"
                Else
                    documentpath = My.Application.Info.DirectoryPath & "\Acquisition\Document\RptEDBTrial.rdlc"
                End If
                EDBTrialDoc(docDT)

            Case Doc.edbtrialvendor
                envelope = True
                attach = False
                If LocalSettings.Default.SysCulture.ToString = "en" Then
                    documentpath = My.Application.Info.DirectoryPath & "\Acquisition\Document\RptEDBVDTrial.rdlc"
                Else
                    documentpath = My.Application.Info.DirectoryPath & "\Acquisition\Document\RptEDBVDTrial.rdlc"
                End If
                EDBTrialVendorDoc(docDT)

            Case Doc.edbapvorder 'เสนอขออนุมัติการสั่งซื้อ
                envelope = False
                attach = False
                If LocalSettings.Default.SysCulture.ToString = "en" Then
                    documentpath = My.Application.Info.DirectoryPath & "\Acquisition\Document\RptEDBApvOrder.rdlc"
                Else
                    documentpath = My.Application.Info.DirectoryPath & "\Acquisition\Document\RptEDBApvOrder.rdlc"
                End If
                EDBApproveOrderDoc(docDT)
            Case Doc.edborder 'สำหรับพิมพ์บรรณนานุกรม ส. 14
                envelope = True
                attach = False
                If LocalSettings.Default.SysCulture.ToString = "en" Then
                    documentpath = My.Application.Info.DirectoryPath & "\Acquisition\Document\RptEDBOrder.rdlc"
                Else
                    documentpath = My.Application.Info.DirectoryPath & "\Acquisition\Document\RptEDBOrder.rdlc"
                End If
                EDBOrderDoc(docDT)
            ' Both renewal cases call EDBRenewalDoc and differ only in the report file chosen.
            Case Doc.edbapvrenew
                envelope = True
                attach = False
                If LocalSettings.Default.SysCulture.ToString = "en" Then
                    documentpath = My.Application.Info.DirectoryPath & "\Acquisition\Document\RptEDBApvRenewal.rdlc"
                Else
                    documentpath = My.Application.Info.DirectoryPath & "\Acquisition\Document\RptEDBApvRenewal.rdlc"
                End If
                EDBRenewalDoc(docDT)
            Case Doc.edbrenew
                envelope = True
                attach = False
                If LocalSettings.Default.SysCulture.ToString = "en" Then
                    documentpath = My.Application.Info.DirectoryPath & "\Acquisition\Document\RptEDBRenewal.rdlc"
                Else
                    documentpath = My.Application.Info.DirectoryPath & "\Acquisition\Document\RptEDBRenewal.rdlc"
                End If
                EDBRenewalDoc(docDT)
            Case Doc.edbexamine
                envelope = False
                attach = False
                If LocalSettings.Default.SysCulture.ToString = "en" Then
                    documentpath = My.Application.Info.DirectoryPath & "\Acquisition\Document\RptEDBExaim.rdlc"
                Else
                    documentpath = My.Application.Info.DirectoryPath & "\Acquisition\Document\RptEDBExaim.rdlc"
                End If
                EDBExaimDoc(docDT)
            ' edbtrialest and edbest share RptEDBComment.rdlc and EDBEstimateDoc. They are told
            ' apart only by _type being set to "trial" or "edb" before the call.
            Case Doc.edbtrialest
                envelope = False
                attach = False
                If LocalSettings.Default.SysCulture.ToString = "en" Then
                    documentpath = My.Application.Info.DirectoryPath & "\Acquisition\Document\RptEDBComment.rdlc"
                Else
                    documentpath = My.Application.Info.DirectoryPath & "\Acquisition\Document\RptEDBComment.rdlc"
                End If
                _type = "trial"
                EDBEstimateDoc(docDT)
            Case Doc.edbest
                envelope = False
                attach = False
                If LocalSettings.Default.SysCulture.ToString = "en" Then
                    documentpath = My.Application.Info.DirectoryPath & "\Acquisition\Document\RptEDBComment.rdlc"
                Else
                    documentpath = My.Application.Info.DirectoryPath & "\Acquisition\Document\RptEDBComment.rdlc"
                End If
                _type = "edb"
                EDBEstimateDoc(docDT)

            Case Doc.edbpickchoose
                envelope = True
                attach = False
                If LocalSettings.Default.SysCulture.ToString = "en" Then
                    documentpath = My.Application.Info.DirectoryPath & "\Acquisition\Document\RptEDBPickChoose.rdlc"
                Else
                    documentpath = My.Application.Info.DirectoryPath & "\Acquisition\Document\RptEDBPickChoose.rdlc"
                End If
                EDBPickChooseDoc(docDT)

            ' Budget transaction listing; envelope off.
            Case Doc.budgettransaction
                envelope = False
                attach = False
                If LocalSettings.Default.SysCulture.ToString = "en" Then
                    documentpath = My.Application.Info.DirectoryPath & "\Acquisition\Document\RptTransaction.rdlc"
                Else
                    documentpath = My.Application.Info.DirectoryPath & "\Acquisition\Document\RptTransaction.rdlc"
                End If
                TransactionDoc(docDT)
            Case Doc.JClaim
                envelope = True
                attach = False
                documentpath = My.Application.Info.DirectoryPath & "\Acquisition\Document\RptSrlClaim.rdlc"
                JClaim(docDT)
            Case Doc.vendor 'ชื่อบริษัท
                envelope = False
                attach = False
                documentpath = My.Application.Info.DirectoryPath & "\Acquisition\Document\RptVendor.rdlc"
                VendorDoc(docDT)

            ' Both bookfair cases turn the envelope flag on and have their own report files and
            ' fill methods.
            Case Doc.orderbookfair 'ใบสั่งซื้อ หนังสือนำเข้า
                envelope = True
                attach = False
                documentpath = My.Application.Info.DirectoryPath & "\Acquisition\Document\RptOrderBookfairDoc.rdlc"
                OrderBookFairDoc(docDT)
            Case Doc.quobookfair 'ใบแจ้งราคา หนังสือนำเข้า
                envelope = True
                attach = False
                documentpath = My.Application.Info.DirectoryPath & "\Acquisition\Document\RptQuoBookfairDoc.rdlc"
                QuoBookfairDoc(docDT)

        End Select

        ' Runs after the Select Case, so every viewer opens in print layout whichever one the fill
        ' method loaded, including when no Case matched.
        ReportViewer1.SetDisplayMode(Microsoft.Reporting.WinForms.DisplayMode.PrintLayout)
        ReportViewer2.SetDisplayMode(Microsoft.Reporting.WinForms.DisplayMode.PrintLayout)
        ReportViewer3.SetDisplayMode(Microsoft.Reporting.WinForms.DisplayMode.PrintLayout)

    End Sub

    ''' <summary>
    ''' Read/write access to the print field. The form never changes the value itself after
    ''' construction, so it holds whatever a caller last assigned, or 0.
    ''' </summary>
    Public Property _PrintStatus() As Integer
        Get
            Return print
        End Get
        Set(ByVal value As Integer)
            print = value
        End Set
    End Property

    ''' <summary>
    ''' A stored letter body as shown: each "<br>" becomes CR LF and each "<tab>" eight tab
    ''' characters; a backslash stored in the body is kept as it is.
    ''' </summary>
    Private Shared Function BodyText(ByVal body As String) As String
        ' Two replacements applied in order: first "<br>", then "<tab>". For example,
        ' "A<br><tab>B" becomes "A", a CR LF pair, eight tab characters, then "B". A "<tab>" with
        ' no "<br>" nearby still becomes eight tabs.
        Return Replace(Replace(body, "<br>", vbCrLf), "<tab>", StrDup(8, vbTab))
    End Function

End Class
