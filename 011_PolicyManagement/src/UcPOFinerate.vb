Imports Oracle.ManagedDataAccess.Client

''' <summary>
''' The fine rates (lib_ptpolicy): the fine per day or hour, its ceiling, and the grace-period
''' rate and ceiling of each patron type for each item class at each branch, edited in
''' FrmPOCirAddFineRate. Deleting a rate clears these four amounts and leaves the loan rule.
''' </summary>
Public Class UcPOFinerate
    Inherits UcPOCirRules

    Protected Overrides Function RuleQuery() As String
        Return "select a.locationid, l.locationnamethai, a.pttypeid, p.pttypenamethai, a.itemclassid, i.itemclassname, a.cirperiod, a.cirperiodtype, a.maxoccup, a.maxrenewalborrowing, a.maxhold, a.maxdayblock, a.renewdaybeforedue, a.defaultduedate, a.fine, a.maxfine, a.grace, a.maxfinegrace from lib_ptpolicy a, lib_location l, lib_pttype p, lib_itemclass i where a.locationid = l.locationid and a.pttypeid = p.pttypeid and a.itemclassid = i.itemclassid and a.fine is not null"
    End Function

    Protected Overrides Function RuleColumns() As String(,)
        Return {{"itemclassname", "ประเภททรัพยากร"}, {"fine", "ค่าปรับ"}, {"maxfine", "ค่าปรับสูงสุด"}, {"grace", "ค่าปรับช่วงผ่อนผัน"}, {"maxfinegrace", "ค่าปรับช่วงผ่อนผันสูงสุด"}}
    End Function

    Protected Overrides Function RuleDialog(ByVal mode As OpenMode, ByVal row As DataRow) As Form
        If row Is Nothing Then Return New FrmPOCirAddFineRate(mode)
        Return New FrmPOCirAddFineRate(mode, row("itemclassid").ToString, row("locationid").ToString, row("pttypeid").ToString)
    End Function

    Protected Overrides Sub DeleteRule(ByVal cmd As OracleCommand, ByVal row As DataRow)
        RunKeyed(cmd, "update lib_ptpolicy set fine = null, maxfine = null, grace = null, maxfinegrace = null where locationid = :locationid and pttypeid = :pttypeid and itemclassid = :itemclassid", row, "locationid", "pttypeid", "itemclassid")
    End Sub

    Protected Overrides ReadOnly Property ReportType As String = "FINERATE"
End Class
