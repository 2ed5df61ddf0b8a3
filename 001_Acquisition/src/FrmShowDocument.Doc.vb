' Adds to FrmShowDocument a list of document kinds and a helper that builds the logo image path
' from the folder stored for the Logo group in lib_fileurl.
Imports System.Data.OleDb
Imports BelsaVik
Imports BelsaVik.Database
Partial Public Class FrmShowDocument
    Inherits BelsaVik._inheritForm
#Region "Variable"
    ''' <summary>
    ''' Members take values 0, 1, 2 and so on in declaration order, so inserting or reordering them
    ''' shifts every later value.
    ''' </summary>
    Public Enum Doc
        apv
        order
        quo
        cmp
        thk
        crt
        brc
        clearbrc
        claim
        foruser
        foruserbib
        exaim
        cutbudget
        JRegister
        JExtend
        JCallInvoice
        JClaim
        statorder
        statvendor
        statbudget
        statexamine
        edbtrial
        edbtrialvendor
        edbapvorder
        edborder
        edbapvrenew
        edbrenew
        edbest
        edbtrialest
        edbexamine
        edbpickchoose
        budgettransaction
        vendor
        orderbookfair
        quobookfair
    End Enum
#End Region
#Region "Function"
    Private Function GetPicParameter() As String
        Dim usNSO As String = ""
        Try
            Dim db As New DbExecute
            ' The name match ignores case on both sides.
            strSQL = "select download from lib_fileurl where lower(GROUPNAME)=lower('Logo')"
            usNSO = db.GetResult(strSQL)
            ' A stored folder "D:\pics" yields "D:\pics/logo.jpg".
            Return usNSO & "/logo.jpg"
        Catch ex As Exception
            ' Any failure from the query returns an empty path instead of raising.
            Return ""
        End Try
    End Function
#End Region
End Class
