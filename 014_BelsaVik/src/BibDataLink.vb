' Exposes each operation of the walaiclm3service SOAP contract as a shared method that forwards
' its arguments unchanged and returns the service's result as is. Every method builds its own
' ServiceSoapClient from the same endpoint configuration name and LMService.NorvilorDorlavexURI,
' so calls share no channel or other state and may come in any order. A successful call closes the
' client before returning. Any exception raised during the call or the close aborts the client and
' is rethrown, so callers see the service's own exception types.
Imports BelsaVik.walaiclm3service
Imports System.ServiceModel

''' <summary>
''' Holds only shared methods and no fields, and each method owns the one client it creates for the
''' length of a single call, so concurrent callers never share a channel.
''' </summary>
Public Class BibDataLink


    ''' <summary>
    ''' Passes bibid, username, acctag, itm and accomLists to the service's AddItem and returns its
    ''' Boolean without checking it, so a False reply reaches the caller as a normal return rather
    ''' than an exception.
    ''' </summary>
    Public Shared Function AddItem(bibid As String, username As String, acctag As String, itm As ItemPart, accomLists As String()) As Boolean

        ' The first argument names an endpoint configuration and the second sets the address
        ' from LMService.NorvilorDorlavexURI, so both the configuration entry and that URI must be
        ' present.
        Dim walaiclmClient As ServiceSoapClient = New ServiceSoapClient("walaiclmsoap365soap", LMService.NorvilorDorlavexURI)

        ' The constructor sits outside the Try, so if it fails, for example because the named
        ' endpoint configuration is absent, the exception propagates directly with no client to
        ' abort; everything from the call through Close is guarded.
        Try
            Dim result As Boolean = walaiclmClient.AddItem(bibid, username, acctag, itm, accomLists)
            ' Close is inside the Try, so if the graceful close itself fails, its exception goes
            ' to the handlers below, the client is aborted, and the result already read on the
            ' line above is discarded.
            walaiclmClient.Close()
            Return result
        Catch ex As FaultException
            ' Abort is used rather than Close because a client whose call threw may be in the
            ' Faulted state, where Close would throw again; Abort releases it at once.
            ' FaultException is caught before CommunicationException because it derives from it,
            ' but all four handlers do the same abort and rethrow, and every method below repeats
            ' this pattern.
            walaiclmClient.Abort()
            Throw ex
        Catch ex1 As CommunicationException
            walaiclmClient.Abort()
            Throw ex1
        Catch ex2 As TimeoutException
            walaiclmClient.Abort()
            Throw ex2
        Catch ex3 As Exception
            walaiclmClient.Abort()
            Throw ex3
        End Try
    End Function

    ''' <summary>
    ''' Returns nothing, so success is known only from the absence of an exception; isnew, bibid and
    ''' ds go to the service untouched, with the DataSet serialized into the request.
    ''' </summary>
    Public Shared Sub AddIndex(isnew As Boolean, bibid As String, ds As DataSet)
        Dim walaiclmClient As ServiceSoapClient = New ServiceSoapClient("walaiclmsoap365soap", LMService.NorvilorDorlavexURI)

        Try
            walaiclmClient.AddIndex(isnew, bibid, ds)
            walaiclmClient.Close()
        Catch ex As FaultException
            walaiclmClient.Abort()
            Throw ex
        Catch ex1 As CommunicationException
            walaiclmClient.Abort()
            Throw ex1
        Catch ex2 As TimeoutException
            walaiclmClient.Abort()
            Throw ex2
        Catch ex3 As Exception
            walaiclmClient.Abort()
            Throw ex3
        End Try
    End Sub

    ''' <summary>
    ''' Returns the service's string verbatim for title, author, isbn, year and edition; nothing
    ''' here trims or checks for empty input, so Nothing or blank values are sent as given.
    ''' </summary>
    Public Shared Function CheckRepeat(title As String, author As String, isbn As String, year As String, edition As String) As String
        Dim walaiclmClient As ServiceSoapClient = New ServiceSoapClient("walaiclmsoap365soap", LMService.NorvilorDorlavexURI)

        Try
            Dim result As String = walaiclmClient.CheckRepeat(title, author, isbn, year, edition)
            walaiclmClient.Close()
            Return result
        Catch ex As FaultException
            walaiclmClient.Abort()
            Throw ex
        Catch ex1 As CommunicationException
            walaiclmClient.Abort()
            Throw ex1
        Catch ex2 As TimeoutException
            walaiclmClient.Abort()
            Throw ex2
        Catch ex3 As Exception
            walaiclmClient.Abort()
            Throw ex3
        End Try
    End Function

    ''' <summary>
    ''' The three ByRef arguments pass straight through to the client's own ByRef parameters, so
    ''' after a successful call isRepeat, BIBID and repeatNote hold the values from the service's
    ''' reply alongside the returned string.
    ''' </summary>
    Public Shared Function CheckMessageRepeat(title As String, author As String, isbn As String, year As String, edition As String, ByRef isRepeat As Boolean, ByRef BIBID As String, ByRef repeatNote As String) As String
        Dim walaiclmClient As ServiceSoapClient = New ServiceSoapClient("walaiclmsoap365soap", LMService.NorvilorDorlavexURI)

        Try
            Dim result As String = walaiclmClient.CheckMessageRepeat(title, author, isbn, year, edition, isRepeat, BIBID, repeatNote)
            walaiclmClient.Close()
            Return result
        Catch ex As FaultException
            walaiclmClient.Abort()
            Throw ex
        Catch ex1 As CommunicationException
            walaiclmClient.Abort()
            Throw ex1
        Catch ex2 As TimeoutException
            walaiclmClient.Abort()
            Throw ex2
        Catch ex3 As Exception
            walaiclmClient.Abort()
            Throw ex3
        End Try
    End Function


    ''' <summary>
    ''' Sends the DataSet ds with username and locationid and returns the service's string result,
    ''' which this method neither parses nor validates.
    ''' </summary>
    Public Shared Function CreateBib(ds As DataSet, username As String, locationid As String) As String
        Dim walaiclmClient As ServiceSoapClient = New ServiceSoapClient("walaiclmsoap365soap", LMService.NorvilorDorlavexURI)

        Try
            Dim result As String = walaiclmClient.CreateBib(ds, username, locationid)
            walaiclmClient.Close()
            Return result
        Catch ex As FaultException
            walaiclmClient.Abort()
            Throw ex
        Catch ex1 As CommunicationException
            walaiclmClient.Abort()
            Throw ex1
        Catch ex2 As TimeoutException
            walaiclmClient.Abort()
            Throw ex2
        Catch ex3 As Exception
            walaiclmClient.Abort()
            Throw ex3
        End Try
    End Function

    ''' <summary>
    ''' Returns the service's Boolean for barcode directly, with no caching, so each call is a fresh
    ''' round trip.
    ''' </summary>
    Public Shared Function ExistBarcode(barcode As String) As Boolean
        Dim walaiclmClient As ServiceSoapClient = New ServiceSoapClient("walaiclmsoap365soap", LMService.NorvilorDorlavexURI)

        Try
            Dim result As Boolean = walaiclmClient.ExistBarcode(barcode)
            walaiclmClient.Close()
            Return result
        Catch ex As FaultException
            walaiclmClient.Abort()
            Throw ex
        Catch ex1 As CommunicationException
            walaiclmClient.Abort()
            Throw ex1
        Catch ex2 As TimeoutException
            walaiclmClient.Abort()
            Throw ex2
        Catch ex3 As Exception
            walaiclmClient.Abort()
            Throw ex3
        End Try
    End Function

    ''' <summary>
    ''' Sends accomList as a string array and returns the DataTable the service builds; an empty or
    ''' Nothing array is forwarded as is.
    ''' </summary>
    Public Shared Function GetAccompany(accomList As String()) As DataTable
        Dim walaiclmClient As ServiceSoapClient = New ServiceSoapClient("walaiclmsoap365soap", LMService.NorvilorDorlavexURI)

        Try
            Dim result As DataTable = walaiclmClient.GetAccompany(accomList)
            walaiclmClient.Close()
            Return result
        Catch ex As FaultException
            walaiclmClient.Abort()
            Throw ex
        Catch ex1 As CommunicationException
            walaiclmClient.Abort()
            Throw ex1
        Catch ex2 As TimeoutException
            walaiclmClient.Abort()
            Throw ex2
        Catch ex3 As Exception
            walaiclmClient.Abort()
            Throw ex3
        End Try
    End Function

    ''' <summary>
    ''' This and the next three methods share one shape, a single bibid string in and one DataTable
    ''' out, and differ only in which service operation they invoke.
    ''' </summary>
    Public Shared Function GetBibBasicInfo(bibid As String) As DataTable
        Dim walaiclmClient As ServiceSoapClient = New ServiceSoapClient("walaiclmsoap365soap", LMService.NorvilorDorlavexURI)

        Try
            Dim result As DataTable = walaiclmClient.GetBibBasicInfo(bibid)
            walaiclmClient.Close()
            Return result
        Catch ex As FaultException
            walaiclmClient.Abort()
            Throw ex
        Catch ex1 As CommunicationException
            walaiclmClient.Abort()
            Throw ex1
        Catch ex2 As TimeoutException
            walaiclmClient.Abort()
            Throw ex2
        Catch ex3 As Exception
            walaiclmClient.Abort()
            Throw ex3
        End Try
    End Function

    Public Shared Function GetCallNoByBib(bibid As String) As DataTable
        Dim walaiclmClient As ServiceSoapClient = New ServiceSoapClient("walaiclmsoap365soap", LMService.NorvilorDorlavexURI)

        Try
            Dim result As DataTable = walaiclmClient.GetCallNoByBib(bibid)
            walaiclmClient.Close()
            Return result
        Catch ex As FaultException
            walaiclmClient.Abort()
            Throw ex
        Catch ex1 As CommunicationException
            walaiclmClient.Abort()
            Throw ex1
        Catch ex2 As TimeoutException
            walaiclmClient.Abort()
            Throw ex2
        Catch ex3 As Exception
            walaiclmClient.Abort()
            Throw ex3
        End Try
    End Function

    Public Shared Function GetDataFromBibid(bibid As String) As DataTable
        Dim walaiclmClient As ServiceSoapClient = New ServiceSoapClient("walaiclmsoap365soap", LMService.NorvilorDorlavexURI)

        Try
            Dim result As DataTable = walaiclmClient.GetDataFromBibid(bibid)
            walaiclmClient.Close()
            Return result
        Catch ex As FaultException
            walaiclmClient.Abort()
            Throw ex
        Catch ex1 As CommunicationException
            walaiclmClient.Abort()
            Throw ex1
        Catch ex2 As TimeoutException
            walaiclmClient.Abort()
            Throw ex2
        Catch ex3 As Exception
            walaiclmClient.Abort()
            Throw ex3
        End Try
    End Function

    Public Shared Function GetItemByBib(bibid As String) As DataTable
        Dim walaiclmClient As ServiceSoapClient = New ServiceSoapClient("walaiclmsoap365soap", LMService.NorvilorDorlavexURI)

        Try
            Dim result As DataTable = walaiclmClient.GetItemByBib(bibid)
            walaiclmClient.Close()
            Return result
        Catch ex As FaultException
            walaiclmClient.Abort()
            Throw ex
        Catch ex1 As CommunicationException
            walaiclmClient.Abort()
            Throw ex1
        Catch ex2 As TimeoutException
            walaiclmClient.Abort()
            Throw ex2
        Catch ex3 As Exception
            walaiclmClient.Abort()
            Throw ex3
        End Try
    End Function

    ''' <summary>
    ''' Forwards barcode and itemid as two separate strings to GetItemExcludeMe and returns its
    ''' DataTable without further filtering.
    ''' </summary>
    Public Shared Function GetItemExcludeMe(barcode As String, itemid As String) As DataTable
        Dim walaiclmClient As ServiceSoapClient = New ServiceSoapClient("walaiclmsoap365soap", LMService.NorvilorDorlavexURI)

        Try
            Dim result As DataTable = walaiclmClient.GetItemExcludeMe(barcode, itemid)
            walaiclmClient.Close()
            Return result
        Catch ex As FaultException
            walaiclmClient.Abort()
            Throw ex
        Catch ex1 As CommunicationException
            walaiclmClient.Abort()
            Throw ex1
        Catch ex2 As TimeoutException
            walaiclmClient.Abort()
            Throw ex2
        Catch ex3 As Exception
            walaiclmClient.Abort()
            Throw ex3
        End Try
    End Function

    ''' <summary>
    ''' Takes no arguments and returns the service's string without converting it to a number,
    ''' leaving any arithmetic to the caller; GetMaxItemid below has the same shape.
    ''' </summary>
    Public Shared Function GetMaxBibid() As String
        Dim walaiclmClient As ServiceSoapClient = New ServiceSoapClient("walaiclmsoap365soap", LMService.NorvilorDorlavexURI)

        Try
            Dim result As String = walaiclmClient.GetMaxBibid()
            walaiclmClient.Close()
            Return result
        Catch ex As FaultException
            walaiclmClient.Abort()
            Throw ex
        Catch ex1 As CommunicationException
            walaiclmClient.Abort()
            Throw ex1
        Catch ex2 As TimeoutException
            walaiclmClient.Abort()
            Throw ex2
        Catch ex3 As Exception
            walaiclmClient.Abort()
            Throw ex3
        End Try
    End Function

    Public Shared Function GetMaxItemid() As String
        Dim walaiclmClient As ServiceSoapClient = New ServiceSoapClient("walaiclmsoap365soap", LMService.NorvilorDorlavexURI)

        Try
            Dim result As String = walaiclmClient.GetMaxItemid()
            walaiclmClient.Close()
            Return result
        Catch ex As FaultException
            walaiclmClient.Abort()
            Throw ex
        Catch ex1 As CommunicationException
            walaiclmClient.Abort()
            Throw ex1
        Catch ex2 As TimeoutException
            walaiclmClient.Abort()
            Throw ex2
        Catch ex3 As Exception
            walaiclmClient.Abort()
            Throw ex3
        End Try
    End Function

    ''' <summary>
    ''' The server time arrives as a string, not a DateTime, so its format and any parsing rest with
    ''' the caller.
    ''' </summary>
    Public Shared Function GetServerDateTime() As String
        Dim walaiclmClient As ServiceSoapClient = New ServiceSoapClient("walaiclmsoap365soap", LMService.NorvilorDorlavexURI)

        Try
            Dim result As String = walaiclmClient.GetServerDateTime()
            walaiclmClient.Close()
            Return result
        Catch ex As FaultException
            walaiclmClient.Abort()
            Throw ex
        Catch ex1 As CommunicationException
            walaiclmClient.Abort()
            Throw ex1
        Catch ex2 As TimeoutException
            walaiclmClient.Abort()
            Throw ex2
        Catch ex3 As Exception
            walaiclmClient.Abort()
            Throw ex3
        End Try
    End Function

    ''' <summary>
    ''' pageno and rowperpage go to the service without range checks or adjustment, and no paging
    ''' happens here, so the returned table is exactly what the service sends for that request.
    ''' </summary>
    Public Shared Function SearchKeyword(locationid As String, keyword As String, searchtype As String, pageno As Integer, rowperpage As Integer) As DataTable
        Dim walaiclmClient As ServiceSoapClient = New ServiceSoapClient("walaiclmsoap365soap", LMService.NorvilorDorlavexURI)

        Try
            Dim result As DataTable = walaiclmClient.SearchKeyword(locationid, keyword, searchtype, pageno, rowperpage)
            walaiclmClient.Close()
            Return result
        Catch ex As FaultException
            walaiclmClient.Abort()
            Throw ex
        Catch ex1 As CommunicationException
            walaiclmClient.Abort()
            Throw ex1
        Catch ex2 As TimeoutException
            walaiclmClient.Abort()
            Throw ex2
        Catch ex3 As Exception
            walaiclmClient.Abort()
            Throw ex3
        End Try
    End Function

    ''' <summary>
    ''' Takes the same locationid, keyword and searchtype as SearchKeyword but no paging arguments,
    ''' and returns the service's Integer unchanged.
    ''' </summary>
    Public Shared Function SearchKeywordTotal(locationid As String, keyword As String, searchtype As String) As Integer
        Dim walaiclmClient As ServiceSoapClient = New ServiceSoapClient("walaiclmsoap365soap", LMService.NorvilorDorlavexURI)

        Try
            Dim result As Integer = walaiclmClient.SearchKeywordTotal(locationid, keyword, searchtype)
            walaiclmClient.Close()
            Return result
        Catch ex As FaultException
            walaiclmClient.Abort()
            Throw ex
        Catch ex1 As CommunicationException
            walaiclmClient.Abort()
            Throw ex1
        Catch ex2 As TimeoutException
            walaiclmClient.Abort()
            Throw ex2
        Catch ex3 As Exception
            walaiclmClient.Abort()
            Throw ex3
        End Try
    End Function


End Class
