' Two process-wide flags for the indexing run, both false initially.
Namespace IndexZ39
Public Module GlobalVar
    Public isRunning As Boolean = False
    Public stopIndex As Boolean = False
End Module
End Namespace
