''' <summary>
''' Plain data holders with no behavior: ReqItemData carries one requested item's ids, status,
''' process and fee values, and NDDRequestData carries a request's dates, delivery address,
''' logistics, payment and pick-up point fields, all as Friend fields.
''' </summary>
Public Class ReqItemData
    Friend rditemid As String
    Friend page As String
    Friend copynum As String
    Friend feeprice As String
    Friend rdstatus As String
    Friend rdcurrentprocess As String
    Friend ddreqtypeid As String
    Friend requestid As String
    Friend itemid As String
    Friend jmarcid As String
    Friend mattypeid As String
    Friend changeflag As String
    ''' <summary>
    ''' The only non-String field here, so it defaults to 0 when never set.
    ''' </summary>
    Friend actid As Integer
End Class

Public Class NDDRequestData
    ''' <summary>
    ''' The single trailing As String types every name listed, so dates, times and costs are all
    ''' kept as text.
    ''' </summary>
    Friend REQUESTID,
            REQUESTCODE,
            REQUESTDATE,
            REQUESTTIME,
            DELIVERYDATE,
            DELIVERYTIME,
            REQUESTSTATUS,
            RQCURRENTPROCESS,
            ADDRESS,
            PROVINCEID,
            DISTRICTID,
            POSTCODE,
            LOGISTICCOMPID,
            TRACKINGCODE,
            OFFICERNOTE,
            SHIPPINGCOST,
            TOTALCOST,
            PAYMENTSTATUS,
            PAYMENTNOTE,
            PAYMENTEVIDENCEPATH,
            RECEIVEDCOST,
            DOWNLOADLINK,
            SENDFILEEMAIL,
            CREATEOFFICER,
            ACCEPTPAYMENTOFFICER,
            USERID,
            DDTYPEID,
            CPID, REFDOC,
            LOCATIONID, POINTID, POINTNAME, MAPPATH, POINTDELVDATE, POINTDELVTIME, TEL, CHANGEFLAG As String
End Class
