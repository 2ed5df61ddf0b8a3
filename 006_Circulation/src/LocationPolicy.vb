Imports BelsaVik.Database
Imports Oracle.ManagedDataAccess.Client

''' <summary>
''' A location's opening hours for one weekday (lib_locationpolicy, as PolicyManagement's opening
''' hours screen keeps them): day 0 is Sunday, times are HHmmss.
''' </summary>
Public Class LocationPolicy
    Private Const FormID As Integer = 53
    Public Enum eOpenday
        open = 0
        close = 1
    End Enum

    Public Structure sLocationOpenHour
        Public ISOpen As eOpenday
        Public TimeOpen As String
        Public TimeClose As String
        Public TimeReserveOpenCheckout As String
        Public TimeReserveCloseCheckout As String
        Public TimeReserveOpenCheckIn As String
        Public TimeReserveCloseCheckIn As String
        Public JustReturnedHour As String
        Public JustReturnedClose As String
    End Structure

    ''' <summary>
    ''' A weekday with no row, or with holflag 1, is closed; a closed day has open and close times
    ''' "000000".
    ''' </summary>
    Public Shared Function getLocationPolicy(ByVal locationid As String, ByVal dayofweek As Integer) As sLocationOpenHour
        Dim res As New sLocationOpenHour With {.ISOpen = eOpenday.close, .TimeOpen = "000000", .TimeClose = "000000"}
        Dim sql = "select * from lib_locationpolicy where locationid = :locationid and dayofweek = :dayofweek"
        Dim db As New DbExecute
        Dim dt = db.GetRows(sql, New SQLParam(":locationid", locationid, OracleDbType.Varchar2, 100),
                                 New SQLParam(":dayofweek", dayofweek.ToString, OracleDbType.Varchar2, 100))
        If dt Is Nothing Then
            If db.GetError <> "" Then MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 1, "1") & vbNewLine & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return res
        End If
        If dt.Rows.Count = 0 Then Return res
        With dt.Rows(0)
            If .Item("holflag").ToString <> "1" Then res.ISOpen = eOpenday.open
            res.TimeOpen = .Item("timeopen").ToString
            res.TimeClose = .Item("timeclose").ToString
            res.TimeReserveOpenCheckout = .Item("timeopenrcheckout").ToString
            res.TimeReserveCloseCheckout = .Item("timeclosercheckout").ToString
            res.TimeReserveOpenCheckIn = .Item("timeopenrcheckin").ToString
            res.TimeReserveCloseCheckIn = .Item("timeclosercheckin").ToString
            res.JustReturnedHour = .Item("justreturnedhour").ToString
            res.JustReturnedClose = .Item("justreturnedclose").ToString
        End With
        Return res
    End Function
End Class
