''' <summary>
''' The symbols of the budget transaction screen's transfer or borrowing tab, as FrmSymbolDesc
''' shows them.
''' </summary>
Public Class FrmHelp
    Inherits FrmSymbolDesc

    Public Enum HelpMode
        Transfer
        Borrowing
    End Enum

    Public Sub New(ByVal mode As HelpMode)
        Select Case mode
            Case HelpMode.Transfer
                Add(My.Resources.FormSearch24, getMessage("ค้นหารายการโอนงบประมาณ"))
                Add(My.Resources.GridTransferBudget24, getMessage("โอนงบประมาณ"))
                Add(My.Resources.Print24x24, getMessage("พิมพ์เอกสารการโอนงบประมาณ"))
                Add(My.Resources.Open24, getMessage("ดาวน์โหลดไฟล์เอกสารแนบ"))
            Case HelpMode.Borrowing
                Add(My.Resources.FormSearch24, getMessage("ค้นหารายการยืมงบประมาณ"))
                Add(My.Resources.GridBorrowBudget24, getMessage("ยืมงบประมาณ"))
                Add(My.Resources.Print24x24, getMessage("พิมพ์เอกสารการยืมงบประมาณ"))
                Add(My.Resources.Open24, getMessage("ดาวน์โหลดไฟล์เอกสารแนบ"))
        End Select
    End Sub
End Class
