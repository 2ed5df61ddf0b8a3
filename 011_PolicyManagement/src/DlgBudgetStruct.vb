' Shows one year's budget structure in a dialog: the constructor puts the year into the group box
' caption, keeps the budget id and status, then has an AcqPolicy fill the note tree and the budget
' tree from one shared image list.
Imports System.Data.OleDb
Imports BelsaVik
Public Class DlgBudgetStruct
    Const FormID As Integer = 135
    Private strSQL As String = ""
    Private objPolicy As New AcqPolicy

    Private _year As String = ""
    Private _status As String = ""
    Private _budgetid As String = ""
    Private _upid As String = ""
    Private _approver As String = ""
    Private _parentUP As String = ""
    Private _unitid As String = ""
    Private _level As Integer = 0
    Private UserID As String = ""
    Private copyflag As String = ""
    Private sumBorrow As Double = 0
    Private borrowFlag As Boolean = False
    Private del_amount As Double = 0


    Public Sub New(year As String, budgetid As Integer, status As String)


        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        grbBudget.Text = MyBase.getMessage("ปีงบประมาณ {0}", New Object() {year})
        ' The integer budget id is stored as text, like the other key fields.
        _budgetid = CStr(budgetid)
        _status = status
        ' Colour settings load first, then the year's budget tree.
        objPolicy.Load_budgetColorSetting(trvNote, imgIcon)
        objPolicy.LoadBudgetStruct(year, _unitid, trvBudget, imgIcon)
    End Sub
End Class
