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

Public Module AcqEnum

Public Enum acqSort
    Defaultvalue = 0
    titleauthor = 1
    actdate = 2
    publisher = 3
End Enum

''' <summary>
''' lib_acqitem.processid of an item on its way to an order: 301 once its budget is checked, 304
''' once its approval order is approved and it waits for a purchase order.
''' </summary>
Public Enum acqItemStatus
    Verified = 301
    PurchaseOrder = 304
End Enum

''' <summary>
''' lib_acqapproveorder.apporstatus: 2 once the approval order is cancelled.
''' </summary>
Public Enum acqAPPORStatus
    Canceled = 2
End Enum

End Module
