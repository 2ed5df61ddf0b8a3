''' <summary>
''' The data of the circulation documents (FrmCirDoc, Cirdocument): one table per report, named as
''' the .rdlc datasets under Circulation\Document are, with the text columns the builders fill.
''' </summary>
Public Class dsCir
    Inherits DataSet

    Private Shared ReadOnly schema As String() = {
        "datasetheader:nameL1,nameL2,nameL3,logopath",
        "dtcheckout:no,patroncode,patronname,agencies,title,barcode,officername,locationname,printdate,locationtel,patrontype,duedate,checkoutdate",
        "dtlost:itemid,barcode,title,author,callno,edition,publisher,itemclass1,itemclass2,pubbeyear,patrontype,patroncode,patronname,informofficername,itemprice,duedate,informdate,lostdue",
        "dtCheckoutHis:no,patroncode,patronname,title,barcode,duedate",
        "dtbookdrop:no,patroncode,patronname,title,barcode,callno,officername,printdate,duedate",
        "dtwarningrfine:no,patroncode,patronname,email,mobile,itemfine,patrontype,title,callno,barcode,printdate,duedate,returndate",
        "dtwarninglost:no,patroncode,patronname,email,mobile,patrontype,title,callno,barcode,printdate,informdate",
        "dtwarningoverdue:no,patroncode,patronname,email,mobile,patrontype,title,callno,barcode,printdate,duedate,claimtimes,dayOverdue",
        "dtdd:no,usercode,patronname,barcode,title,ddlocname,fee,ddreqgrpid,printdate,checkoutdate,duedate,depositstatus,depositremaining",
        "dtddlist:no,barcode,title,callno,usercode,patronname,printdate",
        "dtintransit:no,patronname,barcode,title,source,destination,printdate,status",
        "dtrd:id,name,address,district,province,zipcode,tel,requestcode,qrimg"}

    Public Sub New()
        DataSetName = "dsCir"
        For Each t In schema
            Dim parts = t.Split(":"c)
            Dim table = Tables.Add(parts(0))
            For Each c In parts(1).Split(","c)
                table.Columns.Add(c, If(c = "qrimg", GetType(Byte()), GetType(String)))
            Next
        Next
    End Sub
End Class
