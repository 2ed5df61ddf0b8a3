''' <summary>
''' Module-wide DataSet, shared by any code that reads or assigns it.
''' </summary>
Module SRLGlobalVar
   Public dsVerify As DataSet

End Module
