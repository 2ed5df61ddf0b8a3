Imports Oracle.ManagedDataAccess.Client

''' <summary>
''' The most items of each item-class group a patron type may hold at once at each branch
''' (lib_itemclassgrpoccup), edited in FrmPOCirAddMaxOccupGroup; used when parameter grpsumcir is
''' on. Deleting a limit removes the group's row.
''' </summary>
Public Class UcMaxOccupiedGroup
    Inherits UcPOCirRules

    Protected Overrides Function RuleQuery() As String
        Return "select distinct o.locationid, l.locationnamethai, o.pttypeid, p.pttypenamethai, o.grpid, g.grpname, o.maxcirnum" &
               " from lib_itemclassgrpoccup o, lib_itemclassgrp g, lib_location l, lib_pttype p" &
               " where o.grpid = g.grpid and o.locationid = l.locationid and o.pttypeid = p.pttypeid"
    End Function

    Protected Overrides Function RuleColumns() As String(,)
        Return {{"grpname", "กลุ่มประเภททรัพยากร"}, {"maxcirnum", "จำนวนรายการยืมสูงสุด"}}
    End Function

    Protected Overrides Function RuleDialog(ByVal mode As OpenMode, ByVal row As DataRow) As Form
        If row Is Nothing Then Return New FrmPOCirAddMaxOccupGroup(mode)
        Return New FrmPOCirAddMaxOccupGroup(mode, row("grpid").ToString, row("locationid").ToString, row("pttypeid").ToString)
    End Function

    Protected Overrides Sub DeleteRule(ByVal cmd As OracleCommand, ByVal row As DataRow)
        RunKeyed(cmd, "delete from lib_itemclassgrpoccup where grpid = :grpid and locationid = :locationid and pttypeid = :pttypeid", row, "grpid", "locationid", "pttypeid")
    End Sub
End Class
