' Form that hands itself back through getForm and, on a button click, loads material types with
' MATTYPEID above zero and ACQFLAG zero, showing a message only when no table comes back.
Imports BelsaVik.Database
Imports System.Data

Public Class FrmDash
    Implements BelsaVik.ItfPolicy
    Dim strSQL As String = ""
    Public ReadOnly Property getForm() As System.Windows.Forms.Form Implements BelsaVik.ItfPolicy.getForm
        Get
            Return Me
        End Get
    End Property

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs)
        strSQL = "select MATTYPEID,MATTYPENAME"
        strSQL &= " from LIB_MATERIALTYPE "
        strSQL &= " where MATTYPEID > 0 "
        strSQL &= " AND ACQFLAG = 0"
        strSQL &= " order by MATTYPENAME"

        Dim o_dbexe As New DbExecute
        ' Empty parameter array, since the query text has no placeholders.
        Dim dt As DataTable = o_dbexe.GetRows(strSQL, New SQLParam() {})
        If dt Is Nothing Then
            MsgBox("Nothing")
        End If
    End Sub
End Class
