''' <summary>
''' Groups four public structures used as plain data holders: a record-type policy, a process
''' policy, one acquisition record (DataACQ) and a budget (BudgetData). Every member is a public
''' field with no logic. Because they are structures, they copy on assignment, so editing a DataACQ
''' taken from a list or passed ByVal leaves the original unchanged. Most values are strings,
''' including dates, times and flags such as ConFlag, while COMPLETEFLAG is an Integer and CHECK a
''' Boolean; unset strings stay Nothing, numbers 0 and CHECK False. Many codes sit beside a matching
''' name field, as in PRIOID with PRIONAME, and Copy, COVERPRICE, NETPRICE and QUANTITY each have a
''' string twin prefixed with D. BUDGETID is a String in DataACQ but an Integer in BudgetData, so
''' moving it between them needs a conversion, and BudgetData holds each time twice, as in OPENTIME
''' and OPENTIMEFORMATE.
''' </summary>
Public Class ValueType
    Public Structure SetTypePolicy
        Public RecTypeID As String
        Public NameThai As String
        Public NameEng As String
        Public Decription As String
        Public ConFlag As String
        Public PreFlag As String
        Public BudFlag As String
        Public setLeader As String
        Public set008 As String
        Public Neccessary As String
        Public Duplicate As String
    End Structure

    Public Structure ProcessPolicy
        Public ProcessID As String
        Public ProcessName As String
        Public ActiveStatus As String
        Public ORDERID As String
    End Structure

    Public Structure DataACQ
        Public ACQRECTYPEID As String
        Public ACQRECTYPENAME As String
        Public ACQID As Integer
        Public COMPLETEFLAG As Integer
        Public DUPLICATEFLAGDB As String
        Public DUPLICATEFLAGACQ As String
        Public ACQRECCODE As String
        Public PRIOID As Integer
        Public PRIONAME As String
        Public CREATEDATE As String
        Public CREATETIME As String
        Public TITLE As String
        Public AUTHOR As String
        Public ISN As String
        Public LANGCODE As String
        Public LANGCODENAME As String
        Public PUBLISHERID As String
        Public PUBLISHERIDNAME As String
        Public YEAR As String
        Public EDITION As String
        Public UNIT As String
        Public Copy As Integer
        Public DCOPY As String
        Public EXPIREDATE As String
        Public LOCATIONID As String
        Public LOCATIONNAME As String
        Public REASON As String
        Public VDID As String
        Public VDIDNAME As String
        Public COVERPRICE As Decimal
        Public DCOVERPRICE As String
        Public NETPRICE As Decimal
        Public DNETPRICE As String
        Public QUANTITY As Integer
        Public DQUANTITY As String
        Public BUDGETID As String
        Public BUDGETNAME As String
        Public UNITID As String
        Public UNITIDNAME As String
        Public NOTE As String
        Public CREATEOFFICER As String
        Public CREATEOFFICERNAME As String
        Public CLOSEOFFICER As String
        Public CLOSEOFFICERNAME As String
        Public ACQRECSTATUS As String
        Public ACQRECSTATUSNAME As String
        Public USERID As String
        Public USERNAME As String
        Public ORDERNUMBER As String
        Public ORDEREVDPATH As String
        Public INVOICENUMBER As String
        Public INVOICEEVDPATH As String
        Public ACQRECSOURCEID As String
        Public ACQRECSOURCEIDNAME As String
        Public PROCESSID As String
        Public PROCESSNAME As String
        Public CLOSEDATE As String
        Public CLOSETIME As String
        Public RACQBIBID As String
        Public CHECK As Boolean
        Public ACQBIBID As Integer
        Public BIBID As String
    End Structure
#Region "set Budget"
    Public Structure BudgetData
        Public BUDGETID As Integer
        Public BUDGETCODE As String
        Public BUDGETNAME As String
        Public OPENDATE As String
        Public OPENTIME As String
        Public OPENTIMEFORMATE As String
        Public CLOSEDATE As String
        Public CLOSETIME As String
        Public CLOSETIMEFORMATE As String
        Public STATUS As Integer
        Public STATUSNAME As String
    End Structure
#End Region
End Class
