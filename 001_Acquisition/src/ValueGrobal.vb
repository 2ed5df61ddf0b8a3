''' <summary>
''' Shared enumerations and module-wide properties for the acquisition code. ActionTran numbers
''' budget transactions 1 to 14, and combined kinds such as SlashForecastSlashActual get their own
''' sequential values, so they cannot be formed by combining others bitwise. Forms and OperatorSQL
''' start at 0, CateAction at 40 and the rest at 1, which matters wherever these values are stored
''' or compared as integers. The Get properties live on the module, so all code reads and replaces
''' the same filter text, process state and lookup DataTables, each Nothing until assigned.
''' </summary>
Module ValueGrobal
    Public Enum ActionTran As Integer
        AddBud = 1
        CutBud = 2
        TranBud = 3
        ReceiveBud = 4
        SlashForecast = 5
        SlashActual = 6
        RollAdd = 7
        RollCut = 8
        RollTran = 9
        RollReceive = 10
        RollForecast = 11
        RollActual = 12
        SlashForecastSlashActual = 13
        RollForecastSlashActual = 14
    End Enum
    Public Enum CateAction As Integer
        BibPrecate = 40
        ItemPrecate = 41
    End Enum

#Region "ขอบเขตการบรรณียกรณ์"
    Public Enum Forms As Integer
        Edit = 0
        Create = 1
        View = 2
    End Enum

    Public Enum SlashType As Integer
        Preview = 1
        Slash = 2
    End Enum
#End Region
#Region "ประกาศค่าค้นหา Search"
    Public Enum SearchBG As Integer
        All = 1
        Budget = 2
        BudgetUnit = 3
    End Enum
    Public Enum keyvalue As Integer
        Name = 1
        Author = 2
        ISN = 3
    End Enum
    Public Enum OperatorSQL As Integer
        Equal = 0
        Likes = 1
    End Enum

    Public Property GetFilter As String

    Public Property GetComplete As DataTable
    Public Property GetBudget As DataTable
    Public Property GetSetType As DataTable
    Public Property GetAcqStatus As DataTable
    Public Property GetLangcode As DataTable
    Public Property GetCreateOfficer As DataTable
    Public Property GetLocation As DataTable
    Public Property GetVendor As DataTable
    Public Property GetPublisher As DataTable
    Public Property GetSuggestionperson As DataTable
    Public Property GetProcessState As String
    Public Property GetProcessActive As DataTable
#End Region
#Region ""
    Public Enum defButton As Integer
        Yes = 1
        No = 2
        Cancel = 3
        Detail = 4
        YesDetail = 5
        NoDetail = 6
        CancelDetail = 7
        YesCancelDetail = 8
    End Enum
#End Region

End Module
