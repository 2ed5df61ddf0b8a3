' Declares pull-style reading: hasNext reports whether a record remains and MoveNext returns it.
Namespace MARC4VB
Public Interface MarcReader

    Function hasNext() As Boolean
    Function MoveNext() As MARC.Record
End Interface
End Namespace
