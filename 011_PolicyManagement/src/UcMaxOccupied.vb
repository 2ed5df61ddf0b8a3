Imports Oracle.ManagedDataAccess.Client

''' <summary>
''' The most items of each item class a patron type may hold at once at each branch
''' (lib_ptpolicy.maxoccup), edited in FrmPOCirAddMaxOccup; used when parameter grpsumcir is off.
''' Deleting a limit clears it and leaves the loan rule.
''' </summary>
Public Class UcMaxOccupied
    Inherits UcPOCirRules

    Protected Overrides Function RuleQuery() As String
        Return "select a.locationid, l.locationnamethai, a.pttypeid, p.pttypenamethai, a.itemclassid, i.itemclassname, a.cirperiod, a.cirperiodtype, a.maxoccup, a.maxrenewalborrowing, a.maxhold, a.maxdayblock, a.renewdaybeforedue, a.defaultduedate, a.fine, a.maxfine, a.grace, a.maxfinegrace from lib_ptpolicy a, lib_location l, lib_pttype p, lib_itemclass i where a.locationid = l.locationid and a.pttypeid = p.pttypeid and a.itemclassid = i.itemclassid and a.maxoccup is not null"
    End Function

    Protected Overrides Function RuleColumns() As String(,)
        Return {{"itemclassname", "ประเภททรัพยากร"}, {"maxoccup", "จำนวนการยืมสูงสุด"}}
    End Function

    Protected Overrides Function RuleDialog(ByVal mode As OpenMode, ByVal row As DataRow) As Form
        If row Is Nothing Then Return New FrmPOCirAddMaxOccup(mode)
        Return New FrmPOCirAddMaxOccup(mode, row("itemclassid").ToString, row("locationid").ToString, row("pttypeid").ToString)
    End Function

    Protected Overrides Sub DeleteRule(ByVal cmd As OracleCommand, ByVal row As DataRow)
        RunKeyed(cmd, "update lib_ptpolicy set maxoccup = null where locationid = :locationid and pttypeid = :pttypeid and itemclassid = :itemclassid", row, "locationid", "pttypeid", "itemclassid")
    End Sub

    Protected Overrides ReadOnly Property ReportType As String = "CIRPOLICY"
End Class
