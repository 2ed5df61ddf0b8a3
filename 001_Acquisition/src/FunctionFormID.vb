''' <summary>
''' Keeps the current user's ID, copied once from BelsaVik.Member.Users.UserID when the module
''' initializes, and numbers each form 1 to 7. Each function code appends a letter to its form's
''' number, so form 5's first code is "5A" and form 4's second is "4B". The codes are built at
''' initialization, so reassigning a form number later leaves them unchanged.
''' </summary>
Module FunctionFormID
    Public P_UserID As String = BelsaVik.Member.Users.UserID

#Region "frmFastAcqNew"
    Public _frmFastAcqNew As Integer = 1
    Public Fu_SetSHowColumn As String = _frmFastAcqNew & "A"
#End Region
#Region "DlgCreateRecord"
    Public _DlgCreateRecord As Integer = 2
    Public Fu_CreateRecord As String = _DlgCreateRecord & "A"
#End Region
#Region "DlgImportFile"
    Public _DlgImportFile As Integer = 3
    Public Fu_ImportFile As String = _DlgImportFile & "A"
#End Region
#Region "DlgDupDetail"
    Public _DlgDupDetail As Integer = 4
    Public Fu_dgvfiltersearch As String = _DlgDupDetail & "A"
    Public Fu_Worksheet As String = _DlgDupDetail & "B"
#End Region
#Region "FrmSetBudget"
    Public _FrmSetBudget As Integer = 5
    Public Fu_LoadBudget As String = _FrmSetBudget & "A"
#End Region
#Region "DlgManageBudget"
    Public _DlgManageBudget As Integer = 6
    Public Fu_BtSave_Click As String = _DlgManageBudget & "A"
#End Region

#Region "DlgManageUnit"
    Public _DlgManageUnit As Integer = 7
    Public Fu_GetUnitByBudget As String = _DlgManageUnit & "A"
#End Region

End Module
