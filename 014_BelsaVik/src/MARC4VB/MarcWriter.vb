' Declares a record writer with a replaceable character converter and an explicit close.
Imports System.ComponentModel

Namespace MARC4VB
Public Interface MarcWriter
    Sub write(ByVal record As MARC.Record)
    Sub setConverter(ByVal converter As CharConverter)
    Function getConverter() As CharConverter
    Sub close()
End Interface
End Namespace
