' Repeats IndexApp.IdxType member for member, so the same names carry the same values 0 to 12 in
' both types.
Namespace IndexSolr
Friend Enum IndexType
    AUTHOR
    TITLE
    SUBJECT
    ISBN
    CALLNO
    JOURNAL
    PUBLISHER
    KEYWORD
    SERIES
    CALLNOLC
    CALLNODC
    CALLNONLM
    CALLLOCAL
End Enum
End Namespace
