''' <summary>
''' The part a message belongs to, handed to getMessage with the message key.
''' </summary>
Public Enum Modules
    Access
End Enum
