Imports Oracle.ManagedDataAccess.Client

''' <summary>
''' The loan rules (lib_ptpolicy): the loan period in days or hours, renewals, holds and blocking
''' days of each patron type for each item class at each branch, edited in FrmPOCirAddCirpolicy.
''' Deleting a rule removes its row.
''' </summary>
Public Class UcPOCirPolicy
    Inherits UcPOCirRules

    Protected Overrides Function RuleQuery() As String
        Return "select a.locationid, l.locationnamethai, a.pttypeid, p.pttypenamethai, a.itemclassid, i.itemclassname, a.cirperiod, a.cirperiodtype, a.maxoccup, a.maxrenewalborrowing, a.maxhold, a.maxdayblock, a.renewdaybeforedue, a.defaultduedate, a.fine, a.maxfine, a.grace, a.maxfinegrace from lib_ptpolicy a, lib_location l, lib_pttype p, lib_itemclass i where a.locationid = l.locationid and a.pttypeid = p.pttypeid and a.itemclassid = i.itemclassid and a.cirperiod is not null"
    End Function

    Protected Overrides Function RuleColumns() As String(,)
        Return {{"itemclassname", "ประเภททรัพยากร"}, {"cirperiod", "ระยะเวลายืม"}, {"maxrenewalborrowing", "ยืมต่อสูงสุด"}, {"maxhold", "จองสูงสุด"},
                {"maxdayblock", "ระงับสูงสุด (วัน)"}, {"renewdaybeforedue", "ยืมต่อก่อนครบกำหนด (วัน)"}, {"defaultduedate", "วันครบกำหนดส่ง"}}
    End Function

    Protected Overrides Function ShowValue(ByVal column As String, ByVal r As DataRow) As String
        If column = "cirperiod" Then Return r("cirperiod").ToString & " " & Msg(If(r("cirperiodtype").ToString = "1", "ชั่วโมง", "วัน"))
        If column = "defaultduedate" AndAlso r(column).ToString.Length = 8 Then Return BelsaVik.Dates.DateTime.to_ShortDate(r(column).ToString)
        Return MyBase.ShowValue(column, r)
    End Function

    Protected Overrides Function RuleDialog(ByVal mode As OpenMode, ByVal row As DataRow) As Form
        If row Is Nothing Then Return New FrmPOCirAddCirpolicy(mode)
        Return New FrmPOCirAddCirpolicy(mode, row("itemclassid").ToString, row("locationid").ToString, row("pttypeid").ToString)
    End Function

    Protected Overrides Sub DeleteRule(ByVal cmd As OracleCommand, ByVal row As DataRow)
        RunKeyed(cmd, "delete from lib_ptpolicy where locationid = :locationid and pttypeid = :pttypeid and itemclassid = :itemclassid", row, "locationid", "pttypeid", "itemclassid")
    End Sub

    Protected Overrides ReadOnly Property ReportType As String = "CIRPOLICY"
End Class
