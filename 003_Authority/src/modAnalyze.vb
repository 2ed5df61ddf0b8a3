''' <summary>
''' Has no behaviour; dsVerify stays Nothing until a caller assigns it.
''' </summary>
Public Class modAnalyze
        Public dsVerify As DataSet 'ชุดข้อมูลสำหรับการ verify
    End Class
