''' <summary>
''' Holds one assembly-wide DataSet, dsVerify, that any code in this project can read or replace.
''' </summary>
Friend Module SRLGlobalVar
#Region "Verify Suggestion"
    Public dsVerify As DataSet
#End Region
End Module
