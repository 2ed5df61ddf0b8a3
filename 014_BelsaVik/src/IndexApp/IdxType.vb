' Thirteen assembly-internal index kinds with implicit values 0 to 12 in declaration order, so
' inserting a member shifts every later value.
Namespace IndexApp
Friend Enum IdxType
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
