Imports System.Data.SqlClient
Imports System.Web

'進度狀態
Enum ProcessStatus
    '未採購
    NPurchasing = 0
    '已上網查詢
    CkInfo = 1
    '採購中
    CPurchasing = 907
    ''' <summary>
    ''' The explicit values set each member's number, not declaration order, so 2 follows 907.
    ''' </summary>
    WaitforACQ = 2
End Enum

Public Enum acqSort
    Defaultvalue = 0
    titleauthor = 1
    actdate = 2
    publisher = 3
End Enum
