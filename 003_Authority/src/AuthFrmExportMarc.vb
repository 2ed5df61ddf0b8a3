''' <summary>
''' Declares the public class; this declaration adds no fields, methods or behaviour.
''' </summary>
Public Class AuthFrmExportMarc

End Class
