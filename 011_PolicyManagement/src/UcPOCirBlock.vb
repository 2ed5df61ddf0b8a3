Imports Oracle.ManagedDataAccess.Client

''' <summary>
''' The blocks checked at loan time (lib_checkblock): which block codes (lib_blockcode) stop each
''' patron type at each branch, and whether staff may override them, edited in FrmPOCirAddBlock.
''' Deleting a rule removes its row.
''' </summary>
Public Class UcPOCirBlock
    Inherits UcPOCirRules

    Protected Overrides Function RuleQuery() As String
        Return "select c.blockid, b.blockdesth, c.locationid, l.locationnamethai, c.pttypeid, p.pttypenamethai, c.overrideflag" &
               " from lib_checkblock c, lib_blockcode b, lib_location l, lib_pttype p" &
               " where c.blockid = b.blockid and c.locationid = l.locationid and c.pttypeid = p.pttypeid"
    End Function

    Protected Overrides Function RuleColumns() As String(,)
        Return {{"blockdesth", "ประเภทการระงับ"}, {"overrideflag", "อนุญาตให้ยกเว้น"}}
    End Function

    Protected Overrides Function ShowValue(ByVal column As String, ByVal r As DataRow) As String
        If column = "overrideflag" Then Return Msg(If(r(column).ToString = "1", "ใช่", "ไม่"))
        Return MyBase.ShowValue(column, r)
    End Function

    Protected Overrides Function RuleDialog(ByVal mode As OpenMode, ByVal row As DataRow) As Form
        If row Is Nothing Then Return New FrmPOCirAddBlock(mode)
        Return New FrmPOCirAddBlock(mode, row("blockid").ToString, row("locationid").ToString, row("pttypeid").ToString, CInt(Val(row("overrideflag").ToString)))
    End Function

    Protected Overrides Sub DeleteRule(ByVal cmd As OracleCommand, ByVal row As DataRow)
        RunKeyed(cmd, "delete from lib_checkblock where blockid = :blockid and locationid = :locationid and pttypeid = :pttypeid", row, "blockid", "locationid", "pttypeid")
    End Sub

    Protected Overrides ReadOnly Property ReportType As String = "BLOCK"
End Class
