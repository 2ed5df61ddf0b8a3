' The document tabs of FrmCompliment (gift requests) and FrmThanks (thank-you letters), on AcqPage.
Imports BelsaVik
Imports BelsaVik.Database

''' <summary>
''' Gift request letters (lib_acqcmpdoc) with their titles: the waiting ones (not sent) are printed
''' and recorded as sent (FrmSendDoc); the history shows every letter.
''' </summary>
Public Class UcComplimentDocument
    Inherits AcqPage
    Private ReadOnly objCompliment As New Compliment
    Private ReadOnly sendflag As String

    Public Sub New()
        Me.New("หนังสือขออภินันทนาการที่รอส่ง", "0")
        AddButton("บันทึกการส่ง", My.Resources.Send_Mail24x24, AddressOf SendDocument)
        Refresh()
    End Sub

    Protected Sub New(ByVal title As String, ByVal sendflag As String)
        MyBase.New(title)
        Me.sendflag = sendflag
        Columns(dgvList, "cmpid|Document id", "cmpno|Letter no.", "createdate|Created", "vdname|To", "cmpsubject|Subject", "sendflag|Sent", "senddate|Sent on")
        Columns(dgvDetail, "itemtitle|Title / author", "sgisbn|ISBN", "publisher|Publisher", "sgyear|Year", "sgquantity|Copies")
        AddButton("พิมพ์", My.Resources.Print24x24, AddressOf PrintDocument)
    End Sub

    Protected Overrides Function QueryList(ByVal keyword As String) As DataTable
        Return Filter(objCompliment.ComplimentDocument("", "", "", sendflag), keyword, "cmpno", "vdname", "cmpsubject")
    End Function

    Protected Overrides Function QueryDetail(ByVal row As DataRow) As DataTable
        Return New DbExecute().GetRows(objCompliment.ComplimentResource(CLng(row("cmpid")).ToString))
    End Function

    Private Sub PrintDocument(ByVal sender As Object, ByVal e As EventArgs)
        If Current Is Nothing Then Exit Sub
        Dim dt As DataTable = New AcqDocumentClass().GetDocument("cmp", "", True, Current("cmpid").ToString, "", 0, "", acqSort.Defaultvalue)
        Dim frm As New FrmShowDocument(dt, FrmShowDocument.Doc.cmp)
        frm.ShowDialog()
    End Sub

    Private Sub SendDocument(ByVal sender As Object, ByVal e As EventArgs)
        If Current Is Nothing Then Exit Sub
        If New FrmSendDoc(QueryDetail(Current), Current("cmpid").ToString, "cmp").ShowDialog() = DialogResult.OK Then Reload()
    End Sub
End Class

''' <summary>
''' Every gift request letter, sent or not.
''' </summary>
Public Class UcComplimentHistory
    Inherits UcComplimentDocument

    Public Sub New()
        MyBase.New("ประวัติหนังสือขออภินันทนาการ", "")
        Refresh()
    End Sub
End Class

''' <summary>
''' Thank-you letters (lib_acqthkdoc) for gifts received, with their titles: the waiting ones (not
''' sent) are printed and recorded as sent (FrmSendDoc); UcThanksDocument shows every letter.
''' </summary>
Public Class UcComplimentForTHKDocument
    Inherits AcqPage
    Private ReadOnly objCompliment As New Compliment
    Private ReadOnly sendflag As String

    Public Sub New()
        Me.New("หนังสือขอบคุณที่รอส่ง", "0")
        AddButton("บันทึกการส่ง", My.Resources.Send_Mail24x24, AddressOf SendDocument)
        Refresh()
    End Sub

    Protected Sub New(ByVal title As String, ByVal sendflag As String)
        MyBase.New(title)
        Me.sendflag = sendflag
        Columns(dgvList, "thkid|Document id", "thkno|Letter no.", "createdate|Created", "vdname|To", "thksubject|Subject", "sendflag|Sent", "senddate|Sent on")
        Columns(dgvDetail, "itemtitle|Title / author", "sgisbn|ISBN", "publisher|Publisher", "sgyear|Year", "sgquantity|Copies")
        AddButton("พิมพ์", My.Resources.Print24x24, AddressOf PrintDocument)
    End Sub

    Protected Overrides Function QueryList(ByVal keyword As String) As DataTable
        Dim dt As DataTable = objCompliment.ThanksDocument("", "", "", sendflag)
        If dt Is Nothing Then Return New DataTable
        dt = Filter(dt, keyword, "thkno", "vdname", "thksubject")
        Return dt.DefaultView.ToTable(True, "thkid", "thkno", "createdate", "vdname", "thksubject", "sendflag", "senddate")
    End Function

    Protected Overrides Function QueryDetail(ByVal row As DataRow) As DataTable
        Dim dt As DataTable = objCompliment.ThanksDocument(row("thkid").ToString)
        If dt Is Nothing Then Return Nothing
        If Not dt.Columns.Contains("publisher") Then dt.Columns.Add("publisher", GetType(String), "vdname")
        Return dt
    End Function

    Private Sub PrintDocument(ByVal sender As Object, ByVal e As EventArgs)
        If Current Is Nothing Then Exit Sub
        Dim dt As DataTable = New AcqDocumentClass().GetDocument("thk", "", True, Current("thkid").ToString, "", 0, "", acqSort.Defaultvalue)
        Dim frm As New FrmShowDocument(dt, FrmShowDocument.Doc.thk)
        frm.ShowDialog()
    End Sub

    Private Sub SendDocument(ByVal sender As Object, ByVal e As EventArgs)
        If Current Is Nothing Then Exit Sub
        If New FrmSendDoc(QueryDetail(Current), Current("thkid").ToString, "thk").ShowDialog() = DialogResult.OK Then Reload()
    End Sub
End Class

''' <summary>
''' Every thank-you letter, sent or not.
''' </summary>
Public Class UcThanksDocument
    Inherits UcComplimentForTHKDocument

    Public Sub New()
        MyBase.New("ประวัติหนังสือขอบคุณ", "")
        Refresh()
    End Sub
End Class
