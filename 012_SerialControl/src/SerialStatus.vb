''' <summary>
''' The serial codes the check-in tables hold, as rows of lib_srlstatus (srlstsid): checkstatus,
''' idxfinishstatus and issuetype of lib_srlcheckin.
''' </summary>
Public Enum CheckInStatus
    _regExpect = 28
    _regGet = 29
    _regNotGet = 30
End Enum

''' <summary>The issue status a check-in had before its last change (prevstatusdate "28,yyyyMMdd").</summary>
Public Enum CheckInIssue
    regExpect = 28
End Enum

''' <summary>Article-index state of a check-in (idxfinishstatus): waiting for indexing, or not indexed.</summary>
Public Enum JMarcStatus
    _regDelete = 43
    _regSuppressed = 56
End Enum

''' <summary>Status of the bibliographic record a holding belongs to (lib_bibinfo.bibstatusid).</summary>
Public Enum BibStatus
    Available = 1
End Enum

''' <summary>Which index SRLIndex builds: the serial article index is module 5's.</summary>
Public Enum SrlIndexType
    Article = 5
End Enum

''' <summary>Holder of the claim list's database references; the claim screen keeps one.</summary>
Public Class SerialDBRef
End Class

''' <summary>The claim list's rows, as the claim screen hands them to its letter.</summary>
Public Class DsClaimListNew
    Inherits DataSet
End Class

''' <summary>The binding list's rows.</summary>
Public Class DsBindListNew
    Inherits DataSet
End Class
