''' <summary>
''' Estimates how much time is left when processing records. Setting TotalRecord also stamps the
''' start time, so it must be set first. TimeRemaining multiplies the seconds per finished record by
''' the records left: 20 done in 10 s out of 100 gives 80 × 0.5 = 40 s. It returns zero when either
''' count is not positive.
''' </summary>
Public Class OnlineResult
    Dim prevTime As Date
    Dim _totalRecord As Integer
    Public Property TotalRecord As Integer
        Get
            Return _totalRecord
        End Get
        Set(value As Integer)
            _totalRecord = value
            prevTime = Date.Now
        End Set
    End Property

    Public Function TimeRemaining(ByRef value As Integer) As TimeSpan
        TimeRemaining = New TimeSpan
        If TotalRecord > 0 Then
            If value > 0 Then
                Dim second As Double = Date.Now.Subtract(prevTime).TotalSeconds
                Dim ans As Double = second / (value)
                Dim record As Double = (TotalRecord - value)
                Dim timeFigure As Double = record * ans
                TimeRemaining = TimeSpan.FromSeconds(timeFigure)
            End If
        End If
    End Function
End Class
